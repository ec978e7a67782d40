' A SOAP client for two operations that each take one XML document as a string and return the
' service's XML reply. GerarNfse submits a document and ConsultarNfseRps queries with one. Each
' operation has a blocking form on Invoke and an async form on InvokeAsync. Its callback is
' created on first use and raises that operation's completion event with an args object whose
' Result rethrows failures. The Url and UseDefaultCredentials shadows share one flag, so default
' credentials enabled for a localhost endpoint are removed when Url moves away, unless a caller
' set them.
Option Strict On
Option Explicit On


Namespace br.gov.go.goiania.nfse
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NFSeSoap", [Namespace]:="http://nfse.goiania.go.gov.br/ws/")>  _
    Public Class NFSe
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Lazily built completion callback for GerarNfse, shared by every async call on this
        ''' proxy.
        ''' </summary>
        Private GerarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Shared by the two shadowed properties. It decides whether a Url change may clear default
        ''' credentials that were switched on only because the endpoint was local.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings through the shadowed setter, so the
            ' credential rule applies from the start.
            Me.Url = My.MySettings.Default.InteropNFSe_br_gov_go_goiania_nfse_NFSe
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This reset must follow the property set above, because that setter marks the
                ' flag explicit.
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
                ' Example: created on localhost port 8080 with credentials switched on implicitly,
                ' then pointed at a remote host, the proxy stops sending default credentials. If a
                ' caller had assigned UseDefaultCredentials, they would stay.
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
                ' Any caller assignment pins the credential choice against later Url changes.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GerarNfseCompleted As GerarNfseCompletedEventHandler
        
        Public Event ConsultarNfseRpsCompleted As ConsultarNfseRpsCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.goiania.go.gov.br/ws/GerarNfse", RequestNamespace:="http://nfse.goiania.go.gov.br/ws/", ResponseNamespace:="http://nfse.goiania.go.gov.br/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GerarNfse(ByVal ArquivoXML As String) As String
            ' These parameters carry no IsNullable attribute, so a Nothing ArquivoXML is left out
            ' of the request rather than sent as a nil element. Element 0 of the results is the
            ' reply.
            Dim results() As Object = Me.Invoke("GerarNfse", New Object() {ArquivoXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GerarNfseAsync(ByVal ArquivoXML As String)
            Me.GerarNfseAsync(ArquivoXML, Nothing)
        End Sub
        
        Public Overloads Sub GerarNfseAsync(ByVal ArquivoXML As String, ByVal userState As Object)
            ' Creating the delegate only once avoids a new allocation per call. All async
            ' GerarNfse calls report through OnGerarNfseOperationCompleted.
            If (Me.GerarNfseOperationCompleted Is Nothing) Then
                Me.GerarNfseOperationCompleted = AddressOf Me.OnGerarNfseOperationCompleted
            End If
            Me.InvokeAsync("GerarNfse", New Object() {ArquivoXML}, Me.GerarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGerarNfseOperationCompleted(ByVal arg As Object)
            ' The hidden backing field is Nothing without subscribers, so unobserved completions
            ' are simply dropped.
            If (Not (Me.GerarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GerarNfseCompleted(Me, New GerarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.goiania.go.gov.br/ws/ConsultarNfseRps", RequestNamespace:="http://nfse.goiania.go.gov.br/ws/", ResponseNamespace:="http://nfse.goiania.go.gov.br/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseRps(ByVal ArquivoXML As String) As String
            ' Invoke reads this method's SOAP attributes by the name string, so the string must
            ' match the method name. A SOAP fault is thrown rather than returned.
            Dim results() As Object = Me.Invoke("ConsultarNfseRps", New Object() {ArquivoXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseRpsAsync(ByVal ArquivoXML As String)
            Me.ConsultarNfseRpsAsync(ArquivoXML, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfseRpsAsync(ByVal ArquivoXML As String, ByVal userState As Object)
            If (Me.ConsultarNfseRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfseRpsOperationCompleted = AddressOf Me.OnConsultarNfseRpsOperationCompleted
            End If
            ' userState is passed through to the completion args, letting callers tell concurrent
            ' queries apart or cancel one with CancelAsync.
            Me.InvokeAsync("ConsultarNfseRps", New Object() {ArquivoXML}, Me.ConsultarNfseRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseRpsCompleted(Me, New ConsultarNfseRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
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
            ' A relative or malformed Url makes the Uri constructor throw.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold. Example: localhost port 3000 gives True; localhost on
            ' default http port 80 gives False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GerarNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed or was cancelled, so Error and Cancelled should be
                ' checked before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfseRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Same check-then-cast as GerarNfse, applied to the query reply.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
