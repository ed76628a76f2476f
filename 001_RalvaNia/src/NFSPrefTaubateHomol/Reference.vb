Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace NFSPrefTaubateHomol
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ws_dclSoapBinding", [Namespace]:="NFe")>  _
    Partial Public Class ws_dcl
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' Sends the MOVIMENTO_DECL SOAP request in the NFe XML namespace and returns the
            ' reply. The caller fills an in_movimentodecl with a Login part and a Movimento part
            ' and passes it to ws_dcl.MOVIMENTO_DECL. The inherited Invoke serializes that object
            ' graph with XmlSerializer, posts it synchronously to Url and deserializes the reply
            ' into out_movimentodecl. Each data class is a plain property bag whose properties
            ' read and write their backing fields with no checks, so any validation must happen
            ' before the call.
            MyBase.New
            ' Both operations share this default endpoint; assign Url afterwards to reach a
            ' different server.
            Me.Url = "http://localhost/ws_dcl"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="NFe", ResponseNamespace:="NFe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MOVIMENTO_DECL(ByVal In_movimentodecl As in_movimentodecl) As out_movimentodecl
            ' The whole in_movimentodecl graph is serialized as the single child of the wrapper
            ' element. Reference members left as Nothing are omitted from the XML.
            Dim results() As Object = Me.Invoke("MOVIMENTO_DECL", New Object() {In_movimentodecl})
            ' A SOAP fault throws from Invoke before this line; otherwise index 0 holds the
            ' reply's single return element.
            Return CType(results(0),out_movimentodecl)
        End Function
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="NFe")>  _
    Partial Public Class in_movimentodecl
        
        ''' <summary>
        ''' This member is written as a Login element. Its XML type name comes from the TypeName on
        ''' in_movimentodeclLogin, not from the VB class name, so renaming the class leaves the wire
        ''' format unchanged.
        ''' </summary>
        Private loginField As in_movimentodeclLogin
        
        Private movimentoField As in_movimentodeclMovimento
        
        '''<remarks/>
        Public Property Login() As in_movimentodeclLogin
            Get
                Return Me.loginField
            End Get
            Set
                Me.loginField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Movimento() As in_movimentodeclMovimento
            Get
                Return Me.movimentoField
            End Get
            Set
                Me.movimentoField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="in_movimentodecl.Login", [Namespace]:="NFe")>  _
    Partial Public Class in_movimentodeclLogin
        
        ''' <summary>
        ''' Both login values are strings sent exactly as set, and leaving one as Nothing omits its
        ''' element.
        ''' </summary>
        Private codigoUsuarioField As String
        
        Private codigoContribuinteField As String
        
        '''<remarks/>
        Public Property CodigoUsuario() As String
            Get
                Return Me.codigoUsuarioField
            End Get
            Set
                Me.codigoUsuarioField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CodigoContribuinte() As String
            Get
                Return Me.codigoContribuinteField
            End Get
            Set
                Me.codigoContribuinteField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="in_movimentodecl.Movimento", [Namespace]:="NFe")>  _
    Partial Public Class in_movimentodeclMovimento
        
        ''' <summary>
        ''' Value-type fields such as this one and mesField have no Specified companion, so they are
        ''' always written. An Ano that is never set goes out as 0.
        ''' </summary>
        Private anoField As Short
        
        ''' <summary>
        ''' SByte maps to xs:byte with a range of -128 to 127. A month such as 12 fits, but
        ''' converting 200 to SByte throws OverflowException in the caller's code before any request
        ''' is built.
        ''' </summary>
        Private mesField As SByte
        
        ''' <summary>
        ''' This and the remaining members are free strings with no format check, and any left as
        ''' Nothing are dropped from the request XML.
        ''' </summary>
        Private operacaoField As String
        
        Private cpfResponsavelField As String
        
        Private nomeResponsavelField As String
        
        Private eMailResponsavelField As String
        
        Private possuiServicosPrestadosField As String
        
        Private possuiServicosTomadosField As String
        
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
        
        '''<remarks/>
        Public Property Operacao() As String
            Get
                Return Me.operacaoField
            End Get
            Set
                Me.operacaoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CpfResponsavel() As String
            Get
                Return Me.cpfResponsavelField
            End Get
            Set
                Me.cpfResponsavelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NomeResponsavel() As String
            Get
                Return Me.nomeResponsavelField
            End Get
            Set
                Me.nomeResponsavelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EMailResponsavel() As String
            Get
                Return Me.eMailResponsavelField
            End Get
            Set
                Me.eMailResponsavelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PossuiServicosPrestados() As String
            Get
                Return Me.possuiServicosPrestadosField
            End Get
            Set
                Me.possuiServicosPrestadosField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PossuiServicosTomados() As String
            Get
                Return Me.possuiServicosTomadosField
            End Get
            Set
                Me.possuiServicosTomadosField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="NFe")>  _
    Partial Public Class out_movimentodecl
    End Class
    
End Namespace
