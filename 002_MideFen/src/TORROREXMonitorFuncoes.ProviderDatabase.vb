' Builds OLE DB connection strings for the SQL Server databases the application uses, and adds a
' few helpers: one reads an identifier and a name from a digital certificate, one checks that
' related executables are closed, and one reads or sets a sync status row. Most builders share one
' lazily loaded password cached in Diversos.taldatoSenha, and whichever builder runs first fills
' it for the rest. Each SQL Server builder ends by appending a Workstation ID made of the short
' host name and the login, so sessions can be told apart on the server. The status and
' TOTALCONTROL routines open their own OleDbConnection per call and close it in Finally.
Option Explicit On
Option Strict Off

Imports Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.Cryptography

Imports System.Security
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.IO.Compression
Imports Ionic.Zip


Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Fills CNPJ and Nome from the certificate. Nome is the subject's DNS-type name. CNPJ stays
    ''' empty unless some extension's formatted text contains a line whose key part has the text
    ''' "2.16.76.1.3.3". If several extensions match, the last one wins, because Exit For leaves
    ''' only the inner line loop.
    ''' </summary>
    Public Sub RecuperaCNPJeNomeCertificadoDigital(ByRef X509Cert As System.Security.Cryptography.X509Certificates.X509Certificate2, ByRef CNPJ As String, ByRef Nome As String)
        ' CNPJ
        CNPJ = ""
        Nome = X509Cert.GetNameInfo(Security.Cryptography.X509Certificates.X509NameType.DnsName, False)

        For Each Extension As System.Security.Cryptography.X509Certificates.X509Extension In X509Cert.Extensions
            ' Wrapping the raw extension bytes lets Format(True) render them as multi-line text,
            ' with hex byte values after an equals sign, which the loop below parses.
            Dim RawData As New System.Security.Cryptography.AsnEncodedData(Extension.Oid, Extension.RawData)

            Dim Linhas As String = RawData.Format(True)
            Dim aLinhas As String() = Linhas.Split(ControlChars.CrLf)
            For i As Integer = 0 To aLinhas.Length - 1
                ' The left of the first "=" is tested for the marker and the right side holds the
                ' space-separated values. A line without "=" fails the marker test before
                ' aIndice(1) is read.
                Dim aIndice As String() = aLinhas(i).Split("=")
                If aIndice(0).Trim().IndexOf("2.16.76.1.3.3") >= 0 Then
                    Dim Sval As String = ""
                    Dim aVals As String() = aIndice(1).Trim().Split(" ")
                    ' Walks the last 14 values backwards and prepends each one, so the output
                    ' keeps their original order. The value part needs at least 14 space-separated
                    ' tokens for the indexes to stay in range.
                    For y As Integer = aVals.Length - 1 To aVals.Length - 14 Step -1
                        ' Val reads a token such as "37" as the number 37, subtracting 30 gives 7,
                        ' and Str plus Trim turns it into "7". So the tokens "31 32" become "12".
                        Sval = Str(Val(aVals(y)) - 30).Trim() + Sval
                    Next
                    CNPJ = Sval
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns True only when no other running process has one of the listed names, so an update
    ''' can proceed. Otherwise it shows one message listing each conflicting process with its Id and
    ''' returns False.
    ''' </summary>
    Public Function ProcessosTORROREXMonitorFechados() As Boolean

        Dim MSG As String
        Dim EsteProcesso As Process
        Dim Processo As Process

        Dim retval As Boolean = False


        ' The caller's own process is kept so that it can be skipped by Id. It may carry one of
        ' the listed names itself.
        EsteProcesso = Process.GetCurrentProcess()

        MSG = ""
        For Each Processo In Process.GetProcesses
            ' Names are trimmed and upper-cased on both sides, so the match ignores case but must
            ' otherwise be exact. A name that only contains one of these, such as a suffixed copy,
            ' is not matched.
            If Processo.ProcessName.Trim().ToUpper() = "RaldaTor".ToUpper() Or _
                Processo.ProcessName.Trim().ToUpper() = "TORROREXMonitorCliente".ToUpper() Or _
                 Processo.ProcessName.Trim().ToUpper() = "TORROREXMonitorServicesConsole".ToUpper() Or _
                 Processo.ProcessName.Trim().ToUpper() = "TORROREXMonitorServicesConfig".ToUpper() Or _
                 Processo.ProcessName.Trim().ToUpper() = "TORROREXSped".ToUpper() Or _
                 Processo.ProcessName.Trim().ToUpper() = "TORROREXRobo".ToUpper() Or _
                 Processo.ProcessName.Trim().ToUpper() = "TORROREXMonitorBAKXML".ToUpper() Or _
                 Processo.ProcessName.Trim().ToUpper() = "TORROREXMonitorUpdate".ToUpper() Or _
                 Processo.ProcessName.Trim().ToUpper() = "TORROREXSpedSinc".ToUpper() Or _
                 Processo.ProcessName.Trim().ToUpper() = "TORROREXGadgets".ToUpper() Then

                If EsteProcesso.Id <> Processo.Id Then
                    MSG = MSG + vbNewLine + "  -> " + Processo.ProcessName.Trim() + "  ( processo = " & Processo.Id & " )"
                End If
            End If
        Next

        ' MSG collects one line per match, so a non-blank MSG means at least one conflict was
        ' found.
        If MSG.Trim().Length <> 0 Then
            MsgBox("Estes Processos Estão Aberto!" + vbNewLine + "Feche-os primeiro antes de baixar a Atualização." + vbNewLine + MSG, MsgBoxStyle.Exclamation, "MENSAGEM DESTE PROCESSO (" & EsteProcesso.Id & ")")
        Else
            retval = True
        End If

        Return retval

    End Function

    ''' <summary>
    ''' Acao "C" only reads the flags into the ByRef arguments. "O" reads them and then marks the
    ''' status as acknowledged, so the caller sees the values from before the acknowledgement. "S"
    ''' writes flagTORROREXSpedSinc and UsuarioLogin, resets the acknowledgement to 'N' and stamps
    ''' the server time. Any other Acao touches nothing and still returns True.
    ''' </summary>
    Public Function GestaoStatusTORROREXSpedSinc(ByVal ConnectionStringDB As String, _
                                                      ByVal CaixaEntradaBaseRelacionaProduto As String, _
                                                      ByVal Acao As String, _
                                                      ByRef flagTORROREXSpedSinc As String, _
                                                      ByRef flagTORROREXSpedSincCiente As String, _
                                                        ByRef flagTORROREXSpedSincUltimaDataHora As String, _
                                                        ByRef flagTORROREXSpedSincUltimoUsuario As String, _
                                                      ByVal UsuarioLogin As String) As Boolean

        Dim retval As Boolean = False
        Dim Conn1 As New OleDbConnection
        Dim Comm1 As New OleDbCommand
        Dim Drf As OleDbDataReader
        Dim Comando As String


        Conn1.ConnectionString = ConnectionStringDB
        Comm1.Connection = Conn1
        ' The connection is opened before the Try, so a failure to open reaches the caller as an
        ' exception instead of the message box. Being newly created, it is always closed here.
        If Conn1.State = ConnectionState.Closed Then
            Conn1.Open()
            Comm1.CommandTimeout = 60
        End If


        Dim LinhaCmdDB As String = ""
        Try

            ' "O" shares the read with "C" and then falls through to the acknowledgement update
            ' further down, so the ByRef outputs hold the values from before that update.
            If Acao = "C" Or Acao = "O" Then
                Comando = "select flagTORROREXSpedSinc = isnull(flagTORROREXSpedSinc,'A'),  flagTORROREXSpedSincCiente = isnull(flagTORROREXSpedSincCiente ,'S'), "
                Comando += " flagTORROREXSpedSincUltimaDataHora, flagTORROREXSpedSincUltimoUsuario = isnull(flagTORROREXSpedSincUltimoUsuario,'') "
                Comando += " from TORROREXCaixaEntrada with (nolock)"
                ' OLE DB binds "?" placeholders by position, so the names given to AddWithValue
                ' are only labels. The order of the AddWithValue calls must match the order of the
                ' "?" marks.
                Comando += " where Identificacao = ?"

                Comm1.CommandText = Comando
                Comm1.Parameters.Clear()
                ' A Nothing identification is sent as an empty string rather than as a null
                ' parameter.
                Comm1.Parameters.AddWithValue("@Identificacao", If(CaixaEntradaBaseRelacionaProduto, ""))
                Drf = Comm1.ExecuteReader

                ' When no row matches, the ByRef outputs keep whatever the caller passed in.
                If Drf.Read Then
                    flagTORROREXSpedSinc = Drf("flagTORROREXSpedSinc").ToString().Trim()
                    flagTORROREXSpedSincCiente = Drf("flagTORROREXSpedSincCiente").ToString().Trim()
                    flagTORROREXSpedSincUltimoUsuario = Drf("flagTORROREXSpedSincUltimoUsuario").ToString().Trim()
                    ' A blank last user or a null last date is reported as "<indefinido>", so
                    ' callers always get displayable text.
                    If flagTORROREXSpedSincUltimoUsuario.Trim().Length = 0 Then flagTORROREXSpedSincUltimoUsuario = "<indefinido>"
                    If Drf("flagTORROREXSpedSincUltimaDataHora").ToString().Trim().Length = 0 Then
                        flagTORROREXSpedSincUltimaDataHora = "<indefinido>"
                    Else
                        ' The stored datetime is formatted day first with 24-hour time, for
                        ' example 05/03/2021 14:07:09.
                        flagTORROREXSpedSincUltimaDataHora = Format(Drf("flagTORROREXSpedSincUltimaDataHora"), "dd/MM/yyyy HH:mm:ss")
                    End If
                End If

                Drf.Close()
            End If

            If Acao = "S" Then
                Comando = "update TORROREXCaixaEntrada with (rowlock) set "
                Comando += "flagTORROREXSpedSinc = ?,"
                Comando += "flagTORROREXSpedSincCiente = 'N',"
                Comando += "flagTORROREXSpedSincUltimaDataHora = GETDATE(),"
                Comando += "flagTORROREXSpedSincUltimoUsuario = ?"
                Comando += " where Identificacao = ?"
                Comm1.CommandText = Comando
                Comm1.Parameters.Clear()
                ' Parameter order matches the three "?" marks: new flag, user, then
                ' identification. The acknowledgement column is reset to 'N' so the next "O" call
                ' will show this change as new.
                Comm1.Parameters.AddWithValue("@flagTORROREXSpedSinc", If(flagTORROREXSpedSinc, ""))
                Comm1.Parameters.AddWithValue("@UsuarioLogin", If(UsuarioLogin, ""))
                Comm1.Parameters.AddWithValue("@Identificacao", If(CaixaEntradaBaseRelacionaProduto, ""))
                Comm1.ExecuteNonQuery()
            End If

            If Acao = "O" Then
                Comando = "update TORROREXCaixaEntrada with (rowlock)  set "
                Comando += "flagTORROREXSpedSincCiente = 'S'"
                Comando += " where Identificacao = ?"
                Comm1.CommandText = Comando
                Comm1.Parameters.Clear()
                Comm1.Parameters.AddWithValue("@Identificacao", If(CaixaEntradaBaseRelacionaProduto, ""))
                Comm1.ExecuteNonQuery()
            End If

            retval = True

            ' Reached only when every statement for the chosen Acao succeeded, so True means
            ' success. The Catch shows the database message and leaves the result False.
            Exit Try
        Catch EX As Exception
            MsgBox("Mensagem do Banco de Dados: " + EX.Message, MsgBoxStyle.Information, "MENSAGEM")
            Exit Try
        Finally
            ' Closes on both success and failure. An unclosed reader is cleaned up along with the
            ' connection.
            If Conn1.State = ConnectionState.Open Then Conn1.Close()
        End Try


        Return retval

    End Function

    ''' <summary>
    ''' Builds an ACE OLE DB connection string for an Excel 12 workbook. HDR=YES makes the first
    ''' sheet row act as column names. The path is trimmed but not quoted.
    ''' </summary>
    Public Function RetornaProviderExcel(ByVal PathNomePlanilha As String) As String

        Return "Provider=Microsoft.ACE.OLEDB.12.0;Extended Properties=""Excel 12.0;HDR=YES"";Data Source=" + PathNomePlanilha.Trim() + ";"

    End Function

    Public Function RetornaProviderDatabaseCentralizador(ByVal IDCentralizador As String, ByVal TipoBase As String, ByVal ServidorCentralizador As String, ByVal PortaIP As String, ByVal UsuarioLogin As String, ByVal IPServerHist As String, ByVal ExercicioEscolhido As String) As String

        ' The shared password is loaded once per process into Diversos.taldatoSenha. It comes
        ' from the web service when that succeeds, and an encrypted copy is then saved to
        ' TORROREX.INI. On any failure the saved copy is used. If the result is blank, the next
        ' call tries again.
        If Diversos.taldatoSenha.Trim().Length = 0 Then
            ' The INI file sits next to the executable, not in the working directory.
            Dim MySettSecurity As String = System.AppDomain.CurrentDomain.BaseDirectory + "TORROREX.INI"
            Dim taldatoSenha As String = ""
            Dim msgError As String = ""

            Dim D As New RalvaNia.TORROREXSetuserRecuperar.TORROREXSetUserRecuperar
            Try
                ' The password comes back through the ByRef arguments. A non-empty msgError is
                ' turned into an exception so that it takes the same INI fallback as a thrown
                ' error.
                Call D.PegaSenhaTaldaTo(Diversos.SignatureTaldaToSenha, taldatoSenha, msgError)
                If msgError.Trim().Length <> 0 Then
                    Throw New Exception("Erro ao Recuperar Senha Operacional: " + msgError)
                End If

                ' Only a successfully fetched password is written, in encrypted form. If the write
                ' itself throws, the Catch replaces the fetched value with the saved copy.
                Call INIWrite(MySettSecurity, "RFDSECURITY", "taldatoSenha", FormatCripto(taldatoSenha, True))
            Catch ex As Exception
                ' FormatCripto with False decrypts the saved value. If the key is absent, the
                ' empty default is passed through, the cache stays blank, and the next builder
                ' call tries again.
                taldatoSenha = FormatCripto(INIRead(MySettSecurity, "RFDSECURITY", "taldatoSenha", ""), False)
            End Try

            Diversos.taldatoSenha = taldatoSenha

        End If

        Dim Providerretval As String = ""

        ' A blank central server yields an empty string, and no DNS lookup is made.
        If ServidorCentralizador.Trim().Length = 0 Then Return Providerretval


        ' With Option Strict Off, the text "2011" is converted to a number, so this compares
        ' numerically. ExercicioEscolhido "2012" with a history server set gives catalog
        ' IDCentralizador_2012 on IPServerHist. "2010", blank or non-numeric text gives 0 or less
        ' and uses the plain catalog on ServidorCentralizador.
        If IPServerHist.Trim().Length <> 0 And Val(ExercicioEscolhido) >= "2011" Then
            Providerretval = "Provider=SQLOLEDB.1;Data Source=" + NormalizaNomeServidorComPorta(IPServerHist, "") + _
                             ";Initial Catalog=" + IDCentralizador + "_" + ExercicioEscolhido + ";User ID=taldato;password=" + Diversos.taldatoSenha + _
                             ";LANGUAGE=us_english;Use Procedure for Prepare=1;Connection Lifetime=0;Max Pool Size=100;Pooling=True;Encrypt=yes;"
        Else
            Providerretval = "Provider=SQLOLEDB.1;Data Source=" + NormalizaNomeServidorComPorta(ServidorCentralizador, "") + _
                     ";Initial Catalog=" + IDCentralizador + ";User ID=taldato;password=" + Diversos.taldatoSenha + _
                     ";LANGUAGE=us_english;Use Procedure for Prepare=1;Connection Lifetime=0;Max Pool Size=100;Pooling=True;Encrypt=yes;"
        End If

        Dim NOMEHOSTTemp As String = ""
        ' Resolves this machine's host name through DNS, which can throw when resolution fails.
        ' Only the part before the first dot is kept.
        Dim ipHostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
        Dim aHostName As String() = ipHostEntry.HostName.Split(".")
        NOMEHOSTTemp = aHostName(0).Trim() + " (" + UsuarioLogin.Trim() + ")"
        ' The base string already ends in ";", so the Workstation ID is appended directly. For a
        ' host "pc01.dominio.local" and login "op1" it adds "Workstation ID=pc01 (op1)".
        Providerretval += "Workstation ID=" + NOMEHOSTTemp


        Return Providerretval

    End Function

    ''' <summary>
    ''' Reads the server and database for the entry from TORROREXCaixaEntrada through
    ''' ConnectionStringDB2, then builds a connection string for them. The outputs are cleared
    ''' first. Errors are rethrown carrying only the original message.
    ''' </summary>
    Public Sub RetornaProviderDatabaseTOTALCONTROL(ByVal ConnectionStringDB2 As String, ByVal IDCentralizador As String, ByVal CaixaEntrada As String, ByVal UsuarioLogin As String, _
                                             ByRef RetornaProviderDatabaseTOTALCONTROL As String, _
                                             ByRef IPServidorTOTALCONTROL As String, _
                                             ByRef NomeDatabaseTOTALCONTROL As String)

        ' Clearing first means callers get empty strings, not stale values, when no usable row or
        ' server data is found.
        RetornaProviderDatabaseTOTALCONTROL = ""
        IPServidorTOTALCONTROL = ""
        NomeDatabaseTOTALCONTROL = ""

        Dim Conn1 As New OleDbConnection
        Dim Comm1 As New OleDbCommand
        Dim Drf As OleDbDataReader
        Dim Comando As String

        Try

            Conn1.ConnectionString = ConnectionStringDB2
            Comm1.Connection = Conn1
            If Conn1.State = ConnectionState.Closed Then Conn1.Open()


            Comando = "select IPServidorTOTALCONTROL, NomeDatabaseTOTALCONTROL from TORROREXCaixaEntrada WITH (nolock)"
            Comando += " where Centralizador = ?"
            Comando += " and Identificacao = ?"

            Comm1.CommandText = Comando
            ' The command is new, so there are no earlier parameters to clear. Order follows the
            ' "?" marks: centralizer, then identification.
            Comm1.Parameters.AddWithValue("@Centralizador", If(IDCentralizador, ""))
            Comm1.Parameters.AddWithValue("@Identificacao", If(CaixaEntrada, ""))
            Drf = Comm1.ExecuteReader

            ' A missing row is an error here, unlike the status routine, which silently leaves its
            ' outputs unchanged.
            If Not Drf.Read() Then
                Throw New Exception("Registro da Caixa de Entrada Não Mais Localizado Na Tabela TORROREXCaixaEntrada no TaldaToGER")
            End If

            IPServidorTOTALCONTROL = Drf("IPServidorTOTALCONTROL").ToString().Trim()
            NomeDatabaseTOTALCONTROL = Drf("NomeDatabaseTOTALCONTROL").ToString().Trim()

            Drf.Close()

            ' The lookup connection is closed before the string is built, because only the two
            ' text values are needed afterwards.
            If Conn1.State = ConnectionState.Open Then
                Conn1.Close()
            End If

            ' This method never loads the shared password itself. Hosts under the provider domain
            ' use Diversos.taldatoSenha as already cached by one of the other builders, and all
            ' other hosts use a separate fixed password.
            Dim SenhaDB As String = ""

            ' The test upper-cases the host and checks whether it contains the provider domain
            ' anywhere, so any host inside that domain gets the cached password.
            If Not IPServidorTOTALCONTROL.ToUpper().Contains("PROVEDOR.EXAMPLE") Then
                SenhaDB = "<SENHA_BANCO_EXTERNO>"
            Else
                SenhaDB = Diversos.taldatoSenha
            End If

            ' Both values must be non-blank, otherwise the connection string stays empty. Unlike
            ' the other builders, the server text is used as stored, without
            ' NormalizaNomeServidorComPorta and without Encrypt=yes.
            If IPServidorTOTALCONTROL.Trim().Length <> 0 And _
                 NomeDatabaseTOTALCONTROL.Trim().Length <> 0 Then

                RetornaProviderDatabaseTOTALCONTROL = "Provider=SQLOLEDB.1;Data Source=" + IPServidorTOTALCONTROL + _
                                                         ";Initial Catalog=" + NomeDatabaseTOTALCONTROL + ";User ID=taldato;password=" + SenhaDB + _
                                                         ";LANGUAGE=us_english;Use Procedure for Prepare=1;Connection Lifetime=0;Max Pool Size=100;Pooling=True;"

            End If


            Dim NOMEHOSTTemp As String = ""
            Dim ipHostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
            Dim aHostName As String() = ipHostEntry.HostName.Split(".")
            NOMEHOSTTemp = aHostName(0).Trim() + " (" + UsuarioLogin.Trim() + ")"
            ' The workstation suffix is added only when a string was built, so an empty result
            ' stays empty for callers to test.
            If RetornaProviderDatabaseTOTALCONTROL.Length <> 0 Then RetornaProviderDatabaseTOTALCONTROL += "Workstation ID=" + NOMEHOSTTemp

            Exit Sub

        Catch EX As Exception
            ' Only the message survives; the original exception type and stack are not kept.
            Throw New Exception(EX.Message)
        Finally
            ' This covers the paths that throw before the explicit close above, such as a missing
            ' row or a failed query.
            If Conn1.State = ConnectionState.Open Then Conn1.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Connects to any named database on a named server with the shared password, normalizing the
    ''' server name and encrypting the connection. No blank checks are made, so empty names pass
    ''' straight into the string.
    ''' </summary>
    Public Function RetornaProviderDatabaseGenericoNoProvedor(ByVal NomeServidor As String, ByVal NomeDatabase As String, ByVal UsuarioLogin As String) As String

        ' Same load-once password cache as in RetornaProviderDatabaseCentralizador: web service
        ' first, INI copy on failure, retried while blank.
        If Diversos.taldatoSenha.Trim().Length = 0 Then
            Dim MySettSecurity As String = System.AppDomain.CurrentDomain.BaseDirectory + "TORROREX.INI"
            Dim taldatoSenha As String = ""
            Dim msgError As String = ""

            Dim D As New RalvaNia.TORROREXSetuserRecuperar.TORROREXSetUserRecuperar
            Try
                Call D.PegaSenhaTaldaTo(Diversos.SignatureTaldaToSenha, taldatoSenha, msgError)
                If msgError.Trim().Length <> 0 Then
                    Throw New Exception("Erro ao Recuperar Senha Operacional: " + msgError)
                End If

                Call INIWrite(MySettSecurity, "RFDSECURITY", "taldatoSenha", FormatCripto(taldatoSenha, True))
            Catch ex As Exception
                taldatoSenha = FormatCripto(INIRead(MySettSecurity, "RFDSECURITY", "taldatoSenha", ""), False)
            End Try

            Diversos.taldatoSenha = taldatoSenha

        End If


        Dim Providerretval As String = ""

        Providerretval = "Provider=SQLOLEDB.1;Data Source=" + NormalizaNomeServidorComPorta(NomeServidor, "") + _
                             ";Initial Catalog=" + NomeDatabase + ";User ID=taldato;password=" + Diversos.taldatoSenha + _
                             ";LANGUAGE=us_english;Use Procedure for Prepare=1;Connection Lifetime=0;Max Pool Size=100;Pooling=True;Encrypt=yes;"

        Dim NOMEHOSTTemp As String = ""
        Dim ipHostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
        Dim aHostName As String() = ipHostEntry.HostName.Split(".")
        NOMEHOSTTemp = aHostName(0).Trim() + " (" + UsuarioLogin.Trim() + ")"
        Providerretval += "Workstation ID=" + NOMEHOSTTemp


        Return Providerretval

    End Function


    Public Function RetornaProviderDatabaseRFDCAT(ByVal ServidorRFDCAT As String, ByVal UsuarioLogin As String) As String

        ' Same load-once password cache as the other builders. It must run before the string is
        ' assembled below, because the string reads Diversos.taldatoSenha.
        If Diversos.taldatoSenha.Trim().Length = 0 Then
            Dim MySettSecurity As String = System.AppDomain.CurrentDomain.BaseDirectory + "TORROREX.INI"
            Dim taldatoSenha As String = ""
            Dim msgError As String = ""

            Dim D As New RalvaNia.TORROREXSetuserRecuperar.TORROREXSetUserRecuperar
            Try
                Call D.PegaSenhaTaldaTo(Diversos.SignatureTaldaToSenha, taldatoSenha, msgError)
                If msgError.Trim().Length <> 0 Then
                    Throw New Exception("Erro ao Recuperar Senha Operacional: " + msgError)
                End If

                Call INIWrite(MySettSecurity, "RFDSECURITY", "taldatoSenha", FormatCripto(taldatoSenha, True))
            Catch ex As Exception
                taldatoSenha = FormatCripto(INIRead(MySettSecurity, "RFDSECURITY", "taldatoSenha", ""), False)
            End Try

            Diversos.taldatoSenha = taldatoSenha

        End If

        ' Any value other than this exact host, ignoring case, is replaced, so the result always
        ' targets it. "SQL.BRANCO.PROVEDOR.EXAMPLE" is kept as given, while "outro" or the same
        ' host with ",1433" appended becomes the default.
        If ServidorRFDCAT.Trim().Length = 0 Or ServidorRFDCAT.ToUpper() <> "sql.branco.provedor.example".ToUpper() Then
            ServidorRFDCAT = "sql.branco.provedor.example"
        End If


        Dim Providerretval As String = ""

        ' The catalog is fixed as RFDCAT, so only the server and the password vary between calls.
        Providerretval = "Provider=SQLOLEDB.1;Data Source=" + NormalizaNomeServidorComPorta(ServidorRFDCAT, "") + _
                             ";Initial Catalog=RFDCAT;User ID=taldato;password=" + Diversos.taldatoSenha + _
                             ";LANGUAGE=us_english;Use Procedure for Prepare=1;Connection Lifetime=0;Max Pool Size=100;Pooling=True;Encrypt=yes;"

        Dim NOMEHOSTTemp As String = ""
        Dim ipHostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
        Dim aHostName As String() = ipHostEntry.HostName.Split(".")
        NOMEHOSTTemp = aHostName(0).Trim() + " (" + UsuarioLogin.Trim() + ")"
        Providerretval += "Workstation ID=" + NOMEHOSTTemp


        Return Providerretval

    End Function

    Public Function RetornaProviderDatabaseCAT(ByVal ServidorCAT As String, ByVal UsuarioLogin As String) As String

        ' Same load-once password cache as the other builders, filled here only if no earlier
        ' builder call has set it.
        If Diversos.taldatoSenha.Trim().Length = 0 Then
            Dim MySettSecurity As String = System.AppDomain.CurrentDomain.BaseDirectory + "TORROREX.INI"
            Dim taldatoSenha As String = ""
            Dim msgError As String = ""

            Dim D As New RalvaNia.TORROREXSetuserRecuperar.TORROREXSetUserRecuperar
            Try
                Call D.PegaSenhaTaldaTo(Diversos.SignatureTaldaToSenha, taldatoSenha, msgError)
                If msgError.Trim().Length <> 0 Then
                    Throw New Exception("Erro ao Recuperar Senha Operacional: " + msgError)
                End If

                Call INIWrite(MySettSecurity, "RFDSECURITY", "taldatoSenha", FormatCripto(taldatoSenha, True))
            Catch ex As Exception
                taldatoSenha = FormatCripto(INIRead(MySettSecurity, "RFDSECURITY", "taldatoSenha", ""), False)
            End Try

            Diversos.taldatoSenha = taldatoSenha

        End If

        ' Forces the CAT server the same way RFDCAT is forced. Whatever the caller passes, the
        ' result points at this one host.
        If ServidorCAT.Trim().Length = 0 Or ServidorCAT.ToUpper() <> "sql.ouro.provedor.example".ToUpper() Then
            ServidorCAT = "sql.ouro.provedor.example"
        End If


        Dim Providerretval As String = ""

        Providerretval = "Provider=SQLOLEDB.1;Data Source=" + NormalizaNomeServidorComPorta(ServidorCAT, "") + _
                             ";Initial Catalog=CAT;User ID=taldato;password=" + Diversos.taldatoSenha + _
                             ";LANGUAGE=us_english;Use Procedure for Prepare=1;Connection Lifetime=0;Max Pool Size=100;Pooling=True;Encrypt=yes;"

        Dim NOMEHOSTTemp As String = ""
        Dim ipHostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
        Dim aHostName As String() = ipHostEntry.HostName.Split(".")
        NOMEHOSTTemp = aHostName(0).Trim() + " (" + UsuarioLogin.Trim() + ")"
        Providerretval += "Workstation ID=" + NOMEHOSTTemp


        Return Providerretval

    End Function


    ''' <summary>
    ''' Besides the connection string, it reports through LogadoAmbienteHomologacao whether the
    ''' server is a homologation one ("S") or not ("N"). The caller's variable is always
    ''' overwritten.
    ''' </summary>
    Public Function RetornaProviderDatabaseMYGASGER(ByVal ServidorMYGASGER As String, ByVal UsuarioLogin As String, ByRef LogadoAmbienteHomologacao As String) As String

        ' Same load-once password cache as the other builders.
        If Diversos.taldatoSenha.Trim().Length = 0 Then
            Dim MySettSecurity As String = System.AppDomain.CurrentDomain.BaseDirectory + "TORROREX.INI"
            Dim taldatoSenha As String = ""
            Dim msgError As String = ""

            Dim D As New RalvaNia.TORROREXSetuserRecuperar.TORROREXSetUserRecuperar
            Try
                Call D.PegaSenhaTaldaTo(Diversos.SignatureTaldaToSenha, taldatoSenha, msgError)
                If msgError.Trim().Length <> 0 Then
                    Throw New Exception("Erro ao Recuperar Senha Operacional: " + msgError)
                End If

                Call INIWrite(MySettSecurity, "RFDSECURITY", "taldatoSenha", FormatCripto(taldatoSenha, True))
            Catch ex As Exception
                taldatoSenha = FormatCripto(INIRead(MySettSecurity, "RFDSECURITY", "taldatoSenha", ""), False)
            End Try

            Diversos.taldatoSenha = taldatoSenha

        End If

        ' Each marker is matched as an upper-cased substring anywhere in the server text, so case
        ' does not matter and hosts with extra prefixes or ports still match. Hitting any listed
        ' host fragment or IP address counts as homologation.
        If ServidorMYGASGER.ToUpper().IndexOf("sql.homol2contig.".ToUpper()) >= 0 Or ServidorMYGASGER.ToUpper().IndexOf("sql.homol2.".ToUpper()) >= 0 Or ServidorMYGASGER.ToUpper().IndexOf("sql.homol3.".ToUpper()) >= 0 Or ServidorMYGASGER.ToUpper().IndexOf("192.168.230.24".ToUpper()) >= 0 Or ServidorMYGASGER.ToUpper().IndexOf("10.246.177.150".ToUpper()) >= 0 Or ServidorMYGASGER.ToUpper().IndexOf("172.19.50.6".ToUpper()) >= 0 Or ServidorMYGASGER.ToUpper().IndexOf("10.234.41.70".ToUpper()) >= 0 Then
            LogadoAmbienteHomologacao = "S"
            ' BRANCO is tested before PRETO, so a name containing both maps to the BRANCO host. A
            ' homologation name with neither is left unchanged. For example, "SQL.HOMOL3.BRANCO.X"
            ' becomes the fixed BRANCO host with port 21433.
            If ServidorMYGASGER.ToUpper().IndexOf("BRANCO") >= 0 Then
                ServidorMYGASGER = "sql.homol2.branco.provedor.example,21433"
            ElseIf ServidorMYGASGER.ToUpper().IndexOf("PRETO") >= 0 Then
                ServidorMYGASGER = "sql.homol.preto.provedor.example,21433"
            End If
        Else
            LogadoAmbienteHomologacao = "N"
            ' Outside homologation, only a blank server is defaulted. Any other value is used as
            ' given, unlike the RFDCAT and CAT builders, which replace every other value.
            If ServidorMYGASGER.Trim().Length = 0 Then
                ServidorMYGASGER = "sql.branco.provedor.example"
            End If
        End If

        Dim Providerretval As String = ""

        ' The catalog is fixed as MYGASGER. The server, possibly rewritten above, goes through
        ' NormalizaNomeServidorComPorta before being placed in Data Source.
        Providerretval = "Provider=SQLOLEDB.1;Data Source=" + NormalizaNomeServidorComPorta(ServidorMYGASGER, "") + _
                             ";Initial Catalog=MYGASGER;User ID=taldato;password=" + Diversos.taldatoSenha + _
                             ";LANGUAGE=us_english;Use Procedure for Prepare=1;Connection Lifetime=0;Max Pool Size=100;Pooling=True;Encrypt=yes;"

        Dim NOMEHOSTTemp As String = ""
        Dim ipHostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
        Dim aHostName As String() = ipHostEntry.HostName.Split(".")
        NOMEHOSTTemp = aHostName(0).Trim() + " (" + UsuarioLogin.Trim() + ")"
        Providerretval += "Workstation ID=" + NOMEHOSTTemp


        Return Providerretval

    End Function

End Class
