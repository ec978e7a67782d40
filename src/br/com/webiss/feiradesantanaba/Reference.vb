' Client proxy for a SOAP web service that exposes six NFSe operations. Each operation takes two
' strings, a header (cabec) and a message body (msg), and returns one string. Synchronous methods
' block on the base class's Invoke. Each asynchronous pair creates a completion callback once,
' starts InvokeAsync, and on completion wraps the base event data in an operation-specific args
' class whose Result property rethrows any failure. The URL comes from application settings, and a
' flag shared between the constructor, Url and UseDefaultCredentials decides whether a URL change
' may switch default credentials off again.
Option Strict On
Option Explicit On


Namespace br.com.webiss.feiradesantanaba
    
    ''' <summary>
    ''' WebServiceBinding ties every SOAP method below to the named binding and namespace.
    ''' DebuggerStepThrough makes the debugger step over these members rather than into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_INfseServices", [Namespace]:="http://tempuri.org/")>  _
    Public Class NfseServices
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks stay Nothing until the first async call of their operation. That
        ''' call creates the delegate, and later calls reuse it. The five fields below follow the
        ''' same rule for their operations.
        ''' </summary>
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarSituacaoLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller assigns UseDefaultCredentials, or when the constructor finds a
        ''' non-local URL. It is false only when the constructor itself turned default credentials
        ''' on for a local endpoint, which is the one case the Url setter may undo.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The constructor must run the local-endpoint check after assigning Url, because the check
        ''' reads the address that was just set.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowing Url property runs its setter. At this point the base
            ' URL is still unset, so the setter's first condition is false and it only stores the
            ' value.
            Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_br_com_webiss_feiradesantanaba_NfseServices
            ' Example: a settings URL on host localhost, port 8080, passes the check. Default
            ' credentials are switched on and the flag stays false, so a later move to a remote
            ' URL will switch them off.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other URL the credentials keep the base-class default, and marking them
                ' explicit stops the Url setter from ever changing them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base property only for calls made through a NfseServices reference.
        ''' Code holding this object as SoapHttpClientProtocol sets the base Url directly and skips
        ''' the credential handling below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The three conditions together mean: the old URL was local, the credentials were
                ' enabled automatically rather than by a caller, and the new URL is not local.
                ' Only then are default credentials turned off, so they do not follow the proxy
                ' from the local endpoint to a remote one.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored after the check because the check compares the old base URL with the
                ' incoming value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed for the same reason as Url. Only assignments through this type update the flag.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even one that writes false or repeats the current value, counts
                ' as explicit. After it, Url changes never alter the credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsCompleted As ConsultarSituacaoLoteRpsCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler
        
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        ''' <summary>
        ''' Document-literal, wrapped style: the two parameters become child elements named cabec
        ''' and msg inside a request element in the stated namespace. IsNullable makes a Nothing
        ''' argument travel as a nil element instead of being omitted.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/RecepcionarLoteRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' Invoke blocks until the response arrives and looks up the method's SOAP metadata by
            ' the name passed here, so the string must match this method's name. A SOAP fault
            ' surfaces as a SoapException.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {cabec, msg})
            ' The deserialized return value is the only element of the results array. Option
            ' Strict requires the explicit conversion from Object.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, which leaves the call with no token for CancelAsync to
        ''' match.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.RecepcionarLoteRpsAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels unchanged to the completion event and is the token CancelAsync uses to
        ''' find this pending call.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {cabec, msg}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this when the async call finishes, whether it succeeded, failed or
        ''' was cancelled. The argument is always the base InvokeCompletedEventArgs, which makes the
        ''' cast safe.
        ''' </summary>
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' RecepcionarLoteRpsCompletedEvent is the backing delegate Visual Basic creates for
            ' the event. It is Nothing when no handler is attached, and then the result is
            ' discarded without being read.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded even when Error is set. The args class defers any exception
                ' until Result is read.
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same three-part pattern as RecepcionarLoteRps. Only the SOAP action and the operation
        ''' name passed to Invoke differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/ConsultarSituacaoLoteRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' The name here must match this method so Invoke uses this method's SOAP action.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRps", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.ConsultarSituacaoLoteRpsAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Calls for this operation share one callback but are kept apart by their userState
        ''' values.
        ''' </summary>
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRps", New Object() {cabec, msg}, Me.ConsultarSituacaoLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Without an attached ConsultarSituacaoLoteRpsCompleted handler the outcome, including any
        ''' error, goes unobserved.
        ''' </summary>
        Private Sub OnConsultarSituacaoLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarSituacaoLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsCompleted(Me, New ConsultarSituacaoLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request and response use the same wrapped-literal layout with nullable cabec and msg
        ''' elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/ConsultarNfsePorRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' The operation name passed here selects both the SOAP action and the wrapper element.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.ConsultarNfsePorRpsAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the callback on first use, then hands it to InvokeAsync with the caller's state.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {cabec, msg}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base completion data into the typed args for ConsultarNfsePorRpsCompleted.
        ''' </summary>
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Follows the same synchronous, async and completion trio as the operations above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/ConsultarNfse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfse(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' Blocks the calling thread until the service answers or the request times out.
            Dim results() As Object = Me.Invoke("ConsultarNfse", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseAsync(ByVal cabec As String, ByVal msg As String)
            Me.ConsultarNfseAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each async overload funnels into this one, so the callback is created in a single place.
        ''' </summary>
        Public Overloads Sub ConsultarNfseAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarNfseOperationCompleted Is Nothing) Then
                Me.ConsultarNfseOperationCompleted = AddressOf Me.OnConsultarNfseOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfse", New Object() {cabec, msg}, Me.ConsultarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ConsultarNfseCompleted only when a handler exists. Failures reach the handler
        ''' through the args, not as a thrown exception here.
        ''' </summary>
        Private Sub OnConsultarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseCompleted(Me, New ConsultarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarLoteRps shares the message shape of the other operations: two nullable strings
        ''' in, one string out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/ConsultarLoteRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.ConsultarLoteRpsAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState lets a caller running several ConsultarLoteRps requests tell their completions
        ''' apart.
        ''' </summary>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRps", New Object() {cabec, msg}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Reports the completion of ConsultarLoteRps requests to their event handlers.
        ''' </summary>
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CancelarNfse uses the same binding and wrapped-literal layout as the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/CancelarNfse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' A cancellation request fails here as a thrown exception, not as a returned value.
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CancelarNfseAsync(ByVal cabec As String, ByVal msg As String)
            Me.CancelarNfseAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the cancellation request without blocking, reusing the cached callback.
        ''' </summary>
        Public Overloads Sub CancelarNfseAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            Me.InvokeAsync("CancelarNfse", New Object() {cabec, msg}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Reports the outcome of CancelarNfse through its typed args.
        ''' </summary>
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels only the pending call started with this same userState object. Its completion
        ''' still fires, with Cancelled set, and reading Result then throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns true only when the URL names the host localhost with a port of 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing URL counts as remote, which avoids constructing a Uri from it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes this constructor throw, so the constructor and the
            ' Url setter fail on such values.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Completion data for RecepcionarLoteRps: it keeps the raw results array alongside the error,
    ''' cancellation flag and user state held by the base class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RecepcionarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only this assembly builds instances; the proxy's completion handler is where
        ''' this file does so.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Must run before the indexing. It throws a TargetInvocationException wrapping
                ' Error when the call failed, and an InvalidOperationException when it was
                ' cancelled, in which cases results may hold nothing usable.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for ConsultarSituacaoLoteRps, built the same way as the class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarSituacaoLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result on a failed or cancelled call throws instead of returning
                ' Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for ConsultarNfsePorRps. Handlers should check Error or Cancelled before
    ''' reading Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfsePorRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Guards the array access below against failed or cancelled calls.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for ConsultarNfse, carrying the service's reply string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows the stored failure, if any, before the reply is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for ConsultarLoteRps.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws on error or cancellation, otherwise returns the first result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for CancelarNfse. Result holds the service's reply to the cancellation
    ''' request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelarNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' As in the other args classes, the check comes first so a failed cancellation
                ' request is reported by exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
