' Wraps a SOAP web service behind one client class whose six operations each take two strings,
' cabec and msg, and return one string. Each operation has a blocking form that calls Invoke and
' unwraps the first result. It also has an asynchronous form that calls InvokeAsync with a lazily
' created callback, which repackages the outcome into an operation-specific event-args class and
' raises the matching Completed event. The constructor reads the endpoint from application
' settings. The shadowed Url and UseDefaultCredentials properties share one flag, so default
' credentials that were switched on only for a localhost endpoint are switched off again when the
' URL moves elsewhere, unless the caller set them. Callers read an asynchronous result through the
' Result property of the event args, which throws if the call failed or was cancelled.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.webiss.www4
    
    ''' <summary>
    ''' The binding attribute ties the SOAP methods below to the named binding and namespace. The
    ''' Shadows members and the private flag keep the credential setting consistent with where the
    ''' endpoint lives as the URL changes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_INfseServices", [Namespace]:="http://tempuri.org/")>  _
    Public Class NfseServices
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion callback for RecepcionarLoteRpsAsync. It stays Nothing until the first
        ''' asynchronous call, and every later call reuses the same delegate. The five fields that
        ''' follow play the same role for their own operations.
        ''' </summary>
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarSituacaoLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once UseDefaultCredentials counts as the caller's choice, or when the starting URL
        ''' was not local. While it is False, the Url setter may turn default credentials off by
        ''' itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Assigns the endpoint from settings through the shadowed Url setter, then records whether
        ''' default credentials were chosen automatically.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_webiss_www4_NfseServices
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the assignment above, because the shadowed setter just set the
                ' flag to True. Swapping these two lines would lock the automatic choice in, and a
                ' later move to a remote URL would keep default credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that every endpoint change passes the credential check below
        ''' before the base property is updated.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly rather than the shadowed one, so the flag
                    ' stays False and this change is not recorded as the caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The check above reads the old URL from MyBase.Url, so it must run before this
                ' assignment replaces that URL.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment from outside, True or False, is
        ''' recorded as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From here on, no Url change will override this value.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when a RecepcionarLoteRpsAsync call ends, whether it succeeded, failed or was
        ''' cancelled; the handler's args tell which. The five events below follow the same rule for
        ''' their own operations.
        ''' </summary>
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsCompleted As ConsultarSituacaoLoteRpsCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler
        
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style: both arguments travel as child elements of a request
        ''' element named after the operation. IsNullable makes a Nothing argument go out as an
        ''' explicit nil element instead of being omitted.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/RecepcionarLoteRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' Invoke maps array entries to parameters by position, so the array must list cabec
            ' then msg. A SOAP fault or transport failure surfaces here as an exception rather
            ' than as a return value.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {cabec, msg})
            ' The method has a single String return and no ByRef parameters, so the response array
            ' holds only that value, at index 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Overload with no user state. Its completion can't be told apart from other stateless
        ''' calls of the same operation inside the handler.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.RecepcionarLoteRpsAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking. userState comes back unchanged in the completion args
        ''' and is the key CancelAsync uses to find this call.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            ' The delegate is created once and then kept, so all pending calls of this operation
            ' share it rather than allocating a new one per call.
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            ' Returns immediately. When the call ends, the cached callback receives the outcome
            ' wrapped in an InvokeCompletedEventArgs.
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {cabec, msg}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback that turns the base class's generic outcome into this operation's
        ''' own event args.
        ''' </summary>
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' RecepcionarLoteRpsCompletedEvent is the hidden backing field VB creates for the
            ' event. With no handler attached, the outcome, including any error, is discarded
            ' here.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                ' InvokeCompletedEventArgs carries the response array, the error, the cancel flag
                ' and the user state of the finished call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four parts pass through unchanged, so the handler sees exactly how the call
                ' ended.
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as RecepcionarLoteRps; only the SOAPAction and the operation name differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INfseServices/ConsultarSituacaoLoteRps", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRps(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal cabec As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal msg As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' The name passed to Invoke must match this method's own name, because the base class
            ' looks up the SOAP metadata by that name. Renaming one without the other breaks the
            ' call.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRps", New Object() {cabec, msg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal cabec As String, ByVal msg As String)
            Me.ConsultarSituacaoLoteRpsAsync(cabec, msg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback and userState rules as RecepcionarLoteRpsAsync.
        ''' </summary>
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal cabec As String, ByVal msg As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRps", New Object() {cabec, msg}, Me.ConsultarSituacaoLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsOperationCompleted(ByVal arg As Object)
            ' Without a handler, the outcome is dropped, as in the other callbacks.
            If (Not (Me.ConsultarSituacaoLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsCompleted(Me, New ConsultarSituacaoLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same two-string request and single-string response as the other operations, sent with
        ''' its own SOAPAction.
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
        ''' userState again identifies this call for the handler and for CancelAsync.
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
        ''' Same pattern again; the operation name appears both in the SOAPAction and in the Invoke
        ''' call below.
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
        ''' The callback field is filled on first use and reused afterwards.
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
        ''' Follows the same request and response shape as the operations above.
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
        ''' Asynchronous form with the same callback caching as the others.
        ''' </summary>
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
        ''' Last operation; same shape, with the name CancelarNfse in both the action and Invoke.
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
        ''' The name CancelarNfseAsync refers to this operation only. Stopping a pending call is
        ''' done through CancelAsync below.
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
        ''' Shadows the base method only to forward to it. The base class cancels the pending
        ''' asynchronous call that was started with the same userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local only when its host is the name localhost and its port is 1024 or
        ''' higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty string counts as not local, so the constructor and the Url
            ' setter can check an unset URL without building a Uri.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException,
            ' which reaches whoever called the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Event args for RecepcionarLoteRpsCompleted. The five classes below have the same shape for
    ''' their own operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RecepcionarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The response array handed over from the completion callback; only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only callbacks in this assembly create these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Check Error and Cancelled before reading this, because it throws instead of returning a
        ''' value when the call failed or was cancelled.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' Throws TargetInvocationException wrapping Error when the call failed, or
                ' InvalidOperationException when it was cancelled. Only a successful call reaches
                ' the next line.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of ConsultarSituacaoLoteRpsAsync, with the same Result rules as above.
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
                ' Reached only after a successful call, where the response string sits at index 0.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of ConsultarNfsePorRpsAsync; Result throws on error or cancellation.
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
    ''' Outcome of ConsultarNfseAsync, built by its completion callback.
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
    ''' Outcome of ConsultarLoteRpsAsync, with the same guarded Result.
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
    ''' Outcome of CancelarNfseAsync. Result returns the response string only when the call neither
    ''' failed nor was cancelled.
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
