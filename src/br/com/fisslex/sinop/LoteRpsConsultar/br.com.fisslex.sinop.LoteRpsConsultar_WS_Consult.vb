' Sends a query, built from a provider identification and a protocol string, to a SOAP Execute
' operation, and defines the request and message types it exchanges. Execute blocks and returns
' the Consultarloterpsresposta string, passing the tcMensagemRetorno array back through its ByRef
' parameter. ExecuteAsync sends the same request and delivers both values later through the
' ExecuteCompleted event. The types live in their own namespace, so tcIdentificacaoPrestador and
' tcMensagemRetorno here are distinct from same-named classes in other namespaces and must be
' copied, not passed, between clients. UseDefaultCredentials is switched on automatically only for
' a localhost address, and a flag records whether the caller has since taken control of it.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.fisslex.sinop.LoteRpsConsultar
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WS_ConsultaLoteRpsSoapBinding", [Namespace]:="FISS-LEX")>  _
    Public Class WS_ConsultaLoteRps
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created lazily by ExecuteAsync and then shared by every asynchronous call on this
        ''' instance.
        ''' </summary>
        Private ExecuteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' While False, moving Url from a localhost address to a remote one switches default
        ''' credentials off; once True, the Url setter never changes them.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The base URL is still Nothing, so the shadowed setter only stores the configured
            ' address and does not touch credentials.
            Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_br_com_fisslex_sinop1_WS_ConsultaLoteRps
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment sets the flag to True as a side effect; the following line
                ' resets it, so automatic credentials remain reversible by the Url setter.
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
                ' All three conditions must hold: the old address is local, the credentials were
                ' set automatically, and the new address is not local. Moving from one localhost
                ' port to another keeps default credentials on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Bypasses the shadowed setter on purpose, so the flag stays False and a later
                    ' move back to localhost does not re-enable anything on its own.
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
                ' Marks the choice as the caller's own, including when the value set is False.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event ExecuteCompleted As ExecuteCompletedEventHandler
        
        ''' <summary>
        ''' The action string and wrapper element names define the SOAP envelope, so they must stay
        ''' in step with the ExecuteResponse element that is parsed back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("FISS-LEXaction/AWS_CONSULTALOTERPS.Execute", RequestElementName:="WS_ConsultaLoteRps.Execute", RequestNamespace:="FISS-LEX", ResponseElementName:="WS_ConsultaLoteRps.ExecuteResponse", ResponseNamespace:="FISS-LEX", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Consultarloterpsenvio As ConsultarLoteRpsEnvio, <System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ByRef Listamensagemretorno() As tcMensagemRetorno) As <System.Xml.Serialization.XmlElementAttribute("Consultarloterpsresposta")> String
            ' Blocks until the reply is read; failures raise an exception here and leave the ByRef
            ' list unassigned.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Consultarloterpsenvio})
            ' The ByRef list is taken from slot 1, after the return value in slot 0; if the
            ' response carries no list, the caller receives Nothing.
            Listamensagemretorno = CType(results(1),tcMensagemRetorno())
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ExecuteAsync(ByVal Consultarloterpsenvio As ConsultarLoteRpsEnvio)
            Me.ExecuteAsync(Consultarloterpsenvio, Nothing)
        End Sub
        
        Public Overloads Sub ExecuteAsync(ByVal Consultarloterpsenvio As ConsultarLoteRpsEnvio, ByVal userState As Object)
            ' The delegate is created once per client and kept for later calls.
            If (Me.ExecuteOperationCompleted Is Nothing) Then
                Me.ExecuteOperationCompleted = AddressOf Me.OnExecuteOperationCompleted
            End If
            ' userState travels with the call and comes back unchanged in the completion
            ' arguments, letting a handler match each completion to its request.
            Me.InvokeAsync("Execute", New Object() {Consultarloterpsenvio}, Me.ExecuteOperationCompleted, userState)
        End Sub
        
        Private Sub OnExecuteOperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler is attached; otherwise the result or error of
            ' the call is discarded.
            If (Not (Me.ExecuteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ExecuteCompleted(Me, New ExecuteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels only the pending call whose user state is this
        ''' same object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Nothing gives False. Otherwise the URL is parsed, and True is returned only for host
        ''' localhost, in any letter case, on port 1024 or above; for example, localhost on port 443
        ''' gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Parsing requires an absolute URI; a malformed setting throws UriFormatException
            ' here, including during construction.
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
    Public Class ConsultarLoteRpsEnvio
        
        Private prestadorField As tcIdentificacaoPrestador
        
        ''' <summary>
        ''' Kept as a string, so any leading zeros in the protocol are sent exactly as given;
        ''' Nothing omits the element.
        ''' </summary>
        Private protocoloField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Prestador() As tcIdentificacaoPrestador
            Get
                Return Me.prestadorField
            End Get
            Set
                Me.prestadorField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Protocolo() As String
            Get
                Return Me.protocoloField
            End Get
            Set
                Me.protocoloField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class tcIdentificacaoPrestador
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class tcMensagemRetorno
        
        ''' <summary>
        ''' An absent response element leaves the matching property as Nothing, so callers should
        ''' check each of the three before use.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ExecuteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the response string and index 1 the message array, the same order Execute
        ''' reads synchronously.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows a stored error, or reports cancellation, before casting, so a handler
                ' should check Error or Cancelled first to avoid an exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Listamensagemretorno() As tcMensagemRetorno()
            Get
                ' Repeats the failure check, so this property throws for a failed call even if
                ' Result was never read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),tcMensagemRetorno())
            End Get
        End Property
    End Class
End Namespace
