' Exposes a remote SOAP endpoint with seven operations, each of which sends one XML string and
' gets one XML string back, and offers each as a blocking call and as an event-based asynchronous
' call. Nfse derives from SoapHttpClientProtocol. Blocking methods go through Invoke, and
' asynchronous ones go through InvokeAsync with a per-operation callback that wraps the raw
' completion data in a typed event-args object and raises the matching Completed event. The
' endpoint address is read from application settings at construction. A private flag shared by the
' constructor, Url and UseDefaultCredentials decides whether default credentials are dropped when
' the address moves off a local host. Each event-args class keeps the raw result array and hands
' out the string only after the error and cancellation checks pass.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.gov.rio.notacarioca
    
    ''' <summary>
    ''' The binding name and namespace in this attribute, together with the per-method SOAP action
    ''' attributes, determine the envelope the server receives, so they must match the service
    ''' contract exactly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NfseSoap", [Namespace]:="http://notacarioca.rio.gov.br/")>  _
    Public Class Nfse
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One cached callback delegate per asynchronous operation. Each is created lazily on the
        ''' first asynchronous call of that operation and reused after that, so repeated calls do
        ''' not allocate a new delegate.
        ''' </summary>
        Private ConsultarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarSituacaoLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GerarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the caller has taken control of UseDefaultCredentials. When it is False,
        ''' the Url setter may switch default credentials off on its own.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url property runs its setter. On a fresh instance the
            ' base URL is still unset, so the local-host check inside the setter returns False and
            ' credentials are not touched during this first assignment.
            Me.Url = My.MySettings.Default.InteropNFSe_br_gov_rio_notacarioca_Nfse
            ' A local-host address on a high port turns default credentials on automatically. The
            ' flag is left False so that a later move to a remote address can undo this.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other address the flag is set True, which stops the Url setter from ever
                ' changing credentials unless this was overridden.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also reset credentials that were
        ''' only switched on because the previous address was local.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: the constructor loads localhost:8080, so UseDefaultCredentials becomes
                ' True with the flag False. Setting Url to a remote host then clears default
                ' credentials. If the caller had set UseDefaultCredentials in between, the flag is
                ' True and the value stays. The old address is tested before the assignment below,
                ' so that order must be kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any explicit assignment, True or False, is recorded
        ''' and from then on protected from the automatic reset in the Url setter.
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
        ''' Each Completed event fires only for calls started with the matching Async method. The
        ''' handler receives the typed args built in the corresponding On…OperationCompleted
        ''' callback.
        ''' </summary>
        Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsCompleted As ConsultarSituacaoLoteRpsCompletedEventHandler
        
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        Public Event GerarNfseCompleted As GerarNfseCompletedEventHandler
        
        ''' <summary>
        ''' The operation name passed to Invoke below must equal this method's name, because Invoke
        ''' finds the SOAP metadata by matching it. With the wrapped literal style, the parameter
        ''' travels as an inputXML element inside the request element, and the reply is read from
        ''' outputXML.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notacarioca.rio.gov.br/ConsultarNfse", RequestElementName:="ConsultarNfseRequest", RequestNamespace:="http://notacarioca.rio.gov.br/", ResponseNamespace:="http://notacarioca.rio.gov.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfse(ByVal inputXML As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
            ' Invoke blocks until the HTTP round-trip finishes and throws on a SOAP fault or a
            ' transport error. The returned array holds one entry per output part.
            Dim results() As Object = Me.Invoke("ConsultarNfse", New Object() {inputXML})
            ' Index 0 is the only output part, the outputXML string. It is Nothing if the reply
            ' element was absent.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state, so this call cannot be singled out later through
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub ConsultarNfseAsync(ByVal inputXML As String)
            Me.ConsultarNfseAsync(inputXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState object comes back unchanged in the Completed event args and is the key
        ''' CancelAsync uses to find the pending call.
        ''' </summary>
        Public Overloads Sub ConsultarNfseAsync(ByVal inputXML As String, ByVal userState As Object)
            If (Me.ConsultarNfseOperationCompleted Is Nothing) Then
                Me.ConsultarNfseOperationCompleted = AddressOf Me.OnConsultarNfseOperationCompleted
            End If
            ' InvokeAsync returns immediately. The cached callback runs on the synchronization
            ' context captured at this call, so handlers of a UI caller run on its thread.
            Me.InvokeAsync("ConsultarNfse", New Object() {inputXML}, Me.ConsultarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the untyped completion object that InvokeAsync passes to the callback and turns
        ''' it into the typed event for this operation.
        ''' </summary>
        Private Sub OnConsultarNfseOperationCompleted(ByVal arg As Object)
            ' ConsultarNfseCompletedEvent is the hidden backing field VB creates for the event.
            ' When no handler is attached, the result is dropped and no args object is built.
            If (Not (Me.ConsultarNfseCompletedEvent) Is Nothing) Then
                ' The argument is always an InvokeCompletedEventArgs when the callback is invoked
                ' by InvokeAsync. Its Results array is Nothing when the call failed or was
                ' cancelled.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed through unchanged, so the handler must
                ' check them before it reads Result.
                RaiseEvent ConsultarNfseCompleted(Me, New ConsultarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as ConsultarNfse: a blocking call, two async overloads and a completion
        ''' callback for this operation. Only the operation name, the SOAP action and the request
        ''' element differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notacarioca.rio.gov.br/ConsultarNfsePorRps", RequestElementName:="ConsultarNfsePorRpsRequest", RequestNamespace:="http://notacarioca.rio.gov.br/", ResponseNamespace:="http://notacarioca.rio.gov.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRps(ByVal inputXML As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {inputXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal inputXML As String)
            Me.ConsultarNfsePorRpsAsync(inputXML, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal inputXML As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {inputXML}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking and asynchronous structure as the operations above, bound to the
        ''' ConsultarLoteRps action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notacarioca.rio.gov.br/ConsultarLoteRps", RequestElementName:="ConsultarLoteRpsRequest", RequestNamespace:="http://notacarioca.rio.gov.br/", ResponseNamespace:="http://notacarioca.rio.gov.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(ByVal inputXML As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {inputXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal inputXML As String)
            Me.ConsultarLoteRpsAsync(inputXML, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal inputXML As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRps", New Object() {inputXML}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking and asynchronous structure as the operations above, bound to the
        ''' ConsultarSituacaoLoteRps action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notacarioca.rio.gov.br/ConsultarSituacaoLoteRps", RequestElementName:="ConsultarSituacaoLoteRpsRequest", RequestNamespace:="http://notacarioca.rio.gov.br/", ResponseNamespace:="http://notacarioca.rio.gov.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRps(ByVal inputXML As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRps", New Object() {inputXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal inputXML As String)
            Me.ConsultarSituacaoLoteRpsAsync(inputXML, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal inputXML As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRps", New Object() {inputXML}, Me.ConsultarSituacaoLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarSituacaoLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsCompleted(Me, New ConsultarSituacaoLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking and asynchronous structure as the operations above, bound to the
        ''' RecepcionarLoteRps action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notacarioca.rio.gov.br/RecepcionarLoteRps", RequestElementName:="RecepcionarLoteRpsRequest", RequestNamespace:="http://notacarioca.rio.gov.br/", ResponseNamespace:="http://notacarioca.rio.gov.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(ByVal inputXML As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {inputXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal inputXML As String)
            Me.RecepcionarLoteRpsAsync(inputXML, Nothing)
        End Sub
        
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal inputXML As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {inputXML}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking and asynchronous structure as the operations above, bound to the
        ''' CancelarNfse action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notacarioca.rio.gov.br/CancelarNfse", RequestElementName:="CancelarNfseRequest", RequestNamespace:="http://notacarioca.rio.gov.br/", ResponseNamespace:="http://notacarioca.rio.gov.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(ByVal inputXML As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {inputXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CancelarNfseAsync(ByVal inputXML As String)
            Me.CancelarNfseAsync(inputXML, Nothing)
        End Sub
        
        Public Overloads Sub CancelarNfseAsync(ByVal inputXML As String, ByVal userState As Object)
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            Me.InvokeAsync("CancelarNfse", New Object() {inputXML}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking and asynchronous structure as the operations above, bound to the GerarNfse
        ''' action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://notacarioca.rio.gov.br/GerarNfse", RequestElementName:="GerarNfseRequest", RequestNamespace:="http://notacarioca.rio.gov.br/", ResponseNamespace:="http://notacarioca.rio.gov.br/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GerarNfse(ByVal inputXML As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
            Dim results() As Object = Me.Invoke("GerarNfse", New Object() {inputXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GerarNfseAsync(ByVal inputXML As String)
            Me.GerarNfseAsync(inputXML, Nothing)
        End Sub
        
        Public Overloads Sub GerarNfseAsync(ByVal inputXML As String, ByVal userState As Object)
            If (Me.GerarNfseOperationCompleted Is Nothing) Then
                Me.GerarNfseOperationCompleted = AddressOf Me.OnGerarNfseOperationCompleted
            End If
            Me.InvokeAsync("GerarNfse", New Object() {inputXML}, Me.GerarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGerarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GerarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GerarNfseCompleted(Me, New GerarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call registered under this userState. A cancelled call
        ''' still raises its Completed event with Cancelled set True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as a local development service. The result drives the
        ''' automatic credential handling in the constructor and in the Url setter.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Is compares references, so this catches Nothing and the String.Empty instance
            ' itself. Any other text goes on to Uri parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed address.
            ' That exception propagates out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous ConsultarNfse call: status, error and user state from
    ''' the base class, plus the raw result array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array from InvokeCompletedEventArgs.Results as given. It may be Nothing when
        ''' the call ended in an error or was cancelled.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, namely the completion callbacks, builds these
        ''' args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Result is the only way to get the reply. Check Error or Cancelled first to avoid
        ''' an exception.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call was cancelled, or wraps the stored Error in a
                ' TargetInvocationException. This keeps the indexing below from running on a
                ' Nothing array.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the outputXML reply string, the same value the blocking method
                ' returns.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Args for ConsultarNfsePorRps completions. It has the same guarded Result access as
    ''' ConsultarNfseCompletedEventArgs.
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
    ''' Args for ConsultarLoteRps completions. Result throws on error or cancellation and otherwise
    ''' returns element 0 of the stored array.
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
    ''' Args for ConsultarSituacaoLoteRps completions. Result throws on error or cancellation and
    ''' otherwise returns element 0 of the stored array.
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
    
End Namespace
