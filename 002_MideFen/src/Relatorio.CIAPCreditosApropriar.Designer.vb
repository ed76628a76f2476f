Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class CIAPCreditosApropriarDataTable
        Inherits Global.System.Data.TypedTableBase(Of CIAPCreditosApropriarRow)

        Private columnPeriodoCreditoG125 As Global.System.Data.DataColumn

        Private columnCreditoApuradoG125 As Global.System.Data.DataColumn

        Private columnPeriodoCreditoG126 As Global.System.Data.DataColumn

        Private columnCreditoApuradoG126 As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CIAPCreditosApropriar"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnPeriodoCreditoG125 = New Global.System.Data.DataColumn("PeriodoCreditoG125", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPeriodoCreditoG125)
            Me.columnCreditoApuradoG125 = New Global.System.Data.DataColumn("CreditoApuradoG125", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCreditoApuradoG125)
            Me.columnPeriodoCreditoG126 = New Global.System.Data.DataColumn("PeriodoCreditoG126", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPeriodoCreditoG126)
            Me.columnCreditoApuradoG126 = New Global.System.Data.DataColumn("CreditoApuradoG126", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCreditoApuradoG126)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CIAPCreditosApropriarRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CIAPCreditosApropriarRow)
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class CIAPCreditosApropriarRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property PeriodoCreditoG125() As String
            Get
                Return Me("PeriodoCreditoG125").ToString
            End Get
            Set
                Me("PeriodoCreditoG125") = value
            End Set
        End Property

        Public Property CreditoApuradoG125() As String
            Get
                Return Me("CreditoApuradoG125").ToString
            End Get
            Set
                Me("CreditoApuradoG125") = value
            End Set
        End Property

        Public Property PeriodoCreditoG126() As String
            Get
                Return Me("PeriodoCreditoG126").ToString
            End Get
            Set
                Me("PeriodoCreditoG126") = value
            End Set
        End Property

        Public Property CreditoApuradoG126() As String
            Get
                Return Me("CreditoApuradoG126").ToString
            End Get
            Set
                Me("CreditoApuradoG126") = value
            End Set
        End Property
    End Class
End Class
