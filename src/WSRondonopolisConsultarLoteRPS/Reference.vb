' A SOAP client proxy for a single Execute operation that takes the strings Nfsecabecmsg and
' Nfsedadosmsg and returns the Outputxml response string. The endpoint comes from application
' settings when the object is constructed. The blocking path is Execute; ExecuteAsync runs in the
' background and reports back through OnExecuteOperationCompleted, which raises ExecuteCompleted
' with an ExecuteCompletedEventArgs. The constructor, Url and UseDefaultCredentials share a
' private flag that controls whether default credentials survive a change from a localhost
' endpoint to a remote one.
Option Strict On
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WSRondonopolisConsultarLoteRPS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ConsultarLoteRpsSoapBinding", [Namespace]:="http://www.e-nfs.com.br")>  _
    Public Class ConsultarLoteRps
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created lazily inside ExecuteAsync and handed to every InvokeAsync call as the
        ''' completion callback.
        ''' </summary>
        Private ExecuteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False means no one has chosen the credential setting, and in that state the Url setter
        ''' is allowed to clear default credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter, which applies the same credential rule as any
            ' later assignment.
            Me.Url = My.MySettings.Default.InteropNFSe_WSRondonopolisConsultarLoteRPS_ConsultarLoteRps
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The setter sets the flag to true, so the next line has to reset it afterwards;
                ' this leaves the localhost default open to being undone by a later Url change.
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
                ' Clears default credentials only on a move from a local URL to a non-local one
                ' with no explicit choice made. For example, localhost:9000 to a remote host
                ' clears them, while remote to localhost leaves them as they were.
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
                ' Any assignment through this property counts as explicit, so the Url setter will
                ' no longer override it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event ExecuteCompleted As ExecuteCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.e-nfs.com.br"& _ 
            "action/ACONSULTARLOTERPS.Execute", RequestElementName:="ConsultarLoteRps.Execute", RequestNamespace:="http://www.e-nfs.com.br", ResponseElementName:="ConsultarLoteRps.ExecuteResponse", ResponseNamespace:="http://www.e-nfs.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Nfsecabecmsg As String, ByVal Nfsedadosmsg As String) As <System.Xml.Serialization.XmlElementAttribute("Outputxml")> String
            ' Invoke sends the two strings as the wrapped SOAP request and waits for the reply;
            ' element 0 of the returned array is the Outputxml string.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Nfsecabecmsg, Nfsedadosmsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ExecuteAsync(ByVal Nfsecabecmsg As String, ByVal Nfsedadosmsg As String)
            Me.ExecuteAsync(Nfsecabecmsg, Nfsedadosmsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ExecuteAsync(ByVal Nfsecabecmsg As String, ByVal Nfsedadosmsg As String, ByVal userState As Object)
            ' Builds the callback only once, on the first asynchronous call.
            If (Me.ExecuteOperationCompleted Is Nothing) Then
                Me.ExecuteOperationCompleted = AddressOf Me.OnExecuteOperationCompleted
            End If
            Me.InvokeAsync("Execute", New Object() {Nfsecabecmsg, Nfsedadosmsg}, Me.ExecuteOperationCompleted, userState)
        End Sub
        
        Private Sub OnExecuteOperationCompleted(ByVal arg As Object)
            ' Completion is dropped when no handler is subscribed to ExecuteCompleted, whose
            ' backing delegate this is.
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
        ''' Values returned by the finished call; index 0 is the response string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws the stored error, or reports the cancellation, before any result is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
