' Builds the columns, rows and look of a DataGridView of DI records from one delimited string, and
' converts Brazilian state identifiers between two-digit numeric codes and two-letter
' abbreviations. The grid routine first creates ten fixed columns, then fills rows by position
' from the text, and only then applies the grid-wide settings. Records are split on '*' and their
' fields on ';', so each field's position picks its column. The state converter is a standalone
' lookup that returns an empty string when nothing matches.
Imports System.Data.SqlClient
Imports System.Net.NetworkInformation

Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call, so it can be called again with new data.
    ''' DadosDI must not be Nothing, because Trim is called on it directly.
    ''' </summary>
    Public Sub FormataDataGridDI(ByRef DataGridDI As DataGridView, ByVal DadosDI As String)
        ' Removing every column also leaves the grid with no rows, so the fill loop below can use
        ' the record index as the row index.
        DataGridDI.Columns.Clear()

        '-- Colunas do DataGrid
        DataGridDI.Columns.Add("nDI", "Numero DI")
        ' Column order is the field order of each record: the fill loop writes field i into cell
        ' i. Reordering or inserting columns changes which field lands where.
        DataGridDI.Columns.Item("nDI").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridDI.Columns.Item("nDI").Width = 75
        DataGridDI.Columns.Item("nDI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridDI.Columns.Add("dDI", "Data DI")
        DataGridDI.Columns.Item("dDI").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridDI.Columns.Item("dDI").Width = 70
        DataGridDI.Columns.Item("dDI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridDI.Columns.Add("xLocDesemb", "Local de Desembaraço")
        DataGridDI.Columns.Item("xLocDesemb").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridDI.Columns.Item("xLocDesemb").Width = 125
        DataGridDI.Columns.Item("xLocDesemb").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridDI.Columns.Add("UFDesemb", "UF")
        DataGridDI.Columns.Item("UFDesemb").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridDI.Columns.Item("UFDesemb").Width = 25
        DataGridDI.Columns.Item("UFDesemb").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridDI.Columns.Add("dDesemb", "Data Desembaraço")
        DataGridDI.Columns.Item("dDesemb").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridDI.Columns.Item("dDesemb").Width = 80
        DataGridDI.Columns.Item("dDesemb").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridDI.Columns.Add("cExportador", "Exportador")
        DataGridDI.Columns.Item("cExportador").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridDI.Columns.Item("cExportador").Width = 90
        DataGridDI.Columns.Item("cExportador").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridDI.Columns.Add("nAdicao", "Nro. Adic")
        DataGridDI.Columns.Item("nAdicao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridDI.Columns.Item("nAdicao").Width = 38
        DataGridDI.Columns.Item("nAdicao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridDI.Columns.Add("nSeqAdic", "Seq. Adic")
        DataGridDI.Columns.Item("nSeqAdic").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridDI.Columns.Item("nSeqAdic").Width = 38
        DataGridDI.Columns.Item("nSeqAdic").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridDI.Columns.Add("cFabricante", "Fabricante")
        DataGridDI.Columns.Item("cFabricante").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridDI.Columns.Item("cFabricante").Width = 90
        DataGridDI.Columns.Item("cFabricante").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridDI.Columns.Add("vDescDI", "Val. Desc. Adic.")
        DataGridDI.Columns.Item("vDescDI").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridDI.Columns.Item("vDescDI").Width = 90
        ' The value column is the only one aligned right; every other column is aligned left.
        DataGridDI.Columns.Item("vDescDI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' One empty string per column. Each new row is added from this array, so when a record has
        ' fewer than ten fields its remaining cells stay blank.
        Dim DadosItemDI(9) As String
        DadosItemDI(0) = ""
        DadosItemDI(1) = ""
        DadosItemDI(2) = ""
        DadosItemDI(3) = ""
        DadosItemDI(4) = ""
        DadosItemDI(5) = ""
        DadosItemDI(6) = ""
        DadosItemDI(7) = ""
        DadosItemDI(8) = ""
        DadosItemDI(9) = ""

        ' Empty or whitespace-only input gives a grid with columns and no rows.
        If DadosDI.Trim.Length <> 0 Then
            ' For example, "abc; 1 ;x*def" becomes two records. The first fills the first three
            ' cells with "ABC", "1" and "X", and the second fills only its first cell with "DEF".
            ' A trailing '*' or two '*' in a row produce a fully blank row.
            Dim LinhaDIs = DadosDI.Split("*"c)
            For LinhaDI = 0 To LinhaDIs.Length - 1
                ' The row is added before its cells are written, so Rows(LinhaDI) below refers to
                ' this new row.
                DataGridDI.Rows.Add(DadosItemDI)

                Dim ArrayItens = LinhaDIs(LinhaDI).Split(";"c)
                For i = 0 To ArrayItens.Length - 1
                    ' Fields past the tenth column are dropped without error.
                    If i > DataGridDI.Columns.Count - 1 Then
                        Exit For
                    End If
                    ' Values are stored trimmed and upper-cased as text, so any dates or amounts
                    ' are shown exactly as supplied, with no parsing.
                    DataGridDI.Rows(LinhaDI).Cells(i).Value = ArrayItens(i).ToUpper.Trim
                Next
            Next
        End If

        ' Settings from here on apply to the whole grid and do not depend on the data loaded.
        DataGridDI.DefaultCellStyle.NullValue = ""
        DataGridDI.DefaultCellStyle.WrapMode = DataGridViewTriState.[False]
        DataGridDI.AllowUserToAddRows = False
        DataGridDI.AllowUserToDeleteRows = False
        DataGridDI.AllowUserToResizeColumns = True
        DataGridDI.AllowUserToResizeRows = False
        Dim style As New DataGridViewCellStyle
        ' Light blue background for alternate rows.
        style.BackColor = Color.FromArgb(CInt((CByte(216))), CInt((CByte(228))), CInt((CByte(248))))
        DataGridDI.AlternatingRowsDefaultCellStyle = style
        DataGridDI.MultiSelect = False
        ' Cells stay editable even though users can neither add nor delete rows.
        DataGridDI.ReadOnly = False
        DataGridDI.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        DataGridDI.RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' Converts in either direction: a numeric code gives its abbreviation, and anything else is
    ''' treated as an abbreviation and gives its code.
    ''' </summary>
    Public Function CodigoUFCodigo(ByVal UF_Codigo As String) As String
        Dim RetornoUF As String = ""
        ' IsNumeric only picks the direction of the lookup. Matching is exact string equality, so
        ' "35" gives "SP", but " 35" or "035" give "".
        If IsNumeric(UF_Codigo) Then
            If UF_Codigo = "11" Then RetornoUF = "RO"
            If UF_Codigo = "12" Then RetornoUF = "AC"
            If UF_Codigo = "13" Then RetornoUF = "AM"
            If UF_Codigo = "14" Then RetornoUF = "RR"
            If UF_Codigo = "15" Then RetornoUF = "PA"
            If UF_Codigo = "16" Then RetornoUF = "AP"
            If UF_Codigo = "17" Then RetornoUF = "TO"
            If UF_Codigo = "21" Then RetornoUF = "MA"
            If UF_Codigo = "22" Then RetornoUF = "PI"
            If UF_Codigo = "23" Then RetornoUF = "CE"
            If UF_Codigo = "24" Then RetornoUF = "RN"
            If UF_Codigo = "25" Then RetornoUF = "PB"
            If UF_Codigo = "26" Then RetornoUF = "PE"
            If UF_Codigo = "27" Then RetornoUF = "AL"
            If UF_Codigo = "28" Then RetornoUF = "SE"
            If UF_Codigo = "29" Then RetornoUF = "BA"
            If UF_Codigo = "31" Then RetornoUF = "MG"
            If UF_Codigo = "32" Then RetornoUF = "ES"
            If UF_Codigo = "33" Then RetornoUF = "RJ"
            If UF_Codigo = "35" Then RetornoUF = "SP"
            If UF_Codigo = "41" Then RetornoUF = "PR"
            If UF_Codigo = "42" Then RetornoUF = "SC"
            If UF_Codigo = "43" Then RetornoUF = "RS"
            If UF_Codigo = "50" Then RetornoUF = "MS"
            If UF_Codigo = "51" Then RetornoUF = "MT"
            If UF_Codigo = "52" Then RetornoUF = "GO"
            If UF_Codigo = "53" Then RetornoUF = "DF"
        Else
            ' Abbreviations must be upper case: "SP" gives "35", but "sp" gives "".
            If UF_Codigo = "RO" Then RetornoUF = "11"
            If UF_Codigo = "AC" Then RetornoUF = "12"
            If UF_Codigo = "AM" Then RetornoUF = "13"
            If UF_Codigo = "RR" Then RetornoUF = "14"
            If UF_Codigo = "PA" Then RetornoUF = "15"
            If UF_Codigo = "AP" Then RetornoUF = "16"
            If UF_Codigo = "TO" Then RetornoUF = "17"
            If UF_Codigo = "MA" Then RetornoUF = "21"
            If UF_Codigo = "PI" Then RetornoUF = "22"
            If UF_Codigo = "CE" Then RetornoUF = "23"
            If UF_Codigo = "RN" Then RetornoUF = "24"
            If UF_Codigo = "PB" Then RetornoUF = "25"
            If UF_Codigo = "PE" Then RetornoUF = "26"
            If UF_Codigo = "AL" Then RetornoUF = "27"
            If UF_Codigo = "SE" Then RetornoUF = "28"
            If UF_Codigo = "BA" Then RetornoUF = "29"
            If UF_Codigo = "MG" Then RetornoUF = "31"
            If UF_Codigo = "ES" Then RetornoUF = "32"
            If UF_Codigo = "RJ" Then RetornoUF = "33"
            If UF_Codigo = "SP" Then RetornoUF = "35"
            If UF_Codigo = "PR" Then RetornoUF = "41"
            If UF_Codigo = "SC" Then RetornoUF = "42"
            If UF_Codigo = "RS" Then RetornoUF = "43"
            If UF_Codigo = "MS" Then RetornoUF = "50"
            If UF_Codigo = "MT" Then RetornoUF = "51"
            If UF_Codigo = "GO" Then RetornoUF = "52"
            If UF_Codigo = "DF" Then RetornoUF = "53"
        End If
        ' Any unrecognised input returns an empty string rather than raising an error, so callers
        ' must check for "".
        Return RetornoUF
    End Function

End Class
