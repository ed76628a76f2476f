' Checks product rows held in a DataGridView before they are imported. It writes each row's
' problems into an "InconsitImp" column and returns False if any row has one. It first calls
' CriarEstruturaTabela("Importar") and requires a same-named grid column for every column of
' DataSet.Tables(0); if one is missing it shows a message box and stops. Each row is then loaded
' into the class's shared product fields, checked by field rules when ExigeConsistenciaTela is
' set, checked for permission flags and duplicate Produto codes, and passed to Consistencia. EAN
' barcodes with a wrong check digit are blanked rather than rejected, and they are listed in
' msgErroEAN.
Imports Microsoft.Office.Interop
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Public Class Produtos

    ''' <summary>
    ''' Works on the grid in place: DataGridView1 may gain an InconsitImp column and may have CB
    ''' cells cleared. The result is True only when no row collected a message. A failing row does
    ''' not stop later rows from being checked and marked.
    ''' </summary>
    Public Function ValidaImportacao(ByRef DataGridView1 As DataGridView,
                                     ByVal IndAtiv As String,
                                     ByVal RegimeTributario As String,
                                     ByVal PRD As String,
                                     ByVal INTE As String,
                                     ByVal TSPED As String,
                                     ByVal ExigeConsistenciaTela As Boolean) As Boolean
        ' Declara as variaveis
        ValidaImportacao = True
        ' Valor holds the trimmed text of the current cell and is reused for Produto in the
        ' duplicate scan. IsEan records whether any row had its barcode blanked, which decides the
        ' closing message.
        Dim Valor As String, ImportaOK As Boolean, IsEan As Boolean
        ' X walks rows and ValorCol walks structure columns. Y walks the cells of a row, and later
        ' the other rows in the duplicate scan.
        Dim X, Y As Integer, ValorCol As Integer
        Dim Mensagens As String
        ' CodigoAnterior builds the NCM code from Capitulo and then Item within one row, and it is
        ' cleared at the start of every row.
        Dim CodigoAnterior As String
        ' Atribui mensagem inicial
        msgErroEAN = "Os produtos abaixo foram deixados com o CB em branco:"

        ' Criar estrutura de teste
        CriarEstruturaTabela("Importar")

        ' Verifica se alguma coluna de banco da importação não existe
        Mensagens = ""
        ' Column names are compared case-insensitively, so a grid column "produto" matches a table
        ' column "PRODUTO". Extra grid columns that the table lacks are not reported here.
        For X = 0 To DataSet.Tables(0).Columns.Count - 1
            ImportaOK = False
            For ValorCol = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(ValorCol).Name.ToUpper = DataSet.Tables(0).Columns(X).ColumnName.ToUpper Then
                    ImportaOK = True
                    Exit For
                End If
            Next
            If Not ImportaOK Then
                Mensagens += vbCrLf & DataSet.Tables(0).Columns(X).ColumnName & " -> não presente na importação"
            End If
        Next

        ' Emite uma mensagem de erro, caso encontre alguma coluna com problema de nome no excel.
        If Not Mensagens.Trim.Length = 0 Then
            ' A missing column stops the method before any row is examined, so InconsitImp is not
            ' added and no cell is changed.
            MsgBox("Erro na Estrutura: " & Mensagens)
            ValidaImportacao = False
            Exit Function
        End If

        'Verificando nome da Ultima coluna, caso não seja Inconsistência, loop não fará a validação da importação, e mensagem em branco será gravada na base, pressupondo que seja coluna de inconsistência.
        If Not DataGridView1.Columns(DataGridView1.Columns.Count - 1).Name = "InconsitImp" Then
            ' This test is exact, case-sensitive and looks only at the last column. The cell loop
            ' below stops one cell short, so whatever column sits last is never read as product
            ' data.
            DataGridView1.Columns.Add("InconsitImp", "Inconsistência")
        End If

        ' Verifica consistência de todos os campos
        Dim Propriedade As Boolean = True
        CodigoAnterior = ""
        Valor = ""
        IsEan = False
        ' The shared class fields are cleared for each row, so a column absent from the grid never
        ' carries a value over from the previous row. FlagGenerico, FlagControlaEstoque and
        ' OrigemMercadoria get the defaults "N", "S" and "0" instead.
        For X = 0 To DataGridView1.Rows.Count - 1
            Produto = ""
            CodigoAnterior = ""
            CB = ""
            Apelido = ""
            Descricao = ""
            DescricaoFiscal = ""
            ValorRefVenda = ""
            QtdeUnitICMSValorPauta = ""
            UnidadeEstoque = ""
            UnidadeComercial = ""
            FatorConvComercial = ""
            TipoItem = ""
            GeneroItem = ""
            CodigoServico = ""
            CodigoServicoPrestados = ""
            OrigemMercadoria = ""
            ContaContabil = ""
            ContaContabilEntradas = ""
            EX_IPI = ""
            Capitulo = ""
            ItemNCM = ""
            IndicadorPropriedade = ""
            CnpjCpfPropriedade = ""
            ProdutoReferencialSPED = ""
            FlagCombustivel = ""
            BloqueadoImpSPED = ""
            cProdANP = ""
            FormulacaoDireta = ""
            Desativado = ""
            NaoSincBuffer = ""
            ArmazemSped = ""
            IgnorarDivergICMS = ""
            ProdutoRegistroSped = ""
            FlagGenerico = "N"
            FlagControlaEstoque = "S"
            ' OrigemMercadoria is blanked above and set again here, so its per-row value is "0".
            ' No grid column is mapped to it below.
            OrigemMercadoria = "0"
            Departamento = ""
            Setor = ""
            Grupo = ""
            SubGrupo = ""
            Familia = ""

            ' Scrolling to the current row and pumping the message loop lets the grid repaint as
            ' each row is checked. Other UI events can also run between rows.
            DataGridView1.FirstDisplayedScrollingRowIndex = X
            Application.DoEvents()
            Mensagens = ""
            ' Count - 2 skips the last cell, which is expected to be InconsitImp. Fields are
            ' loaded by column name, so order does not matter for loading. It does matter for the
            ' checks below that read a field set by an earlier column in the same row.
            For Y = 0 To DataGridView1.Rows(X).Cells.Count - 2
                ' Each value is trimmed once here, so every later length test counts characters
                ' without surrounding spaces.
                Valor = DataGridView1.Rows(X).Cells(Y).Value.ToString.Trim
                If DataGridView1.Columns(Y).Name.ToUpper = "Produto".ToUpper Then
                    Produto = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "CB".ToUpper Then
                    CB = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "Apelido".ToUpper Then
                    Apelido = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "ProdutoRegistroSped".ToUpper Then
                    ProdutoRegistroSped = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "Descricao".ToUpper Then
                    Descricao = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "DescricaoFiscal".ToUpper Then
                    DescricaoFiscal = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "ValorRefVenda".ToUpper Then
                    ValorRefVenda = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "QtdeUnitICMSValorPauta".ToUpper Then
                    QtdeUnitICMSValorPauta = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "UnidadeEstoque".ToUpper Then
                    UnidadeEstoque = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "UnidadeComercial".ToUpper Then
                    UnidadeComercial = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "FatorConvComercial".ToUpper Then
                    FatorConvComercial = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "TipoItem".ToUpper Then
                    TipoItem = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "GeneroItem".ToUpper Then
                    GeneroItem = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "CodigoServico".ToUpper Then
                    CodigoServico = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "ContaContabilSaidas".ToUpper Then
                    ' The grid column ContaContabilSaidas fills the field ContaContabil, and
                    ' further down the column Item fills ItemNCM. Renaming either side must keep
                    ' these pairs in step.
                    ContaContabil = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "CodigoServicoPrestados".ToUpper Then
                    CodigoServicoPrestados = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "ContaContabilEntradas".ToUpper Then
                    ContaContabilEntradas = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "EX_IPI".ToUpper Then
                    EX_IPI = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "Capitulo".ToUpper Then
                    Capitulo = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "Item".ToUpper Then
                    ItemNCM = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "IndicadorPropriedade".ToUpper Then
                    IndicadorPropriedade = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "CnpjCpfPropriedade".ToUpper Then
                    CnpjCpfPropriedade = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "ProdutoReferencialSPED".ToUpper Then
                    ProdutoReferencialSPED = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "FlagCombustivel".ToUpper Then
                    FlagCombustivel = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "BloqueadoImpSPED".ToUpper Then
                    BloqueadoImpSPED = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "FormulacaoDireta".ToUpper Then
                    ' FormulacaoDireta is forced to "N" whatever the sheet holds, so the S/N test
                    ' for this column further down always passes.
                    Valor = "N"
                    FormulacaoDireta = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "Desativado".ToUpper Then
                    Desativado = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "ArmazemSped".ToUpper Then
                    ArmazemSped = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "cProdANP".ToUpper Then
                    cProdANP = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "Departamento".ToUpper Then
                    Departamento = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "Setor".ToUpper Then
                    Setor = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "Grupo".ToUpper Then
                    Grupo = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "SubGrupo".ToUpper Then
                    SubGrupo = Valor.Trim
                ElseIf DataGridView1.Columns(Y).Name.ToUpper = "Familia".ToUpper Then
                    Familia = Valor.Trim
                End If

                ' Verificações de Conteúdo, só exigida em caso de Importação Somente
                If ExigeConsistenciaTela Then

                    ' Verificando se conteúdo total da coluna excede capacidade do banco
                    If Not DataGridView1.Columns(Y).Name.ToUpper = "CB".ToUpper Then
                        ' Every column except CB is measured against the MaxLength of the
                        ' structure column with the same name. A value exactly MaxLength long
                        ' passes, and one character more is reported. Columns with no match in the
                        ' table get no length test, and CB is left to the EAN test.
                        For ValorCol = 0 To DataSet.Tables(0).Columns.Count - 1
                            If DataSet.Tables(0).Columns(ValorCol).ColumnName.ToUpper = DataGridView1.Columns(Y).Name.ToUpper Then
                                If Valor.Length > DataSet.Tables(0).Columns(ValorCol).MaxLength Then
                                    Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Maior que " & DataSet.Tables(0).Columns(ValorCol).MaxLength & " caracteres"
                                End If
                                Exit For
                            End If
                        Next
                    End If

                    ' Produto e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "Produto".ToUpper Then
                        ' Produto must be 1 to 25 characters after trimming; a 26-character code
                        ' is reported here.
                        If Valor.Trim.Length = 0 Or Valor.Trim.Length > 25 Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        Else
                            Produto = Valor.Trim
                        End If
                    End If

                    ' CB e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "CB".ToUpper Then
                        If Not Valor.Trim.Length = 0 Then
                            ' Calculando Campo CB
                            Dim CalculoCB As String
                            ' The digit from CalculaDigitoEAN is compared with the last character
                            ' of the code. A mismatch adds nothing to Mensagens, so the row is not
                            ' failed for it.
                            CalculoCB = Funcoes.CalculaDigitoEAN(Valor)
                            If Not Right(Valor.Trim, 1) = CalculoCB Then
                                ' The Produto and CB cells are read before the cell is blanked, so
                                ' the log keeps the old barcode and the 1-based row number, e.g.
                                ' "Linha: 3" for X = 2.
                                Me.msgErroEAN += vbCrLf & "Linha: " & (X + 1).ToString & ": Produto: [" & DataGridView1.Rows(X).Cells("Produto").Value.ToString.Trim & "]; CB Anterior: [" & DataGridView1.Rows(X).Cells("CB").Value.ToString.Trim & "];"
                                IsEan = True
                                DataGridView1.Rows(X).Cells("CB").Value = ""
                                CB = ""
                            End If
                        End If
                    End If

                    ' ProdutoRegistroSped e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "ProdutoRegistroSped".ToUpper Then
                        ' ProdutoRegistroSped is mandatory. When it differs from the row's own
                        ' Produto, SelectItem must find it, and an empty result means it is not
                        ' registered. No lookup is made when it equals Produto, or when Produto's
                        ' column comes later and Produto is still blank.
                        If Valor.Trim.Length = 0 Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido. Não Existe Previamente Cadastrado!"
                        Else
                            If Not Produto.Trim.Length = 0 Then
                                ' Buscando se não existe previamente cadastrado
                                If Not Produto = Valor.Trim Then
                                    ' These locals receive the lookup's outputs. The local Apelido
                                    ' shadows the class field of the same name, so the Apelido
                                    ' loaded from the sheet is not the variable passed to
                                    ' SelectItem.
                                    Dim Apelido As String = ""
                                    Dim DescricaoItem As String = ""
                                    If SelectItem(Valor.Trim, False, Apelido, DescricaoItem, False, "").Trim.Length = 0 Then
                                        Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido. Não Existe Previamente Cadastrado!"
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' CnpjCpfPropriedade e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "CnpjCpfPropriedade".ToUpper Then
                        If Not Valor.Trim.Length = 0 Then
                            ' A blank owner document is allowed; only a non-blank one goes through
                            ' ValidaCNPJ_CPF.
                            If Not Funcoes.ValidaCNPJ_CPF(Trim(Valor)) Then
                                Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                            End If
                        End If
                    End If

                    ' FatorConvComercial e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "FatorConvComercial".ToUpper Then
                        ' MyVal reads a decimal comma and yields 0 for empty or non-numeric text,
                        ' so the factor must be a non-zero number no greater than 9999.
                        If Funcoes.MyVal(Valor) = 0 Or Funcoes.MyVal(Valor) > 9999 Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                    End If

                    ' TipoItem e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "TipoItem".ToUpper Then
                        ' TipoItem must be exactly two characters with a numeric value up to 10,
                        ' or the value 99. For example, "07" and "99" pass, "12" fails on its
                        ' value and "7" fails on its length.
                        If Not Valor.Trim.Length = 2 Or (Val(Valor.Trim) > 10 And Val(Valor.Trim) <> 99) Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                    End If

                    '' ProdutoReferencialSPED e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "ProdutoReferencialSPED".ToUpper Then
                        If Valor.Trim.Length = 0 Then
                            ' The SPED warning is asked at most once per call. Propriedade is
                            ' cleared after the first blank value whatever the answer, so later
                            ' blank rows are neither asked about nor reported. Answering No marks
                            ' only the row that raised the question.
                            If Propriedade Then
                                If MsgBox("ATENÇÃO! Existem Produtos sem o Código Referencial de Impostos do SPED, e isto implica que os impostos dos mesmos NÃO RECEBERÃO SINCRONIZAÇÃO E ALTERAÇÃO AUTOMÁTICA de nossa Matriz de Impostos. Deseja Prosseguir Assim Mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                                    Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                                End If
                            End If
                            Propriedade = False
                        Else
                            ' A non-blank referential code needs an 8-character NCM in
                            ' CodigoAnterior. CodigoAnterior is filled only when the Capitulo and
                            ' Item columns precede this one in the row, so their order decides
                            ' what this test sees.
                            If Not CodigoAnterior.Trim.Length = 8 Then
                                Mensagens += vbCrLf & "ProdutoReferencialSPED em [" & DataGridView1.Columns(Y).Name & "] Não Pode Ser Válidado quando NCM Inválido/Não Informado "
                            End If
                        End If
                    End If

                    ' Apelido e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "Apelido".ToUpper Then
                        If Valor.Trim.Length = 0 Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                    End If

                    ' Descricao e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "Descricao".ToUpper Then
                        If Valor.Trim.Length = 0 Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                    End If

                    ' Capitulo e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "Capitulo".ToUpper Then
                        If Not Valor.Trim.Length = 0 Then
                            ' A blank Capitulo leaves CodigoAnterior empty, so the NCM is then
                            ' judged from Item alone.
                            CodigoAnterior = Valor.Trim
                        End If
                    End If

                    ' Item e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "Item".ToUpper Then
                        CodigoAnterior += Valor.Trim
                        ' VB binds comparisons tighter than Not and And tighter than Or. The test
                        ' therefore reads as: non-empty and not 8 characters, or non-empty and not
                        ' numeric. For example, "8471" + "3012" gives "84713012" and passes, "84"
                        ' + "71" gives 4 characters and fails, and two blanks pass.
                        If Not CodigoAnterior.Trim.Length = 0 And Not CodigoAnterior.Trim.Length = 8 Or (Not CodigoAnterior.Trim.Length = 0 And Not IsNumeric(CodigoAnterior.Trim)) Then
                            Mensagens += vbCrLf & "Conteúdo do [NCM] (Capítulo + Item) Inválido "
                        End If
                    End If

                    ' UnidadeEstoque e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "UnidadeEstoque".ToUpper Then
                        If Valor.Trim.Length = 0 Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                    End If

                    ' UnidadeComercial e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "UnidadeComercial".ToUpper Then
                        If Valor.Trim.Length = 0 Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                    End If

                    ' EX_IPI e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "EX_IPI".ToUpper Then
                        If Not Valor.Trim.Length = 0 Then
                            ' EX_IPI is optional, but when present it must be three numeric
                            ' characters, such as "001".
                            If Not IsNumeric(Valor.Trim) = True Or Not Valor.Trim.Length = 3 Then
                                Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                            End If
                        End If
                    End If

                    ' Desativado e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "Desativado".ToUpper Then
                        ' Desativado must be exactly "S" or "N". The comparison is case-sensitive,
                        ' so "s" is reported.
                        If Not Valor.Trim = "S" And Not Valor.Trim = "N" Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                        If Valor.Trim = "" Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                    End If

                    ' FlagCombustivel e sua verificação - OK
                    If DataGridView1.Columns(Y).Name.ToUpper = "FlagCombustivel".ToUpper Then
                        FlagCombustivel = Valor.Trim
                        ' As with Desativado, only an upper-case "S" or "N" is accepted. The value
                        ' stored here is what the cProdANP rule reads.
                        If Not FlagCombustivel.Trim = "S" And Not FlagCombustivel.Trim = "N" Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                    End If

                    ' BloqueadoImpSPED e sua verificação - OK
                    If DataGridView1.Columns(Y).Name.ToUpper = "BloqueadoImpSPED".ToUpper Then
                        BloqueadoImpSPED = Valor.Trim
                        If Not BloqueadoImpSPED.Trim = "S" And Not BloqueadoImpSPED.Trim = "N" Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                    End If

                    ' cProdANP e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "cProdANP".ToUpper Then
                        ' cProdANP relies on FlagCombustivel coming from an earlier column in the
                        ' row. "S" requires exactly 9 characters and "N" requires a blank. If the
                        ' flag is still "" from the row reset, neither branch fires.
                        If FlagCombustivel.Trim = "S" And (Not Valor.Trim.Length = 9) Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        ElseIf FlagCombustivel.Trim = "N" And Valor.Trim.Length > 0 Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                    End If

                    ' FormulacaoDireta e sua verificação - OK
                    If DataGridView1.Columns(Y).Name.ToUpper = "FormulacaoDireta".ToUpper Then
                        ' Because the value was replaced with "N" when the field was loaded, this
                        ' comparison never adds a message.
                        If Not Valor.Trim = "S" And Not Valor.Trim = "N" Then
                            Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        End If
                    End If

                    ' ContaContabil e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "ContaContabilSaidas".ToUpper Then
                        If Not Valor.Trim.Length = 0 Then
                            ' Accounting accounts are optional; a non-blank value must satisfy
                            ' IsNumeric.
                            If Not IsNumeric(Valor.Trim) = True Or Valor.Trim.Length = 0 Then
                                Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                            End If
                        End If
                    End If

                    ' ContaContabilEntradas e sua verificação
                    If DataGridView1.Columns(Y).Name.ToUpper = "ContaContabilEntradas".ToUpper Then
                        If Not Valor.Trim.Length = 0 Then
                            If Not IsNumeric(Valor.Trim) = True Or Valor.Trim.Length = 0 Then
                                Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                            End If
                        End If
                    End If

                End If

                ' Conceder Permissões
                If DataGridView1.Columns(Y).Name.ToUpper = "cnpjcpfMandatorio".ToUpper Then
                    'TRECHO INSERIDO PARA LER TODAS AS PERMISSÕES
                    If Not Valor.Trim = "99999999999999" Then
                        ' These permission columns are checked whether or not
                        ' ExigeConsistenciaTela is set. cnpjcpfMandatorio accepts only the single
                        ' literal value compared above.
                        Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        ' Jumping to ProximaLinha leaves the cell loop. The remaining cells, the
                        ' duplicate scan and Consistencia are skipped for this row, and only the
                        ' messages gathered so far are written.
                        GoTo ProximaLinha
                    End If
                End If
                ' AssumirNCMProprio, IgnorarDivergICMS and ProdutoEssencial must each be exactly
                ' "S" or "N". A bad flag fails the row in either mode and ends its checks at once.
                If DataGridView1.Columns(Y).Name.ToUpper = "AssumirNCMProprio".ToUpper Then
                    If Not Valor.Trim = "S" And Not Valor.Trim = "N" Then
                        Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        GoTo ProximaLinha
                    End If
                End If
                If DataGridView1.Columns(Y).Name.ToUpper = "IgnorarDivergICMS".ToUpper Then
                    If Not Valor.Trim = "S" And Not Valor.Trim = "N" Then
                        Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        GoTo ProximaLinha
                    End If
                End If
                If DataGridView1.Columns(Y).Name.ToUpper = "ProdutoEssencial".ToUpper Then
                    If Not Valor.Trim = "S" And Not Valor.Trim = "N" Then
                        Mensagens += vbCrLf & "Conteúdo em [" & DataGridView1.Columns(Y).Name & "] Inválido "
                        GoTo ProximaLinha
                    End If
                End If
            Next

            ' Verifica se não existe duplicidade no mesmo arquivo
            For Y = 0 To DataGridView1.Rows.Count - 1
                ' Each row's Produto cell is compared with every other row's, so n rows cost
                ' n·(n−1) comparisons. Both rows of a duplicate pair get marked, since each finds
                ' the other on its own pass. Two blank codes also count as duplicates.
                Valor = DataGridView1.Rows(Y).Cells("Produto").Value.ToString.Trim
                If Not Y = X Then
                    If Valor = DataGridView1.Rows(X).Cells("Produto").Value.ToString.Trim Then
                        Mensagens += vbCrLf & "Produto " & Valor & " está duplicado. Exclua os itens duplicados na planilha."
                        ' Only the first duplicate found is reported for this row, and the jump
                        ' skips Consistencia.
                        GoTo ProximaLinha
                    End If
                End If
            Next

            ' Define variáveis
            OrigemProcesso = "GravaImportacaoPre"
            ' Consistencia runs only when ExigeConsistenciaTela is set and the row reached this
            ' point without a jump. It receives this row's Mensagens and the class fields just
            ' loaded from the row, with OrigemProcesso set to "GravaImportacaoPre" just before.
            If ExigeConsistenciaTela Then
                Consistencia(True, Mensagens, Nothing, PRD, INTE, TSPED, Nothing, Nothing, Nothing, "N", "", "P", Nothing)
            End If
' Every path for a row ends here, including the early jumps. The InconsitImp cell is rewritten for
' every row, so running the method again clears old messages from rows that now pass.
ProximaLinha:
            If Mensagens.Trim.Length > 0 Then
                DataGridView1.Rows(X).Cells("InconsitImp").Value = Mensagens.Trim
                ' Once any row fails, the result stays False; later clean rows do not reset it.
                ValidaImportacao = False
            Else
                DataGridView1.Rows(X).Cells("InconsitImp").Value = ""
            End If

            ' Zerando vairiável
            Produto = ""
        Next
        ' Sizing the column to all its cells lets the longest message be read without resizing by
        ' hand.
        DataGridView1.Columns("InconsitImp").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ' msgErroEAN keeps its header and entries only when some barcode was blanked. Otherwise it
        ' is set to "", so a caller can tell from its length whether any EAN was cleared.
        If IsEan Then MsgBox("Para EANs inválidos, serão atualizados em branco.", MsgBoxStyle.Information, "EANs Inválidos") Else msgErroEAN = ""
    End Function


End Class
