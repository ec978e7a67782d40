' Calls a remote SOAP service in RPC style through seven operations, each sending one XML message
' string and getting one string back. Every operation has a blocking form, which calls Invoke and
' returns element 0 of the result array. It also has two Async forms, which call InvokeAsync with
' a completion callback created on first use. When an async call finishes, that callback wraps the
' base InvokeCompletedEventArgs in the operation's own EventArgs class and raises the matching
' Completed event, whose Result property rethrows any error or cancellation. Url and
' UseDefaultCredentials are shadowed so that a proxy first pointed at localhost drops default
' credentials when moved to a remote host, unless the caller set them explicitly.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.gov.ms.pmcg.issdigital
    
    ''' <summary>
    ''' The binding attribute names the SOAP binding and namespace the client uses. Inheriting
    ''' SoapHttpClientProtocol supplies Invoke, InvokeAsync, CancelAsync and the credential and Url
    ''' plumbing that the members below shadow or call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LoteRpsSoapBinding", [Namespace]:="http://issdigital.pmcg.ms.gov.br/WsNFe2/LoteRps.jws")>  _
    Public Class LoteRpsService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each callback field below belongs to one operation. It stays Nothing until that
        ''' operation's first Async call, which fills it. Later calls reuse it, so each operation
        ''' allocates one delegate per proxy instance.
        ''' </summary>
        Private consultarSequencialRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private enviarSincronoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private enviarOperationCompleted As System.Threading.SendOrPostCallback
        
        Private consultarLoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private consultarNotaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private cancelarOperationCompleted As System.Threading.SendOrPostCallback
        
        Private consultarNFSeRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen credentials, or when the endpoint was not on localhost
        ''' at construction. The Url setter reads this flag to decide whether it may clear default
        ''' credentials on its own.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings and is assigned through the shadowed Url
        ''' setter. Default credentials are switched on only for a localhost endpoint on port 1024
        ''' or above.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' While the constructor runs, the setter's first check is made against the base Url
            ' before any assignment.
            Me.Url = My.MySettings.Default.InteropNFSe_br_gov_ms_pmcg_issdigital_LoteRpsService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the line above, because the shadowed UseDefaultCredentials
                ' setter marks the choice as explicit. Resetting the flag here records that the
                ' credentials were chosen automatically, so a later move to a remote Url can undo
                ' them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set to true, so later Url changes never
                ' alter credentials automatically.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Reading returns the base value unchanged. Writing can also switch off default
        ''' credentials, as described in the setter.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the old Url is local, the credentials were not set
                ' explicitly, and the new Url is not local. For example, a proxy built for
                ' localhost on port 8080 gets UseDefaultCredentials True with the flag False, and
                ' assigning a remote host then turns credentials off. MyBase.Url still holds the
                ' old address here, because it is overwritten only on the line after the If block.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter forwards to the base class and marks the choice as explicit. From then on,
        ''' Url changes leave credentials as the caller set them.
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
        ''' Each event is raised only from its operation's completion callback, after an Async call.
        ''' A blocking call never raises it.
        ''' </summary>
        Public Event consultarSequencialRpsCompleted As consultarSequencialRpsCompletedEventHandler
        
        Public Event enviarSincronoCompleted As enviarSincronoCompletedEventHandler
        
        Public Event enviarCompleted As enviarCompletedEventHandler
        
        Public Event consultarLoteCompleted As consultarLoteCompletedEventHandler
        
        Public Event consultarNotaCompleted As consultarNotaCompletedEventHandler
        
        Public Event cancelarCompleted As cancelarCompletedEventHandler
        
        Public Event consultarNFSeRpsCompleted As consultarNFSeRpsCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action is empty, and the request and response use different namespaces. The
        ''' return value is read from the response element named consultarSequencialRpsReturn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://issdigital.pmcg.ms.gov.br/WsNFe2/LoteRps.jws")>  _
        Public Function consultarSequencialRps(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("consultarSequencialRpsReturn")> String
            ' Invoke blocks until the response arrives and throws on SOAP faults or transport
            ' errors. The single return value comes back as element 0 of the array.
            Dim results() As Object = Me.Invoke("consultarSequencialRps", New Object() {mensagemXml})
            ' CType to String turns a null return into Nothing instead of failing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. A call started this way cannot be told apart from others in
        ''' the event or picked out by CancelAsync.
        ''' </summary>
        Public Overloads Sub consultarSequencialRpsAsync(ByVal mensagemXml As String)
            Me.consultarSequencialRpsAsync(mensagemXml, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels unchanged to the Completed event and is the token that CancelAsync
        ''' matches.
        ''' </summary>
        Public Overloads Sub consultarSequencialRpsAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.consultarSequencialRpsOperationCompleted Is Nothing) Then
                Me.consultarSequencialRpsOperationCompleted = AddressOf Me.OnconsultarSequencialRpsOperationCompleted
            End If
            ' Returns at once. The callback field set just above receives the outcome later.
            Me.InvokeAsync("consultarSequencialRps", New Object() {mensagemXml}, Me.consultarSequencialRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes. If no handler is attached to the event's backing field,
        ''' the outcome, including any error, is dropped silently.
        ''' </summary>
        Private Sub OnconsultarSequencialRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.consultarSequencialRpsCompletedEvent) Is Nothing) Then
                ' The base class always passes an InvokeCompletedEventArgs, so this cast relies on
                ' that contract. Results, Error, Cancelled and UserState are copied into the typed
                ' EventArgs unchanged.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent consultarSequencialRpsCompleted(Me, New consultarSequencialRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same message-in, string-out RPC shape as the operation above, with the return read from
        ''' enviarSincronoReturn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://issdigital.pmcg.ms.gov.br/WsNFe2/LoteRps.jws")>  _
        Public Function enviarSincrono(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("enviarSincronoReturn")> String
            ' The single string result is element 0, as in every operation in this class.
            Dim results() As Object = Me.Invoke("enviarSincrono", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub enviarSincronoAsync(ByVal mensagemXml As String)
            Me.enviarSincronoAsync(mensagemXml, Nothing)
        End Sub
        
        ''' <summary>
        ''' Builds the callback on first use and passes userState through for cancellation and for
        ''' matching in the event.
        ''' </summary>
        Public Overloads Sub enviarSincronoAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.enviarSincronoOperationCompleted Is Nothing) Then
                Me.enviarSincronoOperationCompleted = AddressOf Me.OnenviarSincronoOperationCompleted
            End If
            Me.InvokeAsync("enviarSincrono", New Object() {mensagemXml}, Me.enviarSincronoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises enviarSincronoCompleted only when a handler is attached. Otherwise the result is
        ''' discarded.
        ''' </summary>
        Private Sub OnenviarSincronoOperationCompleted(ByVal arg As Object)
            If (Not (Me.enviarSincronoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent enviarSincronoCompleted(Me, New enviarSincronoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return is read from the element enviarReturn. Otherwise the call mirrors the other
        ''' operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://issdigital.pmcg.ms.gov.br/WsNFe2/LoteRps.jws")>  _
        Public Function enviar(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("enviarReturn")> String
            Dim results() As Object = Me.Invoke("enviar", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub enviarAsync(ByVal mensagemXml As String)
            Me.enviarAsync(mensagemXml, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each operation keeps its own callback field, so async calls to different operations
        ''' never share a delegate.
        ''' </summary>
        Public Overloads Sub enviarAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.enviarOperationCompleted Is Nothing) Then
                Me.enviarOperationCompleted = AddressOf Me.OnenviarOperationCompleted
            End If
            Me.InvokeAsync("enviar", New Object() {mensagemXml}, Me.enviarOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Copies the base completion data into enviarCompletedEventArgs before raising the event.
        ''' </summary>
        Private Sub OnenviarOperationCompleted(ByVal arg As Object)
            If (Not (Me.enviarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent enviarCompleted(Me, New enviarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return is read from consultarLoteReturn. The XML message is sent as the only
        ''' argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://issdigital.pmcg.ms.gov.br/WsNFe2/LoteRps.jws")>  _
        Public Function consultarLote(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("consultarLoteReturn")> String
            Dim results() As Object = Me.Invoke("consultarLote", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub consultarLoteAsync(ByVal mensagemXml As String)
            Me.consultarLoteAsync(mensagemXml, Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate is created lazily here, the same way as for the other operations.
        ''' </summary>
        Public Overloads Sub consultarLoteAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.consultarLoteOperationCompleted Is Nothing) Then
                Me.consultarLoteOperationCompleted = AddressOf Me.OnconsultarLoteOperationCompleted
            End If
            Me.InvokeAsync("consultarLote", New Object() {mensagemXml}, Me.consultarLoteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' With no subscriber, a completed consultarLote call produces no visible effect.
        ''' </summary>
        Private Sub OnconsultarLoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.consultarLoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent consultarLoteCompleted(Me, New consultarLoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return is read from consultarNotaReturn. A null response becomes Nothing through
        ''' CType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://issdigital.pmcg.ms.gov.br/WsNFe2/LoteRps.jws")>  _
        Public Function consultarNota(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("consultarNotaReturn")> String
            Dim results() As Object = Me.Invoke("consultarNota", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub consultarNotaAsync(ByVal mensagemXml As String)
            Me.consultarNotaAsync(mensagemXml, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is forwarded so CancelAsync and handlers can identify this particular call.
        ''' </summary>
        Public Overloads Sub consultarNotaAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.consultarNotaOperationCompleted Is Nothing) Then
                Me.consultarNotaOperationCompleted = AddressOf Me.OnconsultarNotaOperationCompleted
            End If
            Me.InvokeAsync("consultarNota", New Object() {mensagemXml}, Me.consultarNotaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the base results for consultarNotaCompleted. Reading Result inside the handler
        ''' rethrows any error.
        ''' </summary>
        Private Sub OnconsultarNotaOperationCompleted(ByVal arg As Object)
            If (Not (Me.consultarNotaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent consultarNotaCompleted(Me, New consultarNotaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return is read from cancelarReturn. This is a remote operation and is unrelated to
        ''' CancelAsync below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://issdigital.pmcg.ms.gov.br/WsNFe2/LoteRps.jws")>  _
        Public Function cancelar(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("cancelarReturn")> String
            Dim results() As Object = Me.Invoke("cancelar", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub cancelarAsync(ByVal mensagemXml As String)
            Me.cancelarAsync(mensagemXml, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the remote cancelar operation asynchronously. It does not cancel any pending
        ''' call.
        ''' </summary>
        Public Overloads Sub cancelarAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.cancelarOperationCompleted Is Nothing) Then
                Me.cancelarOperationCompleted = AddressOf Me.OncancelarOperationCompleted
            End If
            Me.InvokeAsync("cancelar", New Object() {mensagemXml}, Me.cancelarOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raised only when a handler is attached, like every completion callback here.
        ''' </summary>
        Private Sub OncancelarOperationCompleted(ByVal arg As Object)
            If (Not (Me.cancelarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent cancelarCompleted(Me, New cancelarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return is read from consultarNFSeRpsReturn, as element 0 of the Invoke results.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://issdigital.pmcg.ms.gov.br/WsNFe2/LoteRps.jws")>  _
        Public Function consultarNFSeRps(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("consultarNFSeRpsReturn")> String
            Dim results() As Object = Me.Invoke("consultarNFSeRps", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub consultarNFSeRpsAsync(ByVal mensagemXml As String)
            Me.consultarNFSeRpsAsync(mensagemXml, Nothing)
        End Sub
        
        ''' <summary>
        ''' This is the last operation, and it uses the same lazy callback pattern.
        ''' </summary>
        Public Overloads Sub consultarNFSeRpsAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.consultarNFSeRpsOperationCompleted Is Nothing) Then
                Me.consultarNFSeRpsOperationCompleted = AddressOf Me.OnconsultarNFSeRpsOperationCompleted
            End If
            Me.InvokeAsync("consultarNFSeRps", New Object() {mensagemXml}, Me.consultarNFSeRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Copies the base completion data into consultarNFSeRpsCompletedEventArgs and raises the
        ''' event.
        ''' </summary>
        Private Sub OnconsultarNFSeRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.consultarNFSeRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent consultarNFSeRpsCompleted(Me, New consultarNFSeRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels a pending async call started with the same
        ''' userState. That call's Completed event then reports Cancelled, and reading Result
        ''' throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before the Uri constructor sees it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw. Because the
            ' constructor calls this check through the Url setter, a bad configured URL fails
            ' construction.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Carries one asynchronous outcome to handlers. Result first checks Error and Cancelled, then
    ''' returns the string reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class consultarSequencialRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The result array from the base call, where element 0 holds the returned string.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend access means only code in this assembly, here the proxy's completion callback,
        ''' creates these objects.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException when the call was
                ' cancelled, or TargetInvocationException wrapping Error when the call failed.
                ' Only a successful call reaches the array read below it.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as the class above, for enviarSincrono results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class enviarSincronoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws on error or cancellation before it returns element 0 as a String.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the outcome of an enviar async call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class enviarCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this in a handler for a failed call throws instead of returning Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the outcome of a consultarLote async call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class consultarLoteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Checks Error and Cancelled first, then returns the reply string.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the outcome of a consultarNota async call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class consultarNotaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Rethrows a failure or cancellation, otherwise returns element 0.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the outcome of the remote cancelar operation, not of CancelAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cancelarCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reports Cancelled only when CancelAsync stopped this call locally.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the outcome of a consultarNFSeRps async call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class consultarNFSeRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' As in the other result classes, the exception check runs before the array is read.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
