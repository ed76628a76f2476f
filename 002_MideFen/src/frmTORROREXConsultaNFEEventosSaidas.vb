' A Windows Forms screen that loads records for a date range into a grid, formats the grid,
' exports it to Excel and prints a report from it. The grid and the report both come from NFEEVE
' objects, each built from the two public connection strings and CaixaEntrada. The caller sets
' these fields, which stay empty strings otherwise. Any change to a date picker clears the grid's
' columns, so Excel export and the report only see data from the last refresh.
Imports RalvaNia
Imports System
Imports System.data
Imports System.data.oledb
Imports Microsoft.win32

Public Class frmTORROREXConsultaNFEEventosSaidas

    ''' <summary>
    ''' Used only by the Excel export.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    Public CaixaEntrada As String = ""
    Public CaixaEntradaNome As String = ""

    Public MySettingsConnectionStringDB2 As String = ""
    Public MySettingsConnectionStringDB As String = ""

    ''' <summary>
    ''' Both pickers start at the current date, so the default range is a single day.
    ''' </summary>
    Private Sub RaldaTorArq_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDe.Value = Now
        txtAte.Value = txtDe.Value
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' The picker texts are converted with CDate before comparing. For example, start 10 and
        ' end 9 gives a negative result, and no query runs. Equal dates are accepted.
        If DateTime.Compare(CDate(txtAte.Text), CDate(txtDe.Text)) < 0 Then
            MsgBox("Data Final Deve Ser Maior ou Igual a Data Inicial!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        ' A new NFEEVE is created on every refresh, using the current connection strings and
        ' CaixaEntrada.
        Dim TORROREX As New NFEEVE(MySettingsConnectionStringDB2, MySettingsConnectionStringDB, "S", CaixaEntrada)
        Try
            ' The key filter is trimmed but the NFE filter is passed exactly as typed. Nothing is
            ' passed as the fifth argument.
            TORROREX.PopulaGridNotasNFEEventosSaidas(DataGridView1, CaixaEntrada, txtDe.Text, txtAte.Text, Nothing, txtFiltroChave.Text.Trim, txtFiltroNFE.Text)
            ' Formatting runs only when the fill produced columns, so an empty result leaves the
            ' grid untouched.
            If DataGridView1.Columns.Count > 0 Then FormataGridNFE()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
        End Try
    End Sub

    Private Sub txtDe_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDe.ValueChanged
        DataGridView1.Columns.Clear()
        ' Changing the start date overwrites the end date, so the start date has to be picked
        ' before the end date.
        txtAte.Value = txtDe.Value
    End Sub

    Private Sub txtAte_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAte.ValueChanged
        DataGridView1.Columns.Clear()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnLimparFiltros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimparFiltros.Click
        txtFiltroChave.Text = ""
        txtFiltroNFE.Text = ""
    End Sub

    Private Sub FormataGridNFE()
        DataGridView1.DefaultCellStyle.NullValue = ""
        Dim i As Integer
        ' Both branches set DisplayedCells, so the last column is sized like every other column.
        For i = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns.Item(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            If i = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns.Item(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridView1.Columns.Item(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next
        DataGridView1.ScrollBars = ScrollBars.Both
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False
        Dim grisClaro As New DataGridViewCellStyle
        grisClaro.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = grisClaro
        ' Rows can be selected, several at a time, but not edited.
        DataGridView1.MultiSelect = True
        DataGridView1.ReadOnly = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.RowHeadersVisible = False
    End Sub


    Private Sub btnExcel_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        ' Answering No returns before any export starts.
        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." _
         & vbNewLine & vbNewLine & "Exportar?", MsgBoxStyle.YesNo Or _
            MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        Funcoes.ExportToExcel(DataGridView1, "", False, False)
    End Sub

    Private Sub ImprimirRelatórioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirRelatórioToolStripMenuItem.Click
        ' The report receives the grid as well as the picker texts, so it depends on the last
        ' refresh.
        Dim TORROREX As New NFEEVE(MySettingsConnectionStringDB2, MySettingsConnectionStringDB, "S", CaixaEntrada)
        Try
            TORROREX.RelNFEEventosSaidas(CaixaEntrada, CaixaEntradaNome, txtDe.Text, txtAte.Text, DataGridView1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
        End Try
    End Sub

End Class
