Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SIGEP
    
    ''' <summary>
    ''' Client for the service's SOAP binding. Each operation has four members: a blocking method
    ''' that calls Invoke, two Async overloads that call InvokeAsync, and a private
    ''' On...OperationCompleted that turns the completion into the matching ...Completed event.
    ''' XmlInclude adds coleta and pessoa to the types the serializer knows for this binding, so
    ''' values whose runtime type differs from the declared one can still be written and read.
    ''' DebuggerStepThrough makes the debugger step over these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AtendeClienteServiceSoapBinding", [Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(coleta)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(pessoa))>  _
    Public Class AtendeClienteService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one callback per operation. Each is created the first time that operation's
        ''' Async method runs and reused afterwards; Nothing means the Async form has not been
        ''' called yet on this instance.
        ''' </summary>
        Private buscaServicosAdicionaisAtivosOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Points at OnfechaPlpOperationCompleted after the first fechaPlpAsync call. The
        ''' seven-argument overload forwards to the eight-argument one, so both overloads share this
        ''' one delegate.
        ''' </summary>
        Private fechaPlpOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Assigned only inside the six-argument consultaSROAsync. Nothing in this class sets it
        ''' back to Nothing, so the delegate created first serves every later consultaSRO request on
        ''' this instance.
        ''' </summary>
        Private consultaSROOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created on the first call to calculaTarifaServicoAsync and reused for each 21-argument
        ''' request after that. The callback it holds is what later raises
        ''' calculaTarifaServicoCompleted.
        ''' </summary>
        Private calculaTarifaServicoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Links a finished validaPlpAsync request to validaPlpCompleted. It stays Nothing until
        ''' that Async method runs for the first time.
        ''' </summary>
        Private validaPlpOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Ties VerificaSeTodosObjetosCanceladosAsync to its completion method. InvokeAsync
        ''' receives this stored field on every call, not a new delegate.
        ''' </summary>
        Private VerificaSeTodosObjetosCanceladosOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set by cancelarObjetoAsync. The callback it stores passes the two-slot Results array,
        ''' holding the Boolean answer and its flag, on to cancelarObjetoCompleted.
        ''' </summary>
        Private cancelarObjetoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound on first use to OnatualizaPagamentoNaEntregaOperationCompleted. That method
        ''' decides whether atualizaPagamentoNaEntregaCompleted has a listener to raise.
        ''' </summary>
        Private atualizaPagamentoNaEntregaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound on the first obterClienteAtualizacaoAsync call. Its callback forwards a Results
        ''' array whose first slot is the Date answer and whose second is that answer's flag.
        ''' </summary>
        Private obterClienteAtualizacaoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Stays Nothing while only the blocking verificaDisponibilidadeServico is used, because
        ''' the blocking form never reads this field.
        ''' </summary>
        Private verificaDisponibilidadeServicoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Shared by both fechaPlpVariosServicosAsync overloads after the first call. It is kept
        ''' apart from the fechaPlp field, so each of the two operations raises its own event.
        ''' </summary>
        Private fechaPlpVariosServicosOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created the first time geraDigitoVerificadorEtiquetasAsync runs. The delegate targets
        ''' this instance, so a completion of this instance's request raises this instance's event.
        ''' </summary>
        Private geraDigitoVerificadorEtiquetasOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by the parameterless obterEmbalagemLRSAsync pair. It is assigned once and then
        ''' handed unchanged to InvokeAsync.
        ''' </summary>
        Private obterEmbalagemLRSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound to OnvalidaEtiquetaPLPOperationCompleted the first time validaEtiquetaPLPAsync is
        ''' used.
        ''' </summary>
        Private validaEtiquetaPLPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filled when buscaServicosValorDeclaradoAsync first runs. Its callback raises
        ''' buscaServicosValorDeclaradoCompleted carrying a String-array result.
        ''' </summary>
        Private buscaServicosValorDeclaradoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Assigned by consultaCEPAsync, whose request carries only cep and no credential pair.
        ''' </summary>
        Private consultaCEPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first integrarUsuarioScolAsync call and passed to InvokeAsync on every later
        ''' one.
        ''' </summary>
        Private integrarUsuarioScolOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created by atualizaRemessaAgrupadaAsync on its first call. It stays Nothing if only the
        ''' blocking call is ever made.
        ''' </summary>
        Private atualizaRemessaAgrupadaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound on the first solicitaPLPAsync call to the method that raises solicitaPLPCompleted.
        ''' </summary>
        Private solicitaPLPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set by getStatusCartaoPostagemAsync on its first call. Its callback forwards a two-slot
        ''' Results array: the statusCartao and its flag.
        ''' </summary>
        Private getStatusCartaoPostagemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created once by buscaTarifaValeAsync and reused for each 18-argument request after that.
        ''' </summary>
        Private buscaTarifaValeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound by validarPostagemSimultaneaAsync. The completion it carries holds the Boolean
        ''' answer and its Specified flag.
        ''' </summary>
        Private validarPostagemSimultaneaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first use of getStatusPLPAsync, one of the operations whose request carries
        ''' no usuario/senha pair.
        ''' </summary>
        Private getStatusPLPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Assigned once by buscaServicosXServicosAdicionaisAsync and reused afterwards.
        ''' </summary>
        Private buscaServicosXServicosAdicionaisOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filled the first time cancelarPedidoScolAsync runs. Its callback raises
        ''' cancelarPedidoScolCompleted.
        ''' </summary>
        Private cancelarPedidoScolOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created by bloquearObjetoAsync on first use and reused for later bloquearObjeto
        ''' requests.
        ''' </summary>
        Private bloquearObjetoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound to OnbuscaContratoOperationCompleted when buscaContratoAsync first runs.
        ''' </summary>
        Private buscaContratoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set by solicitaEtiquetasAsync on its first call and kept for the life of the instance.
        ''' </summary>
        Private solicitaEtiquetasOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Assigned by solicitaXmlPlpAsync the first time it is called.
        ''' </summary>
        Private solicitaXmlPlpOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound by validarPostagemReversaAsync. It is kept apart from the
        ''' validarPostagemSimultanea field even though both operations return the same
        ''' Boolean-and-flag pair.
        ''' </summary>
        Private validarPostagemReversaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filled on the first buscaClienteAsync call. It then routes every later buscaCliente
        ''' completion to OnbuscaClienteOperationCompleted.
        ''' </summary>
        Private buscaClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created once by buscaPagamentoEntregaAsync, the operation whose credential pair comes
        ''' first in its signature.
        ''' </summary>
        Private buscaPagamentoEntregaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound when solicitarPostagemScolAsync first runs.
        ''' </summary>
        Private solicitarPostagemScolOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set by buscaServicosAsync on its first call and passed to InvokeAsync on each call after
        ''' that.
        ''' </summary>
        Private buscaServicosOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This becomes True once the caller sets UseDefaultCredentials, or when the endpoint at
        ''' construction is not local. The Url setter turns default credentials off only while it is
        ''' False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Points the instance at the configured endpoint and decides whether the logged-on user's
        ''' credentials go with each request. No network call is made here.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first, so the shadowing Url and UseDefaultCredentials
            ' members below act on a base object that already exists.
            MyBase.New
            ' The endpoint is read from application settings once per instance, so changing the
            ' setting later does not move an existing instance. This assignment goes through the
            ' shadowing setter while MyBase.Url is still Nothing, so that setter's local-address
            ' test is False and nothing about credentials changes here.
            Me.Url = Global.RalvaNia.My.MySettings.Default.RalvaNia_SIGEP2_AtendeClienteService
            ' Default credentials are switched on only for an address on localhost with a port of
            ' 1024 or higher. Every other address, including an empty setting, keeps the base
            ' default and is treated as an explicit choice.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Setting the property through the shadowing setter also flips
                ' useDefaultCredentialsSetExplicitly to True, so the next line has to run after
                ' this one to put it back. If the two lines were swapped, the Url setter would
                ' treat this automatic choice as the caller's and would never undo it.
                Me.UseDefaultCredentials = true
                ' Example: a setting that names localhost on port 8080 ends here with default
                ' credentials on and the flag False. A later Url on another host then switches the
                ' credentials off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Marking the choice explicit means a later move to a remote Url keeps whatever
                ' UseDefaultCredentials holds instead of having it switched off.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base property instead of overriding it. Code that sets Url through a
        ''' SoapHttpClientProtocol or WebClientProtocol reference goes straight to the base setter
        ''' and skips the credential rule below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The getter reads straight from the base. A value set through a base-type
                ' reference is therefore also what this getter returns.
                Return MyBase.Url
            End Get
            Set
                ' The old address is read through MyBase.Url before the assignment below; reading
                ' it afterwards would test the new address and the rule could never fire. Default
                ' credentials are dropped only when all three hold: the old address is local,
                ' nobody has set UseDefaultCredentials directly, and the new address is not local.
                ' Example: moving from localhost on port 8080 to another host turns them off,
                ' while moving from localhost 8080 to localhost 9090 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes MyBase directly so the explicit flag stays False; going through
                    ' Me.UseDefaultCredentials would mark the choice as explicit and block later
                    ' automatic changes.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The IsLocalFileSystemWebService(value) test above builds a Uri from the new
                ' value, so a relative or malformed address throws there and the base Url keeps
                ' its old value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like Url, this shadows the base property. Setting it through a base-type reference skips
        ''' the flag update, so the Url setter may still turn default credentials off afterwards.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reading never touches useDefaultCredentialsSetExplicitly. Only the setter below
                ' marks the choice as explicit.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base value is written before the flag. Both writes happen on every set, with
                ' no check for whether the value changed.
                MyBase.UseDefaultCredentials = value
                ' No code in this class ever clears this flag. After any direct assignment, even
                ' one that repeats the current value, the Url setter leaves credentials alone for
                ' the rest of the instance's life.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Events are raised through the context captured when the Async call started, which in a
        ''' Windows Forms or WPF app is the UI thread. If no handler is attached when a call
        ''' completes, its result and any error are dropped.
        ''' </summary>
        Public Event buscaServicosAdicionaisAtivosCompleted As buscaServicosAdicionaisAtivosCompletedEventHandler
        
        ''' <summary>
        ''' The args are built from the whole Results array: slot 0 is the Long from fechaPlp and
        ''' slot 1 says whether the service sent it. The Async form has no ByRef outputs, so this is
        ''' the only way to read them.
        ''' </summary>
        Public Event fechaPlpCompleted As fechaPlpCompletedEventHandler
        
        ''' <summary>
        ''' Raised after consultaSROAsync finishes. On success, Results slot 0 holds the single
        ''' String answer, or Nothing if the reply had no return element.
        ''' </summary>
        Public Event consultaSROCompleted As consultaSROCompletedEventHandler
        
        ''' <summary>
        ''' On success, Results slot 0 carries the String answer of calculaTarifaServico. The
        ''' dimension flags used in the request do not appear in the result.
        ''' </summary>
        Public Event calculaTarifaServicoCompleted As calculaTarifaServicoCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the boxed Boolean from validaPlp. A handler that unboxes a missing
        ''' value gets False, just as the blocking form does.
        ''' </summary>
        Public Event validaPlpCompleted As validaPlpCompletedEventHandler
        
        ''' <summary>
        ''' Carries the Boolean answer of VerificaSeTodosObjetosCancelados in Results slot 0. No
        ''' Specified flag comes with it.
        ''' </summary>
        Public Event VerificaSeTodosObjetosCanceladosCompleted As VerificaSeTodosObjetosCanceladosCompletedEventHandler
        
        ''' <summary>
        ''' The args hold two result slots for cancelarObjeto: the Boolean answer and the flag
        ''' saying whether the service actually sent it.
        ''' </summary>
        Public Event cancelarObjetoCompleted As cancelarObjetoCompletedEventHandler
        
        ''' <summary>
        ''' Raised once for each atualizaPagamentoNaEntregaAsync call that finds a handler attached
        ''' when the reply arrives.
        ''' </summary>
        Public Event atualizaPagamentoNaEntregaCompleted As atualizaPagamentoNaEntregaCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 is the Date and slot 1 is its Specified flag. Read the flag first,
        ''' because a missing Date unboxes to the default value.
        ''' </summary>
        Public Event obterClienteAtualizacaoCompleted As obterClienteAtualizacaoCompletedEventHandler
        
        ''' <summary>
        ''' The args carry the Boolean answer of verificaDisponibilidadeServico at Results slot 0.
        ''' </summary>
        Public Event verificaDisponibilidadeServicoCompleted As verificaDisponibilidadeServicoCompletedEventHandler
        
        ''' <summary>
        ''' As with fechaPlpCompleted, the Long result and its flag arrive in the first two Results
        ''' slots.
        ''' </summary>
        Public Event fechaPlpVariosServicosCompleted As fechaPlpVariosServicosCompletedEventHandler
        
        ''' <summary>
        ''' On success, Results slot 0 holds the Integer array from geraDigitoVerificadorEtiquetas.
        ''' A handler should expect that slot to be Nothing as well.
        ''' </summary>
        Public Event geraDigitoVerificadorEtiquetasCompleted As geraDigitoVerificadorEtiquetasCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the embalagemLRSMaster array. It is the only data this operation
        ''' ever returns, since its request carries no arguments.
        ''' </summary>
        Public Event obterEmbalagemLRSCompleted As obterEmbalagemLRSCompletedEventHandler
        
        ''' <summary>
        ''' Carries the Boolean returned by validaEtiquetaPLP in Results slot 0.
        ''' </summary>
        Public Event validaEtiquetaPLPCompleted As validaEtiquetaPLPCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the String array from buscaServicosValorDeclarado.
        ''' </summary>
        Public Event buscaServicosValorDeclaradoCompleted As buscaServicosValorDeclaradoCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 is the enderecoERP answer for the requested cep, and it can be Nothing.
        ''' </summary>
        Public Event consultaCEPCompleted As consultaCEPCompletedEventHandler
        
        ''' <summary>
        ''' The Boolean answer from integrarUsuarioScol and its Specified flag take the first two
        ''' Results slots.
        ''' </summary>
        Public Event integrarUsuarioScolCompleted As integrarUsuarioScolCompletedEventHandler
        
        ''' <summary>
        ''' Raised for each atualizaRemessaAgrupadaAsync call that completes while a handler is
        ''' attached. A call that finishes with no handler leaves no trace.
        ''' </summary>
        Public Event atualizaRemessaAgrupadaCompleted As atualizaRemessaAgrupadaCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the String returned by solicitaPLP.
        ''' </summary>
        Public Event solicitaPLPCompleted As solicitaPLPCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the statusCartao and slot 1 holds its flag. The flag is what
        ''' separates a real answer from that type's default.
        ''' </summary>
        Public Event getStatusCartaoPostagemCompleted As getStatusCartaoPostagemCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the valePostal from buscaTarifaVale, which can be Nothing.
        ''' </summary>
        Public Event buscaTarifaValeCompleted As buscaTarifaValeCompletedEventHandler
        
        ''' <summary>
        ''' The first two Results slots carry the Boolean answer of validarPostagemSimultanea and
        ''' its flag.
        ''' </summary>
        Public Event validarPostagemSimultaneaCompleted As validarPostagemSimultaneaCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 is the statusPlp and slot 1 says whether the service sent one.
        ''' </summary>
        Public Event getStatusPLPCompleted As getStatusPLPCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the String array from buscaServicosXServicosAdicionais.
        ''' </summary>
        Public Event buscaServicosXServicosAdicionaisCompleted As buscaServicosXServicosAdicionaisCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the retornoCancelamento from cancelarPedidoScol, which may be
        ''' Nothing.
        ''' </summary>
        Public Event cancelarPedidoScolCompleted As cancelarPedidoScolCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the String reply from bloquearObjeto.
        ''' </summary>
        Public Event bloquearObjetoCompleted As bloquearObjetoCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the contratoERP, which may be Nothing.
        ''' </summary>
        Public Event buscaContratoCompleted As buscaContratoCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the String reply from solicitaEtiquetas.
        ''' </summary>
        Public Event solicitaEtiquetasCompleted As solicitaEtiquetasCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the String reply from solicitaXmlPlp.
        ''' </summary>
        Public Event solicitaXmlPlpCompleted As solicitaXmlPlpCompletedEventHandler
        
        ''' <summary>
        ''' The first two Results slots carry the Boolean answer and its flag, in the same layout as
        ''' validarPostagemSimultaneaCompleted.
        ''' </summary>
        Public Event validarPostagemReversaCompleted As validarPostagemReversaCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the clienteERP, which may be Nothing.
        ''' </summary>
        Public Event buscaClienteCompleted As buscaClienteCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the String reply from buscaPagamentoEntrega.
        ''' </summary>
        Public Event buscaPagamentoEntregaCompleted As buscaPagamentoEntregaCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the String reply from solicitarPostagemScol.
        ''' </summary>
        Public Event solicitarPostagemScolCompleted As solicitarPostagemScolCompletedEventHandler
        
        ''' <summary>
        ''' Results slot 0 holds the servicoERP array, which may be Nothing.
        ''' </summary>
        Public Event buscaServicosCompleted As buscaServicosCompletedEventHandler
        
        ''' <summary>
        ''' Every operation uses an empty SOAPAction, literal use and the wrapped style. The request
        ''' is one element named after the operation in the binding namespace, with each parameter
        ''' as an unqualified child in signature order, and the result is read from a child named
        ''' "return". A parameter without an explicit element name goes on the wire under its own
        ''' name, so renaming it changes the message. buscaServicosAdicionaisAtivos takes only the
        ''' usuario/senha pair and returns an array of servicoAdicionalXML.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function buscaServicosAdicionaisAtivos(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> servicoAdicionalXML()
            ' Invoke looks up this method by the name in the string and reads its parameter
            ' attributes, so the string must match the method's own name. The array must list the
            ' arguments in signature order. A SOAP fault surfaces as SoapException and a transport
            ' failure as WebException; nothing here catches either.
            Dim results() As Object = Me.Invoke("buscaServicosAdicionaisAtivos", New Object() {usuario, senha})
            ' For a Function, results holds only the return value, at index 0. If the response has
            ' no return element, the slot is Nothing and so is the array handed back.
            Return CType(results(0),servicoAdicionalXML())
        End Function
        
        ''' <summary>
        ''' Passing Nothing as userState makes the event's UserState Nothing. A caller who starts
        ''' several of these at once then cannot tell their completions apart by state.
        ''' </summary>
        Public Overloads Sub buscaServicosAdicionaisAtivosAsync(ByVal usuario As String, ByVal senha As String)
            ' Forwards both credentials unchanged. The longer overload does all the work.
            Me.buscaServicosAdicionaisAtivosAsync(usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState goes to InvokeAsync untouched and comes back as the event's UserState. The
        ''' same value is what CancelAsync takes to name this request.
        ''' </summary>
        Public Overloads Sub buscaServicosAdicionaisAtivosAsync(ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            ' Creating the delegate once keeps every later call on the same instance from
            ' allocating a new one.
            If (Me.buscaServicosAdicionaisAtivosOperationCompleted Is Nothing) Then
                ' AddressOf Me binds the delegate to this instance. If two threads reach this line
                ' together, each stores a delegate to the same method, so either stored value
                ' behaves the same.
                Me.buscaServicosAdicionaisAtivosOperationCompleted = AddressOf Me.OnbuscaServicosAdicionaisAtivosOperationCompleted
            End If
            ' InvokeAsync returns at once. The result, an error or a cancellation then arrives
            ' only through the ...Completed event, never as an exception thrown to this caller.
            Me.InvokeAsync("buscaServicosAdicionaisAtivos", New Object() {usuario, senha}, Me.buscaServicosAdicionaisAtivosOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' SendOrPostCallback hands over its state typed as Object, which is why arg is cast below.
        ''' </summary>
        Private Sub OnbuscaServicosAdicionaisAtivosOperationCompleted(ByVal arg As Object)
            ' This reads the hidden field VB keeps behind the event, which is Nothing while no
            ' handler is attached; in that case the completion is discarded, errors included.
            If (Not (Me.buscaServicosAdicionaisAtivosCompletedEvent) Is Nothing) Then
                ' InvokeAsync supplies an InvokeCompletedEventArgs as the callback state, so this
                ' cast matches what arrives. Any other type here would raise InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState pass through unchanged, and Results is the same
                ' array the blocking form reads.
                RaiseEvent buscaServicosAdicionaisAtivosCompleted(Me, New buscaServicosAdicionaisAtivosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' fechaPlp returns its result through the two ByRef parameters. idPlpCliente is written
        ''' only when idPlpClienteSpecified is True; the flag carries XmlIgnore, so it never appears
        ''' on the wire. faixaEtiquetas is a single string here, whereas fechaPlpVariosServicos
        ''' takes an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub fechaPlp(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal xml As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlpCliente As Long, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlpClienteSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cartaoPostagem As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal faixaEtiquetas As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Long, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef returnSpecified As Boolean)
            ' The array holds seven entries. idPlpClienteSpecified travels in it only so the
            ' serializer can decide whether to write idPlpCliente.
            Dim results() As Object = Me.Invoke("fechaPlp", New Object() {xml, idPlpCliente, idPlpClienteSpecified, cartaoPostagem, faixaEtiquetas, usuario, senha})
            ' For a Sub, results(0) holds the return value and results(1) its Specified flag. When
            ' that flag comes back False, the response had no return element; if the slot is
            ' Nothing, CType turns it into 0, which is not a value from the service.
            [return] = CType(results(0),Long)
            ' Callers should check returnSpecified before reading [return].
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' The short overload forwards all seven inputs, including idPlpClienteSpecified, and adds
        ''' Nothing as userState.
        ''' </summary>
        Public Overloads Sub fechaPlpAsync(ByVal xml As String, ByVal idPlpCliente As Long, ByVal idPlpClienteSpecified As Boolean, ByVal cartaoPostagem As String, ByVal faixaEtiquetas As String, ByVal usuario As String, ByVal senha As String)
            Me.fechaPlpAsync(xml, idPlpCliente, idPlpClienteSpecified, cartaoPostagem, faixaEtiquetas, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' This overload has no ByRef outputs. The Long result and its flag reach the caller only
        ''' through fechaPlpCompleted.
        ''' </summary>
        Public Overloads Sub fechaPlpAsync(ByVal xml As String, ByVal idPlpCliente As Long, ByVal idPlpClienteSpecified As Boolean, ByVal cartaoPostagem As String, ByVal faixaEtiquetas As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            ' Checked on every call, but only the first call finds Nothing.
            If (Me.fechaPlpOperationCompleted Is Nothing) Then
                ' Points at OnfechaPlpOperationCompleted below.
                Me.fechaPlpOperationCompleted = AddressOf Me.OnfechaPlpOperationCompleted
            End If
            ' InvokeAsync finds the message layout by the name "fechaPlp", so the wire format
            ' comes from the blocking method's attributes. This seven-entry array must therefore
            ' keep the blocking call's order.
            Me.InvokeAsync("fechaPlp", New Object() {xml, idPlpCliente, idPlpClienteSpecified, cartaoPostagem, faixaEtiquetas, usuario, senha}, Me.fechaPlpOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each fechaPlpAsync request, through the context captured when that request
        ''' began.
        ''' </summary>
        Private Sub OnfechaPlpOperationCompleted(ByVal arg As Object)
            ' The handler check happens at completion time. A handler attached after fechaPlpAsync
            ' returned, but before the reply came, still receives the result.
            If (Not (Me.fechaPlpCompletedEvent) Is Nothing) Then
                ' The state is the base's completion record for this one fechaPlp request.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed whole, keeping slot 0 as the Long and slot 1 as its flag, the
                ' same layout the blocking fechaPlp reads.
                RaiseEvent fechaPlpCompleted(Me, New fechaPlpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' consultaSRO authenticates with its own usuarioSro/senhaSro pair instead of
        ''' usuario/senha. listaObjetos goes out as repeated listaObjetos elements with no wrapper,
        ''' so Nothing and an empty array both send none. The result comes back as one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function consultaSRO(<System.Xml.Serialization.XmlElementAttribute("listaObjetos", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal listaObjetos() As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal tipoConsulta As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal tipoResultado As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuarioSro As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senhaSro As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The five entries follow signature order.
            Dim results() As Object = Me.Invoke("consultaSRO", New Object() {listaObjetos, tipoConsulta, tipoResultado, usuarioSro, senhaSro})
            ' A Nothing slot comes back as Nothing, so a missing reply is not the same as an empty
            ' string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the list, the two query strings and the separate SRO credential pair, with
        ''' Nothing as userState.
        ''' </summary>
        Public Overloads Sub consultaSROAsync(ByVal listaObjetos() As String, ByVal tipoConsulta As String, ByVal tipoResultado As String, ByVal usuarioSro As String, ByVal senhaSro As String)
            Me.consultaSROAsync(listaObjetos, tipoConsulta, tipoResultado, usuarioSro, senhaSro, Nothing)
        End Sub
        
        ''' <summary>
        ''' usuarioSro and senhaSro stay in the positions the blocking consultaSRO uses. The message
        ''' layout is taken from that method, so the order here must match.
        ''' </summary>
        Public Overloads Sub consultaSROAsync(ByVal listaObjetos() As String, ByVal tipoConsulta As String, ByVal tipoResultado As String, ByVal usuarioSro As String, ByVal senhaSro As String, ByVal userState As Object)
            If (Me.consultaSROOperationCompleted Is Nothing) Then
                Me.consultaSROOperationCompleted = AddressOf Me.OnconsultaSROOperationCompleted
            End If
            ' The five entries match the blocking call's array in order, with listaObjetos whole
            ' in the first slot.
            Me.InvokeAsync("consultaSRO", New Object() {listaObjetos, tipoConsulta, tipoResultado, usuarioSro, senhaSro}, Me.consultaSROOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by consultaSROAsync when the request began.
        ''' </summary>
        Private Sub OnconsultaSROOperationCompleted(ByVal arg As Object)
            ' If no handler is attached when the reply arrives, the answer is lost and any SOAP
            ' fault goes unseen.
            If (Not (Me.consultaSROCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String answer travels at Results slot 0, alongside Error and Cancelled,
                ' which a handler should check first.
                RaiseEvent consultaSROCompleted(Me, New consultaSROCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' calculaTarifaServico sends peso as text but the dimensions and valorDeclarado as Double.
        ''' Each Double and codFormato is written only when its Specified flag is True, so a False
        ''' flag leaves that element out entirely rather than sending 0. codAdministrativo is a
        ''' String here but an Integer in verificaDisponibilidadeServico.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function calculaTarifaServico(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAdministrativo As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codServico As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cepOrigem As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cepDestino As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal peso As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codFormato As Integer, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codFormatoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal comprimento As Double, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal comprimentoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal altura As Double, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal alturaSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal largura As Double, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal larguraSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal diametro As Double, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal diametroSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codMaoPropria As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal valorDeclarado As Double, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal valorDeclaradoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAvisoRecebimento As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The 21 entries follow the signature, with every Specified flag directly after its
            ' value; shifting one entry misaligns every argument after it.
            Dim results() As Object = Me.Invoke("calculaTarifaServico", New Object() {codAdministrativo, usuario, senha, codServico, cepOrigem, cepDestino, peso, codFormato, codFormatoSpecified, comprimento, comprimentoSpecified, altura, alturaSpecified, largura, larguraSpecified, diametro, diametroSpecified, codMaoPropria, valorDeclarado, valorDeclaradoSpecified, codAvisoRecebimento})
            ' The answer comes back as whatever String the reply held, or Nothing when it had no
            ' return element; nothing is parsed here.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Example: codFormatoSpecified True with codFormato 1 and larguraSpecified False sends a
        ''' codFormato element holding 1 and no largura element at all, whatever largura holds.
        ''' </summary>
        Public Overloads Sub calculaTarifaServicoAsync(ByVal codAdministrativo As String, ByVal usuario As String, ByVal senha As String, ByVal codServico As String, ByVal cepOrigem As String, ByVal cepDestino As String, ByVal peso As String, ByVal codFormato As Integer, ByVal codFormatoSpecified As Boolean, ByVal comprimento As Double, ByVal comprimentoSpecified As Boolean, ByVal altura As Double, ByVal alturaSpecified As Boolean, ByVal largura As Double, ByVal larguraSpecified As Boolean, ByVal diametro As Double, ByVal diametroSpecified As Boolean, ByVal codMaoPropria As String, ByVal valorDeclarado As Double, ByVal valorDeclaradoSpecified As Boolean, ByVal codAvisoRecebimento As String)
            Me.calculaTarifaServicoAsync(codAdministrativo, usuario, senha, codServico, cepOrigem, cepDestino, peso, codFormato, codFormatoSpecified, comprimento, comprimentoSpecified, altura, alturaSpecified, largura, larguraSpecified, diametro, diametroSpecified, codMaoPropria, valorDeclarado, valorDeclaradoSpecified, codAvisoRecebimento, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is a 22nd parameter of this method but is not part of the 21-entry message
        ''' array.
        ''' </summary>
        Public Overloads Sub calculaTarifaServicoAsync(ByVal codAdministrativo As String, ByVal usuario As String, ByVal senha As String, ByVal codServico As String, ByVal cepOrigem As String, ByVal cepDestino As String, ByVal peso As String, ByVal codFormato As Integer, ByVal codFormatoSpecified As Boolean, ByVal comprimento As Double, ByVal comprimentoSpecified As Boolean, ByVal altura As Double, ByVal alturaSpecified As Boolean, ByVal largura As Double, ByVal larguraSpecified As Boolean, ByVal diametro As Double, ByVal diametroSpecified As Boolean, ByVal codMaoPropria As String, ByVal valorDeclarado As Double, ByVal valorDeclaradoSpecified As Boolean, ByVal codAvisoRecebimento As String, ByVal userState As Object)
            ' The delegate is made once, so repeated tariff requests do not allocate a new
            ' callback each time.
            If (Me.calculaTarifaServicoOperationCompleted Is Nothing) Then
                Me.calculaTarifaServicoOperationCompleted = AddressOf Me.OncalculaTarifaServicoOperationCompleted
            End If
            ' This 21-entry array must match the blocking call's array entry for entry, with each
            ' Specified flag directly after its value. Otherwise the Async request differs from
            ' the blocking one.
            Me.InvokeAsync("calculaTarifaServico", New Object() {codAdministrativo, usuario, senha, codServico, cepOrigem, cepDestino, peso, codFormato, codFormatoSpecified, comprimento, comprimentoSpecified, altura, alturaSpecified, largura, larguraSpecified, diametro, diametroSpecified, codMaoPropria, valorDeclarado, valorDeclaradoSpecified, codAvisoRecebimento}, Me.calculaTarifaServicoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the String answer of calculaTarifaServico on at Results slot 0.
        ''' </summary>
        Private Sub OncalculaTarifaServicoOperationCompleted(ByVal arg As Object)
            ' Reads the event's backing field when the reply arrives, not when the request
            ' started.
            If (Not (Me.calculaTarifaServicoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel in the args next to Results, so a handler must check
                ' them before trusting the answer.
                RaiseEvent calculaTarifaServicoCompleted(Me, New calculaTarifaServicoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' validaPlp always writes cliente and diretoria because they have no Specified flag, so 0
        ''' goes out as 0. servico is written only when servicoSpecified is True. servicosAdicionais
        ''' is sent as repeated elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function validaPlp(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cliente As Long, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numero As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal diretoria As Long, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cartao As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal unidadePostagem As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal servico As Long, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal servicoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute("servicosAdicionais", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal servicosAdicionais() As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' Ten entries. servicoSpecified decides whether servico is written, while cliente and
            ' diretoria are written in every request.
            Dim results() As Object = Me.Invoke("validaPlp", New Object() {cliente, numero, diretoria, cartao, unidadePostagem, servico, servicoSpecified, servicosAdicionais, usuario, senha})
            ' If results(0) is Nothing, CType yields False, so a missing return element reads the
            ' same as a False answer.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards the ten inputs with Nothing as userState.
        ''' </summary>
        Public Overloads Sub validaPlpAsync(ByVal cliente As Long, ByVal numero As String, ByVal diretoria As Long, ByVal cartao As String, ByVal unidadePostagem As String, ByVal servico As Long, ByVal servicoSpecified As Boolean, ByVal servicosAdicionais() As String, ByVal usuario As String, ByVal senha As String)
            Me.validaPlpAsync(cliente, numero, diretoria, cartao, unidadePostagem, servico, servicoSpecified, servicosAdicionais, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' The wire format comes from the blocking validaPlp, so servicosAdicionais is sent as
        ''' repeated elements here too, and Nothing or an empty array sends none.
        ''' </summary>
        Public Overloads Sub validaPlpAsync(ByVal cliente As Long, ByVal numero As String, ByVal diretoria As Long, ByVal cartao As String, ByVal unidadePostagem As String, ByVal servico As Long, ByVal servicoSpecified As Boolean, ByVal servicosAdicionais() As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.validaPlpOperationCompleted Is Nothing) Then
                Me.validaPlpOperationCompleted = AddressOf Me.OnvalidaPlpOperationCompleted
            End If
            ' The ten entries must stay in the blocking call's order, with servicoSpecified
            ' directly after servico.
            Me.InvokeAsync("validaPlp", New Object() {cliente, numero, diretoria, cartao, unidadePostagem, servico, servicoSpecified, servicosAdicionais, usuario, senha}, Me.validaPlpOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a validaPlpAsync request finishes, on the context that request captured.
        ''' </summary>
        Private Sub OnvalidaPlpOperationCompleted(ByVal arg As Object)
            ' Without a handler at completion, the Boolean answer and any error are discarded.
            If (Not (Me.validaPlpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean answer sits boxed at Results slot 0.
                RaiseEvent validaPlpCompleted(Me, New validaPlpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' VerificaSeTodosObjetosCancelados takes no credentials. Its single argument goes on the
        ''' wire as repeated arg0 elements, one per objetoPostal; Nothing and an empty array both
        ''' send none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VerificaSeTodosObjetosCancelados(<System.Xml.Serialization.XmlElementAttribute("arg0", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0() As objetoPostal) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' One entry: the whole objetoPostal array sits in a single slot, and the serializer
            ' expands it into arg0 elements.
            Dim results() As Object = Me.Invoke("VerificaSeTodosObjetosCancelados", New Object() {arg0})
            ' The Boolean is the only result, and with no Specified flag nothing separates a
            ' missing answer from False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards the array with Nothing as userState.
        ''' </summary>
        Public Overloads Sub VerificaSeTodosObjetosCanceladosAsync(ByVal arg0() As objetoPostal)
            Me.VerificaSeTodosObjetosCanceladosAsync(arg0, Nothing)
        End Sub
        
        ''' <summary>
        ''' Like the blocking form, this request carries no credentials, only the objetoPostal
        ''' array.
        ''' </summary>
        Public Overloads Sub VerificaSeTodosObjetosCanceladosAsync(ByVal arg0() As objetoPostal, ByVal userState As Object)
            If (Me.VerificaSeTodosObjetosCanceladosOperationCompleted Is Nothing) Then
                Me.VerificaSeTodosObjetosCanceladosOperationCompleted = AddressOf Me.OnVerificaSeTodosObjetosCanceladosOperationCompleted
            End If
            ' The single-entry array wraps arg0, so the objetoPostal array is not spread into
            ' separate parameters.
            Me.InvokeAsync("VerificaSeTodosObjetosCancelados", New Object() {arg0}, Me.VerificaSeTodosObjetosCanceladosOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by VerificaSeTodosObjetosCanceladosAsync.
        ''' </summary>
        Private Sub OnVerificaSeTodosObjetosCanceladosOperationCompleted(ByVal arg As Object)
            ' A completion with no handler attached is dropped here.
            If (Not (Me.VerificaSeTodosObjetosCanceladosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the boxed Boolean at Results slot 0, with no flag beside it.
                RaiseEvent VerificaSeTodosObjetosCanceladosCompleted(Me, New VerificaSeTodosObjetosCanceladosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' cancelarObjeto reports its Boolean outcome through the ByRef pair. idPlp is written only
        ''' when idPlpSpecified is True.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub cancelarObjeto(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlp As Long, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlpSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroEtiqueta As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Five entries; idPlpSpecified sits right after idPlp.
            Dim results() As Object = Me.Invoke("cancelarObjeto", New Object() {idPlp, idPlpSpecified, numeroEtiqueta, usuario, senha})
            ' With returnSpecified False, a Nothing slot becomes False through CType and does not
            ' mean the service refused.
            [return] = CType(results(0),Boolean)
            ' results(1) is the Specified flag the serializer set while reading the reply. It
            ' comes back False when the return element was absent.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards idPlp, its flag, the label and the credentials, with Nothing as userState.
        ''' </summary>
        Public Overloads Sub cancelarObjetoAsync(ByVal idPlp As Long, ByVal idPlpSpecified As Boolean, ByVal numeroEtiqueta As String, ByVal usuario As String, ByVal senha As String)
            Me.cancelarObjetoAsync(idPlp, idPlpSpecified, numeroEtiqueta, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' idPlp is written only while idPlpSpecified is True, just as in the blocking form,
        ''' because the layout is shared.
        ''' </summary>
        Public Overloads Sub cancelarObjetoAsync(ByVal idPlp As Long, ByVal idPlpSpecified As Boolean, ByVal numeroEtiqueta As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.cancelarObjetoOperationCompleted Is Nothing) Then
                Me.cancelarObjetoOperationCompleted = AddressOf Me.OncancelarObjetoOperationCompleted
            End If
            ' The five entries match the blocking call's array, with idPlpSpecified directly after
            ' idPlp.
            Me.InvokeAsync("cancelarObjeto", New Object() {idPlp, idPlpSpecified, numeroEtiqueta, usuario, senha}, Me.cancelarObjetoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per cancelarObjetoAsync request on its captured context.
        ''' </summary>
        Private Sub OncancelarObjetoOperationCompleted(ByVal arg As Object)
            ' The handler list is read at completion time.
            If (Not (Me.cancelarObjetoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Slot 0 carries the Boolean and slot 1 carries its flag, so a handler should
                ' check the flag before reading the Boolean.
                RaiseEvent cancelarObjetoCompleted(Me, New cancelarObjetoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' atualizaPagamentoNaEntrega takes only the credential pair and returns a single string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function atualizaPagamentoNaEntrega(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two entries, the credentials only.
            Dim results() As Object = Me.Invoke("atualizaPagamentoNaEntrega", New Object() {usuario, senha})
            ' A Nothing slot stays Nothing, which a caller must separate from an empty reply.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the two credentials with Nothing as userState.
        ''' </summary>
        Public Overloads Sub atualizaPagamentoNaEntregaAsync(ByVal usuario As String, ByVal senha As String)
            Me.atualizaPagamentoNaEntregaAsync(usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' Only the credential pair goes on the wire. userState stays on the client side.
        ''' </summary>
        Public Overloads Sub atualizaPagamentoNaEntregaAsync(ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.atualizaPagamentoNaEntregaOperationCompleted Is Nothing) Then
                Me.atualizaPagamentoNaEntregaOperationCompleted = AddressOf Me.OnatualizaPagamentoNaEntregaOperationCompleted
            End If
            ' The two-entry array matches the blocking call.
            Me.InvokeAsync("atualizaPagamentoNaEntrega", New Object() {usuario, senha}, Me.atualizaPagamentoNaEntregaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an atualizaPagamentoNaEntregaAsync request finishes.
        ''' </summary>
        Private Sub OnatualizaPagamentoNaEntregaOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the String reply is never seen.
            If (Not (Me.atualizaPagamentoNaEntregaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String reply sits at Results slot 0.
                RaiseEvent atualizaPagamentoNaEntregaCompleted(Me, New atualizaPagamentoNaEntregaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' obterClienteAtualizacao returns a Date through the ByRef pair.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub obterClienteAtualizacao(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cnpjCliente As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Date, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef returnSpecified As Boolean)
            ' Three entries. [return] and returnSpecified are not among them; they are filled from
            ' results afterwards.
            Dim results() As Object = Me.Invoke("obterClienteAtualizacao", New Object() {cnpjCliente, usuario, senha})
            ' If the slot is Nothing, CType gives the default Date, the first day of year 1, which
            ' is why returnSpecified must be checked first.
            [return] = CType(results(0),Date)
            ' results(1) tells whether the Date in results(0) came from the reply or is only the
            ' default.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards cnpjCliente and the credentials with Nothing as userState.
        ''' </summary>
        Public Overloads Sub obterClienteAtualizacaoAsync(ByVal cnpjCliente As String, ByVal usuario As String, ByVal senha As String)
            Me.obterClienteAtualizacaoAsync(cnpjCliente, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Date answer and its flag reach the caller only through the event, because this
        ''' overload has no ByRef outputs.
        ''' </summary>
        Public Overloads Sub obterClienteAtualizacaoAsync(ByVal cnpjCliente As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.obterClienteAtualizacaoOperationCompleted Is Nothing) Then
                Me.obterClienteAtualizacaoOperationCompleted = AddressOf Me.OnobterClienteAtualizacaoOperationCompleted
            End If
            ' The three entries match the blocking call's array.
            Me.InvokeAsync("obterClienteAtualizacao", New Object() {cnpjCliente, usuario, senha}, Me.obterClienteAtualizacaoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context that obterClienteAtualizacaoAsync captured.
        ''' </summary>
        Private Sub OnobterClienteAtualizacaoOperationCompleted(ByVal arg As Object)
            ' The backing field is read when the reply arrives.
            If (Not (Me.obterClienteAtualizacaoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Slot 0 is the Date and slot 1 its Specified flag.
                RaiseEvent obterClienteAtualizacaoCompleted(Me, New obterClienteAtualizacaoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' verificaDisponibilidadeServico writes codAdministrativo only when
        ''' codAdministrativoSpecified is True. The two postal-code arguments are plain strings and
        ''' are not checked here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function verificaDisponibilidadeServico(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAdministrativo As Integer, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAdministrativoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroServico As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cepOrigem As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cepDestino As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' Seven entries, in signature order.
            Dim results() As Object = Me.Invoke("verificaDisponibilidadeServico", New Object() {codAdministrativo, codAdministrativoSpecified, numeroServico, cepOrigem, cepDestino, usuario, senha})
            ' No Specified flag comes back, so a missing answer and a False answer look the same.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards all seven inputs with Nothing as userState.
        ''' </summary>
        Public Overloads Sub verificaDisponibilidadeServicoAsync(ByVal codAdministrativo As Integer, ByVal codAdministrativoSpecified As Boolean, ByVal numeroServico As String, ByVal cepOrigem As String, ByVal cepDestino As String, ByVal usuario As String, ByVal senha As String)
            Me.verificaDisponibilidadeServicoAsync(codAdministrativo, codAdministrativoSpecified, numeroServico, cepOrigem, cepDestino, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' codAdministrativo is an Integer here, and it is written only while
        ''' codAdministrativoSpecified is True.
        ''' </summary>
        Public Overloads Sub verificaDisponibilidadeServicoAsync(ByVal codAdministrativo As Integer, ByVal codAdministrativoSpecified As Boolean, ByVal numeroServico As String, ByVal cepOrigem As String, ByVal cepDestino As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.verificaDisponibilidadeServicoOperationCompleted Is Nothing) Then
                Me.verificaDisponibilidadeServicoOperationCompleted = AddressOf Me.OnverificaDisponibilidadeServicoOperationCompleted
            End If
            ' The seven entries must keep the blocking call's order, with the flag directly after
            ' codAdministrativo.
            Me.InvokeAsync("verificaDisponibilidadeServico", New Object() {codAdministrativo, codAdministrativoSpecified, numeroServico, cepOrigem, cepDestino, usuario, senha}, Me.verificaDisponibilidadeServicoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a verificaDisponibilidadeServicoAsync request finishes.
        ''' </summary>
        Private Sub OnverificaDisponibilidadeServicoOperationCompleted(ByVal arg As Object)
            ' A completion with no attached handler is dropped.
            If (Not (Me.verificaDisponibilidadeServicoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean answer sits at Results slot 0.
                RaiseEvent verificaDisponibilidadeServicoCompleted(Me, New verificaDisponibilidadeServicoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' fechaPlpVariosServicos differs from fechaPlp in taking listaEtiquetas as an array sent
        ''' as repeated elements, in place of the single faixaEtiquetas string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub fechaPlpVariosServicos(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal xml As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlpCliente As Long, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByVal idPlpClienteSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cartaoPostagem As String, <System.Xml.Serialization.XmlElementAttribute("listaEtiquetas", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal listaEtiquetas() As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Long, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Seven entries; listaEtiquetas takes the place faixaEtiquetas holds in fechaPlp.
            Dim results() As Object = Me.Invoke("fechaPlpVariosServicos", New Object() {xml, idPlpCliente, idPlpClienteSpecified, cartaoPostagem, listaEtiquetas, usuario, senha})
            ' As in fechaPlp, a Nothing slot becomes 0 through CType, and that 0 is not an answer
            ' from the service.
            [return] = CType(results(0),Long)
            ' Check this flag before treating [return] as the service's answer.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards the seven inputs, with listaEtiquetas as an array, and Nothing as userState.
        ''' </summary>
        Public Overloads Sub fechaPlpVariosServicosAsync(ByVal xml As String, ByVal idPlpCliente As Long, ByVal idPlpClienteSpecified As Boolean, ByVal cartaoPostagem As String, ByVal listaEtiquetas() As String, ByVal usuario As String, ByVal senha As String)
            Me.fechaPlpVariosServicosAsync(xml, idPlpCliente, idPlpClienteSpecified, cartaoPostagem, listaEtiquetas, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' listaEtiquetas is sent as repeated elements because the layout comes from the blocking
        ''' fechaPlpVariosServicos.
        ''' </summary>
        Public Overloads Sub fechaPlpVariosServicosAsync(ByVal xml As String, ByVal idPlpCliente As Long, ByVal idPlpClienteSpecified As Boolean, ByVal cartaoPostagem As String, ByVal listaEtiquetas() As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.fechaPlpVariosServicosOperationCompleted Is Nothing) Then
                Me.fechaPlpVariosServicosOperationCompleted = AddressOf Me.OnfechaPlpVariosServicosOperationCompleted
            End If
            ' The seven entries mirror the blocking call, with listaEtiquetas whole in the fifth
            ' slot.
            Me.InvokeAsync("fechaPlpVariosServicos", New Object() {xml, idPlpCliente, idPlpClienteSpecified, cartaoPostagem, listaEtiquetas, usuario, senha}, Me.fechaPlpVariosServicosOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by fechaPlpVariosServicosAsync.
        ''' </summary>
        Private Sub OnfechaPlpVariosServicosOperationCompleted(ByVal arg As Object)
            ' The check happens at completion, so a handler added after the call started still
            ' sees the result.
            If (Not (Me.fechaPlpVariosServicosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Slot 0 holds the Long and slot 1 its flag, as in fechaPlp.
                RaiseEvent fechaPlpVariosServicosCompleted(Me, New fechaPlpVariosServicosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' geraDigitoVerificadorEtiquetas sends etiquetas as repeated elements and returns an
        ''' Integer array. This code does not tie the returned array's length or order to the input.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function geraDigitoVerificadorEtiquetas(<System.Xml.Serialization.XmlElementAttribute("etiquetas", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal etiquetas() As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Integer()
            ' Three entries. etiquetas sits whole in the first slot and is written as repeated
            ' etiquetas elements.
            Dim results() As Object = Me.Invoke("geraDigitoVerificadorEtiquetas", New Object() {etiquetas, usuario, senha})
            ' The Integer array can be Nothing, so check it before reading its Length.
            Return CType(results(0),Integer())
        End Function
        
        ''' <summary>
        ''' Forwards the labels and credentials with Nothing as userState.
        ''' </summary>
        Public Overloads Sub geraDigitoVerificadorEtiquetasAsync(ByVal etiquetas() As String, ByVal usuario As String, ByVal senha As String)
            Me.geraDigitoVerificadorEtiquetasAsync(etiquetas, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' The etiquetas array is sent in the same repeated-element form as in the blocking call.
        ''' </summary>
        Public Overloads Sub geraDigitoVerificadorEtiquetasAsync(ByVal etiquetas() As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.geraDigitoVerificadorEtiquetasOperationCompleted Is Nothing) Then
                Me.geraDigitoVerificadorEtiquetasOperationCompleted = AddressOf Me.OngeraDigitoVerificadorEtiquetasOperationCompleted
            End If
            ' The three entries match the blocking call's array.
            Me.InvokeAsync("geraDigitoVerificadorEtiquetas", New Object() {etiquetas, usuario, senha}, Me.geraDigitoVerificadorEtiquetasOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a geraDigitoVerificadorEtiquetasAsync request completes.
        ''' </summary>
        Private Sub OngeraDigitoVerificadorEtiquetasOperationCompleted(ByVal arg As Object)
            ' No handler at completion means the returned array is lost.
            If (Not (Me.geraDigitoVerificadorEtiquetasCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer array travels at Results slot 0.
                RaiseEvent geraDigitoVerificadorEtiquetasCompleted(Me, New geraDigitoVerificadorEtiquetasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' obterEmbalagemLRS takes no arguments at all, credentials included.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function obterEmbalagemLRS() As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> embalagemLRSMaster()
            ' New Object(-1) {} declares an upper bound of -1, which gives an array of length 0;
            ' Invoke still needs an array when there are no parameters.
            Dim results() As Object = Me.Invoke("obterEmbalagemLRS", New Object(-1) {})
            ' The array result can be Nothing when the reply holds no return element.
            Return CType(results(0),embalagemLRSMaster())
        End Function
        
        ''' <summary>
        ''' With no parameters to forward, the short overload only supplies Nothing as userState.
        ''' </summary>
        Public Overloads Sub obterEmbalagemLRSAsync()
            Me.obterEmbalagemLRSAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is the only argument, so it is the only way to tell concurrent requests apart
        ''' in the completion event.
        ''' </summary>
        Public Overloads Sub obterEmbalagemLRSAsync(ByVal userState As Object)
            ' Only the first call finds the field empty.
            If (Me.obterEmbalagemLRSOperationCompleted Is Nothing) Then
                Me.obterEmbalagemLRSOperationCompleted = AddressOf Me.OnobterEmbalagemLRSOperationCompleted
            End If
            ' The same zero-length argument array is used for the asynchronous call.
            Me.InvokeAsync("obterEmbalagemLRS", New Object(-1) {}, Me.obterEmbalagemLRSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by obterEmbalagemLRSAsync.
        ''' </summary>
        Private Sub OnobterEmbalagemLRSOperationCompleted(ByVal arg As Object)
            ' A completion with no attached handler is dropped.
            If (Not (Me.obterEmbalagemLRSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The embalagemLRSMaster array sits at Results slot 0.
                RaiseEvent obterEmbalagemLRSCompleted(Me, New obterEmbalagemLRSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' validaEtiquetaPLP writes idPlp only when idPlpSpecified is True, and returns a Boolean
        ''' with no Specified flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function validaEtiquetaPLP(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroEtiqueta As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlp As Long, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlpSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> Boolean
            ' Five entries, with idPlpSpecified directly after idPlp.
            Dim results() As Object = Me.Invoke("validaEtiquetaPLP", New Object() {numeroEtiqueta, idPlp, idPlpSpecified, usuario, senha})
            ' With no flag returned, a missing answer unboxes to False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards the label, idPlp, its flag and the credentials with Nothing as userState.
        ''' </summary>
        Public Overloads Sub validaEtiquetaPLPAsync(ByVal numeroEtiqueta As String, ByVal idPlp As Long, ByVal idPlpSpecified As Boolean, ByVal usuario As String, ByVal senha As String)
            Me.validaEtiquetaPLPAsync(numeroEtiqueta, idPlp, idPlpSpecified, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' idPlp is written only while idPlpSpecified is True, following the blocking layout.
        ''' </summary>
        Public Overloads Sub validaEtiquetaPLPAsync(ByVal numeroEtiqueta As String, ByVal idPlp As Long, ByVal idPlpSpecified As Boolean, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.validaEtiquetaPLPOperationCompleted Is Nothing) Then
                Me.validaEtiquetaPLPOperationCompleted = AddressOf Me.OnvalidaEtiquetaPLPOperationCompleted
            End If
            ' The five entries mirror the blocking call.
            Me.InvokeAsync("validaEtiquetaPLP", New Object() {numeroEtiqueta, idPlp, idPlpSpecified, usuario, senha}, Me.validaEtiquetaPLPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per validaEtiquetaPLPAsync request.
        ''' </summary>
        Private Sub OnvalidaEtiquetaPLPOperationCompleted(ByVal arg As Object)
            ' The handler list is read when the reply arrives.
            If (Not (Me.validaEtiquetaPLPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean answer is at Results slot 0.
                RaiseEvent validaEtiquetaPLPCompleted(Me, New validaEtiquetaPLPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' buscaServicosValorDeclarado returns a String array, which is Nothing when the response
        ''' has no return element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function buscaServicosValorDeclarado(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String()
            ' Two entries, the credentials only.
            Dim results() As Object = Me.Invoke("buscaServicosValorDeclarado", New Object() {usuario, senha})
            ' CType keeps a Nothing slot as Nothing, so check before looping over the array.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Forwards the credentials with Nothing as userState.
        ''' </summary>
        Public Overloads Sub buscaServicosValorDeclaradoAsync(ByVal usuario As String, ByVal senha As String)
            Me.buscaServicosValorDeclaradoAsync(usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' Only usuario and senha go on the wire.
        ''' </summary>
        Public Overloads Sub buscaServicosValorDeclaradoAsync(ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.buscaServicosValorDeclaradoOperationCompleted Is Nothing) Then
                Me.buscaServicosValorDeclaradoOperationCompleted = AddressOf Me.OnbuscaServicosValorDeclaradoOperationCompleted
            End If
            ' The two-entry array matches the blocking call.
            Me.InvokeAsync("buscaServicosValorDeclarado", New Object() {usuario, senha}, Me.buscaServicosValorDeclaradoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by buscaServicosValorDeclaradoAsync.
        ''' </summary>
        Private Sub OnbuscaServicosValorDeclaradoOperationCompleted(ByVal arg As Object)
            ' A completion with no attached handler is dropped, errors included.
            If (Not (Me.buscaServicosValorDeclaradoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String array sits at Results slot 0.
                RaiseEvent buscaServicosValorDeclaradoCompleted(Me, New buscaServicosValorDeclaradoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' consultaCEP sends only cep, with no credentials. A missing return element yields
        ''' Nothing, so callers must expect Nothing as well as an enderecoERP.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function consultaCEP(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cep As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> enderecoERP
            ' A single entry: cep is the whole request.
            Dim results() As Object = Me.Invoke("consultaCEP", New Object() {cep})
            ' A reply without a return element comes back here as Nothing.
            Return CType(results(0),enderecoERP)
        End Function
        
        ''' <summary>
        ''' Forwards cep with Nothing as userState.
        ''' </summary>
        Public Overloads Sub consultaCEPAsync(ByVal cep As String)
            Me.consultaCEPAsync(cep, Nothing)
        End Sub
        
        ''' <summary>
        ''' cep is passed as given; nothing here checks its format.
        ''' </summary>
        Public Overloads Sub consultaCEPAsync(ByVal cep As String, ByVal userState As Object)
            If (Me.consultaCEPOperationCompleted Is Nothing) Then
                Me.consultaCEPOperationCompleted = AddressOf Me.OnconsultaCEPOperationCompleted
            End If
            ' The one-entry array matches the blocking call.
            Me.InvokeAsync("consultaCEP", New Object() {cep}, Me.consultaCEPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a consultaCEPAsync request finishes.
        ''' </summary>
        Private Sub OnconsultaCEPOperationCompleted(ByVal arg As Object)
            ' Without a handler at completion, the address result is discarded.
            If (Not (Me.consultaCEPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The enderecoERP sits at Results slot 0 and may be Nothing.
                RaiseEvent consultaCEPCompleted(Me, New consultaCEPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' integrarUsuarioScol writes codAdministrativo only when codAdministrativoSpecified is
        ''' True, and returns its Boolean through the ByRef pair.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub integrarUsuarioScol(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAdministrativo As Integer, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAdministrativoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Four entries. [return] and returnSpecified are outputs filled from results, not
            ' sent.
            Dim results() As Object = Me.Invoke("integrarUsuarioScol", New Object() {codAdministrativo, codAdministrativoSpecified, usuario, senha})
            ' A Nothing slot becomes False through CType, so the flag on the next line is what
            ' shows whether the service answered.
            [return] = CType(results(0),Boolean)
            ' results(1) is the Specified flag set while the reply was read.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards all four inputs with Nothing as userState.
        ''' </summary>
        Public Overloads Sub integrarUsuarioScolAsync(ByVal codAdministrativo As Integer, ByVal codAdministrativoSpecified As Boolean, ByVal usuario As String, ByVal senha As String)
            Me.integrarUsuarioScolAsync(codAdministrativo, codAdministrativoSpecified, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' codAdministrativo is written only while codAdministrativoSpecified is True, as in the
        ''' blocking form.
        ''' </summary>
        Public Overloads Sub integrarUsuarioScolAsync(ByVal codAdministrativo As Integer, ByVal codAdministrativoSpecified As Boolean, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.integrarUsuarioScolOperationCompleted Is Nothing) Then
                Me.integrarUsuarioScolOperationCompleted = AddressOf Me.OnintegrarUsuarioScolOperationCompleted
            End If
            ' The four entries mirror the blocking call.
            Me.InvokeAsync("integrarUsuarioScol", New Object() {codAdministrativo, codAdministrativoSpecified, usuario, senha}, Me.integrarUsuarioScolOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context that integrarUsuarioScolAsync captured.
        ''' </summary>
        Private Sub OnintegrarUsuarioScolOperationCompleted(ByVal arg As Object)
            ' The backing field is read at completion time.
            If (Not (Me.integrarUsuarioScolCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Slot 0 is the Boolean and slot 1 is its flag.
                RaiseEvent integrarUsuarioScolCompleted(Me, New integrarUsuarioScolCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' atualizaRemessaAgrupada takes only the credential pair and returns a single string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function atualizaRemessaAgrupada(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two entries, the credentials only.
            Dim results() As Object = Me.Invoke("atualizaRemessaAgrupada", New Object() {usuario, senha})
            ' A Nothing slot stays Nothing rather than becoming an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the credentials with Nothing as userState.
        ''' </summary>
        Public Overloads Sub atualizaRemessaAgrupadaAsync(ByVal usuario As String, ByVal senha As String)
            Me.atualizaRemessaAgrupadaAsync(usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' Only the credential pair is sent.
        ''' </summary>
        Public Overloads Sub atualizaRemessaAgrupadaAsync(ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.atualizaRemessaAgrupadaOperationCompleted Is Nothing) Then
                Me.atualizaRemessaAgrupadaOperationCompleted = AddressOf Me.OnatualizaRemessaAgrupadaOperationCompleted
            End If
            ' The two-entry array matches the blocking call.
            Me.InvokeAsync("atualizaRemessaAgrupada", New Object() {usuario, senha}, Me.atualizaRemessaAgrupadaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per atualizaRemessaAgrupadaAsync request.
        ''' </summary>
        Private Sub OnatualizaRemessaAgrupadaOperationCompleted(ByVal arg As Object)
            ' A completion with no handler is dropped here.
            If (Not (Me.atualizaRemessaAgrupadaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String reply sits at Results slot 0.
                RaiseEvent atualizaRemessaAgrupadaCompleted(Me, New atualizaRemessaAgrupadaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' solicitaPLP writes idPlpMaster only when idPlpMasterSpecified is True, and returns its
        ''' answer as one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function solicitaPLP(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlpMaster As Long, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlpMasterSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numEtiqueta As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five entries, with idPlpMasterSpecified directly after idPlpMaster.
            Dim results() As Object = Me.Invoke("solicitaPLP", New Object() {idPlpMaster, idPlpMasterSpecified, numEtiqueta, usuario, senha})
            ' The String reply, or Nothing when the reply carried no return element.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the five inputs with Nothing as userState.
        ''' </summary>
        Public Overloads Sub solicitaPLPAsync(ByVal idPlpMaster As Long, ByVal idPlpMasterSpecified As Boolean, ByVal numEtiqueta As String, ByVal usuario As String, ByVal senha As String)
            Me.solicitaPLPAsync(idPlpMaster, idPlpMasterSpecified, numEtiqueta, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' idPlpMaster is written only while its flag is True, following the blocking layout.
        ''' </summary>
        Public Overloads Sub solicitaPLPAsync(ByVal idPlpMaster As Long, ByVal idPlpMasterSpecified As Boolean, ByVal numEtiqueta As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.solicitaPLPOperationCompleted Is Nothing) Then
                Me.solicitaPLPOperationCompleted = AddressOf Me.OnsolicitaPLPOperationCompleted
            End If
            ' The five entries mirror the blocking call.
            Me.InvokeAsync("solicitaPLP", New Object() {idPlpMaster, idPlpMasterSpecified, numEtiqueta, usuario, senha}, Me.solicitaPLPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by solicitaPLPAsync.
        ''' </summary>
        Private Sub OnsolicitaPLPOperationCompleted(ByVal arg As Object)
            ' The handler check happens when the reply arrives.
            If (Not (Me.solicitaPLPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String reply sits at Results slot 0.
                RaiseEvent solicitaPLPCompleted(Me, New solicitaPLPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getStatusCartaoPostagem returns a statusCartao through the ByRef pair; read [return]
        ''' only when returnSpecified is True.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub getStatusCartaoPostagem(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroCartaoPostagem As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As statusCartao, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Three entries. The two ByRef outputs are filled from results, not sent.
            Dim results() As Object = Me.Invoke("getStatusCartaoPostagem", New Object() {numeroCartaoPostagem, usuario, senha})
            ' A Nothing slot becomes the default statusCartao through CType, so it does not by
            ' itself show a real status.
            [return] = CType(results(0),statusCartao)
            ' results(1) tells whether the statusCartao in results(0) came from the reply.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards the card number and credentials with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getStatusCartaoPostagemAsync(ByVal numeroCartaoPostagem As String, ByVal usuario As String, ByVal senha As String)
            Me.getStatusCartaoPostagemAsync(numeroCartaoPostagem, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' The statusCartao and its flag reach the caller only through the event.
        ''' </summary>
        Public Overloads Sub getStatusCartaoPostagemAsync(ByVal numeroCartaoPostagem As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.getStatusCartaoPostagemOperationCompleted Is Nothing) Then
                Me.getStatusCartaoPostagemOperationCompleted = AddressOf Me.OngetStatusCartaoPostagemOperationCompleted
            End If
            ' The three entries match the blocking call.
            Me.InvokeAsync("getStatusCartaoPostagem", New Object() {numeroCartaoPostagem, usuario, senha}, Me.getStatusCartaoPostagemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a getStatusCartaoPostagemAsync request finishes.
        ''' </summary>
        Private Sub OngetStatusCartaoPostagemOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the status is discarded.
            If (Not (Me.getStatusCartaoPostagemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Slot 0 is the statusCartao and slot 1 is its flag.
                RaiseEvent getStatusCartaoPostagemCompleted(Me, New getStatusCartaoPostagemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' buscaTarifaVale shares its first fifteen parameters with calculaTarifaServico but has no
        ''' diametro, and takes servicoAdicional in place of codMaoPropria and codAvisoRecebimento.
        ''' It returns a valePostal, which is Nothing if the return element is missing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function buscaTarifaVale(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAdministrativo As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codServico As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cepOrigem As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cepDestino As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal peso As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codFormato As Integer, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codFormatoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal comprimento As Double, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal comprimentoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal altura As Double, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal alturaSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal largura As Double, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal larguraSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal valorDeclarado As Double, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal valorDeclaradoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal servicoAdicional As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> valePostal
            ' There are 18 entries against the 21 of calculaTarifaServico, so the two arrays
            ' cannot be copied from one another.
            Dim results() As Object = Me.Invoke("buscaTarifaVale", New Object() {codAdministrativo, usuario, senha, codServico, cepOrigem, cepDestino, peso, codFormato, codFormatoSpecified, comprimento, comprimentoSpecified, altura, alturaSpecified, largura, larguraSpecified, valorDeclarado, valorDeclaradoSpecified, servicoAdicional})
            ' A missing return element comes back as Nothing rather than an empty valePostal.
            Return CType(results(0),valePostal)
        End Function
        
        ''' <summary>
        ''' Forwards the 18 inputs with Nothing as userState.
        ''' </summary>
        Public Overloads Sub buscaTarifaValeAsync(ByVal codAdministrativo As String, ByVal usuario As String, ByVal senha As String, ByVal codServico As String, ByVal cepOrigem As String, ByVal cepDestino As String, ByVal peso As String, ByVal codFormato As Integer, ByVal codFormatoSpecified As Boolean, ByVal comprimento As Double, ByVal comprimentoSpecified As Boolean, ByVal altura As Double, ByVal alturaSpecified As Boolean, ByVal largura As Double, ByVal larguraSpecified As Boolean, ByVal valorDeclarado As Double, ByVal valorDeclaradoSpecified As Boolean, ByVal servicoAdicional As String)
            Me.buscaTarifaValeAsync(codAdministrativo, usuario, senha, codServico, cepOrigem, cepDestino, peso, codFormato, codFormatoSpecified, comprimento, comprimentoSpecified, altura, alturaSpecified, largura, larguraSpecified, valorDeclarado, valorDeclaradoSpecified, servicoAdicional, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each Double and codFormato is written only while its flag is True. Example:
        ''' valorDeclaradoSpecified False leaves out the valorDeclarado element even when
        ''' valorDeclarado holds 50.
        ''' </summary>
        Public Overloads Sub buscaTarifaValeAsync(ByVal codAdministrativo As String, ByVal usuario As String, ByVal senha As String, ByVal codServico As String, ByVal cepOrigem As String, ByVal cepDestino As String, ByVal peso As String, ByVal codFormato As Integer, ByVal codFormatoSpecified As Boolean, ByVal comprimento As Double, ByVal comprimentoSpecified As Boolean, ByVal altura As Double, ByVal alturaSpecified As Boolean, ByVal largura As Double, ByVal larguraSpecified As Boolean, ByVal valorDeclarado As Double, ByVal valorDeclaradoSpecified As Boolean, ByVal servicoAdicional As String, ByVal userState As Object)
            If (Me.buscaTarifaValeOperationCompleted Is Nothing) Then
                Me.buscaTarifaValeOperationCompleted = AddressOf Me.OnbuscaTarifaValeOperationCompleted
            End If
            ' The 18 entries must match the blocking buscaTarifaVale array, not the 21-entry
            ' calculaTarifaServico array.
            Me.InvokeAsync("buscaTarifaVale", New Object() {codAdministrativo, usuario, senha, codServico, cepOrigem, cepDestino, peso, codFormato, codFormatoSpecified, comprimento, comprimentoSpecified, altura, alturaSpecified, largura, larguraSpecified, valorDeclarado, valorDeclaradoSpecified, servicoAdicional}, Me.buscaTarifaValeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by buscaTarifaValeAsync.
        ''' </summary>
        Private Sub OnbuscaTarifaValeOperationCompleted(ByVal arg As Object)
            ' A completion with no handler attached is dropped.
            If (Not (Me.buscaTarifaValeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The valePostal sits at Results slot 0 and may be Nothing.
                RaiseEvent buscaTarifaValeCompleted(Me, New buscaTarifaValeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' validarPostagemSimultanea writes codAdministrativo and codigoServico only when their
        ''' Specified flags are True. coleta is serialized as a nested element; if it is Nothing,
        ''' the element is left out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub validarPostagemSimultanea(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAdministrativo As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByVal codAdministrativoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codigoServico As Integer, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codigoServicoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idCartaoPostagem As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cepDestinatario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal coleta As coletaSimultanea, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Nine entries, in signature order.
            Dim results() As Object = Me.Invoke("validarPostagemSimultanea", New Object() {codAdministrativo, codAdministrativoSpecified, codigoServico, codigoServicoSpecified, idCartaoPostagem, cepDestinatario, coleta, usuario, senha})
            ' A Nothing slot becomes False through CType, so read returnSpecified before trusting
            ' this value.
            [return] = CType(results(0),Boolean)
            ' results(1) is the flag set while the reply was read.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards all nine inputs, coleta included, with Nothing as userState.
        ''' </summary>
        Public Overloads Sub validarPostagemSimultaneaAsync(ByVal codAdministrativo As Integer, ByVal codAdministrativoSpecified As Boolean, ByVal codigoServico As Integer, ByVal codigoServicoSpecified As Boolean, ByVal idCartaoPostagem As String, ByVal cepDestinatario As String, ByVal coleta As coletaSimultanea, ByVal usuario As String, ByVal senha As String)
            Me.validarPostagemSimultaneaAsync(codAdministrativo, codAdministrativoSpecified, codigoServico, codigoServicoSpecified, idCartaoPostagem, cepDestinatario, coleta, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' codAdministrativo and codigoServico are written only while their flags are True, and
        ''' coleta is left out when it is Nothing.
        ''' </summary>
        Public Overloads Sub validarPostagemSimultaneaAsync(ByVal codAdministrativo As Integer, ByVal codAdministrativoSpecified As Boolean, ByVal codigoServico As Integer, ByVal codigoServicoSpecified As Boolean, ByVal idCartaoPostagem As String, ByVal cepDestinatario As String, ByVal coleta As coletaSimultanea, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.validarPostagemSimultaneaOperationCompleted Is Nothing) Then
                Me.validarPostagemSimultaneaOperationCompleted = AddressOf Me.OnvalidarPostagemSimultaneaOperationCompleted
            End If
            ' The nine entries mirror the blocking call, with coleta before the credentials.
            Me.InvokeAsync("validarPostagemSimultanea", New Object() {codAdministrativo, codAdministrativoSpecified, codigoServico, codigoServicoSpecified, idCartaoPostagem, cepDestinatario, coleta, usuario, senha}, Me.validarPostagemSimultaneaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per validarPostagemSimultaneaAsync request.
        ''' </summary>
        Private Sub OnvalidarPostagemSimultaneaOperationCompleted(ByVal arg As Object)
            ' The backing field is read when the reply arrives.
            If (Not (Me.validarPostagemSimultaneaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Slot 0 is the Boolean and slot 1 is its flag.
                RaiseEvent validarPostagemSimultaneaCompleted(Me, New validarPostagemSimultaneaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getStatusPLP takes no usuario/senha pair. arg0 and arg1 are the wire element names, so
        ''' they must keep those names even though they say nothing about their meaning.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub getStatusPLP(<System.Xml.Serialization.XmlElementAttribute("arg0", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0() As objetoPostal, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1 As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As statusPlp, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' results(0) is the statusPlp and results(1) its Specified flag.
            Dim results() As Object = Me.Invoke("getStatusPLP", New Object() {arg0, arg1})
            ' A Nothing slot becomes the default statusPlp through CType.
            [return] = CType(results(0),statusPlp)
            ' Check this flag before treating [return] as the service's status.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards arg0 and arg1 with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getStatusPLPAsync(ByVal arg0() As objetoPostal, ByVal arg1 As String)
            Me.getStatusPLPAsync(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' arg0 is sent as repeated arg0 elements, and no credentials go with it.
        ''' </summary>
        Public Overloads Sub getStatusPLPAsync(ByVal arg0() As objetoPostal, ByVal arg1 As String, ByVal userState As Object)
            If (Me.getStatusPLPOperationCompleted Is Nothing) Then
                Me.getStatusPLPOperationCompleted = AddressOf Me.OngetStatusPLPOperationCompleted
            End If
            ' The two entries match the blocking call, with the objetoPostal array whole in the
            ' first slot.
            Me.InvokeAsync("getStatusPLP", New Object() {arg0, arg1}, Me.getStatusPLPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by getStatusPLPAsync.
        ''' </summary>
        Private Sub OngetStatusPLPOperationCompleted(ByVal arg As Object)
            ' Without a handler at completion, the status is lost.
            If (Not (Me.getStatusPLPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Slot 0 is the statusPlp and slot 1 is its flag.
                RaiseEvent getStatusPLPCompleted(Me, New getStatusPLPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' buscaServicosXServicosAdicionais returns a String array, which is Nothing when the
        ''' response has no return element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function buscaServicosXServicosAdicionais(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String()
            ' Two entries, the credentials only.
            Dim results() As Object = Me.Invoke("buscaServicosXServicosAdicionais", New Object() {usuario, senha})
            ' The array can be Nothing and should be checked before use.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Forwards the credentials with Nothing as userState.
        ''' </summary>
        Public Overloads Sub buscaServicosXServicosAdicionaisAsync(ByVal usuario As String, ByVal senha As String)
            Me.buscaServicosXServicosAdicionaisAsync(usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' Only usuario and senha go on the wire.
        ''' </summary>
        Public Overloads Sub buscaServicosXServicosAdicionaisAsync(ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.buscaServicosXServicosAdicionaisOperationCompleted Is Nothing) Then
                Me.buscaServicosXServicosAdicionaisOperationCompleted = AddressOf Me.OnbuscaServicosXServicosAdicionaisOperationCompleted
            End If
            ' The two-entry array matches the blocking call.
            Me.InvokeAsync("buscaServicosXServicosAdicionais", New Object() {usuario, senha}, Me.buscaServicosXServicosAdicionaisOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a buscaServicosXServicosAdicionaisAsync request finishes.
        ''' </summary>
        Private Sub OnbuscaServicosXServicosAdicionaisOperationCompleted(ByVal arg As Object)
            ' A completion with no attached handler is dropped.
            If (Not (Me.buscaServicosXServicosAdicionaisCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String array sits at Results slot 0.
                RaiseEvent buscaServicosXServicosAdicionaisCompleted(Me, New buscaServicosXServicosAdicionaisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' cancelarPedidoScol passes every argument, codAdministrativo included, as a string and
        ''' returns a retornoCancelamento, which may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function cancelarPedidoScol(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAdministrativo As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPostagem As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal tipo As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> retornoCancelamento
            ' Five string entries, in signature order.
            Dim results() As Object = Me.Invoke("cancelarPedidoScol", New Object() {codAdministrativo, idPostagem, tipo, usuario, senha})
            ' A reply without a return element comes back as Nothing.
            Return CType(results(0),retornoCancelamento)
        End Function
        
        ''' <summary>
        ''' Forwards the five strings with Nothing as userState.
        ''' </summary>
        Public Overloads Sub cancelarPedidoScolAsync(ByVal codAdministrativo As String, ByVal idPostagem As String, ByVal tipo As String, ByVal usuario As String, ByVal senha As String)
            Me.cancelarPedidoScolAsync(codAdministrativo, idPostagem, tipo, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' Every argument goes on the wire as text, codAdministrativo included.
        ''' </summary>
        Public Overloads Sub cancelarPedidoScolAsync(ByVal codAdministrativo As String, ByVal idPostagem As String, ByVal tipo As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.cancelarPedidoScolOperationCompleted Is Nothing) Then
                Me.cancelarPedidoScolOperationCompleted = AddressOf Me.OncancelarPedidoScolOperationCompleted
            End If
            ' The five entries mirror the blocking call.
            Me.InvokeAsync("cancelarPedidoScol", New Object() {codAdministrativo, idPostagem, tipo, usuario, senha}, Me.cancelarPedidoScolOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by cancelarPedidoScolAsync.
        ''' </summary>
        Private Sub OncancelarPedidoScolOperationCompleted(ByVal arg As Object)
            ' The handler list is read at completion time.
            If (Not (Me.cancelarPedidoScolCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The retornoCancelamento sits at Results slot 0 and may be Nothing.
                RaiseEvent cancelarPedidoScolCompleted(Me, New cancelarPedidoScolCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' bloquearObjeto has three optional value arguments: idPlp, tipoBloqueio and acao. Each is
        ''' written only when its Specified flag is True, so leaving a flag False omits the enum or
        ''' number rather than sending its default.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function bloquearObjeto(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroEtiqueta As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlp As Long, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByVal idPlpSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal tipoBloqueio As tipoBloqueio, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByVal tipoBloqueioSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal acao As acao, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal acaoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Nine entries; each Specified flag follows its value.
            Dim results() As Object = Me.Invoke("bloquearObjeto", New Object() {numeroEtiqueta, idPlp, idPlpSpecified, tipoBloqueio, tipoBloqueioSpecified, acao, acaoSpecified, usuario, senha})
            ' The String reply, or Nothing when the reply carried no return element.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the nine inputs with Nothing as userState.
        ''' </summary>
        Public Overloads Sub bloquearObjetoAsync(ByVal numeroEtiqueta As String, ByVal idPlp As Long, ByVal idPlpSpecified As Boolean, ByVal tipoBloqueio As tipoBloqueio, ByVal tipoBloqueioSpecified As Boolean, ByVal acao As acao, ByVal acaoSpecified As Boolean, ByVal usuario As String, ByVal senha As String)
            Me.bloquearObjetoAsync(numeroEtiqueta, idPlp, idPlpSpecified, tipoBloqueio, tipoBloqueioSpecified, acao, acaoSpecified, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' Example: tipoBloqueioSpecified False with acaoSpecified True sends an acao element and
        ''' no tipoBloqueio element, whatever tipoBloqueio holds.
        ''' </summary>
        Public Overloads Sub bloquearObjetoAsync(ByVal numeroEtiqueta As String, ByVal idPlp As Long, ByVal idPlpSpecified As Boolean, ByVal tipoBloqueio As tipoBloqueio, ByVal tipoBloqueioSpecified As Boolean, ByVal acao As acao, ByVal acaoSpecified As Boolean, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.bloquearObjetoOperationCompleted Is Nothing) Then
                Me.bloquearObjetoOperationCompleted = AddressOf Me.OnbloquearObjetoOperationCompleted
            End If
            ' The nine entries mirror the blocking call, each flag directly after its value.
            Me.InvokeAsync("bloquearObjeto", New Object() {numeroEtiqueta, idPlp, idPlpSpecified, tipoBloqueio, tipoBloqueioSpecified, acao, acaoSpecified, usuario, senha}, Me.bloquearObjetoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per bloquearObjetoAsync request.
        ''' </summary>
        Private Sub OnbloquearObjetoOperationCompleted(ByVal arg As Object)
            ' A completion with no attached handler is dropped.
            If (Not (Me.bloquearObjetoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String reply sits at Results slot 0.
                RaiseEvent bloquearObjetoCompleted(Me, New bloquearObjetoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' buscaContrato always writes diretoria because it has no Specified flag, so 0 goes out as
        ''' 0. The result is a contratoERP, which may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function buscaContrato(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numero As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal diretoria As Long, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> contratoERP
            ' Four entries. diretoria goes out even when it is 0.
            Dim results() As Object = Me.Invoke("buscaContrato", New Object() {numero, diretoria, usuario, senha})
            ' A missing return element comes back as Nothing.
            Return CType(results(0),contratoERP)
        End Function
        
        ''' <summary>
        ''' Forwards numero, diretoria and the credentials with Nothing as userState.
        ''' </summary>
        Public Overloads Sub buscaContratoAsync(ByVal numero As String, ByVal diretoria As Long, ByVal usuario As String, ByVal senha As String)
            Me.buscaContratoAsync(numero, diretoria, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' diretoria has no flag, so it is written in every request from this overload too.
        ''' </summary>
        Public Overloads Sub buscaContratoAsync(ByVal numero As String, ByVal diretoria As Long, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.buscaContratoOperationCompleted Is Nothing) Then
                Me.buscaContratoOperationCompleted = AddressOf Me.OnbuscaContratoOperationCompleted
            End If
            ' The four entries mirror the blocking call.
            Me.InvokeAsync("buscaContrato", New Object() {numero, diretoria, usuario, senha}, Me.buscaContratoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by buscaContratoAsync.
        ''' </summary>
        Private Sub OnbuscaContratoOperationCompleted(ByVal arg As Object)
            ' Without a handler at completion, the contract result is lost.
            If (Not (Me.buscaContratoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The contratoERP sits at Results slot 0.
                RaiseEvent buscaContratoCompleted(Me, New buscaContratoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' solicitaEtiquetas writes idServico and qtdEtiquetas only when their Specified flags are
        ''' True. With qtdEtiquetasSpecified False the quantity is left out, not sent as 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function solicitaEtiquetas(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal tipoDestinatario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idServico As Long, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idServicoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal qtdEtiquetas As Integer, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal qtdEtiquetasSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Eight entries, in signature order.
            Dim results() As Object = Me.Invoke("solicitaEtiquetas", New Object() {tipoDestinatario, identificador, idServico, idServicoSpecified, qtdEtiquetas, qtdEtiquetasSpecified, usuario, senha})
            ' The String reply, or Nothing when no return element came back.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the eight inputs with Nothing as userState.
        ''' </summary>
        Public Overloads Sub solicitaEtiquetasAsync(ByVal tipoDestinatario As String, ByVal identificador As String, ByVal idServico As Long, ByVal idServicoSpecified As Boolean, ByVal qtdEtiquetas As Integer, ByVal qtdEtiquetasSpecified As Boolean, ByVal usuario As String, ByVal senha As String)
            Me.solicitaEtiquetasAsync(tipoDestinatario, identificador, idServico, idServicoSpecified, qtdEtiquetas, qtdEtiquetasSpecified, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' Example: qtdEtiquetas 5 with qtdEtiquetasSpecified True sends a qtdEtiquetas element
        ''' holding 5. With the flag False, no such element is sent at all.
        ''' </summary>
        Public Overloads Sub solicitaEtiquetasAsync(ByVal tipoDestinatario As String, ByVal identificador As String, ByVal idServico As Long, ByVal idServicoSpecified As Boolean, ByVal qtdEtiquetas As Integer, ByVal qtdEtiquetasSpecified As Boolean, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.solicitaEtiquetasOperationCompleted Is Nothing) Then
                Me.solicitaEtiquetasOperationCompleted = AddressOf Me.OnsolicitaEtiquetasOperationCompleted
            End If
            ' The eight entries mirror the blocking call, each flag directly after its value.
            Me.InvokeAsync("solicitaEtiquetas", New Object() {tipoDestinatario, identificador, idServico, idServicoSpecified, qtdEtiquetas, qtdEtiquetasSpecified, usuario, senha}, Me.solicitaEtiquetasOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a solicitaEtiquetasAsync request finishes.
        ''' </summary>
        Private Sub OnsolicitaEtiquetasOperationCompleted(ByVal arg As Object)
            ' The handler list is read when the reply arrives.
            If (Not (Me.solicitaEtiquetasCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String reply sits at Results slot 0.
                RaiseEvent solicitaEtiquetasCompleted(Me, New solicitaEtiquetasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' solicitaXmlPlp writes idPlpMaster only when idPlpMasterSpecified is True, and returns
        ''' the answer as one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function solicitaXmlPlp(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlpMaster As Long, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idPlpMasterSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four entries, with idPlpMasterSpecified directly after idPlpMaster.
            Dim results() As Object = Me.Invoke("solicitaXmlPlp", New Object() {idPlpMaster, idPlpMasterSpecified, usuario, senha})
            ' A Nothing slot stays Nothing rather than becoming an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the four inputs with Nothing as userState.
        ''' </summary>
        Public Overloads Sub solicitaXmlPlpAsync(ByVal idPlpMaster As Long, ByVal idPlpMasterSpecified As Boolean, ByVal usuario As String, ByVal senha As String)
            Me.solicitaXmlPlpAsync(idPlpMaster, idPlpMasterSpecified, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' idPlpMaster is written only while its flag is True.
        ''' </summary>
        Public Overloads Sub solicitaXmlPlpAsync(ByVal idPlpMaster As Long, ByVal idPlpMasterSpecified As Boolean, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.solicitaXmlPlpOperationCompleted Is Nothing) Then
                Me.solicitaXmlPlpOperationCompleted = AddressOf Me.OnsolicitaXmlPlpOperationCompleted
            End If
            ' The four entries mirror the blocking call.
            Me.InvokeAsync("solicitaXmlPlp", New Object() {idPlpMaster, idPlpMasterSpecified, usuario, senha}, Me.solicitaXmlPlpOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by solicitaXmlPlpAsync.
        ''' </summary>
        Private Sub OnsolicitaXmlPlpOperationCompleted(ByVal arg As Object)
            ' A completion with no handler attached is dropped.
            If (Not (Me.solicitaXmlPlpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String reply sits at Results slot 0.
                RaiseEvent solicitaXmlPlpCompleted(Me, New solicitaXmlPlpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' validarPostagemReversa takes codAdministrativo and codigoServico as strings, whereas
        ''' validarPostagemSimultanea takes them as Integers with Specified flags. coleta is a
        ''' coletaReversa here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub validarPostagemReversa(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAdministrativo As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codigoServico As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cepDestinatario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idCartaoPostagem As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal coleta As coletaReversa, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                    System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Seven entries; coleta comes before the credential pair.
            Dim results() As Object = Me.Invoke("validarPostagemReversa", New Object() {codAdministrativo, codigoServico, cepDestinatario, idCartaoPostagem, coleta, usuario, senha})
            ' A Nothing slot becomes False through CType, so returnSpecified decides whether this
            ' value came from the service.
            [return] = CType(results(0),Boolean)
            ' results(1) is the flag set while the reply was read.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards the seven inputs with Nothing as userState.
        ''' </summary>
        Public Overloads Sub validarPostagemReversaAsync(ByVal codAdministrativo As String, ByVal codigoServico As String, ByVal cepDestinatario As String, ByVal idCartaoPostagem As String, ByVal coleta As coletaReversa, ByVal usuario As String, ByVal senha As String)
            Me.validarPostagemReversaAsync(codAdministrativo, codigoServico, cepDestinatario, idCartaoPostagem, coleta, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' coleta is a coletaReversa here and is sent as a nested element, placed before the
        ''' credentials.
        ''' </summary>
        Public Overloads Sub validarPostagemReversaAsync(ByVal codAdministrativo As String, ByVal codigoServico As String, ByVal cepDestinatario As String, ByVal idCartaoPostagem As String, ByVal coleta As coletaReversa, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.validarPostagemReversaOperationCompleted Is Nothing) Then
                Me.validarPostagemReversaOperationCompleted = AddressOf Me.OnvalidarPostagemReversaOperationCompleted
            End If
            ' The seven entries mirror the blocking call.
            Me.InvokeAsync("validarPostagemReversa", New Object() {codAdministrativo, codigoServico, cepDestinatario, idCartaoPostagem, coleta, usuario, senha}, Me.validarPostagemReversaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per validarPostagemReversaAsync request.
        ''' </summary>
        Private Sub OnvalidarPostagemReversaOperationCompleted(ByVal arg As Object)
            ' The backing field is read at completion time.
            If (Not (Me.validarPostagemReversaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Slot 0 is the Boolean and slot 1 is its flag.
                RaiseEvent validarPostagemReversaCompleted(Me, New validarPostagemReversaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' buscaCliente returns a clienteERP, which is Nothing if the response has no return
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function buscaCliente(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idContrato As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idCartaoPostagem As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> clienteERP
            ' Four entries, in signature order.
            Dim results() As Object = Me.Invoke("buscaCliente", New Object() {idContrato, idCartaoPostagem, usuario, senha})
            ' A reply without a return element comes back as Nothing.
            Return CType(results(0),clienteERP)
        End Function
        
        ''' <summary>
        ''' Forwards the contract, card and credentials with Nothing as userState.
        ''' </summary>
        Public Overloads Sub buscaClienteAsync(ByVal idContrato As String, ByVal idCartaoPostagem As String, ByVal usuario As String, ByVal senha As String)
            Me.buscaClienteAsync(idContrato, idCartaoPostagem, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' Both identifiers go out as strings, exactly as in the blocking form.
        ''' </summary>
        Public Overloads Sub buscaClienteAsync(ByVal idContrato As String, ByVal idCartaoPostagem As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.buscaClienteOperationCompleted Is Nothing) Then
                Me.buscaClienteOperationCompleted = AddressOf Me.OnbuscaClienteOperationCompleted
            End If
            ' The four entries mirror the blocking call.
            Me.InvokeAsync("buscaCliente", New Object() {idContrato, idCartaoPostagem, usuario, senha}, Me.buscaClienteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a buscaClienteAsync request finishes.
        ''' </summary>
        Private Sub OnbuscaClienteOperationCompleted(ByVal arg As Object)
            ' Without a handler attached, the client result is discarded.
            If (Not (Me.buscaClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The clienteERP sits at Results slot 0 and may be Nothing.
                RaiseEvent buscaClienteCompleted(Me, New buscaClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' buscaPagamentoEntrega puts the credential pair first, unlike most operations. dataInicio
        ''' and dataFim go out as plain strings with no date formatting applied here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function buscaPagamentoEntrega(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal contrato As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal dataInicio As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal dataFim As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal etiqueta As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Six entries; the credentials lead the array just as they lead the signature.
            Dim results() As Object = Me.Invoke("buscaPagamentoEntrega", New Object() {usuario, senha, contrato, dataInicio, dataFim, etiqueta})
            ' The String reply, or Nothing when no return element came back.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the six inputs, credentials first, with Nothing as userState.
        ''' </summary>
        Public Overloads Sub buscaPagamentoEntregaAsync(ByVal usuario As String, ByVal senha As String, ByVal contrato As String, ByVal dataInicio As String, ByVal dataFim As String, ByVal etiqueta As String)
            Me.buscaPagamentoEntregaAsync(usuario, senha, contrato, dataInicio, dataFim, etiqueta, Nothing)
        End Sub
        
        ''' <summary>
        ''' The credentials lead here too, because the layout is taken from the blocking method.
        ''' </summary>
        Public Overloads Sub buscaPagamentoEntregaAsync(ByVal usuario As String, ByVal senha As String, ByVal contrato As String, ByVal dataInicio As String, ByVal dataFim As String, ByVal etiqueta As String, ByVal userState As Object)
            If (Me.buscaPagamentoEntregaOperationCompleted Is Nothing) Then
                Me.buscaPagamentoEntregaOperationCompleted = AddressOf Me.OnbuscaPagamentoEntregaOperationCompleted
            End If
            ' The six entries mirror the blocking call's order.
            Me.InvokeAsync("buscaPagamentoEntrega", New Object() {usuario, senha, contrato, dataInicio, dataFim, etiqueta}, Me.buscaPagamentoEntregaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by buscaPagamentoEntregaAsync.
        ''' </summary>
        Private Sub OnbuscaPagamentoEntregaOperationCompleted(ByVal arg As Object)
            ' A completion with no attached handler is dropped.
            If (Not (Me.buscaPagamentoEntregaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String reply sits at Results slot 0.
                RaiseEvent buscaPagamentoEntregaCompleted(Me, New buscaPagamentoEntregaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' solicitarPostagemScol writes codAdministrativo only when codAdministrativoSpecified is
        ''' True. xml is sent as a string element, so the serializer escapes its markup instead of
        ''' nesting it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function solicitarPostagemScol(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAdministrativo As Integer, <System.Xml.Serialization.XmlIgnoreAttribute(),  _
                    System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal codAdministrativoSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal xml As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five entries, with codAdministrativoSpecified directly after codAdministrativo and
            ' xml as a plain string.
            Dim results() As Object = Me.Invoke("solicitarPostagemScol", New Object() {codAdministrativo, codAdministrativoSpecified, xml, usuario, senha})
            ' A Nothing slot stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the five inputs with Nothing as userState.
        ''' </summary>
        Public Overloads Sub solicitarPostagemScolAsync(ByVal codAdministrativo As Integer, ByVal codAdministrativoSpecified As Boolean, ByVal xml As String, ByVal usuario As String, ByVal senha As String)
            Me.solicitarPostagemScolAsync(codAdministrativo, codAdministrativoSpecified, xml, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' xml is sent as escaped text, just as in the blocking call.
        ''' </summary>
        Public Overloads Sub solicitarPostagemScolAsync(ByVal codAdministrativo As Integer, ByVal codAdministrativoSpecified As Boolean, ByVal xml As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.solicitarPostagemScolOperationCompleted Is Nothing) Then
                Me.solicitarPostagemScolOperationCompleted = AddressOf Me.OnsolicitarPostagemScolOperationCompleted
            End If
            ' The five entries mirror the blocking call.
            Me.InvokeAsync("solicitarPostagemScol", New Object() {codAdministrativo, codAdministrativoSpecified, xml, usuario, senha}, Me.solicitarPostagemScolOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per solicitarPostagemScolAsync request.
        ''' </summary>
        Private Sub OnsolicitarPostagemScolOperationCompleted(ByVal arg As Object)
            ' The handler check happens when the reply arrives.
            If (Not (Me.solicitarPostagemScolCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String reply sits at Results slot 0.
                RaiseEvent solicitarPostagemScolCompleted(Me, New solicitarPostagemScolCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' buscaServicos returns a servicoERP array, which is Nothing when the response has no
        ''' return element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ResponseNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function buscaServicos(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idContrato As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal idCartaoPostagem As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal usuario As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> servicoERP()
            ' Four entries, in signature order.
            Dim results() As Object = Me.Invoke("buscaServicos", New Object() {idContrato, idCartaoPostagem, usuario, senha})
            ' The array can be Nothing, so check it before use.
            Return CType(results(0),servicoERP())
        End Function
        
        ''' <summary>
        ''' Forwards the contract, card and credentials with Nothing as userState.
        ''' </summary>
        Public Overloads Sub buscaServicosAsync(ByVal idContrato As String, ByVal idCartaoPostagem As String, ByVal usuario As String, ByVal senha As String)
            Me.buscaServicosAsync(idContrato, idCartaoPostagem, usuario, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' Both identifiers go on the wire as strings, in the blocking call's order.
        ''' </summary>
        Public Overloads Sub buscaServicosAsync(ByVal idContrato As String, ByVal idCartaoPostagem As String, ByVal usuario As String, ByVal senha As String, ByVal userState As Object)
            If (Me.buscaServicosOperationCompleted Is Nothing) Then
                Me.buscaServicosOperationCompleted = AddressOf Me.OnbuscaServicosOperationCompleted
            End If
            ' The four entries mirror the blocking call.
            Me.InvokeAsync("buscaServicos", New Object() {idContrato, idCartaoPostagem, usuario, senha}, Me.buscaServicosOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by buscaServicosAsync.
        ''' </summary>
        Private Sub OnbuscaServicosOperationCompleted(ByVal arg As Object)
            ' A completion with no attached handler is dropped.
            If (Not (Me.buscaServicosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The servicoERP array sits at Results slot 0.
                RaiseEvent buscaServicosCompleted(Me, New buscaServicosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows only republishes the base method. Pass the same userState given to an Async call
        ''' to ask the base to stop that pending call.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Hands the userState to the base unchanged; this class keeps no list of pending
            ' requests of its own.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Called by the constructor and by the Url setter. It decides whether an address counts as
        ''' local for the default-credentials rule.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, and a reference equal to String.Empty, return False before the Uri
            ' constructor can throw on them.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' An absent address never counts as local, so the Url setter's old-address test is
                ' False until a real address has been set.
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string.
            ' Nothing here catches it, so both the constructor and the Url setter pass it up to
            ' their caller.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When the address gives no port, Port holds the scheme default: 80 for http and 443
            ' for https. Both are below 1024, so a local address without an explicit high port
            ' never counts.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, or localhost on a port below 1024, ends here as not local.
            Return false
        End Function
    End Class
    
End Namespace
