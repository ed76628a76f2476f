' Stand-in for Microsoft Excel: Microsoft.Office.Interop.Excel.Application, Workbooks, Workbook, Sheets.
' No Excel runs here: the workbooks live in memory and show no window.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks()
        Public Property DisplayAlerts As Boolean = True
        Public Property Visible As Boolean

        ' The cells of the active sheet of the active workbook.
        Public ReadOnly Property Cells As Range
            Get
                Return Workbooks.Active.Worksheets.Active.Cells
            End Get
        End Property

        ' The sheets of the active workbook.
        Public ReadOnly Property Worksheets As Sheets
            Get
                Return Workbooks.Active.Worksheets
            End Get
        End Property

        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly _items As New List(Of Workbook)
        Friend Active As Workbook

        Public Function Add() As Workbook
            Active = New Workbook()
            _items.Add(Active)
            Return Active
        End Function

        ' Reads text as Workbook.SaveAs writes it (a line a row, cells split by tabs) into the
        ' first sheet of a new workbook; the other arguments are not read.
        Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing,
                             Optional ByVal Format As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal WriteResPassword As Object = Nothing,
                             Optional ByVal IgnoreReadOnlyRecommended As Object = Nothing, Optional ByVal Origin As Object = Nothing, Optional ByVal Delimiter As Object = Nothing,
                             Optional ByVal Editable As Object = Nothing, Optional ByVal Notify As Object = Nothing, Optional ByVal Converter As Object = Nothing,
                             Optional ByVal AddToMru As Object = Nothing, Optional ByVal Local As Object = Nothing, Optional ByVal CorruptLoad As Object = Nothing) As Workbook
            Dim book = Add()
            Dim lines = IO.File.ReadAllLines(Filename)
            For r = 1 To lines.Length
                Dim values = lines(r - 1).Split(ControlChars.Tab)
                For c = 1 To values.Length
                    book.Worksheets.Active.SetValue(r, c, values(c - 1))
                Next
            Next
            Return book
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Object) As Workbook
            Get
                Return _items(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class _Workbook
        Public ReadOnly Property Worksheets As New Sheets()

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return Worksheets.Active
            End Get
        End Property

        ' Writes the active sheet to Filename as text: a line a row, cells split by tabs,
        ' whatever FileFormat asks for.
        Public Sub SaveAs(Optional ByVal Filename As Object = Nothing, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing,
                          Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal CreateBackup As Object = Nothing,
                          Optional ByVal AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange, Optional ByVal ConflictResolution As Object = Nothing,
                          Optional ByVal AddToMru As Object = Nothing, Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing,
                          Optional ByVal Local As Object = Nothing)
            Worksheets.Active.Save(CStr(Filename))
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing, Optional ByVal RouteWorkbook As Object = Nothing)
        End Sub
    End Class

    Public Class Workbook
        Inherits _Workbook
    End Class

    Public Class Sheets
        Private ReadOnly _items As New List(Of Worksheet)
        Friend Active As Worksheet

        Friend Sub New()
            Active = New Worksheet()
            _items.Add(Active)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                Return _items(CInt(Index) - 1)
            End Get
        End Property

        ' Count new sheets go before Before, else after After, else before the active sheet;
        ' the new sheet becomes the active one.
        Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Type As Object = Nothing) As Object
            Dim pos = If(TypeOf Before Is Worksheet, _items.IndexOf(Before), If(TypeOf After Is Worksheet, _items.IndexOf(After) + 1, _items.IndexOf(Active)))
            Dim n = If(Count Is Nothing OrElse TypeOf Count Is System.Reflection.Missing, 1, CInt(Count))
            For i = 1 To n
                Active = New Worksheet()
                _items.Insert(pos, Active)
            Next
            Return Active
        End Function
    End Class

    Public Enum XlFileFormat
        xlCSV = 6
        xlCSVWindows = 23
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum

    Public Enum XlPlatform
        xlWindows = 2
    End Enum

End Namespace
