Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

''' <summary>
''' Planilhas .xlsx pelo Open XML SDK: grava cada tabela de um DataSet numa aba (cabeçalhos da
''' grid quando a coluna está nela) e lê a primeira aba para uma DataTable (primeira linha = nomes).
''' </summary>
Public Class ExportarExcelUsingOpenXml

    ''' <summary>
    ''' Every value is written as a string cell, so numbers and dates become text in the sheet. dgv
    ''' may be Nothing, in which case headers are the raw column names. The package is written out
    ''' when the Using block disposes it.
    ''' </summary>
    Public Sub ExportDSToExcel(ByVal ds As DataSet, ByVal destination As String, ByVal dgv As DataGridView)
        Using workbook As SpreadsheetDocument = SpreadsheetDocument.Create(destination, SpreadsheetDocumentType.Workbook)
            workbook.AddWorkbookPart()
            workbook.WorkbookPart.Workbook = New Workbook()
            workbook.WorkbookPart.Workbook.Sheets = New Sheets()
            Dim sheetId As UInteger = 1
            For Each table As DataTable In ds.Tables
                Dim sheetPart As WorksheetPart = workbook.WorkbookPart.AddNewPart(Of WorksheetPart)()
                Dim sheetData As New SheetData()
                sheetPart.Worksheet = New Worksheet(sheetData)
                Dim sheets As Sheets = workbook.WorkbookPart.Workbook.GetFirstChild(Of Sheets)()
                ' A blank table name falls back to "Plan" plus the running sheet id; for example,
                ' the third table with no name becomes "Plan3".
                sheets.Append(New Sheet() With {.Id = workbook.WorkbookPart.GetIdOfPart(sheetPart), .SheetId = sheetId, .Name = If(table.TableName.Trim.Length = 0, "Plan" & sheetId, table.TableName)})
                sheetId += 1UI

                Dim headerRow As New Row()
                For Each column As DataColumn In table.Columns
                    Dim Titulo As String = column.ColumnName
                    If dgv IsNot Nothing AndAlso dgv.Columns.Contains(column.ColumnName) Then Titulo = dgv.Columns(column.ColumnName).HeaderText
                    headerRow.AppendChild(New Cell() With {.DataType = CellValues.String, .CellValue = New CellValue(Titulo)})
                Next
                sheetData.AppendChild(headerRow)

                For Each dsrow As DataRow In table.Rows
                    Dim newRow As New Row()
                    For Each col As DataColumn In table.Columns
                        ' A DBNull value's ToString is an empty string, so null fields become
                        ' empty cells.
                        newRow.AppendChild(New Cell() With {.DataType = CellValues.String, .CellValue = New CellValue(dsrow(col).ToString())})
                    Next
                    sheetData.AppendChild(newRow)
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' New columns come from the first row and are added after any columns dt already has; a
    ''' repeated name makes Columns.Add throw, and a blank name gets an automatic "ColumnN" name.
    ''' </summary>
    Public Sub ImportExcel(ByRef dt As DataTable, ByVal Path As String, ByVal Progresso As ToolStripProgressBar, ByVal lblRegistro As ToolStripStatusLabel)
        Using doc As SpreadsheetDocument = SpreadsheetDocument.Open(Path, False)
            Dim wbPart As WorkbookPart = doc.WorkbookPart
            Dim sheet As Sheet = wbPart.Workbook.Descendants(Of Sheet)().First()
            Dim wsPart As WorksheetPart = CType(wbPart.GetPartById(sheet.Id), WorksheetPart)
            Dim rows = wsPart.Worksheet.Descendants(Of Row)().ToList()
            Progresso.Visible = True
            lblRegistro.Visible = True
            ' Max keeps the maximum at least 1, so an empty sheet does not set the progress bar's
            ' maximum to 0.
            Progresso.Maximum = System.Math.Max(rows.Count, 1)
            For r As Integer = 0 To rows.Count - 1
                Dim valores As New List(Of String)
                For Each c As Cell In rows(r).Elements(Of Cell)()
                    Dim coluna As Integer = ColunaDaReferencia(If(c.CellReference Is Nothing, "", c.CellReference.Value))
                    ' Stored rows omit empty cells, so blanks are padded to keep positions. With
                    ' cells A1 and C1, A goes to index 0, then one "" is added before C lands at
                    ' index 2. A missing reference gives -1, which simply appends.
                    While valores.Count < coluna : valores.Add("") : End While
                    valores.Add(ValorCelula(wbPart, c))
                Next
                If r = 0 Then
                    For Each nome As String In valores
                        dt.Columns.Add(nome)
                    Next
                Else
                    Dim linha As DataRow = dt.NewRow()
                    ' Values beyond the header count are dropped, and columns past a short row's
                    ' last value stay DBNull.
                    For i As Integer = 0 To System.Math.Min(valores.Count, dt.Columns.Count) - 1
                        linha(i) = valores(i)
                    Next
                    dt.Rows.Add(linha)
                End If
                Progresso.Value = r + 1
                ' The label shows the zero-based row index, while the bar advances to r + 1.
                lblRegistro.Text = "Registro: " & r
                ' DoEvents lets the form repaint and update the progress bar during a long import.
                Application.DoEvents()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Leading letters are read as base 26 with A = 1, stopping at the first non-letter, and the
    ''' result is converted to a zero-based index. For "AB12", 1 × 26 + 2 = 28, so the method
    ''' returns 27.
    ''' </summary>
    Private Function ColunaDaReferencia(ByVal Referencia As String) As Integer
        Dim coluna As Integer = 0
        For Each ch As Char In Referencia
            If Not Char.IsLetter(ch) Then Exit For
            coluna = coluna * 26 + (Asc(Char.ToUpper(ch)) - Asc("A"c) + 1)
        Next
        Return coluna - 1
    End Function

    ''' <summary>
    ''' Shared-string cells hold an index into the workbook's string table. Inline strings carry
    ''' their text inside the cell. Any other cell returns its raw stored text, so numbers come back
    ''' unformatted.
    ''' </summary>
    Private Function ValorCelula(ByVal wbPart As WorkbookPart, ByVal c As Cell) As String
        If c.DataType IsNot Nothing AndAlso c.DataType.Value = CellValues.SharedString Then
            Return wbPart.SharedStringTablePart.SharedStringTable.ElementAt(CInt(c.CellValue.Text)).InnerText
        ElseIf c.DataType IsNot Nothing AndAlso c.DataType.Value = CellValues.InlineString Then
            Return c.InnerText
        End If
        Return If(c.CellValue Is Nothing, "", c.CellValue.Text)
    End Function

End Class
