' Validates edits in DataGridView1 and drives the ticket dashboard's manual and timed refresh.
' Cell validation rounds the conversion factor, limits the usage code to 1–6 and checks product
' codes against the Produtos table over OLE DB, using the connection string in DataGridView1_Tag.
' The minutes box and the enable checkbox store their settings and call ResetTimerDashBoard, which
' restarts TimerDashboard and shows the next run time. Each tick calls the refresh button handler,
' which loads data through TSPED and calls ResetTimerDashBoard again in its Finally block, so
' every refresh restarts the countdown.
Imports System.Web
Imports System.Net.HttpWebRequest
Imports System.Web.UI
Imports System.Threading
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Math
Imports RalvaNia

Partial Public Class frmAppFilasTSped2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs only while a cell is being edited, btnSalvarRelacionamento is visible and the grid has
    ''' the FatorConvEstoque, Aplicacao and Produto columns. Errors go into the row's ErrorText, and
    ''' e.Cancel keeps the user in the cell.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(sender As Object, _
      e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) _
      Handles DataGridView1.CellValidating
        Dim Col As String
        Dim cmd As OleDb.OleDbCommand
        Dim Con As OleDb.OleDbConnection
        Dim strSQL, Produto, TesEstoque As String
        Dim RegT As OleDb.OleDbDataReader
        Dim SQLUpdateproduto As String
        Dim Sair2 As Boolean
        Dim ex As Exception

        If Not DataGridView1.IsCurrentCellInEditMode Then
            Exit Sub
        End If

        If Not btnSalvarRelacionamento.Visible Then Exit Sub

        Col = DataGridView1.Columns(e.ColumnIndex).Name

        If DataGridView1.Columns.Contains("FatorConvEstoque") = False Or _
           DataGridView1.Columns.Contains("Aplicacao") = False Or _
           DataGridView1.Columns.Contains("Produto") = False Then
            Exit Sub
        End If


        If Col.Trim.ToUpper = "FatorConvEstoque".ToUpper Then

            ' Commas become periods because Val reads only a period as the decimal point, so "2,5"
            ' gives 2.5 and is stored with six decimals.
            DataGridView1.Rows(e.RowIndex).Cells("FatorConvEstoque").Value = Format(Val(e.FormattedValue.ToString.Trim.Replace(",", ".")), "#0.000000")
            ' The stored value is read back the same way, and any value of zero or less becomes
            ' "1.000000". This includes text Val reads as 0, such as "abc".
            If Val(DataGridView1.Rows(e.RowIndex).Cells("FatorConvEstoque").Value.ToString.Replace(",", ".")) <= "0" Then DataGridView1.Rows(e.RowIndex).Cells("FatorConvEstoque").Value = "1.000000"

        ElseIf Col.Trim.ToUpper = "Aplicacao".ToUpper Then
            ' Only codes 1 to 6 pass. An empty cell gives Val 0 and "7" gives 7, and both are
            ' rejected, which clears the cell.
            If Val(e.FormattedValue.ToString) <= 0 Or Val(e.FormattedValue.ToString) > 6 Then
                DataGridView1.Rows(e.RowIndex).Cells("Aplicacao").Value = ""
                DataGridView1.Rows(e.RowIndex).ErrorText = "Codigo do Uso Inválido"
                e.Cancel = True
            Else
                DataGridView1.Rows(e.RowIndex).Cells("Aplicacao").Value = e.FormattedValue.ToString.Trim
            End If

        ElseIf Col.Trim.ToUpper = "Produto".ToUpper Then

            If e.FormattedValue.ToString.Trim.Length <> 0 Then
                Produto = ""

                ' Only the text before the first "|" is looked up, so a cell already showing "123
                ' |  Descricao" is checked again as code 123.
                Dim Codigo As String = e.FormattedValue.ToString.Trim.Split("|")(0).Trim

                Con = New OleDb.OleDbConnection
                cmd = New OleDb.OleDbCommand
                strSQL = ""

                Con.ConnectionString = DataGridView1_Tag

                cmd.Connection = Con
                Try
                    If Con.State = ConnectionState.Closed Then Con.Open()

                    ' The code is matched against the right-trimmed Produto through the positional
                    ' ? placeholder. A product counts as active when Desativado is null or 'N'.
                    strSQL = "SELECT Descricao FROM Produtos (nolock)"
                    strSQL = strSQL & " WHERE rtrim(Produto)=?"
                    strSQL += " and isnull(Desativado,'N') = 'N'"

                    cmd.CommandText = strSQL
                    cmd.Parameters.AddWithValue("@Produto", Codigo)


                    RegT = cmd.ExecuteReader()


                    ' Only the first matching row's description is used.
                    If RegT.Read Then
                        Produto = RegT("Descricao").ToString.Trim
                    End If


                    RegT.Close()

                Catch ex

                    ' After a database error Produto stays empty, so the code below treats the
                    ' entry as not found and cancels the edit.
                    MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

                Finally
                    If Con.State = ConnectionState.Open Then Con.Close()
                End Try

                If Produto.Trim.Length = 0 Then
                    DataGridView1.Rows(e.RowIndex).Cells("Produto").Value = ""
                    DataGridView1.Rows(e.RowIndex).ErrorText = "Codigo do Produto Não Existe no Cadastro ou Existe Mas Está Desativado!"
                    e.Cancel = True
                Else
                    ' The two spaces on each side of "|" are dropped by the Trim after the split,
                    ' so the stored text validates again cleanly.
                    DataGridView1.Rows(e.RowIndex).Cells("Produto").Value = Codigo.Trim + "  |  " + Produto
                End If

            End If
        End If

        ' A cancelled edit shows its error once and then clears ErrorText, so it does not stay on
        ' the row. Otherwise RefreshEdit pushes the values written to the cell back into the
        ' editing control.
        If DataGridView1.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel Then
                MsgBox(DataGridView1.Rows(e.RowIndex).ErrorText, _
                   MsgBoxStyle.Information, "MENSAGEM")


                DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
            End If
        Else
            DataGridView1.RefreshEdit()
        End If

    End Sub


    Private Sub txtMinutosAutoRefreshDashTicketTSPED_TextChanged(sender As Object, e As EventArgs) Handles txtMinutosAutoRefreshDashTicketTSPED.TextChanged
        ' The allowed range is 2 to 9 minutes. An empty entry, "1" or "15" reverts to the last
        ' saved setting, and that nested TextChanged then passes because the saved value is in
        ' range.
        If Val(txtMinutosAutoRefreshDashTicketTSPED.Text) < 2 Or Val(txtMinutosAutoRefreshDashTicketTSPED.Text) > 9 Then txtMinutosAutoRefreshDashTicketTSPED.Text = MySettingsMinutosAutoRefreshDashTicketTSPED
        MySettingsMinutosAutoRefreshDashTicketTSPED = txtMinutosAutoRefreshDashTicketTSPED.Text
        ResetTimerDashBoard()
    End Sub

    Private Sub chkHabilitarAutoRefreshDashTicketTSPED_CheckedChanged(sender As Object, e As EventArgs) Handles chkHabilitarAutoRefreshDashTicketTSPED.CheckedChanged
        ' The setting is stored as "S" or "N", not as a Boolean.
        MySettingsHabilitarAutoRefreshDashTicketTSPED = IIf(chkHabilitarAutoRefreshDashTicketTSPED.Checked, "S", "N")
        ResetTimerDashBoard()
    End Sub


    ''' <summary>
    ''' The timer is stopped first so that a new interval starts a fresh countdown. "-0-" stays on
    ''' the label while auto refresh is off.
    ''' </summary>
    Private Sub ResetTimerDashBoard()
        TimerDashboard.Stop()
        TimerDashboard.Enabled = False
        Me.lblProximaExecucao.Text = "-0-"
        If chkHabilitarAutoRefreshDashTicketTSPED.Checked Then
            ' With 5 minutes at 10:00:00, the label shows 10:05:00 and the interval is 300000 ms.
            Me.lblProximaExecucao.Text = Format(DateAdd(DateInterval.Minute, Val(txtMinutosAutoRefreshDashTicketTSPED.Text), Now), "HH:mm:ss")
            TimerDashboard.Interval = Val(txtMinutosAutoRefreshDashTicketTSPED.Text) * 60000
            TimerDashboard.Enabled = True
            TimerDashboard.Start()

        End If

        AtualizaMsgStatusDashboard()

    End Sub

    ''' <summary>
    ''' A given message takes priority over the status chosen from the checkbox. DoEvents lets the
    ''' label repaint before the refresh blocks the UI thread.
    ''' </summary>
    Private Sub AtualizaMsgStatusDashboard(Optional ByVal Mensagem As String = "")
        If Mensagem.Trim.Length <> 0 Then
            Me.lblMsgStatus.Text = Mensagem
        ElseIf chkHabilitarAutoRefreshDashTicketTSPED.Checked Then
            Me.lblMsgStatus.Text = "Aguardando..."
        Else
            Me.lblMsgStatus.Text = "Refesh Manual."
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Scheduled and manual refreshes share one path. That handler stops the timer first, so
    ''' DoEvents cannot deliver another tick in the middle of a refresh.
    ''' </summary>
    Private Sub TimerDashboard_Tick(sender As Object, e As EventArgs) Handles TimerDashboard.Tick
        btnRefreshDashboard_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Reloads the dashboard: ticket totals per status (procedure function 'D') into the four status
    ''' bars, and the inboxes with most tickets (function 'T') into the two top-10 lists, status X
    ''' and N. Each top-10 bar's Tag holds "inbox|centralizer" for barTop10_Click. The timer then
    ''' restarts from now.
    ''' </summary>
    Private Sub btnRefreshDashboard_Click(sender As Object, e As EventArgs) Handles btnRefreshDashboard.Click
        TimerDashboard.Stop()
        AtualizaMsgStatusDashboard("Atualizando...")
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim oTSPED As New TSPED
            Dim Tabela As New DataTable
            oTSPED.RefreshDashBoard(ConnectionStringDB2, PerfilUsuario, Tabela, cmbCentralizador, cmbCaixaEntrada, "", "", UsuarioLogin, UsuarioLogin)
            Dim Total As Integer = 0
            ' Each status bar's maximum is the overall total, so a bar shows that status's share;
            ' 30 of 120 fills a quarter. With no Qtde column, every bar stays at zero.
            If Tabela.Columns.Contains("Qtde") Then Total = Val(Tabela.Compute("SUM(Qtde)", "").ToString)
            For Each Status As String In New String() {"E", "R", "X", "N"}
                Dim Qtde As Integer = 0
                If Tabela.Columns.Contains("Qtde") Then Qtde = Val(Tabela.Compute("SUM(Qtde)", "Status = '" & Status & "'").ToString)
                ' Controls are found by name in all child containers and the first match is used,
                ' so barStatusE through barStatusN and their txtStatus labels must exist.
                Dim Barra As ProgressBar = Me.Controls.Find("barStatus" & Status, True)(0)
                Barra.Maximum = System.Math.Max(Total, 1)
                Barra.Value = Qtde
                Me.Controls.Find("txtStatus" & Status, True)(0).Text = "(" & Qtde & ")"
            Next

            ' A fresh table keeps the top-10 rows separate from the status totals.
            Tabela = New DataTable
            oTSPED.RefreshDashBoardTop10(ConnectionStringDB2, PerfilUsuario, Tabela, cmbCentralizador)
            ' The suffix "" fills the lists for status X and "Cad" fills those for status N. Rows
            ' are sorted descending, so row 0 sets every bar's maximum; with counts of 50 and 20,
            ' the second bar fills 40%.
            For Each Sufixo As String In New String() {"", "Cad"}
                Dim Linhas() As DataRow = {}
                If Tabela.Columns.Contains("Status") Then Linhas = Tabela.Select("Status = '" & IIf(Sufixo = "", "X", "N") & "'", "Qtde DESC")
                For i As Integer = 1 To 10
                    Dim Barra As ProgressBar = Me.Controls.Find("barQT" & i & Sufixo, True)(0)
                    Dim Nome As System.Windows.Forms.Control = Me.Controls.Find("lblQT" & i & Sufixo, True)(0)
                    Dim Quantidade As System.Windows.Forms.Control = Me.Controls.Find("txtQT" & i & Sufixo, True)(0)
                    ' Each slot is blanked first, so lists with fewer than ten inboxes leave the
                    ' remaining slots empty.
                    Barra.Value = 0
                    Nome.Text = ""
                    Quantidade.Text = ""
                    If i <= Linhas.Length Then
                        Barra.Maximum = System.Math.Max(Val(Linhas(0)("Qtde").ToString), 1)
                        Barra.Value = Val(Linhas(i - 1)("Qtde").ToString)
                        Barra.Tag = Linhas(i - 1)("CaixaEntrada").ToString & "|" & Linhas(i - 1)("Centralizador").ToString
                        Nome.Text = Linhas(i - 1)("CaixaEntrada").ToString & " " & Linhas(i - 1)("Nome").ToString
                        Quantidade.Text = "(" & Barra.Value & ")"
                    End If
                Next
            Next
        Finally
            Me.Cursor = Cursors.Default
            ' This sits in Finally, so the cursor and timer are reset even if loading throws; the
            ' exception still reaches the caller.
            ResetTimerDashBoard()
        End Try
    End Sub

End Class
