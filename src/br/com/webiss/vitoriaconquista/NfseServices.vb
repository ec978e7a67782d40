' Calls a remote SOAP service with six operations, each taking two strings, cabec and msg, and
' returning one string, either as a blocking call or as a background call that reports through an
' event. A blocking call passes the operation name and an argument array to Invoke and returns the
' first element of the results. A background call passes the same pair to InvokeAsync with a
' per-operation callback that is built once and cached. On completion that callback wraps the raw
' results, error, cancel flag and user state in a matching event-args class, whose Result property
' rethrows failures. The endpoint address comes from application settings, and the shadowed Url
' and UseDefaultCredentials properties share a flag, so leaving a localhost endpoint drops default
' credentials unless the caller chose them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.webiss.vitoriaconquista

    ''' <summary>
    ''' Proxy for the service binding. Every operation is sent as a document/literal wrapped SOAP
    ''' message, so cabec and msg become child elements of a wrapper named after the operation, and
    ''' the reply's single child is read back as the string result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_INfseServices", [Namespace]:="http://tempuri.org/")>  _
    Public Class NfseServices
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Completion callback for background RecepcionarLoteRps calls. It stays Nothing until the
        ''' first such call and is reused after that, as are the five fields below for their own
        ''' operations.
        ''' </summary>
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback

        Private ConsultarSituacaoLoteRpsOperationCompleted As System.Threading.SendOrPostCallback

        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback

        Private ConsultarNfseOperationCompleted As System.Threading.SendOrPostCallback

        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback

        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' True once the caller has set UseDefaultCredentials, or when the constructor found a
        ''' non-local address. While it is False, the Url setter may turn default credentials off
        ''' again when the address moves away from localhost.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        ''' <summary>
        ''' Takes the address from application settings through the shadowed Url setter. Because the
        ''' base address is not yet a localhost one, that first assignment only stores the value.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_br_com_webiss_vitoriaconquista_NfseServices
            ' A localhost endpoint on a port of 1024 or above gets the current user's default
            ' credentials, with the flag left False to mark them as implied rather than chosen.
            ' Any other endpoint sets the flag to True, so later address changes leave the
            ' credential setting alone.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Shadows the base address so that a change can also adjust credentials. Example: after
        ''' construction against localhost on port 8080, with no explicit credential choice, setting
        ''' a remote host turns default credentials off; setting localhost on port 9000 instead
        ''' leaves them on.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the old address is local, the credentials are only
                ' implied, and the new address is not local. The new value is parsed only when the
                ' first two tests pass; a non-empty value that is not an absolute URI then throws
                ' UriFormatException before the base address changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly rather than the shadowed one. The flag
                    ' therefore stays False, and the setting still counts as implied.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Any assignment, even of the current value, marks the choice as explicit. After that, the
        ''' Url setter never changes it.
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
        ''' Raised once per background RecepcionarLoteRps call when it finishes, fails or is
        ''' cancelled, and only if a handler is attached. The handler reads the reply from e.Result.
        ''' The five events below do the same for their operations.
        ''' </summary>
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler

        Public Event ConsultarSituacaoLoteRpsCompleted As ConsultarSituacaoLoteRpsCompletedEventHandler

        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler

        Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler

        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler

        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler

        ''' <summary>
        ''' Sends the RecepcionarLoteRps request and blocks until the reply arrives. Invoke returns
        ''' the reply's values as an array with the string return value at index 0, which is cast
        ''' back here. A Nothing argument is sent as a nil element, and SOAP faults or transport
        ''' errors surface as exceptions from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/RecepcionarLoteRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' Shorthand for the three-argument overload with a user state of Nothing.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.RecepcionarLoteRpsAsync(cabec, msg, Nothing)
        End Sub

        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            ' The callback delegate is created on first use only, and later calls reuse the same
            ' instance.
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            ' Returns at once. The request runs in the background, and
            ' OnRecepcionarLoteRpsOperationCompleted receives the outcome. userState comes back
            ' unchanged in the event args, and CancelAsync uses it to pick the call to cancel.
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {cabec, msg}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion callback passed to InvokeAsync; arg is the InvokeCompletedEventArgs built by
        ''' the base class. RecepcionarLoteRpsCompletedEvent is the hidden delegate field behind the
        ''' event, so with no handler attached the outcome, including any error, is dropped without
        ''' being read.
        ''' </summary>
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the raw results array, error, cancel flag and user state into the typed
                ' args. The reply string is extracted, and any error thrown, only when a handler
                ' reads Result.
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same request and reply shape as RecepcionarLoteRps, under the ConsultarSituacaoLoteRps
        ''' SOAP action. The result is Nothing when the reply element is nil.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/ConsultarSituacaoLoteRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRps", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.ConsultarSituacaoLoteRpsAsync(cabec, msg, Nothing)
        End Sub

        ''' <summary>
        ''' Background form of ConsultarSituacaoLoteRps. Completion goes through this operation's
        ''' own cached callback, so its outcome never reaches another operation's event.
        ''' </summary>
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRps", New Object() {cabec, msg}, Me.ConsultarSituacaoLoteRpsOperationCompleted, userState)
        End Sub

        Private Sub OnConsultarSituacaoLoteRpsOperationCompleted(ByVal arg As Object)
            ' Skips building the typed args when no handler is attached to
            ' ConsultarSituacaoLoteRpsCompleted.
            If (Not (Me.ConsultarSituacaoLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsCompleted(Me, New ConsultarSituacaoLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' ConsultarNfsePorRps takes the same cabec and msg pair. The proxy checks neither string,
        ''' so their content is left entirely to the service.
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
        ''' Same lazy callback setup as the other operations, keyed to the ConsultarNfsePorRps
        ''' completion handler.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {cabec, msg}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub

        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' ConsultarNfse follows the same path. When the service answers with a SOAP fault, Invoke
        ''' throws instead of returning.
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
        ''' Background ConsultarNfse call. Its outcome arrives only through ConsultarNfseCompleted.
        ''' </summary>
        Public Overloads Sub ConsultarNfseAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarNfseOperationCompleted Is Nothing) Then
                Me.ConsultarNfseOperationCompleted = AddressOf Me.OnConsultarNfseOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfse", New Object() {cabec, msg}, Me.ConsultarNfseOperationCompleted, userState)
        End Sub

        Private Sub OnConsultarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseCompleted(Me, New ConsultarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' ConsultarLoteRps uses the same two-string request and single-string reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/ConsultarLoteRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub ConsultarLoteRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.ConsultarLoteRpsAsync(cabec, msg, Nothing)
        End Sub

        Public Overloads Sub ConsultarLoteRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRps", New Object() {cabec, msg}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub

        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' CancelarNfse sends its request exactly like the other operations; on this side it is a
        ''' plain string round trip.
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
        ''' Background CancelarNfse call. The same userState rules apply as for the other
        ''' asynchronous operations.
        ''' </summary>
        Public Overloads Sub CancelarNfseAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            Me.InvokeAsync("CancelarNfse", New Object() {cabec, msg}, Me.CancelarNfseOperationCompleted, userState)
        End Sub

        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Cancels the pending background call that was started with this userState, whatever its
        ''' operation. That call's event still fires with Cancelled set to True, and reading Result
        ''' then throws InvalidOperationException.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other value must be an absolute URI, or the System.Uri constructor throws
            ' UriFormatException to the caller.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

    ''' <summary>
    ''' Typed completion data for a background RecepcionarLoteRps call. The other five args classes
    ''' below are built the same way for their operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RecepcionarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw values returned by the call; element 0 holds the reply string.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly, here the proxy's completion handler, can create
        ''' it. The base constructor keeps the error, cancel flag and user state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' RaiseExceptionIfNecessary throws TargetInvocationException wrapping Error when the call
        ''' failed, and InvalidOperationException when it was cancelled. Check Error and Cancelled
        ''' first to handle those cases without an exception. Only on success is element 0 cast to
        ''' String.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for ConsultarSituacaoLoteRps. Result follows the same throw-then-cast rule.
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
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for ConsultarNfsePorRps. Reading Result after a failed or cancelled call
    ''' throws instead of returning.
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
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for ConsultarNfse, with the reply string at element 0 of the stored results.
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
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for ConsultarLoteRps, raised through ConsultarLoteRpsCompleted.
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
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for CancelarNfse. As in the other args classes, Result checks for errors
    ''' before casting the reply.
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
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
