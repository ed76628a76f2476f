' Loads the centralizers and inbox boxes a user may pick, caches a database-creation password,
' moves a document into or out of status X, launches a program with elevation and checks whether
' the installed version or build is out of date. Most methods open their own OLE DB connection
' from a connection string, build SQL by joining text, show errors in a message box and close the
' connection in Finally. EnviarRemoverStatusX works differently. It runs its main update on a
' command the caller supplies and owns, and it rethrows errors instead of showing them.
Imports System.Diagnostics.Process

Imports RalvaNia
Imports System.Net

Imports System.Data.OleDb
Imports System.Data
Imports System.Data.Odbc

Imports System.Drawing
Imports System.Drawing.Printing

Imports System.Security.Cryptography
Imports System.IO


Imports System.Web
Imports System.Xml.Serialization

Imports System.Net.Security
Imports System.Web.Services
Imports System.Data.SqlClient


Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Fills the caller's lists in two passes over one connection: first the centralizers, then the
    ''' inbox boxes joined to their centralizer. The lists are appended to and never cleared, so a
    ''' caller that reuses them gets repeated entries. Each row adds one item to every list of its
    ''' pass, which keeps ListaCentralizadores index-aligned with ListaCentralizadoresGDFELight, and
    ''' the three box lists aligned with each other. Any error is shown and swallowed, so the lists
    ''' can come back partly filled.
    ''' </summary>
    Public Sub BuscaCentralizadores_CaixasEntradas_Permitidas(ByRef ConnectionStringDB2 As String, ByRef OrigemTela As String, ByRef UsuarioLogin As String, ByRef AdminUser As String, ByRef ListaCentralizadores As List(Of String), ByRef ListaCentralizadoresGDFELight As List(Of String), ByRef ListaCaixaEntrada As List(Of String), ByRef ListaCentralizadorCaixaEntrada As List(Of String), ByRef ListaCentralizadorCaixaEntradaGDFELight As List(Of String))
        '
        Dim DB As New System.Data.OleDb.OleDbConnection
        Dim DBAux As New System.Data.OleDb.OleDbConnection
        '
        Dim cmd As New OleDbCommand
        Dim READER As OleDb.OleDbDataReader
        Dim StringSQL As String = ""
        '
        DB.ConnectionString = ConnectionStringDB2
        '
        Try

            ' The connection is new, so it is always closed at this point; the Finally below
            ' closes it again on every path.
            If DB.State = ConnectionState.Closed Then DB.Open()
            '
            '
            StringSQL = "select Identificacao, Nome, GDFELight = isnull(GDFELight,0) from RFDCentralizador c WITH (NOLOCK) "

            '
            If OrigemTela = "GFE" Then
                '
                StringSQL += " where status in ('A','T','M','H')"
                ' A NULL TipoRegistro counts as 'C', so centralizers with no type recorded are
                ' still listed.
                StringSQL += " AND isnull(TipoRegistro,'C') = 'C'"
                '
                'Para o GDFELight não precisa exitir uma CUIT ligada
                If System.AppDomain.CurrentDomain.FriendlyName.Trim.ToUpper = "FiscalAmigo.exe".ToUpper Then
                    '
                    StringSQL = StringSQL & " AND isnull(c.GDFELight,0) <> 0"
                    '
                End If
                '
            Else
                '
                'Começa a ler Centralizadores Ativados que já existam em RFDCaixaEntrada
                If OrigemTela = "SPED" Then
                    '
                    StringSQL += " where status = 'A'"
                    '
                    StringSQL = StringSQL & " and exists (select 1 from RFDCaixaEntrada e WITH (nolock) where e.centralizador = c.identificacao and e.PRD = 'S' )"
                    '
                Else
                    '
                    If OrigemTela = "GADGET" Then
                        '
                        StringSQL += " where status = 'A'"
                        ' GADGET lists only centralizers that own at least one box with TSPED =
                        ' 'S'. The second query puts the same condition on the boxes, so both
                        ' lists match.
                        StringSQL += " AND isnull(TipoRegistro,'C') = 'C'"
                        StringSQL = StringSQL & " and exists (select 1 from RFDCaixaEntrada e WITH (nolock) where e.centralizador = c.identificacao and e.TSPED = 'S' )"
                        '
                    End If
                    '
                End If
                '
            End If
            '

            '
            If UsuarioLogin <> "NSQP" And Val(AdminUser) <> 0 Then
                '
                StringSQL += " and exists (select 1 from RFDUsuariosAdminCentralizadores a WITH (nolock)"
                ' The admin restriction applies when the login is not the fixed "NSQP" and
                ' Val(AdminUser) is nonzero. For example, AdminUser "3" limits the list to
                ' centralizers linked to this CPF. "0" or non-numeric text gives Val 0 and no
                ' restriction.
                StringSQL += " where a.centralizador = c.identificacao"
                StringSQL = StringSQL & " and a.CPF = " & aspas(UsuarioLogin.Trim) & ")"
                '
            End If
            '
            StringSQL += " order by nome"
            '
            cmd.Connection = DB
            cmd.CommandText = StringSQL
            '
            READER = cmd.ExecuteReader
            '
            While READER.Read

                ' Display text is name, dash, identification. A centralizer named "Loja" with
                ' identification "12" becomes "Loja-12".
                ListaCentralizadores.Add(READER.Item("Nome").ToString.Trim & "-" & READER.Item("Identificacao").ToString.Trim)
                ' Kept at the same index as the display text above, so the caller can read the
                ' flag of the selected centralizer.
                ListaCentralizadoresGDFELight.Add(READER.Item("GDFELight").ToString.Trim)
                '
            End While
            '
            READER.Close()
            '
            StringSQL = "select e.Identificacao, e.Nome, e.Centralizador, GDFELight = isnull(c.GDFELight,0)"
            ' Old-style comma join with the join condition in WHERE. Only boxes in status A or B
            ' are read.
            StringSQL += " from RFDCaixaEntrada e WITH (nolock), RFDCentralizador c WITH (nolock) "
            StringSQL += " WHERE e.Centralizador = c.Identificacao"
            StringSQL += " AND e.Status in ('A','B')"
            '
            If OrigemTela = "GFE" Then
                '
                ' Se o processamento for utilizado pelo Fiscal Amigo somente os centralizadores GDFE Light são considerados
                StringSQL += " AND c.status in ('A','T','M','H')"
                ' These are the same centralizer conditions as the first query, so every box
                ' listed belongs to a listed centralizer. When the running executable's name
                ' matches the fixed name checked below, the box only needs a nonzero GDFELight on
                ' its centralizer. Otherwise the box itself needs BAK, ECF or NFC set to 'S'.
                StringSQL += " AND isnull(c.TipoRegistro,'C') = 'C'"
                '
                'Para o GDFELight não precisa exitir uma CUIT ligada
                If System.AppDomain.CurrentDomain.FriendlyName.Trim.ToUpper = "FiscalAmigo.exe".ToUpper Then
                    '
                    StringSQL = StringSQL & " AND isnull(c.GDFELight,0) <> 0"
                    '
                Else
                    '
                    StringSQL += " and (e.BAK = 'S' or e.ECF = 'S' or e.NFC = 'S')"
                    '
                End If
                '
            Else
                '
                'Começa a ler Caixas de Entradas Validas que já exitam em RFDCentralizador
                If OrigemTela = "SPED" Then
                    '
                    StringSQL += " AND c.status = 'A'"
                    ' SPED requires PRD = 'S' on the box itself, matching the exists condition the
                    ' first query put on the centralizers.
                    StringSQL = StringSQL & " and e.PRD = 'S'"
                    '
                Else
                    '
                    If OrigemTela = "GADGET" Then
                        '
                        StringSQL += " AND c.status = 'A'"
                        StringSQL += " AND isnull(c.TipoRegistro,'C') = 'C'"
                        StringSQL = StringSQL & " and e.TSPED = 'S'"
                        '
                    End If
                    '
                End If
                '

            End If
            '
            If UsuarioLogin <> "NSQP" And Val(AdminUser) <> 0 Then
                '
                StringSQL += " and exists (select 1 from RFDUsuariosAdminCentralizadores a WITH (nolock)"
                ' This is the same login/admin-level restriction as in the first query, so boxes
                ' of centralizers the user cannot see are dropped.
                StringSQL += " where a.centralizador = c.identificacao"
                StringSQL = StringSQL & " and a.CPF = " & aspas(UsuarioLogin.Trim) & ")"
                '
                If UsuarioLogin <> "NSQP" And Val(AdminUser) = 6 Then
                    '
                    StringSQL += " and exists (select 1 from RFDUsuariosAdminCaixasEntradas u WITH (nolock)"
                    ' Admin level 6 also restricts the result box by box: the user's CPF must be
                    ' linked to this exact centralizer and box pair. Other nonzero levels see
                    ' every box of their permitted centralizers.
                    StringSQL += " where u.centralizador = e.Centralizador"
                    StringSQL += " and u.CaixaEntrada = e.Identificacao"
                    StringSQL = StringSQL & " and u.CPF = " & aspas(UsuarioLogin.Trim) & ")"
                    '
                End If
                '
            End If
            '
            StringSQL += " order by e.nome"
            '
            cmd.Connection = DB
            cmd.CommandText = StringSQL
            '
            READER = cmd.ExecuteReader
            '
            While READER.Read

                ' The name is padded with 40 spaces and cut back to 40 characters, giving a
                ' fixed-width column. "Caixa" becomes "Caixa" plus 35 spaces, then "-" and the
                ' identification. Names longer than 40 characters are truncated.
                ListaCaixaEntrada.Add(Mid(READER.Item("Nome").ToString.Trim & Space(40), 1, 40) & "-" & READER.Item("Identificacao").ToString.Trim)
                ' Stored as box identification then centralizer, for example "7-12", so the caller
                ' can find the centralizer of the box chosen at the same index.
                ListaCentralizadorCaixaEntrada.Add(READER.Item("Identificacao").ToString.Trim & "-" & READER.Item("Centralizador").ToString.Trim)
                ListaCentralizadorCaixaEntradaGDFELight.Add(READER.Item("GDFELight").ToString.Trim)
                '
            End While
            '
            READER.Close()
            '
        Catch ex As Exception
            ' The exception is not rethrown. The caller continues with whatever rows had already
            ' been added.
            MsgBox("Mensagem do Sistema: " & ex.Message, MsgBoxStyle.Information, "MENSAGEM")
        Finally
            '
            If DB.State = ConnectionState.Open Then DB.Close()
            '
        End Try
        '
    End Sub


    ''' <summary>
    ''' Returns the cached createdatabaseSenha. Only when it is blank does it ask the external
    ''' component for the password, using SignatureCreateDatabaseSenha. On success it writes the
    ''' value encrypted with FormatCripto(..., True) into RFD.INI under RFDSECURITY. On any failure
    ''' it reads that INI entry back and decodes it with FormatCripto(..., False), so the file holds
    ''' the last value obtained. A blank result is not treated as cached, so the next call tries
    ''' again.
    ''' </summary>
    Public Function BuscaSenhaCreateDatabase() As String
        '
        If createdatabaseSenha.Trim.Length = 0 Then
            '
            Dim PATH As String, OnlyPasswordCrypt As String, MyMessageReturn As String
            '
            'Busca INI com a Configuração Local do Setup do MyGasGer
            PATH = System.AppDomain.CurrentDomain.BaseDirectory & "RFD.INI"
            ' Both outputs start blank: a non-blank message after the call is what signals failure
            ' and sends control to the INI fallback.
            OnlyPasswordCrypt = ""
            MyMessageReturn = ""
            '
            Dim RFDSetUser As RalvaNia.RFDSetuserRecuperar.RFDSetUserRecuperar = New RalvaNia.RFDSetuserRecuperar.RFDSetUserRecuperar
            '
            Try
                'Buscando senha dinamica que será criptografada
                RFDSetUser.PegaSenhaMyGas(SignatureCreateDatabaseSenha, OnlyPasswordCrypt, MyMessageReturn)
                '
                If MyMessageReturn.Trim.Length <> 0 Then Throw New Exception("Erro ao Recuperar Senha Operacional: " & MyMessageReturn)
                '
                INIWrite(PATH, "RFDSECURITY", "createdatabaseSenha", FormatCripto(OnlyPasswordCrypt, True))
                '
            Catch ex As Exception
                '
                OnlyPasswordCrypt = FormatCripto(INIRead(PATH, "RFDSECURITY", "createdatabaseSenha", ""), False)
                '
            End Try
            '
            createdatabaseSenha = OnlyPasswordCrypt
            '
        End If
        '
        Return createdatabaseSenha
        '
    End Function

    ''' <summary>
    ''' With Enviar True the document row moves to status X. With Enviar False it leaves X. For
    ''' Origem "V" it first deletes the matching ticket, using its own connection opened from
    ''' ConnectionStringDB2. The RFDNFE update runs on the caller's cmd, which must already hold an
    ''' open connection; this method neither opens nor closes it. Every failure is rethrown with a
    ''' prefixed message, so the method returns True whenever it returns normally.
    ''' </summary>
    Public Function EnviarRemoverStatusX(ByRef DB As OleDbConnection, ByRef cmd As OleDbCommand, ByRef ConnectionStringDB2 As String, ByVal Enviar As Boolean, ByVal Origem As String, ByVal CaixaEntrada As String, ByVal CNPJCPFEmitente As String, ByVal Serie As String, ByVal Numero As String, ByVal ChaveAcessoNFE As String, MySettingsUsuarioLogin As String, Motivo As String) As Boolean
        '
        Dim DBAux As OleDbConnection = New OleDbConnection
        Dim Sucesso As Boolean
        Dim READER As OleDb.OleDbDataReader
        Dim StringSQL As String = ""
        Dim DBOnline As OleDbConnection = New OleDbConnection
        Dim StringSQLAux As String = ""
        Dim cmdAux As OleDbCommand = New OleDbCommand
        '
        DBAux = DB
        ' The ticket work runs on this separate connection, not on the caller's. It is therefore
        ' outside any transaction the caller may have on cmd.
        DBOnline.ConnectionString = ConnectionStringDB2
        '
        Try
            ''
            Sucesso = False
            ' Stays blank unless Origem is "V" and a ticket row is found. Its presence chooses
            ' which LogObs text is written below.
            Dim Ticket As String = ""
            '
            If Origem = "V" Then
                '
                If DBOnline.State = ConnectionState.Closed Then DBOnline.Open()
                '
                StringSQLAux = "select Ticket"
                StringSQLAux = StringSQLAux & " from RFDTurboSpedTicket WITH (NOLOCK)"
                ' The ticket is matched by box, access key, emitter, series and number. Numero
                ' goes through Val, so "00123" is compared as 123.
                StringSQLAux += " where CaixaEntrada = " & aspas(CaixaEntrada)
                StringSQLAux += " and ChaveAcessoDOC = " & aspas(ChaveAcessoNFE)
                StringSQLAux += " and CNPJCPFEmitente = " & aspas(CNPJCPFEmitente)
                StringSQLAux += " and Serie = " & aspas(Serie)
                StringSQLAux = StringSQLAux & " and Numero = " & Val(Numero)
                '
                cmdAux.CommandTimeout = 60
                cmdAux.Connection = DBOnline
                cmdAux.CommandText = StringSQLAux
                '
                READER = cmdAux.ExecuteReader
                '
                If READER.Read Then
                    '
                    Ticket = READER.Item("Ticket").ToString.Trim
                    '
                End If
                '
                READER.Close()
                '
                'Cancela o Ticket no SQL, mesmo que nao exista, o delete de 0 registros é atendido sem erro.
                StringSQLAux = "delete RFDTurboSpedTicket"
                ' The delete matches on the ticket number alone, so every row carrying that number
                ' is removed, whatever its box.
                StringSQLAux = StringSQLAux & " WHERE Ticket = " & Val(Ticket)
                '
                cmdAux.CommandText = StringSQLAux
                ' The ticket is deleted before the RFDNFE update. If the update then fails, the
                ' deletion stands, because it ran on the other connection.
                cmdAux.ExecuteNonQuery()
                '
                If DBOnline.State = ConnectionState.Open Then DBOnline.Close()
                '
            End If
            '
            '-------------------- RFDNFE -----------------------------------
            StringSQL = "update RFDNFE set "

            ' LogObs is overwritten, not appended, in both branches.
            If Enviar Then
                '
                StringSQL += "Status = 'X', "
                '
                If Ticket.Trim.Length > 0 Then
                    ' The text is built inside SQL, so it embeds the row's status from before the
                    ' update. Single quotes in the user and the reason are doubled to stay inside
                    ' the literals. Status 4, user U, reason "dup" and ticket 55 give "Movido do
                    ' Status [4] p/ [X] - U - <time> (dup - Ticket 55 Excluído )".
                    StringSQL = StringSQL & "LogObs = 'Movido do Status [' + RFDNFE.Status + '] p/ [X] - ' + '" & Replace(MySettingsUsuarioLogin.Trim, "'", "''") & "' + ' - ' + '" & Format(Now, "dd/MM/yyyy HH:mm") & " ' + '(" & Replace(Motivo, "'", "''") & " - Ticket " & Ticket & " Excluído )'"
                Else
                    ' This is the same log text without the ticket part, used when no ticket was
                    ' found or Origem is not "V".
                    StringSQL = StringSQL & "LogObs = 'Movido do Status [' + RFDNFE.Status + '] p/ [X] - ' + '" & Replace(MySettingsUsuarioLogin.Trim, "'", "''") & "' + ' - ' + '" & Format(Now, "dd/MM/yyyy HH:mm") & " ' + '(" & Replace(Motivo, "'", "''") & ")'"
                End If
                '
            Else
                ' Leaving X, CodigoResposta '100' restores status '4'. Any other code, including
                ' NULL, which fails the WHEN test, gives '7'.
                StringSQL += "Status = case  WHEN CodigoResposta = '100' then '4' else '7' end, "
                ' This text refers to no column, so the whole string goes through aspas instead of
                ' being built piece by piece in SQL.
                StringSQL = StringSQL & "LogObs = " & aspas("Movido do Status [X] - " & MySettingsUsuarioLogin.Trim & " - " & Format(Now, "dd/MM/yyyy HH:mm"))
            End If

            StringSQL = StringSQL & " where CaixaEntrada = " & aspas(CaixaEntrada)
            StringSQL = StringSQL & " and CNPJCPFEmitente = " & aspas(CNPJCPFEmitente)
            ' Serie is matched as a number here, so "001" matches 1, while the ticket query above
            ' compared it as quoted text.
            StringSQL = StringSQL & " and Serie = " & Val(Serie)
            StringSQL = StringSQL & " and Numero = " & Val(Numero)
            StringSQL = StringSQL & " and ChaveAcessoNFE = " & aspas(ChaveAcessoNFE)
            '
            cmd.CommandText = StringSQL
            ' The row count is not checked: when no row matches, the method still returns True.
            cmd.ExecuteNonQuery()
            '
            Sucesso = True
            ''
        Catch ex1 As OleDbException
            '
            Throw New Exception("Aviso do Banco de Dados: " & ex1.Message)
            '
        Catch ex2 As Exception
            '
            Throw New Exception("Mensagem do Processamento: " & ex2.Message)
            '
        Finally
            '
            If DBOnline.State = ConnectionState.Open Then DBOnline.Close()
            '
        End Try
        '
        Return Sucesso
        '
    End Function

    'Forçar a aplicação executar como processo como se fosse como administrador
    Public Sub StartAplicacaoProcessoPrivilegioAdministrador(ByVal Path_NomeProgramaExe As String)
        '
        Dim ProcessoNovo As Process = Nothing
        ' On OS major version 6 and above the "runas" verb asks for elevation. Verbs only take
        ' effect with UseShellExecute True, set below. Older versions start the program without a
        ' verb and without a prompt. If the user refuses the prompt or the file is missing, Start
        ' throws, and the error is shown and swallowed. Dispose releases only this process handle;
        ' the launched program keeps running.
        Dim PInfo As ProcessStartInfo = New ProcessStartInfo
        '
        ' The following properties run the new process as administrator
        PInfo.FileName = Path_NomeProgramaExe
        '
        If System.Environment.OSVersion.Version.Major >= 6 Then
            PInfo.Verb = "runas" ' For use with UAC in Windows 7
        Else
        End If
        '
        PInfo.Arguments = ""
        PInfo.WindowStyle = ProcessWindowStyle.Normal
        PInfo.UseShellExecute = True
        ' Start the process
        Try
            '
            ProcessoNovo = Start(PInfo)
            '
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '
            If Not ProcessoNovo Is Nothing Then ProcessoNovo.Dispose()
            '
        End Try
        '
    End Sub

    ''' <summary>
    ''' Returns the server's version string when the user must update, and an empty string
    ''' otherwise, including on any error. The connection goes to a fixed catalog on the server
    ''' named by ServidorMyGasGer, after NormalizaNomeServidorComPorta. An update is required when
    ''' the server's VersaoRFDNet is greater, compared as text, than VersaoExecutavel(). It is also
    ''' required on machines outside a fixed exclusion list when the server's last compile time is
    ''' not earlier than the saved last-login time. Either trigger shows a message before returning.
    ''' </summary>
    Public Function VerificaVersaoAtual(ByVal ServidorMyGasGer As String, ByVal UsuarioLogin As String, ByVal MySettingsDataHoraUltimoLogin As String) As String

        Dim VersaoNova As String = ""
        '
        'Posso usar isso se esta na mesma rede do servidor
        Dim cHost As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(Dns.GetHostName)
        Dim cHostName As String = cHost.HostName
        ' Keeps the first label of the DNS host name, for example "pc01" from
        ' "pc01.dominio.local". Both the exclusion test below and Microcomputador use it.
        Dim computador As String() = cHostName.Split(".")
        Dim Microcomputador As String = computador(0)
        '
        Dim DB As New System.Data.OleDb.OleDbConnection
        Dim cmd As New OleDbCommand
        '
        Dim StringSQL As String = ""
        ''
        DB.ConnectionString = "Provider=SQLOLEDB.1;Data Source=" & NormalizaNomeServidorComPorta(ServidorMyGasGer, "") & ";Initial Catalog=MYGASGER;User ID=YOUR_DB_USER;password=YOUR_DB_PASSWORD;LANGUAGE=us_english;Use Procedure for Prepare=1;Connection Lifetime=0;Max Pool Size=100;Pooling=True;Encrypt=yes;"
        cmd.Connection = DB
        ''
        Try
            '
            If DB.State = ConnectionState.Closed Then DB.Open()
            '
            Dim DataHoraUltimaCompilacao As String = ""
            Dim MensagemAtualizacao As String = ""
            Dim BuildVersaoRFDNet As Integer = 0
            Dim Versao As String = ""
            '
            StringSQL = "select VersaoRFDNet, BuildVersaoRFDNet , RFDNetDataHoraUltimaCompilacao from RFDParametro with (NOLOCK)"
            cmd.CommandText = StringSQL
            '
            Dim READER As OleDb.OleDbDataReader

            READER = cmd.ExecuteReader
            '
            If READER.Read Then
                '
                Versao = READER.Item("VersaoRFDNet").ToString.Trim
                '
                BuildVersaoRFDNet = Val(READER.Item("BuildVersaoRFDNet").ToString.Trim)
                ' Without a row in RFDParametro every value stays blank. Neither update test then
                ' fires, and the method returns an empty string.
                DataHoraUltimaCompilacao = READER.Item("RFDNetDataHoraUltimaCompilacao").ToString.Trim
                '
            End If
            '
            READER.Close()
            '
            If Versao > VersaoExecutavel() Then
                '
                MensagemAtualizacao = "Sua Versão Instalada é " & VersaoExecutavel() & " e voce deverá efetuar agora a atualização para a Versão " & Versao
                MensagemAtualizacao = MensagemAtualizacao & vbCrLf & vbCrLf & "O programa Setup de atualização será baixado agora da internet para a pasta 'C:\Temp' e na seqüencia o mesmo será executado automaticamente!"
                MensagemAtualizacao = MensagemAtualizacao & vbCrLf & vbCrLf & "Antes de Clicar no Botão OK, Feche Qualquer Outro Programa do RFDMonitor.NET que estiver sendo Executado!"
                MsgBox(MensagemAtualizacao, MsgBoxStyle.Exclamation, "MENSAGEM")
                '
                VersaoNova = Versao
                ' Leaving the Try with GoTo still runs the Finally, so the connection is closed
                ' before the return.
                GoTo Sai
                '
            End If
            '
            'Essa verificacao somente preciso fazer qdo não é desenv '
            '
            'Estes computadores não deve fazer essa Verificação na Entrada do Sistema
            If computador(0).ToUpper.IndexOf("VM-DEV") = -1 And computador(0).ToUpper.IndexOf("VM-SOURCESAFE32") = -1 And computador(0).ToUpper.IndexOf("NGO-AZIF-01") = -1 And computador(0).ToUpper.IndexOf("NGO-AZIF-02") = -1 Then
                '
                If DataHoraUltimaCompilacao.Trim.Length <> 0 And MySettingsDataHoraUltimoLogin.Trim.Length <> 0 Then
                    '
                    If Format(CDate(DataHoraUltimaCompilacao), "yyyy/MM/dd HH:mm:ss") >= Format(CDate(MySettingsDataHoraUltimoLogin), "yyyy/MM/dd HH:mm:ss") Then
                        '
                        MensagemAtualizacao = "Houve uma nova compilação da versão " & VersaoExecutavel() & " e voce deverá efetuar agora a atualização."
                        ' Reached only when the first host label contains none of four fixed
                        ' fragments and both timestamps are non-blank. Both times are parsed with
                        ' CDate in the current culture and reformatted as zero-padded, year-first
                        ' text, so comparing the strings orders them the same way as the times. A
                        ' compile at the same minute and second as the last login also counts as
                        ' new.
                        MensagemAtualizacao = MensagemAtualizacao & vbCrLf & vbCrLf & "O programa Setup de atualização será baixado agora da internet para a pasta 'C:\Temp' e na seqüencia o mesmo será executado automaticamente!"
                        MensagemAtualizacao = MensagemAtualizacao & vbCrLf & vbCrLf & "Antes de Clicar no Botão OK, Feche Qualquer Outro Programa do RFDMonitor.NET que estiver sendo Executado!"
                        MsgBox(MensagemAtualizacao, MsgBoxStyle.Exclamation, "MENSAGEM")
                        '
                        VersaoNova = Versao
                        GoTo Sai
                        '
                    End If
                    '
                End If
                '
            End If
            '
        Catch ex As Exception
            '
            MsgBox("Não Foi Possivel Verificar Se Existe uma Nova Versao Disponibilizada ou não!" & ex.Message)
            '
        Finally
            '
            If DB.State = ConnectionState.Open Then DB.Close()
            '
        End Try
        '
Sai:
        ' VersaoNova is set only by the two update triggers; every other path returns it blank.
        Return VersaoNova
        '
    End Function

    ''' <summary>
    ''' Uses the caller's connection string. It acts only when the server's version text equals
    ''' VersaoExecutavel() and its build number is greater than VersaoBuildExecutavel(). In that
    ''' case it looks up one pending version notification for that version and build. If one is
    ''' found, it shows the notification in a modal browser form. It returns True only when the user
    ''' picks "Atualizar Agora"; in every other case, errors included, it returns False.
    ''' </summary>
    Public Function VersaoBuildAtualPrecisaDownload(ByVal MySettingsConnectionStringDB2 As String, ByVal UsuarioLogin As String) As Boolean

        Dim iRetorno As Boolean = False

        'Posso usar isso se esta na mesma rede do servidor
        Dim cHost As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(Dns.GetHostName)
        Dim cHostName As String = cHost.HostName
        Dim computador As String() = cHostName.Split(".")
        ' Used as the machine identity when matching and passing notification records below.
        Dim Microcomputador As String = computador(0)

        '
        Dim DB As New System.Data.OleDb.OleDbConnection
        Dim cmd As New OleDbCommand
        Dim StringSQL As String = ""
        '

        ''
        DB.ConnectionString = MySettingsConnectionStringDB2
        cmd.Connection = DB
        ''
        Try
            '
            If DB.State = ConnectionState.Closed Then DB.Open()
            '
            Dim DataHoraUltimaCompilacao As String = ""
            Dim MensagemAtualizacao As String = ""
            Dim BuildVersaoRFDNet As Integer = 0
            Dim Versao As String = ""
            '
            StringSQL = "select VersaoRFDNet, BuildVersaoRFDNet , RFDNetDataHoraUltimaCompilacao from RFDParametro with (NOLOCK)"
            cmd.CommandText = StringSQL
            '
            Dim READER As OleDb.OleDbDataReader

            READER = cmd.ExecuteReader
            '
            If READER.Read Then
                '
                Versao = READER.Item("VersaoRFDNet").ToString.Trim
                '
                BuildVersaoRFDNet = Val(READER.Item("BuildVersaoRFDNet").ToString.Trim)
                DataHoraUltimaCompilacao = READER.Item("RFDNetDataHoraUltimaCompilacao").ToString.Trim
                '
            End If
            '
            READER.Close()
            '
            'Possui Pendencia de Update?
            If Versao = VersaoExecutavel() And BuildVersaoRFDNet > VersaoBuildExecutavel() Then
                '
                'Exibe Tela de Notificações RFD
                Dim MyNotificacaoIDNotificacao As String = ""
                Dim MyNotificacaoAcaoCliente As String = ""
                ' All three start blank; a blank IDNotificacao after the query means there is
                ' nothing to show.
                Dim MyNotificacaoTexto As String = ""
                '
                StringSQL = "select n.IDNotificacao, n.AcaoCliente, n.Texto"
                StringSQL = StringSQL & " from RFDNotificacoesClientes n with (NOLOCK)"
                StringSQL = StringSQL & " where  n.Tipo = 'V'"
                StringSQL = StringSQL & " and    n.Status = 'P'"
                StringSQL += " and    n.Versao = " & aspas(Versao)
                ' The build is numeric and is appended without quotes, while the version is passed
                ' through aspas.
                StringSQL = StringSQL & " and    n.Build =  " & BuildVersaoRFDNet
                ' This excludes the notification only if this user on this machine has a record
                ' whose next-read time is still in the future. A NULL next-read time is replaced
                ' by a very old one, so such a record never hides the notification.
                StringSQL = StringSQL & " and not exists (select 1 from RFDNotificacoesClientesUsuarios u with (NOLOCK)"
                StringSQL = StringSQL & " where u.IDNotificacao = n.IDNotificacao"
                StringSQL += " and u.Microcomputador = " & aspas(Microcomputador)
                StringSQL += " and u.CPF = " & aspas(UsuarioLogin)
                StringSQL = StringSQL & " and getdate() < isnull(DataHoraProximaLeitura,'1900-01-01'))"
                '
                cmd.CommandText = StringSQL
                ' The earlier reader was closed first. This command and connection are reused, and
                ' the connection cannot serve a second reader while one is open.
                READER = cmd.ExecuteReader
                '
                If READER.Read Then
                    '
                    MyNotificacaoIDNotificacao = READER.Item("IDNotificacao").ToString.Trim
                    MyNotificacaoAcaoCliente = READER.Item("AcaoCliente").ToString.Trim
                    MyNotificacaoTexto = READER.Item("Texto").ToString.Trim
                    '
                End If
                '
                READER.Close()
                '
                'Existe notificação não lida?
                If MyNotificacaoIDNotificacao.Trim.Length <> 0 Then
                    '''
                    Dim FormNotificacao As New frmTORROREXBrowseIE
                    '
                    FormNotificacao.MySettingsConnectionStringDB2 = MySettingsConnectionStringDB2
                    '
                    FormNotificacao.NotificacaoAcaoCliente = MyNotificacaoAcaoCliente
                    '
                    FormNotificacao.NotificacaoCPF = UsuarioLogin
                    FormNotificacao.NotificacaoMicrocomputador = Microcomputador
                    ' The form gets the notification, user and machine identifiers together with
                    ' the connection string it may use.
                    FormNotificacao.IDNotificacao = MyNotificacaoIDNotificacao
                    '
                    If Mid(MyNotificacaoTexto, 1, 4).ToUpper = "http".ToUpper Then
                        FormNotificacao.URL = MyNotificacaoTexto
                    Else
                        'Conteudo HTML
                        FormNotificacao.ConteudoPaginaHTML = MyNotificacaoTexto
                    End If
                    '
                    FormNotificacao.ShowDialog()
                    '
                    If FormNotificacao.NotificacaoAcaoClienteSelecionada.ToUpper = "Atualizar Agora".ToUpper Then
                        ' The choice is compared upper-cased, so any letter case of "Atualizar
                        ' Agora" selects the download.
                        iRetorno = True
                    End If
                    '
                    '''
                End If
                '
            End If
            '
        Catch ex As Exception
            '
            MsgBox("Não Foi Possivel Verificar Se Existe uma Nova Versao Disponibilizada ou não!" & ex.Message)
            '
        Finally
            '
            If DB.State = ConnectionState.Open Then DB.Close()
            '
        End Try
        '
        Return iRetorno
        '
    End Function

End Class
