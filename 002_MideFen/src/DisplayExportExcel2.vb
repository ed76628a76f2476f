''' <summary>
''' Dialog that exports the data behind the grid dgvName to a CSV or XLSX file. A caller can preset
''' Filename, which Load shows and locks. Otherwise btnBrowse picks the path, and the format options
''' rewrite its extension. btnOK removes any existing file and turns the grid's data source into a
''' DataTable. It then passes that table to the chosen exporter, optionally opens the result, and
''' closes the form.
''' </summary>
Public Class DisplayExportExcel2

    Public Filename As String = ""
    Private Interrompeu As Boolean = False
    Private Funcoes As New TORROREXMonitorFuncoes()

    Private Sub DisplayExportExcel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.lblFilename.Text = ""
        If Me.Filename.Trim.Length <> 0 Then
            ' A preset name without an extension gets one from the option checked at load time, so
            ' "C:\REL\VENDAS" becomes "C:\REL\VENDAS.XLSX" when optXLS is checked. Disabling
            ' browse keeps that path fixed.
            If IO.Path.GetExtension(Me.Filename).Trim.Length = 0 Then Me.Filename = IO.Path.ChangeExtension(Me.Filename, IIf(Me.optXLS.Checked, "XLSX", "CSV"))
            Me.lblFilename.Text = Me.Filename
            Me.btnBrowse.Enabled = False
        End If
    End Sub
    Private Sub DisplayExportExcel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Interrompeu = True
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.lblFilename.Text.Trim.Length = 0 Then
            MsgBox("Nenhum Arquivo Informado para a Exportação!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        Else
            ' An existing target is deleted first. If deletion fails, for example because the file
            ' is open elsewhere, a new exception with a user-facing message is raised.
            If IO.File.Exists(Me.lblFilename.Text) Then
                Try
                    IO.File.Delete(Me.lblFilename.Text)
                Catch ex As Exception
                    Throw New Exception("Erro ao Iniciar a Exportação para o Arquivo Ja Existente. Verifique se o mesmo não se Encontra Aberto.")
                End Try
            End If

        End If


        Try
            Dim dt As New DataTable
            Dim dtsrc As New Object
            dtsrc = New Object
            dtsrc = Me.dgvName.DataSource

            ' Type names are matched case-insensitively. A DataSet contributes its first table, a
            ' BindingSource its DataSource, and a DataView a copy from ToTable. Any other type
            ' leaves dt as the empty new table.
            If dtsrc.GetType.Name.ToUpper = "DataTable".ToUpper Then
                dt = dtsrc
            ElseIf dtsrc.GetType.Name.ToUpper = "DataSet".ToUpper Then
                dt = dtsrc.Tables(0)
            ElseIf dtsrc.GetType.Name.ToUpper = "BindingSource".ToUpper Then
                dt = dtsrc.DataSource
            ElseIf dtsrc.GetType.Name.ToUpper = "DataView".ToUpper Then
                dt = dtsrc.ToTable
            End If

            If Me.optCSV.Checked Then
                Dim ex As New ExportarCSVGenerica
                ex.Salvar(Me.lblFilename.Text, dt)
            End If

            If Me.optXLS.Checked Then
                ' The Open XML exporter takes a DataSet, so a copy of the table is wrapped in one.
                ' The grid itself is also passed along.
                Dim dst As New DataSet()
                dst.Tables.Add(dt.Copy)
                Dim ex As New ExportarExcelUsingOpenXml()
                ex.ExportDSToExcel(dst, Me.lblFilename.Text, dgvName)
            End If
            MsgBox("Exportação Concluída Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
            If Me.chkAbrir.Checked Then
                Process.Start(Me.lblFilename.Text)
            End If
        Catch ex As Exception
            ' Only the original message travels to the caller.
            Throw New Exception(ex.Message)
        End Try

        ' The form is closed and disposed only after a successful export, since any exception
        ' leaves this method earlier.
        Me.btnCancela_Click(sender, e)
        Application.DoEvents()
    End Sub
    Private Sub btnCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancela.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim sdlg As New SaveFileDialog()
        sdlg.FileName = ""
        If Me.optXLS.Checked Then
            sdlg.DefaultExt = "xlsx"
            sdlg.Filter = "Planilha Excel|*.XLS*"
        ElseIf Me.optCSV.Checked Then
            sdlg.DefaultExt = "csv"
            sdlg.Filter = "CSV Excel|*.CSV"
        End If

        If sdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The chosen path is stored in upper case.
            Me.lblFilename.Text = sdlg.FileName.ToUpper
        Else
            Me.lblFilename.Text = ""

            MsgBox("Nenhuma Pasta/Arquivo Selecionado Para Salvar!", MsgBoxStyle.Exclamation, "MENSAGEM")
        End If
    End Sub
    Private Sub optFormatos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCSV.CheckedChanged, optXLS.CheckedChanged
        If Me.optXLS.Checked Then
            ' The extension text is swapped case-insensitively, so "C:\REL\VENDAS.CSV" becomes
            ' "C:\REL\VENDAS.XLSX".
            Me.lblFilename.Text = Replace(Me.lblFilename.Text, ".CSV", ".XLSX", Compare:=CompareMethod.Text)
        ElseIf Me.optCSV.Checked Then
            Me.lblFilename.Text = Replace(Me.lblFilename.Text, ".XLSX", ".CSV", Compare:=CompareMethod.Text)
        End If
    End Sub

End Class
