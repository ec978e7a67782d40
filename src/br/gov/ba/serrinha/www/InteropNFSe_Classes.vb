' Holds SOAP client proxies and the argument classes their asynchronous calls hand back. Each
' proxy reads its endpoint from application settings, sends one XML string per call and gets a
' string back, either directly or through a completion event. An asynchronous call runs through
' InvokeAsync and one cached callback, which wraps the framework's completion data in the matching
' CompletedEventArgs and raises the event. Each Result getter throws if the call failed or was
' cancelled, and only then casts the first element of the result array. A private flag links the
' Url and UseDefaultCredentials properties, so changing the endpoint can reset credentials that
' the caller never set.
Namespace br.gov.ba.serrinha.www
''' <summary>
''' Outcome of an asynchronous call whose single return value is an empresa; the outcome of that
''' call is read only through Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class verificarEmpresaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw return values from the SOAP response in parameter order; only element 0 is ever read,
    ''' since the operation has one return value.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in this assembly can build one; the base constructor stores the error,
    ''' cancel flag and user state that back Error, Cancelled and UserState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As empresa
        Get
            ' Runs before the cast so that a failed call throws a TargetInvocationException
            ' wrapping Error and a cancelled call throws InvalidOperationException, instead of
            ' reading an empty or partial results array.
            Me.RaiseExceptionIfNecessary
            ' A Nothing element comes back as Nothing; an element of another type throws
            ' InvalidCastException.
            Return CType(Me.results(0),empresa)
        End Get
    End Property
End Class

''' <summary>
''' Same shape as the class above, but the single return value is a String.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class validarAidfCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing from the service stays Nothing, so callers must allow for a missing
            ' string.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Same shape, but the return value is a whole cnae array carried in element 0 of results.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ConsultarCnaeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As cnae()
        Get
            Me.RaiseExceptionIfNecessary
            ' Returns the array held in results(0) itself, so every handler that reads Result sees
            ' the same instance.
            Return CType(Me.results(0),cnae())
        End Get
    End Property
End Class

''' <summary>
''' Same shape, with a loteRpsResposta as the single return value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ValidarLoteRpsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As loteRpsResposta
        Get
            Me.RaiseExceptionIfNecessary
            ' The error check above must run first; on a cancelled call results may hold nothing
            ' usable.
            Return CType(Me.results(0),loteRpsResposta)
        End Get
    End Property
End Class

''' <summary>
''' Same shape, with an array of servicoMunic as the return value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ListarServicosMunicipaisPrestadorCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As servicoMunic()
        Get
            Me.RaiseExceptionIfNecessary
            ' The cast covers the entire array, and a Nothing response yields Nothing rather than
            ' an empty array.
            Return CType(Me.results(0),servicoMunic())
        End Get
    End Property
End Class

End Namespace
Namespace br.gov.ba.salvador.sefaz.nfse.ConsultaLoteRPS
''' <summary>
''' Client for one SOAP operation that takes an XML string and returns a string; the binding name
''' and namespace in the attribute must match the service description, or requests will not be
''' routed.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IConsultaLoteRPS", [Namespace]:="http://tempuri.org/")>  _
Public Class ConsultaLoteRPS
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Built on first asynchronous call and reused, so repeated calls don't allocate a new delegate
    ''' each time.
    ''' </summary>
    Private ConsultarLoteRPSOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once a caller, or the constructor for a non-local endpoint, has decided the
    ''' credentials; while False, the Url setter may turn default credentials off.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    Public Sub New()
        MyBase.New
        ' Goes through the shadowed Url setter, so the local-endpoint check there also applies to
        ' the configured address.
        Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropSigner_br_gov_ba_salvador_sefaz_nfsehml1_ConsultaLoteRPS
        ' For a localhost endpoint on port 1024 or higher, default credentials are switched on by
        ' default.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' This assignment goes through the shadowed property, which sets the flag to True; the
            ' next line must follow it to mark the choice as automatic rather than the caller's.
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' A remote endpoint leaves credentials as they are and marks them as settled, so later
            ' Url changes will not touch them.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' Uses the current base URL, so this check must run before the new value is stored; it
            ' fires only when moving from a local endpoint to a non-local one with credentials
            ' still automatic.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Set on the base property directly so the flag stays False; the shadowed setter
                ' would mark the choice as explicit.
                MyBase.UseDefaultCredentials = false
            End If
            ' Stored only after the check above, because that check inspects the old address.
            MyBase.Url = value
        End Set
    End Property
    
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            ' Any assignment, even of the current value, counts as the caller's choice.
            MyBase.UseDefaultCredentials = value
            ' Once True, no later Url change will reset the credentials.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' Raised from the completion callback; with no subscriber the result of an asynchronous call
    ''' is discarded.
    ''' </summary>
    Public Event ConsultarLoteRPSCompleted As ConsultarLoteRPSCompletedEventHandler
    
    ''' <summary>
    ''' Sends the call as document-literal SOAP with a wrapper element, under the action and
    ''' namespaces named here; these must match what the service expects.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IConsultaLoteRPS/ConsultarLoteRPS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultarLoteRPS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal loteXML As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
        ' Invoke blocks until the response arrives and passes the arguments by position; the name
        ' must match this method so the framework finds the SOAP attributes above.
        Dim results() As Object = Me.Invoke("ConsultarLoteRPS", New Object() {loteXML})
        ' The response element is nullable, so the result may be Nothing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as the user state; at most one call with the same state can be pending at
    ''' once, so repeated calls through this overload will clash.
    ''' </summary>
    Public Overloads Sub ConsultarLoteRPSAsync(ByVal loteXML As String)
        Me.ConsultarLoteRPSAsync(loteXML, Nothing)
    End Sub
    
    Public Overloads Sub ConsultarLoteRPSAsync(ByVal loteXML As String, ByVal userState As Object)
        ' Creates the callback once; later calls reuse it.
        If (Me.ConsultarLoteRPSOperationCompleted Is Nothing) Then
            Me.ConsultarLoteRPSOperationCompleted = AddressOf Me.OnConsultarLoteRPSOperationCompleted
        End If
        ' Returns at once; the completion callback runs later on the context captured by the
        ' framework.
        Me.InvokeAsync("ConsultarLoteRPS", New Object() {loteXML}, Me.ConsultarLoteRPSOperationCompleted, userState)
    End Sub
    
    Private Sub OnConsultarLoteRPSOperationCompleted(ByVal arg As Object)
        ' Checks the hidden backing field of the event, so no arguments object is built when
        ' nobody listens.
        If (Not (Me.ConsultarLoteRPSCompletedEvent) Is Nothing) Then
            ' The framework always passes InvokeCompletedEventArgs to this callback, so the direct
            ' cast holds.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into the typed arguments;
            ' handlers must read Result only after checking Error or be ready for it to throw.
            RaiseEvent ConsultarLoteRPSCompleted(Me, New ConsultarLoteRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Cancels the pending asynchronous call started with this same userState; the completion then
    ''' arrives with Cancelled set.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing and the shared empty-string instance count as not local; an empty string held in
        ' another instance is not matched by this reference test and reaches the Uri constructor.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' Throws UriFormatException if the text is not an absolute URI, which makes the
        ' constructor or the Url setter fail.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

