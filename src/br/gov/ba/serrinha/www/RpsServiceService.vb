' Client proxy for a SOAP web service. Each remote operation is a blocking method that calls
' Invoke, plus a pair of ...Async overloads that call InvokeAsync and later raise a matching
' ...Completed event. The operation name string, the order of the argument array and the SOAP
' attributes on the blocking method together define the message on the wire, so all three must
' stay in step. Each async operation caches one SendOrPostCallback per instance, which turns the
' framework's InvokeCompletedEventArgs into a typed event. The endpoint comes from application
' settings, and Url and UseDefaultCredentials share a flag so default credentials enabled for a
' localhost endpoint are dropped when the URL moves elsewhere, unless the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.gov.ba.serrinha.www
    
    ''' <summary>
    ''' The binding attribute names the port binding that every operation below reuses. Each
    ''' operation's SoapDocumentMethod attribute repeats the same request and response namespace, so
    ''' a change of service namespace has to be made on every method. DebuggerStepThrough makes the
    ''' debugger step over these members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RpsServicePortBinding", [Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Public Class RpsServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for verificarContribuinteAsync. It is created on the first async
        ''' call and then reused, so each instance builds this delegate at most once. Every
        ''' ...OperationCompleted field below follows the same lazy pattern for its own operation.
        ''' </summary>
        Private verificarContribuinteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private autenticarContribuinteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ListarServicosMunicipaisOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ListarServicos116MunicipalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarSituacaoLoteRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseMotivoEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EnviarLoteRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The callback cached here hands a Results array holding two values, the integer and its
        ''' Specified flag, to the ConsultarUltimoLote event, because the blocking method returns
        ''' both through ByRef parameters.
        ''' </summary>
        Private ConsultarUltimoLoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarUltimaRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private requisitarAidfOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The operation cached here returns nothing, so its handler raises a plain
        ''' AsyncCompletedEventArgs rather than a result-carrying type.
        ''' </summary>
        Private fecharConexaoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private verificarEmpresaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private validarAidfOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same as fecharConexao: finalizarSessao has no reply value, so its callback forwards only
        ''' error, cancellation and userState.
        ''' </summary>
        Private finalizarSessaoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarCnaeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ValidarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ListarServicosMunicipaisPrestadorOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials through this class, or when the
        ''' constructor found a non-local URL. While it is false, the Url setter may switch default
        ''' credentials off. Only the constructor and the shadowed UseDefaultCredentials setter
        ''' write it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds the proxy against the URL held in the application settings entry for this
        ''' service, so pointing at a different host is a configuration change, not a code change.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below. Its credential check reads
            ' MyBase.Url, the value before this assignment.
            Me.Url = My.MySettings.Default.InteropNFSe_br_gov_ba_serrinha_www_RpsServiceService
            ' A localhost URL on port 1024 or above turns on the current user's default
            ' credentials. The exact test is in IsLocalFileSystemWebService.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the previous line. The shadowed UseDefaultCredentials
                ' setter has just set the flag to true, and resetting it to false marks the
                ' credentials as automatic, so a later move to a remote URL can clear them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other URL the flag is true from the start. The Url setter then never
                ' touches UseDefaultCredentials on this instance, even if it is later pointed at
                ' localhost.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides, so this logic runs only when the proxy is used through a
        ''' RpsServiceService reference. Code holding the object in a SoapHttpClientProtocol
        ''' variable reaches the base property directly and skips the credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are cleared only when all three conditions hold: the current
                ' URL is local, the credentials were enabled automatically, and the new URL is not
                ' local. Example: a proxy built against localhost on port 8080 and then given a
                ' remote host has UseDefaultCredentials reset to False. The same proxy given
                ' localhost on port 9090 keeps True.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so useDefaultCredentialsSetExplicitly
                    ' stays false. Going through Me.UseDefaultCredentials here would record the
                    ' change as a caller's explicit choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The assignment comes after the check because the check must see the old URL in
                ' MyBase.Url. Swapping the two would compare the new URL with itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that every assignment made through this class is recorded
        ''' as explicit. This also applies to assigning False.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' After any assignment through this property the flag stays true for the rest of
                ' the instance's life. Later Url changes will no longer alter credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when verificarContribuinteAsync finishes. VB keeps the subscribers in a hidden
        ''' verificarContribuinteCompletedEvent field, which the matching On...OperationCompleted
        ''' method tests before raising. Every event below is wired the same way to its own
        ''' operation.
        ''' </summary>
        Public Event verificarContribuinteCompleted As verificarContribuinteCompletedEventHandler
        
        Public Event autenticarContribuinteCompleted As autenticarContribuinteCompletedEventHandler
        
        Public Event ListarServicosMunicipaisCompleted As ListarServicosMunicipaisCompletedEventHandler
        
        Public Event ListarServicos116MunicipalCompleted As ListarServicos116MunicipalCompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsEnvioCompleted As ConsultarSituacaoLoteRpsEnvioCompletedEventHandler
        
        Public Event ConsultarNfseRpsEnvioCompleted As ConsultarNfseRpsEnvioCompletedEventHandler
        
        Public Event ConsultarNfseEnvioCompleted As ConsultarNfseEnvioCompletedEventHandler
        
        Public Event ConsultarLoteRpsEnvioCompleted As ConsultarLoteRpsEnvioCompletedEventHandler
        
        Public Event CancelarNfseEnvioCompleted As CancelarNfseEnvioCompletedEventHandler
        
        Public Event CancelarNfseMotivoEnvioCompleted As CancelarNfseMotivoEnvioCompletedEventHandler
        
        Public Event EnviarLoteRpsEnvioCompleted As EnviarLoteRpsEnvioCompletedEventHandler
        
        ''' <summary>
        ''' Handlers of this event get the two-entry Results array of ConsultarUltimoLote: the
        ''' integer first, then the flag saying whether the server sent it.
        ''' </summary>
        Public Event ConsultarUltimoLoteCompleted As ConsultarUltimoLoteCompletedEventHandler
        
        Public Event ConsultarUltimaRpsCompleted As ConsultarUltimaRpsCompletedEventHandler
        
        Public Event requisitarAidfCompleted As requisitarAidfCompletedEventHandler
        
        ''' <summary>
        ''' Raised with a plain AsyncCompletedEventArgs, because fecharConexao carries no result.
        ''' Check Error to learn whether the call failed.
        ''' </summary>
        Public Event fecharConexaoCompleted As fecharConexaoCompletedEventHandler
        
        Public Event verificarEmpresaCompleted As verificarEmpresaCompletedEventHandler
        
        Public Event validarAidfCompleted As validarAidfCompletedEventHandler
        
        ''' <summary>
        ''' Like fecharConexaoCompleted, this event carries only error, cancellation and userState.
        ''' </summary>
        Public Event finalizarSessaoCompleted As finalizarSessaoCompletedEventHandler
        
        Public Event ConsultarCnaeCompleted As ConsultarCnaeCompletedEventHandler
        
        Public Event ValidarLoteRpsCompleted As ValidarLoteRpsCompletedEventHandler
        
        Public Event ListarServicosMunicipaisPrestadorCompleted As ListarServicosMunicipaisPrestadorCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal, wrapped. Both arguments travel as unqualified child elements inside a
        ''' wrapper element named after the operation, and the reply value is read from an element
        ''' named return. The Form and element-name attributes on the parameters therefore set the
        ''' XML names, so renaming a VB parameter alone changes the message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function verificarContribuinte(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseContribuinte
            ' Invoke looks up the method in this class that carries the SOAP attribute by this
            ' name string. Renaming verificarContribuinte without updating the string breaks the
            ' call. The array lists arguments in declaration order because serialization pairs
            ' them with the parameters by position.
            Dim results() As Object = Me.Invoke("verificarContribuinte", New Object() {identificacaoPrestador, senha})
            ' Invoke throws SoapException for a SOAP fault and WebException for transport
            ' failures, so this line runs only on a successful reply. Element 0 is the
            ' deserialized return element.
            Return CType(results(0),nfseContribuinte)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState. Handlers then cannot use the
        ''' state to tell concurrent calls apart, and CancelAsync cannot single out this call.
        ''' </summary>
        Public Overloads Sub verificarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String)
            Me.verificarContribuinteAsync(identificacaoPrestador, senha, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState given here comes back unchanged in the event arguments and is the key
        ''' CancelAsync uses to cancel this particular call.
        ''' </summary>
        Public Overloads Sub verificarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal userState As Object)
            If (Me.verificarContribuinteOperationCompleted Is Nothing) Then
                ' The cached delegate is created only on the first async call of this operation.
                ' Later calls reuse the same delegate instance.
                Me.verificarContribuinteOperationCompleted = AddressOf Me.OnverificarContribuinteOperationCompleted
            End If
            ' InvokeAsync returns at once. When the reply arrives, the framework calls the cached
            ' callback through the synchronization context captured at this point, so in a UI
            ' application the Completed event runs on the thread that started the call.
            Me.InvokeAsync("verificarContribuinte", New Object() {identificacaoPrestador, senha}, Me.verificarContribuinteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Takes Object because SendOrPostCallback has a single Object parameter. The framework
        ''' always passes an InvokeCompletedEventArgs, which the next lines cast back.
        ''' </summary>
        Private Sub OnverificarContribuinteOperationCompleted(ByVal arg As Object)
            ' Skips building event arguments when no handler is attached. RaiseEvent on its own
            ' would also do nothing in that case.
            If (Not (Me.verificarContribuinteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged. A failed
                ' asynchronous call therefore reports its exception through the event arguments
                ' instead of throwing on the caller's thread.
                RaiseEvent verificarContribuinteCompleted(Me, New verificarContribuinteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same two inputs as verificarContribuinte in the same order, but the reply's
        ''' return element is read as a plain string instead of an nfseContribuinte object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function autenticarContribuinte(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("autenticarContribuinte", New Object() {identificacaoPrestador, senha})
            ' When the return element is absent from the reply, results(0) is Nothing, and the
            ' string returned is Nothing as well, not an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Delegates to the three-argument overload with a Nothing userState.
        ''' </summary>
        Public Overloads Sub autenticarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String)
            Me.autenticarContribuinteAsync(identificacaoPrestador, senha, Nothing)
        End Sub
        
        Public Overloads Sub autenticarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal userState As Object)
            If (Me.autenticarContribuinteOperationCompleted Is Nothing) Then
                Me.autenticarContribuinteOperationCompleted = AddressOf Me.OnautenticarContribuinteOperationCompleted
            End If
            ' The argument array here must match the one built by the blocking
            ' autenticarContribuinte, because both are serialized against that method's signature.
            Me.InvokeAsync("autenticarContribuinte", New Object() {identificacaoPrestador, senha}, Me.autenticarContribuinteOperationCompleted, userState)
        End Sub
        
        Private Sub OnautenticarContribuinteOperationCompleted(ByVal arg As Object)
            If (Not (Me.autenticarContribuinteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments wrap the same single-entry Results array that the blocking
                ' call would cast to String.
                RaiseEvent autenticarContribuinteCompleted(Me, New autenticarContribuinteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation keyed by identificacaoPrefeitura instead of identificacaoPrestador.
        ''' ListarServicosMunicipaisPrestador returns the same servicoMunic array type for a single
        ''' prestador.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListarServicosMunicipais(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrefeitura As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> servicoMunic()
            Dim results() As Object = Me.Invoke("ListarServicosMunicipais", New Object() {identificacaoPrefeitura})
            ' The reply's repeated return elements are deserialized into one servicoMunic array.
            ' The cast fails at run time only if results(0) holds some other type.
            Return CType(results(0),servicoMunic())
        End Function
        
        Public Overloads Sub ListarServicosMunicipaisAsync(ByVal identificacaoPrefeitura As String)
            Me.ListarServicosMunicipaisAsync(identificacaoPrefeitura, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async form sends the single identificacaoPrefeitura element exactly as the blocking
        ''' method does.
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
                ' Subscribers receive the array inside the event arguments rather than as a return
                ' value.
                RaiseEvent ListarServicosMunicipaisCompleted(Me, New ListarServicosMunicipaisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one identificacaoPrestador and returns an array of servico116Municipal built from
        ''' the reply's return elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListarServicos116Municipal(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> servico116Municipal()
            Dim results() As Object = Me.Invoke("ListarServicos116Municipal", New Object() {identificacaoPrestador})
            ' Like the other array operations, this yields Nothing if the reply contains no return
            ' element to deserialize.
            Return CType(results(0),servico116Municipal())
        End Function
        
        Public Overloads Sub ListarServicos116MunicipalAsync(ByVal identificacaoPrestador As String)
            Me.ListarServicos116MunicipalAsync(identificacaoPrestador, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the common async pattern. Its callback field is
        ''' ListarServicos116MunicipalOperationCompleted.
        ''' </summary>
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
        
        ''' <summary>
        ''' Same two string inputs as ConsultarLoteRpsEnvio, in the same order, but the reply is
        ''' read as a situacaoLoteRps instead of an nfseResposta. Choose this operation or that one
        ''' by the result type needed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroProtocolo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> situacaoLoteRps
            ' numeroProtocolo is sent as text exactly as given, so any formatting such as leading
            ' zeros is kept.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo})
            Return CType(results(0),situacaoLoteRps)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String)
            Me.ConsultarSituacaoLoteRpsEnvioAsync(identificacaoPrestador, numeroProtocolo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The protocol number passes through the async path unchanged, and the reply arrives in
        ''' ConsultarSituacaoLoteRpsEnvioCompleted.
        ''' </summary>
        Public Overloads Sub ConsultarSituacaoLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsEnvioOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsEnvioOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsEnvioOperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo}, Me.ConsultarSituacaoLoteRpsEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarSituacaoLoteRpsEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsEnvioCompleted(Me, New ConsultarSituacaoLoteRpsEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' identificacaoRps comes first here, unlike every other operation that takes
        ''' identificacaoPrestador. Swapping the two strings still compiles but sends each value
        ''' under the other element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoRps As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseRpsResposta
            ' The array keeps identificacaoRps in position 0 to match the signature. Any
            ' reordering must change both together.
            Dim results() As Object = Me.Invoke("ConsultarNfseRpsEnvio", New Object() {identificacaoRps, identificacaoPrestador})
            Return CType(results(0),nfseRpsResposta)
        End Function
        
        Public Overloads Sub ConsultarNfseRpsEnvioAsync(ByVal identificacaoRps As String, ByVal identificacaoPrestador As String)
            Me.ConsultarNfseRpsEnvioAsync(identificacaoRps, identificacaoPrestador, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async overload keeps the same rps-then-prestador order in its argument array.
        ''' </summary>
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
        ''' dataInicialSpecified and dataFinalSpecified are marked XmlIgnore, so they are never sent
        ''' as elements. The serializer uses them, by the Specified-suffix convention, to decide
        ''' whether dataInicial and dataFinal are written at all. Example: with dataInicialSpecified
        ''' = False the dataInicial element is left out whatever Date is passed. String filters left
        ''' as Nothing are likewise omitted.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroNfse As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal dataInicial As Date, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal dataInicialSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal dataFinal As Date, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal dataFinalSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoTomador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoItermediarioServico As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseResposta
            ' The eight entries interleave each date with its flag exactly as the signature does.
            ' Dropping or moving a flag would shift every later value onto the wrong parameter.
            Dim results() As Object = Me.Invoke("ConsultarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse, dataInicial, dataInicialSpecified, dataFinal, dataFinalSpecified, identificacaoTomador, identificacaoItermediarioServico})
            Return CType(results(0),nfseResposta)
        End Function
        
        ''' <summary>
        ''' Callers that want no date range must still supply Date values, but passing False for
        ''' both Specified flags keeps those values out of the request.
        ''' </summary>
        Public Overloads Sub ConsultarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String, ByVal dataInicial As Date, ByVal dataInicialSpecified As Boolean, ByVal dataFinal As Date, ByVal dataFinalSpecified As Boolean, ByVal identificacaoTomador As String, ByVal identificacaoItermediarioServico As String)
            Me.ConsultarNfseEnvioAsync(identificacaoPrestador, numeroNfse, dataInicial, dataInicialSpecified, dataFinal, dataFinalSpecified, identificacaoTomador, identificacaoItermediarioServico, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String, ByVal dataInicial As Date, ByVal dataInicialSpecified As Boolean, ByVal dataFinal As Date, ByVal dataFinalSpecified As Boolean, ByVal identificacaoTomador As String, ByVal identificacaoItermediarioServico As String, ByVal userState As Object)
            If (Me.ConsultarNfseEnvioOperationCompleted Is Nothing) Then
                Me.ConsultarNfseEnvioOperationCompleted = AddressOf Me.OnConsultarNfseEnvioOperationCompleted
            End If
            ' The async array must mirror the blocking one entry for entry, flags included.
            Me.InvokeAsync("ConsultarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse, dataInicial, dataInicialSpecified, dataFinal, dataFinalSpecified, identificacaoTomador, identificacaoItermediarioServico}, Me.ConsultarNfseEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseEnvioCompleted(Me, New ConsultarNfseEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the same nfseResposta type as ConsultarNfseEnvio but selects by numeroProtocolo
        ''' instead of by invoice number, dates and parties.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroProtocolo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseResposta
            ' Two inputs, prestador then protocol, in signature order.
            Dim results() As Object = Me.Invoke("ConsultarLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo})
            Return CType(results(0),nfseResposta)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String)
            Me.ConsultarLoteRpsEnvioAsync(identificacaoPrestador, numeroProtocolo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same inputs and order as ConsultarSituacaoLoteRpsEnvioAsync, but this one
        ''' raises ConsultarLoteRpsEnvioCompleted.
        ''' </summary>
        Public Overloads Sub ConsultarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsEnvioOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsEnvioOperationCompleted = AddressOf Me.OnConsultarLoteRpsEnvioOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo}, Me.ConsultarLoteRpsEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsEnvioCompleted(Me, New ConsultarLoteRpsEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The cancellation form without a password or reason. CancelarNfseMotivoEnvio adds senha
        ''' and motivoCancelamento and returns the same nfseRpsResposta type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfseEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroNfse As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseRpsResposta
            ' The reply is cast to nfseRpsResposta, the same result type used by
            ' ConsultarNfseRpsEnvio.
            Dim results() As Object = Me.Invoke("CancelarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse})
            Return CType(results(0),nfseRpsResposta)
        End Function
        
        Public Overloads Sub CancelarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String)
            Me.CancelarNfseEnvioAsync(identificacaoPrestador, numeroNfse, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async path sends the same two elements. Any fault from the server arrives as the
        ''' event's Error, not as an exception here.
        ''' </summary>
        Public Overloads Sub CancelarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String, ByVal userState As Object)
            If (Me.CancelarNfseEnvioOperationCompleted Is Nothing) Then
                Me.CancelarNfseEnvioOperationCompleted = AddressOf Me.OnCancelarNfseEnvioOperationCompleted
            End If
            Me.InvokeAsync("CancelarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse}, Me.CancelarNfseEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseEnvioCompleted(Me, New CancelarNfseEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four string inputs in the order prestador, senha, invoice number, reason. All four are
        ''' positional in the array below, so the order must not change independently of the
        ''' signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfseMotivoEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroNfse As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal motivoCancelamento As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseRpsResposta
            ' senha is sent as a plain element value inside the SOAP body, like any other string
            ' argument.
            Dim results() As Object = Me.Invoke("CancelarNfseMotivoEnvio", New Object() {identificacaoPrestador, senha, numeroNfse, motivoCancelamento})
            Return CType(results(0),nfseRpsResposta)
        End Function
        
        Public Overloads Sub CancelarNfseMotivoEnvioAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal numeroNfse As String, ByVal motivoCancelamento As String)
            Me.CancelarNfseMotivoEnvioAsync(identificacaoPrestador, senha, numeroNfse, motivoCancelamento, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async overload carries the same four values plus userState.
        ''' </summary>
        Public Overloads Sub CancelarNfseMotivoEnvioAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal numeroNfse As String, ByVal motivoCancelamento As String, ByVal userState As Object)
            If (Me.CancelarNfseMotivoEnvioOperationCompleted Is Nothing) Then
                Me.CancelarNfseMotivoEnvioOperationCompleted = AddressOf Me.OnCancelarNfseMotivoEnvioOperationCompleted
            End If
            Me.InvokeAsync("CancelarNfseMotivoEnvio", New Object() {identificacaoPrestador, senha, numeroNfse, motivoCancelamento}, Me.CancelarNfseMotivoEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseMotivoEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseMotivoEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseMotivoEnvioCompleted(Me, New CancelarNfseMotivoEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' arquivo carries the batch content as a single string element. The XML serializer escapes
        ''' any markup characters in it, so the content is sent as text, not as nested XML.
        ''' hashIdentificador is also the sole input of finalizarSessao.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnviarLoteRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal hashIdentificador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arquivo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> loteRpsResposta
            ' Three entries in signature order: prestador, hash, file content.
            Dim results() As Object = Me.Invoke("EnviarLoteRpsEnvio", New Object() {identificacaoPrestador, hashIdentificador, arquivo})
            Return CType(results(0),loteRpsResposta)
        End Function
        
        Public Overloads Sub EnviarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal hashIdentificador As String, ByVal arquivo As String)
            Me.EnviarLoteRpsEnvioAsync(identificacaoPrestador, hashIdentificador, arquivo, Nothing)
        End Sub
        
        ''' <summary>
        ''' For large arquivo strings the async overload keeps the caller's thread free while the
        ''' body is sent and the reply awaited.
        ''' </summary>
        Public Overloads Sub EnviarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal hashIdentificador As String, ByVal arquivo As String, ByVal userState As Object)
            If (Me.EnviarLoteRpsEnvioOperationCompleted Is Nothing) Then
                Me.EnviarLoteRpsEnvioOperationCompleted = AddressOf Me.OnEnviarLoteRpsEnvioOperationCompleted
            End If
            ' The reply is delivered as loteRpsResposta through EnviarLoteRpsEnvioCompleted.
            Me.InvokeAsync("EnviarLoteRpsEnvio", New Object() {identificacaoPrestador, hashIdentificador, arquivo}, Me.EnviarLoteRpsEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnEnviarLoteRpsEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.EnviarLoteRpsEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnviarLoteRpsEnvioCompleted(Me, New EnviarLoteRpsEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Declared as a Sub with ByRef outputs because the reply's return element is an optional
        ''' integer. The serializer reports whether it was present through returnSpecified, which is
        ''' XmlIgnore so it is never an element itself. Neither ByRef parameter is sent: only
        ''' identificacaoPrestador goes into the request array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ConsultarUltimoLote(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            Dim results() As Object = Me.Invoke("ConsultarUltimoLote", New Object() {identificacaoPrestador})
            ' results(0) is the integer and results(1) its Specified flag, in the order the ByRef
            ' parameters are declared. When returnSpecified comes back False, [return] does not
            ' carry a value from the server, so callers should test the flag first.
            [return] = CType(results(0),Integer)
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        Public Overloads Sub ConsultarUltimoLoteAsync(ByVal identificacaoPrestador As String)
            Me.ConsultarUltimoLoteAsync(identificacaoPrestador, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async form cannot fill ByRef parameters. Both values reach handlers only inside the
        ''' Results array of the event arguments.
        ''' </summary>
        Public Overloads Sub ConsultarUltimoLoteAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ConsultarUltimoLoteOperationCompleted Is Nothing) Then
                Me.ConsultarUltimoLoteOperationCompleted = AddressOf Me.OnConsultarUltimoLoteOperationCompleted
            End If
            Me.InvokeAsync("ConsultarUltimoLote", New Object() {identificacaoPrestador}, Me.ConsultarUltimoLoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarUltimoLoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarUltimoLoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarUltimoLoteCompleted(Me, New ConsultarUltimoLoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as ConsultarUltimoLote: one string in, and an optional integer plus its
        ''' presence flag out through ByRef parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ConsultarUltimaRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            Dim results() As Object = Me.Invoke("ConsultarUltimaRps", New Object() {identificacaoPrestador})
            ' As in ConsultarUltimoLote, read [return] only when returnSpecified is True.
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
            Me.InvokeAsync("ConsultarUltimaRps", New Object() {identificacaoPrestador}, Me.ConsultarUltimaRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarUltimaRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarUltimaRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarUltimaRpsCompleted(Me, New ConsultarUltimaRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Ten string inputs, including values that look numeric or date-like such as quantidade,
        ''' vias and validade. They are sent as text exactly as given, so formatting is the caller's
        ''' job. The result comes back like ConsultarUltimoLote, as an optional integer with a
        ''' presence flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub requisitarAidf(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroInicial As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroFinal As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal tipo As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal quantidade As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal modeloSerie As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal vias As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nomeGrafica As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cnpjGrafica As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal validade As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' The request array holds the ten inputs only, in signature order. The two ByRef
            ' outputs are filled from the reply, not sent.
            Dim results() As Object = Me.Invoke("requisitarAidf", New Object() {identificacaoPrestador, numeroInicial, numeroFinal, tipo, quantidade, modeloSerie, vias, nomeGrafica, cnpjGrafica, validade})
            ' The integer comes from position 0 and its Specified flag from position 1 of the
            ' results.
            [return] = CType(results(0),Integer)
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        Public Overloads Sub requisitarAidfAsync(ByVal identificacaoPrestador As String, ByVal numeroInicial As String, ByVal numeroFinal As String, ByVal tipo As String, ByVal quantidade As String, ByVal modeloSerie As String, ByVal vias As String, ByVal nomeGrafica As String, ByVal cnpjGrafica As String, ByVal validade As String)
            Me.requisitarAidfAsync(identificacaoPrestador, numeroInicial, numeroFinal, tipo, quantidade, modeloSerie, vias, nomeGrafica, cnpjGrafica, validade, Nothing)
        End Sub
        
        ''' <summary>
        ''' Eleven parameters: the ten request values followed by userState.
        ''' </summary>
        Public Overloads Sub requisitarAidfAsync(ByVal identificacaoPrestador As String, ByVal numeroInicial As String, ByVal numeroFinal As String, ByVal tipo As String, ByVal quantidade As String, ByVal modeloSerie As String, ByVal vias As String, ByVal nomeGrafica As String, ByVal cnpjGrafica As String, ByVal validade As String, ByVal userState As Object)
            If (Me.requisitarAidfOperationCompleted Is Nothing) Then
                Me.requisitarAidfOperationCompleted = AddressOf Me.OnrequisitarAidfOperationCompleted
            End If
            Me.InvokeAsync("requisitarAidf", New Object() {identificacaoPrestador, numeroInicial, numeroFinal, tipo, quantidade, modeloSerie, vias, nomeGrafica, cnpjGrafica, validade}, Me.requisitarAidfOperationCompleted, userState)
        End Sub
        
        Private Sub OnrequisitarAidfOperationCompleted(ByVal arg As Object)
            If (Not (Me.requisitarAidfCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent requisitarAidfCompleted(Me, New requisitarAidfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub fecharConexao()
            ' New Object(-1) {} is an empty array, because VB gives the upper bound and -1 means
            ' zero elements. The request is just an empty wrapper element.
            Me.Invoke("fecharConexao", New Object(-1) {})
        End Sub
        
        Public Overloads Sub fecharConexaoAsync()
            Me.fecharConexaoAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Even with no inputs, calls can still be told apart and cancelled through userState.
        ''' </summary>
        Public Overloads Sub fecharConexaoAsync(ByVal userState As Object)
            If (Me.fecharConexaoOperationCompleted Is Nothing) Then
                Me.fecharConexaoOperationCompleted = AddressOf Me.OnfecharConexaoOperationCompleted
            End If
            Me.InvokeAsync("fecharConexao", New Object(-1) {}, Me.fecharConexaoOperationCompleted, userState)
        End Sub
        
        Private Sub OnfecharConexaoOperationCompleted(ByVal arg As Object)
            If (Not (Me.fecharConexaoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds a plain AsyncCompletedEventArgs, since there is no Results array to
                ' forward.
                RaiseEvent fecharConexaoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one identificacaoPrestador and returns a single empresa object read from the
        ''' reply's return element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function verificarEmpresa(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> empresa
            Dim results() As Object = Me.Invoke("verificarEmpresa", New Object() {identificacaoPrestador})
            ' A reply with no return element yields Nothing here.
            Return CType(results(0),empresa)
        End Function
        
        Public Overloads Sub verificarEmpresaAsync(ByVal identificacaoPrestador As String)
            Me.verificarEmpresaAsync(identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub verificarEmpresaAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.verificarEmpresaOperationCompleted Is Nothing) Then
                Me.verificarEmpresaOperationCompleted = AddressOf Me.OnverificarEmpresaOperationCompleted
            End If
            Me.InvokeAsync("verificarEmpresa", New Object() {identificacaoPrestador}, Me.verificarEmpresaOperationCompleted, userState)
        End Sub
        
        Private Sub OnverificarEmpresaOperationCompleted(ByVal arg As Object)
            If (Not (Me.verificarEmpresaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent verificarEmpresaCompleted(Me, New verificarEmpresaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation keyed by identificacaoAidf. Its reply is read as a string, so any
        ''' structure in it has to be parsed by the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function validarAidf(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoAidf As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' One-entry request array holding identificacaoAidf.
            Dim results() As Object = Me.Invoke("validarAidf", New Object() {identificacaoAidf})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub validarAidfAsync(ByVal identificacaoAidf As String)
            Me.validarAidfAsync(identificacaoAidf, Nothing)
        End Sub
        
        Public Overloads Sub validarAidfAsync(ByVal identificacaoAidf As String, ByVal userState As Object)
            If (Me.validarAidfOperationCompleted Is Nothing) Then
                Me.validarAidfOperationCompleted = AddressOf Me.OnvalidarAidfOperationCompleted
            End If
            Me.InvokeAsync("validarAidf", New Object() {identificacaoAidf}, Me.validarAidfOperationCompleted, userState)
        End Sub
        
        Private Sub OnvalidarAidfOperationCompleted(ByVal arg As Object)
            If (Not (Me.validarAidfCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent validarAidfCompleted(Me, New validarAidfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends hashIdentificador and expects an empty reply. Because the method is not marked
        ''' one-way, Invoke still waits for the response and throws on a SOAP fault.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub finalizarSessao(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal hashIdentificador As String)
            ' The return value of Invoke is discarded, since there is no return element to read.
            Me.Invoke("finalizarSessao", New Object() {hashIdentificador})
        End Sub
        
        Public Overloads Sub finalizarSessaoAsync(ByVal hashIdentificador As String)
            Me.finalizarSessaoAsync(hashIdentificador, Nothing)
        End Sub
        
        Public Overloads Sub finalizarSessaoAsync(ByVal hashIdentificador As String, ByVal userState As Object)
            If (Me.finalizarSessaoOperationCompleted Is Nothing) Then
                Me.finalizarSessaoOperationCompleted = AddressOf Me.OnfinalizarSessaoOperationCompleted
            End If
            ' Completion is reported through finalizarSessaoCompleted with plain
            ' AsyncCompletedEventArgs.
            Me.InvokeAsync("finalizarSessao", New Object() {hashIdentificador}, Me.finalizarSessaoOperationCompleted, userState)
        End Sub
        
        Private Sub OnfinalizarSessaoOperationCompleted(ByVal arg As Object)
            If (Not (Me.finalizarSessaoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent finalizarSessaoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an array of cnae built from the repeated return elements for one prestador.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarCnae(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> cnae()
            Dim results() As Object = Me.Invoke("ConsultarCnae", New Object() {identificacaoPrestador})
            ' Nothing is returned when the reply contains no return element.
            Return CType(results(0),cnae())
        End Function
        
        Public Overloads Sub ConsultarCnaeAsync(ByVal identificacaoPrestador As String)
            Me.ConsultarCnaeAsync(identificacaoPrestador, Nothing)
        End Sub
        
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
        ''' Takes the same prestador and arquivo as EnviarLoteRpsEnvio, without hashIdentificador,
        ''' and returns the same loteRpsResposta type. The two results can therefore be handled by
        ''' the same code.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arquivo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> loteRpsResposta
            ' Two entries, prestador then file content, matching the signature.
            Dim results() As Object = Me.Invoke("ValidarLoteRps", New Object() {identificacaoPrestador, arquivo})
            Return CType(results(0),loteRpsResposta)
        End Function
        
        Public Overloads Sub ValidarLoteRpsAsync(ByVal identificacaoPrestador As String, ByVal arquivo As String)
            Me.ValidarLoteRpsAsync(identificacaoPrestador, arquivo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The arquivo string travels escaped as text, as in EnviarLoteRpsEnvioAsync.
        ''' </summary>
        Public Overloads Sub ValidarLoteRpsAsync(ByVal identificacaoPrestador As String, ByVal arquivo As String, ByVal userState As Object)
            If (Me.ValidarLoteRpsOperationCompleted Is Nothing) Then
                Me.ValidarLoteRpsOperationCompleted = AddressOf Me.OnValidarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ValidarLoteRps", New Object() {identificacaoPrestador, arquivo}, Me.ValidarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnValidarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidarLoteRpsCompleted(Me, New ValidarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Per-prestador form of ListarServicosMunicipais. It returns the same servicoMunic array
        ''' type but is keyed by identificacaoPrestador.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListarServicosMunicipaisPrestador(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> servicoMunic()
            ' The operation name string here differs from ListarServicosMunicipais only by its
            ' suffix, so the two must not be swapped when editing.
            Dim results() As Object = Me.Invoke("ListarServicosMunicipaisPrestador", New Object() {identificacaoPrestador})
            Return CType(results(0),servicoMunic())
        End Function
        
        Public Overloads Sub ListarServicosMunicipaisPrestadorAsync(ByVal identificacaoPrestador As String)
            Me.ListarServicosMunicipaisPrestadorAsync(identificacaoPrestador, Nothing)
        End Sub
        
        ''' <summary>
        ''' The last of the async operations. It follows the same lazy-callback pattern as the rest.
        ''' </summary>
        Public Overloads Sub ListarServicosMunicipaisPrestadorAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ListarServicosMunicipaisPrestadorOperationCompleted Is Nothing) Then
                Me.ListarServicosMunicipaisPrestadorOperationCompleted = AddressOf Me.OnListarServicosMunicipaisPrestadorOperationCompleted
            End If
            Me.InvokeAsync("ListarServicosMunicipaisPrestador", New Object() {identificacaoPrestador}, Me.ListarServicosMunicipaisPrestadorOperationCompleted, userState)
        End Sub
        
        Private Sub OnListarServicosMunicipaisPrestadorOperationCompleted(ByVal arg As Object)
            If (Not (Me.ListarServicosMunicipaisPrestadorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ListarServicosMunicipaisPrestadorCompleted(Me, New ListarServicosMunicipaisPrestadorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base, which cancels the pending async call registered under this
        ''' userState. That operation's Completed event then reports Cancelled as True. Calls
        ''' started through the overloads without userState pass Nothing and cannot be singled out
        ''' here.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL counts as local. A Nothing URL returns False before any parsing.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed string. Such an
            ' exception escapes through the constructor and the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
