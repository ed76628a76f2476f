' Copies the visible contents of the grid dgvName into a new Excel workbook through COM automation
' the first time the form is activated, reporting progress in ProgressBar1, lblCelulas and
' lblRegistros. When more than one row is selected, only the selected rows are exported; otherwise
' the whole grid is. The KeyDown handler sets Interrompeu, and the loop checks it after each
' written cell, with Application.DoEvents once per row letting queued key presses run. A non-blank
' Filename is saved and Excel quits; a blank one leaves Excel open for the user.
Imports System.Data.OleDb

Public Class DisplayExportExcel
    ''' <summary>
    ''' Must be assigned before activation; if it is Nothing, Filename.Trim throws inside the Try
    ''' and the error message is shown.
    ''' </summary>
    Public Filename As String
    Private Interrompeu As Boolean = False
    ''' <summary>
    ''' Activated fires whenever the form regains focus, so this flag limits the export to one run.
    ''' </summary>
    Private PrimeiraVez As Boolean = True
    Private Sub ExportExcel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If PrimeiraVez Then
            Dim ExcelApp As Excel.Application
            ExcelApp = New Excel.ApplicationClass
            ' Cleared before any work so that an Activated event raised during DoEvents cannot
            ' start a second export.
            PrimeiraVez = False
            Dim objBook As Excel.Workbook
            Dim objSheet As Excel.Worksheet
            Try
                Dim x As Short
                objBook = ExcelApp.Workbooks.Add()
                objSheet = objBook.Worksheets(1)
                ' x advances only for visible columns, so headers line up with the data columns,
                ' which skip hidden cells the same way.
                x = 1
                For Each col As DataGridViewColumn In dgvName.Columns
                    If col.Visible = True Then
                        objSheet.Cells(1, x) = col.HeaderText
                        objSheet.Cells(1, x).Font.Bold = True
                        x = x + 1
                    End If
                Next
                Dim LINHA As Integer = 2
                ' The sheet's untouched default format is kept here so non-text cells can be reset
                ' to it.
                Dim OldFormat As Object = objSheet.Cells.NumberFormat
                ' With three selected rows, only those three are exported; with one or no selected
                ' row, every row is.
                If dgvName.SelectedRows.Count > 1 Then
                    With ProgressBar1
                        .Maximum = dgvName.SelectedRows.Count
                        .Value = 0
                    End With
                    ' ColumnCount includes hidden columns, so 10 rows by 4 columns shows 40 cells
                    ' even if fewer are written.
                    lblCelulas.Text = "(" & CStr(ProgressBar1.Maximum) & " linhas x " & dgvName.ColumnCount & " colunas = " & CStr(ProgressBar1.Maximum * dgvName.ColumnCount) & " Células)"
                    For Each lin As DataGridViewRow In dgvName.Rows
                        ' Walking Rows instead of SelectedRows keeps grid order; skipping before
                        ' the increment makes progress end exactly at Maximum.
                        If Not lin.Selected Then Continue For
                        ProgressBar1.Value += 1
                        lblRegistros.Text = "Linha: " & ProgressBar1.Value & "/" & ProgressBar1.Maximum
                        Application.DoEvents()
                        If lin.Visible = True Then
                            Dim col As Integer = 1
                            For Each celC As DataGridViewCell In lin.Cells
                                If celC.Visible = True Then
                                    ' A cell whose Value is Nothing is written as an empty cell.
                                    If TypeOf celC.Value Is DateTime Then
                                        ' The text format stops Excel from reinterpreting the date
                                        ' by its own locale, so the fifth of March is stored as
                                        ' 05/03 and the year.
                                        objSheet.Cells(LINHA, col).NumberFormat = "@"
                                        objSheet.Cells(LINHA, col) = Format(celC.Value, "dd/MM/yyyy")
                                    Else
                                        ' Numeric strings such as "007" get text format, so Excel
                                        ' keeps the leading zeros.
                                        If IsNumeric(celC.Value) And TypeOf celC.Value Is String Then
                                            objSheet.Cells(LINHA, col).NumberFormat = "@"
                                        Else
                                            ' Numbers and other values get the original format, so
                                            ' Excel stores them as values.
                                            objSheet.Cells(LINHA, col).NumberFormat = OldFormat
                                        End If
                                        objSheet.Cells(LINHA, col) = celC.Value
                                    End If
                                    ' Escape closes the workbook unsaved and quits Excel, then the
                                    ' cleanup below closes the form.
                                    If Interrompeu = True Then
                                        objBook.Close(False)
                                        ExcelApp.Quit()
                                        Exit Try
                                    End If
                                    col += 1
                                End If
                            Next
                            ' LINHA moves only for rows that were written, so hidden rows leave no
                            ' blank lines on the sheet.
                            LINHA += 1
                        End If
                    Next
                Else
                    With ProgressBar1
                        .Maximum = dgvName.Rows.Count
                        .Value = 0
                    End With
                    lblCelulas.Text = "(" & CStr(ProgressBar1.Maximum) & " linhas x " & dgvName.ColumnCount & " colunas = " & CStr(ProgressBar1.Maximum * dgvName.ColumnCount) & " Células)"
                    For Each lin As DataGridViewRow In dgvName.Rows
                        ProgressBar1.Value += 1
                        lblRegistros.Text = "Linha: " & ProgressBar1.Value & "/" & ProgressBar1.Maximum
                        Application.DoEvents()
                        If lin.Visible = True Then
                            Dim col As Integer = 1
                            For Each celC As DataGridViewCell In lin.Cells
                                If celC.Visible = True Then
                                    If TypeOf celC.Value Is DateTime Then
                                        objSheet.Cells(LINHA, col).NumberFormat = "@"
                                        objSheet.Cells(LINHA, col) = Format(celC.Value, "dd/MM/yyyy")
                                    Else
                                        ' Both branches set text format, so in this path every
                                        ' String value is stored as text.
                                        If Not IsNumeric(celC.Value) And TypeOf celC.Value Is String Then
                                            objSheet.Cells(LINHA, col).NumberFormat = "@"
                                        Else
                                            If IsNumeric(celC.Value) And TypeOf celC.Value Is String Then
                                                objSheet.Cells(LINHA, col).NumberFormat = "@"
                                            Else
                                                objSheet.Cells(LINHA, col).NumberFormat = OldFormat
                                            End If
                                        End If
                                        objSheet.Cells(LINHA, col) = celC.Value
                                    End If
                                    If Interrompeu = True Then
                                        objBook.Close(False)
                                        ExcelApp.Quit()
                                        Exit Try
                                    End If
                                    col += 1
                                End If
                            Next
                            LINHA += 1
                        End If
                    Next
                End If
                ' Runs after all data is written, so widths fit the longest values.
                objSheet.Columns.AutoFit()
                If Not Filename.Trim.Length = 0 Then
                    ' The match ignores case, so "dados.csv" is also saved as CSV.
                    If Filename.Trim.ToUpper.IndexOf(".CSV") >= 0 Then
                        ' Any other name uses Excel's default workbook format.
                        objBook.SaveAs(Filename, Excel.XlFileFormat.xlCSV, , , , , Excel.XlSaveAsAccessMode.xlNoChange)
                    Else
                        objBook.SaveAs(Filename, , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
                    End If
                    objBook.Close()
                    ExcelApp.Quit()
                Else
                    ' Excel stays running with the unsaved workbook; the references released below
                    ' do not close it.
                    ExcelApp.Visible = True
                End If
            Catch ex As Exception
                MsgBox("Problema Não Identificado. Mensagem original:" & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                ' Errors while closing are ignored so that Quit still runs.
                Try
                    If objBook IsNot Nothing Then objBook.Close(False)
                Catch
                End Try
                ExcelApp.Quit()
            Finally
            End Try
            ' Dropping the references and forcing collection and finalizers releases the COM
            ' wrappers, so the Excel process can exit.
            objSheet = Nothing
            objBook = Nothing
            ExcelApp = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
            ' Each run ends by closing and disposing the form.
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub DisplayExportExcel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Only sets the flag; the export loop acts on it after its next cell.
            Interrompeu = True
        End If
    End Sub

    Private Sub DisplayExportExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Blanks the labels until the export fills them.
        lblCelulas.Text = ""
        lblRegistros.Text = ""
    End Sub
End Class