''' <summary>
''' Outcome of an asynchronous ConsultarLoteRPS call; Result holds the response string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ConsultarLoteRPSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Throws for failed or cancelled calls before results is indexed.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class
End Namespace
Namespace br.gov.ba.salvador.sefaz.nfse.ConsultaNfseRPS
''' <summary>
''' Works exactly like the ConsultaLoteRPS client but calls ConsultarNfseRPS, whose parameter and
''' return value are both strings, and takes its address from a separate settings entry.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IConsultaNfseRPS", [Namespace]:="http://tempuri.org/")>  _
Public Class ConsultaNfseRPS
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Private ConsultarNfseRPSOperationCompleted As System.Threading.SendOrPostCallback
    
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    Public Sub New()
        MyBase.New
        ' Passes through the shadowed setter; an address that is not an absolute URI makes
        ' construction throw.
        Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaNfseRPS_ConsultaNfseRPS
        ' The credentials call on the next line sets the flag, which is then cleared, so the order
        ' of these two lines matters.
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
            ' Compares the old base address with the new value, so this must run before the
            ' assignment below.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Bypasses the shadowed property so the choice stays marked as automatic.
                MyBase.UseDefaultCredentials = false
            End If
            MyBase.Url = value
        End Set
    End Property
    
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            ' After this, changes to Url never alter the credentials again.
            MyBase.UseDefaultCredentials = value
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    Public Event ConsultarNfseRPSCompleted As ConsultarNfseRPSCompletedEventHandler
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IConsultaNfseRPS/ConsultarNfseRPS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultarNfseRPS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal consultaxml As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
        ' Blocking call; SOAP faults and transport errors surface as exceptions from Invoke.
        Dim results() As Object = Me.Invoke("ConsultarNfseRPS", New Object() {consultaxml})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultarNfseRPSAsync(ByVal consultaxml As String)
        Me.ConsultarNfseRPSAsync(consultaxml, Nothing)
    End Sub
    
    Public Overloads Sub ConsultarNfseRPSAsync(ByVal consultaxml As String, ByVal userState As Object)
        ' Lazily creates the shared completion callback.
        If (Me.ConsultarNfseRPSOperationCompleted Is Nothing) Then
            Me.ConsultarNfseRPSOperationCompleted = AddressOf Me.OnConsultarNfseRPSOperationCompleted
        End If
        ' The user state identifies this call to CancelAsync and comes back in the event
        ' arguments.
        Me.InvokeAsync("ConsultarNfseRPS", New Object() {consultaxml}, Me.ConsultarNfseRPSOperationCompleted, userState)
    End Sub
    
    Private Sub OnConsultarNfseRPSOperationCompleted(ByVal arg As Object)
        ' Skips building event arguments when the event has no handlers.
        If (Not (Me.ConsultarNfseRPSCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultarNfseRPSCompleted(Me, New ConsultarNfseRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A relative or malformed address throws here.
        Dim wsUri As System.Uri = New System.Uri(url)
        ' A localhost name with a port below 1024, such as 80, does not count as local.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

''' <summary>
''' Completion arguments for ConsultarNfseRPS; the string is read through Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ConsultarNfseRPSCompletedEventArgs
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
Namespace br.gov.ba.salvador.sefaz.nfse.ConsultaNfse
''' <summary>
''' Same pattern as the two clients above for the ConsultarNfse operation, with its own settings
''' entry for the address.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IConsultaNfse", [Namespace]:="http://tempuri.org/")>  _
Public Class ConsultaNfse
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Private ConsultarNfseOperationCompleted As System.Threading.SendOrPostCallback
    
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    Public Sub New()
        MyBase.New
        ' The configured address is checked by the Url setter and then by the local test below.
        Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaNfse_ConsultaNfse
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
            ' Resets credentials only when leaving a local endpoint whose credentials were never
            ' set explicitly.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                MyBase.UseDefaultCredentials = false
            End If
            MyBase.Url = value
        End Set
    End Property
    
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IConsultaNfse/ConsultarNfse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultarNfse(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal consultaxml As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
        ' Single argument sent as the wrapped request element; element 0 of the response array is
        ' the returned string.
        Dim results() As Object = Me.Invoke("ConsultarNfse", New Object() {consultaxml})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultarNfseAsync(ByVal consultaxml As String)
        Me.ConsultarNfseAsync(consultaxml, Nothing)
    End Sub
    
    Public Overloads Sub ConsultarNfseAsync(ByVal consultaxml As String, ByVal userState As Object)
        If (Me.ConsultarNfseOperationCompleted Is Nothing) Then
            Me.ConsultarNfseOperationCompleted = AddressOf Me.OnConsultarNfseOperationCompleted
        End If
        ' Several calls can be pending at once if each uses a different userState.
        Me.InvokeAsync("ConsultarNfse", New Object() {consultaxml}, Me.ConsultarNfseOperationCompleted, userState)
    End Sub
    
    Private Sub OnConsultarNfseOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the completion is dropped without error.
        If (Not (Me.ConsultarNfseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultarNfseCompleted(Me, New ConsultarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        Dim wsUri As System.Uri = New System.Uri(url)
        ' The host comparison is ordinal and ignores case, so LOCALHOST also matches.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

''' <summary>
''' Completion arguments for ConsultarNfse.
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
End Namespace
Namespace br.gov.ba.salvador.sefaz.nfse.ConsultaSituacaoLoteRPS
''' <summary>
''' Client for the ConsultarSituacaoLoteRPS operation, built like the other clients here: settings
''' address, blocking and asynchronous calls, and the shared credential rule.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IConsultaSituacaoLoteRPS", [Namespace]:="http://tempuri.org/")>  _
Public Class ConsultaSituacaoLoteRPS
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Private ConsultarSituacaoLoteRPSOperationCompleted As System.Threading.SendOrPostCallback
    
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    Public Sub New()
        MyBase.New
        ' Read once per instance; later changes to the settings do not reach an instance that
        ' already exists.
        Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaSituacaoLoteRPS_ConsultaSituacaoLoteRPS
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
            ' Moving from a local address to a remote one turns default credentials off unless a
            ' caller set them.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                MyBase.UseDefaultCredentials = false
            End If
            MyBase.Url = value
        End Set
    End Property
    
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    Public Event ConsultarSituacaoLoteRPSCompleted As ConsultarSituacaoLoteRPSCompletedEventHandler
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IConsultaSituacaoLoteRPS/ConsultarSituacaoLoteRPS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultarSituacaoLoteRPS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal loteXML As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
        ' Blocks the calling thread until the service answers or the request times out.
        Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRPS", New Object() {loteXML})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultarSituacaoLoteRPSAsync(ByVal loteXML As String)
        Me.ConsultarSituacaoLoteRPSAsync(loteXML, Nothing)
    End Sub
    
    Public Overloads Sub ConsultarSituacaoLoteRPSAsync(ByVal loteXML As String, ByVal userState As Object)
        ' Creates the callback on first use only.
        If (Me.ConsultarSituacaoLoteRPSOperationCompleted Is Nothing) Then
            Me.ConsultarSituacaoLoteRPSOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRPSOperationCompleted
        End If
        Me.InvokeAsync("ConsultarSituacaoLoteRPS", New Object() {loteXML}, Me.ConsultarSituacaoLoteRPSOperationCompleted, userState)
    End Sub
    
    Private Sub OnConsultarSituacaoLoteRPSOperationCompleted(ByVal arg As Object)
        ' The event's backing field is tested directly, which is the usual way to check for
        ' handlers in Visual Basic.
        If (Not (Me.ConsultarSituacaoLoteRPSCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultarSituacaoLoteRPSCompleted(Me, New ConsultarSituacaoLoteRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        Dim wsUri As System.Uri = New System.Uri(url)
        ' Both the port and the host name must pass for the address to count as local.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

''' <summary>
''' Completion arguments for ConsultarSituacaoLoteRPS.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ConsultarSituacaoLoteRPSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Throws on an error or cancel before the cast, so Result is only read for a completed
            ' call.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class
End Namespace
