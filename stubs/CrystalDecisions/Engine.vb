' Stand-in for Crystal Reports: CrystalDecisions.CrystalReports.Engine (report classes).
' It renders nothing: the calls the program makes are accepted.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Public ReadOnly Property DataDefinition As New DataDefinition()
        Public ReadOnly Property ReportDefinition As New ReportDefinition()

        ' No renderer here: the data is not read.
        Public Sub SetDataSource(ByVal dataSource As Object)
        End Sub

        ' No printer engine here: nothing is printed.
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
        End Sub

        ' No renderer here: there is no print job to release.
        Public Sub Close()
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

    Public Class DataDefinition
        Public ReadOnly Property FormulaFields As New FormulaFieldDefinitions()
    End Class

    Public Class FormulaFieldDefinitions
        Private ReadOnly _items As New Dictionary(Of String, FormulaFieldDefinition)(StringComparer.OrdinalIgnoreCase)

        ' There is no layout to hold the formulas, so a formula is made when first named.
        Default Public ReadOnly Property Item(ByVal name As String) As FormulaFieldDefinition
            Get
                If Not _items.ContainsKey(name) Then _items(name) = New FormulaFieldDefinition()
                Return _items(name)
            End Get
        End Property
    End Class

    Public Class FormulaFieldDefinition
        Public Property Text As String
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections()
    End Class

    Public Class Sections
        Private ReadOnly _items As New Dictionary(Of Integer, Section)

        ' There is no layout to hold the sections, so a section is made when first asked for.
        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                If Not _items.ContainsKey(index) Then _items(index) = New Section()
                Return _items(index)
            End Get
        End Property
    End Class

    Public Class Section
    End Class

End Namespace
