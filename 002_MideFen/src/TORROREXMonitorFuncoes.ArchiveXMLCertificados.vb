' Fetches stored fiscal-document XML by access key and maintains a database library of client
' digital certificates. Each ARCHIVE_ routine runs one SELECT through a command the caller
' supplies, copies the first row into its ByRef outputs, and leaves those outputs empty when no
' row matches or anything throws. SalvarCertificado rejects duplicates, inserts a certificate
' inside a SqlClient transaction and, for types other than A3, proves that a stored certificate
' loads before flagging the inbox. BrowseInfoCertDig builds a pipe-delimited listing, and
' BuscaCertificado returns the bytes and password and can log the download. The certificate
' routines open and close their own connections from the connection strings passed in.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms

Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Only CommandText is set on the caller's command, so its connection (and any transaction)
    ''' must already be in place before the call.
    ''' </summary>
    Public Sub ARCHIVE_XMLCTE(ByRef cmd As System.Data.OleDb.OleDbCommand _
        , ByVal ChaveAcessoCTE As String _
        , ByRef ConteudoXML As String)

        ' Resetting before the Try means a missing row or a swallowed exception both leave the
        ' caller with an empty string.
        ConteudoXML = ""

        Try

            Dim SqlCTE As String
            Dim drCTE As OleDbDataReader

            SqlCTE = ""
            SqlCTE = "select ConteudoXML from CTE with (NOLOCK) where ChaveAcessoCTE = " & aspas(ChaveAcessoCTE)

            cmd.CommandText = SqlCTE
            drCTE = cmd.ExecuteReader

            ' Only the first row is read; if the key matched several rows, the rest are ignored.
            If drCTE.Read Then
                ConteudoXML = drCTE.Item("ConteudoXML").ToString.Trim()
            End If

            drCTE.Close()


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as ARCHIVE_XMLCTE, but isnull in the SQL turns a NULL column into an empty
    ''' string, and the alias keeps the column name that Item looks up.
    ''' </summary>
    Public Sub ARCHIVE_XMLCTEConsultaEmitente(ByRef cmd As System.Data.OleDb.OleDbCommand _
        , ByVal ChaveAcessoCTE As String _
        , ByRef ConteudoXML As String)

        ConteudoXML = ""

        Try

            Dim SqlCTE As String
            Dim drCTE As OleDbDataReader

            SqlCTE = ""
            SqlCTE = "select isnull(ConsultaCadEmitXML,'') as 'ConsultaCadEmitXML' from RFDCTE with (NOLOCK) where ChaveAcessoCTE = " & aspas(ChaveAcessoCTE)

            cmd.CommandText = SqlCTE
            drCTE = cmd.ExecuteReader

            If drCTE.Read Then
                ConteudoXML = drCTE.Item("ConsultaCadEmitXML").ToString.Trim()
            End If

            drCTE.Close()


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same lookup pattern, against NFC keyed by ChaveAcessoNFE.
    ''' </summary>
    Public Sub ARCHIVE_XMLNFC(ByRef cmd As System.Data.OleDb.OleDbCommand _
        , ByVal ChaveAcessoNFE As String _
        , ByRef ConteudoXML As String)

        ConteudoXML = ""
        Try

            Dim SqlNFC As String
            Dim drNFC As OleDbDataReader

            SqlNFC = ""
            SqlNFC = "select ConteudoXML from NFC with (NOLOCK) where ChaveAcessoNFE = " & aspas(ChaveAcessoNFE)
            cmd.CommandText = SqlNFC
            drNFC = cmd.ExecuteReader

            If drNFC.Read Then
                ConteudoXML = drNFC.Item("ConteudoXML").ToString.Trim()
            End If

            drNFC.Close()


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Three outputs come from one row, and all are reset first so none keeps a stale value.
    ''' </summary>
    Public Sub ARCHIVE_XMLSAT(ByRef cmd As System.Data.OleDb.OleDbCommand _
        , ByVal ChaveAcessoNFE As String _
        , ByRef ConteudoXML As String _
        , ByRef ConteudoXMLCanc As String _
        , ByRef ChaveAcessoNFECanceladora As String)

        ConteudoXML = ""
        ConteudoXMLCanc = ""
        ChaveAcessoNFECanceladora = ""

        Try

            Dim SqlNFeXML As String
            Dim drNFeXML As OleDbDataReader

            SqlNFeXML = ""
            SqlNFeXML = "select ConteudoXML, ConteudoXMLCanc,ChaveAcessoNFECanceladora  "
            ' Left join: a SAT row with no RFDSAT match still returns ConteudoXML, while the two
            ' joined columns come back DBNull, which ToString turns into empty strings. The match
            ' needs both CaixaEntrada and the access key.
            SqlNFeXML = SqlNFeXML & " from SAT s with (NOLOCK) left join RFDSAT x with (NOLOCK) " _
                 & " on (s.CaixaEntrada = x.CaixaEntrada and s.ChaveAcessoNFE = x.ChaveAcessoNFE)"
            SqlNFeXML += " where s.ChaveAcessoNFE = " & aspas(ChaveAcessoNFE)
            cmd.CommandText = SqlNFeXML
            drNFeXML = cmd.ExecuteReader

            If drNFeXML.Read Then
                ConteudoXML = drNFeXML.Item("ConteudoXML").ToString.Trim()
                ConteudoXMLCanc = drNFeXML.Item("ConteudoXMLCanc").ToString.Trim()
                ChaveAcessoNFECanceladora = drNFeXML.Item("ChaveAcessoNFECanceladora").ToString.Trim()
            End If

            drNFeXML.Close()


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns the document XML together with its cancellation protocol from the same NFEXML row.
    ''' </summary>
    Public Sub ARCHIVE_XMLNFE(ByRef cmd As System.Data.OleDb.OleDbCommand _
        , ByVal ChaveAcessoNFE As String _
        , ByRef ConteudoXML As String _
        , ByRef ProtocoloXMLCancel As String)


        ConteudoXML = ""
        ProtocoloXMLCancel = ""

        Try

            Dim SqlNFeXML As String
            Dim drNFeXML As OleDbDataReader

            SqlNFeXML = ""
            SqlNFeXML = "select ConteudoXML, ProtocoloXMLCancel from NFEXML with (NOLOCK) where ChaveAcessoNFE = " & aspas(ChaveAcessoNFE)
            cmd.CommandText = SqlNFeXML
            drNFeXML = cmd.ExecuteReader

            If drNFeXML.Read Then
                ConteudoXML = drNFeXML.Item("ConteudoXML").ToString.Trim()
                ProtocoloXMLCancel = drNFeXML.Item("ProtocoloXMLCancel").ToString.Trim()
            End If

            drNFeXML.Close()


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when TSPED is "S", when PRD is "S", or when NomeDatabaseSPED starts with
    ''' "SPED". Example: PRD "N", TSPED "N", name "SPED01" gives True, while name "BASE01" falls
    ''' through to False.
    ''' </summary>
    Public Function UsarBaseFisicaSPED(ByVal PRD As String, ByVal INTE As String, ByVal TSPED As String, ByVal NomeDatabaseSPED As String) As Boolean

        ' This default is what the function returns when none of the Return statements fires.
        UsarBaseFisicaSPED = False

        If TSPED = "S" Then
            Return True
        End If

        If PRD = "S" And TSPED = "N" Then
            Return True
        End If

        If PRD = "S" And INTE = "N" And TSPED = "N" Then
            Return True
        End If

        If PRD = "S" Then
            Return True
        End If

        ' The length test comes before Mid; a name such as "SPE" yields only "SPE" from Mid and so
        ' does not match.
        If Not NomeDatabaseSPED.Trim.Length = 0 Then
            If Mid(NomeDatabaseSPED, 1, 4) = "SPED" Then
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns True only after the commit. Every failure sets msgErro and is rethrown as a new
    ''' Exception, so callers must catch it rather than only test the return value.
    ''' </summary>
    Public Function SalvarCertificado(ByRef msgErro As String _
        , ByVal ConnectionStringDB2 As String _
        , ByVal ConnectionStringDB As String _
        , ByVal TipoCertificado As String _
        , ByVal SerialNumber As String _
        , ByVal DataInicioValidade As String _
        , ByVal DataFinalValidade As String _
        , ByVal SubJectName As String _
        , ByVal Senha As String _
        , ByVal ArrRawByteLido() As Byte _
        , ByVal Centralizador As String _
        , ByVal CaixaEntrada As String _
        , ByVal CaixaEntradaMatriz As String _
        , ByVal CNPJ As String _
        , ByVal EstacaoInclusao As String _
        , ByVal UsuarioInclusao As String) As Boolean

        SalvarCertificado = False

        Dim cmd As New OleDb.OleDbCommand
        Dim cnDB2 As New OleDb.OleDbConnection
        msgErro = ""
        cnDB2.ConnectionString = ConnectionStringDB2

        ' Derives a SqlClient connection string from the OleDb one by removing the keywords
        ' SqlConnection does not accept, and switches Encrypt=yes to Encrypt=no.
        Dim ConnectionStringGeral As String = ConnectionStringDB2.Replace("Provider=SQLOLEDB.1;", "").Replace("Use Procedure for Prepare=1;", "").Replace("Encrypt=yes", "Encrypt=no")

        Dim cn As New SqlConnection(ConnectionStringGeral)
        Dim SQL As String, inClause As Boolean, cmdIns As SqlCommand, IntReg As Integer
        Dim btCertificado() As Byte, X509Cert2 As X509Certificate2, senhaverif As String, drCertificado As OleDbDataReader

        Try

            If cnDB2.State = ConnectionState.Closed Then cnDB2.Open()
            cmd.Connection = cnDB2

            ' The duplicate check uses Centralizador, SerialNumber and CNPJ. OleDb "?" parameters
            ' bind by position, so the AddWithValue order must match the placeholders.
            inClause = False
            SQL = "select * from TORROREXCertificadosPublicosClientes WITH (nolock)"
            SQL = SQL & " where Centralizador = ?"
            SQL = SQL & " and SerialNumber = ?"
            SQL = SQL & " and CNPJ = ?"
            cmd.CommandText = SQL
            cmd.CommandTimeout = 0
            cmd.Parameters.Clear()
            ' If(x, "") swaps a Nothing argument for an empty string so the parameter always has a
            ' value.
            cmd.Parameters.AddWithValue("?", If(Centralizador, ""))
            cmd.Parameters.AddWithValue("?", If(SerialNumber, ""))
            cmd.Parameters.AddWithValue("?", If(CNPJ, ""))

            drCertificado = cmd.ExecuteReader
            inClause = drCertificado.Read()
            drCertificado.Close()

            ' This throw is caught by the outer Catch ex, which adds its prefix to the message and
            ' rethrows.
            If inClause Then
                Throw New Exception("Certificado Ja Se Encontra Incluído na Bíblioteca!")
            End If

            ' The password is stored after passing through FormatCriptoInfoCliente with True;
            ' readers later pass the stored value with False.
            Senha = FormatCriptoInfoCliente(Senha.Trim, True)

            cn.Open()
            Dim dbTransRegraTela As SqlClient.SqlTransaction
            ' Only cmdIns is enlisted in this transaction. The OleDb select and update further
            ' down run on cnDB2 and are not covered by the rollback.
            dbTransRegraTela = cn.BeginTransaction

            Try
                SQL = "INSERT INTO TORROREXCertificadosPublicosClientes ("
                SQL = SQL & "TipoCertificado, SerialNumber, DataInicioValidade, DataFinalValidade, SubJectName, Senha, RawData, Centralizador, CaixaEntrada, CNPJ, DataInclusao, EstacaoInclusao, UsuarioInclusao, SuspensoDownLoad"
                SQL = SQL & ") VALUES ("
                SQL = SQL & "@TipoCertificado, @SerialNumber, @DataInicioValidade, @DataFinalValidade, @SubJectName, @Senha, @RawData, @Centralizador, @CaixaEntrada, @CNPJ, @DataInclusao, @EstacaoInclusao, @UsuarioInclusao, @SuspensoDownLoad)"

                cmdIns = New SqlCommand(SQL, cn, dbTransRegraTela)
                cmdIns.Parameters.Add("@TipoCertificado", SqlDbType.VarChar)
                cmdIns.Parameters.Item("@TipoCertificado").Value = TipoCertificado
                cmdIns.Parameters.Add("@SerialNumber", SqlDbType.VarChar)
                cmdIns.Parameters.Item("@SerialNumber").Value = SerialNumber
                cmdIns.Parameters.Add("@DataInicioValidade", SqlDbType.SmallDateTime)
                ' CDate parses the incoming text, and it is reformatted to minutes because
                ' SmallDateTime holds no seconds.
                cmdIns.Parameters.Item("@DataInicioValidade").Value = Format(CDate(DataInicioValidade), "yyyy/MM/dd HH:mm")
                cmdIns.Parameters.Add("@DataFinalValidade", SqlDbType.SmallDateTime)
                cmdIns.Parameters.Item("@DataFinalValidade").Value = Format(CDate(DataFinalValidade), "yyyy/MM/dd HH:mm")
                cmdIns.Parameters.Add("@SubJectName", SqlDbType.VarChar)
                cmdIns.Parameters.Item("@SubJectName").Value = SubJectName
                cmdIns.Parameters.Add("@Senha", SqlDbType.VarChar)
                cmdIns.Parameters.Item("@Senha").Value = Senha
                cmdIns.Parameters.Add("@RawData", SqlDbType.VarBinary)
                cmdIns.Parameters.Item("@RawData").Value = ArrRawByteLido
                cmdIns.Parameters.Add("@Centralizador", SqlDbType.VarChar)
                cmdIns.Parameters.Item("@Centralizador").Value = Centralizador
                cmdIns.Parameters.Add("@CaixaEntrada", SqlDbType.VarChar)
                ' The CaixaEntrada column receives CaixaEntradaMatriz, not the CaixaEntrada
                ' argument.
                cmdIns.Parameters.Item("@CaixaEntrada").Value = CaixaEntradaMatriz
                cmdIns.Parameters.Add("@CNPJ", SqlDbType.VarChar)
                cmdIns.Parameters.Item("@CNPJ").Value = CNPJ
                cmdIns.Parameters.Add("@DataInclusao", SqlDbType.SmallDateTime)
                cmdIns.Parameters.Item("@DataInclusao").Value = Format(Now, "yyyy/MM/dd HH:mm")
                cmdIns.Parameters.Add("@EstacaoInclusao", SqlDbType.VarChar)
                cmdIns.Parameters.Item("@EstacaoInclusao").Value = EstacaoInclusao
                cmdIns.Parameters.Add("@UsuarioInclusao", SqlDbType.VarChar)
                cmdIns.Parameters.Item("@UsuarioInclusao").Value = UsuarioInclusao
                cmdIns.Parameters.Add("@SuspensoDownLoad", SqlDbType.VarChar)
                cmdIns.Parameters.Item("@SuspensoDownLoad").Value = "N"
                IntReg = cmdIns.ExecuteNonQuery()

                If Not TipoCertificado = "A3" Then

                    senhaverif = ""
                    btCertificado = New Byte() {}
                    ' Takes the first non-A3 certificate that is currently valid for the
                    ' centralizer and matrix inbox. Because of nolock, this read on the other
                    ' connection can see the row just inserted but not yet committed.
                    SQL = "select * from TORROREXCertificadosPublicosClientes WITH (nolock)"
                    SQL = SQL & " where Centralizador = ?"
                    SQL = SQL & " and CaixaEntrada = ?"
                    SQL = SQL & " and GETDATE() between DataInicioValidade and DataFinalValidade"
                    SQL = SQL & " and TipoCertificado <> 'A3'"
                    cmd.CommandText = SQL
                    cmd.CommandTimeout = 0
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("?", If(Centralizador, ""))
                    cmd.Parameters.AddWithValue("?", If(CaixaEntradaMatriz, ""))
                    drCertificado = cmd.ExecuteReader

                    ' If no row matches, btCertificado stays an empty array and the
                    ' X509Certificate2 constructor below throws, which rolls back the insert.
                    If drCertificado.Read Then
                        senhaverif = drCertificado.Item("Senha").ToString()
                        btCertificado = CType(drCertificado.Item("RawData"), Byte())
                    End If
                    drCertificado.Close()

                    senhaverif = FormatCriptoInfoCliente(senhaverif, False)

                    X509Cert2 = New X509Certificate2(btCertificado, senhaverif)
                    ' The certificate must expose a private key and pass basic chain verification;
                    ' otherwise the exception rolls back the insert.
                    If X509Cert2.HasPrivateKey = False Or X509Cert2.Verify = False Then
                        Throw New Exception("Problemas na Recuperação do Certificado Digital pela Chave Privada ou na Verificação Básica da Cadeia")
                    End If

                    ' Marks every inbox row of the centralizer whose Identificacao starts with the
                    ' eight characters of CaixaEntradaMatriz, and stamps the server time.
                    SQL = "update TORROREXCaixaEntrada set "
                    SQL = SQL & " GCD = 'S',"
                    SQL = SQL & " GCDDataInclusao = getdate()"
                    SQL = SQL & " where Centralizador = ?"
                    SQL = SQL & " and left(Identificacao,8) = ?"

                    cmd.CommandText = SQL
                    cmd.CommandTimeout = 0
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("?", If(Centralizador, ""))
                    cmd.Parameters.AddWithValue("?", If(CaixaEntradaMatriz, ""))
                    cmd.ExecuteNonQuery()
                End If

                ' The commit is reached only after the insert and, for non-A3 types, the
                ' certificate check and the update have all succeeded.
                dbTransRegraTela.Commit()
                SalvarCertificado = True

            Catch oleEx As OleDb.OleDbException

                ' After rolling back, the inner catches rethrow, and the outer catch prefixes
                ' again. The caller then sees, for example, "Problemas Ao Efetuar a Montagem do
                ' Certificado Digital: Problemas Ao Efetuar a Montagem do Certificado Digital:
                ' <reason>".
                If Not dbTransRegraTela Is Nothing Then
                    dbTransRegraTela.Rollback()
                End If
                msgErro = "Mensagem do Banco de Dados: " & oleEx.Message 'ok
                Throw New Exception(msgErro)

            Catch ex As Exception

                If Not dbTransRegraTela Is Nothing Then
                    dbTransRegraTela.Rollback()
                End If
                msgErro = "Problemas Ao Efetuar a Montagem do Certificado Digital: " & ex.Message
                Throw New Exception(msgErro)

            End Try


        Catch oleEx As OleDb.OleDbException
            msgErro = "Mensagem do Banco de Dados: " & oleEx.Message 'ok
            Throw New Exception(msgErro)

        Catch ex As Exception

            msgErro = "Problemas Ao Efetuar a Montagem do Certificado Digital: " & ex.Message 'ok
            Throw New Exception(msgErro)

        Finally

            ' Both connections are closed here on every path, including the rethrows.
            If cnDB2.State = ConnectionState.Open Then
                cnDB2.Close()
            End If

            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Unlike SalvarCertificado, errors are not rethrown: the function returns False and explains
    ''' why in msgErro.
    ''' </summary>
    Public Function BrowseInfoCertDig(ByRef msgErro As String _
        , ByRef Registros As String _
        , ByVal ConnectionStringDB2 As String _
        , ByVal Centralizador As String _
        , ByVal CaixaEntrada As ToolStripComboBox _
        , ByVal Filtro As String _
        , ByVal DataDe As String _
        , ByVal DataAte As String _
        , ByVal UsuarioLogin As String) As Boolean

        BrowseInfoCertDig = False

        msgErro = ""
        Registros = ""

        Dim cmd As New OleDb.OleDbCommand
        Dim Sql As String
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = ConnectionStringDB2

        Dim dr As OleDb.OleDbDataReader
        Dim Ident As Object
        Dim arrStr() As String
        Dim ii As Integer

        Try

            If cn.State = ConnectionState.Closed Then cn.Open()
            cmd.Connection = cn

            Sql = ""
            Sql &= "select CaixaEntrada,"
            Sql &= "NomeCaixaEntrada = "
            ' The inbox name comes from a correlated subquery through a four-part server name,
            ' matched on centralizer and identification.
            Sql &= "(select nome from BRANCO.LANROBEX.dbo.TORROREXCaixaEntrada e WITH (NOLOCK) "
            Sql &= "where e.centralizador = c.centralizador "
            Sql &= "and e.identificacao = c.caixaentrada),"
            Sql &= "CNPJ,"
            Sql &= "DataInclusao,"
            Sql &= "EstacaoInclusao,"
            Sql &= "UsuarioInclusao,"
            Sql &= "DataInicioValidade,"
            Sql &= "DataFinalValidade,"
            Sql &= "SerialNumber,"
            Sql &= "SubjectName,"
            Sql &= "TipoCertificado,"
            Sql &= "LocalServer = isnull(LocalServer,'N')"
            Sql &= " from TORROREXCertificadosPublicosClientes c WITH (nolock)"

            ' The combo text selects one of three modes. In the first, an IN list is built from
            ' the combo items starting at index 1, so item 0 is not included. Each item is split
            ' on "-", and the first eight characters of the last piece are kept; "Loja-12345678"
            ' gives "12345678".
            If CaixaEntrada.Text.Trim = "<todas as caixas de entrada que tenho permissão dentro desse centralizador>" Then
                Sql &= " where CaixaEntrada in ("
                Ident = ""
                For ii = 1 To CaixaEntrada.Items.Count - 1
                    arrStr = CaixaEntrada.Items(ii).ToString.Split("-")
                    Ident = arrStr(arrStr.Length - 1)
                    Sql = Sql & "?"
                    cmd.Parameters.AddWithValue("?", Mid(Ident, 1, 8))
                    ' The comma goes only between placeholders, so the list never ends with a
                    ' trailing comma.
                    If ii < CaixaEntrada.Items.Count - 1 Then
                        Sql = Sql & ","
                    End If
                Next
                Sql &= ")"

            Else

                If CaixaEntrada.Text.Trim = "<todas as caixas de entrada que tenho permissão no meu usuário>" Then
                    ' Lists certificates from every centralizer linked to the logged-in user's CPF
                    ' in the admin table.
                    Sql = Sql & " INNER JOIN TORROREXUsuariosAdminCentralizadores a WITH (nolock) "
                    Sql = Sql & " ON ( a.Centralizador = c.Centralizador )"
                    Sql = Sql & " WHERE a.CPF = ?"
                    cmd.Parameters.AddWithValue("?", If(UsuarioLogin, ""))
                Else
                    ' A single inbox: as in the list mode, the first eight characters after the
                    ' last "-" are used.
                    arrStr = CaixaEntrada.Text.ToString.Split("-")
                    Sql = Sql & " where CaixaEntrada = ?"
                    cmd.Parameters.AddWithValue("?", Mid(arrStr(arrStr.Length - 1), 1, 8))
                End If
            End If

            ' Filters are appended with "and", which relies on each branch above having already
            ' written a WHERE. "N" keeps certificates valid today, "J" keeps expired ones, "A"
            ' keeps those expiring between DataDe and DataAte, and "D" keeps those with downloads
            ' suspended.
            If Not Filtro = "" Then
                If Filtro = "N" Then
                    Sql = Sql & " and DataFinalValidade >= " & aspas(Format(Now, "yyyy/MM/dd"))
                    Sql = Sql & " and DataInicioValidade <= " & aspas(Format(Now, "yyyy/MM/dd"))

                ElseIf Filtro = "J" Then
                    Sql = Sql & " and DataFinalValidade < " & aspas(Format(Now, "yyyy/MM/dd"))

                ElseIf Filtro = "A" Then
                    Sql = Sql & " and DataFinalValidade >= " & aspas(Format(CDate(DataDe), "yyyy/MM/dd"))
                    ' Appending " 23:59" makes DataAte inclusive for its whole day; without it,
                    ' certificates expiring later on that day would be dropped.
                    Sql = Sql & " and DataFinalValidade <= " & aspas(Format(CDate(DataAte), "yyyy/MM/dd") & " 23:59")

                ElseIf Filtro = "D" Then
                    'download 17/07/2012
                    Sql = Sql & " and SuspensoDownLoad = 'S'"
                End If
            End If


            cmd.CommandText = Sql
            cmd.CommandTimeout = 0
            dr = cmd.ExecuteReader

            ' Each row becomes 12 fields joined by "|" and ending in vbLf, in the order the caller
            ' must split them.
            While dr.Read()

                Registros = Registros & dr.Item("CaixaEntrada").ToString().Trim & "|"
                Registros = Registros & dr.Item("NomeCaixaEntrada").ToString().Trim() & "|"
                Registros = Registros & dr.Item("CNPJ").ToString().Trim() & "|"
                Registros = Registros & dr.Item("DataInclusao").ToString().Trim() & "|"
                Registros = Registros & dr.Item("EstacaoInclusao").ToString().Trim() & "|"
                Registros = Registros & dr.Item("UsuarioInclusao").ToString().Trim() & "|"
                Registros = Registros & dr.Item("DataInicioValidade").ToString().Trim() & "|"
                Registros = Registros & dr.Item("DataFinalValidade").ToString().Trim() & "|"
                Registros = Registros & dr.Item("SerialNumber").ToString().Trim() & "|"
                Registros = Registros & dr.Item("SubjectName").ToString().Trim() & "|"
                Registros = Registros & dr.Item("TipoCertificado").ToString().Trim() & "|"
                Registros = Registros & dr.Item("LocalServer").ToString().Trim() & vbLf

            End While

            dr.Close()

            ' Removes the final vbLf so that splitting on vbLf yields no empty last row; with no
            ' rows, Registros stays empty.
            If Not Registros.Trim.Length = 0 Then
                Registros = Mid(Registros, 1, Registros.Length - 1)
            End If

            BrowseInfoCertDig = True

        Catch oleEx As OleDb.OleDbException

            msgErro = "Mensagem do Banco de Dados: " & oleEx.Message

        Catch ex As System.Exception
            msgErro = "Mensagem: Problemas Ao Retornar Informações da Biblioteca Certificado Digital: " & ex.Message
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try

    End Function


    ''' <summary>
    ''' Returns False with msgErro on failure instead of throwing, and Finally closes the
    ''' connection.
    ''' </summary>
    Public Function BuscaCertificado(ByRef msgErro As String _
        , ByRef ArrRawByteLido() As Byte _
        , ByRef SenhaCertificadoLido As String _
        , ByVal ConnectionStringDB2 As String _
        , ByVal Centralizador As String _
        , ByVal CaixaEntrada As String _
        , ByVal SerialNumber As String _
        , ByVal CNPJ As String _
        , ByVal Estacao As String _
        , ByVal Usuario As String _
        , ByVal GravarLogDownload As String) As Boolean

        BuscaCertificado = False

        msgErro = ""

        Dim cmd As New OleDb.OleDbCommand
        Dim Sql As String
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = ConnectionStringDB2

        Dim dr As OleDb.OleDbDataReader
        Dim btCertificado() As Byte, Senha As String

        Try

            If cn.State = ConnectionState.Closed Then cn.Open()
            cmd.Connection = cn

            Senha = ""
            btCertificado = New Byte() {}

            Sql = "select * from TORROREXCertificadosPublicosClientes with (nolock)"
            Sql = Sql & " where Centralizador = ?"
            Sql = Sql & " and CaixaEntrada = ?"
            Sql = Sql & " and SerialNumber  = ?"
            cmd.CommandText = Sql
            cmd.CommandTimeout = 0
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", If(Centralizador, ""))
            cmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
            cmd.Parameters.AddWithValue("?", If(SerialNumber, ""))
            dr = cmd.ExecuteReader

            ' If no certificate matches, the method still goes on, handing back an empty array and
            ' the transform of an empty password.
            If dr.Read() Then
                Senha = dr.Item("Senha").ToString()
                btCertificado = CType(dr.Item("RawData"), Byte())
            End If
            dr.Close()

            'entrega do bit e da senha sem critografar
            ArrRawByteLido = btCertificado
            ' Both outputs are filled before the optional log insert, so a failing log returns
            ' False with them already set.
            SenhaCertificadoLido = FormatCriptoInfoCliente(Senha, False)

            'gravar log DB - 26/08/2012
            If GravarLogDownload = "S" Then

                ' The row is written only when GravarLogDownload is "S". Data comes from getdate()
                ' on the server, and the six "?" values must stay in column order.
                Sql = "insert TORROREXCertificadosPublicosClientesLogDownload ("
                Sql = Sql & "Centralizador,"
                Sql = Sql & "CaixaEntrada,"
                Sql = Sql & "CNPJ,"
                Sql = Sql & "Data,"
                Sql = Sql & "Estacao,"
                Sql = Sql & "Usuario,"
                Sql = Sql & "SerialNumber"
                Sql = Sql & ") values ("
                Sql = Sql & "?,"
                Sql = Sql & "?,"
                Sql = Sql & "?,"
                Sql = Sql & "getdate(),"
                Sql = Sql & "?,"
                Sql = Sql & "?,"
                Sql = Sql & "?)"

                cmd.CommandText = Sql
                cmd.CommandTimeout = 0
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", If(Centralizador, ""))
                cmd.Parameters.AddWithValue("?", If(CaixaEntrada, ""))
                cmd.Parameters.AddWithValue("?", If(CNPJ, ""))
                cmd.Parameters.AddWithValue("?", If(Estacao, ""))
                cmd.Parameters.AddWithValue("?", If(Usuario, ""))
                cmd.Parameters.AddWithValue("?", If(SerialNumber, ""))
                cmd.ExecuteNonQuery()
            End If

            ' Success is reported only when the lookup and, if requested, the log insert both
            ' completed without an exception.
            BuscaCertificado = True

        Catch oleEx As OleDb.OleDbException
            msgErro = "Mensagem do Banco de Dados: " & oleEx.Message
        Catch ex As Exception
            msgErro = "Mensagem: Problemas Ao Efetuar a Montagem do Certificado Digital: " & ex.Message
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try

    End Function

End Class
