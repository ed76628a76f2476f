Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RFDSetuserRecuperar
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RFDSetUserRecuperarSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class RFDSetUserRecuperar
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor sets up the SOAP client defaults first; the Url assignment
            ' below then overrides only the endpoint.
            MyBase.New
            ' Every call posts to whatever Url holds at that moment, so a caller that needs a
            ' server other than the local host must set Url after constructing the proxy and
            ' before calling PegaSenhaMyGas.
            Me.Url = "http://localhost/RFDSetUserRecuperar.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PegaSenhaMyGas", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub PegaSenhaMyGas(ByVal Signature As String, ByRef Senha As String, ByRef MensagemErro As String)
            ' Only Signature goes into the request array. Senha and MensagemErro are ByRef
            ' outputs, so they are absent from the request and come back in the results array
            ' instead.
            Dim results() As Object = Me.Invoke("PegaSenhaMyGas", New Object() {Signature})
            ' The Sub has no return value, so results(0) is the first output, Senha. Changing the
            ' order of the ByRef parameters would swap the two values read here.
            Senha = CType(results(0),String)
            ' Both ByRef arguments are overwritten on every successful call. If Invoke throws,
            ' neither line runs and the caller's variables keep their old contents.
            MensagemErro = CType(results(1),String)
        End Sub
        
    End Class
End Namespace
