' A SOAP client for one remote operation, Execute, which sends a ConsultarSituacaoLoteRpsEnvio (a
' provider identification plus a Protocolo string) and returns a ConsultarSituacaoLoteRpsResposta
' (a lote number, a Situacao value and a list of return messages). The synchronous path goes
' through Invoke. The asynchronous path goes from ExecuteAsync through InvokeAsync to
' OnExecuteOperationCompleted, which wraps the outcome in ExecuteCompletedEventArgs and raises
' ExecuteCompleted. Url and UseDefaultCredentials share the useDefaultCredentialsSetExplicitly
' flag. Default credentials are switched on by themselves only for a localhost endpoint on port
' 1024 or above, and switched off again when Url moves away, unless the caller assigned them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.fisslex.sinop.SituacaoLoteRpsConsulta
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WS_ConsultarSituacaoLoteRpsSoapBinding", [Namespace]:="FISS-LEX")>  _
    Public Class WS_ConsultarSituacaoLoteRps
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The completion callback is created on the first ExecuteAsync call and reused by every
        ''' later asynchronous call on this instance.
        ''' </summary>
        Private ExecuteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor turned on default credentials because the URL was local.
        ''' The Url setter reads it to decide whether it may undo that choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This assignment passes through the shadowed Url setter below, not straight to the
            ' base property.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_fisslex_sinop_SituacaoLoteRpsConsulta_WS_ConsultarSituacaoLoteRps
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
                ' Credentials are reset only when all three conditions hold. For example, moving
                ' from localhost:8080, where the constructor enabled them, to a remote host turns
                ' them off. A value the caller set survives any URL change.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so the shadowed setter does not mark
                    ' the choice as explicit.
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
                ' Any caller assignment, even false, marks the choice as explicit, so later Url
                ' changes leave it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only from OnExecuteOperationCompleted, once per finished asynchronous call.
        ''' </summary>
        Public Event ExecuteCompleted As ExecuteCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal, wrapped style. The argument is sent inside a
        ''' WS_ConsultarSituacaoLoteRps.Execute element in the FISS-LEX namespace, and the reply is
        ''' read from WS_ConsultarSituacaoLoteRps.ExecuteResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("FISS-LEXaction/AWS_CONSULTARSITUACAOLOTERPS.Execute", RequestElementName:="WS_ConsultarSituacaoLoteRps.Execute", RequestNamespace:="FISS-LEX", ResponseElementName:="WS_ConsultarSituacaoLoteRps.ExecuteResponse", ResponseNamespace:="FISS-LEX", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Consultarsituacaoloterpsenvio As ConsultarSituacaoLoteRpsEnvio) As <System.Xml.Serialization.XmlElementAttribute("Consultarsituacaoloterpsresposta")> ConsultarSituacaoLoteRpsResposta
            ' Invoke serializes the single argument, blocks until the reply arrives, and throws on
            ' a SOAP fault or transport error. The first result is the deserialized
            ' Consultarsituacaoloterpsresposta element.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Consultarsituacaoloterpsenvio})
            Return CType(results(0),ConsultarSituacaoLoteRpsResposta)
        End Function
        
        Public Overloads Sub ExecuteAsync(ByVal Consultarsituacaoloterpsenvio As ConsultarSituacaoLoteRpsEnvio)
            ' Starts the call with no user state.
            Me.ExecuteAsync(Consultarsituacaoloterpsenvio, Nothing)
        End Sub
        
        Public Overloads Sub ExecuteAsync(ByVal Consultarsituacaoloterpsenvio As ConsultarSituacaoLoteRpsEnvio, ByVal userState As Object)
            ' Lazy creation of the callback keeps a single delegate for this instance.
            If (Me.ExecuteOperationCompleted Is Nothing) Then
                Me.ExecuteOperationCompleted = AddressOf Me.OnExecuteOperationCompleted
            End If
            ' userState comes back in the event arguments and is the key CancelAsync uses to find
            ' this call.
            Me.InvokeAsync("Execute", New Object() {Consultarsituacaoloterpsenvio}, Me.ExecuteOperationCompleted, userState)
        End Sub
        
        Private Sub OnExecuteOperationCompleted(ByVal arg As Object)
            ' When no handler is subscribed, the completed call is dropped and its result or error
            ' is never read.
            If (Not (Me.ExecuteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through unchanged.
                ' ExecuteCompletedEventArgs.Result rethrows them when read.
                RaiseEvent ExecuteCompleted(Me, New ExecuteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call that was started with the same userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns true only for the host localhost, in any letter case, on a port of 1024 or
        ''' above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw, and that exception
            ' reaches the caller of the constructor or of the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' A URL without an explicit port takes its scheme default, such as 80 for http or 443
            ' for https, so it never counts as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' The request body. Prestador and Protocolo are written as child elements in the order
    ''' declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class ConsultarSituacaoLoteRpsEnvio
        
        Private prestadorField As tcIdentificacaoPrestador
        
        Private protocoloField As String
        
        ''' <summary>
        ''' Unqualified form writes the child element without a namespace, even though the type
        ''' itself is in FISS-LEX.
        ''' </summary>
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
    
    ''' <summary>
    ''' Identifies the provider by Cnpj and InscricaoMunicipal. Both are sent exactly as assigned,
    ''' with no format check here.
    ''' </summary>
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
    
    ''' <summary>
    ''' One message returned by the service: a Codigo, the Mensagem text and a suggested Correcao,
    ''' all as plain strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class tcMensagemRetorno
        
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
    
    ''' <summary>
    ''' The reply to Execute, read from the response element Execute declares.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class ConsultarSituacaoLoteRpsResposta
        
        ''' <summary>
        ''' If the element is absent from the reply, this stays 0.
        ''' </summary>
        Private numeroLoteField As Integer
        
        ''' <summary>
        ''' Signed byte, so the XML value must lie between -128 and 127 or deserialization fails.
        ''' </summary>
        Private situacaoField As SByte
        
        Private listaMensagemRetornoField() As tcMensagemRetorno
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property NumeroLote() As Integer
            Get
                Return Me.numeroLoteField
            End Get
            Set
                Me.numeroLoteField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Situacao() As SByte
            Get
                Return Me.situacaoField
            End Get
            Set
                Me.situacaoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read from a ListaMensagemRetorno wrapper with one tcMensagemRetorno child per message. A
        ''' null array entry is left out rather than written as nil. If the wrapper is absent, the
        ''' property stays Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property ListaMensagemRetorno() As tcMensagemRetorno()
            Get
                Return Me.listaMensagemRetornoField
            End Get
            Set
                Me.listaMensagemRetornoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of one ExecuteAsync call to ExecuteCompleted handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ExecuteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw results array from InvokeCompletedEventArgs. Index 0 holds the response when the
        ''' call succeeded.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ConsultarSituacaoLoteRpsResposta
            Get
                ' Throws when the call failed or was cancelled, so a handler must check Error or
                ' Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' The same cast the synchronous Execute applies to the first result.
                Return CType(Me.results(0),ConsultarSituacaoLoteRpsResposta)
            End Get
        End Property
    End Class
End Namespace
