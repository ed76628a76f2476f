Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConsultarNFE
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServicosNFESoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ServicosNFE
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' Wraps two synchronous SOAP operations, ConsultarNFE and ConsultarNFC, which share
            ' one parameter list and one reply shape. Each method sends its six strings through
            ' the inherited Invoke under its own operation name to the Url set here, and copies
            ' the two reply values into its ByRef outputs.
            MyBase.New
            ' This is a default endpoint; reassign Url after New to target another server.
            Me.Url = "http://localhost/ServicosNFE.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ConsultarNFE", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ConsultarNFE(ByVal Chave As String, ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal tpAmb As String, ByVal ChaveAcessoNFE As String, ByVal OpcaoCertificadoPublico As String, ByRef MensagemRetorno As String, ByRef DataSetRetorno As System.Data.DataSet)
            ' The name passed to Invoke must match this method's name, because Invoke looks up the
            ' SOAP attribute above by that name. The ByRef outputs are not part of the request.
            Dim results() As Object = Me.Invoke("ConsultarNFE", New Object() {Chave, Centralizador, CaixaEntrada, tpAmb, ChaveAcessoNFE, OpcaoCertificadoPublico})
            ' Index 0 carries the message and index 1 the DataSet.
            MensagemRetorno = CType(results(0),String)
            DataSetRetorno = CType(results(1),System.Data.DataSet)
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ConsultarNFC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ConsultarNFC(ByVal Chave As String, ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal tpAmb As String, ByVal ChaveAcessoNFE As String, ByVal OpcaoCertificadoPublico As String, ByRef MensagemRetorno As String, ByRef DataSetRetorno As System.Data.DataSet)
            ' The request has the same shape as ConsultarNFE but goes out under the ConsultarNFC
            ' action. The key argument keeps the name ChaveAcessoNFE, which also becomes its
            ' element name in the wrapped body.
            Dim results() As Object = Me.Invoke("ConsultarNFC", New Object() {Chave, Centralizador, CaixaEntrada, tpAmb, ChaveAcessoNFE, OpcaoCertificadoPublico})
            MensagemRetorno = CType(results(0),String)
            DataSetRetorno = CType(results(1),System.Data.DataSet)
        End Sub
        
    End Class
End Namespace
