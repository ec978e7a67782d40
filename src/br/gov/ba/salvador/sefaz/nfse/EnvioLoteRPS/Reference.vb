' A SOAP client for two batch-submission operations. The first takes one XML batch string; the
' second takes that batch plus a second XML string of complementary data. Each operation returns
' the service's XML reply as a string. Each has a blocking form built on Invoke and an async form
' built on InvokeAsync. Each async form has its own lazily created callback, its own public
' completion event and its own args class, whose Result throws when the call failed. The Url and
' UseDefaultCredentials shadows share one flag, so default credentials set for a local endpoint
' are dropped when Url moves to a non-local one, unless a caller assigned them.
Option Strict On
Option Explicit On


Namespace br.gov.ba.salvador.sefaz.nfse.EnvioLoteRPS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IEnvioLoteRPS", [Namespace]:="http://tempuri.org/")>  _
    Public Class EnvioLoteRPS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first EnviarLoteRPSComplementarAsync call and reused afterwards, so every
        ''' complementary call completes through the same handler.
        ''' </summary>
        Private EnviarLoteRPSComplementarOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Kept apart from the complementary callback so each operation raises only its own event.
        ''' </summary>
        Private EnviarLoteRPSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when a caller assigned UseDefaultCredentials, or when the starting endpoint was not
        ''' local. Only a False value lets the Url setter clear credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This assignment runs through the shadowed Url setter, so the endpoint from
            ' application settings follows the same credential rule as later assignments.
            Me.Url = My.MySettings.Default.InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_EnvioLoteRPS
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The setter above has just marked the flag explicit, so it is put back to False
                ' here; the local default then stays revocable by a Url change.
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
                ' All three conditions must hold before credentials are cleared. The old endpoint
                ' was local, nobody set credentials by hand, and the new endpoint is not local.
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
                ' After this, the Url setter never touches credentials again, whatever endpoints
                ' follow.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event EnviarLoteRPSComplementarCompleted As EnviarLoteRPSComplementarCompletedEventHandler
        
        Public Event EnviarLoteRPSCompleted As EnviarLoteRPSCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IEnvioLoteRPS/EnviarLoteRPSComplementar", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnviarLoteRPSComplementar(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal loteXML As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal pxmlDadosComplementares As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' The argument array order must match the parameter order, because it maps onto the
            ' request's wrapped elements. With IsNullable true, a Nothing string is sent as a nil
            ' element rather than left out.
            Dim results() As Object = Me.Invoke("EnviarLoteRPSComplementar", New Object() {loteXML, pxmlDadosComplementares})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub EnviarLoteRPSComplementarAsync(ByVal loteXML As String, ByVal pxmlDadosComplementares As String)
            Me.EnviarLoteRPSComplementarAsync(loteXML, pxmlDadosComplementares, Nothing)
        End Sub
        
        Public Overloads Sub EnviarLoteRPSComplementarAsync(ByVal loteXML As String, ByVal pxmlDadosComplementares As String, ByVal userState As Object)
            ' The null check keeps a single delegate instance across calls, so the allocation
            ' happens once per proxy.
            If (Me.EnviarLoteRPSComplementarOperationCompleted Is Nothing) Then
                Me.EnviarLoteRPSComplementarOperationCompleted = AddressOf Me.OnEnviarLoteRPSComplementarOperationCompleted
            End If
            Me.InvokeAsync("EnviarLoteRPSComplementar", New Object() {loteXML, pxmlDadosComplementares}, Me.EnviarLoteRPSComplementarOperationCompleted, userState)
        End Sub
        
        Private Sub OnEnviarLoteRPSComplementarOperationCompleted(ByVal arg As Object)
            ' The hidden backing field of EnviarLoteRPSComplementarCompleted is Nothing when no
            ' handler is attached, and the result is then discarded.
            If (Not (Me.EnviarLoteRPSComplementarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnviarLoteRPSComplementarCompleted(Me, New EnviarLoteRPSComplementarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IEnvioLoteRPS/EnviarLoteRPS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnviarLoteRPS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal loteXML As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> String
            ' The name string passed to Invoke selects this method's SOAP attributes and must stay
            ' identical to the method name.
            Dim results() As Object = Me.Invoke("EnviarLoteRPS", New Object() {loteXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub EnviarLoteRPSAsync(ByVal loteXML As String)
            Me.EnviarLoteRPSAsync(loteXML, Nothing)
        End Sub
        
        Public Overloads Sub EnviarLoteRPSAsync(ByVal loteXML As String, ByVal userState As Object)
            If (Me.EnviarLoteRPSOperationCompleted Is Nothing) Then
                Me.EnviarLoteRPSOperationCompleted = AddressOf Me.OnEnviarLoteRPSOperationCompleted
            End If
            ' userState comes back in the completion args, so callers can tell overlapping batches
            ' apart. CancelAsync takes the same object to cancel one call.
            Me.InvokeAsync("EnviarLoteRPS", New Object() {loteXML}, Me.EnviarLoteRPSOperationCompleted, userState)
        End Sub
        
        Private Sub OnEnviarLoteRPSOperationCompleted(ByVal arg As Object)
            If (Not (Me.EnviarLoteRPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnviarLoteRPSCompleted(Me, New EnviarLoteRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string count as not local, so a cleared Url never enables
            ' default credentials.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw, so a bad Url fails
            ' here before any request is sent.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: localhost on port 5000 is local. Localhost on port 443, or any other host,
            ' is not.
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
    Public Class EnviarLoteRPSComplementarCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the objects returned by InvokeAsync; element 0 is the reply string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' If the call failed or was cancelled, this throws instead of returning a partial
                ' reply.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EnviarLoteRPSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Same behaviour as the complementary args: the error check runs before the cast
                ' of element 0.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
