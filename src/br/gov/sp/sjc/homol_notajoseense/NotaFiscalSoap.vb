' Acts as a SOAP client proxy for an electronic service-invoice web service. Each operation has a
' blocking method that sends its arguments through the base Invoke and casts the first result.
' Each operation also has a pair of Async overloads that start the same request through
' InvokeAsync and report back through that operation's own Completed event. Operations come in two
' shapes: typed ones take one request object and return a typed response, and the V3 ones take two
' strings and return a string. The endpoint URL comes from application settings, and a private
' flag links the Url and UseDefaultCredentials properties, so credentials switched on
' automatically for a local endpoint are switched off when the URL moves to a remote one.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.gov.sp.sjc.homol_notajoseense
    
    ''' <summary>
    ''' The binding attribute names the SOAP binding and its XML namespace, which every operation
    ''' also uses for its request and response wrappers. DebuggerStepThrough makes the debugger step
    ''' over these members. The designer category keeps the class opening in code view.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NotaFiscalSoapSoapBinding", [Namespace]:="http://www.abrasf.org.br/nfse.xsd")>  _
    Public Class NotaFiscalSoap
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for the ConsultarNfsePorRpsV3 async path. It stays Nothing until the
        ''' first async call creates it, and that same delegate is then reused for every later call;
        ''' the eleven fields below follow this rule for their own operations.
        ''' </summary>
        Private ConsultarNfsePorRpsV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarSituacaoLoteRpsV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarSituacaoLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials through this class, or when the
        ''' constructor found a non-local URL. Only while it is False does the Url setter switch
        ''' default credentials off when leaving a local endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url property runs its credential check. The address
            ' is read from the project's application settings, so the endpoint changes either
            ' through that setting or by setting Url after construction.
            Me.Url = My.MySettings.Default.InteropNFSe_br_gov_sp_sjc_homol_notajoseense_NotaFiscalSoap
            ' For a local endpoint, default credentials are turned on but not recorded as the
            ' caller's choice, so a later move to a remote URL can turn them off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed setter, which sets the explicit flag
                ' to True. The next line must run after it to put the flag back to False;
                ' otherwise the automatic choice would count as the caller's and would never be
                ' undone.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting URL counts as an explicit choice, so later Url changes
                ' never alter UseDefaultCredentials for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows rather than Overrides, so code that holds this object as the base type
        ''' reads and writes the base Url and skips the credential check below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, credentials were
                ' enabled automatically, and the new address is not local. Example: moving from
                ' localhost port 8080 to a remote host turns default credentials off, while moving
                ' to localhost port 9000 leaves them on. Because AndAlso short-circuits, the new
                ' value is parsed as a URI only when the first two conditions are true.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Going
                    ' through Me.UseDefaultCredentials would mark the change as the caller's.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored only after the credential decision, because that decision
                ' compares the old base URL with the new value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that every assignment made through this class is recorded as an explicit
        ''' choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Only the constructor ever sets this flag back to False, so after any assignment
                ' here, Url changes stop touching credentials for the life of the instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when a ConsultarNfsePorRpsV3Async call finishes, carrying the result, error,
        ''' cancellation flag and user state. Each operation below has its own event of this kind,
        ''' raised only when a handler is attached.
        ''' </summary>
        Public Event ConsultarNfsePorRpsV3Completed As ConsultarNfsePorRpsV3CompletedEventHandler
        
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler
        
        Public Event ConsultarNfseV3Completed As ConsultarNfseV3CompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsV3Completed As ConsultarSituacaoLoteRpsV3CompletedEventHandler
        
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        Public Event RecepcionarLoteRpsV3Completed As RecepcionarLoteRpsV3CompletedEventHandler
        
        Public Event ConsultarLoteRpsV3Completed As ConsultarLoteRpsV3CompletedEventHandler
        
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        Public Event CancelarNfseV3Completed As CancelarNfseV3CompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsCompleted As ConsultarSituacaoLoteRpsCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped call with an empty SOAPAction. The two strings travel as
        ''' unqualified child elements, named after the parameters, inside a wrapper named after the
        ''' method. The reply's unqualified return element comes back as a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRpsV3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke blocks until the reply arrives, and a SOAP fault or transport error surfaces
            ' here as an exception rather than a return value. For these wrapped calls, the
            ' deserialized return value sits at index 0 of results.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, which comes back as UserState in the event args.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarNfsePorRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the completion delegate on first use and hands it to InvokeAsync, which returns
        ''' at once. When the request finishes, the callback is posted through the synchronization
        ''' context captured when the call began, so event handlers run on that context, such as a
        ''' forms UI thread.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorRpsV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsV3OperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsV3OperationCompleted = AddressOf Me.OnConsultarNfsePorRpsV3OperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRpsV3", New Object() {arg0, arg1}, Me.ConsultarNfsePorRpsV3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion args typed as Object and re-raises them as this
        ''' operation's typed event.
        ''' </summary>
        Private Sub OnConsultarNfsePorRpsV3OperationCompleted(ByVal arg As Object)
            ' ConsultarNfsePorRpsV3CompletedEvent is the event's hidden backing delegate. With no
            ' handler attached, the completion is dropped without building event args, so the
            ' reply or error of that call is never seen.
            If (Not (Me.ConsultarNfsePorRpsV3CompletedEvent) Is Nothing) Then
                ' This callback is only ever passed to InvokeAsync, whose completions supply
                ' InvokeCompletedEventArgs, so the cast matches what arrives.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is the deserialized reply array, the same array whose index 0 the
                ' blocking method returns.
                RaiseEvent ConsultarNfsePorRpsV3Completed(Me, New ConsultarNfsePorRpsV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The single typed argument is serialized as an unqualified EnviarLoteRpsEnvio element
        ''' inside the RecepcionarLoteRps wrapper, and the reply's EnviarLoteRpsResposta element is
        ''' read back into the typed response. The request element name is taken from the parameter
        ''' name, so renaming the parameter changes the XML that is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal EnviarLoteRpsEnvio As RecepcionarLoteRpsEnviarLoteRpsEnvio) As <System.Xml.Serialization.XmlElementAttribute("EnviarLoteRpsResposta", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> RecepcionarLoteRpsResponseEnviarLoteRpsResposta
            ' The string given to Invoke must match this method's name exactly, because the base
            ' class finds the method's SOAP attributes through it. Renaming one without the other
            ' breaks the call at run time.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {EnviarLoteRpsEnvio})
            ' CType passes a Nothing result through, so an empty result reaches the caller as
            ' Nothing rather than as an exception.
            Return CType(results(0),RecepcionarLoteRpsResponseEnviarLoteRpsResposta)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal EnviarLoteRpsEnvio As RecepcionarLoteRpsEnviarLoteRpsEnvio)
            Me.RecepcionarLoteRpsAsync(EnviarLoteRpsEnvio, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed to InvokeAsync unchanged and returned as UserState in
        ''' RecepcionarLoteRpsCompleted, which lets one handler tell overlapping batch submissions
        ''' apart.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal EnviarLoteRpsEnvio As RecepcionarLoteRpsEnviarLoteRpsEnvio, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {EnviarLoteRpsEnvio}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' Handlers are looked up when the completion arrives, not when the call starts, so a
            ' handler attached after starting a call still receives that call's completion.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request and response element names here, ConsultarNfseRpsEnvio and
        ''' ConsultarNfseRpsResposta, differ from the operation name, while the wrapper element
        ''' still carries the method name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal ConsultarNfseRpsEnvio As ConsultarNfsePorRpsConsultarNfseRpsEnvio) As <System.Xml.Serialization.XmlElementAttribute("ConsultarNfseRpsResposta", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarNfsePorRpsResponseConsultarNfseRpsResposta
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {ConsultarNfseRpsEnvio})
            Return CType(results(0),ConsultarNfsePorRpsResponseConsultarNfseRpsResposta)
        End Function
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal ConsultarNfseRpsEnvio As ConsultarNfsePorRpsConsultarNfseRpsEnvio)
            Me.ConsultarNfsePorRpsAsync(ConsultarNfseRpsEnvio, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field is tested on every call but assigned only once, so any number of
        ''' concurrent lookups share one delegate and are told apart only by their user state.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal ConsultarNfseRpsEnvio As ConsultarNfsePorRpsConsultarNfseRpsEnvio, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {ConsultarNfseRpsEnvio}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed query: the single request object becomes the ConsultarNfseEnvio element, and the
        ''' reply is read from the ConsultarNfseResposta element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal ConsultarNfseEnvio As ConsultarNfseConsultarNfseEnvio) As <System.Xml.Serialization.XmlElementAttribute("ConsultarNfseResposta", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarNfseResponseConsultarNfseResposta
            Dim results() As Object = Me.Invoke("ConsultarNfse", New Object() {ConsultarNfseEnvio})
            Return CType(results(0),ConsultarNfseResponseConsultarNfseResposta)
        End Function
        
        Public Overloads Sub ConsultarNfseAsync(ByVal ConsultarNfseEnvio As ConsultarNfseConsultarNfseEnvio)
            Me.ConsultarNfseAsync(ConsultarNfseEnvio, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same flow as the other async starters: build the delegate if needed, then pass the
        ''' one-element argument array and the user state to InvokeAsync.
        ''' </summary>
        Public Overloads Sub ConsultarNfseAsync(ByVal ConsultarNfseEnvio As ConsultarNfseConsultarNfseEnvio, ByVal userState As Object)
            If (Me.ConsultarNfseOperationCompleted Is Nothing) Then
                Me.ConsultarNfseOperationCompleted = AddressOf Me.OnConsultarNfseOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfse", New Object() {ConsultarNfseEnvio}, Me.ConsultarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseCompleted(Me, New ConsultarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-based counterpart of ConsultarNfse. The two arguments are sent as plain text
        ''' elements named arg0 and arg1, so any markup inside them is escaped as text rather than
        ''' merged into the envelope, and the answer is likewise returned as one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseV3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarNfseV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarNfseV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState becomes UserState in ConsultarNfseV3Completed, and the same value is what
        ''' CancelAsync matches against for this request.
        ''' </summary>
        Public Overloads Sub ConsultarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            If (Me.ConsultarNfseV3OperationCompleted Is Nothing) Then
                Me.ConsultarNfseV3OperationCompleted = AddressOf Me.OnConsultarNfseV3OperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfseV3", New Object() {arg0, arg1}, Me.ConsultarNfseV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseV3OperationCompleted(ByVal arg As Object)
            ' Without a handler on ConsultarNfseV3Completed, the string result of an async lookup
            ' is discarded.
            If (Not (Me.ConsultarNfseV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseV3Completed(Me, New ConsultarNfseV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The order of arg0 and arg1 in the argument array sets the order of the child elements in
        ''' the request wrapper, so swapping them changes what the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRpsV3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarSituacaoLoteRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds the callback and starts the request; the method returns before any network
        ''' reply.
        ''' </summary>
        Public Overloads Sub ConsultarSituacaoLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsV3OperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsV3OperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsV3OperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRpsV3", New Object() {arg0, arg1}, Me.ConsultarSituacaoLoteRpsV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarSituacaoLoteRpsV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsV3Completed(Me, New ConsultarSituacaoLoteRpsV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed batch query that reads its reply from the unqualified ConsultarLoteRpsResposta
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal ConsultarLoteRpsEnvio As ConsultarLoteRpsConsultarLoteRpsEnvio) As <System.Xml.Serialization.XmlElementAttribute("ConsultarLoteRpsResposta", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarLoteRpsResponseConsultarLoteRpsResposta
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {ConsultarLoteRpsEnvio})
            Return CType(results(0),ConsultarLoteRpsResponseConsultarLoteRpsResposta)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal ConsultarLoteRpsEnvio As ConsultarLoteRpsConsultarLoteRpsEnvio)
            Me.ConsultarLoteRpsAsync(ConsultarLoteRpsEnvio, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the typed batch query without blocking; its completion arrives through
        ''' ConsultarLoteRpsCompleted.
        ''' </summary>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal ConsultarLoteRpsEnvio As ConsultarLoteRpsConsultarLoteRpsEnvio, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRps", New Object() {ConsultarLoteRpsEnvio}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-based batch submission: both arguments and the reply are plain strings, so any
        ''' structure inside them is for the caller to build and parse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRpsV3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("RecepcionarLoteRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.RecepcionarLoteRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Passes the two strings in the same order as the blocking method, so the async and
        ''' blocking forms send identical requests.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsV3OperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsV3OperationCompleted = AddressOf Me.OnRecepcionarLoteRpsV3OperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRpsV3", New Object() {arg0, arg1}, Me.RecepcionarLoteRpsV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.RecepcionarLoteRpsV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsV3Completed(Me, New RecepcionarLoteRpsV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-string batch query that returns the service's answer as a single string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRpsV3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarLoteRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarLoteRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Both string arguments go into the array before the user state is passed, mirroring the
        ''' blocking overload.
        ''' </summary>
        Public Overloads Sub ConsultarLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsV3OperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsV3OperationCompleted = AddressOf Me.OnConsultarLoteRpsV3OperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRpsV3", New Object() {arg0, arg1}, Me.ConsultarLoteRpsV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsV3Completed(Me, New ConsultarLoteRpsV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed cancellation request. The blocking call throws on a SOAP fault, while the async
        ''' form reports the same failure in the Error property of CancelarNfseCompleted instead of
        ''' throwing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal CancelarNfseEnvio As CancelarNfseCancelarNfseEnvio) As <System.Xml.Serialization.XmlElementAttribute("CancelarNfseResposta", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> CancelarNfseResponseCancelarNfseResposta
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {CancelarNfseEnvio})
            Return CType(results(0),CancelarNfseResponseCancelarNfseResposta)
        End Function
        
        Public Overloads Sub CancelarNfseAsync(ByVal CancelarNfseEnvio As CancelarNfseCancelarNfseEnvio)
            Me.CancelarNfseAsync(CancelarNfseEnvio, Nothing)
        End Sub
        
        Public Overloads Sub CancelarNfseAsync(ByVal CancelarNfseEnvio As CancelarNfseCancelarNfseEnvio, ByVal userState As Object)
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            Me.InvokeAsync("CancelarNfse", New Object() {CancelarNfseEnvio}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-based cancellation: both arguments and the answer are plain strings, and the
        ''' answer arrives under an unqualified return element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfseV3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("CancelarNfseV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CancelarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.CancelarNfseV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' The completion is posted on the context captured here, so the handler for
        ''' CancelarNfseV3Completed runs there.
        ''' </summary>
        Public Overloads Sub CancelarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            If (Me.CancelarNfseV3OperationCompleted Is Nothing) Then
                Me.CancelarNfseV3OperationCompleted = AddressOf Me.OnCancelarNfseV3OperationCompleted
            End If
            Me.InvokeAsync("CancelarNfseV3", New Object() {arg0, arg1}, Me.CancelarNfseV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseV3Completed(Me, New CancelarNfseV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed status query on a batch; the request is sent as ConsultarSituacaoLoteRpsEnvio and
        ''' the reply is read from ConsultarSituacaoLoteRpsResposta.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal ConsultarSituacaoLoteRpsEnvio As ConsultarSituacaoLoteRpsConsultarSituacaoLoteRpsEnvio) As <System.Xml.Serialization.XmlElementAttribute("ConsultarSituacaoLoteRpsResposta", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ConsultarSituacaoLoteRpsResponseConsultarSituacaoLoteRpsResposta
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRps", New Object() {ConsultarSituacaoLoteRpsEnvio})
            Return CType(results(0),ConsultarSituacaoLoteRpsResponseConsultarSituacaoLoteRpsResposta)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal ConsultarSituacaoLoteRpsEnvio As ConsultarSituacaoLoteRpsConsultarSituacaoLoteRpsEnvio)
            Me.ConsultarSituacaoLoteRpsAsync(ConsultarSituacaoLoteRpsEnvio, Nothing)
        End Sub
        
        ''' <summary>
        ''' The last async starter follows the same lazy-delegate pattern as all the others.
        ''' </summary>
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal ConsultarSituacaoLoteRpsEnvio As ConsultarSituacaoLoteRpsConsultarSituacaoLoteRpsEnvio, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRps", New Object() {ConsultarSituacaoLoteRpsEnvio}, Me.ConsultarSituacaoLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsOperationCompleted(ByVal arg As Object)
            ' Like every completion method here, it raises nothing when no handler is attached.
            If (Not (Me.ConsultarSituacaoLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsCompleted(Me, New ConsultarSituacaoLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows, so a reference typed as the base class calls the base method directly;
        ''' both paths reach the same base logic, which matches the pending request by the user
        ''' state given to its Async overload.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or String.Empty returns False before any parsing, so an unset URL counts as
            ' remote.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor accepts only an absolute address and throws UriFormatException
            ' for anything else, so a relative or malformed URL fails here rather than returning
            ' False.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port reports the scheme default when the URL names no port, 80 for http and 443
            ' for https, so such addresses fail this test even on localhost.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
