Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RFDWS
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RFDWSSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class RFDWS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first, so the Url set below replaces only the endpoint and
            ' leaves the other client defaults in place.
            MyBase.New
            ' Invoke posts to the current value of Url. A caller that must reach a remote server
            ' has to assign Url after construction and before calling Executar.
            Me.Url = "http://localhost/RFDWS.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Executar", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Executar(ByVal ParametroEntrada As String, ByVal Campos As String, ByRef RespostaRetornada As String, ByRef MensagemRetornada As String) As Boolean
            ' Only the two input strings travel in the request. RespostaRetornada and
            ' MensagemRetornada are ByRef outputs and are read back from the results array.
            Dim results() As Object = Me.Invoke("Executar", New Object() {ParametroEntrada, Campos})
            ' Because Executar is a Function, results(0) holds the Boolean return value. The ByRef
            ' outputs therefore start at index 1, so RespostaRetornada is results(1) and
            ' MensagemRetornada is results(2).
            RespostaRetornada = CType(results(1),String)
            ' If Invoke throws, none of these assignments run and the caller's ByRef variables are
            ' left unchanged.
            MensagemRetornada = CType(results(2),String)
            ' The return value is cast last, so a caller always has both output strings filled in
            ' when it tests the Boolean.
            Return CType(results(0),Boolean)
        End Function
        
    End Class
End Namespace
