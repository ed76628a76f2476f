' Stand-in for Microsoft Excel: Microsoft.Office.Interop.Excel.Worksheet, Range and Font.
' A sheet keeps the values put in its cells; formats and widths are accepted and not applied.
Namespace Microsoft.Office.Interop.Excel

    Public Class Worksheet
        Friend Const MaxRows As Integer = 1048576
        Friend Const MaxColumns As Integer = 16384

        Private ReadOnly _values As New Dictionary(Of Long, Object)
        Private _lastRow, _lastColumn As Integer

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns, Range.Kind.Cells)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns, Range.Kind.Rows)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns, Range.Kind.Columns)
            End Get
        End Property

        ' Pastes the clipboard's text (a line a row, cells split by tabs) from cell A1 on.
        Public Sub Paste()
            ' Real Excel's Worksheet.Paste takes optional Destination and Link arguments and
            ' pastes at the current selection; this stub takes neither and always starts at A1.
            Dim lines = System.Windows.Forms.Clipboard.GetText().Split({vbCrLf, vbLf}, StringSplitOptions.None)
            For r = 1 To lines.Length
                Dim values = lines(r - 1).Split(ControlChars.Tab)
                For c = 1 To values.Length
                    SetValue(r, c, values(c - 1))
                Next
            Next
        End Sub

        Friend Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
            Dim value As Object = Nothing
            _values.TryGetValue(CLng(row) * MaxColumns + column, value)
            Return value
        End Function

        Friend Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse "".Equals(value) Then
                _values.Remove(CLng(row) * MaxColumns + column)
                Return
            End If
            _values(CLng(row) * MaxColumns + column) = value
            _lastRow = Math.Max(_lastRow, row)
            _lastColumn = Math.Max(_lastColumn, column)
        End Sub

        Friend Sub Save(ByVal fileName As String)
            Using w As New IO.StreamWriter(fileName)
                For r = 1 To _lastRow
                    Dim values(_lastColumn - 1) As String
                    For c = 1 To _lastColumn
                        values(c - 1) = Convert.ToString(GetValue(r, c))
                    Next
                    w.WriteLine(String.Join(ControlChars.Tab, values))
                Next
            End Using
        End Sub
    End Class

    Public Class Range
        Implements IEnumerable

        ' What Item and For Each step through: cells (row by row), rows or columns.
        Friend Enum Kind
            Cells
            Rows
            Columns
        End Enum

        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _row, _column, _rowCount, _columnCount As Integer
        Private ReadOnly _kind As Kind

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer, ByVal kind As Kind)
            _sheet = sheet
            _row = row
            _column = column
            _rowCount = rowCount
            _columnCount = columnCount
            _kind = kind
        End Sub

        ' With two indexes, the cell at that row and column of the range; with one, the n-th
        ' cell, row or column. Setting it sets that cell's value.
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Return At(CInt(RowIndex), ColumnIndex)
            End Get
            Set(ByVal value As Object)
                At(CInt(RowIndex), ColumnIndex).Value = value
            End Set
        End Property

        Private Function At(ByVal index As Integer, ByVal column As Object) As Range
            If column IsNot Nothing Then Return New Range(_sheet, _row + index - 1, _column + CInt(column) - 1, 1, 1, Kind.Cells)
            Select Case _kind
                Case Kind.Rows
                    Return New Range(_sheet, _row + index - 1, _column, 1, _columnCount, Kind.Cells)
                Case Kind.Columns
                    Return New Range(_sheet, _row, _column + index - 1, _rowCount, 1, Kind.Cells)
                Case Else
                    Return New Range(_sheet, _row + (index - 1) \ _columnCount, _column + (index - 1) Mod _columnCount, 1, 1, Kind.Cells)
            End Select
        End Function

        ' The value of the first cell; setting it sets every cell of the range.
        Public Property Value As Object
            Get
                ' For a range of more than one cell, real Excel gives a two-dimensional array of
                ' values; this stub gives only the first cell's value.
                Return _sheet.GetValue(_row, _column)
            End Get
            Set(ByVal v As Object)
                For r = _row To _row + _rowCount - 1
                    For c = _column To _column + _columnCount - 1
                        _sheet.SetValue(r, c, v)
                    Next
                Next
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return If(_kind = Kind.Rows, _rowCount, If(_kind = Kind.Columns, _columnCount, _rowCount * _columnCount))
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(_sheet, _row, _column, _rowCount, _columnCount, Kind.Cells)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(_sheet, 1, _column, Worksheet.MaxRows, _columnCount, Kind.Columns)
            End Get
        End Property

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(_sheet, _row, 1, _rowCount, Worksheet.MaxColumns, Kind.Rows)
            End Get
        End Property

        Public ReadOnly Property Font As New Font()
        Public Property NumberFormat As Object = "General"
        Public Property WrapText As Object

        Public Sub AutoFit()
        End Sub

        Public Iterator Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            For i = 1 To Count
                Yield At(i, Nothing)
            Next
        End Function
    End Class

    Public Class Font
        Public Property Bold As Object
    End Class

End Namespace
