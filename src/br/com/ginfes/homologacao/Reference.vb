' Wraps a set of remote SOAP operations behind the standard SoapHttpClientProtocol client, one
' method family per operation. There are twelve operations, each taking one or two strings and
' returning one string. Each operation has three parts: a blocking function that calls Invoke and
' casts the first result, two Async overloads that start InvokeAsync with a callback delegate
' created on first use, and a private handler that raises a typed completion event. The
' constructor reads the endpoint from application settings. The shadowed Url and
' UseDefaultCredentials properties share a flag, so default credentials that were switched on only
' for a localhost endpoint are switched off when the endpoint moves elsewhere, unless the caller
' chose them.
Option Strict On
Option Explicit On


Namespace br.com.ginfes.homologacao
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceGinfesImplBinding", [Namespace]:="http://homologacao.ginfes.com.br")>  _
    Partial Public Class ServiceGinfesImplService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback delegate cached for the asynchronous form of this operation. It stays Nothing
        ''' until the first Async call, is then reused for every later call, and is never cleared.
        ''' </summary>
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The V3 operations have their own cached delegates, separate from the one-argument forms,
        ''' so each routes to its own handler and event.
        ''' </summary>
        Private CancelarNfseV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarSituacaoLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarSituacaoLoteRpsV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsV3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has assigned UseDefaultCredentials through the shadowed property,
        ''' or when the constructor found a non-local endpoint. It is false only when the
        ''' constructor switched on default credentials by itself, and that is the one case where
        ''' the Url setter may undo them.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds a client aimed at the configured endpoint and decides the initial credential mode
        ''' from whether that endpoint is a localhost address.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url runs its reset check. A setting value that is not
            ' an absolute URI makes New Uri in IsLocalFileSystemWebService throw here, so
            ' construction fails.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_ginfes_homologacao_ServiceGinfesImplService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that each endpoint change can undo default credentials that only
        ''' the constructor turned on.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current endpoint is local, the credentials
                ' were not chosen by the caller, and the new endpoint is not local. Moving from
                ' localhost:8080 to a remote host therefore switches them off, while moving
                ' between two local ports leaves them on. MyBase is used on the next line so the
                ' flag is not set to true as a side effect.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The assignment must come after the check, because the check reads the old value
                ' of MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, even of the same value, counts as an explicit
        ''' choice and stops later Url changes from altering the credential mode.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this flag is true, nothing in this class sets it back to false.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from the matching private handler, only when at least one handler is attached.
        ''' Handlers receive an args object built from the results, error, cancelled flag and user
        ''' state of the finished call.
        ''' </summary>
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        ''' <summary>
        ''' Completion events for V3 operations are distinct from their one-argument counterparts,
        ''' so a subscriber to one never sees the other's results.
        ''' </summary>
        Public Event CancelarNfseV3Completed As CancelarNfseV3CompletedEventHandler
        
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        Public Event ConsultarLoteRpsV3Completed As ConsultarLoteRpsV3CompletedEventHandler
        
        Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsV3Completed As ConsultarNfsePorRpsV3CompletedEventHandler
        
        Public Event ConsultarNfseV3Completed As ConsultarNfseV3CompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsCompleted As ConsultarSituacaoLoteRpsCompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsV3Completed As ConsultarSituacaoLoteRpsV3CompletedEventHandler
        
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        Public Event RecepcionarLoteRpsV3Completed As RecepcionarLoteRpsV3CompletedEventHandler
        
        ''' <summary>
        ''' Sent as an RPC-style call with literal encoding and an empty SOAPAction. The parameter
        ''' is written as element arg0, and the reply is read from element return.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function CancelarNfse(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Invoke blocks until the reply arrives and throws if the server returns a SOAP fault
            ' or the transport fails. The reply's single return element is at index 0.
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {arg0})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload with no user state. Use the other overload to tell concurrent calls
        ''' apart in the completed event or to cancel one call with CancelAsync.
        ''' </summary>
        Public Overloads Sub CancelarNfseAsync(ByVal arg0 As String)
            Me.CancelarNfseAsync(arg0, Nothing)
        End Sub
        
        Public Overloads Sub CancelarNfseAsync(ByVal arg0 As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call only, so repeated calls reuse
            ' one instance instead of allocating a new delegate each time.
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            ' Returns at once. The base class later calls the cached delegate with an
            ' InvokeCompletedEventArgs, posted through the synchronization context current when
            ' this call started.
            Me.InvokeAsync("CancelarNfse", New Object() {arg0}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Adapts the untyped base callback into the typed CancelarNfseCompleted event.
        ''' </summary>
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            ' CancelarNfseCompletedEvent is the hidden backing field VB creates for the event. It
            ' is Nothing when no handler is attached, and then the outcome of the call is silently
            ' dropped.
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                ' The base class always passes an InvokeCompletedEventArgs, so this cast does not
                ' narrow anything unexpected.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through unchanged, so a subscriber must inspect
                ' them before relying on the results.
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-argument form. arg0 and arg1 are serialized under those element names in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function CancelarNfseV3(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute("arg1")> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' The object array must match the parameter order of this method, because Invoke maps
            ' the values onto the declared parameters by position.
            Dim results() As Object = Me.Invoke("CancelarNfseV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as user state, the same way as the one-argument Async overloads.
        ''' </summary>
        Public Overloads Sub CancelarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.CancelarNfseV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' The user state given here comes back unchanged in the completed event and identifies
        ''' this call for CancelAsync.
        ''' </summary>
        Public Overloads Sub CancelarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            If (Me.CancelarNfseV3OperationCompleted Is Nothing) Then
                Me.CancelarNfseV3OperationCompleted = AddressOf Me.OnCancelarNfseV3OperationCompleted
            End If
            Me.InvokeAsync("CancelarNfseV3", New Object() {arg0, arg1}, Me.CancelarNfseV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseV3OperationCompleted(ByVal arg As Object)
            ' With no subscriber, a failed V3 cancel call raises nothing and its error is lost.
            If (Not (Me.CancelarNfseV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseV3Completed(Me, New CancelarNfseV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as CancelarNfse: one string in, one string out. It uses the same RPC and
        ''' literal binding, with the action left empty.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarLoteRps(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Any server fault surfaces here as an exception on the calling thread, not as a
            ' return value.
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {arg0})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal arg0 As String)
            Me.ConsultarLoteRpsAsync(arg0, Nothing)
        End Sub
        
        ''' <summary>
        ''' Several calls may run at once on one client. Only the user state separates their
        ''' completion events, because all of them share one delegate.
        ''' </summary>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal arg0 As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRps", New Object() {arg0}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            ' Same guard as the other handlers: no subscriber means no event and no exception,
            ' even when the call failed.
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarLoteRpsV3(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute("arg1")> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Operation name and argument array both go to Invoke. The name must match this
            ' method's name for the base class to find the SOAP metadata from the attribute above.
            Dim results() As Object = Me.Invoke("ConsultarLoteRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarLoteRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' The lazy delegate creation is not synchronized, so starting two calls from different
        ''' threads at once may create the delegate twice. Either one routes to the same handler.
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
        ''' One string in, one string out. What the strings contain is left entirely to the caller
        ''' and the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarNfse(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' A reply with an empty return element yields Nothing from the cast rather than an
            ' exception.
            Dim results() As Object = Me.Invoke("ConsultarNfse", New Object() {arg0})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseAsync(ByVal arg0 As String)
            Me.ConsultarNfseAsync(arg0, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking. The result arrives only through
        ''' ConsultarNfseCompleted, so subscribe before calling.
        ''' </summary>
        Public Overloads Sub ConsultarNfseAsync(ByVal arg0 As String, ByVal userState As Object)
            If (Me.ConsultarNfseOperationCompleted Is Nothing) Then
                Me.ConsultarNfseOperationCompleted = AddressOf Me.OnConsultarNfseOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfse", New Object() {arg0}, Me.ConsultarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseOperationCompleted(ByVal arg As Object)
            ' The check and the raise happen on the thread the base class posts to, typically the
            ' caller's UI thread when one exists.
            If (Not (Me.ConsultarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseCompleted(Me, New ConsultarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarNfsePorRps(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Blocking form. The caller's thread waits for the whole HTTP round trip, bounded by
            ' the base Timeout.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {arg0})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal arg0 As String)
            Me.ConsultarNfsePorRpsAsync(arg0, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shares the cached delegate pattern with every other Async method in this class.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal arg0 As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {arg0}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            ' When a handler is attached, its args object is built anew for each completed call.
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarNfsePorRpsV3(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute("arg1")> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' The two arguments go in one array. Swapping them changes which element each value is
            ' written to.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfsePorRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarNfsePorRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Results of the three-argument form and of the two-argument convenience overload arrive
        ''' through the same event.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorRpsV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsV3OperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsV3OperationCompleted = AddressOf Me.OnConsultarNfsePorRpsV3OperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRpsV3", New Object() {arg0, arg1}, Me.ConsultarNfsePorRpsV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsV3OperationCompleted(ByVal arg As Object)
            ' Handlers of the V3 event are independent from ConsultarNfsePorRpsCompleted.
            ' Subscribing to one does not deliver the other.
            If (Not (Me.ConsultarNfsePorRpsV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsV3Completed(Me, New ConsultarNfsePorRpsV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarNfseV3(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute("arg1")> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' The V3 form takes two strings. Otherwise it matches ConsultarNfse in binding and
            ' return handling.
            Dim results() As Object = Me.Invoke("ConsultarNfseV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarNfseV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reuses the cached delegate after the first call. The delegate field is only read after
        ''' it has been set.
        ''' </summary>
        Public Overloads Sub ConsultarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            If (Me.ConsultarNfseV3OperationCompleted Is Nothing) Then
                Me.ConsultarNfseV3OperationCompleted = AddressOf Me.OnConsultarNfseV3OperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfseV3", New Object() {arg0, arg1}, Me.ConsultarNfseV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseV3OperationCompleted(ByVal arg As Object)
            ' Raising here runs every attached handler in turn. An exception thrown by a handler
            ' propagates out of this callback.
            If (Not (Me.ConsultarNfseV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseV3Completed(Me, New ConsultarNfseV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarSituacaoLoteRps(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Synchronous call. The single string result is taken from index 0 of the reply array.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRps", New Object() {arg0})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal arg0 As String)
            Me.ConsultarSituacaoLoteRpsAsync(arg0, Nothing)
        End Sub
        
        ''' <summary>
        ''' The user state passed here travels to the completed event unchanged and is not inspected
        ''' by this class.
        ''' </summary>
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal arg0 As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRps", New Object() {arg0}, Me.ConsultarSituacaoLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the reply of this call is discarded after it arrives.
            If (Not (Me.ConsultarSituacaoLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsCompleted(Me, New ConsultarSituacaoLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarSituacaoLoteRpsV3(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute("arg1")> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' The order of the array elements, arg0 then arg1, must stay aligned with the
            ' parameter attributes above.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarSituacaoLoteRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the V3 call asynchronously. Completion is reported only through
        ''' ConsultarSituacaoLoteRpsV3Completed.
        ''' </summary>
        Public Overloads Sub ConsultarSituacaoLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsV3OperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsV3OperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsV3OperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRpsV3", New Object() {arg0, arg1}, Me.ConsultarSituacaoLoteRpsV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsV3OperationCompleted(ByVal arg As Object)
            ' Same adaptation as the other handlers: the base args are copied into the
            ' operation-specific args type.
            If (Not (Me.ConsultarSituacaoLoteRpsV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsV3Completed(Me, New ConsultarSituacaoLoteRpsV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' One string is sent and one string is returned. Faults and transport errors throw
            ' here.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {arg0})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal arg0 As String)
            Me.RecepcionarLoteRpsAsync(arg0, Nothing)
        End Sub
        
        ''' <summary>
        ''' A cancelled call still completes through this path, with Cancelled set to true in the
        ''' event args.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal arg0 As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {arg0}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' The event fires for success, error and cancellation alike. Only the args tell them
            ' apart.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://homologacao.ginfes.com.br", ResponseNamespace:="http://homologacao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function RecepcionarLoteRpsV3(<System.Xml.Serialization.XmlElementAttribute("arg0")> ByVal arg0 As String, <System.Xml.Serialization.XmlElementAttribute("arg1")> ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Two strings are sent as arg0 and arg1, and the reply's return element is cast to
            ' String.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.RecepcionarLoteRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        ''' <summary>
        ''' The last operation in the class follows the same lazy delegate pattern as the others.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsV3OperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsV3OperationCompleted = AddressOf Me.OnRecepcionarLoteRpsV3OperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRpsV3", New Object() {arg0, arg1}, Me.RecepcionarLoteRpsV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsV3OperationCompleted(ByVal arg As Object)
            ' Last of the twelve handlers. Like the rest, it does nothing when
            ' RecepcionarLoteRpsV3Completed has no subscriber.
            If (Not (Me.RecepcionarLoteRpsV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsV3Completed(Me, New RecepcionarLoteRpsV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Exposes the base cancellation to callers. It cancels the pending asynchronous call
        ''' started with the same user state, whose event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a localhost endpoint on port 1024 or above. The
        ''' constructor and the Url setter use it to drive the default-credential logic.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null URL, or the String.Empty instance itself, is treated as not local without
            ' parsing, so New Uri is never given it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for relative or malformed strings, and that
            ' exception reaches the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
