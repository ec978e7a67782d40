Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace WS_NFSeEL
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over this class's members; set a breakpoint
    ''' inside one to stop here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RpsServicePortBinding", [Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Public Class RpsServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One cached completion callback per operation, filled in on first async use and never
        ''' reset.
        ''' </summary>
        Private requisitarAidfOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Each of these fields is tied to one operation. Its Async overload that takes userState
        ''' fills it, and it points to the private relay with the same operation name. Adding an
        ''' operation means adding a field, an event, both Async overloads and a relay together.
        ''' </summary>
        Private validarAidfOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Written only by the verificarEmpresaAsync overload that takes userState. The overload
        ''' without userState reaches this field by forwarding to that one.
        ''' </summary>
        Private verificarEmpresaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private verificarContribuinteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filled by autenticarContribuinteAsync on first use. Its relay raises
        ''' autenticarContribuinteCompleted.
        ''' </summary>
        Private autenticarContribuinteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the relay for finalizarSessao, whose handlers receive no result values, unlike the
        ''' other operations.
        ''' </summary>
        Private finalizarSessaoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The relay stored here passes on a Results array whose first entry is the cnae() array.
        ''' </summary>
        Private ConsultarCnaeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ListarServicosMunicipaisOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ListarServicosMunicipaisPrestadorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ListarServicos116MunicipalOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used only by ConsultarSituacaoLoteRpsEnvio calls. ConsultarLoteRpsEnvio takes the same
        ''' inputs but keeps its own field below.
        ''' </summary>
        Private ConsultarSituacaoLoteRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseMotivoEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EnviarLoteRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarUltimoLoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarUltimaRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ValidarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credential choice should be left alone. That happens after any assignment
        ''' to UseDefaultCredentials through this class, or at construction when the configured URL
        ''' is not local. Only the Url setter reads it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The constructor sets the starting credential mode from the configured address. A local
        ''' address turns default credentials on and leaves them open to being cleared by a later
        ''' Url change. Any other address leaves UseDefaultCredentials untouched and locks that
        ''' choice.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first, so the base properties are ready before the
            ' shadowed Url setter reads MyBase.Url.
            MyBase.New
            ' The endpoint comes from the application settings. Assigning through Me.Url runs the
            ' shadowed setter rather than the base property.
            Me.Url = My.MySettings.Default.InteropNFSe_WS_NFSeEL_RpsServiceService
            ' Me.Url reads back through the shadowed getter, which returns the base value stored
            ' on the line above, so this check sees the configured address.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through Me runs the shadowed setter, which also sets
                ' useDefaultCredentialsSetExplicitly to True. The reset below has to follow this
                ' assignment. Otherwise the flag would stay True, and the Url setter would never
                ' clear these credentials.
                Me.UseDefaultCredentials = true
                ' Left False on purpose, so the Url setter may still undo the credentials it just
                ' switched on.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting URL, the flag is set as if a caller had chosen. As a
                ' result, later Url changes never clear UseDefaultCredentials on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows, not Overrides. Code that holds this object through a base type such as
        ''' SoapHttpClientProtocol reaches the base Url directly and skips the credential reset
        ''' below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The getter adds nothing to the base value; only the setter carries logic.
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold before credentials are cleared. Example: the object
                ' was built with a localhost address on port 8080, so the flag is False, and
                ' assigning a remote address makes the third test True, so credentials go off.
                ' Assigning a localhost address on port 9000 instead leaves them on. So does any
                ' assignment made after UseDefaultCredentials was set through this class.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the explicit flag stays False. Nothing
                    ' in this setter turns credentials back on, so moving back to a local address
                    ' later leaves them off.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the test, because the test must see the
                ' previous value in MyBase.Url to compare old with new.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also Shadows. An assignment through a base-type reference does not mark the choice as
        ''' explicit, so a later Url change through this class may still clear it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even False, counts as a deliberate choice and stops the Url
                ' setter from overriding it later.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events are raised by the private relays below. Under the event-based async pattern
        ''' used by InvokeAsync, they are raised through the synchronization context captured when
        ''' the call started. In a UI application, that is the thread that made the call.
        ''' </summary>
        Public Event requisitarAidfCompleted As requisitarAidfCompletedEventHandler
        
        ''' <summary>
        ''' Each event in this list is raised by one private relay named after the same operation,
        ''' and only while a handler is attached.
        ''' </summary>
        Public Event validarAidfCompleted As validarAidfCompletedEventHandler
        
        Public Event verificarEmpresaCompleted As verificarEmpresaCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnverificarContribuinteOperationCompleted with the nfseContribuinte reply at
        ''' index 0 of Results.
        ''' </summary>
        Public Event verificarContribuinteCompleted As verificarContribuinteCompletedEventHandler
        
        Public Event autenticarContribuinteCompleted As autenticarContribuinteCompletedEventHandler
        
        ''' <summary>
        ''' Handlers of this event receive plain AsyncCompletedEventArgs with no Results, because
        ''' finalizarSessao returns nothing.
        ''' </summary>
        Public Event finalizarSessaoCompleted As finalizarSessaoCompletedEventHandler
        
        Public Event ConsultarCnaeCompleted As ConsultarCnaeCompletedEventHandler
        
        Public Event ListarServicosMunicipaisCompleted As ListarServicosMunicipaisCompletedEventHandler
        
        Public Event ListarServicosMunicipaisPrestadorCompleted As ListarServicosMunicipaisPrestadorCompletedEventHandler
        
        Public Event ListarServicos116MunicipalCompleted As ListarServicos116MunicipalCompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsEnvioCompleted As ConsultarSituacaoLoteRpsEnvioCompletedEventHandler
        
        Public Event ConsultarNfseRpsEnvioCompleted As ConsultarNfseRpsEnvioCompletedEventHandler
        
        Public Event ConsultarNfseEnvioCompleted As ConsultarNfseEnvioCompletedEventHandler
        
        Public Event ConsultarLoteRpsEnvioCompleted As ConsultarLoteRpsEnvioCompletedEventHandler
        
        Public Event CancelarNfseEnvioCompleted As CancelarNfseEnvioCompletedEventHandler
        
        Public Event CancelarNfseMotivoEnvioCompleted As CancelarNfseMotivoEnvioCompletedEventHandler
        
        ''' <summary>
        ''' Raised with a loteRpsResposta at index 0 of Results, the same result type that
        ''' ValidarLoteRpsCompleted carries.
        ''' </summary>
        Public Event EnviarLoteRpsEnvioCompleted As EnviarLoteRpsEnvioCompletedEventHandler
        
        ''' <summary>
        ''' The relay passes the raw Results array, which holds the integer at index 0 and its
        ''' presence flag at index 1, the same layout ConsultarUltimoLote unpacks.
        ''' </summary>
        Public Event ConsultarUltimoLoteCompleted As ConsultarUltimoLoteCompletedEventHandler
        
        Public Event ConsultarUltimaRpsCompleted As ConsultarUltimaRpsCompletedEventHandler
        
        Public Event ValidarLoteRpsCompleted As ValidarLoteRpsCompletedEventHandler
        
        ''' <summary>
        ''' This is a document/literal wrapped call with an empty SOAPAction. The request and
        ''' response wrappers use the service namespace, while the parameter elements inside them
        ''' are unqualified. Each parameter name becomes the element name the server reads, so
        ''' renaming a parameter changes the message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub requisitarAidf(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroInicial As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroFinal As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal tipo As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal quantidade As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal modeloSerie As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal vias As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nomeGrafica As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cnpjGrafica As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal validade As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                     System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Invoke looks up the operation by this name string, which must therefore match the
            ' name of the method carrying the SOAP attribute. Values are matched to message parts
            ' by position, so the array order must follow the parameter order. numeroInicial,
            ' numeroFinal, quantidade, vias and validade are sent as the text given, and nothing
            ' here checks their format. A SOAP fault reaches the caller as SoapException, and a
            ' transport failure as WebException.
            Dim results() As Object = Me.Invoke("requisitarAidf", New Object() {identificacaoPrestador, numeroInicial, numeroFinal, tipo, quantidade, modeloSerie, vias, nomeGrafica, cnpjGrafica, validade})
            ' The reply is unpacked by position: results(0) holds the integer, and results(1) says
            ' whether that element was present. Treat [return] as meaningful only when
            ' returnSpecified is True.
            [return] = CType(results(0),Integer)
            ' Both ByRef outputs are written on every normal reply. When Invoke throws, neither
            ' assignment runs, and both keep the values the caller passed in.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState, so handlers of the Completed event cannot tell this call
        ''' apart from others started the same way.
        ''' </summary>
        Public Overloads Sub requisitarAidfAsync(ByVal identificacaoPrestador As String, ByVal numeroInicial As String, ByVal numeroFinal As String, ByVal tipo As String, ByVal quantidade As String, ByVal modeloSerie As String, ByVal vias As String, ByVal nomeGrafica As String, ByVal cnpjGrafica As String, ByVal validade As String)
            ' Forwards to the overload below, so both entry points share one callback cache and
            ' one argument order.
            Me.requisitarAidfAsync(identificacaoPrestador, numeroInicial, numeroFinal, tipo, quantidade, modeloSerie, vias, nomeGrafica, cnpjGrafica, validade, Nothing)
        End Sub
        
        ''' <summary>
        ''' The ten strings go into the array in the same order as in the synchronous
        ''' requisitarAidf. The ByRef outputs are absent here because the results arrive later,
        ''' inside the event arguments.
        ''' </summary>
        Public Overloads Sub requisitarAidfAsync(ByVal identificacaoPrestador As String, ByVal numeroInicial As String, ByVal numeroFinal As String, ByVal tipo As String, ByVal quantidade As String, ByVal modeloSerie As String, ByVal vias As String, ByVal nomeGrafica As String, ByVal cnpjGrafica As String, ByVal validade As String, ByVal userState As Object)
            ' The callback delegate is created on first use and then reused for every later async
            ' call of this operation.
            If (Me.requisitarAidfOperationCompleted Is Nothing) Then
                Me.requisitarAidfOperationCompleted = AddressOf Me.OnrequisitarAidfOperationCompleted
            End If
            ' InvokeAsync returns at once. The outcome arrives through
            ' OnrequisitarAidfOperationCompleted and the requisitarAidfCompleted event, which
            ' carries any failure in Error instead of throwing it.
            Me.InvokeAsync("requisitarAidf", New Object() {identificacaoPrestador, numeroInicial, numeroFinal, tipo, quantidade, modeloSerie, vias, nomeGrafica, cnpjGrafica, validade}, Me.requisitarAidfOperationCompleted, userState)
        End Sub
        
        Private Sub OnrequisitarAidfOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result, including any error, is dropped without
            ' notice. Checking the event's backing field skips building the argument object in
            ' that case.
            If (Not (Me.requisitarAidfCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this cast matches
                ' what it delivers. Results, Error, Cancelled and UserState are then copied into
                ' the operation's own argument type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed on as the raw array, in the same positional layout the
                ' synchronous method unpacks: the integer first, then its presence flag.
                RaiseEvent requisitarAidfCompleted(Me, New requisitarAidfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' validarAidf sends identificacaoAidf as its only element and reads the single return
        ''' element as text. Nothing here interprets that string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function validarAidf(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoAidf As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' A SOAP fault throws from this line, as in requisitarAidf, so the Return below runs
            ' only on a normal reply.
            Dim results() As Object = Me.Invoke("validarAidf", New Object() {identificacaoAidf})
            ' When the reply has no return element, results(0) may be Nothing, and the cast passes
            ' it through. Callers can therefore get Nothing rather than an empty string.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub validarAidfAsync(ByVal identificacaoAidf As String)
            Me.validarAidfAsync(identificacaoAidf, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each call builds a fresh one-element argument array, while the callback delegate is
        ''' built once and cached in validarAidfOperationCompleted.
        ''' </summary>
        Public Overloads Sub validarAidfAsync(ByVal identificacaoAidf As String, ByVal userState As Object)
            If (Me.validarAidfOperationCompleted Is Nothing) Then
                Me.validarAidfOperationCompleted = AddressOf Me.OnvalidarAidfOperationCompleted
            End If
            ' Returns before the server replies. The string result later sits at index 0 of the
            ' Results array handed to the relay.
            Me.InvokeAsync("validarAidf", New Object() {identificacaoAidf}, Me.validarAidfOperationCompleted, userState)
        End Sub
        
        Private Sub OnvalidarAidfOperationCompleted(ByVal arg As Object)
            ' validarAidfCompletedEvent is the backing field Visual Basic declares for the
            ' validarAidfCompleted event. It holds the combined delegate of all attached handlers.
            If (Not (Me.validarAidfCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded without a cast, so reading the string out of it is left to
                ' validarAidfCompletedEventArgs.
                RaiseEvent validarAidfCompleted(Me, New validarAidfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' verificarEmpresa sends only identificacaoPrestador and deserializes the return element
        ''' into an empresa object. The fields of that object come from the empresa class, not from
        ''' this method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function verificarEmpresa(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> empresa
            Dim results() As Object = Me.Invoke("verificarEmpresa", New Object() {identificacaoPrestador})
            ' A reply without a return element may leave results(0) as Nothing, which this cast
            ' returns unchanged rather than as an empty empresa. Check it before reading its
            ' members.
            Return CType(results(0),empresa)
        End Function
        
        Public Overloads Sub verificarEmpresaAsync(ByVal identificacaoPrestador As String)
            Me.verificarEmpresaAsync(identificacaoPrestador, Nothing)
        End Sub
        
        ''' <summary>
        ''' Several calls may be pending at once, and their replies arrive as each completes, not
        ''' necessarily in start order. Pass distinct userState values to match replies to requests.
        ''' </summary>
        Public Overloads Sub verificarEmpresaAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.verificarEmpresaOperationCompleted Is Nothing) Then
                Me.verificarEmpresaOperationCompleted = AddressOf Me.OnverificarEmpresaOperationCompleted
            End If
            Me.InvokeAsync("verificarEmpresa", New Object() {identificacaoPrestador}, Me.verificarEmpresaOperationCompleted, userState)
        End Sub
        
        Private Sub OnverificarEmpresaOperationCompleted(ByVal arg As Object)
            If (Not (Me.verificarEmpresaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the empresa at index 0, the same layout that verificarEmpresa
                ' unpacks.
                RaiseEvent verificarEmpresaCompleted(Me, New verificarEmpresaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' verificarContribuinte sends the provider identifier and then senha, and reads the reply
        ''' as an nfseContribuinte.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function verificarContribuinte(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseContribuinte
            ' The password travels as an ordinary element in the message body, next to
            ' identificacaoPrestador.
            Dim results() As Object = Me.Invoke("verificarContribuinte", New Object() {identificacaoPrestador, senha})
            ' Any SOAP fault is thrown by Invoke on the line above, so this cast runs only on a
            ' normal reply.
            Return CType(results(0),nfseContribuinte)
        End Function
        
        ''' <summary>
        ''' senha is passed straight through to the full overload. This class keeps no copy of it in
        ''' a field.
        ''' </summary>
        Public Overloads Sub verificarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String)
            Me.verificarContribuinteAsync(identificacaoPrestador, senha, Nothing)
        End Sub
        
        Public Overloads Sub verificarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal userState As Object)
            If (Me.verificarContribuinteOperationCompleted Is Nothing) Then
                Me.verificarContribuinteOperationCompleted = AddressOf Me.OnverificarContribuinteOperationCompleted
            End If
            ' The order matches verificarContribuinte: identifier first, senha second. Swapping
            ' them would send each value under the other element name.
            Me.InvokeAsync("verificarContribuinte", New Object() {identificacaoPrestador, senha}, Me.verificarContribuinteOperationCompleted, userState)
        End Sub
        
        Private Sub OnverificarContribuinteOperationCompleted(ByVal arg As Object)
            If (Not (Me.verificarContribuinteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent verificarContribuinteCompleted(Me, New verificarContribuinteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function autenticarContribuinte(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Same two inputs as verificarContribuinte, but the reply is a plain string rather
            ' than an nfseContribuinte object.
            Dim results() As Object = Me.Invoke("autenticarContribuinte", New Object() {identificacaoPrestador, senha})
            ' This class keeps nothing between calls, so the returned string is not stored.
            ' Anything later operations take, such as hashIdentificador, must be supplied by the
            ' caller on each call.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub autenticarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String)
            Me.autenticarContribuinteAsync(identificacaoPrestador, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' The two strings keep the synchronous order. The reply string arrives at index 0 of
        ''' Results in the relay.
        ''' </summary>
        Public Overloads Sub autenticarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal userState As Object)
            If (Me.autenticarContribuinteOperationCompleted Is Nothing) Then
                Me.autenticarContribuinteOperationCompleted = AddressOf Me.OnautenticarContribuinteOperationCompleted
            End If
            Me.InvokeAsync("autenticarContribuinte", New Object() {identificacaoPrestador, senha}, Me.autenticarContribuinteOperationCompleted, userState)
        End Sub
        
        Private Sub OnautenticarContribuinteOperationCompleted(ByVal arg As Object)
            If (Not (Me.autenticarContribuinteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent autenticarContribuinteCompleted(Me, New autenticarContribuinteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' finalizarSessao sends hashIdentificador alone and gives the caller nothing back.
        ''' Returning without an exception is its only sign of completion.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub finalizarSessao(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal hashIdentificador As String)
            ' The reply has no values, so the array returned by Invoke is ignored. A fault still
            ' throws.
            Me.Invoke("finalizarSessao", New Object() {hashIdentificador})
        End Sub
        
        Public Overloads Sub finalizarSessaoAsync(ByVal hashIdentificador As String)
            Me.finalizarSessaoAsync(hashIdentificador, Nothing)
        End Sub
        
        ''' <summary>
        ''' The empty reply still passes through the relay, so a handler learns of an error or a
        ''' cancellation even though there is no result.
        ''' </summary>
        Public Overloads Sub finalizarSessaoAsync(ByVal hashIdentificador As String, ByVal userState As Object)
            If (Me.finalizarSessaoOperationCompleted Is Nothing) Then
                Me.finalizarSessaoOperationCompleted = AddressOf Me.OnfinalizarSessaoOperationCompleted
            End If
            Me.InvokeAsync("finalizarSessao", New Object() {hashIdentificador}, Me.finalizarSessaoOperationCompleted, userState)
        End Sub
        
        Private Sub OnfinalizarSessaoOperationCompleted(ByVal arg As Object)
            If (Not (Me.finalizarSessaoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' finalizarSessao returns no values, so its event carries only Error, Cancelled
                ' and UserState, using the plain AsyncCompletedEventArgs.
                RaiseEvent finalizarSessaoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarCnae returns an array of cnae that the serializer builds from the reply's
        ''' return elements, one item per element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarCnae(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> cnae()
            Dim results() As Object = Me.Invoke("ConsultarCnae", New Object() {identificacaoPrestador})
            ' If the reply holds no return elements, the array may come back as Nothing rather
            ' than empty, so test for Nothing before looping.
            Return CType(results(0),cnae())
        End Function
        
        Public Overloads Sub ConsultarCnaeAsync(ByVal identificacaoPrestador As String)
            Me.ConsultarCnaeAsync(identificacaoPrestador, Nothing)
        End Sub
        
        ''' <summary>
        ''' Pending ConsultarCnae calls share the cached delegate, but each reply arrives with its
        ''' own InvokeCompletedEventArgs and UserState, so their results do not mix.
        ''' </summary>
        Public Overloads Sub ConsultarCnaeAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ConsultarCnaeOperationCompleted Is Nothing) Then
                Me.ConsultarCnaeOperationCompleted = AddressOf Me.OnConsultarCnaeOperationCompleted
            End If
            Me.InvokeAsync("ConsultarCnae", New Object() {identificacaoPrestador}, Me.ConsultarCnaeOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarCnaeOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarCnaeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarCnaeCompleted(Me, New ConsultarCnaeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ListarServicosMunicipais returns an array of servicoMunic filled from the repeated
        ''' return elements of the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListarServicosMunicipais(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrefeitura As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> servicoMunic()
            ' This listing takes identificacaoPrefeitura, not the provider identifier used by the
            ' neighbouring listing calls.
            Dim results() As Object = Me.Invoke("ListarServicosMunicipais", New Object() {identificacaoPrefeitura})
            ' The array has one entry per return element, in reply order. The same Nothing check
            ' described for ConsultarCnae applies here.
            Return CType(results(0),servicoMunic())
        End Function
        
        Public Overloads Sub ListarServicosMunicipaisAsync(ByVal identificacaoPrefeitura As String)
            Me.ListarServicosMunicipaisAsync(identificacaoPrefeitura, Nothing)
        End Sub
        
        ''' <summary>
        ''' The argument array carries identificacaoPrefeitura, matching the synchronous call, not a
        ''' provider identifier.
        ''' </summary>
        Public Overloads Sub ListarServicosMunicipaisAsync(ByVal identificacaoPrefeitura As String, ByVal userState As Object)
            If (Me.ListarServicosMunicipaisOperationCompleted Is Nothing) Then
                Me.ListarServicosMunicipaisOperationCompleted = AddressOf Me.OnListarServicosMunicipaisOperationCompleted
            End If
            Me.InvokeAsync("ListarServicosMunicipais", New Object() {identificacaoPrefeitura}, Me.ListarServicosMunicipaisOperationCompleted, userState)
        End Sub
        
        Private Sub OnListarServicosMunicipaisOperationCompleted(ByVal arg As Object)
            If (Not (Me.ListarServicosMunicipaisCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ListarServicosMunicipaisCompleted(Me, New ListarServicosMunicipaisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListarServicosMunicipaisPrestador(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> servicoMunic()
            ' Same result type as ListarServicosMunicipais, but keyed by the provider identifier
            ' instead.
            Dim results() As Object = Me.Invoke("ListarServicosMunicipaisPrestador", New Object() {identificacaoPrestador})
            ' The reply is cast to servicoMunic(), the same element type that
            ' ListarServicosMunicipais returns, so one piece of caller code can read both lists.
            Return CType(results(0),servicoMunic())
        End Function
        
        Public Overloads Sub ListarServicosMunicipaisPrestadorAsync(ByVal identificacaoPrestador As String)
            Me.ListarServicosMunicipaisPrestadorAsync(identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub ListarServicosMunicipaisPrestadorAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ListarServicosMunicipaisPrestadorOperationCompleted Is Nothing) Then
                Me.ListarServicosMunicipaisPrestadorOperationCompleted = AddressOf Me.OnListarServicosMunicipaisPrestadorOperationCompleted
            End If
            ' The single argument is identificacaoPrestador. Switching this call for
            ' ListarServicosMunicipaisAsync therefore also changes which identifier must be
            ' passed.
            Me.InvokeAsync("ListarServicosMunicipaisPrestador", New Object() {identificacaoPrestador}, Me.ListarServicosMunicipaisPrestadorOperationCompleted, userState)
        End Sub
        
        Private Sub OnListarServicosMunicipaisPrestadorOperationCompleted(ByVal arg As Object)
            If (Not (Me.ListarServicosMunicipaisPrestadorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ListarServicosMunicipaisPrestadorCompleted(Me, New ListarServicosMunicipaisPrestadorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ListarServicos116Municipal takes the provider identifier and returns an array of
        ''' servico116Municipal. That element type differs from the one the two servicoMunic
        ''' listings return.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListarServicos116Municipal(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> servico116Municipal()
            Dim results() As Object = Me.Invoke("ListarServicos116Municipal", New Object() {identificacaoPrestador})
            ' As with the other listings, a reply with no return elements may leave this Nothing
            ' rather than a zero-length array.
            Return CType(results(0),servico116Municipal())
        End Function
        
        Public Overloads Sub ListarServicos116MunicipalAsync(ByVal identificacaoPrestador As String)
            Me.ListarServicos116MunicipalAsync(identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub ListarServicos116MunicipalAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ListarServicos116MunicipalOperationCompleted Is Nothing) Then
                Me.ListarServicos116MunicipalOperationCompleted = AddressOf Me.OnListarServicos116MunicipalOperationCompleted
            End If
            Me.InvokeAsync("ListarServicos116Municipal", New Object() {identificacaoPrestador}, Me.ListarServicos116MunicipalOperationCompleted, userState)
        End Sub
        
        Private Sub OnListarServicos116MunicipalOperationCompleted(ByVal arg As Object)
            If (Not (Me.ListarServicos116MunicipalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ListarServicos116MunicipalCompleted(Me, New ListarServicos116MunicipalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroProtocolo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> situacaoLoteRps
            ' numeroProtocolo goes out as text after the provider identifier; the reply is read as
            ' a single situacaoLoteRps.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo})
            ' Only results(0) is read, because this operation has no ByRef outputs that would add
            ' further entries.
            Return CType(results(0),situacaoLoteRps)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String)
            Me.ConsultarSituacaoLoteRpsEnvioAsync(identificacaoPrestador, numeroProtocolo, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarSituacaoLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsEnvioOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsEnvioOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsEnvioOperationCompleted
            End If
            ' identificacaoPrestador comes first and numeroProtocolo second, as in the synchronous
            ' call. Swapping them would send each value under the other element name.
            Me.InvokeAsync("ConsultarSituacaoLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo}, Me.ConsultarSituacaoLoteRpsEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarSituacaoLoteRpsEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsEnvioCompleted(Me, New ConsultarSituacaoLoteRpsEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the neighbouring queries, the RPS identifier comes before the provider
        ''' identifier. Callers passing arguments by position must follow this order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoRps As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseRpsResposta
            ' The array keeps that same order, identificacaoRps first.
            Dim results() As Object = Me.Invoke("ConsultarNfseRpsEnvio", New Object() {identificacaoRps, identificacaoPrestador})
            ' The reply is read as nfseRpsResposta, the same type that CancelarNfseEnvio and
            ' CancelarNfseMotivoEnvio return.
            Return CType(results(0),nfseRpsResposta)
        End Function
        
        ''' <summary>
        ''' Same argument order as the synchronous call, RPS identifier first.
        ''' </summary>
        Public Overloads Sub ConsultarNfseRpsEnvioAsync(ByVal identificacaoRps As String, ByVal identificacaoPrestador As String)
            Me.ConsultarNfseRpsEnvioAsync(identificacaoRps, identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfseRpsEnvioAsync(ByVal identificacaoRps As String, ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ConsultarNfseRpsEnvioOperationCompleted Is Nothing) Then
                Me.ConsultarNfseRpsEnvioOperationCompleted = AddressOf Me.OnConsultarNfseRpsEnvioOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfseRpsEnvio", New Object() {identificacaoRps, identificacaoPrestador}, Me.ConsultarNfseRpsEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseRpsEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseRpsEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseRpsEnvioCompleted(Me, New ConsultarNfseRpsEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Example: a search from a start date with no end passes dataInicial with
        ''' dataInicialSpecified True and dataFinalSpecified False. Only the start date is written,
        ''' next to the four string elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroNfse As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal dataInicial As Date, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                     System.Xml.Serialization.XmlIgnoreAttribute()> ByVal dataInicialSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal dataFinal As Date, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                     System.Xml.Serialization.XmlIgnoreAttribute()> ByVal dataFinalSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoTomador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoItermediarioServico As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseResposta
            ' dataInicialSpecified and dataFinalSpecified travel in the argument array but are not
            ' written as elements. They tell the serializer whether to emit the matching date at
            ' all. With a flag False, the date is left out whatever its value. An unset Date is
            ' therefore sent only when its flag is True.
            Dim results() As Object = Me.Invoke("ConsultarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse, dataInicial, dataInicialSpecified, dataFinal, dataFinalSpecified, identificacaoTomador, identificacaoItermediarioServico})
            ' The reply is one nfseResposta, the same type that ConsultarLoteRpsEnvio returns.
            Return CType(results(0),nfseResposta)
        End Function
        
        ''' <summary>
        ''' The short overload still requires both Specified flags. No overload fills them in from
        ''' the dates.
        ''' </summary>
        Public Overloads Sub ConsultarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String, ByVal dataInicial As Date, ByVal dataInicialSpecified As Boolean, ByVal dataFinal As Date, ByVal dataFinalSpecified As Boolean, ByVal identificacaoTomador As String, ByVal identificacaoItermediarioServico As String)
            Me.ConsultarNfseEnvioAsync(identificacaoPrestador, numeroNfse, dataInicial, dataInicialSpecified, dataFinal, dataFinalSpecified, identificacaoTomador, identificacaoItermediarioServico, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String, ByVal dataInicial As Date, ByVal dataInicialSpecified As Boolean, ByVal dataFinal As Date, ByVal dataFinalSpecified As Boolean, ByVal identificacaoTomador As String, ByVal identificacaoItermediarioServico As String, ByVal userState As Object)
            If (Me.ConsultarNfseEnvioOperationCompleted Is Nothing) Then
                Me.ConsultarNfseEnvioOperationCompleted = AddressOf Me.OnConsultarNfseEnvioOperationCompleted
            End If
            ' Same eight values in the same order as the synchronous call. Dropping one Specified
            ' flag would shift every later argument into the wrong part.
            Me.InvokeAsync("ConsultarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse, dataInicial, dataInicialSpecified, dataFinal, dataFinalSpecified, identificacaoTomador, identificacaoItermediarioServico}, Me.ConsultarNfseEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseEnvioCompleted(Me, New ConsultarNfseEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroProtocolo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseResposta
            ' Takes the same two inputs as ConsultarSituacaoLoteRpsEnvio but reads the reply as
            ' nfseResposta.
            Dim results() As Object = Me.Invoke("ConsultarLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo})
            Return CType(results(0),nfseResposta)
        End Function
        
        ''' <summary>
        ''' Starts ConsultarLoteRpsEnvio with Nothing as userState. The nfseResposta arrives through
        ''' ConsultarLoteRpsEnvioCompleted.
        ''' </summary>
        Public Overloads Sub ConsultarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String)
            Me.ConsultarLoteRpsEnvioAsync(identificacaoPrestador, numeroProtocolo, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsEnvioOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsEnvioOperationCompleted = AddressOf Me.OnConsultarLoteRpsEnvioOperationCompleted
            End If
            ' The protocol number goes second, as in the synchronous call.
            Me.InvokeAsync("ConsultarLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo}, Me.ConsultarLoteRpsEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsEnvioCompleted(Me, New ConsultarLoteRpsEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfseEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroNfse As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseRpsResposta
            ' Sends only the provider identifier and the invoice number; no password or reason is
            ' part of this message.
            Dim results() As Object = Me.Invoke("CancelarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse})
            ' The server's answer comes back as an nfseRpsResposta that this method does not
            ' inspect. Whether the cancellation succeeded must be read from that object by the
            ' caller.
            Return CType(results(0),nfseRpsResposta)
        End Function
        
        Public Overloads Sub CancelarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String)
            Me.CancelarNfseEnvioAsync(identificacaoPrestador, numeroNfse, Nothing)
        End Sub
        
        Public Overloads Sub CancelarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String, ByVal userState As Object)
            If (Me.CancelarNfseEnvioOperationCompleted Is Nothing) Then
                Me.CancelarNfseEnvioOperationCompleted = AddressOf Me.OnCancelarNfseEnvioOperationCompleted
            End If
            ' Sends two strings, identifier then invoice number, with no reason argument;
            ' CancelarNfseMotivoEnvioAsync is the variant that adds one.
            Me.InvokeAsync("CancelarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse}, Me.CancelarNfseEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseEnvioCompleted(Me, New CancelarNfseEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfseMotivoEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroNfse As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal motivoCancelamento As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseRpsResposta
            ' Unlike CancelarNfseEnvio, this operation also sends senha and a cancellation reason,
            ' in this fixed order.
            Dim results() As Object = Me.Invoke("CancelarNfseMotivoEnvio", New Object() {identificacaoPrestador, senha, numeroNfse, motivoCancelamento})
            ' Returns the same type as CancelarNfseEnvio, so callers can read both answers the
            ' same way.
            Return CType(results(0),nfseRpsResposta)
        End Function
        
        ''' <summary>
        ''' The short overload takes all four values. None of them, motivoCancelamento included, has
        ''' a default.
        ''' </summary>
        Public Overloads Sub CancelarNfseMotivoEnvioAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal numeroNfse As String, ByVal motivoCancelamento As String)
            Me.CancelarNfseMotivoEnvioAsync(identificacaoPrestador, senha, numeroNfse, motivoCancelamento, Nothing)
        End Sub
        
        Public Overloads Sub CancelarNfseMotivoEnvioAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal numeroNfse As String, ByVal motivoCancelamento As String, ByVal userState As Object)
            If (Me.CancelarNfseMotivoEnvioOperationCompleted Is Nothing) Then
                Me.CancelarNfseMotivoEnvioOperationCompleted = AddressOf Me.OnCancelarNfseMotivoEnvioOperationCompleted
            End If
            ' The four values keep the order identifier, senha, invoice number, reason. The server
            ' reads them by element name, but Invoke assigns those names by position.
            Me.InvokeAsync("CancelarNfseMotivoEnvio", New Object() {identificacaoPrestador, senha, numeroNfse, motivoCancelamento}, Me.CancelarNfseMotivoEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseMotivoEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseMotivoEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseMotivoEnvioCompleted(Me, New CancelarNfseMotivoEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EnviarLoteRpsEnvio sends three strings (provider identifier, hashIdentificador and
        ''' arquivo) and reads a loteRpsResposta, the type that ValidarLoteRps also returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnviarLoteRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal hashIdentificador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arquivo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> loteRpsResposta
            ' arquivo is sent as one string element. The serializer escapes any markup inside it,
            ' so a batch document passed here reaches the server as text, not as nested elements.
            Dim results() As Object = Me.Invoke("EnviarLoteRpsEnvio", New Object() {identificacaoPrestador, hashIdentificador, arquivo})
            ' Invoke blocks through the whole upload and reply, so a large arquivo may run into
            ' the Timeout inherited from the base proxy class.
            Return CType(results(0),loteRpsResposta)
        End Function
        
        Public Overloads Sub EnviarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal hashIdentificador As String, ByVal arquivo As String)
            Me.EnviarLoteRpsEnvioAsync(identificacaoPrestador, hashIdentificador, arquivo, Nothing)
        End Sub
        
        Public Overloads Sub EnviarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal hashIdentificador As String, ByVal arquivo As String, ByVal userState As Object)
            If (Me.EnviarLoteRpsEnvioOperationCompleted Is Nothing) Then
                Me.EnviarLoteRpsEnvioOperationCompleted = AddressOf Me.OnEnviarLoteRpsEnvioOperationCompleted
            End If
            ' This overload keeps a large arquivo upload from blocking the calling thread. The
            ' loteRpsResposta arrives at index 0 of Results.
            Me.InvokeAsync("EnviarLoteRpsEnvio", New Object() {identificacaoPrestador, hashIdentificador, arquivo}, Me.EnviarLoteRpsEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnEnviarLoteRpsEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.EnviarLoteRpsEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnviarLoteRpsEnvioCompleted(Me, New EnviarLoteRpsEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarUltimoLote reports its integer through a ByRef pair rather than a return value,
        ''' so an absent reply element can be told apart from a value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ConsultarUltimoLote(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                     System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Same pattern as requisitarAidf: read [return] only when returnSpecified is True.
            Dim results() As Object = Me.Invoke("ConsultarUltimoLote", New Object() {identificacaoPrestador})
            [return] = CType(results(0),Integer)
            ' Example: a reply with no return element gives returnSpecified False. A reply holding
            ' 0 gives [return] 0 with returnSpecified True, so a zero is distinguished from no
            ' answer.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        Public Overloads Sub ConsultarUltimoLoteAsync(ByVal identificacaoPrestador As String)
            Me.ConsultarUltimoLoteAsync(identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarUltimoLoteAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ConsultarUltimoLoteOperationCompleted Is Nothing) Then
                Me.ConsultarUltimoLoteOperationCompleted = AddressOf Me.OnConsultarUltimoLoteOperationCompleted
            End If
            ' Only the identifier is sent. The two outputs of the synchronous call come back in
            ' Results instead: the integer first, then the flag.
            Me.InvokeAsync("ConsultarUltimoLote", New Object() {identificacaoPrestador}, Me.ConsultarUltimoLoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarUltimoLoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarUltimoLoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarUltimoLoteCompleted(Me, New ConsultarUltimoLoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarUltimaRps mirrors ConsultarUltimoLote: the same single input and the same ByRef
        ''' pair of outputs, under another operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ConsultarUltimaRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                     System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Read [return] only when returnSpecified is True, since results(1) reports whether
            ' the element was in the reply.
            Dim results() As Object = Me.Invoke("ConsultarUltimaRps", New Object() {identificacaoPrestador})
            [return] = CType(results(0),Integer)
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        Public Overloads Sub ConsultarUltimaRpsAsync(ByVal identificacaoPrestador As String)
            Me.ConsultarUltimaRpsAsync(identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarUltimaRpsAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ConsultarUltimaRpsOperationCompleted Is Nothing) Then
                Me.ConsultarUltimaRpsOperationCompleted = AddressOf Me.OnConsultarUltimaRpsOperationCompleted
            End If
            ' As in ConsultarUltimoLoteAsync, the outputs come back through Results rather than
            ' ByRef variables.
            Me.InvokeAsync("ConsultarUltimaRps", New Object() {identificacaoPrestador}, Me.ConsultarUltimaRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarUltimaRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarUltimaRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarUltimaRpsCompleted(Me, New ConsultarUltimaRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a loteRpsResposta, the type EnviarLoteRpsEnvio returns, so the same caller code
        ''' can read the answer to a check and to a submission.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arquivo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> loteRpsResposta
            ' As in EnviarLoteRpsEnvio, arquivo goes out as one escaped text element; only the
            ' provider identifier travels beside it.
            Dim results() As Object = Me.Invoke("ValidarLoteRps", New Object() {identificacaoPrestador, arquivo})
            Return CType(results(0),loteRpsResposta)
        End Function
        
        Public Overloads Sub ValidarLoteRpsAsync(ByVal identificacaoPrestador As String, ByVal arquivo As String)
            Me.ValidarLoteRpsAsync(identificacaoPrestador, arquivo, Nothing)
        End Sub
        
        Public Overloads Sub ValidarLoteRpsAsync(ByVal identificacaoPrestador As String, ByVal arquivo As String, ByVal userState As Object)
            If (Me.ValidarLoteRpsOperationCompleted Is Nothing) Then
                Me.ValidarLoteRpsOperationCompleted = AddressOf Me.OnValidarLoteRpsOperationCompleted
            End If
            ' Identifier first, then arquivo, matching the synchronous order.
            Me.InvokeAsync("ValidarLoteRps", New Object() {identificacaoPrestador, arquivo}, Me.ValidarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnValidarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidarLoteRpsCompleted(Me, New ValidarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels a pending async call that was started with the same userState object. Async
        ''' overloads without a userState pass Nothing, so pass a distinct object when a single call
        ''' must be cancelled on its own.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base method. Being Shadows, a call through a base-type reference
            ' reaches the base directly, with the same effect, since this method adds nothing.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Counts a URL as local only when its host is "localhost" in any letter case and its port
        ''' is 1024 or higher. For example, a localhost address on port 8080 counts, while the same
        ''' host on the default port 80 does not. Any other host name, including the loopback
        ''' address written as digits, also does not count. This answer decides whether default
        ''' credentials are switched on in the constructor and switched off again when the URL moves
        ''' away.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL counts as not local, so an unset address never turns default
            ' credentials on or off.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Returning early here keeps System.Uri from being asked to parse a missing
                ' address.
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed address. In the Url
            ' setter, the check on the new value runs only when the current URL is local and
            ' credentials were never set explicitly, so a bad address may instead fail later when
            ' a call is made.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port reports the scheme's default when the address names no port: 80 for http
            ' and 443 for https. A localhost address without an explicit port therefore fails the
            ' first test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Both tests passed, as for a localhost address on port 1024 or 8080.
                Return true
            End If
            ' Reached for any other host, or for a port below 1024, such as a localhost address on
            ' port 1023.
            Return false
        End Function
    End Class
    
End Namespace
