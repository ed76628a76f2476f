Option Strict Off
Option Explicit On

' The table that RelatorioCIAPCreditosApropriarNoPeriodo fills for rpt_CIAP_Creditos_Apropriar:
' period and credit of G125 (first row only) and of each G126 starting month.
Partial Public Class Relatorio

    Public Class CIAPCreditosApropriarDataTable
        Inherits Global.System.Data.TypedTableBase(Of CIAPCreditosApropriarRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "CIAPCreditosApropriar"
            For Each Coluna As String In New String() {"PeriodoCreditoG125", "CreditoApuradoG125", "PeriodoCreditoG126", "CreditoApuradoG126"}
                Me.Columns.Add(Coluna, GetType(String))
            Next
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CIAPCreditosApropriarRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CIAPCreditosApropriarRow)
        End Function
    End Class

    Public Class CIAPCreditosApropriarRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property PeriodoCreditoG125() As String
            Get
                Return Me("PeriodoCreditoG125").ToString
            End Get
            Set(ByVal value As String)
                Me("PeriodoCreditoG125") = value
            End Set
        End Property

        Public Property CreditoApuradoG125() As String
            Get
                Return Me("CreditoApuradoG125").ToString
            End Get
            Set(ByVal value As String)
                Me("CreditoApuradoG125") = value
            End Set
        End Property

        Public Property PeriodoCreditoG126() As String
            Get
                Return Me("PeriodoCreditoG126").ToString
            End Get
            Set(ByVal value As String)
                Me("PeriodoCreditoG126") = value
            End Set
        End Property

        Public Property CreditoApuradoG126() As String
            Get
                Return Me("CreditoApuradoG126").ToString
            End Get
            Set(ByVal value As String)
                Me("CreditoApuradoG126") = value
            End Set
        End Property
    End Class
End Class
