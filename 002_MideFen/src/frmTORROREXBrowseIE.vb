' Shows a page, an XML document or a file in an embedded browser, optionally above a panel where
' the user answers a notification. The caller fills the public fields before showing the form.
' Load picks one content source and sets up the panel from NotificacaoAcaoCliente. The OK button
' passes the chosen action to Funcoes, stores the chosen text in NotificacaoAcaoClienteSelecionada
' for the caller and closes. FormClosing removes the temporary XML file that Load wrote.
Imports System.IO
Public Class frmTORROREXBrowseIE

    Dim IniFile As String = System.AppDomain.CurrentDomain.BaseDirectory + "TORROREX.INI"
    Dim Funcoes As New TORROREXMonitorFuncoes

    Public NomeArquivoVisualizar As String = ""
    Public URL As String = ""
    Public ConteudoPaginaHTML As String = ""
    Public ConteudoPaginaXML As String = ""
    Public MensagemStartPagina As String = ""
    Public Titulo As String = ""
    Public MySettingsConnectionStringDB2 As String = ""
    Public NotificacaoAcaoCliente As String = ""
    Public NotificacaoAcaoClienteSelecionada As String = ""
    Public NotificacaoCPF As String = ""
    Public NotificacaoMicrocomputador As String = ""
    Public IDNotificacao As String = ""

    Private Sub frmTORROREXBrowseIE_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The delete is gated on XML content because only then does NomeArquivoVisualizar point to
        ' the temporary file written in Load, rather than a file supplied by the caller. Any
        ' delete error is ignored.
        If ConteudoPaginaXML.Trim.Length <> 0 Then
            Try
                'APAGA ARQUIVO TEMPORÁRIO CRIADO
                System.IO.File.Delete(NomeArquivoVisualizar)
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub frmTORROREXBrowseIE_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Width = 1240

        ' Any other code, including an empty one, hides the action panel and shows only the page.
        If NotificacaoAcaoCliente = "A" Or NotificacaoAcaoCliente = "E" _
        Or NotificacaoAcaoCliente = "U" Then

            cmbAcaoNotificacao.Items.Clear()

            If NotificacaoAcaoCliente = "E" Then

                cmbAcaoNotificacao.Items.Add("Não Excluir")
                cmbAcaoNotificacao.Items.Add("Excluir Notificação")

            ElseIf NotificacaoAcaoCliente = "U" Then

                ' In "U" mode the combo holds this single hidden item, so OK always records "E".
                cmbAcaoNotificacao.Items.Add("Excluir Notificação")

                lblAcaoNotificacao.Visible = False
                cmbAcaoNotificacao.Visible = False

            ElseIf NotificacaoAcaoCliente = "A" Then

                cmbAcaoNotificacao.Items.Add("Adiar por 15 Minutos")
                cmbAcaoNotificacao.Items.Add("Adiar por 30 Minutos")
                cmbAcaoNotificacao.Items.Add("Adiar por mais 1 Hora")

                cmbAcaoNotificacao.Items.Add("Atualizar Agora")

            End If

            cmbAcaoNotificacao.SelectedIndex = 0
            PanelNotificacao.Visible = True
            ' Without the control box the window can only be closed through the OK button, which
            ' forces an action to be recorded.
            Me.ControlBox = False


        Else

            PanelNotificacao.Visible = False

            ' The form is made shorter here because the action panel is hidden.
            Me.Height = 630

        End If

        WebBrowser1.ScriptErrorsSuppressed = True

        If Titulo.Trim().Length <> 0 Then

            Me.Text = Titulo

        End If

        lblMensagem.Visible = False
        lblMensagem.BackColor = Color.White

        ' The message acts as a placeholder while the page loads, and DocumentCompleted hides it.
        If MensagemStartPagina.Trim().Length <> 0 Then

            lblMensagem.Text = MensagemStartPagina.Trim()
            lblMensagem.Visible = True

        End If

        ' Inline HTML is used first, then XML, then a file name. A URL set directly by the caller
        ' is used when none of these replaces it.
        If ConteudoPaginaHTML.Trim().Length <> 0 Then

            WebBrowser1.DocumentText = ConteudoPaginaHTML

        ElseIf ConteudoPaginaXML.Trim().Length <> 0 Then

            ' A failed write is reported and the window is closed without navigating.
            NomeArquivoVisualizar = System.AppDomain.CurrentDomain.BaseDirectory + "tmp_doc.XML"

            Try

                File.WriteAllText(NomeArquivoVisualizar, ConteudoPaginaXML)

            Catch ex As Exception

                MsgBox("ATENÇÃO: Houve um problema ao ser apresentada um comunicado do Sistema. Tentaremos novamente no proximo Login." & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

                Me.Close()

                Exit Sub

            End Try

            ' Navigating to the temporary file lets the browser render the XML, which DocumentText
            ' would not do for XML text.
            URL = NomeArquivoVisualizar

        Else

            If NomeArquivoVisualizar.Trim.Length <> 0 Then

                URL = NomeArquivoVisualizar

            End If

        End If

        If URL.Trim().Length <> 0 Then


            Try

                WebBrowser1.Navigate(URL)

            Catch ex As Exception

                MsgBox("ATENÇÃO: Houve um problema ao ser apresentada um comunicado do Sistema. Tentaremos novamente no proximo Login." & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

                Me.Close()

                Exit Sub

            End Try

        End If

    End Sub

    ''' <summary>
    ''' This fires after each document load, so the placeholder message disappears once the first
    ''' page is ready.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

        If lblMensagem.Visible = True Then

            lblMensagem.Visible = False

        End If

    End Sub

    Private Sub btnOKAcao_Click(sender As Object, e As EventArgs) Handles btnOKAcao.Click

        NotificacaoAcaoClienteSelecionada = ""

        ' This value stays empty for every action except the three postpone options, so in those
        ' other cases Funcoes receives an empty date.
        Dim AcaoGravacao As String = ""
        Dim DataAdiada As Date
        Dim DataAdiadaFormatada As String = ""

        If cmbAcaoNotificacao.Text = "Excluir Notificação" Then

            AcaoGravacao = "E"

        ElseIf cmbAcaoNotificacao.Text = "Não Excluir" Then

            ' An empty action code is still sent to Funcoes, along with the ID, CPF and machine.
            AcaoGravacao = ""

        ElseIf cmbAcaoNotificacao.Text = "Atualizar Agora" Then

            AcaoGravacao = "E"

            ' This sets a flag in TORROREX.INI under RFDMONITORSERVICES, and the notification is
            ' also recorded as "E".
            Funcoes.INIWrite(IniFile, "RFDMONITORSERVICES", "EfetuarDownloadAtualizacaoBuild", "S")

        Else

            If cmbAcaoNotificacao.Text = "Adiar por 15 Minutos" Then

                ' For example, clicking at 14:50 gives 15:05 of the same day, which is formatted
                ' below.
                DataAdiada = DateAdd(DateInterval.Minute, 15, Now)

            ElseIf cmbAcaoNotificacao.Text = "Adiar por 30 Minutos" Then

                DataAdiada = DateAdd(DateInterval.Minute, 30, Now)

            ElseIf cmbAcaoNotificacao.Text = "Adiar por mais 1 Hora" Then

                DataAdiada = DateAdd(DateInterval.Minute, 60, Now)

            End If

            AcaoGravacao = "A"

            DataAdiadaFormatada = Format(DataAdiada, "yyyy/MM/dd HH:mm")

        End If

        Funcoes.AtualizaStatusVisualizacaoNotificacao(MySettingsConnectionStringDB2, IDNotificacao, NotificacaoCPF, NotificacaoMicrocomputador, AcaoGravacao, DataAdiadaFormatada)

        ' The caller reads this field after ShowDialog returns to learn which option was
        ' confirmed.
        NotificacaoAcaoClienteSelecionada = cmbAcaoNotificacao.Text

        Me.Close()
        Me.Dispose()

    End Sub
End Class
