Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ServicosEnviarEvento
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServicosEnviarEventoSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ServicosEnviarEvento
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor leaves the client with no endpoint, so the next line gives it
            ' one before any call is made.
            MyBase.New
            ' This is only the default endpoint on the local host; each call posts to whatever Url
            ' holds at that moment, so callers must point it at the real server first.
            Me.Url = "http://localhost/ServicosEnviarEvento.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/EnviarEventos", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub EnviarEventos(ByVal Chave As String, ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal tpAmb As String, ByVal ChaveAcessoNFE As String, ByVal tpEvento As String, ByVal JustificativaEvento As String, ByRef MensagemRetorno As String, ByRef DataSetRetorno As System.Data.DataSet)
            ' Invoke sends the seven inputs as the wrapped request elements, in exactly this
            ' order, and blocks until the reply arrives; a SOAP fault is raised as a SoapException
            ' and the ByRef outputs are left untouched.
            Dim results() As Object = Me.Invoke("EnviarEventos", New Object() {Chave, Centralizador, CaixaEntrada, tpAmb, ChaveAcessoNFE, tpEvento, JustificativaEvento})
            ' results holds the reply's out values in the order of the ByRef parameters, so index
            ' 0 is the message text and index 1 is the DataSet.
            MensagemRetorno = CType(results(0),String)
            DataSetRetorno = CType(results(1),System.Data.DataSet)
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/EnviarEventosCTE", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub EnviarEventosCTE(ByVal Chave As String, ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal tpAmb As String, ByVal ChaveAcessoCTE As String, ByVal tpEvento As String, ByVal indDesacordoOper As String, ByVal JustificativaEvento As String, ByRef MensagemRetorno As String, ByRef DataSetRetorno As System.Data.DataSet)
            ' This is the same exchange as EnviarEventos but with eight inputs, with
            ' indDesacordoOper placed between tpEvento and the justification; the array order must
            ' match the service's parameter order.
            Dim results() As Object = Me.Invoke("EnviarEventosCTE", New Object() {Chave, Centralizador, CaixaEntrada, tpAmb, ChaveAcessoCTE, tpEvento, indDesacordoOper, JustificativaEvento})
            ' The outputs are read back by position, as in EnviarEventos: index 0 is the message
            ' and index 1 is the DataSet.
            MensagemRetorno = CType(results(0),String)
            DataSetRetorno = CType(results(1),System.Data.DataSet)
        End Sub
        
    End Class
End Namespace
