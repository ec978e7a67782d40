' Calls a remote SOAP service that exposes six operations, and defines the message types and the
' async result wrappers for those calls. Every operation takes the same input of two strings and
' returns an output holding one XML string, so callers build and parse the real payload
' themselves. Each operation has a blocking form that calls Invoke and casts the first result. It
' also has an async form that calls InvokeAsync with a lazily created callback, which raises the
' matching Completed event; reading that event's Result rethrows any failure. The endpoint URL
' comes from application settings, and default credentials are switched on automatically only for
' a localhost endpoint on port 1024 or above.
Option Strict On
Option Explicit On


Namespace sefaz.laurofreitas
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NfseSoapPortBinding", [Namespace]:="http://impl.endpoint.nfse.ws.webservicenfse.edza.com.br/")>  _
    Public Class Nfse
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one completion callback per operation. Each is created on that operation's
        ''' first async call and then reused, and each points at the private handler that turns the
        ''' base class's completion argument into the typed Completed event.
        ''' </summary>
        Private ConsultarSituacaoLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Tells the Url setter whether it may change the credential choice. It is False only when
        ''' the constructor turned default credentials on for a local endpoint. It becomes True once
        ''' the constructor picks a non-local endpoint or any caller assigns UseDefaultCredentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The order matters here: the URL is set first, and the credential decision is then made
        ''' from that configured URL, not from whatever the base class held before.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url property runs its setter, which compares against
            ' the base URL current at construction time before storing the configured one.
            Me.Url = My.MySettings.Default.InteropNFSe_sefaz_laurofreitas_Nfse
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that a change of endpoint can undo the automatic credential
        ''' choice. Default credentials are turned off only when moving from a local endpoint to a
        ''' non-local one, and only if the caller never set them explicitly; every other move leaves
        ''' them as they are.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Going
                    ' through Me.UseDefaultCredentials would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored only after the check, because the check needs the previous
                ' value still held in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value, marks the credential choice as explicit,
        ''' which stops the Url setter from changing it later.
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
        ''' Each Completed event is raised only by its operation's private completion handler, after
        ''' the matching Async call finishes, fails or is cancelled.
        ''' </summary>
        Public Event ConsultarSituacaoLoteRpsCompleted As ConsultarSituacaoLoteRpsCompletedEventHandler
        
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        ''' <summary>
        ''' This is a blocking call. The empty SoapAction and the wrapped parameter style put the
        ''' request inside an element named after the operation in the request namespace, with the
        ''' input as an unqualified child. The other five operations share this shape and the same
        ''' input and output types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", ResponseNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal ConsultarSituacaoLoteRpsRequest As input) As <System.Xml.Serialization.XmlElementAttribute("ConsultarSituacaoLoteRpsResponse", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> output
            ' Invoke serializes the argument array and returns the deserialized response parts,
            ' where index 0 is the single output. SOAP faults and transport errors come out as
            ' exceptions from Invoke.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRps", New Object() {ConsultarSituacaoLoteRpsRequest})
            Return CType(results(0),output)
        End Function
        
        ''' <summary>
        ''' Convenience overload that forwards Nothing as userState, so the Completed event reports
        ''' a Nothing UserState.
        ''' </summary>
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal ConsultarSituacaoLoteRpsRequest As input)
            Me.ConsultarSituacaoLoteRpsAsync(ConsultarSituacaoLoteRpsRequest, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal ConsultarSituacaoLoteRpsRequest As input, ByVal userState As Object)
            ' The callback is created once per proxy instance and reused, so repeated async calls
            ' do not allocate a new delegate.
            If (Me.ConsultarSituacaoLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsOperationCompleted
            End If
            ' InvokeAsync returns at once. The base class later calls the callback with the
            ' results, any error, the cancelled flag and this userState.
            Me.InvokeAsync("ConsultarSituacaoLoteRps", New Object() {ConsultarSituacaoLoteRpsRequest}, Me.ConsultarSituacaoLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the async call ends. If nobody has subscribed, it does nothing, so the outcome
        ''' of an unobserved call, errors included, is dropped.
        ''' </summary>
        Private Sub OnConsultarSituacaoLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarSituacaoLoteRpsCompletedEvent) Is Nothing) Then
                ' SendOrPostCallback types the argument as Object, and the cast assumes the base
                ' class passes an InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is handed over unread, so an error is not thrown here; it is thrown when
                ' a subscriber reads Result.
                RaiseEvent ConsultarSituacaoLoteRpsCompleted(Me, New ConsultarSituacaoLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking pattern as ConsultarSituacaoLoteRps; only the operation name and the
        ''' response element name differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", ResponseNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal CancelarNfseRequest As input) As <System.Xml.Serialization.XmlElementAttribute("CancelarNfseResponse", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> output
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {CancelarNfseRequest})
            Return CType(results(0),output)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState, like the other single-argument async overloads.
        ''' </summary>
        Public Overloads Sub CancelarNfseAsync(ByVal CancelarNfseRequest As input)
            Me.CancelarNfseAsync(CancelarNfseRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback setup and InvokeAsync call as the other async operations, keyed to
        ''' the CancelarNfse name.
        ''' </summary>
        Public Overloads Sub CancelarNfseAsync(ByVal CancelarNfseRequest As input, ByVal userState As Object)
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            Me.InvokeAsync("CancelarNfse", New Object() {CancelarNfseRequest}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises CancelarNfseCompleted only when there are subscribers; failures stay inside the
        ''' event args until Result is read.
        ''' </summary>
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking pattern, for the ConsultarLoteRps operation and its response element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", ResponseNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal ConsultarLoteRpsRequest As input) As <System.Xml.Serialization.XmlElementAttribute("ConsultarLoteRpsResponse", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> output
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {ConsultarLoteRpsRequest})
            Return CType(results(0),output)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal ConsultarLoteRpsRequest As input)
            Me.ConsultarLoteRpsAsync(ConsultarLoteRpsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is created on first use and reused afterwards, as for every operation here.
        ''' </summary>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal ConsultarLoteRpsRequest As input, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRps", New Object() {ConsultarLoteRpsRequest}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the completion data in ConsultarLoteRpsCompletedEventArgs; nothing happens if the
        ''' event has no handlers.
        ''' </summary>
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking pattern, for RecepcionarLoteRps; the batch content travels inside the
        ''' input strings, not as typed fields.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", ResponseNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal RecepcionarLoteRpsRequest As input) As <System.Xml.Serialization.XmlElementAttribute("RecepcionarLoteRpsResponse", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> output
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {RecepcionarLoteRpsRequest})
            Return CType(results(0),output)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal RecepcionarLoteRpsRequest As input)
            Me.RecepcionarLoteRpsAsync(RecepcionarLoteRpsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts RecepcionarLoteRps asynchronously; pass a distinct userState if the call may need
        ''' to be cancelled on its own.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal RecepcionarLoteRpsRequest As input, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {RecepcionarLoteRpsRequest}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises RecepcionarLoteRpsCompleted with the raw results, error, cancelled flag and
        ''' userState.
        ''' </summary>
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking pattern, for the ConsultarNfse operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", ResponseNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal ConsultarNfseRequest As input) As <System.Xml.Serialization.XmlElementAttribute("ConsultarNfseResponse", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> output
            Dim results() As Object = Me.Invoke("ConsultarNfse", New Object() {ConsultarNfseRequest})
            Return CType(results(0),output)
        End Function
        
        Public Overloads Sub ConsultarNfseAsync(ByVal ConsultarNfseRequest As input)
            Me.ConsultarNfseAsync(ConsultarNfseRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is created on first use and then reused for ConsultarNfse calls on this
        ''' proxy.
        ''' </summary>
        Public Overloads Sub ConsultarNfseAsync(ByVal ConsultarNfseRequest As input, ByVal userState As Object)
            If (Me.ConsultarNfseOperationCompleted Is Nothing) Then
                Me.ConsultarNfseOperationCompleted = AddressOf Me.OnConsultarNfseOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfse", New Object() {ConsultarNfseRequest}, Me.ConsultarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ConsultarNfseCompleted only when there are subscribers, wrapping the base
        ''' completion data unchanged.
        ''' </summary>
        Private Sub OnConsultarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseCompleted(Me, New ConsultarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking pattern, for ConsultarNfsePorRps.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", ResponseNamespace:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal ConsultarNfsePorRpsRequest As input) As <System.Xml.Serialization.XmlElementAttribute("ConsultarNfsePorRpsResponse", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> output
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {ConsultarNfsePorRpsRequest})
            Return CType(results(0),output)
        End Function
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal ConsultarNfsePorRpsRequest As input)
            Me.ConsultarNfsePorRpsAsync(ConsultarNfsePorRpsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts ConsultarNfsePorRps asynchronously with the given userState.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal ConsultarNfsePorRpsRequest As input, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {ConsultarNfsePorRpsRequest}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ConsultarNfsePorRpsCompleted only when there are subscribers.
        ''' </summary>
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call started with the same userState object. Its Completed
        ''' event then reports Cancelled, and reading its Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A URL that is Nothing or String.Empty returns False before any parsing, so no Uri is
            ' built for it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException,
            ' which propagates out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request message shared by all six operations. Its two strings are serialized as unqualified
    ''' child elements in declaration order, and a property left as Nothing is left out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/")>  _
    Public Class input
        
        Private nfseCabecMsgField As String
        
        Private nfseDadosMsgField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property nfseCabecMsg() As String
            Get
                Return Me.nfseCabecMsgField
            End Get
            Set
                Me.nfseCabecMsgField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property nfseDadosMsg() As String
            Get
                Return Me.nfseDadosMsgField
            End Get
            Set
                Me.nfseDadosMsgField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response message for every operation. It holds one string with the service's XML reply for
    ''' the caller to parse, and that string is Nothing if the element is absent from the response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://endpoint.nfse.ws.webservicenfse.edza.com.br/")>  _
    Public Class output
        
        Private outputXMLField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property outputXML() As String
            Get
                Return Me.outputXMLField
            End Get
            Set
                Me.outputXMLField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for ConsultarSituacaoLoteRpsCompleted. It keeps the raw results array next to the
    ''' error, cancelled flag and userState that the base class holds.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarSituacaoLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Marked Friend, so only code in this assembly, such as the proxy's completion handler,
        ''' can create it. The array reference is stored as given.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As output
            Get
                ' Throws first if the call failed (a TargetInvocationException wrapping Error) or
                ' was cancelled (an InvalidOperationException), so results(0) is read only after a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the deserialized output, the same value the blocking method
                ' returns.
                Return CType(Me.results(0),output)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for CancelarNfseCompleted, with the same Result contract: throw on error or
    ''' cancellation, otherwise return the output.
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
        
        ''' <summary>
        ''' Throws the stored failure or cancellation before casting the first result to output.
        ''' </summary>
        Public ReadOnly Property Result() As output
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),output)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for ConsultarLoteRpsCompleted, built by its completion handler from the base
    ''' completion data.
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
        
        ''' <summary>
        ''' Throws the stored failure or cancellation, then returns results(0) as output.
        ''' </summary>
        Public ReadOnly Property Result() As output
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),output)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for RecepcionarLoteRpsCompleted, with the same Result contract as the other
    ''' event-args types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RecepcionarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws the stored failure or cancellation, then returns results(0) as output.
        ''' </summary>
        Public ReadOnly Property Result() As output
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),output)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for ConsultarNfseCompleted, with the same Result contract as the other event-args
    ''' types.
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
        
        ''' <summary>
        ''' Throws the stored failure or cancellation, then returns results(0) as output.
        ''' </summary>
        Public ReadOnly Property Result() As output
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),output)
            End Get
        End Property
    End Class
    
End Namespace
