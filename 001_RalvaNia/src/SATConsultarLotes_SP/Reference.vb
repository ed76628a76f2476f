Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SATConsultarLotes_SP
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CfeConsultaLotesSoap", [Namespace]:="http://www.fazenda.sp.gov.br/sat/wsdl/CfeConsultaLotes")>  _
    Partial Public Class CfeConsultaLotes
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the header that SoapHeaderAttribute("cfeCabecMsg") on ConsultarLotesEnviados
        ''' names. Whatever this field holds when the call is made is what goes into the SOAP
        ''' header, so cUF and versaoDados must be set on it before calling.
        ''' </summary>
        Private cfeCabecMsgField As CfeCabecMsgSoapEntity
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor prepares the SOAP client before the endpoint is replaced below.
            MyBase.New
            ' Each call posts to the current Url, so it must be set to the real endpoint after
            ' construction.
            Me.Url = "http://localhost/CfeConsultaLotes.asmx"
        End Sub
        
        '''<remarks/>
        Public Property cfeCabecMsg() As CfeCabecMsgSoapEntity
            Get
                ' Returns the same object that was assigned, not a copy, so later changes to its
                ' cUF or versaoDados affect the next call.
                Return Me.cfeCabecMsgField
            End Get
            Set
                ' Assigning Nothing clears the header that will accompany the next call.
                Me.cfeCabecMsgField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("cfeCabecMsg"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.fazenda.sp.gov.br/sat/wsdl/CfeConsultarLotes", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ConsultarLotesEnviados(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.fazenda.sp.gov.br/sat/wsdl/CfeConsultaLotes")> ByVal cfeDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("CfeConsultarLotesResult", [Namespace]:="http://www.fazenda.sp.gov.br/sat/wsdl/CfeConsultaLotes")> String
            ' The parameter style is Bare, so cfeDadosMsg is itself the body element in the
            ' CfeConsultaLotes namespace rather than a child of an operation wrapper element. The
            ' cfeCabecMsg property travels in the header.
            Dim results() As Object = Me.Invoke("ConsultarLotesEnviados", New Object() {cfeDadosMsg})
            ' The response element CfeConsultarLotesResult is read as a single string and returned
            ' unparsed. Any structure inside it is left for the caller to interpret.
            Return CType(results(0),String)
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.5483"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.fazenda.sp.gov.br/sat/wsdl/CfeConsultaLotes"),  _
     System.Xml.Serialization.XmlRootAttribute("cfeCabecMsg", [Namespace]:="http://www.fazenda.sp.gov.br/sat/wsdl/CfeConsultaLotes", IsNullable:=false)>  _
    Partial Public Class CfeCabecMsgSoapEntity
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Serialized as the cUF child of the cfeCabecMsg header element, in the namespace given by
        ''' XmlTypeAttribute on this class.
        ''' </summary>
        Private cUFField As String
        
        ''' <summary>
        ''' Serialized as the versaoDados child of cfeCabecMsg. It is kept as text, so whatever
        ''' string is set is sent as written.
        ''' </summary>
        Private versaoDadosField As String
        
        '''<remarks/>
        Public Property cUF() As String
            Get
                ' Plain getter with no default. The value stays Nothing until a caller sets it.
                Return Me.cUFField
            End Get
            Set
                ' No validation is done, so any string, including an empty one, is accepted and
                ' later serialized.
                Me.cUFField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property versaoDados() As String
            Get
                ' Returns the stored text unchanged.
                Return Me.versaoDadosField
            End Get
            Set
                ' Stored as given. No format or range check is made.
                Me.versaoDadosField = value
            End Set
        End Property
    End Class
End Namespace
