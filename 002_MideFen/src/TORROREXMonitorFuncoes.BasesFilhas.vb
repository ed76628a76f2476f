Imports System.Data.OleDb

Imports System.Windows.Forms
Imports RalvaNia
Imports System.Xml
Imports System.IO

Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports System.Data

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource


Partial Public Class TORROREXMonitorFuncoes


    Public Sub AlteraCertificadoIndicadorLocalServer(ByVal ConnectionStringDB2 As String, ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal SerialNumber As String, ByVal NovoLocalServer As String)
        Dim OleDbConn As New System.Data.OleDb.OleDbConnection
        Dim OleDbCmd As New System.Data.OleDb.OleDbCommand
        Dim strSQL As String = ""

        OleDbConn.ConnectionString = ConnectionStringDB2
        OleDbCmd.Connection = OleDbConn
        Try

            If OleDbConn.State = ConnectionState.Closed Then OleDbConn.Open()

            strSQL = "update TORROREXCertificadosPublicosClientes set "
            strSQL = strSQL & " LocalServer = ?"
            ' OLE DB binds ? markers by position, so each AddWithValue must follow the order in
            ' which its ? is appended to strSQL. Nothing arguments are sent as empty strings,
            ' which match only rows holding an empty value.
            OleDbCmd.Parameters.AddWithValue("?", If(NovoLocalServer, ""))
            strSQL = strSQL & " where Centralizador = ?"
            OleDbCmd.Parameters.AddWithValue("?", If(Centralizador, ""))
            strSQL = strSQL & " and CaixaEntrada = ?"
            OleDbCmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            strSQL = strSQL & " and SerialNumber  = ?"
            OleDbCmd.Parameters.AddWithValue("?", If(SerialNumber, ""))
            OleDbCmd.CommandText = strSQL
            OleDbCmd.ExecuteNonQuery()

        Catch OleDex As System.Data.OleDb.OleDbException

            ' Database errors are rethrown with a prefix and any other error with "Erro:", so
            ' callers always get a plain Exception whose message carries the original text.
            Throw New Exception("Mensagem do Banco de Dados: " & OleDex.Message)

        Catch ex As Exception

            Throw New Exception("Erro: " & ex.Message)

        Finally

            ' The connection is closed in Finally, so it is released on both the success and the
            ' failure path; the state check avoids closing a connection that never opened.
            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()

        End Try
    End Sub

    Public Function ExcluirCertificado(ByVal ConnectionStringDB2 As String, ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal SerialNumber As String) As Boolean

        Dim OleDbConn As New System.Data.OleDb.OleDbConnection
        Dim OleDbCmd As New System.Data.OleDb.OleDbCommand
        Dim strSQL As String = ""
        Dim Ok As Boolean = False
        OleDbConn.ConnectionString = ConnectionStringDB2
        Try

            If OleDbConn.State = ConnectionState.Closed Then OleDbConn.Open()
            OleDbCmd.Connection = OleDbConn

            strSQL = "DELETE TORROREXCertificadosPublicosClientes"
            strSQL = strSQL & " where Centralizador = ?"
            OleDbCmd.Parameters.AddWithValue("?", If(Centralizador, ""))
            strSQL = strSQL & " and CaixaEntrada = ?"
            OleDbCmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            strSQL = strSQL & " and SerialNumber  = ?"
            OleDbCmd.Parameters.AddWithValue("?", If(SerialNumber, ""))
            OleDbCmd.CommandText = strSQL
            OleDbCmd.ExecuteNonQuery()
            ' Ok becomes True once the DELETE runs, even when no row matched. Failures are
            ' rethrown, so the function either returns True or throws.
            Ok = True
        Catch ex As Exception
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Finally
            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()
        End Try
        Return Ok
    End Function
    Public Function TiraAcento(ByVal Texto As String, Optional ByVal AdditionalChars As String = "") As String

        Dim Saida As String = ""
        Dim PosTexto, PosAcentos As Long
        Dim LetraS As String
        Dim TextoAux As String
        ' The text is upper-cased first, so only the capital accented letters need to be in the
        ' lookup list, and the result is always upper case. Nothing or empty input returns an
        ' empty string.
        TextoAux = UCase(Texto)
        If TextoAux = "" Then
            Return Saida
        End If

        For PosTexto = 1 To Len(TextoAux)
            LetraS = Mid(TextoAux, PosTexto, 1)
            ' InStr gives the position of the letter in the lookup string, and the same position
            ' in the replacement string gives its plain form: "Ã" is at 3 and maps to "A", and the
            ' apostrophe is at 19 and maps to a space. The replacement string holds 19 characters,
            ' so "º", "ª" and any AdditionalChars sit past its end; Mid returns "" for them and
            ' they are dropped. For example, "joão's" becomes "JOAO S".
            PosAcentos = InStr("ÁÀÃÂÄÊËÉÍÏÓÔÕÖÚÜÛÇ'ºª" & AdditionalChars, LetraS)
            If PosAcentos <> 0 Then
                Saida = Saida & Mid("AAAAAEEEIIOOOOUUUC ", PosAcentos, 1)
            Else
                Saida = Saida & LetraS
            End If
        Next PosTexto
        Return Saida

    End Function

    Public Function CriaTabela_ParametrosContabeisPISCOFINS_CodContribuicao(ByRef combo As System.Windows.Forms.ComboBox, ByRef combogrid As System.Windows.Forms.DataGridViewComboBoxColumn, ByRef comboedit As System.Windows.Forms.DataGridViewComboBoxEditingControl, ByVal PrimeiroBranco As Boolean) As Boolean
        Dim Ok = False
        ' The list is rebuilt on every call, so calling it twice does not duplicate items.
        combo.Items.Clear()

        ' PrimeiroBranco puts an empty first item in the list so the user can choose "no value".
        If PrimeiroBranco = True Then
            combo.Items.Add("")
        End If
        combo.Items.Add("01-Vlr. Apuração")
        combo.Items.Add("02-Sobre receita financeira")
        Ok = True
        Return Ok
    End Function

    Public Function CriaTabela_ContaServicos(ByRef combo As System.Windows.Forms.ComboBox, ByVal tipocodigo As String, ByVal PrimeiroBranco As Boolean) As Boolean
        Dim Ok = False
        ' A Nothing combo is skipped, but the function still returns True.
        If combo Is Nothing = False Then
            combo.Items.Clear()
            If PrimeiroBranco = True Then
                combo.Items.Add("")
            End If
            ' Type "T" gets seven codes without "ISS Retido". Any other type gets eight codes, so
            ' from ISS Retido on, the same tax carries a code one higher (IRRF is 03 under "T" and
            ' 04 otherwise).
            If tipocodigo = "T" Then
                combo.Items.Add("01-Valor do Serviço")
                combo.Items.Add("02-ISS")
                combo.Items.Add("03-IRRF")
                combo.Items.Add("04-PIS")
                combo.Items.Add("05-COFINS")
                combo.Items.Add("06-CSLL")
                combo.Items.Add("07-INSS")
            Else
                combo.Items.Add("01-Valor do Serviço")
                combo.Items.Add("02-ISS")
                combo.Items.Add("03-ISS Retido")
                combo.Items.Add("04-IRRF")
                combo.Items.Add("05-PIS")
                combo.Items.Add("06-COFINS")
                combo.Items.Add("07-CSLL")
                combo.Items.Add("08-INSS")
            End If
        End If
        Ok = True
        Return Ok
    End Function


    Function FalsoEAN(ByVal EAN As String, ByVal Opcao As String, ByRef strSQL As String) As Boolean
        Dim Ok As Boolean = False
        ' strSQL is cleared first, so in "V" mode or with an unknown Opcao the caller gets an
        ' empty fragment, and only "S" fills it.
        strSQL = ""

        If Opcao = "V" Then ' Se V = ValidaEAN pelo Programa VB - Se S = Gera Select para ValidarEAN direto do banco
            If Mid(EAN, 1, 1) = "2" Then
                Ok = True
            ElseIf Mid(EAN, 1, 2) = "20" Then
                Ok = True
            ElseIf Mid(EAN, 1, 3) = "020" Then 'os registros que não possuem ean possuem 1 0
                Ok = True
            ElseIf Mid(Format(Val(EAN), "00000000000000"), 1, 6) = "000000" And Not Mid(Format(Val(EAN), "00000000000000"), 7, 1) = "7" Then
                Ok = True
            End If
        ElseIf Opcao = "S" Then
            ' "S" mode does not test the given EAN and returns False. It builds a parenthesised OR
            ' condition over the columns EAN and Descricao for the caller to append to a WHERE
            ' clause. Besides the "V" rules, it also flags rows with a blank Descricao or an EAN
            ' that try_convert cannot read as bigint.
            strSQL = strSQL + " ("
            strSQL = strSQL + "  ( left(right('00000000000000'+ ltrim(rtrim(EAN)),14),6) = '000000'"
            strSQL = strSQL + "   and		substring(right('00000000000000'+ ltrim(rtrim(EAN)),14),7,1) <> '7'"
            strSQL = strSQL + "  ) OR isnull(Descricao,'') = ''"
            strSQL = strSQL + " OR left(EAN,1) = '2'"
            strSQL = strSQL + " OR left(EAN,2) = '20'"
            strSQL = strSQL + " OR left(EAN,3) = '020'"
            strSQL = strSQL + " OR try_convert(bigint,EAN) is null"
            strSQL = strSQL + " ) "


        End If

        Return Ok

    End Function


    Public Sub PopulaTabelaBasesSPEDFilhas(ByVal MySettingsConnectionStringMYGASGER As String, ByVal CaixaEntrada As String, ByVal CaixaEntradaBaseRelacionaProduto As String, ByRef DSet As DataSet, ByRef UltimaSincProdutos As Date, ByRef Agora As Date)
        Dim OleDbConn As New System.Data.OleDb.OleDbConnection
        Dim OleDbStr As New OleDb.OleDbDataAdapter
        Dim OleDbCmd As New System.Data.OleDb.OleDbCommand
        Dim strSQL As String = ""
        Try
            OleDbConn.ConnectionString = MySettingsConnectionStringMYGASGER

            If OleDbConn.State = ConnectionState.Closed Then OleDbConn.Open()

            ' The query returns one row per distinct SPED database name and server IP. The
            ' aggregates pick one centralizer, its settings and the latest sync date among the
            ' inboxes that share that database.
            strSQL = "select "
            strSQL = strSQL & " e.NomeDatabaseSPED,"
            strSQL = strSQL & " e.IPservidorSPED,"

            strSQL = strSQL & " Centralizador = min(c.Identificacao),"
            strSQL = strSQL & " UltimaSincProdutos = max(isnull(e.UltimaSincProdutos,convert(datetime,'1900-01-01'))),"
            strSQL = strSQL & " TipoBase = max(c.TipoBase),"
            strSQL = strSQL & " ServidorLocalRemoto = max(c.ServidorLocalRemoto) ,"
            strSQL = strSQL & " PortaIP = max(c.PortaIP),"
            strSQL = strSQL & " Agora = Getdate(),"
            ' The empty varchar(1024) column gives the filled DataTable a writable string column,
            ' which the loop below fills with each database's connection string.
            strSQL = strSQL & " ConnectionStringBaseFilha = convert(varchar(1024),'')"

            strSQL = strSQL & " from TORROREXCaixaEntrada e with (nolock) , TORROREXCentralizador c WITH (nolock) "
            strSQL = strSQL & " where e.Centralizador = c.Identificacao"
            ' The first ? is the related-products inbox. When that value is blank, the block below
            ' adds a second ? that restricts the query to the single inbox passed in CaixaEntrada.
            strSQL = strSQL & " and isnull(e.CaixaEntradaBaseRelacionaProdu,'') = ?"
            OleDbCmd.Parameters.AddWithValue("?", If(CaixaEntradaBaseRelacionaProduto, ""))
            strSQL = strSQL & " and e.Status = 'A'"
            If CaixaEntradaBaseRelacionaProduto.Trim.Length = 0 Then
                strSQL = strSQL & " and e.Identificacao = ?"
                OleDbCmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            End If
            strSQL = strSQL & " group by  e.NomeDatabaseSPED, e.IPservidorSPED"
            OleDbCmd.CommandText = strSQL
            OleDbCmd.Connection = OleDbConn
            OleDbStr.SelectCommand = OleDbCmd
            ' Fill adds rows to the "TabelaBasesSPED" table of the caller's DataSet, creating the
            ' table if it is not there yet.
            OleDbStr.Fill(DSet, "TabelaBasesSPED")

            ' The connection is closed here because the rest of the method only works on the
            ' DataTable; the Finally check keeps it from being closed twice.
            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()

            'default
            UltimaSincProdutos = "2010-12-31"
            ' The SQL replaces a NULL sync date with 1900-01-01, so the 2010-12-31 default remains
            ' only when no row comes back. Only row 0 sets UltimaSincProdutos and Agora, and Agora
            ' keeps the caller's value when the table is empty.
            If DSet.Tables("TabelaBasesSPED").Rows.Count <> 0 Then
                If DSet.Tables("TabelaBasesSPED").Rows(0)("UltimaSincProdutos").ToString.Trim.Length <> 0 Then
                    UltimaSincProdutos = DSet.Tables("TabelaBasesSPED").Rows(0)("UltimaSincProdutos")
                End If
                ' Agora comes from the database server's GETDATE, not from the local clock.
                Agora = DSet.Tables("TabelaBasesSPED").Rows(0)("Agora")
            End If

            'preenche a ConnectionStringBaseFilha de cada base filha
            Dim IPserver As String
            Dim DatabaseSPED As String
            For i As Integer = 0 To DSet.Tables("TabelaBasesSPED").Rows.Count - 1
                IPserver = DSet.Tables("TabelaBasesSPED").Rows(i)("IPservidorSPED").ToString.Trim
                DatabaseSPED = DSet.Tables("TabelaBasesSPED").Rows(i)("NomeDatabaseSPED").ToString.Trim
                ' Each row gets its own connection string, built by
                ' RetornaProviderDatabaseGenericoNoProvedor from that row's trimmed server IP and
                ' database name.
                DSet.Tables("TabelaBasesSPED").Rows(i)("ConnectionStringBaseFilha") = RetornaProviderDatabaseGenericoNoProvedor(IPserver, DatabaseSPED, "")

            Next i

        Catch OleDex As System.Data.OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & OleDex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()
        End Try
    End Sub

    Public Sub RetornaRegistroPaiFilhosEmLista(ByRef Tabela As DataTable, ByVal ConnectionStringDB As String, ByVal NomeTabela As String, ByVal ColunaPai As String, ByVal ColunaFilho As String, ByVal strWhere As String)
        Dim OleDbConn As New System.Data.OleDb.OleDbConnection
        Dim OleDbCmd As New System.Data.OleDb.OleDbCommand
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader
        Dim strSQL As String = ""
        OleDbConn.ConnectionString = ConnectionStringDB
        OleDbCmd.Connection = OleDbConn
        Try
            If OleDbConn.State = ConnectionState.Closed Then OleDbConn.Open()

            ' The whole text runs as one batch. It copies the two columns into the temporary table
            ' #TestData, then a CTE takes the distinct parent values, and for each parent the
            ' child values are joined with commas through FOR XML PATH.
            strSQL = " select " & ColunaPai & ", " & ColunaFilho & " into #TestData from " & NomeTabela & " WITH (NOLOCK) "

            strSQL = strSQL & " ;WITH CTE AS"
            strSQL = strSQL & " ("
            strSQL = strSQL & " SELECT DISTINCT "
            strSQL = strSQL & "        " & ColunaPai
            strSQL = strSQL & "   FROM #TestData WITH (NOLOCK) "
            strSQL = strSQL & " )"

            strSQL = strSQL & " SELECT " & ColunaPai & ","
            ' STUFF removes the leading comma that each ',' + child part adds. With rows (A,2),
            ' (A,1) and (B,3), parent A gets "1,2" and parent B gets "3". ColunaFilho must be a
            ' character column for ',' + child to join as text.
            strSQL = strSQL & "            ListaRegistrosFilhos = STUFF(("
            strSQL = strSQL & " 									   SELECT ',' + " & ColunaFilho
            strSQL = strSQL & " 										 FROM #TestData WITH (NOLOCK) "
            strSQL = strSQL & " 										WHERE " & ColunaPai & " = CTE." & ColunaPai
            strSQL = strSQL & " 										ORDER BY " & ColunaFilho
            strSQL = strSQL & " 										  FOR XML PATH(''), "
            strSQL = strSQL & " 												  TYPE).value('.','varchar(max)'),1,1,'')"
            strSQL = strSQL & " FROM	CTE WITH (NOLOCK) "
            ' strWhere is appended after FROM CTE and must carry its own WHERE keyword. Only
            ' ColunaPai exists in the CTE, so the filter can only test the parent column.
            If strWhere.Trim.Length <> 0 Then
                strSQL = strSQL & " " & strWhere
            End If
            strSQL = strSQL & " ORDER BY " & ColunaPai & ";"
            ' The output table is reshaped to exactly two columns: the parent column under its own
            ' name and ListaRegistrosFilhos.
            Tabela.Columns.Clear()
            Tabela.Columns.Add(ColunaPai)
            Tabela.Columns.Add("ListaRegistrosFilhos")
            OleDbCmd.CommandText = strSQL
            OleDbDataReader = OleDbCmd.ExecuteReader()
            While OleDbDataReader.Read()
                Dim linha As DataRow
                linha = Tabela.NewRow()
                ' Both values are trimmed as they are copied from the reader.
                linha(ColunaPai) = OleDbDataReader(ColunaPai).ToString.Trim
                linha("ListaRegistrosFilhos") = OleDbDataReader("ListaRegistrosFilhos").ToString.Trim
                Tabela.Rows.Add(linha)
            End While
            OleDbDataReader.Close()
        Catch sqlErr As Exception
            Throw New Exception("Erro: " & sqlErr.Message.Trim)
        Finally
            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()
        End Try
    End Sub

    Public Function UsuarioHomologacaoInterna(ByVal UsuarioLogin As String) As Boolean
        Dim Ok = False
        ' Returns True for a fixed list of logins: "USRX" in any case, or one of the numbered
        ' logins, each compared after trimming.
        If UsuarioLogin.ToUpper.Trim = "USRX" Or UsuarioLogin.Trim = "10000000001" Or UsuarioLogin.Trim = "10000000002" Or UsuarioLogin.Trim = "10000000003" Or UsuarioLogin.Trim = "10000000004" Or UsuarioLogin.Trim = "10000000005" Or UsuarioLogin.Trim = "10000000006" Or UsuarioLogin.Trim = "10000000007" Or UsuarioLogin.Trim = "10000000008" Or UsuarioLogin.Trim = "10000000009" Or UsuarioLogin.Trim = "10000000010" Or UsuarioLogin.Trim = "10000000011" Or UsuarioLogin.Trim = "10000000012" Then
            Ok = True
        End If
        Return Ok
    End Function


    Public Sub VersoesCorrentesWSSefaz(ByRef MySettingsleiauteConsSitNFe As String, ByRef MySettingsleiauteConsultaCadastro As String)
        ' Both ByRef arguments are overwritten with fixed layout versions, whatever the caller
        ' passed in.
        MySettingsleiauteConsSitNFe = "3.10"
        MySettingsleiauteConsultaCadastro = "2.00"
    End Sub

    Public Sub PopulaTabelaBasesSPEDFilhasNotaServico(ByVal mySettingsConnectionStringMYGASGER As String, ByVal CaixaEntrada As String, ByVal CaixaEntradaBaseRelacionaProduto As String, ByRef DSet As DataSet, ByRef UltimaSincProdutos As Date, ByRef Agora As Date, ByRef GrupoEconomico As String)
        Dim OleDbConn As New System.Data.OleDb.OleDbConnection
        Dim OleDbStr As New OleDb.OleDbDataAdapter
        Dim OleDbCmd As New System.Data.OleDb.OleDbCommand
        Dim strSQL As String = ""

        Try
            OleDbConn.ConnectionString = mySettingsConnectionStringMYGASGER

            If OleDbConn.State = ConnectionState.Closed Then OleDbConn.Open()


            strSQL = "select "
            strSQL = strSQL & "NomeDatabaseSPED,"
            strSQL = strSQL & "IPservidorSPED,"
            strSQL = strSQL & "UltimaSincProdutos = max(isnull(UltimaSincProdutos,convert(datetime,'1900-01-01'))),"
            strSQL = strSQL & "Agora = Getdate()"
            strSQL = strSQL & " from TORROREXCaixaEntrada with (nolock)"
            ' Unlike PopulaTabelaBasesSPEDFilhas, this version selects inboxes by GrupoEconomico.
            ' CaixaEntradaBaseRelacionaProduto is used only to decide whether to narrow the result
            ' to the single inbox CaixaEntrada.
            strSQL = strSQL & " where isnull(GrupoEconomico,'') =?"
            OleDbCmd.Parameters.AddWithValue("?", If(GrupoEconomico, ""))
            strSQL = strSQL & " and Status = 'A'"

            If CaixaEntradaBaseRelacionaProduto.Trim.Length = 0 Then
                strSQL = strSQL & " and Identificacao = ?"
                OleDbCmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            End If
            ' Grouping gives one row per database and server. There is no join to the centralizer
            ' table and no connection-string column, so the rows carry only the database name,
            ' server IP and dates.
            strSQL = strSQL & " group by  NomeDatabaseSPED, IPservidorSPED"
            OleDbCmd.CommandText = strSQL
            OleDbCmd.Connection = OleDbConn
            OleDbStr.SelectCommand = OleDbCmd
            OleDbStr.Fill(DSet, "TabelaBasesSPED")

            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()


            'default
            UltimaSincProdutos = "2010-12-31"
            ' Same defaulting as PopulaTabelaBasesSPEDFilhas: 2010-12-31 only when there are no
            ' rows, and Agora from row 0 when there is one.
            If DSet.Tables("TabelaBasesSPED").Rows.Count <> 0 Then
                If DSet.Tables("TabelaBasesSPED").Rows(0)("UltimaSincProdutos").ToString.Trim.Length <> 0 Then
                    UltimaSincProdutos = DSet.Tables("TabelaBasesSPED").Rows(0)("UltimaSincProdutos")
                End If
                Agora = DSet.Tables("TabelaBasesSPED").Rows(0)("Agora")
            End If


        Catch OleDex As System.Data.OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & OleDex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()
        End Try
    End Sub

    Public Sub PopulaTabelaBasesSPEDFilhasComNome(ByVal MySettingsConnectionStringMYGASGER As String, ByVal CaixaEntrada As String, ByVal CaixaEntradaBaseRelacionaProduto As String, ByRef DSet As DataSet, ByRef UltimaSincProdutos As Date, ByRef Agora As Date)
        Dim OleDbConn As New System.Data.OleDb.OleDbConnection
        Dim OleDbStr As New OleDb.OleDbDataAdapter
        Dim OleDbCmd As New System.Data.OleDb.OleDbCommand
        Dim strSQL As String = ""
        Try
            OleDbConn.ConnectionString = MySettingsConnectionStringMYGASGER

            If OleDbConn.State = ConnectionState.Closed Then OleDbConn.Open()

            strSQL = " select  "
            ' Unlike the grouped versions, this returns one row per inbox with its name and
            ' centralizer, ordered by inbox name.
            strSQL = strSQL & " CaixaEntrada = e.Identificacao,"
            strSQL = strSQL & " e.Nome,"
            strSQL = strSQL & " e.NomeDatabaseSPED,"
            strSQL = strSQL & " c.ServidorLocalRemoto,"
            strSQL = strSQL & " e.centralizador"


            strSQL = strSQL & " from TORROREXCaixaEntrada e WITH (nolock), TORROREXCentralizador c WITH (nolock) "
            strSQL = strSQL & " where c.identificacao = e.centralizador"
            strSQL = strSQL & " and e.Status = 'A' "
            strSQL = strSQL & " and isnull(CaixaEntradaBaseRelacionaProdu,'') = ?"
            OleDbCmd.Parameters.AddWithValue("?", If(CaixaEntradaBaseRelacionaProduto, ""))
            ' The relation must equal the parameter and also be non-blank, so a blank
            ' CaixaEntradaBaseRelacionaProduto returns no rows. Only active inboxes with TSPED =
            ' 'S' are kept.
            strSQL = strSQL & " and isnull(CaixaEntradaBaseRelacionaProdu,'') <>'' "
            strSQL = strSQL & " and isnull(e.TSPED,'N') = 'S'"

            strSQL = strSQL & " order by e.nome"
            OleDbCmd.CommandText = strSQL
            OleDbCmd.Connection = OleDbConn
            OleDbStr.SelectCommand = OleDbCmd
            OleDbStr.Fill(DSet, "TabelaBasesSPED")

            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()

        Catch OleDex As System.Data.OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & OleDex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()
        End Try
    End Sub


    Public Sub PopulaTabelaBasesDormenia(ByVal MySettingsConnectionStringMYGASGER As String, ByVal ClausulaWhere As String, ByRef DataSet As DataSet)
        Dim OleDbConn As New System.Data.OleDb.OleDbConnection
        Dim OleDbStr As New OleDb.OleDbDataAdapter
        Dim OleDbCmd As New System.Data.OleDb.OleDbCommand
        Dim strSQL As String = ""
        Try
            OleDbConn.ConnectionString = MySettingsConnectionStringMYGASGER

            If OleDbConn.State = ConnectionState.Closed Then OleDbConn.Open()

            strSQL = " select  "
            strSQL = strSQL & " CaixaEntrada = e.Identificacao,"
            strSQL = strSQL & " e.Nome,"
            strSQL = strSQL & " e.NomeDatabaseSPED,"
            strSQL = strSQL & " e.Centralizador,"
            strSQL = strSQL & " c.ServidorLocalRemoto "

            strSQL = strSQL & " from TORROREXCaixaEntrada e WITH (nolock), TORROREXCentralizador c WITH (nolock) "
            strSQL = strSQL & " where c.identificacao = e.centralizador"
            ' ClausulaWhere is placed as-is inside IN (...), so the caller must pass a
            ' comma-separated list of quoted inbox identifiers. An empty value makes the statement
            ' invalid, and the error is rethrown as an Exception.
            strSQL = strSQL & " and e.identificacao in (" & ClausulaWhere & ")"
            strSQL = strSQL & " and e.Status = 'A' "
            strSQL = strSQL & " and isnull(e.TSPED,'N') = 'S'"

            strSQL = strSQL & " order by e.nome"
            OleDbCmd.CommandText = strSQL
            OleDbCmd.Connection = OleDbConn
            OleDbStr.SelectCommand = OleDbCmd
            OleDbStr.Fill(DataSet, "TabelaBasesSPED")

            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()

        Catch OleDex As System.Data.OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & OleDex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()
        End Try
    End Sub


    Public Sub PopulaTabelaCentralizadoresBasesFilhas(ByVal MySettingsConnectionStringMYGASGER As String, ByVal CaixaEntrada As String, ByVal CaixaEntradaBaseRelacionaProduto As String, ByRef DSet As DataSet, ByRef UltimaSincProdutos As Date, ByRef Agora As Date, ByVal Usuario As String)
        Dim OleDbConn As New System.Data.OleDb.OleDbConnection
        Dim OleDbStr As New OleDb.OleDbDataAdapter
        Dim OleDbCmd As New System.Data.OleDb.OleDbCommand
        Dim strSQL As String = ""
        Try
            OleDbConn.ConnectionString = MySettingsConnectionStringMYGASGER

            If OleDbConn.State = ConnectionState.Closed Then OleDbConn.Open()


            ' DISTINCT runs over all five columns, so a centralizer whose inboxes use more than
            ' one SPED database appears once per database. The column named CaixaEntrada holds the
            ' centralizer identifier, and Nome holds the centralizer's name.
            strSQL = " select  distinct"
            strSQL = strSQL & " CaixaEntrada = c.Identificacao,"
            strSQL = strSQL & " c.Nome,"
            strSQL = strSQL & " e.NomeDatabaseSPED,"
            strSQL = strSQL & " c.ServidorLocalRemoto,"
            strSQL = strSQL & " e.centralizador"


            strSQL = strSQL & " from TORROREXCaixaEntrada e WITH (nolock), TORROREXCentralizador c WITH (nolock) "
            strSQL = strSQL & " where c.identificacao = e.centralizador"
            strSQL = strSQL & " and e.Status = 'A' "
            strSQL = strSQL & " and isnull(e.TSPED,'N') = 'S'"

            ' Only centralizers linked to the user's CPF in TORROREXUsuariosAdminCentralizadores
            ' are returned. A Nothing user is sent as an empty string.
            strSQL = strSQL & " and exists (select 1 from TORROREXUsuariosAdminCentralizadores r WITH (NOLOCK) where r.CPF = ?"
            OleDbCmd.Parameters.AddWithValue("?", If(Usuario, ""))
            strSQL = strSQL & " and r.Centralizador = c.identificacao)"
            strSQL = strSQL & " order by c.nome"

            OleDbCmd.CommandText = strSQL
            OleDbCmd.Connection = OleDbConn
            OleDbStr.SelectCommand = OleDbCmd
            OleDbStr.Fill(DSet, "TabelaBasesSPED")

            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()

        Catch OleDex As System.Data.OleDb.OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & OleDex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If OleDbConn.State = ConnectionState.Open Then OleDbConn.Close()
        End Try
    End Sub

End Class
