' Event handlers of the main menu form that open the inbox-related screens, plus the inbox
' selector and a periodic status timer. Each button or menu handler first asks MideFen.Seguranca
' whether the logged user's profile may open the screen tied to the sender, and stops on a refusal
' or an error. Most handlers then require one specific, unblocked inbox and copy settings and
' inbox state into a new child form shown modally. That inbox state (CaixaEntradaSelecionada, BAK,
' PRD, TSPED, ConnectionStringSPED and the rest) is filled by
' cmbCaixaEntrada_SelectedIndexChanged, so a selection must happen before the handlers can use it.
' TimerVerificaBaseParada repeatedly checks the centralizer's status, the version grace period and
' notifications, and can end the program.
Imports MideFen
Imports MideFen.Crypted
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports CrystalDecisions
Imports System.Xml.XPath
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.web


Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opens the received NFe listing for the selected inbox, after passing the permission,
    ''' selection and block checks in that order.
    ''' </summary>
    Private Sub btnListagemNFE_Click(sender As System.Object, _
                                e As System.EventArgs) Handles btnListagemNFE.Click
        'Listagem das Entradas de NFES 
        Dim frmListagemNFES As frmNF
        '
        Try
            '
            If Not (New MideFen.Seguranca(My.Settings.UsuarioLogin)).TelaAutorizada(My.Settings.ConnectionStringDB2, sender, My.Settings.PerfilUsuario) Then
                ' The sender is passed so TelaAutorizada can decide for the specific control that
                ' was clicked; a refusal stops here before any inbox state is read.
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM") : Exit Sub
            End If
            '
        Catch ex As Exception
            ' Any error while checking permissions is shown and treated as a refusal, so the
            ' screen never opens after a failed check.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try
        '
        If cmbCaixaEntrada.SelectedIndex = -1 Or cmbCaixaEntrada.Text = "<todas as caixas de entrada que tenho permissão>" Then
            ' The "all inboxes" option has no single Identificacao, so this screen needs one real
            ' inbox chosen in the toolbar combo.
            MsgBox("Selecione Uma Caixa de Entrada Específica na Barra de Ferramentas", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        '
        If CaixaEntradaSelecionada.Trim.Length = 0 Then
            ' CaixaEntradaSelecionada is the last hyphen-separated piece of the combo text; an
            ' empty piece still counts as no selection.
            MsgBox("Selecione Uma Caixa de Entrada", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        '
        If CaixaEntradaBloqueada = True Then
            ' A blocked inbox stops the handler silently, with no message.
            Exit Sub
        End If
        '
        frmListagemNFES = New frmNF()
        frmListagemNFES.MySettingsConnectionStringDBNotasFiscais = My.Settings.ConnectionStringDB
        frmListagemNFES.MySettingsCaixaEntradaCorrente = CaixaEntradaSelecionada
        frmListagemNFES.MySettingsNotaFiscalSQL = My.Settings.NotaFiscalSQL
        frmListagemNFES.CaixaEntrada = CaixaEntradaSelecionada
        ' Origem and Documento are fixed literals that frmNF receives alongside the inbox data.
        frmListagemNFES.Origem = "GDFE"
        frmListagemNFES.Documento = "NFE"
        frmListagemNFES.Text = "(NFe) - Listagem de NFes Recebidas"
        ' BAK and the other inbox flags are passed on as VerificaBloqueioPermissoes returned them for
        ' the current inbox, the SPED connection as DescobreConexaoSPEDCaixaEntrada found it.
        frmListagemNFES.BAK = BAK
        frmListagemNFES.PRD = PRD : frmListagemNFES.INTE = INTE : frmListagemNFES.SPK = SPK : frmListagemNFES.INV = INV : frmListagemNFES.TSPED = TSPED : frmListagemNFES.WSProducaoPRD = WSProducaoPRD
        frmListagemNFES.ConnectionStringSPED = ConnectionStringSPED : frmListagemNFES.NomeDatabaseSPED = NomeDatabaseSPED
        ' NomeCaixaEntradaSelecionada is the first hyphen-separated piece of the combo text, the
        ' part before the identifier.
        frmListagemNFES.NomeIdentificacao = NomeCaixaEntradaSelecionada
        ' The label reads "Estação: " followed by the name, so removing the prefix leaves the bare
        ' workstation name, e.g. "Estação: PC01" becomes "PC01".
        frmListagemNFES.WorkStation = lblWorkstation.Text.Replace("Estação: ", "")
        frmListagemNFES.MySettingsIDCentralizador = My.Settings.IDCentralizador : frmListagemNFES.MySettingsPathNFeXML = My.Settings.PathNFeXML : frmListagemNFES.MySettingsCertificadoSerial = My.Settings.CertificadoSerial
        '
        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor paint before the modal form starts loading.
        Application.DoEvents()
        '
        frmListagemNFES.ShowDialog()
        ' Runs only after the modal form closes, restoring the normal cursor.
        Me.Cursor = Cursors.Default
        '
    End Sub

    ''' <summary>
    ''' Opens the INTE conversion screen for one inbox, and only when the ConvSintegra setting is
    ''' exactly "S".
    ''' </summary>
    Private Sub btnConversaoSintegra_Click(sender As System.Object, _
                                           e As System.EventArgs) Handles btnConversaoSintegra.Click
        '
        Dim cx As MideFen.CaixaEntrada
        Dim frm08ConvINTE As MideFen.frm08ConvINTE
        '
        '  --- Capturando Erro de Acesso
        Try
            '
            If Not (New MideFen.Seguranca(My.Settings.UsuarioLogin)).TelaAutorizada(My.Settings.ConnectionStringDB2, sender, My.Settings.PerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM") : Exit Sub
            End If
            '
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try
        '
        If cmbCaixaEntrada.SelectedIndex = -1 Or cmbCaixaEntrada.Text = "<todas as caixas de entrada que tenho permissão>" Then
            MsgBox("Selecione Uma Caixa de Entrada Específica na Barra de Ferramentas", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        '
        If CaixaEntradaSelecionada.Trim.Length = 0 Then
            MsgBox("Selecione Uma Caixa de Entrada", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        '
        If CaixaEntradaBloqueada = True Then Exit Sub
        '
        If My.Settings.ConvSintegra <> "S" Then
            ' Any ConvSintegra value other than "S", including an empty one, makes the feature
            ' unavailable.
            MsgBox("Funcionalidade Não Disponível para Caixas de Entrada que Operam o programa RFDSPED.", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        '
        cx = New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        cx.Identificacao = CaixaEntradaSelecionada
        If Not cx.SelectRegistro Then Exit Sub
        '
        frm08ConvINTE = New MideFen.frm08ConvINTE()
        '
        frm08ConvINTE.Text &= "   (" & cmbCaixaEntrada.Text.Trim & ")"
        ' The window title gains the full combo text in parentheses, while Identificacao carries
        ' only the identifier part.
        frm08ConvINTE.Identificacao = CaixaEntradaSelecionada
        frm08ConvINTE.MySettingsConnectionStringDB2 = My.Settings.ConnectionStringDB2
        frm08ConvINTE.MySettingsConnectionStringDB = My.Settings.ConnectionStringDB
        frm08ConvINTE.MySettingsUsuarioLogin = My.Settings.UsuarioLogin
        ' OptanteSimplesNacional comes from the record just loaded, not from the menu's cached
        ' inbox flags.
        frm08ConvINTE.OptanteSimplesNacional = cx.OptanteSimplesNacional
        frm08ConvINTE.TSPED = TSPED
        '
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        '
        frm08ConvINTE.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the ECF file audit screen; unlike the other handlers it also accepts the "all inboxes"
    ''' option.
    ''' </summary>
    Private Sub mnuAudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAudit.Click
        '
        Dim Id As String
        Dim frm As frmAudit
        '
        '  --- Capturando Erro de Acesso
        Try
            '
            If Not (New MideFen.Seguranca(My.Settings.UsuarioLogin)).TelaAutorizada(My.Settings.ConnectionStringDB2, sender, My.Settings.PerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM") : Exit Sub
            End If
            '
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try
        '
        If CaixaEntradaBloqueada = True Then
            ' The block flag is tested before the selection check, so a blocked inbox returns
            ' silently even when the combo is empty.
            Exit Sub
        End If
        '
        If cmbCaixaEntrada.SelectedIndex = -1 Then
            MsgBox("Selecione Uma Opção na Caixa de Entrada na Barra de Ferramentas", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        '
        Id = ""
        '
        If CaixaEntradaBloqueada = True Then
            Exit Sub
        End If
        '
        frm = New frmAudit
        '
        If cmbCaixaEntrada.Text <> "<todas as caixas de entrada que tenho permissão>" Then
            ' With a specific inbox, the audit receives its identifier.
            Id = CaixaEntradaSelecionada
        Else
            ' With the "all inboxes" option, the literal option text itself is sent as
            ' Identificacao, so frmAudit gets that text rather than an identifier.
            Id = cmbCaixaEntrada.Text
        End If
        '
        frm.Text = "RFDMonitor.NET Central - Auditoria dos Arquivos das ECFs - (" & cmbCaixaEntrada.Text.Trim & ")"
        ' The workstation's name without the label's "Estação: " prefix, uppercased.
        frm.WorkStation = lblWorkstation.Text.Replace("Estação: ", "").Trim.ToUpper
        frm.Identificacao = Id
        frm.TSPED = TSPED
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens ECF file validation for one inbox with empty file lists, so frmValida starts without
    ''' any preselected files.
    ''' </summary>
    Private Sub mnuValidarECF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuValidarECF.Click
        Dim frm As frmValida
        '
        '  --- Capturando Erro de Acesso
        Try
            '
            If Not (New MideFen.Seguranca(My.Settings.UsuarioLogin)).TelaAutorizada(My.Settings.ConnectionStringDB2, sender, My.Settings.PerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM") : Exit Sub
            End If
            '
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try
        '
        If cmbCaixaEntrada.SelectedIndex = -1 Or cmbCaixaEntrada.Text = "<todas as caixas de entrada que tenho permissão>" Then
            MsgBox("Selecione Uma Caixa de Entrada Específica na Barra de Ferramentas", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        '
        If CaixaEntradaSelecionada.Trim.Length = 0 Then
            MsgBox("Selecione Uma Caixa de Entrada", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        '
        If CaixaEntradaBloqueada = True Then
            Exit Sub
        End If
        '
        frm = New frmValida
        frm.Text = "(VALID) - Validação de Arquivos da ECF   (" & cmbCaixaEntrada.Text.Trim & ")"
        ' Both lists start as empty strings rather than Nothing.
        frm.ListaArquivos = ""
        frm.ListaArquivosPKAuditoria = ""
        frm.Identificacao = CaixaEntradaSelecionada
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens the NFe extract listing; it requires a specific unblocked inbox, though the form
    ''' receives only the economic group combo and the centralizer label.
    ''' </summary>
    Private Sub btnListagemExtrato_Click(sender As System.Object,
                                         e As System.EventArgs) Handles btnListagemExtrato.Click
        '
        Dim frmListagemExtrato As frmRFDListExtratoNFE
        '
        '  --- Capturando Erro de Acesso
        Try
            '
            If Not (New MideFen.Seguranca(My.Settings.UsuarioLogin)).TelaAutorizada(My.Settings.ConnectionStringDB2, sender, My.Settings.PerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM") : Exit Sub
            End If
            '
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try
        '
        If cmbCaixaEntrada.SelectedIndex = -1 Or cmbCaixaEntrada.Text = "<todas as caixas de entrada que tenho permissão>" Then
            MsgBox("Selecione Uma Caixa de Entrada Específica na Barra de Ferramentas", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        '
        If CaixaEntradaSelecionada.Trim.Length = 0 Then
            MsgBox("Selecione Uma Caixa de Entrada", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        '
        If CaixaEntradaBloqueada = True Then
            Exit Sub
        End If
        '
        frmListagemExtrato = New frmRFDListExtratoNFE()
        frmListagemExtrato.Text = "(NFE) - Listagem Extrato das Notas Existentes no Database"
        ' The combo control itself is handed over, so the child form reads whatever the menu's
        ' economic group combo holds.
        frmListagemExtrato.ComboGrupoEconomico = cmbGrupoEconomico
        frmListagemExtrato.Centralizador = lblCentralizador.Text
        '
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        '
        frmListagemExtrato.ShowDialog()
        Me.Cursor = Cursors.Default
        '
    End Sub
    ''' <summary>
    ''' Serves both the certificate management button and the certificate alert shortcut, and it
    ''' needs no inbox selection.
    ''' </summary>
    Private Sub btnCertificadosGestao_Click(sender As System.Object, _
                                            e As System.EventArgs) Handles btnCertificadosGestao.Click, btnAtalhoAlertaCertificados.Click
        Dim frm As frmCertDigital
        '
        '  --- Capturando Erro de Acesso
        Try
            '
            If Not (New MideFen.Seguranca(My.Settings.UsuarioLogin)).TelaAutorizada(My.Settings.ConnectionStringDB2, sender, My.Settings.PerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM") : Exit Sub
            End If
            '
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try
        '
        frm = New frmCertDigital()
        frm.DiversosConnectionStringDB2 = My.Settings.ConnectionStringDB2
        frm.DiversosIDCentralizador = My.Settings.IDCentralizador
        frm.DiversosUsuarioLogin = My.Settings.UsuarioLogin
        frm.WorkStation = lblWorkstation.Text.Replace("Estação: ", "")
        frm.NomeCaixaEntrada = cmbCaixaEntrada.Text.Trim
        frm.GrupoEcomico = cmbGrupoEconomico.Text.Trim
        ' Takes the text after the last hyphen; "LOJA-0001" gives "0001", while text with no
        ' hyphen, such as the "all inboxes" option or an empty combo, is passed whole.
        frm.CaixaEntrada = cmbCaixaEntrada.Text.Split("-")(cmbCaixaEntrada.Text.Split("-").Length - 1)
        '
        If sender.name = "btnAtalhoAlertaCertificados" Then
            frm.Origem = "AtalhoAlerta"
        Else
            frm.Origem = ""
        End If
        '
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Splits the combo text into name and identifier, asks for the inbox's blocks and flags, shows
    ''' the certificate alert, finds the SPED connection and sets which SPED and service menus are
    ''' visible.
    ''' </summary>
    Private Sub cmbCaixaEntrada_SelectedIndexChanged(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) Handles cmbCaixaEntrada.SelectedIndexChanged
        ' Existing inbox parameters are cleared before anything else, including when the combo
        ' text is empty.
        LimpaParametrosCaixaEntrada()
        '
        If cmbCaixaEntrada.Text.Trim.Length = 0 Then
            Exit Sub
        End If
        '
        Dim vetCaixaEntrada As String() = cmbCaixaEntrada.Text.Trim.Split("-")
        Dim tmpRetorno As String
        Dim SoSPED As Boolean
        Dim Acesso As Boolean
        Dim offset As Integer
        '
        If cmbCaixaEntrada.Text.Trim = "<todas as caixas de entrada que tenho permissão>" Then
            Me.Cursor = Cursors.Default
            ' The "all inboxes" option only clears the block flag; no flags or SPED connection are
            ' looked up for it.
            CaixaEntradaBloqueada = False
        Else
            '
            CaixaEntradaSelecionada = vetCaixaEntrada(vetCaixaEntrada.Length - 1) : NomeCaixaEntradaSelecionada = vetCaixaEntrada(0)
            '
            tmpRetorno = "RETORNAR"
            '
            If Funcoes.VerificaBloqueioPermissoes(My.Settings.ConnectionStringDB2, _
                                                  My.Settings.IDCentralizador, _
                                                  CaixaEntradaSelecionada, _
                                                  True, _
                                                  BAK, _
                                                  PRD, _
                                                  INTE, _
                                                  GCD, _
                                                  SPK, _
                                                  OrigemCliente, _
                                                  TSPED, _
                                                  WSProducaoPRD, _
                                                  INTENativ, _
                                                  NFCSAT, _
                                                  INV, _
                                                  TipoClienteGestaoEmalote, _
                                                  DataInicioEnvioXML, _
                                                  DataInicioEnvioECF, _
                                                  DataInicioEnvioNFCSAT, _
                                                  My.Settings.EstaServidorHistorico, _
                                                  tmpRetorno) Then
                '
                Acesso = True
                '
                If Not Acesso Then
                    ' Acesso is set to True just above, so only the other branch runs; both
                    ' branches leave the inbox unblocked.
                    MsgBox("Existem Habilitações Conflitantes Para Operação SPED", MsgBoxStyle.Critical, "MENSAGEM")
                    CaixaEntradaBloqueada = False
                Else
                    CaixaEntradaBloqueada = False
                End If
                '
            Else
                ' When VerificaBloqueioPermissoes returns False, only the warning label is shown
                ' here and CaixaEntradaBloqueada is not changed in this handler.
                lblMensagemCaixaBloqueada.Visible = True
            End If
            '
            If tmpRetorno.Trim.Length <> 0 And tmpRetorno.Trim <> "RETORNAR" Then
                '
                If Val(tmpRetorno) < 0 Then
                    ' tmpRetorno holds a signed day count; "-3" is shown as 3 days since a
                    ' certificate expired, with the sign removed.
                    lblAlertaCertificados.Text = "ATENÇÃO: Há " & tmpRetorno.Trim.Replace("-", "") & " Dias que voce possui Certificado Digital Vencido, e que não mais podem ser utilizado pelo Sistema."
                ElseIf Val(tmpRetorno) = 0 Then
                    ' Val returns 0 for text that does not start with a number, so such text also
                    ' gives the "expires today" message.
                    lblAlertaCertificados.Text = "ATENÇÃO: Voce  possui Certificado Digital que vence no dia de HOJE"
                ElseIf Val(tmpRetorno) > 0 Then
                    ' A positive count such as "12" is shown as days left until expiry.
                    lblAlertaCertificados.Text = "ATENÇÃO: Em " & tmpRetorno.Trim & " Dia(s), seu Certificado Digital estará vencido ficando indisponível para uso."
                End If
                '
                offset = 20
                '
                pnlAlertaCertificados.Left = (Me.Width - (lblAlertaCertificados.Width + offset))
                ' The panel's right edge sits 20 pixels inside the form's width; with Width 1200
                ' and a 600-pixel label, Left becomes 580.
                pnlAlertaCertificados.Top = 50
                pnlAlertaCertificados.Visible = True
            End If
            '
            SoSPED = False
            '
            If TSPED = "N" And PRD = "N" Then
                ' SoSPED is True only when both TSPED and PRD are "N"; any other pair leaves it
                ' False.
                SoSPED = True
            End If
            '
            ConnectionStringSPED = Funcoes.DescobreConexaoSPEDCaixaEntrada(My.Settings.ConnectionStringDB2, _
                                               My.Settings.UsuarioLogin, _
                                               IPServidorSPED, _
                                               NomeDatabaseSPED, _
                                               CaixaEntradaSelecionada, _
                                               My.Settings.IDCentralizador, _
                                               SoSPED, _
                                               My.Settings.IPServerHist, _
                                               My.Settings.ExercicioEscolhido)
            '
            Funcoes.TelnevexAjustaEnderecosRede(btnMonitorShadow, _
                                                sepMonitorShadow, _
                                                My.Settings.IDCentralizador, _
                                                My.Settings.PerfilUsuario, _
                                                LogadoAmbienteHomologacao, _
                                                ServidorLocalRemoto, _
                                                ConnectionStringSPED)
            '
            If Funcoes.UsuarioInternoAutorizado(My.Settings.UsuarioLogin, My.Settings.AdminUser) _
               Or My.Settings.PerfilUsuario = "5" Then
                ' This handler only ever shows the button; nothing here hides it again when the
                ' next inbox's user or profile would not qualify.
                btnConfrontarPlanilha.Visible = True
            End If
            '
        End If
        '
        If TSPED = "S" Then
            ' When TSPED is "S" the participant menu is shown; the service controls set in this
            ' branch are reset just below.
            sepParticipante.Visible = True
            mnuParticipante.Visible = True
            btnNFServicos.Visible = False
            mnuNFServico.Visible = False
            sepNFServicos.Visible = False
        Else
            ' Any TSPED other than "S", including empty, hides the participant menu.
            sepParticipante.Visible = False
            mnuParticipante.Visible = False
        End If
        '
        btnNFServicos.Visible = False
        ' All service controls start hidden, so the "all inboxes" option ends with none of them
        ' visible.
        mnuNFServico.Visible = False
        sepNFServicos.Visible = False
        '
        If cmbCaixaEntrada.Text.Trim <> "<todas as caixas de entrada que tenho permissão>" Then
            ' Specific inbox without TSPED "S": the toolbar button is shown; with "S", the menu
            ' item is shown instead.
            If TSPED <> "S" Then
                btnNFServicos.Visible = True
                sepNFServicos.Visible = True
            ElseIf TSPED = "S" Then
                'Aqui pode até ser um cliente cujo operador em NFE escolhe a 7
                'e por isso habilita-se nfservico
                mnuNFServico.Visible = True
                sepNFServicos.Visible = True
            End If
        End If
        '
        If CaixaEntradaSelecionada.ToString.Trim.Length > 0 Then
            ' Inboxes whose identifier starts with this prefix get the participant menu and the
            ' service button regardless of TSPED, and the service menu item is hidden.
            If CaixaEntradaSelecionada.StartsWith("604090750") Then
                sepParticipante.Visible = True
                mnuParticipante.Visible = True
                btnNFServicos.Visible = True
                mnuNFServico.Visible = False
                sepNFServicos.Visible = True
            End If
        End If
        '
        Me.Cursor = Cursors.Default
        '
    End Sub
    ''' <summary>
    ''' Periodic check: it ends the program when the centralizer is in maintenance or the version
    ''' grace period has run out, and updates the notifications button.
    ''' </summary>
    Private Sub TimerVerificaBaseParada_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVerificaBaseParada.Tick
        '
        TimerVerificaBaseParada.Enabled = False
        ' The timer is stopped while the tick runs, since the database query and modal messages
        ' can outlast the interval; it restarts only at the end.
        TimerVerificaBaseParada.Stop()
        '
        Dim CommandVerifica As OleDbCommand
        Dim ConnectionVerifica As OleDbConnection
        Dim bancoOK As Boolean
        Dim sqlVerifica As String
        Dim StatusCentralizador As String
        Dim tmpRead As OleDbDataReader
        Dim ex As Exception
        Dim msg As String
        Dim msgVers As String
        Dim myds As DataSet
        '
        '
        If lblWorkstation.Text.IndexOf("NOTEDEV01") > 0 Or _
           lblWorkstation.Text.IndexOf("WIN7-32") > 0 Or _
           lblWorkstation.Text.IndexOf("DEVPC105") > 0 Or _
           lblWorkstation.Text.IndexOf("-VM") > 0 Then
            ' Listed workstation names skip every check; returning here leaves the timer stopped,
            ' so it does not tick again. IndexOf must be above 0, which fits names that come after
            ' the label prefix.
            Exit Sub
        End If
        '
        bancoOK = False
        '
        ConnectionVerifica = New OleDbConnection
        CommandVerifica = New OleDbCommand
        '
        sqlVerifica = ""
        Try
            '
            ConnectionVerifica.ConnectionString = My.Settings.ConnectionStringDB2
            CommandVerifica.Connection = ConnectionVerifica
            '
            If ConnectionVerifica.State = ConnectionState.Closed Then ConnectionVerifica.Open()
            '
            sqlVerifica = "select StatusCentralizador = c.status"
            sqlVerifica += " from RFDCentralizador c (nolock)"
            sqlVerifica += " where c.Identificacao = ?"
            ' A null TipoRegistro is treated as 'C', so rows without a type still match.
            sqlVerifica += " AND isnull(c.TipoRegistro,'C') = 'C'"
            '
            CommandVerifica.Connection = ConnectionVerifica
            CommandVerifica.CommandText = sqlVerifica
            ' OleDb binds parameters by position to the "?" marker, so the parameter name is
            ' ignored and only the order matters.
            CommandVerifica.Parameters.AddWithValue("@Identificacao", My.Settings.IDCentralizador)
            '
            tmpRead = CommandVerifica.ExecuteReader()
            '
            If tmpRead.Read Then
                ' With no matching row, or any other status, bancoOK stays False and the program
                ' keeps running.
                If tmpRead.Item("StatusCentralizador") = "M" Then
                    bancoOK = True
                End If
            End If
            '
            tmpRead.Close()
            '
            UltimaConsultaSeCentralizadorManutencao = Now()
            '
        Catch ex
        Finally
            ' Any query error is swallowed by the empty Catch: bancoOK stays False and
            ' UltimaConsultaSeCentralizadorManutencao keeps its previous value.
            If ConnectionVerifica.State = ConnectionState.Open Then ConnectionVerifica.Close()
        End Try
        '
        System.Windows.Forms.Application.DoEvents()
        '
        If bancoOK Then
            ' End stops the whole program right after the user closes the message.
            MsgBox("Desculpe! A Base de Dados do Centralizador se encontra neste momento em Manutenção/Upgrade." & vbCrLf & vbCrLf & "Tente conexão mais tarde ou entre em contato com o Departamento de Suporte para previsão de conclusão dos trabalhos de Manutenção/Upgrade!", MsgBoxStyle.Exclamation, "MENSAGEM")
            End
        End If
        '
        msgVers = ""
        '
        If Me.DataOriginalDetectadoVersaoSistema.Trim.Length = 0 Then
            '
        End If
        '

        If msgVers.Trim.Length <> 0 Or Me.DataOriginalDetectadoVersaoSistema.Trim.Length <> 0 Then

            ' This block runs once a detection timestamp exists; the grace period is counted from
            ' that timestamp.
            msg = ""

            If Me.DataOriginalDetectadoVersaoSistema.Trim.Length = 0 Then
                '
                msg = "ATENÇÃO"
                msg &= vbCrLf & vbCrLf & "Sua Versão Instalada é " & Diversos.VersaoExecutavel() & " e voce deverá efetuar agora a atualização para a Versão " & msgVers
                msg &= vbCrLf & vbCrLf & "Saia e entre novamente no Sistema para a Alteração."
                msg &= vbCrLf & vbCrLf & "Se quiser continuar para concluir as atividades em andamento, o sistema prosseguirá ainda por 5 minutos, e então o mesmo será encerrado compulsoriamente para Atualização!"
                MsgBox(msg, MsgBoxStyle.Exclamation, "MENSAGEM")
                ' Saving the moment in this fixed format lets CDate read it back on later ticks,
                ' and a non-empty value keeps the first message from repeating.
                Me.DataOriginalDetectadoVersaoSistema = Format(Now(), "yyyy/MM/dd HH:mm:ss")
                '
            End If

            ' DateDiff counts minute boundaries crossed: stamped at 10:00:59 and checked at
            ' 10:05:00, it gives 5 and the program ends.
            If DateDiff(DateInterval.Minute, CDate(DataOriginalDetectadoVersaoSistema), Now()) >= 5 Then

                msg = "O Tempo de 5 Minutos para ser efetuada a atualização do Sistema foi atingido!"
                msg &= vbCrLf
                msg &= vbCrLf & "O programa será encerrado agora."
                msg &= vbCrLf
                msg &= vbCrLf & "Entre Novamente no Sistema para efetuar a atualização!"
                MsgBox(msg, MsgBoxStyle.Exclamation, "MENSAGEM")
                End

            End If

        End If
        '
        If Me.DataOriginalDetectadoVersaoSistema.Trim.Length = 0 Then
            ' Only checked while no grace period is running; when the current build needs a
            ' download the program ends at once, with no message here.
            If Funcoes.VersaoBuildAtualPrecisaDownload(My.Settings.ConnectionStringDB2, My.Settings.UsuarioLogin.Trim) Then
                End
            End If
        End If
        '
        If btnNotificacoes.Visible Then
            '
            myds = New DataSet
            ' The helper fills the dataset, and the "Ineditas" table holds the unseen
            ' notifications the button reacts to.
            Funcoes.RecuperaNotificacoesAtivas(myds, My.Settings.ConnectionStringDB2, "G", My.Settings.UsuarioLogin.Trim)
            '
            If myds.Tables("Ineditas").Rows.Count <> 0 Then
                ' Unseen notifications turn the button red and start the blink timer; none
                ' restores its color and stops blinking.
                btnNotificacoes.BackColor = Color.Red
                tmrPiscarBotao.Start()
            Else
                btnNotificacoes.BackColor = Color.WhiteSmoke
                tmrPiscarBotao.Stop()
            End If
            '
        End If
        '
        System.Windows.Forms.Application.DoEvents()
        '
        TimerVerificaBaseParada.Enabled = True
        ' Reached only if no earlier path returned or ended the program; this is what schedules
        ' the next check.
        TimerVerificaBaseParada.Start()
        '
    End Sub


End Class
