' Classes that the XML serializer maps to and from elements in the "NFe" namespace, plus two
' event-argument classes that carry the results of asynchronous web service calls. A
' DeclaracaoTomados holds a version string, an array of DeclaracaoTomadosNota entries and one
' totalization record. Each note nests its own data, provider, location and service objects, so a
' whole declaration is built or read as one object tree. in_dectomadosMovimento carries only a
' year and a month. Each completion class takes the proxy's result array and exposes its first
' element as a typed Result, which throws first if the call failed or was cancelled.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace NFSPrefTaubateProd
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DeclaracaoTomados.Nota", [Namespace]:="NFe")>  _
    Partial Public Class DeclaracaoTomadosNota
        
        ''' <summary>
        ''' Being a value type, the identifier holds 0 until it is set, so it can never be null.
        ''' </summary>
        Private identificadorNotaField As Long
        
        ''' <summary>
        ''' Like the other reference-type fields here, Nothing makes the serializer leave out the
        ''' element rather than write an empty one.
        ''' </summary>
        Private operacaoNotaField As String
        
        ''' <summary>
        ''' The four nested objects below each become one child element of the note, and any left as
        ''' Nothing is left out of the XML.
        ''' </summary>
        Private dadosNotaField As DeclaracaoTomadosNotaDadosNota
        
        Private dadosPrestadorField As DeclaracaoTomadosNotaDadosPrestador
        
        Private localPrestacaoServicoField As DeclaracaoTomadosNotaLocalPrestacaoServico
        
        Private servicoField As DeclaracaoTomadosNotaServico
        
        '''<remarks/>
        Public Property IdentificadorNota() As Long
            Get
                Return Me.identificadorNotaField
            End Get
            Set
                Me.identificadorNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OperacaoNota() As String
            Get
                Return Me.operacaoNotaField
            End Get
            Set
                Me.operacaoNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DadosNota() As DeclaracaoTomadosNotaDadosNota
            Get
                Return Me.dadosNotaField
            End Get
            Set
                Me.dadosNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DadosPrestador() As DeclaracaoTomadosNotaDadosPrestador
            Get
                Return Me.dadosPrestadorField
            End Get
            Set
                Me.dadosPrestadorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LocalPrestacaoServico() As DeclaracaoTomadosNotaLocalPrestacaoServico
            Get
                Return Me.localPrestacaoServicoField
            End Get
            Set
                Me.localPrestacaoServicoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Servico() As DeclaracaoTomadosNotaServico
            Get
                Return Me.servicoField
            End Get
            Set
                Me.servicoField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="NFe")>  _
    Partial Public Class DeclaracaoTomados
        
        ''' <summary>
        ''' The version is sent exactly as set, because no format is checked here.
        ''' </summary>
        Private versaoField As String
        
        ''' <summary>
        ''' Serialized as a NotasFiscais wrapper element with one "Nota" child per entry, and
        ''' IsNullable false means a Nothing entry writes no child. A Nothing array drops the
        ''' wrapper element entirely.
        ''' </summary>
        Private notasFiscaisField() As DeclaracaoTomadosNota
        
        ''' <summary>
        ''' A single totalization record sits beside the notes, and nothing here recomputes it from
        ''' the notes array.
        ''' </summary>
        Private registroTotalizacaoField As DeclaracaoTomadosRegistroTotalizacao
        
        '''<remarks/>
        Public Property Versao() As String
            Get
                Return Me.versaoField
            End Get
            Set
                Me.versaoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Nota", IsNullable:=false)>  _
        Public Property NotasFiscais() As DeclaracaoTomadosNota()
            Get
                Return Me.notasFiscaisField
            End Get
            Set
                Me.notasFiscaisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RegistroTotalizacao() As DeclaracaoTomadosRegistroTotalizacao
            Get
                Return Me.registroTotalizacaoField
            End Get
            Set
                Me.registroTotalizacaoField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="in_dectomados.Movimento", [Namespace]:="NFe")>  _
    Partial Public Class in_dectomadosMovimento
        
        ''' <summary>
        ''' Short holds -32768 to 32767 and no range is enforced, so the year goes out as given.
        ''' </summary>
        Private anoField As Short
        
        ''' <summary>
        ''' SByte allows -128 to 127 but nothing limits the month to 1 through 12, so a value such
        ''' as 13 is serialized unchanged.
        ''' </summary>
        Private mesField As SByte
        
        '''<remarks/>
        Public Property Ano() As Short
            Get
                Return Me.anoField
            End Get
            Set
                Me.anoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Mes() As SByte
            Get
                Return Me.mesField
            End Get
            Set
                Me.mesField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SERVICOSTOMADOSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only index 0 is ever read, so it must hold the call's output object.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores the error, the cancelled flag and the user state that
            ' RaiseExceptionIfNecessary checks later.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As out_decltomados
            Get
                ' Throws a TargetInvocationException wrapping the stored error, or an
                ' InvalidOperationException if the call was cancelled, so a failed call never
                ' reaches the cast.
                Me.RaiseExceptionIfNecessary
                ' An empty array fails here with an index error, and a first element of another
                ' type fails the cast, while Nothing comes back as Nothing.
                Return CType(Me.results(0),out_decltomados)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MOVIMENTO_DECLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Built the same way as the class above, with the exception, cancelled flag and user state
        ''' passed straight to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As out_movimentodecl
            Get
                ' Checking the base-class state first keeps a failed or cancelled call from
                ' handing back a partial result.
                Me.RaiseExceptionIfNecessary
                ' The cast expects index 0 to be an out_movimentodecl, and any other type throws
                ' InvalidCastException.
                Return CType(Me.results(0),out_movimentodecl)
            End Get
        End Property
    End Class
    
End Namespace
