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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ws_dclSoapBinding", [Namespace]:="NFe")>  _
    Partial Public Class ws_dcl
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Client for two SOAP operations in the NFe namespace, MOVIMENTO_DECL and SERVICOSTOMADOS,
        ''' each callable synchronously or asynchronously. The synchronous functions send one
        ''' request object through Invoke and return the deserialized reply. The Async overloads
        ''' hand the same request to InvokeAsync and report back through the matching Completed
        ''' event via a private callback, whose delegate this field caches after first use. The
        ''' classes below are property bags that XmlSerializer maps by their XmlType names:
        ''' in_movimentodecl and in_dectomados go out, out_movimentodecl and out_decltomados come
        ''' back, and the nested DeclaracaoTomados types shape the SERVICOSTOMADOS payload.
        ''' </summary>
        Private MOVIMENTO_DECLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Like the field above, this delegate is created on the first SERVICOSTOMADOSAsync call
        ''' and reused for every later one. It stays Nothing while only the synchronous call is
        ''' used.
        ''' </summary>
        Private SERVICOSTOMADOSOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Both operations read this one Url, so reassigning it redirects synchronous and
            ' asynchronous calls alike.
            Me.Url = "http://localhost/ws_dcl"
        End Sub
        
        '''<remarks/>
        Public Event MOVIMENTO_DECLCompleted As MOVIMENTO_DECLCompletedEventHandler
        
        '''<remarks/>
        Public Event SERVICOSTOMADOSCompleted As SERVICOSTOMADOSCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="NFe", ResponseNamespace:="NFe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MOVIMENTO_DECL(ByVal In_movimentodecl As in_movimentodecl) As out_movimentodecl
            ' Invoke blocks until the reply arrives. A SOAP fault or HTTP failure is thrown from
            ' here rather than returned inside out_movimentodecl.
            Dim results() As Object = Me.Invoke("MOVIMENTO_DECL", New Object() {In_movimentodecl})
            ' Index 0 is the reply's return element, deserialized into out_movimentodecl with its
            ' Retorno and MensagemErro members.
            Return CType(results(0),out_movimentodecl)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MOVIMENTO_DECLAsync(ByVal In_movimentodecl As in_movimentodecl)
            ' This overload passes Nothing as the user state. Callers that start several calls at
            ' once need the other overload to tell the completed events apart by UserState.
            Me.MOVIMENTO_DECLAsync(In_movimentodecl, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MOVIMENTO_DECLAsync(ByVal In_movimentodecl As in_movimentodecl, ByVal userState As Object)
            ' Because the delegate is created lazily, it is built once per instance and shared by
            ' all later async calls of this operation.
            If (Me.MOVIMENTO_DECLOperationCompleted Is Nothing) Then
                Me.MOVIMENTO_DECLOperationCompleted = AddressOf Me.OnMOVIMENTO_DECLOperationCompleted
            End If
            ' InvokeAsync returns at once. When the exchange ends in success, fault or
            ' cancellation, it calls the cached callback with an InvokeCompletedEventArgs, posted
            ' through the synchronization context captured when the call started.
            Me.InvokeAsync("MOVIMENTO_DECL", New Object() {In_movimentodecl}, Me.MOVIMENTO_DECLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the outcome from InvokeAsync as a plain Object and turns it into this
        ''' operation's own event arguments.
        ''' </summary>
        Private Sub OnMOVIMENTO_DECLOperationCompleted(ByVal arg As Object)
            ' MOVIMENTO_DECLCompletedEvent is the hidden delegate field VB creates for the event.
            ' With no handler attached, the outcome, including any error, is dropped and nothing
            ' is raised.
            If (Not (Me.MOVIMENTO_DECLCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes an InvokeCompletedEventArgs to this callback, so the cast
                ' succeeds.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. On a fault,
                ' Error is set and Results holds no reply.
                RaiseEvent MOVIMENTO_DECLCompleted(Me, New MOVIMENTO_DECLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="NFe", ResponseNamespace:="NFe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SERVICOSTOMADOS(ByVal In_dectomados As in_dectomados) As out_decltomados
            ' Follows the same synchronous pattern as MOVIMENTO_DECL: one request object goes in,
            ' one reply object comes out, and faults are thrown from Invoke.
            Dim results() As Object = Me.Invoke("SERVICOSTOMADOS", New Object() {In_dectomados})
            ' Index 0 is the out_decltomados reply. Messages listed in its Mensagens array reach
            ' the caller as data, not as an exception.
            Return CType(results(0),out_decltomados)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SERVICOSTOMADOSAsync(ByVal In_dectomados As in_dectomados)
            ' Passes Nothing as the user state, so the SERVICOSTOMADOSCompleted arguments carry no
            ' caller token.
            Me.SERVICOSTOMADOSAsync(In_dectomados, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SERVICOSTOMADOSAsync(ByVal In_dectomados As in_dectomados, ByVal userState As Object)
            ' The callback delegate is built on first use and kept, as for MOVIMENTO_DECL.
            If (Me.SERVICOSTOMADOSOperationCompleted Is Nothing) Then
                Me.SERVICOSTOMADOSOperationCompleted = AddressOf Me.OnSERVICOSTOMADOSOperationCompleted
            End If
            ' Sends under the SERVICOSTOMADOS name, which must equal the synchronous function's
            ' name because InvokeAsync looks up that method's SOAP attribute by it.
            Me.InvokeAsync("SERVICOSTOMADOS", New Object() {In_dectomados}, Me.SERVICOSTOMADOSOperationCompleted, userState)
        End Sub
        
        Private Sub OnSERVICOSTOMADOSOperationCompleted(ByVal arg As Object)
            ' With no SERVICOSTOMADOSCompleted handler attached, the finished call and any error
            ' it carries are discarded silently.
            If (Not (Me.SERVICOSTOMADOSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the four outcome values in SERVICOSTOMADOSCompletedEventArgs and raises
                ' the event on the context captured when InvokeAsync was called.
                RaiseEvent SERVICOSTOMADOSCompleted(Me, New SERVICOSTOMADOSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="NFe")>  _
    Partial Public Class in_movimentodecl
        
        ''' <summary>
        ''' Login and Movimento become child elements of the in_movimentodecl XML type, and a member
        ''' left as Nothing is omitted from the request.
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
        ''' Both values are plain strings copied into the request without trimming or checking.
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
        ''' Value types here have no Specified companion, so they are always serialized. An
        ''' untouched Ano is sent as 0, and so is an untouched Mes.
        ''' </summary>
        Private anoField As Short
        
        ''' <summary>
        ''' SByte maps to xs:byte, so only -128 through 127 fit. Months 1 to 12 pass, while
        ''' converting a larger number to SByte throws in the caller's code before the request
        ''' exists.
        ''' </summary>
        Private mesField As SByte
        
        ''' <summary>
        ''' The string members that follow are sent as text exactly as assigned, and any left as
        ''' Nothing are omitted.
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
        
        ''' <summary>
        ''' Both fields are filled from the reply, and each stays Nothing when its element is
        ''' missing from the response.
        ''' </summary>
        Private retornoField As String
        
        Private mensagemErroField As String
        
        '''<remarks/>
        Public Property Retorno() As String
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MensagemErro() As String
            Get
                Return Me.mensagemErroField
            End Get
            Set
                Me.mensagemErroField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="NFe")>  _
    Partial Public Class in_dectomados
        
        ''' <summary>
        ''' Login and Movimento here are separate classes from those of in_movimentodecl, so an
        ''' object built for one request cannot be assigned to the other.
        ''' </summary>
        Private loginField As in_dectomadosLogin
        
        Private movimentoField As in_dectomadosMovimento
        
        ''' <summary>
        ''' Holds the DeclaracaoTomados payload. If it is left as Nothing, the element is omitted
        ''' and only Login and Movimento are sent.
        ''' </summary>
        Private declaracaoTomadosField As DeclaracaoTomados
        
        '''<remarks/>
        Public Property Login() As in_dectomadosLogin
            Get
                Return Me.loginField
            End Get
            Set
                Me.loginField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Movimento() As in_dectomadosMovimento
            Get
                Return Me.movimentoField
            End Get
            Set
                Me.movimentoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeclaracaoTomados() As DeclaracaoTomados
            Get
                Return Me.declaracaoTomadosField
            End Get
            Set
                Me.declaracaoTomadosField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="in_dectomados.Login", [Namespace]:="NFe")>  _
    Partial Public Class in_dectomadosLogin
        
        ''' <summary>
        ''' This class is separate from in_movimentodeclLogin although its members match. Its XML
        ''' type name, in_dectomados.Login, keeps the two apart in the schema.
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
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DeclaracaoTomados.Nota.DadosNota", [Namespace]:="NFe")>  _
    Partial Public Class DeclaracaoTomadosNotaDadosNota
        
        ''' <summary>
        ''' The dotted TypeName places this type under DeclaracaoTomados.Nota in the XML schema. The
        ''' serializer matches on that name and the NFe namespace, not on the VB class name.
        ''' </summary>
        Private tipoNFField As String
        
        ''' <summary>
        ''' Long defaults to 0 and is always written, so an unset number goes out as 0, as RpsNumero
        ''' does.
        ''' </summary>
        Private numeroField As Long
        
        Private serieField As String
        
        ''' <summary>
        ''' Because of the date DataType on its property, only the calendar date is written and the
        ''' time of day is dropped. An unset value goes out as the minimum Date.
        ''' </summary>
        Private dataEmissaoField As Date
        
        ''' <summary>
        ''' Uses the same date-only serialization as DataEmissao, and its value is independent of
        ''' it.
        ''' </summary>
        Private dataPrestacaoServicoField As Date
        
        Private situacaoField As String
        
        ''' <summary>
        ''' Always serialized; if never set it is sent as 0 next to whatever RpsSerie holds.
        ''' </summary>
        Private rpsNumeroField As Long
        
        Private rpsSerieField As String
        
        '''<remarks/>
        Public Property TipoNF() As String
            Get
                Return Me.tipoNFField
            End Get
            Set
                Me.tipoNFField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Numero() As Long
            Get
                Return Me.numeroField
            End Get
            Set
                Me.numeroField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Serie() As String
            Get
                Return Me.serieField
            End Get
            Set
                Me.serieField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property DataEmissao() As Date
            Get
                Return Me.dataEmissaoField
            End Get
            Set
                Me.dataEmissaoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property DataPrestacaoServico() As Date
            Get
                Return Me.dataPrestacaoServicoField
            End Get
            Set
                Me.dataPrestacaoServicoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Situacao() As String
            Get
                Return Me.situacaoField
            End Get
            Set
                Me.situacaoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RpsNumero() As Long
            Get
                Return Me.rpsNumeroField
            End Get
            Set
                Me.rpsNumeroField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RpsSerie() As String
            Get
                Return Me.rpsSerieField
            End Get
            Set
                Me.rpsSerieField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DeclaracaoTomados.Nota.DadosPrestador", [Namespace]:="NFe")>  _
    Partial Public Class DeclaracaoTomadosNotaDadosPrestador
        
        ''' <summary>
        ''' Every member here is a string, so numeric-looking values keep leading zeros and pass
        ''' through unvalidated.
        ''' </summary>
        Private tipoPessoaField As String
        
        Private cpfCnpjPrestadorField As String
        
        Private inscricaoMunicipalField As String
        
        Private razaoSocialField As String
        
        Private logradouroField As String
        
        Private numeroEnderecoField As String
        
        Private complementoEnderecoField As String
        
        Private bairroField As String
        
        Private cepField As String
        
        Private codIbgeMunicipioField As String
        
        '''<remarks/>
        Public Property TipoPessoa() As String
            Get
                Return Me.tipoPessoaField
            End Get
            Set
                Me.tipoPessoaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CpfCnpjPrestador() As String
            Get
                Return Me.cpfCnpjPrestadorField
            End Get
            Set
                Me.cpfCnpjPrestadorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InscricaoMunicipal() As String
            Get
                Return Me.inscricaoMunicipalField
            End Get
            Set
                Me.inscricaoMunicipalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RazaoSocial() As String
            Get
                Return Me.razaoSocialField
            End Get
            Set
                Me.razaoSocialField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Logradouro() As String
            Get
                Return Me.logradouroField
            End Get
            Set
                Me.logradouroField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NumeroEndereco() As String
            Get
                Return Me.numeroEnderecoField
            End Get
            Set
                Me.numeroEnderecoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ComplementoEndereco() As String
            Get
                Return Me.complementoEnderecoField
            End Get
            Set
                Me.complementoEnderecoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Bairro() As String
            Get
                Return Me.bairroField
            End Get
            Set
                Me.bairroField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Cep() As String
            Get
                Return Me.cepField
            End Get
            Set
                Me.cepField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CodIbgeMunicipio() As String
            Get
                Return Me.codIbgeMunicipioField
            End Get
            Set
                Me.codIbgeMunicipioField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DeclaracaoTomados.Nota.LocalPrestacaoServico", [Namespace]:="NFe")>  _
    Partial Public Class DeclaracaoTomadosNotaLocalPrestacaoServico
        
        ''' <summary>
        ''' This one-member wrapper nests the code one element deeper in the XML than a plain string
        ''' property on the parent would.
        ''' </summary>
        Private codIbgeMunPrestacaoField As String
        
        '''<remarks/>
        Public Property CodIbgeMunPrestacao() As String
            Get
                Return Me.codIbgeMunPrestacaoField
            End Get
            Set
                Me.codIbgeMunPrestacaoField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DeclaracaoTomados.Nota.Servico", [Namespace]:="NFe")>  _
    Partial Public Class DeclaracaoTomadosNotaServico
        
        ''' <summary>
        ''' CodigoServico and Observacao are strings. The six Decimal members below are written as
        ''' xs:decimal and default to 0.
        ''' </summary>
        Private codigoServicoField As String
        
        ''' <summary>
        ''' No amount in this class is computed from the others. ValorNota, ValorDeducao,
        ''' BaseCalculo, AliqISS, ISSDevido and ISSRetido are each sent exactly as the caller sets
        ''' them.
        ''' </summary>
        Private valorNotaField As Decimal
        
        Private valorDeducaoField As Decimal
        
        Private baseCalculoField As Decimal
        
        ''' <summary>
        ''' Decimal keeps the digits it was given, so 12.345 is written as 12.345 with no rounding
        ''' to two places.
        ''' </summary>
        Private aliqISSField As Decimal
        
        Private iSSDevidoField As Decimal
        
        Private iSSRetidoField As Decimal
        
        Private observacaoField As String
        
        '''<remarks/>
        Public Property CodigoServico() As String
            Get
                Return Me.codigoServicoField
            End Get
            Set
                Me.codigoServicoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValorNota() As Decimal
            Get
                Return Me.valorNotaField
            End Get
            Set
                Me.valorNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValorDeducao() As Decimal
            Get
                Return Me.valorDeducaoField
            End Get
            Set
                Me.valorDeducaoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BaseCalculo() As Decimal
            Get
                Return Me.baseCalculoField
            End Get
            Set
                Me.baseCalculoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AliqISS() As Decimal
            Get
                Return Me.aliqISSField
            End Get
            Set
                Me.aliqISSField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ISSDevido() As Decimal
            Get
                Return Me.iSSDevidoField
            End Get
            Set
                Me.iSSDevidoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ISSRetido() As Decimal
            Get
                Return Me.iSSRetidoField
            End Get
            Set
                Me.iSSRetidoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Observacao() As String
            Get
                Return Me.observacaoField
            End Get
            Set
                Me.observacaoField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DeclaracaoTomados.RegistroTotalizacao", [Namespace]:="NFe")>  _
    Partial Public Class DeclaracaoTomadosRegistroTotalizacao
        
        ''' <summary>
        ''' These three Integer counts are always written and are 0 when unset. Nothing here checks
        ''' them against the number of entries actually sent.
        ''' </summary>
        Private qtdNfeIncluidasField As Integer
        
        Private qtdNfeAlteradasField As Integer
        
        Private qtdNfeExcluidasField As Integer
        
        '''<remarks/>
        Public Property QtdNfeIncluidas() As Integer
            Get
                Return Me.qtdNfeIncluidasField
            End Get
            Set
                Me.qtdNfeIncluidasField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QtdNfeAlteradas() As Integer
            Get
                Return Me.qtdNfeAlteradasField
            End Get
            Set
                Me.qtdNfeAlteradasField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property QtdNfeExcluidas() As Integer
            Get
                Return Me.qtdNfeExcluidasField
            End Get
            Set
                Me.qtdNfeExcluidasField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="NFe")>  _
    Partial Public Class out_decltomados
        
        ''' <summary>
        ''' Reply to SERVICOSTOMADOS. Protocolo and Retorno are Nothing when the response leaves
        ''' those elements out.
        ''' </summary>
        Private protocoloField As String
        
        Private retornoField As String
        
        ''' <summary>
        ''' Reply messages sit under a Mensagens wrapper element, with one MensagemErro child per
        ''' entry.
        ''' </summary>
        Private mensagensField As out_decltomadosMensagemErro()
        
        '''<remarks/>
        Public Property Protocolo() As String
            Get
                Return Me.protocoloField
            End Get
            Set
                Me.protocoloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Retorno() As String
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("MensagemErro", IsNullable:=false)>  _
        Public Property Mensagens() As out_decltomadosMensagemErro()
            Get
                ' Reads as Nothing when the reply has no Mensagens element, and as an empty array
                ' when the wrapper is present but empty. A reply with two MensagemErro children
                ' gives an array of Length 2.
                Return Me.mensagensField
            End Get
            Set
                ' Because IsNullable is False on the item attribute, Nothing entries are skipped
                ' on serialization instead of being written as nil elements.
                Me.mensagensField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="out_decltomados.MensagemErro", [Namespace]:="NFe")>  _
    Partial Public Class out_decltomadosMensagemErro
        
        ''' <summary>
        ''' A missing IdentificadorNota deserializes as 0, so 0 cannot be told apart from an absent
        ''' value.
        ''' </summary>
        Private identificadorNotaField As Long
        
        Private mensagemField As String
        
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
        Public Property Mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub MOVIMENTO_DECLCompletedEventHandler(ByVal sender As Object, ByVal e As MOVIMENTO_DECLCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub SERVICOSTOMADOSCompletedEventHandler(ByVal sender As Object, ByVal e As SERVICOSTOMADOSCompletedEventArgs)
    
End Namespace
