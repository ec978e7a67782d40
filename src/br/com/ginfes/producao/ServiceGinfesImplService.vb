' Exposes a remote SOAP service as a client proxy with twelve operations, each taking one or two
' strings and returning one string. Each operation has three entry points: a blocking call through
' Invoke, an asynchronous start through InvokeAsync with an optional user-state token, and a
' private completion handler that turns the base class's InvokeCompletedEventArgs into a
' per-operation event. The constructor reads the endpoint address from application settings. The
' shadowed Url and UseDefaultCredentials properties share one flag. That flag decides whether
' default credentials are switched off when the address moves from a local development host to any
' other host. Pending asynchronous calls are cancelled by user state through CancelAsync.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.ginfes.producao
    
    ''' <summary>
    ''' The binding attribute ties the proxy to a named SOAP binding and namespace. Inheriting
    ''' SoapHttpClientProtocol supplies Invoke, InvokeAsync, the HTTP transport, serialization of
    ''' the string arguments and result, and SOAP fault handling. This class therefore only maps
    ''' operation names to argument arrays and forwards completions to typed events.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceGinfesImplBinding", [Namespace]:="http://producao.ginfes.com.br")>  _
    Public Class ServiceGinfesImplService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one completion delegate per operation, twelve in all, and each stays Nothing
        ''' until that operation's first asynchronous call creates it. After that the same delegate
        ''' instance is reused for every later call of that operation, so each proxy allocates a
        ''' handler once rather than once per request.
        ''' </summary>
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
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
        ''' Records whether the caller has chosen the credential setting. False means the current
        ''' UseDefaultCredentials value was set automatically because the configured address is a
        ''' local host, so the Url setter may undo it. True means the value belongs to the caller,
        ''' or the address was remote at construction, and the Url setter must leave it alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor must run before Url is assigned, because the shadowed Url
            ' setter reads MyBase.Url and the credential state kept by the base class.
            MyBase.New
            ' Assigning through Me.Url rather than MyBase.Url sends the configured address through
            ' the shadowed setter, so the local-to-remote credential check runs here too.
            Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_br_com_ginfes_producao_ServiceGinfesImplService
            ' For a local development host, for example localhost on port 8080 (see
            ' IsLocalFileSystemWebService), the proxy sends the process's default credentials
            ' automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Going through the shadowed property sets the flag to True as a side effect,
                ' which is why the next line puts it back to False. Swapping these two lines would
                ' mark the automatic choice as explicit, and the Url setter would then never clear
                ' it.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local address at construction counts as an explicit choice, so later
                ' changes of address never alter UseDefaultCredentials on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base property so that changing the address can withdraw credentials that
        ''' were turned on only because the old address was a local host.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old address is local, the credential setting
                ' is still automatic, and the new address is not local. Example: after
                ' construction with localhost on port 8080, setting a remote host turns default
                ' credentials off. Setting localhost on port 9000 instead leaves them on, and so
                ' does any change after the caller has assigned UseDefaultCredentials.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False; going
                    ' through the shadowed setter would record this automatic change as the
                    ' caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check compares it
                ' with the old address that is still in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment by the caller, True or False, is
        ''' remembered as explicit and is never overridden by the Url setter afterwards.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Only the constructor ever resets this flag to False, so an explicit choice made
                ' after construction lasts for the life of the proxy.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        '''<remarks/>
        Public Event CancelarNfseV3Completed As CancelarNfseV3CompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarLoteRpsV3Completed As ConsultarLoteRpsV3CompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarNfsePorRpsV3Completed As ConsultarNfsePorRpsV3CompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarNfseV3Completed As ConsultarNfseV3CompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarSituacaoLoteRpsCompleted As ConsultarSituacaoLoteRpsCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarSituacaoLoteRpsV3Completed As ConsultarSituacaoLoteRpsV3CompletedEventHandler
        
        '''<remarks/>
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        '''<remarks/>
        Public Event RecepcionarLoteRpsV3Completed As RecepcionarLoteRpsV3CompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function CancelarNfse(ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Blocks until the response arrives. Invoke finds this method's SOAP metadata by the
            ' name given here, serializes arg0 as the single request part, and returns the
            ' response parts as an object array. Only the first part, the element named "return",
            ' is used. A SOAP fault or a transport error surfaces as an exception from Invoke
            ' instead of a returned string.
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {arg0})
            ' Option Strict On requires this explicit conversion from Object; a missing or nil
            ' return element comes back as Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CancelarNfseAsync(ByVal arg0 As String)
            ' This overload passes Nothing as the user state, so the completed event's UserState
            ' is Nothing for this call and cannot tell it apart from other calls started the same
            ' way.
            Me.CancelarNfseAsync(arg0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelarNfseAsync(ByVal arg0 As String, ByVal userState As Object)
            ' Creates the completion delegate lazily on first use and keeps it in the field for
            ' every later call of this operation.
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            ' Returns at once while the base class sends the request in the background. When the
            ' request finishes, the base class calls the stored delegate with an
            ' InvokeCompletedEventArgs, posted through the synchronization context that was
            ' current when this call started. Handlers started from a UI thread therefore run on
            ' that thread.
            Me.InvokeAsync("CancelarNfse", New Object() {arg0}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each asynchronous call that finishes, whether the call succeeded, failed
        ''' or was cancelled. A failure or cancellation arrives in Error and Cancelled instead of
        ''' being thrown.
        ''' </summary>
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            ' CancelarNfseCompletedEvent is the hidden delegate field that Visual Basic creates
            ' for the event. When no handler is attached, the result is dropped without building
            ' event arguments.
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                ' The base class passes its InvokeCompletedEventArgs through the
                ' SendOrPostCallback parameter typed as Object, hence the cast.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState go into the per-operation argument type.
                ' A handler can then tell success from fault and cancellation, and match the event
                ' to the call that started it through UserState.
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function CancelarNfseV3(ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' The two-argument form sends arg0 and arg1 as two request parts in this order, so
            ' swapping them changes which value the server receives first. The single string
            ' result is read from results(0), as in the one-argument form.
            Dim results() As Object = Me.Invoke("CancelarNfseV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CancelarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String)
            ' Delegates to the three-argument overload with no user state, so completions of this
            ' call report UserState as Nothing.
            Me.CancelarNfseV3Async(arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' Uses its own delegate field, separate from the one-argument operation's, so each
            ' form raises only its own completion event.
            If (Me.CancelarNfseV3OperationCompleted Is Nothing) Then
                Me.CancelarNfseV3OperationCompleted = AddressOf Me.OnCancelarNfseV3OperationCompleted
            End If
            ' Both arguments go into the request array in the same order as in the blocking call;
            ' the base class serializes them on the background request.
            Me.InvokeAsync("CancelarNfseV3", New Object() {arg0, arg1}, Me.CancelarNfseV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseV3OperationCompleted(ByVal arg As Object)
            ' Skips building event arguments when nothing is subscribed to the two-argument
            ' cancellation event.
            If (Not (Me.CancelarNfseV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when the call started, carrying the error or
                ' cancellation flag instead of throwing.
                RaiseEvent CancelarNfseV3Completed(Me, New CancelarNfseV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com" &
            ".br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarLoteRps(ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Same blocking pattern with a single string part. An empty array or a non-string
            ' first element would surface here as an exception, not as a returned value.
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {arg0})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal arg0 As String)
            ' Convenience overload with no user state for callers that do not need to correlate or
            ' cancel a specific call.
            Me.ConsultarLoteRpsAsync(arg0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal arg0 As String, ByVal userState As Object)
            ' Lazy one-time creation of this operation's completion delegate, kept for reuse.
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            ' Starts the request in the background; the result reaches subscribers only through
            ' ConsultarLoteRpsCompleted.
            Me.InvokeAsync("ConsultarLoteRps", New Object() {arg0}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the finished call's result and any error are discarded silently.
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base completion data into this operation's own argument type and
                ' raises its event.
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com" &
            ".br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarLoteRpsV3(ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Two-part request in arg0, arg1 order, returning the first response part as a string.
            Dim results() As Object = Me.Invoke("ConsultarLoteRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarLoteRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' Separate delegate field from the one-argument variant, so completions of the two
            ' operations never cross.
            If (Me.ConsultarLoteRpsV3OperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsV3OperationCompleted = AddressOf Me.OnConsultarLoteRpsV3OperationCompleted
            End If
            ' Passing userState lets a later CancelAsync with the same object target this call.
            Me.InvokeAsync("ConsultarLoteRpsV3", New Object() {arg0, arg1}, Me.ConsultarLoteRpsV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsV3OperationCompleted(ByVal arg As Object)
            ' Event arguments are built only when a handler is attached.
            If (Not (Me.ConsultarLoteRpsV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsV3Completed(Me, New ConsultarLoteRpsV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com" &
            ".br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarNfse(ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Single-part blocking query; faults become exceptions from Invoke.
            Dim results() As Object = Me.Invoke("ConsultarNfse", New Object() {arg0})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseAsync(ByVal arg0 As String)
            Me.ConsultarNfseAsync(arg0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseAsync(ByVal arg0 As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call and reused afterwards.
            If (Me.ConsultarNfseOperationCompleted Is Nothing) Then
                Me.ConsultarNfseOperationCompleted = AddressOf Me.OnConsultarNfseOperationCompleted
            End If
            ' Result, error or cancellation is reported later through ConsultarNfseCompleted.
            Me.InvokeAsync("ConsultarNfse", New Object() {arg0}, Me.ConsultarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the completion is ignored.
            If (Not (Me.ConsultarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseCompleted(Me, New ConsultarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com" &
            ".br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarNfsePorRps(ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Single-part blocking call; only the first response part is read.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {arg0})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal arg0 As String)
            Me.ConsultarNfsePorRpsAsync(arg0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal arg0 As String, ByVal userState As Object)
            ' Lazy one-time delegate creation for this operation.
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            ' The background request completes through OnConsultarNfsePorRpsOperationCompleted on
            ' the captured context.
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {arg0}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when no handler is attached.
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com" &
            ".br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarNfsePorRpsV3(ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Sends arg0 then arg1 as two parts and reads back one string.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarNfsePorRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorRpsV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' Distinct delegate field from the one-argument form, so each form raises only its own
            ' event.
            If (Me.ConsultarNfsePorRpsV3OperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsV3OperationCompleted = AddressOf Me.OnConsultarNfsePorRpsV3OperationCompleted
            End If
            ' Argument order matches the blocking call.
            Me.InvokeAsync("ConsultarNfsePorRpsV3", New Object() {arg0, arg1}, Me.ConsultarNfsePorRpsV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsV3OperationCompleted(ByVal arg As Object)
            ' The completion is dropped unless a handler is attached.
            If (Not (Me.ConsultarNfsePorRpsV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsV3Completed(Me, New ConsultarNfsePorRpsV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com" &
            ".br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarNfseV3(ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Two-part blocking query returning the first response part.
            Dim results() As Object = Me.Invoke("ConsultarNfseV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarNfseV3Async(arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' Lazy creation and reuse of this operation's completion delegate.
            If (Me.ConsultarNfseV3OperationCompleted Is Nothing) Then
                Me.ConsultarNfseV3OperationCompleted = AddressOf Me.OnConsultarNfseV3OperationCompleted
            End If
            ' Starts the request in the background, tagged with the caller's user state.
            Me.InvokeAsync("ConsultarNfseV3", New Object() {arg0, arg1}, Me.ConsultarNfseV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseV3OperationCompleted(ByVal arg As Object)
            ' Skips event construction when no handler is attached.
            If (Not (Me.ConsultarNfseV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseV3Completed(Me, New ConsultarNfseV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com" &
            ".br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarSituacaoLoteRps(ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Single-part blocking status query; a null first element converts to Nothing.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRps", New Object() {arg0})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal arg0 As String)
            Me.ConsultarSituacaoLoteRpsAsync(arg0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal arg0 As String, ByVal userState As Object)
            ' The delegate is created once and reused for later calls.
            If (Me.ConsultarSituacaoLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsOperationCompleted
            End If
            ' Completion arrives through ConsultarSituacaoLoteRpsCompleted rather than a return
            ' value.
            Me.InvokeAsync("ConsultarSituacaoLoteRps", New Object() {arg0}, Me.ConsultarSituacaoLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the finished call leaves no trace.
            If (Not (Me.ConsultarSituacaoLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsCompleted(Me, New ConsultarSituacaoLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com" &
            ".br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function ConsultarSituacaoLoteRpsV3(ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Two-part blocking status query, arguments in arg0, arg1 order.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarSituacaoLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.ConsultarSituacaoLoteRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarSituacaoLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' Separate delegate field from the one-argument status query.
            If (Me.ConsultarSituacaoLoteRpsV3OperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsV3OperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsV3OperationCompleted
            End If
            ' userState is the token a handler sees in UserState and CancelAsync matches on.
            Me.InvokeAsync("ConsultarSituacaoLoteRpsV3", New Object() {arg0, arg1}, Me.ConsultarSituacaoLoteRpsV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsV3OperationCompleted(ByVal arg As Object)
            ' Event arguments are built only for attached handlers.
            If (Not (Me.ConsultarSituacaoLoteRpsV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsV3Completed(Me, New ConsultarSituacaoLoteRpsV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com" &
            ".br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function RecepcionarLoteRps(ByVal arg0 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Single-part blocking submission; a SOAP fault is thrown from Invoke instead of being
            ' returned as a string.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {arg0})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal arg0 As String)
            Me.RecepcionarLoteRpsAsync(arg0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal arg0 As String, ByVal userState As Object)
            ' Lazy one-time creation of the submission's completion delegate.
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            ' The submission runs in the background; its outcome arrives only through
            ' RecepcionarLoteRpsCompleted.
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {arg0}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the submission's response and any error are discarded.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://producao.ginfes.com.br", ResponseNamespace:="http://producao.ginfes.com" &
            ".br", Use:=System.Web.Services.Description.SoapBindingUse.Literal)>  _
        Public Function RecepcionarLoteRpsV3(ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.XmlElementAttribute("return")> String
            ' Two-part blocking submission returning the first response part.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRpsV3", New Object() {arg0, arg1})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String)
            Me.RecepcionarLoteRpsV3Async(arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsV3Async(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' Distinct delegate field from the one-argument submission.
            If (Me.RecepcionarLoteRpsV3OperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsV3OperationCompleted = AddressOf Me.OnRecepcionarLoteRpsV3OperationCompleted
            End If
            ' Arguments keep the same order as in the blocking call.
            Me.InvokeAsync("RecepcionarLoteRpsV3", New Object() {arg0, arg1}, Me.RecepcionarLoteRpsV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsV3OperationCompleted(ByVal arg As Object)
            ' Nothing is raised unless a handler is attached.
            If (Not (Me.RecepcionarLoteRpsV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The last of the twelve per-operation events, built the same way as the others.
                RaiseEvent RecepcionarLoteRpsV3Completed(Me, New RecepcionarLoteRpsV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which cancels the pending asynchronous call started with
            ' the same userState object. That call's completion handler then receives Cancelled
            ' set instead of a result.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True when an address names host localhost, in any letter case, on port 1024 or
        ''' above. Examples: localhost on port 8080 gives True, and LOCALHOST on port 1024 gives
        ''' True. Localhost on the default http port 80 gives False, and any other host gives False
        ''' whatever its port.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null or empty address is reported as not local before it reaches the Uri
            ' constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The constructor accepts only absolute addresses; a relative or malformed string
            ' throws UriFormatException here and propagates to the constructor or Url setter that
            ' asked.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri reports the scheme's default port when none is written, such as 80 for http or
            ' 443 for https, so an address without an explicit port never counts as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
