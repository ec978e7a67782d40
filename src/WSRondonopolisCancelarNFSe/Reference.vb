' Calls a remote SOAP operation named Execute through a proxy built on SoapHttpClientProtocol: it
' sends the strings Nfsecabecmsg and Nfsedadosmsg and gets back one string taken from the
' Outputxml element. The constructor reads the endpoint from application settings. Execute makes a
' blocking call. ExecuteAsync starts a background call whose completion goes through
' OnExecuteOperationCompleted into the ExecuteCompleted event, carrying an
' ExecuteCompletedEventArgs. A private flag, shared by the constructor, Url and
' UseDefaultCredentials, decides whether default credentials are switched off when the endpoint
' moves away from a localhost address.
Option Strict On
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WSRondonopolisCancelarNFSe
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CancelarNfseSoapBinding", [Namespace]:="http://www.e-nfs.com.br")>  _
    Public Class CancelarNfse
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback passed to InvokeAsync; it is created on the first ExecuteAsync call
        ''' and then reused for every later one.
        ''' </summary>
        Private ExecuteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' While false, the Url setter may switch default credentials off; it becomes true as soon
        ''' as anyone assigns UseDefaultCredentials, and the constructor also sets it for a
        ''' non-local endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigns through the shadowed Url setter below, so the local-host credential rule
            ' applies here as it does to later changes.
            Me.Url = My.MySettings.Default.InteropNFSe_WSRondonopolisCancelarNFSe_CancelarNfse
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' For a localhost endpoint default credentials are switched on, and then the flag
                ' is cleared because the shadowed setter has just set it to true. Reversing these
                ' two lines would make the setting count as explicit, and a later move to a remote
                ' URL would keep it.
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
                ' Records that the choice was made explicitly, which protects it from being reset
                ' by the Url setter.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event ExecuteCompleted As ExecuteCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.e-nfs.com.br"& _ 
            "action/ACANCELARNFSE.Execute", RequestElementName:="CancelarNfse.Execute", RequestNamespace:="http://www.e-nfs.com.br", ResponseElementName:="CancelarNfse.ExecuteResponse", ResponseNamespace:="http://www.e-nfs.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Nfsecabecmsg As String, ByVal Nfsedadosmsg As String) As <System.Xml.Serialization.XmlElementAttribute("Outputxml")> String
            ' Invoke serializes both strings into the wrapped request, posts it to Url and blocks
            ' until the reply arrives; element 0 of the returned array is the Outputxml value.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Nfsecabecmsg, Nfsedadosmsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ExecuteAsync(ByVal Nfsecabecmsg As String, ByVal Nfsedadosmsg As String)
            Me.ExecuteAsync(Nfsecabecmsg, Nfsedadosmsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ExecuteAsync(ByVal Nfsecabecmsg As String, ByVal Nfsedadosmsg As String, ByVal userState As Object)
            ' The delegate is created only once, so repeated asynchronous calls share the same
            ' callback instance.
            If (Me.ExecuteOperationCompleted Is Nothing) Then
                Me.ExecuteOperationCompleted = AddressOf Me.OnExecuteOperationCompleted
            End If
            Me.InvokeAsync("Execute", New Object() {Nfsecabecmsg, Nfsedadosmsg}, Me.ExecuteOperationCompleted, userState)
        End Sub
        
        Private Sub OnExecuteOperationCompleted(ByVal arg As Object)
            ' ExecuteCompletedEvent is the event's hidden backing delegate; if no handler is
            ' attached, the completed result is discarded.
            If (Not (Me.ExecuteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ExecuteCompleted(Me, New ExecuteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ExecuteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw output of the finished call; entry 0 holds the response string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call failed or was cancelled, so results is read only after a
                ' successful completion.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
