' Turns one grid row into an insert or update statement for the ProdutosFederal table, reads a
' product's NCM and entry-use flag, and checks scenario matrices. It also turns "code|detail"
' error strings into readable messages. The NCM lookup and the scenario ID query share the
' class-level connection DB and command cmd, and each opens DB, clears cmd's parameters and closes
' DB again in its Finally block. The emitter check uses a connection of its own. It signals
' failure by throwing "006|" or "007|" strings, which RetornaMensagemErro splits on the pipe to
' pick the matching message.
Imports System.Data.OleDb
Imports RalvaNia.TORROREXSuite
Imports RestSharp
Imports Ionic.Zip


Imports System.Security.Cryptography

Partial Public Class Produtos

#Region "Tela"

    ''' <summary>
    ''' Only builds the statement text and returns it; nothing is executed here, so the caller must
    ''' run it against the right connection. Each value is read from the cell named after its column
    ''' in row linha, so the grid must contain every column named below. A cell whose Value is
    ''' Nothing throws on ToString, while DBNull becomes an empty string.
    ''' </summary>
    Private Function GravaImportacaoProdutosSimplesClientesSemrevisao_ProdutosFederal(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal JaCadastrado As Boolean, ByVal linha As Integer, ByVal IndAtiv As String) As String
        Dim result As String = ""
        Dim SQL As String = ""

        ' A new record gets every column, including IndAtivProd from IndAtiv. The column list and
        ' the VALUES list are matched by position, so adding or moving a column means editing both
        ' in the same order.
        If JaCadastrado = False Then
            SQL = "insert into ProdutosFederal ("
            SQL += "IndAtivProd,"
            SQL += "cnpjcpfMandatorio,"
            SQL += "Produto,"
            SQL += "VigenciaInicio,"
            SQL += "VigenciaFinal,"
            SQL += "CSTIpi,"
            SQL += "CSTPis,"
            SQL += "CSTCofins,"
            SQL += "CSTPisSaida,"
            SQL += "CSTCofinsSaida,"
            SQL += "LRealPISAliq,"
            SQL += "LRealPISAliqSaida,"
            SQL += "LRealPISValor,"
            SQL += "LRealPISMonofasico,"
            SQL += "LPresPISAliq,"
            SQL += "LPresPISValor,"

            SQL += "LPresCOFINSMonofasico,"
            SQL += "LRealCOFINSAliq,"
            SQL += "LRealCOFINSAliqSaida,"
            SQL += "LRealCOFINSValor,"
            SQL += "LRealCOFINSMonofasico,"

            SQL += "LPresCOFINSAliq,"
            SQL += "LPresCOFINSValor,"
            SQL += "NatRecPIS,"
            SQL += "NatRecCOFINS,"
            SQL += "NatRecPIS0,"
            SQL += "NatRecCOFINS0"

            SQL += ") VALUES ("
            ' Text and code fields go through Funcoes.aspas, and numeric fields go through
            ' Funcoes.SQLDecimal, so each kind of field is formatted the same way in both the
            ' insert and the update branches.
            SQL += Funcoes.aspas(IndAtiv) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("cnpjcpfMandatorio").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("Produto").Value.ToString.Trim) & ","
            ' Dots are swapped for slashes so that a dotted date in the grid can be parsed by
            ' CDate under the current culture. The parsed date is then written back in
            ' year/month/day order. An empty or unparsable cell makes CDate throw
            ' InvalidCastException.
            SQL += Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("FederalVigenciaInicio").Value.ToString.Trim.Replace(".", "/")), "yyyy/MM/dd")) & ","
            SQL += Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("FederalVigenciaFinal").Value.ToString.Trim.Replace(".", "/")), "yyyy/MM/dd")) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTIpi").Value.ToString.Trim) & ","

            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTPis").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTCofins").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTPisSaida").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTCofinsSaida").Value.ToString.Trim) & ","

            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealPISAliq").Value.ToString.Trim) + ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealPISAliqSaida").Value.ToString.Trim) + ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealPISValor").Value.ToString.Trim) + ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealPISMonofasico").Value.ToString.Trim) + ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LPresPISAliq").Value.ToString.Trim) + ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LPresPISValor").Value.ToString.Trim) + ","

            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LPresCOFINSMonofasico").Value.ToString.Trim) + ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealCOFINSAliq").Value.ToString.Trim) + ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealCOFINSAliqSaida").Value.ToString.Trim) + ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealCOFINSValor").Value.ToString.Trim) + ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealCOFINSMonofasico").Value.ToString.Trim) + ","

            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LPresCOFINSAliq").Value.ToString.Trim) + ","
            SQL += Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LPresCOFINSValor").Value.ToString.Trim) + ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("NatRecPIS").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("NatRecCOFINS").Value.ToString.Trim) & ","
            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("NatRecPIS0").Value.ToString.Trim) & ","

            SQL += Funcoes.aspas(DataGridView1.Rows(linha).Cells("NatRecCOFINS0").Value.ToString.Trim) & ")"
        Else
            ' An existing record is found by the mandatory CNPJ/CPF, the product and the start of
            ' validity. Because of this, VigenciaInicio and the key columns can never be changed
            ' through this branch; only the end of validity and the tax fields are rewritten.
            SQL = "update ProdutosFederal set "
            SQL += "VigenciaFinal = " & Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("FederalVigenciaFinal").Value.ToString.Trim.Replace(".", "/")), "yyyy/MM/dd")) & ","

            SQL += "CSTIpi = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTIpi").Value.ToString.Trim) & ","
            SQL += "CSTPis = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTPis").Value.ToString.Trim) & ","
            SQL += "CSTCofins = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTCofins").Value.ToString.Trim) & ","
            SQL += "CSTPisSaida = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTPisSaida").Value.ToString.Trim) & ","
            SQL += "CSTCofinsSaida = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTCofinsSaida").Value.ToString.Trim) & ","

            SQL += "LRealPISAliq = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealPISAliq").Value.ToString.Trim) & ","
            SQL += "LRealPISAliqSaida = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealPISAliqSaida").Value.ToString.Trim) & ","
            SQL += "LRealPISValor = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealPISValor").Value.ToString.Trim) & ","
            SQL += "LRealPISMonofasico = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealPISMonofasico").Value.ToString.Trim) & ","
            SQL += "LPresPISAliq = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LPresPISAliq").Value.ToString.Trim) & ","
            SQL += "LPresPISValor = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LPresPISValor").Value.ToString.Trim) & ","

            SQL += "LPresCOFINSMonofasico = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LPresCOFINSMonofasico").Value.ToString.Trim) & ","
            SQL += "LRealCOFINSAliq = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealCOFINSAliq").Value.ToString.Trim) & ","
            SQL += "LRealCOFINSAliqSaida = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealCOFINSAliqSaida").Value.ToString.Trim) & ","
            SQL += "LRealCOFINSValor = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealCOFINSValor").Value.ToString.Trim) & ","
            SQL += "LRealCOFINSMonofasico = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LRealCOFINSMonofasico").Value.ToString.Trim) & ","

            SQL += "LPresCOFINSAliq = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LPresCOFINSAliq").Value.ToString.Trim) & ","
            SQL += "LPresCOFINSValor = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("LPresCOFINSValor").Value.ToString.Trim) & ","
            SQL += "NatRecPIS = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("NatRecPIS").Value.ToString.Trim) & ","
            SQL += "NatRecCOFINS = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("NatRecCOFINS").Value.ToString.Trim) & ","
            SQL += "NatRecPIS0 = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("NatRecPIS0").Value.ToString.Trim) & ","

            SQL += "NatRecCOFINS0 = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("NatRecCOFINS0").Value.ToString.Trim)

            ' The three WHERE conditions must keep matching the key the caller used to decide that
            ' JaCadastrado is True. Otherwise the update touches no row and nothing reports it.
            SQL += " where cnpjcpfMandatorio = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("cnpjcpfMandatorio").Value.ToString.Trim)
            SQL += " and Produto = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Produto").Value.ToString.Trim)
            SQL += " and VigenciaInicio = " & Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("FederalVigenciaInicio").Value.ToString.Trim.Replace(".", "/")), "yyyy/MM/dd"))

            ' Whatever text AjustaAtividade returns for IndAtiv is appended after the WHERE
            ' clause, so it becomes the tail of the statement.
            SQL += Funcoes.AjustaAtividade(IndAtiv, "ProdutosFederal")
        End If
        result = SQL
        Return result
    End Function

