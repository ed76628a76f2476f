' Main menu form that ties the user's selections to the inbox-specific screens and to a manual
' upload of fiscal XML files. At load it copies the user's permission flags from the centralizer
' base into My.Settings and fills the group combo; choosing a group refills the inbox combo, and
' the per-inbox fields hold the chosen inbox's key and parameters, which
' LimpaParametrosCaixaEntrada wipes and marks blocked. Every document button passes a gate (screen
' permission, one specific inbox, not blocked) before opening a modal MideFen screen fed from
' these fields and My.Settings. The ad-hoc upload reads the XML for its model, checks model, SEFAZ
' environment, status and ownership, then looks the document up in the centralizer base. It hands
' the file to ProcessarXML only after that lookup allows it and the user confirms, then offers the
' operation log.
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

#Region "Variáveis do Formulário"
    ''' <summary>
    ''' Used here only for MyRight in the ad-hoc upload's extension check.
    ''' </summary>
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
    Friend m_ChildFormNumber As Integer
    ' Inbox chosen in cmbCaixaEntrada and what VerificaBloqueioPermissoes returned for it.
    Private CaixaEntradaSelecionada As String = ""
    Private NomeCaixaEntradaSelecionada As String = ""
    ''' <summary>
    ''' A Boolean field starts as False until something sets it. CaixaEntradaLiberada and the ad-hoc
    ''' upload both refuse while it is True, and neither shows a message of its own for that case.
    ''' </summary>
    Private CaixaEntradaBloqueada As Boolean
    ''' <summary>
    ''' Per-inbox parameters, all reset to "" by LimpaParametrosCaixaEntrada. Of these, only TSPED
    ''' and GCD are handed on, to the service invoice screen.
    ''' </summary>
    Private BAK, PRD, INTE, GCD, SPK, OrigemCliente, TSPED, WSProducaoPRD, INTENativ, NFCSAT, INV, TipoClienteGestaoEmalote As String
    Private DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT As String
    ''' <summary>
    ''' ConnectionStringSPED goes unchanged to both the service invoice screen and the participant
    ''' screen.
    ''' </summary>
    Private ConnectionStringSPED, IPServidorSPED, NomeDatabaseSPED As String
    ''' <summary>
    ''' Only the exact value "S" lets the ad-hoc upload accept an XML whose SEFAZ environment is not
    ''' "1" (production).
    ''' </summary>
    Private LogadoAmbienteHomologacao As String = ""
    Private ServidorLocalRemoto As String = ""
    Private UltimaConsultaSeCentralizadorManutencao As Date
    Private DataOriginalDetectadoVersaoSistema As String = ""

    ''' <summary>
    ''' Clears what the previous inbox left behind. The inbox stays blocked until
    ''' VerificaBloqueioPermissoes clears it for the new choice.
    ''' </summary>
    Private Sub LimpaParametrosCaixaEntrada()
        CaixaEntradaSelecionada = "" : NomeCaixaEntradaSelecionada = ""
        ' Setting blocked to True makes every gated screen refuse the inbox while the parameters
        ' above are empty.
        CaixaEntradaBloqueada = True
        BAK = "" : PRD = "" : INTE = "" : GCD = "" : SPK = "" : OrigemCliente = "" : TSPED = "" : WSProducaoPRD = ""
        INTENativ = "" : NFCSAT = "" : INV = "" : TipoClienteGestaoEmalote = ""
        DataInicioEnvioXML = "" : DataInicioEnvioECF = "" : DataInicioEnvioNFCSAT = ""
        ConnectionStringSPED = "" : IPServidorSPED = "" : NomeDatabaseSPED = ""
        ' Both alerts belong to the previous inbox, so they are hidden here rather than left
        ' showing over the new choice.
        lblMensagemCaixaBloqueada.Visible = False
        pnlAlertaCertificados.Visible = False
    End Sub
#End Region

#Region "Formulário"
    ''' <summary>
    ''' At start: the status bar's workstation ("Estação: " + this computer's name, as its readers
    ''' strip it) and centralizer name; the user's permissions from the centralizer base's user
    ''' record (the config's values stand when it can't be read); then the group list, the way
    ''' the inbox screen refreshes it when it closes.
    ''' </summary>
    Private Sub frmMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblWorkstation.Text = "Estação: " & My.Computer.Name
        lblCentralizador.Text = My.Settings.NomeCentralizador
        Try
            Dim Seguranca As New MideFen.Seguranca(My.Settings.UsuarioLogin)
            If Seguranca.TrazerPermissoesUsuarioNaBaseCentralizador(My.Settings.ConnectionStringDB, My.Settings.UsuarioLogin, "") Then
                ' Each flag read from the user record overwrites the matching setting. The ad-hoc
                ' upload later reads SubirXMLAdHoc from here to decide whether a note already on
                ' record may be sent again.
                My.Settings.ConvSintegra = Seguranca.ConvSintegra
                My.Settings.SubirXMLAdHoc = Seguranca.SubirXMLAdHoc
                My.Settings.ManifestacaoCiencia = Seguranca.ManifestacaoCiencia
                My.Settings.ManifestacaoConfirmacao = Seguranca.ManifestacaoConfirmacao
                My.Settings.ManifestacaoDestinatario = Seguranca.ManifestacaoDestinatario
                My.Settings.RespeitaDataLimite = Seguranca.RespeitaDataLimite
                My.Settings.TicketCompetenciaFechada = Seguranca.TicketCompetenciaFechada
                My.Settings.PermNotaServico = Seguranca.PermNotaServico
                My.Settings.DigitarProdutoRelacionado = Seguranca.DigitarProdutoRelacionado
                My.Settings.PermCadastroProdutos = Seguranca.PermCadastroProdutos
                My.Settings.PermSincronizacaoCad = Seguranca.PermSincronizacaoCad
                My.Settings.ValidaNCM = Seguranca.ValidaNCM
                My.Settings.BloqueioAplicacao = Seguranca.BloqueioAplicacao
                My.Settings.CfopBloqueio = Seguranca.CfopBloqueio
            End If
        Catch ex As Exception
            ' A failure reading permissions is only reported; the load goes on and the group list
            ' is still filled.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
        Try
            Dim CaixaEntrada As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
            ' Val returns 0 for empty or non-numeric text, so a blank AdminUser takes the first
            ' loader. For example, "1" gives 1 and takes PopulaComboGrupoEconomicos2. Both loaders
            ' also receive the raw AdminUser value.
            If Val(My.Settings.AdminUser) = 0 Then
                CaixaEntrada.PopulaComboGrupoEconomicos(cmbGrupoEconomico, My.Settings.UsuarioLogin, False, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas)
            Else
                CaixaEntrada.PopulaComboGrupoEconomicos2(cmbGrupoEconomico, My.Settings.UsuarioLogin, False, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas)
            End If
            ' Selecting index 0 changes the index from -1, which fires
            ' cmbGrupoEconomico_SelectedIndexChanged and fills the inbox list. If no group was
            ' loaded, index 0 is out of range, the combo throws, and the Catch below shows the
            ' message.
            cmbGrupoEconomico.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    ''' <summary>
    ''' Lists the inboxes of the chosen group; none stays selected until the user picks one.
    ''' </summary>
    Private Sub cmbGrupoEconomico_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGrupoEconomico.SelectedIndexChanged
        Try
            Dim CaixaEntrada As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
            If Val(My.Settings.AdminUser) = 0 Then
                ' The group is passed by its displayed text, together with whether this is the
                ' history server, so the inbox list depends on both.
                CaixaEntrada.PopulaComboCaixaEntrada(cmbCaixaEntrada, cmbGrupoEconomico.Text, My.Settings.UsuarioLogin, False, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas, My.Settings.EstaServidorHistorico)
            Else
                CaixaEntrada.PopulaComboCaixaEntrada2(cmbCaixaEntrada, cmbGrupoEconomico.Text, My.Settings.UsuarioLogin, False, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas, My.Settings.EstaServidorHistorico)
            End If
            ' Clearing the index and the text matters because the gates test SelectedIndex = -1. A
            ' leftover entry from the previous group cannot pass for a choice.
            cmbCaixaEntrada.SelectedIndex = -1
            cmbCaixaEntrada.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub
