' A SOAP client proxy for an electronic service invoice (NFS-e) endpoint. It exposes six
' operations, and each one sends two strings, `cabec` and `msg`, and receives one string back.
' Every operation has a blocking form built on `Invoke` and a non-blocking form built on
' `InvokeAsync`. In the non-blocking form a lazily created per-operation callback raises the
' matching `Completed` event, carrying a typed event-args object whose `Result` rethrows any
' failure. The shadowed `Url` and `UseDefaultCredentials` properties share the flag
' `useDefaultCredentialsSetExplicitly`, so that default credentials switched on for a localhost
' endpoint are switched off again when the endpoint moves elsewhere.
Option Strict On
Option Explicit On


Namespace br.com.webiss.www3
    
    ''' <summary>
    ''' The binding name ties the `SoapDocumentMethod` operations below to one WSDL binding, and
    ''' `DebuggerStepThrough` makes the debugger step over these members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_INfseServices", [Namespace]:="http://tempuri.org/")>  _
    Public Class NfseServices
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these six fields caches the completion delegate for one operation. Its `*Async`
        ''' method creates the delegate on first use and reuses it for every later call, then hands
        ''' it to `InvokeAsync`, which calls it when the request finishes.
        ''' </summary>
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarSituacaoLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credentials choice must be left alone. The constructor sets it for
        ''' non-local endpoints, and any assignment through the `UseDefaultCredentials` property
        ''' also sets it. The `Url` setter only resets credentials while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings, and assigning it through `Me.Url` runs the
        ''' shadowed setter below.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_br_com_webiss_www3_NfseServices
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the flag stays False and a later
                    ' return to localhost is still treated as automatic.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned only after the check, because the check compares the old `MyBase.Url`
                ' with the incoming value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property counts as an explicit choice, which stops the `Url`
        ''' setter from overriding it later.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event fires only for the `*Async` form of its operation, and only if at least one
        ''' handler is attached when the call completes.
        ''' </summary>
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsCompleted As ConsultarSituacaoLoteRpsCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler
        
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style: `cabec` and `msg` become child elements of a request
        ''' wrapper element, and the return string is read from the response wrapper. `IsNullable`
        ''' makes a Nothing argument serialize as a nil element instead of being left out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/RecepcionarLoteRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' Blocks until the response arrives; `results(0)` holds the single return value. A
            ' SOAP fault or transport error surfaces as an exception from `Invoke` rather than as
            ' a returned string.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload; passing Nothing as `userState` means the call has no token that
        ''' `CancelAsync` can target individually.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.RecepcionarLoteRpsAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' `userState` travels with the request and comes back in the event args, letting a handler
        ''' tell concurrent calls apart. It is also the key `CancelAsync` uses to cancel this call.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {cabec, msg}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback passed to `InvokeAsync`; `arg` is the `InvokeCompletedEventArgs`
        ''' describing the finished call.
        ''' </summary>
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' `RecepcionarLoteRpsCompletedEvent` is the backing delegate Visual Basic creates for
            ' the event. When no handler is attached it is Nothing, and the outcome, including any
            ' error, is dropped silently.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The error and cancellation flag are passed along instead of being thrown here,
                ' so the handler sees them when it reads `Result`.
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as `RecepcionarLoteRps`; only the SOAP action and operation name
        ''' differ, and both must match the service contract exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/ConsultarSituacaoLoteRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' The operation name given to `Invoke` must equal this method's name, because the base
            ' class finds the SOAP metadata by that name.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRps", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.ConsultarSituacaoLoteRpsAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern; the cached delegate is specific to this operation, so its
        ''' events never mix with those of the other operations.
        ''' </summary>
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRps", New Object() {cabec, msg}, Me.ConsultarSituacaoLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsOperationCompleted(ByVal arg As Object)
            ' Nothing here means no subscriber, so the completion is ignored.
            If (Not (Me.ConsultarSituacaoLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsCompleted(Me, New ConsultarSituacaoLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped, nullable `cabec`/`msg` request as the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/ConsultarNfsePorRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.ConsultarNfsePorRpsAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is created once per proxy instance and reused for every concurrent call of
        ''' this operation.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {cabec, msg}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous request ends, whether it succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Another two-string operation with the same request and response layout.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/ConsultarNfse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfse(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("ConsultarNfse", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseAsync(ByVal cabec As String, ByVal msg As String)
            Me.ConsultarNfseAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' As in the other `*Async` methods, the call returns right away, and the outcome arrives
        ''' only through `ConsultarNfseCompleted`.
        ''' </summary>
        Public Overloads Sub ConsultarNfseAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarNfseOperationCompleted Is Nothing) Then
                Me.ConsultarNfseOperationCompleted = AddressOf Me.OnConsultarNfseOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfse", New Object() {cabec, msg}, Me.ConsultarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the completion to subscribers wrapped in the operation-specific args type.
        ''' </summary>
        Private Sub OnConsultarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseCompleted(Me, New ConsultarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same layout; the action string and the `Invoke` name must stay in step with the method
        ''' name.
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
        ''' Starts the request without blocking and routes completion to
        ''' `OnConsultarLoteRpsOperationCompleted`.
        ''' </summary>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRps", New Object() {cabec, msg}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Drops the result when nobody is subscribed; otherwise raises the event with a typed
        ''' wrapper.
        ''' </summary>
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same layout as the other five operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/CancelarNfse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CancelarNfseAsync(ByVal cabec As String, ByVal msg As String)
            Me.CancelarNfseAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily creates this operation's callback and then starts the request.
        ''' </summary>
        Public Overloads Sub CancelarNfseAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            Me.InvokeAsync("CancelarNfse", New Object() {cabec, msg}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises `CancelarNfseCompleted` only when a handler is attached.
        ''' </summary>
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call that was started with this same `userState`
        ''' object. Its completion event then reports `Cancelled`, and reading `Result` throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' `New Uri` throws `UriFormatException` for a relative or malformed address, so a bad
            ' configured URL fails here, in the constructor or the `Url` setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Carries the outcome of one `RecepcionarLoteRpsAsync` call to its event handlers; the base
    ''' class holds the error, the cancellation flag and `userState`.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RecepcionarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The response values from `InvokeCompletedEventArgs.Results`; index 0 is the operation's
        ''' return string.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' `Friend`, so only the proxy in this assembly creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call failed or was cancelled, so `results(0)` is read only after
                ' a successful call. Handlers should check `Error` or `Cancelled` first, or catch
                ' the exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for `ConsultarSituacaoLoteRpsAsync`, shaped like the other args types.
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
        
        ''' <summary>
        ''' Reading this property rethrows any failure before returning the string.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for `ConsultarNfsePorRpsAsync`.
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
                ' Guards the array access, so a failed or cancelled call never reaches
                ' `results(0)`.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for `ConsultarNfseAsync`.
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
                ' Throws instead of returning when the call ended with an error or was cancelled.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for `ConsultarLoteRpsAsync`.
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
                ' Same guard as in the other args types: the exception comes before any result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for `CancelarNfseAsync`.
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
                ' Throws on failure or cancellation; on success returns the service's reply
                ' string.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
