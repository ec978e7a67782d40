' Sends one XML query string to a remote SOAP operation and returns the service's reply string.
' The blocking method passes the argument to the base class Invoke and casts the first result. The
' async overloads pass it to InvokeAsync instead; the completion callback wraps the results in an
' event-args object and raises the public completion event. Url and UseDefaultCredentials are
' shadowed so they share one flag: an endpoint on localhost with a port of 1024 or above starts
' with default credentials, and these are dropped when Url moves elsewhere unless a caller set
' them explicitly.
Option Strict On
Option Explicit On


Namespace br.gov.ba.salvador.sefaz.nfse.ConsultaSituacaoNfse
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IConsultaSituacaoNfse", [Namespace]:="http://tempuri.org/")>  _
    Public Class ConsultaSituacaoNfse
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync. It is built on the first async call and reused by every
        ''' later one.
        ''' </summary>
        Private ConsultarSituacaoNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' While False, moving Url from a local endpoint to a non-local one switches default
        ''' credentials off. Any assignment through UseDefaultCredentials sets it True for the life
        ''' of the object.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaSituacaoNfse_ConsultaSituacaoNfse
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the property set, because that setter marks the flag
                ' explicit. If it stayed True, a later Url change would keep sending default
                ' credentials.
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
                ' Example: the proxy starts on localhost port 8080 and credentials were switched
                ' on implicitly. A move to a remote host turns them off, while a move to localhost
                ' port 9000 leaves them on.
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
        
        Public Event ConsultarSituacaoNfseCompleted As ConsultarSituacaoNfseCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IConsultaSituacaoNfse/ConsultarSituacaoNfse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoNfse(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal consultaXml As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' Invoke finds this method by the name string to read its SOAP attributes, so the
            ' string must match the method name. Element 0 holds the reply, and a SOAP fault
            ' arrives as an exception rather than as a return value.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoNfse", New Object() {consultaXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarSituacaoNfseAsync(ByVal consultaXml As String)
            Me.ConsultarSituacaoNfseAsync(consultaXml, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarSituacaoNfseAsync(ByVal consultaXml As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoNfseOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoNfseOperationCompleted = AddressOf Me.OnConsultarSituacaoNfseOperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoNfse", New Object() {consultaXml}, Me.ConsultarSituacaoNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoNfseOperationCompleted(ByVal arg As Object)
            ' ConsultarSituacaoNfseCompletedEvent is the event's hidden backing field. With no
            ' subscriber, the results are dropped and no args object is built.
            If (Not (Me.ConsultarSituacaoNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoNfseCompleted(Me, New ConsultarSituacaoNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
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
            ' Example: localhost:8080 passes. Plain http on localhost uses port 80 and fails, as
            ' does any other host on any port.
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
    Public Class ConsultarSituacaoNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed or was cancelled, so read Error and Cancelled first or
                ' wrap the read in a Try.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
