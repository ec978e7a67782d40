Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.gov.mg.fazenda.nfe
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NfeRetRecepcao2SoapBinding", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2")>  _
    Partial Public Class NfeRetRecepcao2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backs the header that the SoapHeaderAttribute on nfeRetRecepcao2 binds by the member
        ''' name "nfeCabecMsgValue". Whatever is stored here when a call starts is what goes out as
        ''' the request header.
        ''' </summary>
        Private nfeCabecMsgValueField As nfeCabecMsg
        
        ''' <summary>
        ''' Holds the completion callback so that every asynchronous call shares one delegate
        ''' instead of allocating a new one.
        ''' </summary>
        Private nfeRetRecepcao2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor turned on default credentials because the address was
        ''' local. In that case a later Url change may switch them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Requests SOAP 1.2 and reads the address from application settings. A localhost
            ' address on port 1024 or higher switches on default credentials but leaves the flag
            ' false. Any other address sets the flag, so later Url changes never alter the
            ' credentials.
            Me.SoapVersion = System.Web.Services.Protocols.SoapProtocolVersion.Soap12
            Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_br_gov_mg_fazenda_nfe_NfeRetRecepcao2
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Property nfeCabecMsgValue() As nfeCabecMsg
            Get
                Return Me.nfeCabecMsgValueField
            End Get
            Set
                Me.nfeCabecMsgValueField = value
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Shadows the base property so that any caller assignment is recorded as an explicit
        ''' choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once set here, Url changes no longer touch the credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event nfeRetRecepcao2Completed As nfeRetRecepcao2CompletedEventHandler
        
        ''' <summary>
        ''' The header is both sent and read back, so nfeCabecMsgValue may be replaced by the
        ''' service's response header after the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("nfeCabecMsgValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2/nfeRetRecepcao2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function nfeRetRecepcao2(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2")> ByVal nfeDadosMsg As nfeDadosMsg) As <System.Xml.Serialization.XmlArrayAttribute([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2"), System.Xml.Serialization.XmlArrayItemAttribute("retConsReciNFe", IsNullable:=false)> Object()
            ' Invoke sends the request synchronously, serializing nfeDadosMsg as the bare body and
            ' nfeCabecMsgValue as the header. It blocks until the response arrives, and a SOAP
            ' fault surfaces here as an exception.
            Dim results() As Object = Me.Invoke("nfeRetRecepcao2", New Object() {nfeDadosMsg})
            ' The first result holds the retConsReciNFe elements of the response, returned
            ' untyped.
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Convenience overload for callers that do not need to tell concurrent calls apart in the
        ''' completion event.
        ''' </summary>
        Public Overloads Sub nfeRetRecepcao2Async(ByVal nfeDadosMsg As nfeDadosMsg)
            Me.nfeRetRecepcao2Async(nfeDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub nfeRetRecepcao2Async(ByVal nfeDadosMsg As nfeDadosMsg, ByVal userState As Object)
            ' The callback delegate is created on first use and reused for later calls.
            If (Me.nfeRetRecepcao2OperationCompleted Is Nothing) Then
                Me.nfeRetRecepcao2OperationCompleted = AddressOf Me.OnnfeRetRecepcao2OperationCompleted
            End If
            ' Returns immediately. When the response, a failure or a cancellation arrives, the
            ' base class calls the shared callback with an InvokeCompletedEventArgs. userState is
            ' handed back so the caller can match the completion to this request.
            Me.InvokeAsync("nfeRetRecepcao2", New Object() {nfeDadosMsg}, Me.nfeRetRecepcao2OperationCompleted, userState)
        End Sub
        
        Private Sub OnnfeRetRecepcao2OperationCompleted(ByVal arg As Object)
            ' With no subscribers, the completed call's results and errors are dropped.
            If (Not (Me.nfeRetRecepcao2CompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs to this callback, so the
                ' cast does not fail for completions it raises.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the whole results array on. The event arguments unwrap element 0 only
                ' when Result is read, so a failed call does not throw until then.
                RaiseEvent nfeRetRecepcao2Completed(Me, New nfeRetRecepcao2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' userState must be the same object given to nfeRetRecepcao2Async for the matching pending
        ''' call to be cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address is treated as not local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address throws here rather than returning false.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2")>  _
    Partial Public Class nfeDadosMsg
        
        ''' <summary>
        ''' Holds arbitrary XML nodes so that the caller builds the request document itself. No
        ''' schema type for it is defined here.
        ''' </summary>
        Private anyField() As System.Xml.XmlNode
        
        ''' <summary>
        ''' The raw XML nodes are written into the message body as they are.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute(),  _
         System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property [Any]() As System.Xml.XmlNode()
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class nfeRetRecepcao2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results from the base class. Element 0 is the response payload.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend so that only the client's completion callback creates these. Exception and
        ''' cancellation are stored by the base class for RaiseExceptionIfNecessary.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object()
            Get
                ' Reading Result throws if the call failed or was cancelled, so check Error and
                ' Cancelled first to avoid an exception.
                Me.RaiseExceptionIfNecessary
                ' Mirrors the synchronous method, casting element 0 to the untyped array of
                ' retConsReciNFe elements.
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
End Namespace
