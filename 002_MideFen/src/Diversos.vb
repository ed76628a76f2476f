' Module of process-wide state: the version string, public settings, pipe-separated identifier
' lists and two login routines. The two routines share JaMostrouMsgComunicacaoHTMLLogin, so in
' each process only the first of them to run shows a dialog. The HTML routine reads and writes
' RFD.INI in the application folder to remember which message was already viewed.
Imports System.Security.Cryptography
Public Module Diversos

    ''' <summary>
    ''' The string "0" is converted to the Integer 0 on return.
    ''' </summary>
    Public Function VersaoBuildExecutavel() As Integer
        Return "0"
    End Function

    ''' <summary>
    ''' Joins the three parts with dots, giving 2.0.45; this build number is independent of the
    ''' value from VersaoBuildExecutavel.
    ''' </summary>
    Public Function VersaoExecutavel() As String
        Dim VersaoBase As String = "2"

        Dim VersaoMoinho As String = "0"

        Dim VersaoBuild As String = "45"

        Return VersaoBase & "." & VersaoMoinho & "." & VersaoBuild
    End Function

    Public mygasSenha As String = ""
    Public SignatureMyGasSenha As String = "YOUR_MYGAS_SIGNATURE"
    Public createdatabaseSenha As String = ""
    Public SignatureCreateDatabaseSenha As String = "YOUR_CREATEDATABASE_SIGNATURE"
    Public taldatoSenha As String = ""
    Public SignatureTaldaToSenha As String = "YOUR_TALDATO_SIGNATURE"
    Public Reinv_var_tpAmb As String = "1"
    Public Reinv_var_verProc As String = "1"

    Public ListaUsuariosExclusivosPRILAVO As String = "90000000001|90000000002|90000000003|90000000004|90000000005|90000000006|90000000007|90000000008|90000000009|90000000010|90000000011|90000000012|90000000013|90000000014|90000000015|90000000016|90000000017|90000000018|90000000019|90000000020|90000000021|90000000022|90000000023|90000000024|90000000025|90000000026".ToUpper
    Public ListaUsuariosPRILAVOExclusivoOperacaCadastro As String = "90000000001|90000000002"
    Public ListaUsuariosParceirosPRILAVO As String = "90000000027".ToUpper

    ''' <summary>
    ''' The parts L1 to L7 must stay above ListaUsuariosELSARIA, because module fields are
    ''' initialized in textual order. Moved below, each part would join as empty text and leave only
    ''' pipes.
    ''' </summary>
    Private ListaUsuariosELSARIA_L1 As String = "90000000028|90000000029|90000000030|90000000031|90000000032|90000000033|90000000034|90000000035|90000000036|90000000037|90000000038|90000000039|90000000040|90000000041"
    Private ListaUsuariosELSARIA_L2 As String = "90000000042|90000000043|90000000044|90000000045|90000000046|90000000047|90000000048|90000000049|90000000050|90000000051|90000000044|90000000052|90000000053"
    Private ListaUsuariosELSARIA_L3 As String = "90000000054|90000000051|90000000055|90000000056|90000000035|90000000031|90000000057|90000000058|90000000059|90000000060|90000000061|90000000062|90000000063|90000000064"
    Private ListaUsuariosELSARIA_L4 As String = "90000000065|90000000066|90000000067|90000000068|90000000069|90000000070|90000000071|90000000072|90000000057|90000000073|90000000074|90000000075|90000000059|90000000076|90000000077|90000000078|90000000079|90000000036|90000000080"
    Private ListaUsuariosELSARIA_L5 As String = "90000000081|90000000082|90000000083|90000000084|90000000085|90000000086"
    Private ListaUsuariosELSARIA_L6 As String = "90000000087|90000000088|90000000089|90000000090|90000000091|90000000092|90000000093|90000000094|90000000095|90000000096|90000000097|90000000098|90000000099|90000000100|90000000101"
    Private ListaUsuariosELSARIA_L7 As String = "90000000102|90000000103|90000000104|90000000105|90000000013|90000000014|90000000015|90000000016|90000000017|90000000106|90000000017|90000000107|90000000018|90000000019"
    Public ListaUsuariosELSARIA As String = ListaUsuariosELSARIA_L1 & "|" & ListaUsuariosELSARIA_L2 & "|" & ListaUsuariosELSARIA_L3 & "|" & ListaUsuariosELSARIA_L4 & "|" & ListaUsuariosELSARIA_L5 & "|" & ListaUsuariosELSARIA_L6 & "|" & ListaUsuariosELSARIA_L7

    Public ListaUsuariosSLT As String = "90000000108|90000000109|90000000110|90000000111|90000000112|90000000113|90000000114|90000000115|90000000116|90000000117|90000000118|90000000119|90000000120|90000000121|90000000122|90000000123|90000000124|90000000125|90000000126|90000000127|90000000128|90000000129|90000000130|90000000131|90000000132|90000000133|90000000134|90000000135|90000000136|90000000137|90000000138|90000000139|90000000140|90000000141"

    Public ListaUsuariosAVG As String = "90000000142"
    Public ListaUsuariosCALRARA As String = "90000000143|90000000144"
    Public ListaUsuariosRevisaoPropria As String = "90000000145|90000000146"
    ''' <summary>
    ''' Splitting this empty list on the pipe gives one empty entry, not zero entries.
    ''' </summary>
    Public ListaUsuariosHMPX As String = ""

    ''' <summary>
    ''' Module fields live for the whole process, so once set this flag stays True until the
    ''' application restarts.
    ''' </summary>
    Public JaMostrouMsgComunicacaoHTMLLogin As Boolean = False
    Public Sub GerenciadorMsgComunicacaoHTMLLogin()
        If JaMostrouMsgComunicacaoHTMLLogin = False Then
            Dim Funcoes As New TORROREXMonitorFuncoes
            Dim ArquivoINI As String = AppDomain.CurrentDomain.BaseDirectory & "RFD.INI"
            ' When the empty default comes back, the Contains check below fails and any pending
            ' message counts as unread.
            Dim MensagensLidas As String = Funcoes.INIRead(ArquivoINI, "RFDNOTIFICACOES", "MensagensLidas", "")

            Dim Mostra As New frmTORROREXBrowseIE
            Mostra.Titulo = "Mensagem Importante"
            Mostra.ControlBox = False
            Dim PrecisaMostrarMsg As Boolean = False
            Dim HostMsg As String = "http://www.downloads.example/download/msg"
            Dim NomeArquivoMensagem As String = ""

            ' The yyyy/MM/dd text is fixed width and zero padded, so comparing it as a string
            ' orders it like the date itself; after the cutoff no message name is set and nothing
            ' is shown.
            If Format(Now(), "yyyy/MM/dd") <= "2018/09/22" Then
                NomeArquivoMensagem = "Portaria CAT N-662018"
            End If

            If NomeArquivoMensagem.Trim.Length <> 0 Then
                ' Both sides are uppercased, so this is a case-insensitive substring test; any
                ' stored text containing the name counts as read.
                If MensagensLidas.ToUpper.Contains(NomeArquivoMensagem.ToUpper) = False Then 'MUDAR O CONTEUDO DA VARIAVEL SEMPRE QUE TIVER UMA NOVA MENSAGEM
                    PrecisaMostrarMsg = True
                End If
            End If


            If PrecisaMostrarMsg = True Then
                'Se existir alguma mensagem para leitura, a nova_mensagem deverá ser OBRIGATORIAMENTE um arquivo HTML, o qual possuira um link para "exibirlink"
                'Caso não venha em HTML, o componente IE não irá renderizar

                Mostra.URL = HostMsg & "/" & NomeArquivoMensagem & ".HTML"
                ' Blocks until the form closes; the name is saved as read only after that.
                Mostra.ShowDialog()

                'Grava Msgns Lidas
                MensagensLidas = NomeArquivoMensagem
                ' The stored value is replaced by the current name, not appended to, so only the
                ' latest message shown is remembered.
                Funcoes.INIWrite(ArquivoINI, "RFDNOTIFICACOES", "MensagensLidas", MensagensLidas)
            End If
            ' The form is created before the check, so it is disposed whether or not it was shown.
            Mostra.Dispose()
            ' Set even when nothing was shown, so a later call to GerenciadorNotificacaoLogin in
            ' this process opens no form.
            JaMostrouMsgComunicacaoHTMLLogin = True
        End If
    End Sub
    'Funçao verificar se tem notificaçao
    Public Sub GerenciadorNotificacaoLogin(ByVal MySettingsConnectionStringDB2 As String, ByVal MySettingsUsuarioLogin As String, ByVal Sistema As String)

        ' Uses the same flag as the HTML routine, so this form appears only if that routine has
        ' not run yet.
        If JaMostrouMsgComunicacaoHTMLLogin = False Then
            Dim NOTIFICACAO As New MideFen.frmRFDNotificacoes


            NOTIFICACAO.MySettingsConnectionStringDB2 = MySettingsConnectionStringDB2
            NOTIFICACAO.MySettingsUsuarioLogin = MySettingsUsuarioLogin
            NOTIFICACAO.Sistema = Sistema
            NOTIFICACAO.Origem = "LoginSistema"
            NOTIFICACAO.ShowDialog()

            ' Set after the dialog closes, which also stops GerenciadorMsgComunicacaoHTMLLogin
            ' from showing anything later.
            JaMostrouMsgComunicacaoHTMLLogin = True
        End If
    End Sub
End Module
