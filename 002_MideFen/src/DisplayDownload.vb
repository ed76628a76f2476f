' Shows a progress window that downloads one file from URLArquivoDownload to PathArquivoDestino
' with an asynchronous WebClient and reports the result to the caller through DownloadOK and
' MensagemErro. The caller fills the public fields before showing the form. Load prepares the
' labels and title. The first Activated starts the download and Timer1. Progress events refresh
' the labels and reset the stall clock. The form closes on the first of these: 100% progress, a
' completion event, ESC, or 30 seconds without progress.
Imports System.Net

Public Class DisplayDownload
    'Esta form possui 2 variáveis de Retorno:
    '   > DownloadOK: Boolean: Se VERDADEIRO então não ocorreu erro.
    '   > MensagemErro: String: Se DownloadOK = FALSO, então a causa do erro será mostrada aqui.

    'Endereço completo do Arquivo Origem para Download.
    Public URLArquivoDownload As String = ""
    'Endereço completo do Arquivo Destino para Download.
    Public PathArquivoDestino As String = ""
    'Variável retornada: Quando processamento era concluído. VERDADEIRO = Se não ocorreu erro
    Public DownloadOK As Boolean = False
    'Variável retornada: Quando algun erro ocorreu. Causa do erro será armazenada aqui.
    Public MensagemErro As String = ""
    'Texto do Título da Tela.. se vazio, será usada mensagem PADRÂO.
    Public TituloTela As String = ""
    'Durante o processo, usuário poderá apertar a tecla "ESC" para abortar o Download?
    Public PodeInterromperComESC As Boolean = True
    'Caso ocorra algum erro -> Mostrar Mensagem do Windows com a Causa do Erro ?
    Public MostrarMensagemNoErro As Boolean = True

    ''' <summary>
    ''' Set by ESC or by the stall timeout, so the completion event raised after CancelAsync is
    ''' ignored.
    ''' </summary>
    Private Interrompeu As Boolean = False
    ''' <summary>
    ''' Activated fires each time the form regains focus; this flag makes the download start only
    ''' once.
    ''' </summary>
    Private PrimeiraVez As Boolean = True
    ''' <summary>
    ''' Stall clock: set when the download starts and on every progress event. Timer1_Tick compares
    ''' it with Now.
    ''' </summary>
    Private DataHoraInicioTimeOut As Date
    Dim TempoDecorrido As Date
    Dim HoraInicio As Date

    Private WithEvents cliente As New WebClient

    Private Sub DisplayDownload_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = False
        Timer1.Interval = 1000
        lblKBytesTotal.Text = ""
        lblKBytesRecebido.Text = ""
        lblKBytesRestante.Text = ""
        lblPercConcluido.Text = ""
        lblPercRestante.Text = ""
        lblArquivoProvavel.Text = ""
        lblHorario.Text = ""
        lblTempoDecorrido.Text = ""
        ' Elapsed time is counted from form load, not from the start of the download.
        HoraInicio = Now

        If Me.TituloTela.Trim.Length = 0 Then
            Me.Text = "TORROREXMonitor.NET: Download Arquivo(s)"
        Else
            Me.Text = "TORROREXMonitor.NET: " & Me.TituloTela
        End If

        Dim NomeArquivo As String
        Dim elem() As String = Me.URLArquivoDownload.Split("/")
        NomeArquivo = elem(elem.Length - 1)
        If NomeArquivo.Trim.Length <> 0 Then
            lblArquivoProvavel.Text = NomeArquivo
        End If

        If Me.PodeInterromperComESC = False Then
            lblESC.Visible = False
            ' Hiding the ESC hint also shrinks the window by that label's height.
            Me.Height -= lblESC.Height
        End If

    End Sub

    Private Sub DisplayDownload_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.PrimeiraVez = True Then
            Me.PrimeiraVez = False
            Me.DownloadOK = False

            ProgressBar1.Value = 0
            ProgressBar1.Maximum = 100

            Try
                Me.DataHoraInicioTimeOut = Now
                ' The call returns at once. A malformed URL, for example, throws here and is
                ' handled by the Catch below. Network errors arrive later through
                ' DownloadFileCompleted.
                cliente.DownloadFileAsync(New Uri(Me.URLArquivoDownload), Me.PathArquivoDestino)
                Timer1.Enabled = True
            Catch ex As Exception
                cliente.CancelAsync()
                Dim Mensagem As String = ex.Message
                If Me.MostrarMensagemNoErro = True Then
                    Dim Msg As String = "Erro ao Fazer o Download para o Arquivo " & Me.PathArquivoDestino
                    Msg &= vbNewLine & vbNewLine & " -> Verifique sua conexão com a Internet e tente novamente."
                    Msg &= vbNewLine & vbNewLine & " -> Caso não haja problema com sua conexão internet, fale com o Suporte Técnico."
                    Msg &= vbNewLine & vbNewLine & "Mensagem Original do Erro: " & Mensagem
                    MsgBox(Msg, MsgBoxStyle.Critical, "MENSAGEM")
                End If
                Me.Close()
                Me.Dispose()
            Finally
            End Try
        End If
        ' Lets pending window messages be processed before Activated returns.
        Application.DoEvents()
    End Sub

    '%=(elem/tot)*100
    Private Sub httpclient_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles cliente.DownloadProgressChanged
        Dim TotalKbytesRestante As Long = 0
        ' Any progress, even a few bytes, restarts the 30-second stall window.
        Me.DataHoraInicioTimeOut = Now
        ' When the server sends no length, TotalBytesToReceive is not positive. The percentage
        ' labels then stay blank and the remaining KB shows 0.
        If e.TotalBytesToReceive > 0 Then
            ' Example: 512000 of 1024000 bytes gives "( 50.0 % )", and the remaining label gives
            ' "( 50.0 % )".
            lblPercConcluido.Text = "( " & Format(((e.BytesReceived / e.TotalBytesToReceive) * 100), "##0.0") & " % )"
            TotalKbytesRestante = e.TotalBytesToReceive - e.BytesReceived
            lblPercRestante.Text = "( " & Format(((TotalKbytesRestante / e.TotalBytesToReceive) * 100), "##0.0") & " % )"
        End If

        ' Bytes are divided by 1024, so 1024000 bytes displays as "1,000.0".
        lblKBytesTotal.Text = Format((e.TotalBytesToReceive / 1024), "###,###,##0.0")
        lblKBytesRecebido.Text = Format((e.BytesReceived / 1024), "###,###,##0.0")
        lblKBytesRestante.Text = Format((TotalKbytesRestante / 1024), "###,###,##0.0")

        ProgressBar1.Value = e.ProgressPercentage
        ' DownloadOK becomes True here or when the download completes without error.
        If e.ProgressPercentage = 100 Then
            Me.DownloadOK = True
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub cliente_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles cliente.DownloadFileCompleted
        ' An earlier close already settled the result in each of these cases: ESC or timeout
        ' (Interrompeu), a 100% progress event (DownloadOK), or a cancellation.
        If Me.Interrompeu Or Me.DownloadOK Or e.Cancelled Then Exit Sub
        Timer1.Enabled = False
        ' Without an error, the file is treated as fully written.
        If e.Error Is Nothing Then
            Me.DownloadOK = True
        Else
            Me.MensagemErro = e.Error.Message
            If Me.MostrarMensagemNoErro = True Then
                Dim Msg As String = "Erro ao Fazer o Download para o Arquivo " & Me.PathArquivoDestino
                Msg &= vbNewLine & vbNewLine & "Mensagem Original do Erro: " & Me.MensagemErro
                MsgBox(Msg, MsgBoxStyle.Critical, "MENSAGEM")
            End If
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub DisplayDownload_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Blocks the UI thread for two seconds before the form closes, then drops the reference to
        ' the client.
        System.Threading.Thread.Sleep(2000)
        cliente = Nothing
    End Sub

    Private Sub DisplayExportExcel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' ESC works only when the caller allowed it. MensagemErro is cleared, so a user abort
        ' returns DownloadOK False with an empty message.
        If e.KeyCode = Keys.Escape And Me.PodeInterromperComESC Then
            cliente.CancelAsync()
            Me.Interrompeu = True
            Me.MensagemErro = ""
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        lblHorario.Text = "Hora: " & Format(Now, "HH:mm:ss")
        Dim SegundosDecorridos As Long
        ' Example: 3725 seconds added to a midnight base shows "01:02:05". Only the time of day is
        ' formatted, so counts past 24 hours wrap around.
        SegundosDecorridos = DateDiff(DateInterval.Second, HoraInicio, Now)
        TempoDecorrido = CDate("1900-01-01 00:00:00")
        TempoDecorrido = TempoDecorrido.AddSeconds(SegundosDecorridos)
        lblTempoDecorrido.Text = "Tempo Decorrido: " & Format(TempoDecorrido, "HH:mm:ss")

        If cliente.IsBusy = True Then
            ' The timeout fires only while the client reports busy and there has been no
            ' progress for 30 seconds.
            If DateDiff(DateInterval.Second, Me.DataHoraInicioTimeOut, Now) >= 30 Then
                ' The timer is stopped before the message box, so no further tick can repeat the
                ' cancel while the box is open.
                Timer1.Enabled = False
                Me.Interrompeu = True
                cliente.CancelAsync()
                If Me.MostrarMensagemNoErro = True Then
                    MsgBox("Donwload parou de responder. Refaça a operação ou entre em contato com o Suporte Técnico!", MsgBoxStyle.Critical, "MENSAGEM")
                End If
                Me.Close()
                Me.Dispose()
            End If
        End If
        ' Keeps the window responsive between ticks.
        Application.DoEvents()
    End Sub

End Class
