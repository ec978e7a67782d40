' Sends a query, keyed by an RPS identification and a provider identification, to a SOAP Execute
' operation, and defines the request and message types it exchanges. A caller fills a
' ConsultarNfseRpsEnvio and passes it to Execute. Execute blocks, returns the response as a
' string, and passes any tcMensagemRetorno list back through a ByRef argument. ExecuteAsync sends
' the same request and later raises ExecuteCompleted, whose arguments expose the same two values.
' The client also records whether UseDefaultCredentials was chosen by the caller, so that a
' localhost address can switch default credentials on automatically without overriding an explicit
' choice later.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.fisslex.sinop.ConsultarNfseRps
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WS_ConsultaNfsePorRpsSoapBinding", [Namespace]:="FISS-LEX")>  _
    Public Class WS_ConsultaNfsePorRps
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback built on the first ExecuteAsync call and reused by every later one; it routes
        ''' completions to OnExecuteOperationCompleted.
        ''' </summary>
        Private ExecuteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once UseDefaultCredentials has been fixed, either by the caller or by the
        ''' constructor for a non-local URL. The Url setter only turns default credentials off while
        ''' this flag is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter. MyBase.Url is still Nothing at this point, so
            ' that setter's local-to-remote check is False and it only stores the configured
            ' address.
            Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_br_com_fisslex_sinop_ConsultarNfseRps_WS_ConsultaNfsePorRps
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Setting the shadowed property also sets the explicit flag to True, so the next
                ' line must run after it to mark these credentials as automatic. Swapping the two
                ' lines would make them look caller-chosen, and the Url setter would never clear
                ' them.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local configured URL counts as an explicit credential choice, so later Url
                ' changes never touch UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: a client built for localhost on port 8080 has automatic credentials and
                ' the flag False. Setting Url to an address on another host makes the old URL
                ' local and the new one non-local, so default credentials are switched off.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes through MyBase so the explicit flag stays False; going through Me
                    ' would mark the value as caller-chosen.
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
                ' Any assignment counts as explicit, even one that repeats the current value, and
                ' from then on the Url setter leaves credentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event ExecuteCompleted As ExecuteCompletedEventHandler
        
        ''' <summary>
        ''' These values become the SOAPAction header and the wrapper element names in the FISS-LEX
        ''' namespace, so editing them changes the message the service sees.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("FISS-LEXaction/AWS_CONSULTANFSEPORRPS.Execute", RequestElementName:="WS_ConsultaNfsePorRps.Execute", RequestNamespace:="FISS-LEX", ResponseElementName:="WS_ConsultaNfsePorRps.ExecuteResponse", ResponseNamespace:="FISS-LEX", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Consultarnfserpsenvio As ConsultarNfseRpsEnvio, <System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ByRef Listamensagemretorno() As tcMensagemRetorno) As <System.Xml.Serialization.XmlElementAttribute("Consultarnfserpsresposta")> String
            ' Invoke serializes the single request object, posts it and blocks until the response
            ' is parsed. A SOAP fault or HTTP failure surfaces as an exception here, before the
            ' ByRef argument is assigned.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Consultarnfserpsenvio})
            ' Invoke returns the return value first and the out or ByRef values after it, so index
            ' 1 is the message list and index 0 the response string.
            Listamensagemretorno = CType(results(1),tcMensagemRetorno())
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ExecuteAsync(ByVal Consultarnfserpsenvio As ConsultarNfseRpsEnvio)
            Me.ExecuteAsync(Consultarnfserpsenvio, Nothing)
        End Sub
        
        Public Overloads Sub ExecuteAsync(ByVal Consultarnfserpsenvio As ConsultarNfseRpsEnvio, ByVal userState As Object)
            If (Me.ExecuteOperationCompleted Is Nothing) Then
                Me.ExecuteOperationCompleted = AddressOf Me.OnExecuteOperationCompleted
            End If
            ' Returns at once; the completion is posted through the callback on the
            ' synchronization context captured for this operation.
            Me.InvokeAsync("Execute", New Object() {Consultarnfserpsenvio}, Me.ExecuteOperationCompleted, userState)
        End Sub
        
        Private Sub OnExecuteOperationCompleted(ByVal arg As Object)
            ' ExecuteCompletedEvent is the event's hidden backing delegate. With no handler
            ' attached, the completion, including any error, is not reported anywhere in this
            ' class.
            If (Not (Me.ExecuteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw results, error, cancel flag and user state, so handlers read typed
                ' values through Result and Listamensagemretorno.
                RaiseEvent ExecuteCompleted(Me, New ExecuteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call that was started with the same userState object. That call's
        ''' completion then reports Cancelled, and reading its Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A Nothing URL already returned False above; any other string is parsed as an
            ' absolute URI, so a relative or malformed value throws UriFormatException here.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class ConsultarNfseRpsEnvio
        
        Private identificacaoRpsField As tcIdentificacaoRps
        
        Private prestadorField As tcIdentificacaoPrestador
        
        ''' <summary>
        ''' Unqualified form writes this child element with no namespace, even though the enclosing
        ''' type belongs to FISS-LEX.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property IdentificacaoRps() As tcIdentificacaoRps
            Get
                Return Me.identificacaoRpsField
            End Get
            Set
                Me.identificacaoRpsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Prestador() As tcIdentificacaoPrestador
            Get
                Return Me.prestadorField
            End Get
            Set
                Me.prestadorField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class tcIdentificacaoRps
        
        ''' <summary>
        ''' Numero and Tipo are value types, so they are always serialized, as 0 when unset; unlike
        ''' the string members, they cannot be omitted.
        ''' </summary>
        Private numeroField As Integer
        
        Private serieField As String
        
        ''' <summary>
        ''' SByte limits Tipo to the range -128 through 127.
        ''' </summary>
        Private tipoField As SByte
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Numero() As Integer
            Get
                Return Me.numeroField
            End Get
            Set
                Me.numeroField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Serie() As String
            Get
                Return Me.serieField
            End Get
            Set
                Me.serieField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Tipo() As SByte
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class tcMensagemRetorno
        
        ''' <summary>
        ''' Filled from the response elements of the same names; an element that is absent leaves
        ''' its property as Nothing.
        ''' </summary>
        Private codigoField As String
        
        Private mensagemField As String
        
        Private correcaoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Codigo() As String
            Get
                Return Me.codigoField
            End Get
            Set
                Me.codigoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Correcao() As String
            Get
                Return Me.correcaoField
            End Get
            Set
                Me.correcaoField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class tcIdentificacaoPrestador
        
        ''' <summary>
        ''' Both identifiers are strings, so leading zeros and punctuation are kept as given, and
        ''' nothing here checks their format before sending.
        ''' </summary>
        Private cnpjField As String
        
        Private inscricaoMunicipalField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Cnpj() As String
            Get
                Return Me.cnpjField
            End Get
            Set
                Me.cnpjField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property InscricaoMunicipal() As String
            Get
                Return Me.inscricaoMunicipalField
            End Get
            Set
                Me.inscricaoMunicipalField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ExecuteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Copied from InvokeCompletedEventArgs: index 0 holds the response string and index 1 the
        ''' message list.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws on error or cancellation before any slot is read, so a failed call cannot
                ' be mistaken for an empty response.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Listamensagemretorno() As tcMensagemRetorno()
            Get
                ' Runs the same check independently, so reading only the message list of a failed
                ' call also throws.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),tcMensagemRetorno())
            End Get
        End Property
    End Class
End Namespace
