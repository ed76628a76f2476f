Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConsultaCAD
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServicosCADSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ServicosCAD
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' Calls the remote SOAP operation ConsultarCADSefaz synchronously over HTTP. The
            ' constructor sets a default Url, and the method passes eight strings to the inherited
            ' Invoke. Invoke sends them as a document/literal wrapped request, waits for the reply
            ' and returns its values as an object array, which the method copies into its two
            ' ByRef outputs.
            MyBase.New
            ' This is only a default, and callers may assign another Url after construction
            ' because Invoke reads it on each call.
            Me.Url = "http://localhost/ServicosCAD.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ConsultarCADSefaz", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ConsultarCADSefaz(ByVal Chave As String, ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal tpAmb As String, ByVal CNPJCPF As String, ByVal InscrEstadual As String, ByVal SiglaUF As String, ByVal OpcaoCertificadoPublico As String, ByRef MensagemRetorno As String, ByRef DataSetRetorno As System.Data.DataSet)
            ' The request carries only the eight ByVal values, so whatever the ByRef outputs hold
            ' on entry is never sent. A SOAP fault is thrown from Invoke and leaves both outputs
            ' unassigned.
            Dim results() As Object = Me.Invoke("ConsultarCADSefaz", New Object() {Chave, Centralizador, CaixaEntrada, tpAmb, CNPJCPF, InscrEstadual, SiglaUF, OpcaoCertificadoPublico})
            ' The results array follows the order of the reply's outputs: index 0 is the message
            ' text and index 1 is the DataSet.
            MensagemRetorno = CType(results(0),String)
            DataSetRetorno = CType(results(1),System.Data.DataSet)
        End Sub
        
    End Class
End Namespace