#End Region

    ''' <summary>
    ''' Returns the product code found, or an empty string when no row matches or any error occurs.
    ''' As side effects it fills the class fields NCM and UsoNFEntrada.
    ''' </summary>
    Public Function SelectProdutoNCMUsoItem(ByVal COD_ITEM As String, ByVal cnpjcpf As String) As String
        Dim ProdutoResult As String = ""

        ' These are reset before the query so that a miss or an exception leaves them empty rather
        ' than holding the previous product's values.
        UsoNFEntrada = ""
        NCM = ""

        Try
            'Monta comando SQL
            DB.ConnectionString = ConnectionStringSPED

            'Abre a conexão se estiver fechada
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' This writes to the class-level SQL field, not a local variable. NCM is computed from
            ' capitulo + item, and the group by makes the max() collapse all emitter links of the
            ' product into a single row.
            SQL = " select p.Produto ,NCM = capitulo + item ,max(UsoNFEntrada) UsoNFEntrada"
            SQL += " from ProdutoEmitente e , Produtos p "
            SQL += " where e.Produto = p.Produto"
            SQL += " and e.cnpjcpfMandatorio = p.cnpjcpfMandatorio"
            SQL += " and p.cnpjcpfMandatorio = '99999999999999'"
            SQL += " and p.produto = ?"
            SQL += " and e.cnpjcpf = ?"
            SQL += " group by p.Produto,p.capitulo,p.item"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' OleDb binds ? markers by position, not by name, so these two calls must stay in the
            ' same order as the markers: product first, then cnpjcpf.
            cmd.Parameters.AddWithValue("@produto", COD_ITEM)
            cmd.Parameters.AddWithValue("@cnpjcpf", cnpjcpf)
            RS = cmd.ExecuteReader

            ' Only the first row is read, and the product filter allows at most one group.
            If RS.Read Then
                ProdutoResult = RS("Produto").ToString.Trim
                NCM = RS("NCM").ToString.Trim
                UsoNFEntrada = RS("UsoNFEntrada").ToString.Trim
            End If
            RS.Close()

        Catch ex As OleDb.OleDbException
            ' Errors are shown to the user and swallowed, so callers cannot tell a database
            ' failure from a product that does not exist; both return an empty string.
            MsgBox("Erro No Banco de Dados: " & ex.Message, vbCritical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "MENSAGEM DE ERRO")
        Finally
            cmd.Parameters.Clear()
            'Fecha a conexão se estiver aberta
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        Return ProdutoResult
    End Function

    ''' <summary>
    ''' Looks up scenario IDs that match all twelve attributes exactly. The rows are loaded into the
    ''' table "ID" of DTSet3, and the method returns True when at least one row was added.
    ''' </summary>
    Public Function RetornaIDCenario(ByVal EmitAtiv As String, ByVal EmitRegEsp As String, ByVal Operacao As String, ByVal UFOrigem As String, ByVal UFDestino As String _
                                   , ByVal DestAtiv As String, ByVal Destinacao As String, ByVal DestSNAC As String _
                                   , ByVal DestRegEsp As String, ByVal ProdutoImp As String, ByVal Trib4Perc As String, ByVal EmitSNAC As String, ByRef DTSet3 As DataSet) As Boolean
        Dim SQL As String
        Try

            'Monta comando SQL

            DB.ConnectionString = ConnectionStringMYGASGER

            'Abre a conexão se estiver fechada
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The line-feed prefixes only break the statement into lines for readability. WITH
            ' (NOLOCK) reads the matrix without waiting on locks held by other sessions.
            SQL = vbLf & " SELECT IDCenario"
            SQL += vbLf & " FROM EFDMatrizCenarios with (NOLOCK)"
            SQL += vbLf & " WHERE"

            SQL += vbLf & " Operacao = ?"
            SQL += vbLf & " AND EmitUF = ?"
            SQL += vbLf & " AND EmitRegEsp = ?"
            SQL += vbLf & " AND EmitAtiv = ?"
            SQL += vbLf & " AND EmitSNAC = ?"
            SQL += vbLf & " AND Destinacao = ?"
            SQL += vbLf & " AND DestAtiv = ?"
            SQL += vbLf & " AND DestUF = ?"
            SQL += vbLf & " AND DestSNAC = ?"
            SQL += vbLf & " AND DestRegEsp = ?"
            SQL += vbLf & " AND ProdutoImp = ?"
            SQL += vbLf & " AND Trib4Perc = ?"


            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' These are added in the ? order of the WHERE clause, which differs from the parameter
            ' order of the method. For example, UFOrigem is bound to EmitUF second, and EmitSNAC
            ' comes fifth even though it is the last argument.
            cmd.Parameters.AddWithValue("@Operacao", Operacao)
            cmd.Parameters.AddWithValue("@EmitUF", UFOrigem)
            cmd.Parameters.AddWithValue("@EmitRegEsp", EmitRegEsp)
            cmd.Parameters.AddWithValue("@EmitAtiv", EmitAtiv)
            cmd.Parameters.AddWithValue("@EmitSNAC", EmitSNAC)
            cmd.Parameters.AddWithValue("@Destinacao", Destinacao)
            cmd.Parameters.AddWithValue("@DestAtiv", DestAtiv)
            cmd.Parameters.AddWithValue("@DestUF", UFDestino)
            cmd.Parameters.AddWithValue("@DestSNAC", DestSNAC)
            cmd.Parameters.AddWithValue("@DestRegEsp", DestRegEsp)
            cmd.Parameters.AddWithValue("@ProdutoImp", ProdutoImp)
            cmd.Parameters.AddWithValue("@Trib4Perc", Trib4Perc)

            Dim DTA As New OleDbDataAdapter
            DTA.SelectCommand = cmd

            ' Fill returns the number of rows added by this call only. If DTSet3 already holds an
            ' "ID" table, the new rows are appended to it, so callers that reuse the DataSet see
            ' the older rows as well.
            Return DTA.Fill(DTSet3, "ID") > 0

        Catch ex As Exception
            ' The exception is rethrown with its message only, so callers receive the text without
            ' the original type or stack trace.
            Throw New Exception(ex.Message)
        Finally
            cmd.Parameters.Clear()
            'Fecha a conexão se estiver aberta
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Succeeds silently or throws. A "007|" exception means the query failed, and "006|" means the
    ''' caller's scenario has no matching row in the entry box's matrix.
    ''' </summary>
    Public Sub BuscaParametrosEmitenteParaConsultaCenario(ByVal _CenarioICMS As Boolean, ByVal _CaixaEntrada As String, ByVal _Operacao As String, ByVal _DestAtiv As String, ByVal _Destinacao As String, ByVal _UFDestino As String)
        Dim DBCRT As New OleDbConnection
        Dim cmdCRT As New OleDbCommand
        Dim ReturnConsulta As Boolean

        Dim RSCRT As OleDbDataReader
        Dim SQLCRT As String = ""

        ' A private connection and command are used here, so this check does not disturb the
        ' shared DB and cmd that the other methods use.
        cmdCRT.Connection = DBCRT
        ' Allows up to 60 seconds for the query before it times out.
        cmdCRT.CommandTimeout = 60


        ReturnConsulta = False

        Try
            'Monta comando SQL
            DBCRT.ConnectionString = ConnectionStringMYGASGER

            'Abre a conexão se estiver fechada
            If DBCRT.State = ConnectionState.Closed Then DBCRT.Open()

            ' When no ICMS scenario is requested, the check is skipped and the call passes.
            If _CenarioICMS = True Then
                SQLCRT = " SELECT c.IndAtiv, "
                SQLCRT += " c.RegimeEspecialICMS, "
                SQLCRT += " c.OptanteSimplesNacional,"
                SQLCRT += " c.UF,"
                SQLCRT += " c.RegimeTributario"
                SQLCRT += " FROM TORROREXCaixaEntradaMatrizCenarios m WITH (NOLOCK)"
                SQLCRT += " INNER JOIN TORROREXCaixaEntrada c WITH (NOLOCK) ON ( m.CaixaEntrada = c.Identificacao )"
                SQLCRT += " WHERE CaixaEntrada = ?"
                SQLCRT += " AND Operacao = ?"
                SQLCRT += " AND DestAtiv = ?"
                SQLCRT += " AND Destinacao = ?"
                SQLCRT += " AND DestUF = ?"
                cmdCRT.CommandText = SQLCRT
                cmdCRT.Parameters.AddWithValue("@CaixaEntrada", _CaixaEntrada)
                cmdCRT.Parameters.AddWithValue("@Operacao", _Operacao)
                cmdCRT.Parameters.AddWithValue("@DestAtiv", _DestAtiv)
                cmdCRT.Parameters.AddWithValue("@Destinacao", _Destinacao)
                cmdCRT.Parameters.AddWithValue("@DestUF", _UFDestino)

                ' Success depends only on whether Read finds a row; the selected values themselves
                ' are not read.
                RSCRT = cmdCRT.ExecuteReader

                If RSCRT.Read Then

                    ReturnConsulta = True

                End If
                RSCRT.Close()
            Else
                ' Marks the skipped check as passed so the "006|" throw after the Try block does
                ' not fire.
                ReturnConsulta = True
            End If

        Catch ex As Exception
            ' A "|" inside ex.Message would split the detail when RetornaMensagemErro parses it,
            ' and only the text up to that pipe would be shown.
            Throw New Exception("007|" + ex.Message + " - SQL: " + SQLCRT)
        Finally
            'Fecha a conexão se estiver aberta
            If DBCRT.State = ConnectionState.Open Then DBCRT.Close()
        End Try

        ' This throw sits after the Finally block, so it is not caught above and turned into a
        ' "007|" error; callers receive the plain "006|" code.
        If ReturnConsulta = False Then Throw New Exception("006|")

    End Sub


    ''' <summary>
    ''' Turns "code|detail" into "code - message - detail". For example, "006|" becomes "006 -
    ''' Cenario Informado…" with no detail part, and "007|timeout" becomes "007 - Erro ao Acessar
    ''' Database - timeout". Passing Nothing throws on Split.
    ''' </summary>
    Public Function RetornaMensagemErro(ByVal CodigoErro As String) As String
        Dim Mensagem As String = CodigoErro

        ' Only the first two pieces are used, so any text after a second pipe is dropped.
        Dim SplitCodigoErro() As String = CodigoErro.Split("|"c)

        Dim Codigo As String = SplitCodigoErro(0)
        Dim Descricao As String = ""
        ' Input without a pipe gives a single piece, so Descricao stays empty and only the code is
        ' looked up.
        If SplitCodigoErro.Length > 1 Then Descricao = SplitCodigoErro(1)

        ' The dictionary is rebuilt on every call, and the keys are three-digit strings, so codes
        ' must keep their leading zeros to match.
        Dim ecode As New Dictionary(Of String, String) From {
            {"001", "Grupo/Node Parâmetro de Entrada Inválido ou Mal Formado. Verifique documentação"},
            {"002", "Tag Versao da Mensagem XML Inválida ou Indisponível. Verifique documentação"},
            {"003", "Tag Com Conteúdo ou Valor Inválido. Verifique documentação"},
            {"004", "Tag CenarioICMS ou CenarioPisCofins ou CenarioIPI - Ausente ou inválida no XML de Entrada. Verifique documentação"},
            {"005", "Tag Ausente"},
            {"006", "Cenario Informado nas TAGs Operacao+Destinacao+DestAtiv+UFDestino Não Autorizados no Contrato. Contate Área Comercial/Suporte"},
            {"007", "Erro ao Acessar Database"},
            {"008", "Cenario Informado Não é Operacionalmente Modelavel"},
            {"009", "Campos origem/destino ainda não configurados para o IDCenario"},
            {"010", "Referencial em processo de configuração no Cenario Solicitado. Aguarde 72 Horas."},
            {"011", "Cenario Não Configurado. Contate Equipe CAT de Revisão Tributária"},
            {"012", "Entre em contato com o setor tributário Informando"}
        }


        ' An unknown code leaves Mensagem as the whole input string. For example, "999|x" stays
        ' "999|x" at this point and then becomes "999|x - x" below.
        If ecode.ContainsKey(Codigo) Then
            Mensagem = Codigo & " - " & ecode.Item(Codigo)
        End If

        ' The detail is appended only when it has visible characters, so a trailing pipe or
        ' trailing spaces add nothing.
        If Descricao.Trim.Length <> 0 Then
            Mensagem = Mensagem & " - " & Descricao
        End If

        Return Mensagem
    End Function

End Class
