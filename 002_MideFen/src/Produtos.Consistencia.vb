' Validates the product held in this Produtos instance before it is saved, and returns True only
' when the run gets to its last step. The first part checks the instance's own fields. Depending
' on modoBackground, a failure either shows a message box and stops at the first blocking error,
' or its message is added to msgColecaoErros with a trailing "|" and checking goes on. The second
' part runs only in interactive mode and reads the grids passed in: per-state ICMS rows in dtg,
' related barcodes in dtgEAN and the atomic-product rows, with lookups through SelectItem and
' CBParticipaOutrosProdutos. Some checks also normalise fields in place, so the instance can
' change even when validation fails.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Produtos

    ''' <summary>
    ''' The result is assigned only at the last step, so any Exit Function returns False, the
    ''' Boolean default. In background mode no check exits, so the result is True even when messages
    ''' were collected, and the caller must inspect msgColecaoErros to know whether anything failed.
    ''' PRD = "S" turns on the federal and state tax checks. OrigemConsistencia = "S" skips the
    ''' missing-service-code check for type "09". The atomic grid is optional, and its row checks
    ''' are skipped when it is omitted.
    ''' </summary>
    Public Function Consistencia(ByRef modoBackground As Boolean, ByRef msgColecaoErros As String, ByRef dtg As DataGridView, ByVal PRD As String, ByVal INTE As String, ByVal TSPED As String, ByRef cmbNCMCapitulo As ComboBox, ByRef cmbNCMItem As ComboBox, ByRef dtgEAN As DataGridView, ByVal VincularCaixaEntradaProdutosCB As String, ByVal CaixaEntrada As String, ByVal OrigemConsistencia As String, Optional ByRef dtgProdutosAtomicos As DataGridView = Nothing) As Boolean
        Dim Achou As Boolean = False
        ' Holds the current message, so the same text goes either to the box or to the collected
        ' list.
        Dim msgErro As String = ""
        Dim CodBarras As String
        Dim ss As String
        Dim I, L As Integer

        ' In interactive mode a blank code blocks the save. In background mode later checks still
        ' run, so one record can add many messages.
        If Trim(Me.Produto).Length = 0 Then
            msgErro = "Código do Produto não informado ou inválido"
            If Not modoBackground Then
                MsgBox(msgErro, MsgBoxStyle.Information, "MENSAGEM")
                Exit Function
            Else
                ' Each message gets a trailing "|". For example, two failures give "A|B|", and
                ' splitting that on "|" leaves an empty last piece.
                msgColecaoErros += msgErro & "|"
            End If
        End If

        ' The referential code is optional. When it is given, its trimmed length must be exactly
        ' 12; only the length is tested, so any 12 characters pass.
        If Me.ProdutoReferencialSPED.Trim.Length <> 0 Then
            If Me.ProdutoReferencialSPED.Trim.Length <> 12 Then
                msgErro = "Produto Referencial Impostos se informado deve ter 12 digitos no formato '99999999.999'"
                If Not modoBackground Then
                    MsgBox(msgErro, MsgBoxStyle.Information, "MENSAGEM")
                    Exit Function
                Else
                    msgColecaoErros += msgErro & "|"
                End If
            End If
        End If

        If Apelido.Trim().Length = 0 Then
            msgErro = "Apelido do Produto não informado ou inválido"
            If Not modoBackground Then
                MsgBox(msgErro, MsgBoxStyle.Information, "MENSAGEM")
                Exit Function
            Else
                msgColecaoErros += msgErro & "|"
            End If
        End If

        ' Unlike the other field checks, a missing SPED bookkeeping code only warns in interactive
        ' mode and does not exit, so the save can go on.
        If ProdutoRegistroSped.Trim.Length = 0 Then
            msgErro = "Produtos sem o Código de Escrituração SPED"
            If Not modoBackground Then
                MsgBox("ATENÇÃO! " & msgErro, MsgBoxStyle.Information, "MENSAGEM")
            Else
                msgColecaoErros += msgErro & "|"
            End If
        End If

        ' Barcode checks run only when a main barcode exists and the referential code is not the
        ' literal "12345678.999". The NCM chapter check and the state-row checks also skip on that
        ' literal. This And evaluates both sides.
        If Me.CB.Trim.Length <> 0 And Not Me.ProdutoReferencialSPED.Trim = "12345678.999" Then
            ' The check-digit test is skipped when NaoSincBuffer is "S". The duplicate test below
            ' runs either way.
            If NaoSincBuffer <> "S" Then
                CodBarras = Funcoes.CalculaDigitoEAN(Me.CB)
                ' The computed value is compared with the last character of the trimmed barcode,
                ' so the value is expected to be a single character.
                If Right(Me.CB.Trim, 1) <> CodBarras Then
                    msgErro = "CB EAN Principal na Aba dos Dados do Produto é um EAN Inválido!"
                    If Not modoBackground Then
                        MsgBox("ATENÇÃO! " & msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                        Exit Function
                    Else
                        msgColecaoErros += msgErro & "|"
                    End If
                End If
            End If

            ' Asks whether the main barcode is already used elsewhere. A non-blank result names
            ' the other products and is appended to the message as it is.
            ss = CBParticipaOutrosProdutos(Me.Produto, Me.CB, VincularCaixaEntradaProdutosCB, CaixaEntrada)
            If ss.Trim.Length <> 0 Then
                msgErro = "Código EAN já está cadastrado como um PLU ou existe relacionado para o(s) seguinte(s) produto(s): " & ss
                If Not modoBackground Then
                    MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Function
                Else
                    msgColecaoErros += msgErro & "|"
                End If
            End If

        End If

        ' The item type must be non-blank. Its value also drives the service-code rules and the
        ' atomic-product rules below.
        If Me.TipoItem.Trim.Length = 0 Then
            msgErro = "Tipo do Item não informado ou inválido"
            If Not modoBackground Then
                MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            Else
                msgColecaoErros += msgErro & "|"
            End If
        End If

        If Me.Descricao.Trim.Length = 0 Then
            msgErro = "Descrição do Produto não informado ou inválido"
            If Not modoBackground Then
                MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            Else
                msgColecaoErros += msgErro & "|"
            End If
        End If

        If Me.DescricaoFiscal.Trim.Length = 0 Then
            msgErro = "Descrição Fiscal do Produto para a ECF não informado ou inválido"
            If Not modoBackground Then
                MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            Else
                msgColecaoErros += msgErro & "|"
            End If
        End If

        If OrigemConsistencia <> "S" Then
            'consistencia do cutom somente no lançamento de produtos
        End If

        ' Dashes are stripped from the chapter and the cleaned value is written back to the
        ' instance; for example "84-71 " becomes "8471". This change stays even if validation
        ' later fails. An empty chapter skips the check.
        Me.Capitulo = Me.Capitulo.Replace("-", "").Trim()
        If Me.Capitulo.Trim.Length = 0 Then
        Else
            If Not Me.ProdutoReferencialSPED.Trim = "12345678.999" Then

                Dim kkk = False
                If Not cmbNCMCapitulo Is Nothing Then
                    ' Compares the chapter with the first four characters of each combo entry's
                    ' text and stops at the first match. When the combo is Nothing, nothing is
                    ' checked.
                    For L = 0 To cmbNCMCapitulo.Items.Count - 1
                        If Mid(cmbNCMCapitulo.Items(L).ToString, 1, 4) = Me.Capitulo.Trim Then
                            kkk = True
                            Exit For
                        End If
                    Next
                    If Not kkk Then
                        msgErro = "Capítulo do NCM Para o Produto Não Informado ou Inválido/Inexistente"
                        If Not modoBackground Then
                            MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                            ' After a bad chapter the user may choose to keep going. When
                            ' NaoSincBuffer is "N", the method exits without asking.
                            If NaoSincBuffer = "N" Then Exit Function
                            If MsgBox("Continuar Salvando Assim Mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Function
                        Else
                            msgColecaoErros += msgErro & "|"
                        End If
                    End If
                End If

            End If
        End If

        ' Same dash removal and write-back as for the chapter, again compared with the first four
        ' characters of each entry. Unlike the chapter, this check is not skipped for the
        ' referential literal.
        Me.ItemNCM = Me.ItemNCM.Replace("-", "").Trim()
        If Me.ItemNCM.Trim.Length = 0 Then
        Else
            Dim kkkk = False
            If Not cmbNCMItem Is Nothing Then
                For L = 0 To cmbNCMItem.Items.Count - 1
                    If Mid(cmbNCMItem.Items(L).ToString, 1, 4) = Me.ItemNCM.Trim Then
                        kkkk = True
                        Exit For
                    End If
                Next
                If Not kkkk Then
                    msgErro = "Item do NCM Para o Produto não informado ou inválido/inexistente"
                    If Not modoBackground Then
                        MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                        If NaoSincBuffer = "N" Then Exit Function
                        If MsgBox("Continuar Salvando Assim Mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Function
                    Else
                        msgColecaoErros += msgErro & "|"
                    End If
                End If
            End If
        End If

        ' Type "09" with OrigemConsistencia "S" is not checked here. Any other type rejects a
        ' non-zero CodigoServico, while CodigoServicoPrestados is never checked there.
        If TipoItem = "09" And OrigemConsistencia <> "S" Then
            ' Val of an empty or non-numeric string is 0. A service item therefore needs at least
            ' one of the two codes to start with a non-zero number; "12abc" counts as 12.
            If Val(Me.CodigoServico) = 0 And Val(Me.CodigoServicoPrestados) = 0 Then
                msgErro = "Código de Serviço não informado"
                If Not modoBackground Then
                    MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Function
                Else
                    msgColecaoErros += msgErro & "|"
                End If
            End If
        ElseIf TipoItem <> "09" Then
            ' For items that are not services, only CodigoServico is checked, and any non-zero
            ' numeric prefix is rejected.
            If Val(Me.CodigoServico) <> 0 Then
                msgErro = "Código de Serviço conforme Anexo I da Lei Compl. Federal no. 116/03 não pode ser informado para item do tipo diferente de serviço"
                If Not modoBackground Then
                    MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Function
                Else
                    msgColecaoErros += msgErro & "|"
                End If
            End If
        End If

        ' An empty origin is accepted. Non-numeric text fails the first test, and among numeric
        ' values only those equal to 9 fail the second: "9" fails, "3" passes. The two tests
        ' cannot both fire, so at most one message is added.
        If Me.OrigemMercadoria.Trim.Length > 0 Then
            If Not IsNumeric(Me.OrigemMercadoria) Then
                msgErro = "campo Origem Mercadoria aceita apenas numeral de 0 a 8"
                If Not modoBackground Then
                    MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Function
                Else
                    msgColecaoErros += msgErro & "|"
                End If
            End If
            If IsNumeric(Me.OrigemMercadoria) AndAlso Val(Me.OrigemMercadoria) = 9 Then
                msgErro = "campo Origem Mercadoria aceita apenas numeral de 0 a 8"
                If Not modoBackground Then
                    MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Function
                Else
                    msgColecaoErros += msgErro & "|"
                End If
            End If
        End If

        If Me.UnidadeEstoque.Trim.Length = 0 Then
            msgErro = "Unidade de Estoque do Produto não informado ou inválido"
            If Not modoBackground Then
                MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            Else
                msgColecaoErros += msgErro & "|"
            End If
        End If

        If Me.UnidadeComercial.Trim.Length = 0 Then
            msgErro = "Unidade Comercial do Produto não" &
                    " informado ou inválido"
            If Not modoBackground Then
                MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            Else
                msgColecaoErros += msgErro & "|"
            End If
        End If

        ' The decimal comma is turned into a dot before conversion. A zero factor is rejected.
        If Funcoes.MyVal(Me.FatorConvComercial.ToString.Replace(",", ".")) = 0 Then
            msgErro = "Fator de Conversão entre Unidade de Estoque e " &
                      "Unidade Comercial do Produto não informado ou inválido"
            If Not modoBackground Then
                MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            Else
                msgColecaoErros += msgErro & "|"
            End If
        End If

        ' Val stops at the first non-numeric character, so an empty warehouse, "0" and text
        ' starting with a letter all count as missing.
        If Val(Me.ArmazemSped) = 0 Then
            msgErro = "Armazém não informado ou inválido"
            If Not modoBackground Then
                MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            Else
                msgColecaoErros += msgErro & "|"
            End If
        End If

        ' With property indicator "0" the owner document must be blank. Any text there fails
        ' before its format is checked below.
        If Me.IndicadorPropriedade = "0" And Len(Trim(Me.CnpjCpfPropriedade)) <> 0 Then
            msgErro = "CNPJ do Proprietário Inválido para o Indicador de Propriedade"
            If Not modoBackground Then
                MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            Else
                msgColecaoErros += msgErro & "|"
            End If
        End If

        If Len(Trim(Me.CnpjCpfPropriedade)) <> 0 Then
            ' A non-blank owner document must pass the CNPJ/CPF validation. In background mode, a
            ' record with indicator "0" and an invalid document collects both messages.
            If Not Funcoes.ValidaCNPJ_CPF(Trim(Me.CnpjCpfPropriedade)) Then
                msgErro = "CNPJ do Proprietário do Item inválido"
                If Not modoBackground Then
                    MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Function
                Else
                    msgColecaoErros += msgErro & "|"
                End If
            End If
        End If

        ' A product flagged as fuel with "S" must carry an ANP code.
        If Me.FlagCombustivel = "S" And Me.cProdANP.Trim.Length = 0 Then
            msgErro = "Código ANP não informado para Produto indicado como sendo combustível"
            If Not modoBackground Then
                MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            Else
                msgColecaoErros += msgErro & "|"
            End If
        End If

        'Para tratar a demissão do produto de escrituração SPED
        If Me.Produto <> Me.ProdutoRegistroSped And Me.ProdutoRegistroSped.Trim.Length <> 0 Then
            Dim cclfg = ""
            Dim cclfg2 = ""
            ' Runs only when the bookkeeping code points to a different product. A blank return
            ' from SelectItem means that product is not registered. The two ByRef outputs are not
            ' used.
            If SelectItem(ProdutoRegistroSped, False, cclfg, cclfg2).Trim.Length = 0 Then
                msgErro = "Código do Produto para escrituração no SPED informado não está previamente cadastrado"
                If Not modoBackground Then
                    MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Function
                Else
                    msgColecaoErros += msgErro & "|"
                End If
            End If
        End If

        ' Everything below relies on user dialogs and the grids and runs only in interactive mode.
        ' Background callers get none of these checks, and none of them adds to msgColecaoErros.
        If modoBackground Then
        Else

            ' The federal and state tax checks run only when PRD is "S" and a start date was
            ' typed. An empty VigenciaInicio skips the whole block, grid rows included.
            If PRD = "S" Then
                If VigenciaInicio <> "" Then
                    ' A valid start date without a valid end date only asks for confirmation,
                    ' because of the deletion the message describes; answering No exits.
                    If IsDate(VigenciaInicio) And Not IsDate(VigenciaFinal) Then
                        If MsgBox("A Não digitação da Data Final de Vigência dos Impostos Federais, fará com que o Imposto Federal iniciando nesta vigência seja Excluído Caso o mesmo exista na Base de Dados." & vbCrLf & vbCrLf & "Deseja Prosseguir?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Function
                    End If
                    ' Runs after the confirmation above and catches a start date that is not a
                    ' valid date.
                    If Not IsDate(VigenciaInicio) Then
                        MsgBox("Data de Vigência Inicial dos Impostos Federais não informado ou inválida", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If
                    ' Each PIS/COFINS law and CST field, for the normal and the cumulative regime,
                    ' must be non-blank. The first failure exits.
                    If LeiPIS.Trim.Length = 0 Then
                        MsgBox("Lei PIS Não Informado ou Inválido", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If CSTPis.Trim.Length = 0 Then
                        MsgBox("Situação Tributária PIS (Entradas) não informado ou inválido", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If CSTPisSaida.Trim.Length = 0 Then
                        MsgBox("Situação Tributária PIS (Saidas) não informado ou inválido", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If LeiCOFINS.Trim.Length = 0 Then
                        MsgBox("Lei COFINS Não Informado ou Inválido", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If CSTCofins.Trim.Length = 0 Then
                        MsgBox("Situação Tributária COFINS (Entradas) não informado ou inválido", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If CSTCofinsSaida.Trim.Length = 0 Then
                        MsgBox("Situação Tributária COFINS (Saidas) não informado ou inválido", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    ' The PIS and COFINS CSTs must match pairwise, for entries and for exits,
                    ' after trimming. " 01" equals "01", but "1" does not.
                    If CSTPis.Trim <> CSTCofins.Trim Then
                        MsgBox("CSTs do PIS e COFINS (Entradas) não podem ser diferentes", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If CSTPisSaida.Trim <> CSTCofinsSaida.Trim Then
                        MsgBox("CSTs do PIS e COFINS (Saídas) não podem ser diferentes", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If CSTPisLP.Trim.Length = 0 Then
                        MsgBox("Situação Tributária PIS (Regime Cumulativo - Entradas) não informado ou inválido", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If CSTPisSaidaLP.Trim.Length = 0 Then
                        MsgBox("Situação Tributária PIS (Regime Cumulativo - Saidas) não informado ou inválido", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If CSTCofinsLP.Trim.Length = 0 Then
                        MsgBox("Situação Tributária COFINS (Regime Cumulativo - Entradas) não informado ou inválido", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If CSTCofinsSaidaLP.Trim.Length = 0 Then
                        MsgBox("Situação Tributária COFINS (Regime Cumulativo - Saidas) não informado ou inválido", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If CSTPisLP.Trim <> CSTCofinsLP.Trim Then
                        MsgBox("CSTs do PIS e COFINS (Regime Cumulativo - Entradas) não podem ser diferentes", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    If CSTPisSaidaLP.Trim <> CSTCofinsSaidaLP.Trim Then
                        MsgBox("CSTs do PIS e COFINS (Regime Cumulativo - Saídas) não podem ser diferentes", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Function
                    End If

                    ' These codes are optional, but when present, EX and each nature-of-revenue
                    ' code must be numeric and at least three characters after trimming: "12"
                    ' fails, "123" passes. Or evaluates both sides.
                    If EX_IPI.Trim.Length > 0 Then
                        If Not IsNumeric(EX_IPI) Or EX_IPI.Trim.Length < 3 Then
                            MsgBox("Código EX inválido", MsgBoxStyle.Information, "MENSAGEM")
                            Exit Function
                        End If
                    End If

                    If NatRecPIS.Trim.Length > 0 Then
                        If Not IsNumeric(NatRecPIS) Or NatRecPIS.Trim.Length < 3 Then
                            MsgBox("Código da Nat. Receitas PIS inválido", MsgBoxStyle.Information, "MENSAGEM")
                            Exit Function
                        End If
                    End If

                    If NatRecPIS0.Trim.Length > 0 Then
                        If Not IsNumeric(NatRecPIS0) Or NatRecPIS0.Trim.Length < 3 Then
                            MsgBox("Código da Nat. Receitas PIS indústria inválido", MsgBoxStyle.Information, "MENSAGEM")
                            Exit Function
                        End If
                    End If

                    If NatRecCOFINS.Trim.Length > 0 Then
                        If Not IsNumeric(NatRecCOFINS) Or NatRecCOFINS.Trim.Length < 3 Then
                            MsgBox("Código da Nat. Receitas COFINS inválido", MsgBoxStyle.Information, "MENSAGEM")
                            Exit Function
                        End If
                    End If

                    If NatRecCOFINS0.Trim.Length > 0 Then
                        If Not IsNumeric(NatRecCOFINS0) Or NatRecCOFINS0.Trim.Length < 3 Then
                            MsgBox("Código da Nat. Receitas COFINS indústria inválido", MsgBoxStyle.Information, "MENSAGEM")
                            Exit Function
                        End If
                    End If

                    Dim vigenciaInicioUF, vigenciaFinalUF As String

                    ' Checks each per-state ICMS row whose UF cell holds a value. All rows are
                    ' skipped for the referential literal, and the first bad row exits.
                    For I = 0 To dtg.Rows.Count - 1
                        If Not IsDBNull(dtg.Rows(I).Cells("UF").Value) And Not dtg.Rows(I).Cells("UF").Value Is Nothing And Not Me.ProdutoReferencialSPED.Trim = "12345678.999" Then
                            vigenciaInicioUF = dtg.Rows(I).Cells("VigenciaInicio").Value.ToString.Trim
                            vigenciaFinalUF = dtg.Rows(I).Cells("VigenciaFinal").Value.ToString.Trim
                            ' Both dates must parse before they are compared.
                            If Not IsDate(vigenciaInicioUF) Or Not IsDate(vigenciaFinalUF) Then
                                MsgBox("Datas de Vigência Estadual inválidas", MsgBoxStyle.Information, "MENSAGEM")
                                Exit Function
                            End If
                            ' Formatting both dates as yyyyMMdd makes string order follow calendar
                            ' order, so this string comparison works as a date comparison.
                            If Format(CDate(vigenciaFinalUF), "yyyyMMdd") < Format(CDate(vigenciaInicioUF), "yyyyMMdd") Then
                                MsgBox("Datas de Vigência Final deve ser maior ou igual a Data de Vigência Inicial", MsgBoxStyle.Information, "MENSAGEM")
                                Exit Function
                            End If

                            ' The entry, exit and ECF exit CSTs must each be non-blank for the
                            ' row. The UF is shown so the user can find the row.
                            If dtg.Rows(I).Cells("CST").Value.ToString.Trim.Length = 0 Then
                                MsgBox("Tributação ICMS da UF: " & dtg.Rows(I).Cells("UF").Value.ToString.Trim & " Não Informada", MsgBoxStyle.Information, "MENSAGEM")
                                Exit Function
                            End If
                            If dtg.Rows(I).Cells("SaidaCST").Value.ToString.Trim.Length = 0 Then
                                MsgBox("SAÍDA CST do ICMS do Item: " & dtg.Rows(I).Cells("UF").Value.ToString.Trim & " Não Informada", MsgBoxStyle.Information, "MENSAGEM")
                                Exit Function
                            End If
                            If dtg.Rows(I).Cells("SaidaCSTECF").Value.ToString.Trim.Length = 0 Then
                                MsgBox("SAÍDA CST ECF do ICMS do Item: " & dtg.Rows(I).Cells("UF").Value.ToString.Trim & " Não Informada", MsgBoxStyle.Information, "MENSAGEM")
                                Exit Function
                            End If
                            If CDate(dtg.Rows(I).Cells("VigenciaInicio").Value.ToString.Trim) > CDate(dtg.Rows(I).Cells("VigenciaFinal").Value.ToString.Trim) Then
                                MsgBox("Vigência Inicial do ICMS não pode ser maior do que a Vigência Final do ICMS no item: " & dtg.Rows(I).Cells("UF").Value.ToString.Trim, MsgBoxStyle.Information, "MENSAGEM")
                                Exit Function
                            End If
                        End If
                    Next I

                End If
            End If


            ' Each related barcode in the EAN grid is checked against other products in the same
            ' way as the main one, skipping null and blank cells. No check-digit test is done
            ' here.
            For I = 0 To dtgEAN.Rows.Count - 1
                If Not IsDBNull(dtgEAN.Rows(I).Cells("CB").Value) And Not dtgEAN.Rows(I).Cells("CB").Value Is Nothing Then
                    CodBarras = dtgEAN.Rows(I).Cells("CB").Value.ToString.Trim
                    If CodBarras.Trim.Length = 0 Then Continue For
                    ss = CBParticipaOutrosProdutos(Me.Produto, CodBarras, VincularCaixaEntradaProdutosCB, CaixaEntrada)
                    If ss.Trim.Length <> 0 Then
                        MsgBox("Codigo RELACIONADO ja esta cadastrado como um PLU ou Existe Relacionado para o(s) seguinte(s) Produto(s): " & ss, MsgBoxStyle.Exclamation, "MENSAGEM")
                        Exit Function
                    End If
                End If
            Next

            ' Starts empty. It is passed only to the lookup at the end and shown in that lookup's
            ' message.
            Dim codProdutoPricipal As String = ""
            If dtgProdutosAtomicos IsNot Nothing Then
                ' A product with atomic rows must itself be of type "00". Otherwise each row is
                ' validated below, which does nothing when the grid is empty.
                If dtgProdutosAtomicos.Rows.Count > 0 AndAlso TipoItem.Trim <> "00" Then
                    MsgBox("Existem Produtos Atômicos cadastrados e o Tipo Item informado é diferente de ""00- Mercadoria para Revenda"". Para continuar, verifique os Produtos Atômicos cadastrados ou altere o Tipo Item do Produto.", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Function
                Else
                    Dim codigoProdutoAtomico = ""
                    Dim qtdItensAtomicos = ""
                    For Each row As DataGridViewRow In dtgProdutosAtomicos.Rows
                        ' Both cells are read with ToString and must be non-blank after trimming.
                        ' On failure the row number is reported as Index + 1.
                        codigoProdutoAtomico = row.Cells("COD_ITEM_ATOMICO").Value.ToString.Trim
                        qtdItensAtomicos = row.Cells("QTD_CONTIDA").Value.ToString().Trim()

                        If codigoProdutoAtomico.Length = 0 Then
                            MsgBox("Código Item Atômico não informado na linha " & (row.Index + 1) & ".", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Function
                        End If

                        If qtdItensAtomicos.Length = 0 Then
                            MsgBox("Quantidade Itens Atômicos não informada na linha " & (row.Index + 1) & ".", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Function
                        End If

                        ' The quantity is converted with comma as the decimal separator: "2,5"
                        ' gives 2.5 and passes, "0,5" gives 0.5 and fails as below 1.
                        If Funcoes.MyVal(qtdItensAtomicos.ToString.Replace(",", ".")) < 1 Then
                            MsgBox("Quantidade Itens Atômicos inválida informada na linha " & (row.Index + 1) & ". A Quantidade Contida informada deve ser maior ou igual a 1", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Function
                        End If

                        ' A row that points at the product itself must have a quantity of exactly
                        ' 1, so "2" fails here.
                        If Produto.Trim = codigoProdutoAtomico And Funcoes.MyVal(qtdItensAtomicos.ToString.Replace(",", ".")) <> 1 Then
                            MsgBox("A Quantidade Contida informada deve ser igual a 1 quando o Código do Item Atômico for igual ao Código do Produto Principal. Linha " & (row.Index + 1), MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Function
                        End If

                        Dim descrAtomico = ""
                        Dim unAtomico = ""
                        Dim tipoItemDoProdutoAtomico = ""

                        ' Looks up the atomic code and reads its item type into the sixth
                        ' argument. A blank return means it is not registered, and a found item
                        ' must be type "00".
                        If SelectItem(codigoProdutoAtomico, False, descrAtomico, unAtomico,, tipoItemDoProdutoAtomico).Trim.Length = 0 Then
                            MsgBox("Código Item Atômico " & codigoProdutoAtomico & " informado não está cadastrado no Cadastro de Produtos." & vbCrLf &
                                   "Para seguir com o lançamento será necessário Cadastrar o Produto (Registro 0200).", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Function
                        Else
                            If tipoItemDoProdutoAtomico.Trim <> "00" Then
                                MsgBox("O Código Item Atômico " & codigoProdutoAtomico & " está com o Tipo Item diferente de ""00-Mercadoria para Revenda"" no Cadastro de Produtos." & vbCrLf &
                                   "Para seguir com o lançamento será necessário alterar o Tipo Item, seguindo as regras do Guia Prático.", MsgBoxStyle.Exclamation, "MENSAGEM")
                                Exit Function
                            End If
                        End If

                        ' For a code other than this product, the lookup must confirm that the
                        ' atomic product holds an atomic entry with its own code, as the message
                        ' states; otherwise the save stops.
                        If Produto <> codigoProdutoAtomico Then
                            If Not ProdutoAtomicoPossuiProdutoAtomicoComMesmoCodigo(codigoProdutoAtomico) Then
                                MsgBox("O Código Item Atômico " & codigoProdutoAtomico & " deve conter um Produto Atômico com o mesmo código do Produto Principal no Cadastro de Produtos.", MsgBoxStyle.Exclamation, "MENSAGEM")
                                Exit Function
                            End If
                        End If
                    Next
                End If
            End If

            ' Also rejects a type other than "00" when this product appears as an atomic item of
            ' another product, whose code is shown in the message. This runs even when no atomic
            ' grid is passed.
            If ProdutoAtomicoCadastradoComoProdutoAtomicoEmOutroProduto(Produto.Trim, codProdutoPricipal) Then
                If TipoItem.Trim <> "00" Then
                    MsgBox("Este Produto está cadastrado como Produto Atômico no Produto " & codProdutoPricipal & ", porém o Tipo Item informado neste Produto é diferente de ""00- Mercadoria para Revenda""." & vbCrLf & "Para continuar, verifique os Produtos Atômicos cadastrados ou altere o Tipo Item do Produto.", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Function
                End If
            End If

        End If

        ' Reached only when no check exited, which in background mode is every run.
        Consistencia = True

    End Function

End Class