#End Region

#Region "Botões Menu Documentos"
    ''' <summary>
    ''' Service invoices of the chosen inbox. The connections are handed on as the program's other
    ''' callers hand them to MideFen (register base ConnectionStringDB2, centralizer ConnectionStringDB).
    ''' </summary>
    Private Sub btnNFServicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNFServicos.Click, mnuNFServico.Click
        ' The clicked control (button or menu item) is what TelaAutorizada checks, so each of the
        ' two entry points needs its own permission.
        If Not CaixaEntradaLiberada(sender) Then Exit Sub
        ' The prefeitura login, its responsible person, the municipal registration and city, the
        ' generic service codes (provided and contracted) and the REINF default income nature are
        ' kept on the inbox record, read as the Sintegra conversion reads it.
        Dim cx As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        cx.Identificacao = CaixaEntradaSelecionada
        ' SelectRegistro loads the inbox record keyed by Identificacao. When it returns False the
        ' screen is silently not opened.
        If Not cx.SelectRegistro Then Exit Sub
        Dim frm As New MideFen.frmNFServico
        frm.MySettingsPermNotaServico = My.Settings.PermNotaServico
        frm.CodigoUsuario = cx.CodigoUsuario
        frm.CodigoContribuinte = cx.CodigoContribuinte
        frm.CpfResponsavel = cx.CpfResponsavel
        frm.NomeResponsavel = cx.NomeResponsavel
        frm.EMailResponsavel = cx.EMailResponsavel
        frm.NatRendPadraoR4080 = cx.NatRendPadraoR4080
        frm.InscricaoMunicipal = cx.InscricaoMunicipal
        frm.CodigoCidadeCaixaEntrada = cx.CodigoCidadeCaixaEntrada
        ' The "provided" code comes from CodigoGenericoNFServico, the "contracted" one from
        ' CodigoGenericoNFServicoContratado.
        frm.CodigoGenericoNFServicoPrestado = cx.CodigoGenericoNFServico
        frm.CodigoGenericoNFServicoContratado = cx.CodigoGenericoNFServicoContratado
        frm.CaixaEntrada = CaixaEntradaSelecionada
        frm.NomeCaixaEntrada = NomeCaixaEntradaSelecionada
        ' The screen's MYGASGER connection receives ConnectionStringDB2 and its CENTRALIZADOR
        ' connection receives ConnectionStringDB.
        frm.MySettingsConnectionStringMYGASGER = My.Settings.ConnectionStringDB2
        frm.MySettingsConnectionStringCENTRALIZADOR = My.Settings.ConnectionStringDB
        frm.ConnectionStringSPED = ConnectionStringSPED
        frm.TSPED = TSPED
        frm.GCD = GCD
        frm.MySettingsEstaServidorHistorico = My.Settings.EstaServidorHistorico
        frm.MySettingsExercicioEscolhido = My.Settings.ExercicioEscolhido
        frm.MySettingsIDCentralizador = My.Settings.IDCentralizador
        frm.MySettingsUsuarioLogin = My.Settings.UsuarioLogin
        frm.MySettingsPathNFeXML = My.Settings.PathNFeXML
        ' The title shows the inbox combo's display text, while the participant screen's title
        ' shows the inbox key instead.
        frm.Text &= "   (" & cmbCaixaEntrada.Text.Trim & ")"
        ' ShowDialog is modal, so the menu waits until the screen is closed.
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Participant register of the chosen inbox, handed what frmNFServico hands it.
    ''' </summary>
    Private Sub mnuParticipante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParticipante.Click
        If Not CaixaEntradaLiberada(sender) Then Exit Sub
        Dim frm As New MideFen.frmTORROREXParticipante
        frm.MySettingsConnectionStringMYGASGER = My.Settings.ConnectionStringDB2
        frm.MySettingsConnectionStringCENTRALIZADOR = My.Settings.ConnectionStringDB
        frm.MySettingsIDCentralizador = My.Settings.IDCentralizador
        frm.MySettingsUsuarioLogin = My.Settings.UsuarioLogin
        frm.EstaServidorHistorico = My.Settings.EstaServidorHistorico
        frm.MySettingsPathNFeXML = My.Settings.PathNFeXML
        ' The title is built from the inbox key CaixaEntradaSelecionada, not from the combo text.
        frm.Text = "Cadastro de Participantes -    (" & CaixaEntradaSelecionada & ")"
        frm.CaixaEntrada = CaixaEntradaSelecionada
        frm.ConnectionStringSPED = ConnectionStringSPED
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The user's notifications (system "G", as the base check reads them for this button), in the
    ''' list that stays open (an Origem other than the login's). Opening it stops the blinking, as
    ''' the product screen's notification button does.
    ''' </summary>
    Private Sub btnNotificacoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotificacoes.Click
        ' The timer is stopped before the colour is reset. Otherwise the next tick could flip the
        ' button back to red.
        tmrPiscarBotao.Stop()
        btnNotificacoes.BackColor = Color.WhiteSmoke
        Try
            Dim frm As New MideFen.frmRFDNotificacoes
            frm.MySettingsConnectionStringDB2 = My.Settings.ConnectionStringDB2
            ' The login is trimmed here, unlike the other calls in this form, which pass it as
            ' stored.
            frm.MySettingsUsuarioLogin = My.Settings.UsuarioLogin.Trim
            frm.Sistema = "G"
            frm.Origem = "Menu"
            frm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    ''' <summary>
    ''' Alternates the notifications button between red and WhiteSmoke on each tick. Any colour
    ''' other than red becomes red, so a button at WhiteSmoke turns red on the first tick. The
    ''' blinking lasts until btnNotificacoes_Click stops the timer.
    ''' </summary>
    Private Sub tmrPiscarBotao_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPiscarBotao.Tick
        If btnNotificacoes.BackColor = Color.Red Then
            btnNotificacoes.BackColor = Color.WhiteSmoke
        Else
            btnNotificacoes.BackColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' The checks before a screen of one inbox opens, as the NF-e listing makes them: permission,
    ''' one specific inbox chosen, inbox not blocked.
    ''' </summary>
    Private Function CaixaEntradaLiberada(ByVal sender As Object) As Boolean
        Try
            ' Permission is checked against the sender control and the user profile. An exception
            ' during the check is reported and counts as a refusal.
            If Not (New MideFen.Seguranca(My.Settings.UsuarioLogin)).TelaAutorizada(My.Settings.ConnectionStringDB2, sender, My.Settings.PerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM") : Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Return False
        End Try
        ' Or evaluates all three tests. The placeholder entry "<todas as caixas de entrada que
        ' tenho permissão>" stands for every permitted inbox, so it is refused like no selection.
        ' An empty CaixaEntradaSelecionada is refused even if the combo shows text.
        If cmbCaixaEntrada.SelectedIndex = -1 Or cmbCaixaEntrada.Text = "<todas as caixas de entrada que tenho permissão>" Or CaixaEntradaSelecionada.Trim.Length = 0 Then
            MsgBox("Selecione Uma Caixa de Entrada Específica na Barra de Ferramentas", MsgBoxStyle.Information, "MENSAGEM")
            Return False
        End If
        ' Returns False with no message when the inbox is blocked.
        Return Not CaixaEntradaBloqueada
    End Function
#End Region

#Region "Botões Menu Ferramentas"
    ''' <summary>
    ''' Manual upload of one fiscal XML, shared by six buttons whose names fix the expected model:
    ''' 55, 65, 59, 57, 66 and 62. It repeats the gate checks inline, lets the user pick a file, and
    ''' parses it with the reader for that model. It then validates model, environment, status and
    ''' ownership, and looks the document up in the centralizer base. Only after that lookup and the
    ''' user's confirmation is the file given to ProcessarXML, after which the log can be viewed.
    ''' Every failed step shows a message and leaves.
    ''' </summary>
    Private Sub btnEnviarXMLAdHoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEnviarXMLAdHoc55.Click, btnEnviarXMLAdHoc65.Click, btnEnviarXMLAdHoc59.Click, btnEnviarXMLAdHoc57.Click, btnEnviarXMLAdHoc66.Click, btnEnviarXMLAdHoc62.Click

        Try
            Dim objSeguranca As New MideFen.Seguranca(My.Settings.UsuarioLogin)
            If objSeguranca.TelaAutorizada(My.Settings.ConnectionStringDB2, sender, My.Settings.PerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try


        ' Same rule as CaixaEntradaLiberada, but an empty inbox key gets its own, shorter message
        ' below.
        If cmbCaixaEntrada.SelectedIndex = -1 Or cmbCaixaEntrada.Text = "<todas as caixas de entrada que tenho permissão>" Then
            MsgBox("Selecione Uma Caixa de Entrada Específica na Barra de Ferramentas", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        If CaixaEntradaSelecionada.Trim.Length = 0 Then
            MsgBox("Selecione Uma Caixa de Entrada", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        ' Refuses a blocked inbox silently, as the shared gate does.
        If CaixaEntradaBloqueada = True Then Exit Sub

        Dim NomeArquivoXML As String = ""
        ' The file name is cleared so the dialog does not start from the previous upload's file.
        ofd.FileName = ""
        ofd.DefaultExt = "XML"
        ofd.Filter = "XML|*.XML"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            NomeArquivoXML = ofd.FileName
        Else
            NomeArquivoXML = ""
        End If

        ' A cancelled dialog leaves the name empty, which is reported here as "no file selected".
        If NomeArquivoXML.Trim.Length = 0 Then
            MsgBox("Nenhum Arquivo Foi Selecionado", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        ' The name is trimmed and upper-cased before the test, so "nota.xml" passes as "NOTA.XML".
        ' A name typed into the dialog without the extension is caught here.
        If Funcoes.MyRight(NomeArquivoXML.Trim.ToUpper, 3) <> "XML" Then
            MsgBox("Arquivo Selecionado Não Tem a Extensão XML", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If


        ' sender.name is resolved late-bound. Each handled button has a distinct name, so exactly
        ' one of these flags is True for a click from one of them.
        Dim bNFe55 As Boolean = sender.name = "btnEnviarXMLAdHoc55"
        Dim bNFe65 As Boolean = sender.name = "btnEnviarXMLAdHoc65"
        Dim bSAT As Boolean = sender.name = "btnEnviarXMLAdHoc59"
        Dim bCTE As Boolean = sender.name = "btnEnviarXMLAdHoc57"
        Dim bNF3e66 As Boolean = sender.name = "btnEnviarXMLAdHoc66"
        Dim bNFCom62 As Boolean = sender.name = "btnEnviarXMLAdHoc62"


        Dim Msg As String = ""
        Dim ChaveAcesso As String = ""
        Dim CNPJCPFEmitente As String = ""
        Dim ConnectionString As String = ""
        Dim Serie As String = ""
        Dim cExibirErro As String = ""
        Dim NumeroNF As String = ""
        Dim Mensagem As String = ""
        Dim DtRange As String = ""
        Dim DataHoraImpSPED As String = ""
        Dim DataEmissao As String = ""
        Dim bNotaEncontradaNoSped As Boolean = False

        ' The lookup below runs against the centralizer base (ConnectionStringDB), not the
        ' register base.
        Dim conx As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim SQL As String = ""

        conx.ConnectionString = My.Settings.ConnectionStringDB
        cmd.Connection = conx

        'Nota fiscal de Produtos - Eletronica
        Dim InfoNFE As New MideFen.NFELida()

        'Conhecimento de Transporte Eletronico
        Dim InfoCTE As New MideFen.CTELido()

        'SAT CFe
        Dim InfoSAT As New MideFen.SATLido()

        'NF3e - Nota Fiscal de Energia Eletrica
        Dim InfoNF3e As New MideFen.NF3eLida()

        'NFCom - Nota Fiscal de Comunicação
        Dim InfoNFCom As New MideFen.NFComLida()

        ' Models 55 and 65 share the NF-e reader. Any parse error is reported as a structural XML
        ' problem and stops the upload before any validation runs.
        Try
            If bNFe55 Or bNFe65 Then
                InfoNFE.LeituraXML(NomeArquivoXML.Trim, "")
            ElseIf bCTE Then
                InfoCTE.LeituraXML(NomeArquivoXML.Trim, "")
            ElseIf bSAT Then
                InfoSAT.LeituraXML(NomeArquivoXML.Trim, "")
            ElseIf bNF3e66 Then
                InfoNF3e.LeituraXML(NomeArquivoXML.Trim, "")
            ElseIf bNFCom62 Then
                InfoNFCom.LeituraXML(NomeArquivoXML.Trim, "")
            End If
        Catch ex As Exception
            MsgBox("Erro: XML tem problemas na estrutura e Não pode ser aberto!" & vbCrLf & vbCrLf & "Erro: " & ex.Message.Trim, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        Try
            If bNFe55 Or bNFe65 Then
                ' Because one reader serves both NF-e buttons, the model must match the button.
                ' For example, a model "65" file sent through the 55 button is refused.
                If bNFe55 = True And InfoNFE.nfeHeader.ModeloDocumento <> "55" Then
                    MsgBox("Funcionalidade Apenas Para XML da NFE - Modelo 55", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
                If bNFe65 = True And InfoNFE.nfeHeader.ModeloDocumento <> "65" Then
                    MsgBox("Funcionalidade Apenas Para XML da NFE - Modelo 65", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
                ' "1" is the production environment in the SEFAZ schema. For example, a file with
                ' AmbienteSubmetido "2" is refused unless LogadoAmbienteHomologacao is "S".
                If LogadoAmbienteHomologacao <> "S" And InfoNFE.nfeHeader.AmbienteSubmetido <> "1" Then
                    MsgBox("Ambiente da SEFAZ no XML NÃO É 1=Produção e Voce Não esta Logado na Homologação do e-Malote.", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
                ' A missing cStat gets its own message. Any other value than "100" (authorized
                ' use) is refused by the next test.
                If InfoNFE.nfeHeader.CodigoResposta.Trim.Length = 0 Then
                    MsgBox("Tags <cStat> não encontrada no XML. Possivelmente Não é um XML de Cancelamento Válido!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                If InfoNFE.nfeHeader.CodigoResposta <> "100" Then
                    MsgBox("Status encontrado em <cStat> Inexiste ou é Inválido", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                ' The file is refused only when both the CnpjCpf field and the emitter differ from
                ' the inbox. A note issued by the inbox's own CNPJ passes even when CnpjCpf names
                ' someone else.
                If InfoNFE.nfeHeader.CnpjCpf <> CaixaEntradaSelecionada And InfoNFE.nfeHeader.CNPJCPFEmitente <> CaixaEntradaSelecionada Then
                    MsgBox("Arquivo XML Não Pertence a Caixa de Entrada Selecionada!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                ' Emitter, series and number are the keys of the model 55 and 65 lookups below.
                CNPJCPFEmitente = InfoNFE.nfeHeader.CNPJCPFEmitente
                Serie = InfoNFE.nfeHeader.Serie
                NumeroNF = InfoNFE.nfeHeader.NumeroNFE

            ElseIf bCTE Then

                ' CT-e carries no series or number here; its lookup uses the access key instead.
                If InfoCTE.cteHeader.ModeloCT <> "57" Then
                    MsgBox("Funcionalidade Apenas Para XML do CTE - Modelo 57", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
                If LogadoAmbienteHomologacao <> "S" And InfoCTE.cteHeader.AmbienteSubmetido <> "1" Then
                    MsgBox("Ambiente da SEFAZ no XML NÃO É 1=Produção e Voce Não esta Logado na Homologação do e-Malote.", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
                If InfoCTE.cteHeader.CodigoResposta.Trim.Length = 0 Then
                    MsgBox("Tags <cStat> não encontrada no XML.", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                If InfoCTE.cteHeader.CodigoResposta <> "100" Then
                    MsgBox("Status encontrado em <cStat> Inexiste ou é Inválido", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If

                CNPJCPFEmitente = InfoCTE.cteHeader.CNPJCPFEmitente
                CNPJCPFEmitente = InfoCTE.cteHeader.CNPJCPFEmitente
                ChaveAcesso = InfoCTE.cteHeader.ChaveAcessoCTE

                ' The taker's document is chosen by PapelTomador: 0 remetente, 1 expedidor, 2
                ' recebedor, 3 destinatário, 4 other taker. An empty code with a filled
                ' other-taker CNPJ also takes that CNPJ. Any other case leaves this empty, so only
                ' the emitter can match the inbox.
                Dim CaixaEntrada As String = ""
                If InfoCTE.cteHeader.PapelTomador = "0" Then
                    CaixaEntrada = InfoCTE.cteHeader.CNPJCPFRemetente
                ElseIf InfoCTE.cteHeader.PapelTomador = "1" Then
                    CaixaEntrada = InfoCTE.cteHeader.CNPJCPFExpedidor
                ElseIf InfoCTE.cteHeader.PapelTomador = "2" Then
                    CaixaEntrada = InfoCTE.cteHeader.CNPJCPFRecebedor
                ElseIf InfoCTE.cteHeader.PapelTomador = "3" Then
                    CaixaEntrada = InfoCTE.cteHeader.CNPJCPFDestinatario
                ElseIf InfoCTE.cteHeader.PapelTomador = "4" Then
                    CaixaEntrada = InfoCTE.cteHeader.CNPJCPFTomadorOutros
                ElseIf InfoCTE.cteHeader.PapelTomador = "" And InfoCTE.cteHeader.CNPJCPFTomadorOutros <> "" Then
                    CaixaEntrada = InfoCTE.cteHeader.CNPJCPFTomadorOutros
                End If
                ' Accepted when the inbox is either the taker or the emitter.
                If CaixaEntrada <> CaixaEntradaSelecionada And CNPJCPFEmitente <> CaixaEntradaSelecionada Then
                    MsgBox("Arquivo XML Não Pertence a Caixa de Entrada Selecionada!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If

            ElseIf bSAT Then
                ' SAT ownership is tested only on the header's CaixaEntrada, which is also stored
                ' as the emitter. There is no second document to fall back on here.
                If InfoSAT.nfeHeader.ModeloDocumento <> "59" Then
                    MsgBox("Funcionalidade Apenas Para XML do SAT - Modelo 59", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
                If LogadoAmbienteHomologacao <> "S" And InfoSAT.nfeHeader.AmbienteSubmetido <> "1" Then
                    MsgBox("Ambiente da SEFAZ no XML NÃO É 1=Produção e Voce Não esta Logado na Homologação do e-Malote.", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
                If InfoSAT.nfeHeader.CaixaEntrada <> CaixaEntradaSelecionada Then
                    MsgBox("Arquivo XML Não Pertence a Caixa de Entrada Selecionada!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                CNPJCPFEmitente = InfoSAT.nfeHeader.CaixaEntrada
                ChaveAcesso = InfoSAT.nfeHeader.ChaveAcessoNFE
            ElseIf bNF3e66 Then
                'NF3e
                If InfoNF3e.Dados.ModeloDocumento <> "66" Then
                    MsgBox("Funcionalidade Apenas Para XML da NF3E - Modelo 66", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
                If LogadoAmbienteHomologacao <> "S" And InfoNF3e.Dados.AmbienteSubmetido <> "1" Then
                    MsgBox("Ambiente da SEFAZ no XML NÃO É 1=Produção e Voce Não esta Logado na Homologação do e-Malote.", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
                ' Like NF-e, NF3e accepts the inbox as recipient or emitter. Its lookup then uses
                ' emitter, series and number rather than the access key.
                If InfoNF3e.Dados.CNPJCPFDestinatario <> CaixaEntradaSelecionada And InfoNF3e.Dados.CNPJCPFEmitente <> CaixaEntradaSelecionada Then
                    MsgBox("Arquivo XML Não Pertence a Caixa de Entrada Selecionada!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                CNPJCPFEmitente = InfoNF3e.Dados.CNPJCPFEmitente
                ChaveAcesso = InfoNF3e.Dados.ChaveAcessoNF3e
                NumeroNF = InfoNF3e.Dados.NumeroNF3e
                Serie = InfoNF3e.Dados.Serie

            ElseIf bNFCom62 Then
                'NFCom
                If InfoNFCom.DadosNFComLida.ModeloDocumento <> "62" Then
                    MsgBox("Funcionalidade Apenas Para XML da NFCom - Modelo 62", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
                If LogadoAmbienteHomologacao <> "S" And InfoNFCom.DadosNFComLida.AmbienteSubmetido <> "1" Then
                    MsgBox("Ambiente da SEFAZ no XML NÃO É 1=Produção e Voce Não esta Logado na Homologação do e-Malote.", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If
                ' NFCom takes the same recipient-or-emitter rule, but its lookup below uses only
                ' the access key.
                If InfoNFCom.DadosNFComLida.CNPJCPFDestinatario <> CaixaEntradaSelecionada And InfoNFCom.DadosNFComLida.CNPJCPFEmitente <> CaixaEntradaSelecionada Then
                    MsgBox("Arquivo XML Não Pertence a Caixa de Entrada Selecionada!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                CNPJCPFEmitente = InfoNFCom.DadosNFComLida.CNPJCPFEmitente
                ChaveAcesso = InfoNFCom.DadosNFComLida.ChaveAcessoNFCom
                NumeroNF = InfoNFCom.DadosNFComLida.NumeroNFCom
                Serie = InfoNFCom.DadosNFComLida.Serie
            End If


            'Verifica Se Esta Nota Já Esta No SPED
            Try
                ' Opened only when closed; the Finally below closes it however the lookup ends.
                If conx.State = ConnectionState.Closed Then
                    conx.Open()
                End If
                ' OleDb binds "?" parameters by position, so each AddWithValue must follow the
                ' order of its placeholder. If(x, "") passes "" instead of Nothing. Models 55, 65
                ' and 66 are looked up by emitter, series and number, models 57, 59 and 62 by
                ' access key. WITH (NOLOCK) reads without taking shared locks.
                If bNFe55 = True Then
                    SQL = "select DataEmissao, DataHoraImpSPED from TORROREXNota1 n with (NOLOCK)"
                    SQL = SQL & " where CaixaEntrada = ?"
                    cmd.Parameters.AddWithValue("?", If(CaixaEntradaSelecionada, ""))
                    SQL = SQL & " and  CNPJCPFEmitente = ?"
                    cmd.Parameters.AddWithValue("?", If(CNPJCPFEmitente, ""))
                    SQL = SQL & " and  Serie = ?"
                    cmd.Parameters.AddWithValue("?", If(Serie, ""))
                    SQL = SQL & " and  Numero = ?"
                    cmd.Parameters.AddWithValue("?", If(NumeroNF, ""))
                ElseIf bCTE = True Then
                    SQL = "select DataEmissao, DataHoraImpSPED from RFDCTE n with (NOLOCK)"
                    SQL = SQL & " where CaixaEntrada = ?"
                    cmd.Parameters.AddWithValue("?", If(CaixaEntradaSelecionada, ""))
                    SQL = SQL & " and  ChaveAcessoCTE = ?"
                    cmd.Parameters.AddWithValue("?", If(ChaveAcesso, ""))
                ElseIf bSAT = True Then
                    SQL = "select DataEmissao, DataHoraImpSPED from RFDSAT n with (NOLOCK)"
                    SQL = SQL & " where CaixaEntrada = ?"
                    cmd.Parameters.AddWithValue("?", If(CaixaEntradaSelecionada, ""))
                    SQL = SQL & " and  ChaveAcessoNFE = ?"
                    cmd.Parameters.AddWithValue("?", If(ChaveAcesso, ""))
                ElseIf bNFe65 = True Then
                    'NFC-e
                    SQL = "select DataEmissao, DataHoraImpSPED from RFDNFC n with (NOLOCK)"
                    SQL = SQL & " where CaixaEntrada = ?"
                    cmd.Parameters.AddWithValue("?", If(CaixaEntradaSelecionada, ""))
                    SQL = SQL & " and  CNPJCPFEmitente = ?"
                    cmd.Parameters.AddWithValue("?", If(CNPJCPFEmitente, ""))
                    SQL = SQL & " and  Serie = ?"
                    cmd.Parameters.AddWithValue("?", If(Serie, ""))
                    SQL = SQL & " and  NumeroNFE = ?"
                    cmd.Parameters.AddWithValue("?", If(NumeroNF, ""))
                ElseIf bNF3e66 = True Then
                    ' The DataHoraEmissao column is aliased to DataEmissao, so the single reader
                    ' below can read the same column name for every model.
                    SQL = "select DataEmissao = DataHoraEmissao, DataHoraImpSPED from RFDNF3e n with (NOLOCK)"
                    SQL = SQL & " where CaixaEntrada = ?"
                    cmd.Parameters.AddWithValue("?", If(CaixaEntradaSelecionada, ""))
                    SQL = SQL & " and  CNPJCPFEmitente = ?"
                    cmd.Parameters.AddWithValue("?", If(CNPJCPFEmitente, ""))
                    SQL = SQL & " and  Serie = ?"
                    cmd.Parameters.AddWithValue("?", If(Serie, ""))
                    SQL = SQL & " and  NumeroNF3e = ?"
                    cmd.Parameters.AddWithValue("?", If(NumeroNF, ""))
                ElseIf bNFCom62 = True Then
                    SQL = "select DataEmissao = DataHoraEmissao, DataHoraImpSPED from RFDNFCom n with (NOLOCK)"
                    SQL = SQL & " where CaixaEntrada = ?"
                    cmd.Parameters.AddWithValue("?", If(CaixaEntradaSelecionada, ""))
                    SQL = SQL & " and  ChaveAcessoNFCom = ?"
                    cmd.Parameters.AddWithValue("?", If(ChaveAcesso, ""))

                End If
                cmd.CommandText = SQL
                ' Only the first matching row is read. Its presence alone marks the note as
                ' already on record.
                Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
                If dr.Read = True Then
                    bNotaEncontradaNoSped = True
                    DataHoraImpSPED = dr.Item("DataHoraImpSPED").ToString.Trim
                    DataEmissao = dr.Item("DataEmissao").ToString.Trim
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                Exit Sub
            Finally
                ' The Finally also runs when the Catch leaves with Exit Sub, so the connection is
                ' never left open.
                If conx.State = ConnectionState.Open Then
                    conx.Close()
                End If
            End Try
            ' A note already on record needs SubirXMLAdHoc = "S" to continue. Even then, a
            ' DataHoraImpSPED that parses as a date blocks the upload. For example, a found row
            ' with an empty DataHoraImpSPED and the permission set proceeds to confirmation.
            If bNotaEncontradaNoSped = True Then
                If My.Settings.SubirXMLAdHoc.Trim <> "S" Then
                    MsgBox("Esta Nota Já se Encontra no e-Malote e Seu Usuário Não Tem Permissão Para Subir Novamente o XML!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                If IsDate(DataHoraImpSPED) = True Then
                    ' The import time is shown as dd/MM/yyyy HH:mm:ss. The user must delete the
                    ' note in SPED first before uploading again.
                    Msg = "ATENÇÃO: Esta Nota Já Se encontra no SPED desde " & Format(CDate(DataHoraImpSPED), "dd/MM/yyyy HH:mm:ss") & " (DataHoraImpSPED)" & vbCrLf
                    Msg = Msg & vbCrLf & "Para Subir o XML Novamente é necessário que se faça a Exclusão da mesma no SPED."
                    MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        Msg = "O XML Abaixo Será Transmitido Agora ao Centralizador:"
        Msg = Msg & vbCrLf & vbCrLf & NomeArquivoXML
        Msg = Msg & vbCrLf & vbCrLf & "Confirma a Transmissão?"
        ' Answering No ends the upload before anything is sent.
        If MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        ' DoEvents lets the wait cursor repaint before the long, blocking processing call.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        'Executa Transmissão
        Dim RetProcessa As MideFen.ProcessarXML
        Dim NomeArquivoLOG As String
        ' The log is read from LogOperacao\LOG_AdHoc.TXT under the application's base directory,
        ' and shown in Notepad afterwards.
        NomeArquivoLOG = System.AppDomain.CurrentDomain.BaseDirectory & "LogOperacao\" & "LOG_AdHoc.TXT"
        Dim ref_tpAmb As String = ""
        Dim ref_RazaoSocialEntrada As String = ""
        Dim ref_ChaveAcesso As String = ""
        Dim ref_CNPJCPFEmitente As String = ""
        Dim ref_NumeroNFE As String = ""
        Dim ref_Serie As String = ""
        Dim ref_Protocolo As String = ""
        Dim ServidorMyGasGer As String = My.Settings.ServidorMyGasGer
        Dim ref_Estado As String = ""
        Dim ConnectionStringDB As String = My.Settings.ConnectionStringDB
        Dim ConnectionStringDB2 As String = My.Settings.ConnectionStringDB2
        Dim ref_DatabaseHostSincronizaERP As String = ""
        Dim ref_PT_RESP_NFE As String = ""
        Dim ref_cExibirErro As String = ""
        Dim ref_Msg As String = ""
        Dim ref_RET_PROTOCOLO_NFE As String = ""
        Dim ref_NomeArquivoTmp As String = ""
        Dim ref_RET_ID_NFE As String = ""
        Dim ref_CaminhoArquivoProcessado As String = ""
        Dim ref_GerarArquivoNotaCompletaOriginal_TORROREX As String = ""
        Dim ref_GerarArquivoNotaEnxutaOriginal_Default As String = ""
        Dim ref_PapelTomador As String = ""
        Dim ref_ServidorHostSincronizaERP As String = ""
        Dim ref_UsernameHostSincronizaERP As String = ""
        Dim ref_PasswordHostSincronizaERP As String = ""
        Dim ref_RemoteID As String = ""
        Dim ref_InutilizarOnde As String = ""
        Dim ref_CBaseSemFiscalSemXMLSemConsisteProcessamentoXML As String = ""
        Dim ref_DiretorioArquivo As String = ""
        Dim ref_Mensagem As String = ""
        Dim ref_ImprimirRelatorio As Boolean = False
        Dim ref_bGerarArquivoOriginalComXMLInteiroQueveioDoCelera As Boolean = False
        Dim ref_nRetorno As Integer = 0
        Dim bEncontrado As Boolean = False
        RetProcessa = New MideFen.ProcessarXML
        ' The same ProcessaXMLNFe entry point handles every model. Of its many arguments, only
        ' bEncontrado and BaseCentralizadorEmManutencao are read afterwards in this method.
        RetProcessa.ProcessaXMLNFe(NomeArquivoXML, "S", False, "", "", ref_tpAmb, My.Settings.RodandoLocalmenteCelera, ref_RazaoSocialEntrada, ref_ChaveAcesso, ref_CNPJCPFEmitente _
                    , ref_NumeroNFE, ref_Serie, ref_Protocolo, ServidorMyGasGer, ref_Estado, ConnectionStringDB, ConnectionStringDB2, "", ref_DatabaseHostSincronizaERP _
                    , ref_PT_RESP_NFE, ref_cExibirErro, ref_Msg, ref_RET_PROTOCOLO_NFE, ref_NomeArquivoTmp, ref_RET_ID_NFE, ref_CaminhoArquivoProcessado _
                    , ref_GerarArquivoNotaCompletaOriginal_TORROREX, ref_GerarArquivoNotaEnxutaOriginal_Default, ref_PapelTomador, ref_ServidorHostSincronizaERP, ref_UsernameHostSincronizaERP, ref_PasswordHostSincronizaERP _
                    , ref_RemoteID, ref_InutilizarOnde, ref_CBaseSemFiscalSemXMLSemConsisteProcessamentoXML, ref_DiretorioArquivo, ref_Mensagem _
                    , ref_ImprimirRelatorio, ref_bGerarArquivoOriginalComXMLInteiroQueveioDoCelera, False, ref_nRetorno, "N", False, bEncontrado)
        ' End stops the whole application at once, so the cursor restore and messages that follow
        ' do not run.
        If RetProcessa.BaseCentralizadorEmManutencao = True Then
            End
        End If

        Me.Cursor = Cursors.Default
        Application.DoEvents()

        Dim bMostrarLog As Boolean = False
        ' bEncontrado True means success, and the log is optional. False is reported as a
        ' transmission error, and the log is always shown.
        If bEncontrado = True Then
            If MsgBox("Arquivo Transmitido Com Sucesso ao Centralizador" & vbCrLf & vbCrLf & "Deseja Ver o LOG Desta Transmissão?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.Yes Then
                bMostrarLog = True
            End If
        Else

            MsgBox("Houve Erro Na Transmissão e o LOG Será Apresentado", MsgBoxStyle.Critical, "MENSAGEM")
            bMostrarLog = True

        End If
        If bMostrarLog = True Then
            Try
                ' Passing True makes Shell wait until Notepad is closed. A launch failure, such as
                ' Notepad not being found, is reported instead of raised.
                Shell("notepad " & NomeArquivoLOG, AppWinStyle.MaximizedFocus, True)
            Catch ex As Exception
                MsgBox("Erro Na Visualização do LOG: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            End Try
        End If

        ' Restores the cursor once more after the optional log viewing.
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

#End Region

End Class
