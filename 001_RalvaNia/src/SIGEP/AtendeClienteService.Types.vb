Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SIGEP
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class enderecoERP
        
        ''' <summary>
        ''' The five fields back the properties below. Each property is marked Unqualified, so its
        ''' element is written and read without the bean namespace prefix even though the type
        ''' itself sits in that namespace. A field left as Nothing is omitted from the serialized
        ''' XML rather than written as an empty element.
        ''' </summary>
        Private bairroField As String
        
        ''' <summary>
        ''' Backs cidade and stays Nothing until a value is set or deserialized.
        ''' </summary>
        Private cidadeField As String
        
        ''' <summary>
        ''' Backs complemento. Like the other fields, an unset value is simply absent from the XML.
        ''' </summary>
        Private complementoField As String
        
        ''' <summary>
        ''' Backs the [end] property. The brackets are needed only because End is a Visual Basic
        ''' keyword; the XML element name is still end.
        ''' </summary>
        Private endField As String
        
        ''' <summary>
        ''' Backs uf and is stored as free text with no length or format check.
        ''' </summary>
        Private ufField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bairro() As String
            Get
                ' Returns the stored reference unchanged. No trimming or defaulting happens here.
                Return Me.bairroField
            End Get
            Set
                ' Any string, including an empty one, is stored. An empty string is serialized as
                ' an empty element, while Nothing is left out.
                Me.bairroField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property cidade() As String
            Get
                ' Returns Nothing when the element was missing from the XML that was read.
                Return Me.cidadeField
            End Get
            Set
                ' Assigned directly with no validation.
                Me.cidadeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property complemento() As String
            Get
                ' Plain getter; Nothing when no complement was present.
                Return Me.complementoField
            End Get
            Set
                ' No check is made on the value.
                Me.complementoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [end]() As String
            Get
                ' Code must write [end] with brackets to reach this property, for example
                ' endereco.[end].
                Return Me.endField
            End Get
            Set
                ' Stored as given. The serializer uses this setter when it fills the object from
                ' the end element.
                Me.endField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property uf() As String
            Get
                ' Returns the text exactly as received.
                Return Me.ufField
            End Get
            Set
                ' Assigned without checking that it is a two-letter code or any other format.
                Me.ufField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class coleta
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class coletaReversa
        Inherits coleta
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class coletaSimultanea
        Inherits coleta
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class pessoa
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class objetoPostal
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class valePostal
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class embalagemLRSMaster
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class retornoCancelamento
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class contratoERP
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class clienteERP
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class servicoERP
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class servicoAdicionalXML
    End Class
    
    ' No caller names a value of these four enumerations, so each holds only the member below.
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum statusCartao
        
        '''<remarks/>
        Desconhecido
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum statusPlp
        
        '''<remarks/>
        Desconhecido
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum tipoBloqueio
        
        '''<remarks/>
        Desconhecido
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum acao
        
        '''<remarks/>
        Desconhecido
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub buscaServicosAdicionaisAtivosCompletedEventHandler(ByVal sender As Object, ByVal e As buscaServicosAdicionaisAtivosCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class buscaServicosAdicionaisAtivosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 of this array is read as a servicoAdicionalXML array by Result. The array
        ''' arrives through the constructor.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates these arguments. The base constructor
        ''' records the error, cancellation flag and user state that RaiseExceptionIfNecessary tests
        ''' later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference itself, not a copy, so a later change to that array would
            ' show through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As servicoAdicionalXML()
            Get
                ' Throws before any cast when the call was cancelled or failed:
                ' InvalidOperationException for a cancellation, and TargetInvocationException
                ' wrapping Error for a failure. A handler therefore never gets a value from a
                ' failed call.
                Me.RaiseExceptionIfNecessary
                ' The array cast is a reference conversion. Nothing stays Nothing, and an object
                ' of another type raises InvalidCastException.
                Return CType(Me.results(0),servicoAdicionalXML())
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub fechaPlpCompletedEventHandler(ByVal sender As Object, ByVal e As fechaPlpCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class fechaPlpCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the Long answer and index 1 holds the Boolean that tells whether the
        ''' answer element was present.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The same Friend constructor shape as the other completion arguments; exception,
        ''' cancelled and userState go to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only the reference is stored. Both properties below read from this one array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property [return]() As Long
            Get
                ' Reading the value after a failed or cancelled call throws instead of returning a
                ' number.
                Me.RaiseExceptionIfNecessary
                ' Converting Nothing to Long gives 0, so a 0 here is ambiguous by itself.
                ' returnSpecified at index 1 tells a real 0 from an absent element.
                Return CType(Me.results(0),Long)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property returnSpecified() As Boolean
            Get
                ' The same guard runs again, so reading only returnSpecified also raises the
                ' stored error.
                Me.RaiseExceptionIfNecessary
                ' True when the service sent the return element. When False, the value from
                ' [return] should not be relied on.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub consultaSROCompletedEventHandler(ByVal sender As Object, ByVal e As consultaSROCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class consultaSROCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 is the single String answer, read by Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Builds the arguments from the completed call's outcome. The base class keeps the error
        ''' and the cancellation flag.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference; the array is not copied.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' If Error is set or the call was cancelled, this throws and the cast below never
                ' runs.
                Me.RaiseExceptionIfNecessary
                ' The string is returned as received. Any structure inside it is left to the
                ' handler to parse.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub calculaTarifaServicoCompletedEventHandler(ByVal sender As Object, ByVal e As calculaTarifaServicoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class calculaTarifaServicoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the String answer for this operation.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; the exception, cancellation flag and user state are passed on to
        ''' AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference for Result to read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' A failed or cancelled call raises here rather than yielding a string.
                Me.RaiseExceptionIfNecessary
                ' Nothing in index 0 comes back as Nothing; the cast does not turn it into an
                ' empty string.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub validaPlpCompletedEventHandler(ByVal sender As Object, ByVal e As validaPlpCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class validaPlpCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 is the Boolean answer. There is no Specified flag in this class.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Exception, cancelled and userState go to the base class, which holds them for
        ''' RaiseExceptionIfNecessary.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The same array is kept, so its first slot must be a Boolean or Nothing for Result to
            ' work.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Prevents a False from a failed call from being mistaken for a real negative
                ' answer, because the failure throws first.
                Me.RaiseExceptionIfNecessary
                ' Converting Nothing to Boolean gives False, so an empty slot reads the same as a
                ' negative result.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub VerificaSeTodosObjetosCanceladosCompletedEventHandler(ByVal sender As Object, ByVal e As VerificaSeTodosObjetosCanceladosCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class VerificaSeTodosObjetosCanceladosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 carries the Boolean answer read by Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor that records the completion state in the base class and the values in
        ''' results.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps a reference; nothing is copied.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws when the call failed or was cancelled, so the Boolean below is read only
                ' after success.
                Me.RaiseExceptionIfNecessary
                ' A True or False from the service is returned as is. A Nothing slot becomes
                ' False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub cancelarObjetoCompletedEventHandler(ByVal sender As Object, ByVal e As cancelarObjetoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class cancelarObjetoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the Boolean return value and index 1 holds its Specified flag.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Completion state goes to the base class. The two values stay together in the array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Both properties below read from this one stored reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property [return]() As Boolean
            Get
                ' Guards against reading a value from a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' False is returned both for a real False and for a missing element, so
                ' returnSpecified is needed to tell them apart.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property returnSpecified() As Boolean
            Get
                ' Runs the same guard as [return], so either property surfaces the stored error.
                Me.RaiseExceptionIfNecessary
                ' True only when the response carried the return element.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub atualizaPagamentoNaEntregaCompletedEventHandler(ByVal sender As Object, ByVal e As atualizaPagamentoNaEntregaCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class atualizaPagamentoNaEntregaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 is the String answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Records the completion state in the base class and keeps the values for Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the reference unchanged.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' A cancelled call raises InvalidOperationException here, and a failed one raises
                ' TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                ' Returned exactly as it arrived; Nothing is passed through.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub obterClienteAtualizacaoCompletedEventHandler(ByVal sender As Object, ByVal e As obterClienteAtualizacaoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class obterClienteAtualizacaoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds a Date and index 1 holds the flag telling whether that Date was present.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; the base class keeps the exception and cancellation state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Both the Date and its flag come from this single array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property [return]() As Date
            Get
                ' Throws for a failed or cancelled call before the Date is read.
                Me.RaiseExceptionIfNecessary
                ' Converting Nothing to Date yields the default Date value, so check
                ' returnSpecified before trusting the value returned here.
                Return CType(Me.results(0),Date)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property returnSpecified() As Boolean
            Get
                ' The guard is repeated so that reading only the flag still reports the error.
                Me.RaiseExceptionIfNecessary
                ' False means the response had no return element, and the Date above is not a real
                ' answer.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub verificaDisponibilidadeServicoCompletedEventHandler(ByVal sender As Object, ByVal e As verificaDisponibilidadeServicoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class verificaDisponibilidadeServicoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the Boolean availability answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Records the completion state and the values as in the other completion arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The reference is kept; the array is not cloned.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' A failure throws here, so False is never silently returned for a failed call.
                Me.RaiseExceptionIfNecessary
                ' Nothing in the slot converts to False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub fechaPlpVariosServicosCompletedEventHandler(ByVal sender As Object, ByVal e As fechaPlpVariosServicosCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class fechaPlpVariosServicosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds a Long and index 1 holds the flag telling whether the Long was present.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor passing the completion state to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Both properties share this stored array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property [return]() As Long
            Get
                ' Throws for a failed or cancelled call before the number is read.
                Me.RaiseExceptionIfNecessary
                ' A missing value converts to 0, which returnSpecified distinguishes from a real
                ' 0.
                Return CType(Me.results(0),Long)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property returnSpecified() As Boolean
            Get
                ' The same guard as [return].
                Me.RaiseExceptionIfNecessary
                ' True only when the service actually sent the value.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub geraDigitoVerificadorEtiquetasCompletedEventHandler(ByVal sender As Object, ByVal e As geraDigitoVerificadorEtiquetasCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class geraDigitoVerificadorEtiquetasCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds an Integer array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Completion state goes to the base class, and the values go to results.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference without copying it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer()
            Get
                ' Throws before the cast when the call did not succeed.
                Me.RaiseExceptionIfNecessary
                ' The array itself is returned, not a copy, so a handler that changes its elements
                ' changes the stored result. Nothing stays Nothing rather than becoming an empty
                ' array.
                Return CType(Me.results(0),Integer())
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub obterEmbalagemLRSCompletedEventHandler(ByVal sender As Object, ByVal e As obterEmbalagemLRSCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class obterEmbalagemLRSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds an array of embalagemLRSMaster.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; error, cancellation flag and user state are kept by the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the reference as given.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As embalagemLRSMaster()
            Get
                ' Raises the stored error or the cancellation before anything is returned.
                Me.RaiseExceptionIfNecessary
                ' Reference cast of the whole array. An empty response may arrive as Nothing, and
                ' that is passed through unchanged.
                Return CType(Me.results(0),embalagemLRSMaster())
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub validaEtiquetaPLPCompletedEventHandler(ByVal sender As Object, ByVal e As validaEtiquetaPLPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class validaEtiquetaPLPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the Boolean answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Records the completion state in the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The reference is kept for Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws first on failure or cancellation, so False here comes only from a
                ' completed call.
                Me.RaiseExceptionIfNecessary
                ' Nothing in the slot is read as False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub buscaServicosValorDeclaradoCompletedEventHandler(ByVal sender As Object, ByVal e As buscaServicosValorDeclaradoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class buscaServicosValorDeclaradoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds a String array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor with the same four inputs as the other completion arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference; the array is not copied.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' A failed or cancelled call throws here instead of returning an array.
                Me.RaiseExceptionIfNecessary
                ' The returned array is the stored one, so changes to it affect every later read
                ' of Result.
                Return CType(Me.results(0),String())
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub consultaCEPCompletedEventHandler(ByVal sender As Object, ByVal e As consultaCEPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class consultaCEPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds a single enderecoERP, the address type defined at the top of this file.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Completion state goes to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only the reference is stored.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As enderecoERP
            Get
                ' Throws for a failed or cancelled call before the address is read.
                Me.RaiseExceptionIfNecessary
                ' The same enderecoERP instance is returned on each read. Any of its five fields
                ' may be Nothing when the response omitted them.
                Return CType(Me.results(0),enderecoERP)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub integrarUsuarioScolCompletedEventHandler(ByVal sender As Object, ByVal e As integrarUsuarioScolCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class integrarUsuarioScolCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the Boolean return value and index 1 holds its Specified flag.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; the base class keeps the exception and cancellation state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Both properties read this stored array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property [return]() As Boolean
            Get
                ' Guards both the value and, below, the flag against a failed call.
                Me.RaiseExceptionIfNecessary
                ' False from a missing element looks like a real False, so read returnSpecified as
                ' well.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property returnSpecified() As Boolean
            Get
                ' Reading only the flag still raises the stored error.
                Me.RaiseExceptionIfNecessary
                ' True when the response included the return element.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub atualizaRemessaAgrupadaCompletedEventHandler(ByVal sender As Object, ByVal e As atualizaRemessaAgrupadaCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class atualizaRemessaAgrupadaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the String answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Passes the completion state to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Raises the error or cancellation before any string is returned.
                Me.RaiseExceptionIfNecessary
                ' Nothing passes through unchanged.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub solicitaPLPCompletedEventHandler(ByVal sender As Object, ByVal e As solicitaPLPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class solicitaPLPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the String answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor following the same pattern as the others in this file.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array as given.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' The string is not parsed here; any structure inside it is handled by the
                ' receiver.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub getStatusCartaoPostagemCompletedEventHandler(ByVal sender As Object, ByVal e As getStatusCartaoPostagemCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getStatusCartaoPostagemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds a statusCartao value and index 1 holds the flag telling whether it was
        ''' sent.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The base class keeps the completion state for the guard below.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Both properties read from this array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property [return]() As statusCartao
            Get
                ' Throws before the enum cast if the call did not complete successfully.
                Me.RaiseExceptionIfNecessary
                ' statusCartao has the single member Desconhecido, which has value 0. Nothing
                ' converts to 0, so an empty slot reads as Desconhecido; returnSpecified tells
                ' whether the service actually sent a value.
                Return CType(Me.results(0),statusCartao)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property returnSpecified() As Boolean
            Get
                ' The same guard as [return].
                Me.RaiseExceptionIfNecessary
                ' False means no status element was present in the response.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub buscaTarifaValeCompletedEventHandler(ByVal sender As Object, ByVal e As buscaTarifaValeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class buscaTarifaValeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds a single valePostal.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; the exception and cancellation state go to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As valePostal
            Get
                ' Raises the stored error or cancellation first.
                Me.RaiseExceptionIfNecessary
                ' Reference cast. Nothing comes back as Nothing, and an object of another type
                ' raises InvalidCastException.
                Return CType(Me.results(0),valePostal)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub validarPostagemSimultaneaCompletedEventHandler(ByVal sender As Object, ByVal e As validarPostagemSimultaneaCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class validarPostagemSimultaneaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the Boolean answer and index 1 holds its Specified flag.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Completion state goes to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' One array serves both properties.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property [return]() As Boolean
            Get
                ' Throws for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' A missing value converts to False, the same as a real negative answer.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property returnSpecified() As Boolean
            Get
                ' Reading the flag runs the same guard.
                Me.RaiseExceptionIfNecessary
                ' True only when the response carried the element.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub getStatusPLPCompletedEventHandler(ByVal sender As Object, ByVal e As getStatusPLPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getStatusPLPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds a statusPlp value and index 1 holds its Specified flag.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; the base class records error, cancellation and user state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference for both properties.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property [return]() As statusPlp
            Get
                ' Throws before the enum is read when the call did not succeed.
                Me.RaiseExceptionIfNecessary
                ' statusPlp's only member, Desconhecido, is 0, so Nothing here reads as
                ' Desconhecido; use returnSpecified to tell that apart from a sent value.
                Return CType(Me.results(0),statusPlp)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property returnSpecified() As Boolean
            Get
                ' The same guard as [return].
                Me.RaiseExceptionIfNecessary
                ' False when no status element came back.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub buscaServicosXServicosAdicionaisCompletedEventHandler(ByVal sender As Object, ByVal e As buscaServicosXServicosAdicionaisCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class buscaServicosXServicosAdicionaisCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds a String array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The completion state goes to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only the reference is stored.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' Throws when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' The stored array is returned directly, not cloned.
                Return CType(Me.results(0),String())
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub cancelarPedidoScolCompletedEventHandler(ByVal sender As Object, ByVal e As cancelarPedidoScolCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class cancelarPedidoScolCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds a single retornoCancelamento.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor following the same pattern as the others.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As retornoCancelamento
            Get
                ' Raises the error or cancellation before the object is returned.
                Me.RaiseExceptionIfNecessary
                ' Reference cast; Nothing is returned when the slot is empty.
                Return CType(Me.results(0),retornoCancelamento)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub bloquearObjetoCompletedEventHandler(ByVal sender As Object, ByVal e As bloquearObjetoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class bloquearObjetoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the String answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The completion state goes to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Returned as received, including Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub buscaContratoCompletedEventHandler(ByVal sender As Object, ByVal e As buscaContratoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class buscaContratoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds a single contratoERP.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; the base class keeps the exception and cancellation state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As contratoERP
            Get
                ' Throws before the cast on failure or cancellation.
                Me.RaiseExceptionIfNecessary
                ' The same contratoERP instance is returned on every read.
                Return CType(Me.results(0),contratoERP)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub solicitaEtiquetasCompletedEventHandler(ByVal sender As Object, ByVal e As solicitaEtiquetasCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class solicitaEtiquetasCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the String answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The completion state is passed to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the reference unchanged.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' A failed or cancelled call raises here.
                Me.RaiseExceptionIfNecessary
                ' The text is returned unparsed.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub solicitaXmlPlpCompletedEventHandler(ByVal sender As Object, ByVal e As solicitaXmlPlpCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class solicitaXmlPlpCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the String answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor, as in the other completion arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws when Error is set or the call was cancelled.
                Me.RaiseExceptionIfNecessary
                ' The string is handed back exactly as it was stored, with no parsing.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub validarPostagemReversaCompletedEventHandler(ByVal sender As Object, ByVal e As validarPostagemReversaCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class validarPostagemReversaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the Boolean return value and index 1 holds its Specified flag.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The completion state goes to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Both properties read this single array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property [return]() As Boolean
            Get
                ' Guards against reading a value from a failed call.
                Me.RaiseExceptionIfNecessary
                ' A missing slot converts to False, so check returnSpecified as well.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property returnSpecified() As Boolean
            Get
                ' The same guard as [return].
                Me.RaiseExceptionIfNecessary
                ' True only when the response contained the return element.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub buscaClienteCompletedEventHandler(ByVal sender As Object, ByVal e As buscaClienteCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class buscaClienteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds a single clienteERP.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; the base class records the completion state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As clienteERP
            Get
                ' Throws before the object is returned if the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Reference cast. Nothing passes through, and any other type raises
                ' InvalidCastException.
                Return CType(Me.results(0),clienteERP)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub buscaPagamentoEntregaCompletedEventHandler(ByVal sender As Object, ByVal e As buscaPagamentoEntregaCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class buscaPagamentoEntregaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the String answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The completion state goes to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Returned as stored.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub solicitarPostagemScolCompletedEventHandler(ByVal sender As Object, ByVal e As solicitarPostagemScolCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class solicitarPostagemScolCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the String answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor following the shared pattern.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference without copying it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Raises the stored error or the cancellation first.
                Me.RaiseExceptionIfNecessary
                ' Nothing is returned as Nothing, not as an empty string.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub buscaServicosCompletedEventHandler(ByVal sender As Object, ByVal e As buscaServicosCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class buscaServicosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds an array of servicoERP.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The completion state is passed to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As servicoERP()
            Get
                ' Throws before the cast when the call did not complete successfully.
                Me.RaiseExceptionIfNecessary
                ' The stored array is returned itself. An empty slot gives Nothing rather than an
                ' empty array, so check for Nothing before looping over the result.
                Return CType(Me.results(0),servicoERP())
            End Get
        End Property
        
    End Class
    
End Namespace
