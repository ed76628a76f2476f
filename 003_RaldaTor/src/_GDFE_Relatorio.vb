''' <summary>
''' Four nested classes with no fields or logic sit inside this class, and every constructor here is
''' empty and hidden from the debugger, so creating any of them only allocates an instance.
''' </summary>
Friend Class _GDFE_Relatorio

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Although declared Public, this and the other nested classes can only be reached inside the
    ''' assembly, because the class that contains them is Friend.
    ''' </summary>
    Public Class GDFE_RelNFeDataTable
        ''' <summary>
        ''' The attribute tells the debugger to step over this empty constructor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
        End Sub
    End Class
    Public Class GDFE_RelExpurgoXMLECFDataTable
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
        End Sub
    End Class
    Public Class GDFE_CadastroEmitenteDataTable
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
        End Sub
    End Class
    Public Class GDFE_RelECFcomProtocoloDataTable
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
        End Sub
    End Class


End Class
