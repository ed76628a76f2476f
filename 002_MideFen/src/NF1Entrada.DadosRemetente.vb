' Supports a fiscal note entry screen by copying notes, loading sender, participant, city and
' inbox data, and validating a grid of note items. The class's shared DB, cmd, RS and SQL members
' carry every database call. Each database method opens DB if it is closed, builds its SQL text by
' concatenation with values passed through Funcoes.aspas or Val, and runs it through cmd. Inputs
' such as CaixaEntrada, CnpjCpf and CNPJCPFEmitente are read from class fields, and results are
' written back to fields like Serie, Numero, RazaoSocial and UF, so callers must set those keys
' before a call and read the fields afterwards. Depending on the method, errors are either
' rethrown with a prefixed message or shown in a message box.
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class NF1Entrada

    ''' <summary>
    ''' Duplicates the current note as a new note inside one transaction. The source is the header
    ''' and item rows matching the class fields CaixaEntrada, Numero, Serie and CNPJCPFEmitente. In
    ''' the copy, the emitter becomes Destinatario and the series and number become _Serie and
    ''' _Numero.
    ''' </summary>
    Public Sub CopiarXML2NF1(ByVal Destinatario As String, ByVal _Serie As String, ByVal _Numero As String, ByVal _RazaoSocial As String, ByVal _Endereco As String, ByVal _Nro As String,
                             ByVal _Bairro As String, ByVal _CodigoCidade As String, ByVal _Cidade As String, ByVal _UF As String, ByVal _CEP As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' The transaction is attached to cmd before any statement runs, so the temp-table work
            ' and both inserts commit or roll back together.
            objTran = DB.BeginTransaction

            cmd.Transaction = objTran

            ' Copying into session temp tables lets the rows be rewritten without touching the
            ' originals. Numero and Serie go through Val, so a field holding "0012" is sent as 12
            ' and an empty one as 0.
            SQL = "select * into #nf from TORROREXNota1 with (nolock)"
            SQL &= " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " and Numero  = " & Val(Numero.Trim)
            SQL &= " and Serie   = " & Val(Serie.Trim)
            SQL &= " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "select * into #it from TORROREXNota1Item with (nolock)"
            SQL &= " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " and Numero  = " & Val(Numero.Trim)
            SQL &= " and Serie   = " & Val(Serie.Trim)
            SQL &= " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Rewrites the copied header. Emitter and CnpjCpf both become Destinatario, the model
            ' is forced to '01', the electronic-note key and number are cleared, and TipoEntrada
            ' becomes 'X'. No WHERE clause is used because #nf holds only the selected note.
            SQL = "update #nf set "
            SQL &= "CNPJCPFEmitente = " & Funcoes.aspas(Destinatario) & ","
            SQL &= "serie = " & Funcoes.aspas(_Serie) & ","
            SQL &= "Numero = " & Funcoes.aspas(_Numero) & ","
            SQL &= "ModeloDocumento = '01',"
            SQL &= "ChaveAcessoNFE = null,"
            SQL &= "NumeroNFE = null,"
            SQL &= "TipoSaida = '',"
            SQL &= "TipoEntrada = 'X',"
            SQL &= "CnpjCpf    = " & Funcoes.aspas(Destinatario)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Items get the same emitter, series and number, so they stay linked to the new
            ' header.
            SQL = "update #it set "
            SQL &= "CNPJCPFEmitente = " & Funcoes.aspas(Destinatario) & ","
            SQL &= "serie = " & Funcoes.aspas(_Serie) & ","
            SQL &= "Numero = " & Funcoes.aspas(_Numero)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Gerando a Capa Geral do Documento Importado   
            SQL = "insert TORROREXNota1 select * from #nf"
            ' Both inserts run as one batch. Because #nf and #it were built with select * from
            ' these same tables, their columns line up with the targets.
            SQL &= " insert TORROREXNota1Item select * from #it"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Commit comes only after both inserts succeeded, and the success box follows it, so
            ' the box is not shown for a failed copy.
            objTran.Commit()

            MsgBox("Copia Efetuada Com Sucesso! Verifique Na Tela de Lançamentos de Notas Fiscais Não Eletronicas", MsgBoxStyle.Information, "MENSAGEM")

        Catch ex As OleDbException
            Dim Msg As String = ex.Message
            ' Rollback is attempted only when objTran holds a transaction. The error is then
            ' rethrown with a prefix that separates database errors from other errors.
            If Not objTran Is Nothing Then objTran.Rollback()
            Throw New Exception("Aviso do Banco de Dados: " & Msg)
        Catch ex As Exception
            Dim Msg As String = ex.Message
            If Not objTran Is Nothing Then objTran.Rollback()
            Throw New Exception("Mensagem do Processamento: " & Msg)
        Finally
            ' The connection is closed on every path, including after a rethrow.
            If (DB.State = ConnectionState.Open) Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Finds the newest note (by DataEmissao) for the current CnpjCpf in the given inbox,
    ''' optionally limited to CNPJCPFEmitente, then reloads that note to fill the sender fields.
    ''' Returns True only when the second read finds the row. Serie and Numero keep whatever the
    ''' first query found even when it returns False.
    ''' </summary>
    Public Function EncontraDadosRemetenteUltimaNF(ByVal MySettingsCaixaEntradaCorrente As String) As Boolean

        EncontraDadosRemetenteUltimaNF = False
        Dim CNPJCPFFornecedor As String

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()
            ' Clearing these first makes the later Numero check fail when no note is found, so the
            ' method returns False without a second query.
            Serie = ""
            Numero = ""
            CNPJCPFFornecedor = ""

            'Verificando a configuração da empresa autorizada a pesquisar
            SQL = "select top 1 Serie, Numero, CnpjCpf from TORROREXNota1"
            SQL &= " where CNPJCPF = " & Funcoes.aspas(CnpjCpf)
            SQL &= " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)

            ' An empty CNPJCPFEmitente means any emitter; the second query applies the same rule.
            If CNPJCPFEmitente.Trim.Length <> 0 Then
                SQL &= " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
            End If

            ' Together with top 1, descending DataEmissao picks the newest note. When dates tie,
            ' the row picked depends on the server's ordering.
            SQL &= " order by DataEmissao desc"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                Numero = RS("Numero").ToString.Trim
                Serie = RS("Serie").ToString.Trim
                CNPJCPFFornecedor = RS("CnpjCpf").ToString.Trim
            End If

            RS.Close()

            ' Numero is empty here only when the first query found no row or that row's Numero was
            ' blank.
            If Numero.Trim.Length <> 0 Then

                SQL = "select n1.* "

                ' When this inbox has no TORROREXDestinatarios entry for the note's CnpjCpf,
                ' isnull turns the email into ''.
                SQL &= ", email = isnull(( select Email from TORROREXDestinatarios"
                SQL &= " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                SQL &= " and CnpjCpf = n1.CnpjCpf ), '')"

                SQL &= " from TORROREXNota1 n1"
                ' Here Numero is compared as a number while Serie is compared as text.
                SQL &= " where n1.Numero  = " & Val(Numero)

                SQL &= " and n1.Serie = " & Funcoes.aspas(Serie)
                SQL &= " and n1.CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)

                If CNPJCPFFornecedor.Trim.Length <> 0 Then
                    SQL &= " and n1.CNPJCPF = " & Funcoes.aspas(CNPJCPFFornecedor)
                End If

                If CNPJCPFEmitente.Trim.Length <> 0 Then
                    SQL &= " and n1.CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
                End If

                cmd.CommandText = SQL

                RS = cmd.ExecuteReader
                If RS.Read Then

                    ' Each column is trimmed and passed through Funcoes.ParseCharXML with False
                    ' before it is stored in the matching class field.
                    CnpjCpf = Funcoes.ParseCharXML(RS("CnpjCpf").ToString.Trim, False)
                    RazaoSocial = Funcoes.ParseCharXML(RS("RazaoSocial").ToString.Trim, False)
                    Endereco = Funcoes.ParseCharXML(RS("Endereco").ToString.Trim, False)
                    Nro = Funcoes.ParseCharXML(RS("Nro").ToString.Trim, False)
                    Complemento = Funcoes.ParseCharXML(RS("Complemento").ToString.Trim, False)
                    Telefone = Funcoes.ParseCharXML(RS("Telefone").ToString.Trim, False)
                    Bairro = Funcoes.ParseCharXML(RS("Bairro").ToString.Trim, False)
                    CodigoCidade = Funcoes.ParseCharXML(RS("CodigoCidade").ToString.Trim, False)
                    Cidade = Funcoes.ParseCharXML(RS("Cidade").ToString.Trim, False)
                    CEP = Funcoes.ParseCharXML(RS("CEP").ToString.Trim, False)
                    IE = Funcoes.ParseCharXML(RS("IE").ToString.Trim, False)
                    IESubst = Funcoes.ParseCharXML(RS("IESubst").ToString.Trim, False)
                    UF = Funcoes.ParseCharXML(RS("UF").ToString.Trim, False)
                    CodObsFisco = Funcoes.ParseCharXML(RS("CodObsFisco").ToString.Trim, False)
                    ObsFisco = Funcoes.ParseCharXML(RS("ObsFisco").ToString.Trim, False)
                    ObsContribuinte = Funcoes.ParseCharXML(RS("ObsContribuinte").ToString.Trim, False)

                    EncontraDadosRemetenteUltimaNF = True

                End If

                RS.Close()

            End If

        Catch ex As OleDbException
            ' Errors are rethrown rather than shown, leaving reporting to the caller; Finally
            ' still closes DB.
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If (DB.State = ConnectionState.Open) Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Loads the Participante row whose CnpjCpf equals the class field CnpjCpf into the participant
    ''' fields and returns True when it is found. Unlike the note methods, it shows errors in a
    ''' message box and returns False instead of rethrowing.
    ''' </summary>
    Public Function SelectParticipante() As Boolean

        SelectParticipante = False
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select CnpjCpf,"
            SQL &= "RazaoSocial,"
            SQL &= "Endereco,"
            SQL &= "Nro,"
            SQL &= "Complemento,"
            SQL &= "Bairro,"
            SQL &= "CodigoCidade,"
            SQL &= "CodigoPais,"
            SQL &= "Telefone,"
            SQL &= "IE,"
            SQL &= "Suframa,"
            SQL &= "Cidade,"
            SQL &= "Pais,"
            SQL &= "CEP,"
            SQL &= "UF,"
            SQL &= "RegimeTributario"

            SQL &= " from Participante (nolock)"
            SQL &= " where CnpjCpf  = " & Funcoes.aspas(CnpjCpf)

            cmd.CommandText = SQL

            RS = cmd.ExecuteReader
            ' When no row matches, the fields keep their earlier values, and only the False return
            ' tells the caller nothing was loaded.
            If RS.Read Then

                RazaoSocial = RS("razaosocial").ToString.Trim
                Endereco = RS("endereco").ToString.Trim
                Nro = RS("Nro").ToString.Trim
                Complemento = RS("Complemento").ToString.Trim
                Bairro = RS("bairro").ToString.Trim
                CodigoCidade = RS("CodigoCidade").ToString.Trim
                CodigoPais = RS("CodigoPais").ToString.Trim
                Telefone = RS("Telefone").ToString.Trim
                IE = RS("IE").ToString.Trim
                Suframa = RS("Suframa").ToString.Trim
                Cidade = RS("Cidade").ToString.Trim
                Pais = RS("Pais").ToString.Trim
                CEP = RS("CEP").ToString.Trim
                UF = RS("UF").ToString.Trim
                RegimeTributario = RS("RegimeTributario").ToString.Trim

                SelectParticipante = True

            End If

            RS.Close()

        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If (DB.State = ConnectionState.Open) Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Completes a city pair in place. Given only a code it fills the name, given only a name it
    ''' fills the code, and given both it runs no query and returns True. Both blank returns False
    ''' without touching the database. A lookup that leaves either value blank throws.
    ''' </summary>
    Public Function BuscaNomeCidade(ByRef strCodigoCidade As String, ByRef strNomeCidade As String) As Boolean

        BuscaNomeCidade = False
        If strCodigoCidade.Trim = "" And strNomeCidade.Trim = "" Then
            BuscaNomeCidade = False
            Exit Function
        End If

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The code lookup compares codigo as text passed through Funcoes.aspas; it runs only
            ' when no name was supplied.
            If strNomeCidade.Trim.Length = 0 Then

                SQL = "select NomeCidade = Cidade from TORROREXMunicipio where codigo = " & Funcoes.aspas(strCodigoCidade)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then strNomeCidade = RS("NomeCidade").ToString.Trim
                RS.Close()

            End If

            If strCodigoCidade.Trim.Length = 0 Then

                SQL = "select Codigo from TORROREXMunicipio"
                ' Matching ignores case and the listed accents on both sides: the stored name and
                ' the argument are both upper-cased and stripped of those letters, so "São Paulo"
                ' becomes "SAO PAULO" either way. Accented letters outside the list, such as À or
                ' Ü, are left unchanged.
                SQL &= " where replace(replace(replace(replace(replace(replace(replace(replace(replace(replace(replace(upper(cidade), 'Ú', 'U'), 'Ã', 'A'), 'Â', 'A'), 'Á', 'A'), 'Ó', 'O'), 'Ô', 'O'), 'Õ', 'O'), 'Í', 'I'), 'Ç', 'C'), 'É', 'E'), 'Ê', 'E') ="
                SQL &= " " & Funcoes.aspas(strNomeCidade.ToString.ToUpper.Replace("Ã", "A").Replace("Â", "A").Replace("Á", "A").Replace("Ó", "O").Replace("Ô", "O").Replace("Õ", "O").Replace("Í", "I").Replace("Ç", "C").Replace("É", "E").Replace("Ê", "E").Replace("Ú", "U"))

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader

                ' If several cities fold to the same name, the first row returned wins.
                If RS.Read Then strCodigoCidade = RS("codigo").ToString.Trim
                RS.Close()

            End If

            ' The exception thrown here is caught by the generic Catch below and rethrown as
            ' "Mensagem: " followed by this text.
            If strCodigoCidade.Trim = "" Or strNomeCidade.Trim = "" Then
                Throw New Exception("Código ou Nome de Cidade não Encontrado." & vbNewLine & "Participante não Cadastrado.")
            Else
                BuscaNomeCidade = True
            End If

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If (DB.State = ConnectionState.Open) Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reads the TORROREXCaixaEntrada row identified by the class field CaixaEntrada, returns its
    ''' UF and hands back IndAtiv through the ByRef argument. On a missing row or any error it shows
    ''' a message box and returns "", leaving IndAtiv unchanged.
    ''' </summary>
    Function SelectCaixaEntradaUF(ByRef IndAtiv As String) As String

        SelectCaixaEntradaUF = ""

        ' This method sets cmd's connection itself; the other methods in this file do not set it.
        cmd.Connection = DB

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select * from TORROREXCaixaEntrada (nolock)"
            SQL &= " where Identificacao = " & Funcoes.aspas(CaixaEntrada)

            cmd.CommandText = SQL

            RS = cmd.ExecuteReader
            ' A missing row is raised as an error, which the Catch below shows in a message box.
            If RS.Read() = False Then
                Throw New Exception("Registro Não Mais Localizado Na Base de Dados do Centralizador")
            End If

            SelectCaixaEntradaUF = RS("UF").ToString.Trim
            IndAtiv = RS("IndAtiv").ToString.Trim
            RS.Close()

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Finally closes only the reader, and only if it is still open, as on the missing-row
            ' path. Unlike the other methods, it does not close DB.
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
        End Try

    End Function

    'Checa Consistência Itens
    Function ConsistenciasItensGeralVIEW(ByRef DataGridItens As DataGridView, ByVal CaixaEntradaUF As String) As String

        ' Validates the item grid and returns "" when every check passes; otherwise it returns a
        ' message for the first failure, and most messages end with "|". An empty grid fails at
        ' once. The method also blanks placeholder cells in the grid and may ask the user about
        ' items whose ICMS rate is zero.
        ConsistenciasItensGeralVIEW = ""
        Dim L As Integer
        Dim C As Integer
        Dim Msg As String
        Dim CFOPPrincipal As Boolean

        If DataGridItens.Rows.Count = 0 Then
            ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "Nenhum Item da Nota Informado|"
            Exit Function
        End If

        ' First pass: in rows with OrigemMercadoria set, any cell whose text is "<DIGITE>" in any
        ' letter case is cleared, so placeholders count as empty in the checks below.
        For L = 0 To DataGridItens.Rows.Count - 1
            If Not IsDBNull(DataGridItens.Rows(L).Cells("OrigemMercadoria").Value) And DataGridItens.Rows(L).Cells("OrigemMercadoria").Value IsNot Nothing Then
                For C = 0 To DataGridItens.Columns.Count - 1
                    If DataGridItens.Rows(L).Cells(C).Value IsNot Nothing Then
                        If DataGridItens.Rows(L).Cells(C).Value.ToString.Trim.ToUpper = "<DIGITE>" Then
                            DataGridItens.Rows(L).Cells(C).Value = ""
                        End If
                    End If
                Next
            End If
        Next

        CFOPPrincipal = False

        For L = 0 To DataGridItens.Rows.Count - 1

            ' Rows whose TipoItem is Nothing or DBNull are skipped entirely, including from the
            ' main-CFOP search.
            If Not IsDBNull(DataGridItens.Rows(L).Cells("TipoItem").Value) And DataGridItens.Rows(L).Cells("TipoItem").Value IsNot Nothing Then

                'Validando O item
                If Convert.ToString(DataGridItens.Rows(L).Cells("OrigemMercadoria").Value).Trim.Length = 0 Then
                    ' The checks run in a fixed order, and the first failing one ends the method,
                    ' so at most one item message is returned.
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "Origem Mercadoria do Item: " & Format(L + 1, "00") & " Não Informada|"
                    Exit Function
                ElseIf Convert.ToString(DataGridItens.Rows(L).Cells("CodigoProduto").Value).Trim.Length = 0 Then
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & " Código do Produto no Item: " & Format(L + 1, "00") & " Não Informado|"
                    Exit Function
                ElseIf DataGridItens.Rows(L).Cells("NCM").Value.ToString.Trim.Length <> 2 And DataGridItens.Rows(L).Cells("NCM").Value.ToString.Trim.Length <> 8 Then
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "NCM do Item na linha: " & Format(L + 1, "00") & " Código NCM Deve Ter 8 Digitos ou 2 Digitos do Gênero do Produto|"
                    Exit Function
                ElseIf DataGridItens.Rows(L).Cells("Tributacao").Value.ToString.Trim.Length = 0 Then
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "Tributação ICMS do Item: " & Format(L + 1, "00") & " Não Informada|"
                    Exit Function
                ElseIf DataGridItens.Rows(L).Cells("Descricao").Value.ToString.Trim.Length = 0 Or DataGridItens.Rows(L).Cells("Descricao").Value.ToString.Trim = "<digite>" Then
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "Descrição do Item: " & Format(L + 1, "00") & " Não Informada|"
                    Exit Function
                ElseIf DataGridItens.Rows(L).Cells("Unidade").Value.ToString.Trim.Length = 0 Or DataGridItens.Rows(L).Cells("Unidade").Value.ToString.Trim.Length > 6 Then
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "Unidade do Item: " & Format(L + 1, "00") & " Não Informada|"
                    Exit Function
                ElseIf DataGridItens.Rows(L).Cells("CFOPItem").Value Is Nothing Then
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "CFOP do Item: " & Format(L + 1, "00") & " Não Informado|"
                    Exit Function
                ElseIf DataGridItens.Rows(L).Cells("CFOPItem").Value.ToString.Trim.Length = 0 Then
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "CFOP do Item: " & Format(L + 1, "00") & " Não Informado|"
                    Exit Function
                ElseIf ModeloDocumento.Trim <> "08" Then

                    'checagem da cfop no escopo geral 5
                    If DataGridItens.Rows(L).Cells("CFOPItem").Value.ToString.Trim.Substring(0, 1) = "5" And UF <> CaixaEntradaUF Then
                        ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "CFOP do Item: " & Format(L + 1, "00") & " Incoerente Com o UF do Emitente"
                        Exit Function
                    ElseIf DataGridItens.Rows(L).Cells("CFOPItem").Value.ToString.Trim.Substring(0, 1) = "6" And UF = CaixaEntradaUF Then
                        ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "CFOP do Item: " & Format(L + 1, "00") & " Incoerente Com o UF do Emitente"
                        Exit Function
                    End If

                Else
                    ' For model "08", every item's CFOP must equal the main CFOP.
                    If DataGridItens.Rows(L).Cells("CFOPItem").Value.ToString.Trim <> CFOP Then
                        ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "CFOP do Item: " & Format(L + 1, "00") & " Diverge da CFOP Principal Informada"
                        Exit Function
                    End If

                End If

                ' Any item whose CFOP matches the trimmed main CFOP satisfies the check made after
                ' the loop.
                If DataGridItens.Rows(L).Cells("CFOPItem").Value.ToString.Trim = CFOP.Trim Then
                    CFOPPrincipal = True
                End If

                ' Decimal commas become points because Val reads only '.', so "12,5" gives 12.5
                ' rather than 12. A zero rate on a product item ('P') asks the user, and answering
                ' Yes lets validation continue.
                If Val(DataGridItens.Rows(L).Cells("ICMS").Value.ToString.Replace(",", ".")) = 0 And DataGridItens.Rows(L).Cells("TipoItem").Value.ToString = "P" Then
                    Msg = "Aliq. ICMS do Item: " & Format(L + 1, "00") & " Não Informada"
                    If MsgBox(Msg & ". Deseja Salvar Assim Mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                        ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & Msg & "|"
                        Exit Function
                    End If
                End If

                ' Quantity, unit value and total must be nonzero; negative values pass these
                ' checks.
                If Val(DataGridItens.Rows(L).Cells("Qtde").Value.ToString.Replace(",", ".")) = 0 Then
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "Quantidade do Item: " & Format(L + 1, "00") & " Não Informada|"
                    Exit Function
                ElseIf Val(DataGridItens.Rows(L).Cells("ValUni").Value.ToString.Replace(",", ".")) = 0 Then
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "Valor Unitário do Item: " & Format(L + 1, "00") & " Não Informado|"
                    Exit Function
                ElseIf Val(DataGridItens.Rows(L).Cells("ValTot").Value.ToString.Replace(",", ".")) = 0 Then
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "Valor Total do Item: " & Format(L + 1, "00") & " Não Calculado|"
                    Exit Function
                ElseIf DataGridItens.Rows(L).Cells("TipoItem").Value.ToString.Trim.Length = 0 Then
                    ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "Tipo do Item: " & Format(L + 1, "00") & " Não Informado|"
                    Exit Function
                ElseIf DataGridItens.Rows(L).Cells("TipoItem").Value.ToString.Trim = "S" Then
                    'Validação Específica para O Tipo Serviço
                ElseIf DataGridItens.Rows(L).Cells("TipoItem").Value.ToString.Trim = "P" Then
                    ' Only product items check the substitution ICMS value, which may be zero but
                    ' not negative; service items ('S') get no extra check.
                    If Val(DataGridItens.Rows(L).Cells("ValorICMSSubs").Value.ToString.Replace(",", ".")) < 0 Then
                        ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "Valor ICMS Subst. Tributária do Item: " & Format(L + 1, "00") & " Não Pode Ser Negativo|"
                        Exit Function
                    End If
                End If

            End If

        Next

        ' This is reached only after every row passed, so the result then holds only this message.
        If CFOPPrincipal = False Then
            ConsistenciasItensGeralVIEW = ConsistenciasItensGeralVIEW & "Pelo Menos um Item do Documento Deve Ter a sua CFOP igual a CFOP Geral do Documento|"
        End If

    End Function

End Class
