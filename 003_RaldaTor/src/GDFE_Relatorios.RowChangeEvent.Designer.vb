Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_CuponsComCPFRowChangeEvent
        Inherits Global.System.EventArgs
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_CuponsComCPFRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_CuponsComCPFRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_RelECFcomProtocoloRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_RelECFcomProtocoloRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_RelECFcomProtocoloRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_RelECFcomProtocoloRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_RelQuebraSeqSATRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_RelQuebraSeqSATRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_RelQuebraSeqSATRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_RelQuebraSeqSATRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_CadastroEmitenteRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_CadastroEmitenteRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_CadastroEmitenteRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_CadastroEmitenteRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_RelExpurgoXMLECFRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_RelExpurgoXMLECFRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_RelExpurgoXMLECFRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_RelExpurgoXMLECFRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_CupomSATRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_CupomSATRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_CupomSATRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_CupomSATRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_CuponsComCPFRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_CuponsComCPFRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_CuponsComCPFRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_RelECFcomProtocoloRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_RelECFcomProtocoloRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_RelECFcomProtocoloRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_RelQuebraSeqSATRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_RelQuebraSeqSATRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_RelQuebraSeqSATRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_CadastroEmitenteRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_CadastroEmitenteRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_CadastroEmitenteRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_RelExpurgoXMLECFRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_RelExpurgoXMLECFRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_RelExpurgoXMLECFRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_CupomSATRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_CupomSATRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_CupomSATRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_ItensVendidosRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_ItensVendidosRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_ItensVendidosRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_LMCRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_LMCRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_LMCRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_OperacoesNaoFiscaisRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_OperacoesNaoFiscaisRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_OperacoesNaoFiscaisRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_OperacoesNaoFiscaisSUBRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_OperacoesNaoFiscaisSUBRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_OperacoesNaoFiscaisSUBRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_RelArqAuditoriaECFRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_RelArqAuditoriaECFRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_RelArqAuditoriaECFRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_RelNFRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_RelNFRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_RelNFRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_RelNFeRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_RelNFeRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_RelNFeRowChangeEvent)
    
    '''<summary>
    '''Represents the method that handles the <see cref="Event GDFE_relatorioRowChanging"/> event.
    '''</summary>
    Public Delegate Sub GDFE_relatorioRowChangeEventHandler(ByVal sender As Object, ByVal e As GDFE_relatorioRowChangeEvent)
    
End Class
