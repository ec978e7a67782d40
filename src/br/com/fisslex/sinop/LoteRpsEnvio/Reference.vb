' Holds SOAP client classes for three remote operations, WS_RecepcionarLoteRps, WS_CancelarNfse
' and WS_ConsultaNfse, each in its own namespace and each built on SoapHttpClientProtocol. Every
' client reads its endpoint from application settings and turns on default credentials only when
' that endpoint is localhost on a port of 1024 or higher. A shadowed Url setter can later turn
' those credentials off again, guided by a shared flag. Each client offers a blocking Execute and
' an event-based ExecuteAsync; completions pass through a cached callback into that namespace's
' own ExecuteCompletedEventArgs. The first two clients exchange plain strings, while the query
' client sends a ConsultarNfseEnvio object graph and gets back a string plus an array of
' tcMensagemRetorno.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace br.com.fisslex.sinop.LoteRpsEnvio
    
    ''' <summary>
    ''' Client for the batch-submission operation. Both the request and the reply are single
    ''' strings, so any markup inside them travels as escaped text content, and callers must build
    ''' and parse it themselves.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WS_RecepcionarLoteRpsSoapBinding", [Namespace]:="FISS-LEX")>  _
    Public Class WS_RecepcionarLoteRps
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate shared by every ExecuteAsync call on this instance; it is created on
        ''' the first asynchronous call and reused after that.
        ''' </summary>
        Private ExecuteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor itself turned on default credentials for a local
        ''' endpoint; while it stays False, the Url setter may switch those credentials off again
        ''' when the endpoint moves away from localhost.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This assignment runs the shadowed Url setter below rather than the base one, so the
            ' endpoint comes from the settings key specific to this service.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_fisslex_sinop_WS_RecepcionarLoteRps
            ' For example, an endpoint on localhost at port 8080 enables default credentials; a
            ' remote host, or localhost on port 80, leaves the base default unchanged.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Order matters here: the shadowed setter on the previous line has just marked the
                ' choice as explicit, so the flag is cleared afterwards. Without this, a later
                ' move to a remote Url would keep sending default credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint, marking the choice as explicit means the Url setter
                ' never touches credentials for the life of the instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared with Shadows rather than Overrides, so code that sets Url through a
        ''' SoapHttpClientProtocol-typed reference skips the credential reset below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: built with a localhost endpoint on port 8080, credentials are on and
                ' the flag is False; setting Url to a remote address then meets all three tests,
                ' so default credentials are switched off. If the caller had set
                ' UseDefaultCredentials, or the new address is also local on a high port, nothing
                ' changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through the
                    ' shadowed setter would mark the choice as explicit and block later automatic
                    ' resets.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Applied last because the test above reads the old address from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any caller assignment, including False, turns off the automatic reset in the Url
                ' setter from now on.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only at the end of ExecuteAsync calls; the blocking Execute never raises it.
        ''' </summary>
        Public Event ExecuteCompleted As ExecuteCompletedEventHandler
        
        ''' <summary>
        ''' Fixes the SOAPAction value and the wrapper element names for the request and the
        ''' response in literal, wrapped style. The argument becomes a child of the request wrapper,
        ''' and the reply is read from the element named on the return type. Renaming any of these
        ''' breaks matching with the server's messages.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("FISS-LEXaction/AWS_RECEPCIONARLOTERPS.Execute", RequestElementName:="WS_RecepcionarLoteRps.Execute", RequestNamespace:="FISS-LEX", ResponseElementName:="WS_RecepcionarLoteRps.ExecuteResponse", ResponseNamespace:="FISS-LEX", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Enviarloterpsenvio As String) As <System.Xml.Serialization.XmlElementAttribute("Enviarloterpsresposta")> String
            ' Invoke finds this method's attributes through the name "Execute", serializes the
            ' argument, and blocks until the reply arrives; a SOAP fault surfaces as a
            ' SoapException. The return value sits at index 0.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Enviarloterpsenvio})
            ' If the reply lacks the result element, this returns Nothing instead of throwing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ExecuteAsync(ByVal Enviarloterpsenvio As String)
            ' Passes Nothing as the user state, so the completion event carries no caller token.
            Me.ExecuteAsync(Enviarloterpsenvio, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the reply arrives later through ExecuteCompleted, with userState handed
        ''' back so callers can match replies to requests.
        ''' </summary>
        Public Overloads Sub ExecuteAsync(ByVal Enviarloterpsenvio As String, ByVal userState As Object)
            If (Me.ExecuteOperationCompleted Is Nothing) Then
                Me.ExecuteOperationCompleted = AddressOf Me.OnExecuteOperationCompleted
            End If
            ' userState is also the key that CancelAsync uses to find this pending call.
            Me.InvokeAsync("Execute", New Object() {Enviarloterpsenvio}, Me.ExecuteOperationCompleted, userState)
        End Sub
        
        Private Sub OnExecuteOperationCompleted(ByVal arg As Object)
            ' ExecuteCompletedEvent is the hidden backing field of the event. When no handler is
            ' attached, the completed call is dropped, together with any error it carried.
            If (Not (Me.ExecuteCompletedEvent) Is Nothing) Then
                ' The cast holds because only InvokeAsync, called from ExecuteAsync, receives this
                ' callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged; the Result
                ' property of the new args decides whether reading it throws.
                RaiseEvent ExecuteCompleted(Me, New ExecuteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels only the pending call started with this same userState object.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A null or empty address counts as not local, and no Uri is built.
                Return false
            End If
            ' A relative or malformed address makes this constructor throw UriFormatException,
            ' which escapes through the Url setter or the class constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When the address gives no port, Uri fills in the scheme default, such as 80 or 443,
            ' which is below 1024.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Completion data for the batch client; it keeps the raw result array and exposes element 0 as
    ''' the reply string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ExecuteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create it; here that is
        ''' OnExecuteOperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call was cancelled or ended with an error, so handlers should
                ' check Cancelled and Error before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace

Namespace br.com.fisslex.sinop.NfseCancelar
    
    ''' <summary>
    ''' Client for the cancellation operation. It follows the same credential and asynchronous rules
    ''' as the batch client, with its own settings key, SOAPAction and wrapper names, and it also
    ''' exchanges single strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WS_CancelarNfseSoapBinding", [Namespace]:="FISS-LEX")>  _
    Public Class WS_CancelarNfse
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private ExecuteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter, using the settings key for the cancellation
            ' endpoint.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_fisslex_sinop_NfseCancelar_WS_CancelarNfse
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Cleared after the shadowed setter has marked the choice as explicit, so a later
                ' move to a remote Url can still drop default credentials.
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
                ' Resets default credentials only when leaving a local high-port endpoint that the
                ' constructor chose by itself.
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
        
        Public Event ExecuteCompleted As ExecuteCompletedEventHandler
        
        ''' <summary>
        ''' The reply is read from an element named Cancelarnfseresposta; the server's response must
        ''' use exactly that name and the wrapper names here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("FISS-LEXaction/AWS_CANCELARNFSE.Execute", RequestElementName:="WS_CancelarNfse.Execute", RequestNamespace:="FISS-LEX", ResponseElementName:="WS_CancelarNfse.ExecuteResponse", ResponseNamespace:="FISS-LEX", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Cancelarnfseenvio As String) As <System.Xml.Serialization.XmlElementAttribute("Cancelarnfseresposta")> String
            ' Blocks until the reply arrives; a SOAP fault surfaces as an exception instead of a
            ' return value.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Cancelarnfseenvio})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ExecuteAsync(ByVal Cancelarnfseenvio As String)
            Me.ExecuteAsync(Cancelarnfseenvio, Nothing)
        End Sub
        
        Public Overloads Sub ExecuteAsync(ByVal Cancelarnfseenvio As String, ByVal userState As Object)
            If (Me.ExecuteOperationCompleted Is Nothing) Then
                Me.ExecuteOperationCompleted = AddressOf Me.OnExecuteOperationCompleted
            End If
            ' The callback created once above is reused for every pending call on this instance.
            Me.InvokeAsync("Execute", New Object() {Cancelarnfseenvio}, Me.ExecuteOperationCompleted, userState)
        End Sub
        
        Private Sub OnExecuteOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result and any error of the call are dropped.
            If (Not (Me.ExecuteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ExecuteCompleted(Me, New ExecuteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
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
            ' A malformed or relative address throws here, before any port or host check.
            Dim wsUri As System.Uri = New System.Uri(url)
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
    Public Class ExecuteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call failed or was cancelled, instead of returning the reply
                ' string.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace

Namespace br.com.fisslex.sinop.NfseConsulta
    
    ''' <summary>
    ''' Client for the query operation. Unlike the other two clients, it sends a ConsultarNfseEnvio
    ''' object that XmlSerializer turns into elements, and it returns two response parts: a string
    ''' and an array of tcMensagemRetorno.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WS_ConsultaNfseSoapBinding", [Namespace]:="FISS-LEX")>  _
    Public Class WS_ConsultaNfse
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private ExecuteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter, using the settings key for the query endpoint.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_fisslex_sinop_NfseConsulta_WS_ConsultaNfse
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the credential assignment above, which set the flag to True.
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
                ' Same rule as the other clients: the automatic reset happens only while the flag
                ' is False.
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
        
        Public Event ExecuteCompleted As ExecuteCompletedEventHandler
        
        ''' <summary>
        ''' The reply has two parts: the returned string and Listamensagemretorno. Array items are
        ''' read as unqualified elements, and IsNullable False means items never carry nil markers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("FISS-LEXaction/AWS_CONSULTANFSE.Execute", RequestElementName:="WS_ConsultaNfse.Execute", RequestNamespace:="FISS-LEX", ResponseElementName:="WS_ConsultaNfse.ExecuteResponse", ResponseNamespace:="FISS-LEX", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Consultarnfseenvio As ConsultarNfseEnvio, <System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)> ByRef Listamensagemretorno() As tcMensagemRetorno) As <System.Xml.Serialization.XmlElementAttribute("Consultarnfseresposta")> String
            ' Only the request object is sent; whatever array the caller passes by reference is
            ' ignored and then overwritten.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Consultarnfseenvio})
            ' Index 1 holds the message array, and it is Nothing when the reply carries no message
            ' list.
            Listamensagemretorno = CType(results(1),tcMensagemRetorno())
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ExecuteAsync(ByVal Consultarnfseenvio As ConsultarNfseEnvio)
            Me.ExecuteAsync(Consultarnfseenvio, Nothing)
        End Sub
        
        Public Overloads Sub ExecuteAsync(ByVal Consultarnfseenvio As ConsultarNfseEnvio, ByVal userState As Object)
            If (Me.ExecuteOperationCompleted Is Nothing) Then
                Me.ExecuteOperationCompleted = AddressOf Me.OnExecuteOperationCompleted
            End If
            ' Completion data includes both response parts, available as Result and
            ' Listamensagemretorno on the event args.
            Me.InvokeAsync("Execute", New Object() {Consultarnfseenvio}, Me.ExecuteOperationCompleted, userState)
        End Sub
        
        Private Sub OnExecuteOperationCompleted(ByVal arg As Object)
            ' Without a handler, the returned messages are lost along with the string result.
            If (Not (Me.ExecuteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ExecuteCompleted(Me, New ExecuteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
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
            ' Only the literal host name localhost counts as local; a loopback IP address never
            ' enables default credentials.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Query criteria sent as the request body. Each property becomes an unqualified child element;
    ''' reference-type properties left as Nothing are omitted from the message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class ConsultarNfseEnvio
        
        Private prestadorField As tcIdentificacaoPrestador
        
        ''' <summary>
        ''' An Integer with no matching Specified member, so it is always serialized and written as
        ''' 0 when never set.
        ''' </summary>
        Private numeroNfseField As Integer
        
        ''' <summary>
        ''' Left as Nothing, the emission-period element is omitted entirely.
        ''' </summary>
        Private periodoEmissaoField As ABRASFConsultarNfseEnvioPeriodoEmissao
        
        Private tomadorField As tcIdentificacaoTomador
        
        Private intermediarioServicoField As tcIdentificacaoIntermediarioServico
        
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
        Public Property NumeroNfse() As Integer
            Get
                Return Me.numeroNfseField
            End Get
            Set
                Me.numeroNfseField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PeriodoEmissao() As ABRASFConsultarNfseEnvioPeriodoEmissao
            Get
                Return Me.periodoEmissaoField
            End Get
            Set
                Me.periodoEmissaoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Tomador() As tcIdentificacaoTomador
            Get
                Return Me.tomadorField
            End Get
            Set
                Me.tomadorField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property IntermediarioServico() As tcIdentificacaoIntermediarioServico
            Get
                Return Me.intermediarioServicoField
            End Get
            Set
                Me.intermediarioServicoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Identifies the provider through two strings; each one that is Nothing is left out of the
    ''' message.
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
    ''' Filled by deserialization of each item in the query reply's message list. Any of its three
    ''' strings is Nothing when the server leaves that element out.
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
    ''' Intermediary identification with a nested tcCpfCnpj; each reference-type property that is
    ''' Nothing is omitted from the message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class tcIdentificacaoIntermediarioServico
        
        Private razaoSocialField As String
        
        Private cpfCnpjField As tcCpfCnpj
        
        Private inscricaoMunicipalField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RazaoSocial() As String
            Get
                Return Me.razaoSocialField
            End Get
            Set
                Me.razaoSocialField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CpfCnpj() As tcCpfCnpj
            Get
                Return Me.cpfCnpjField
            End Get
            Set
                Me.cpfCnpjField = value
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
    ''' Nothing here stops both Cpf and Cnpj from being set; each non-null value is written, Cpf
    ''' first, in declaration order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class tcCpfCnpj
        
        Private cpfField As String
        
        Private cnpjField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Cpf() As String
            Get
                Return Me.cpfField
            End Get
            Set
                Me.cpfField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Cnpj() As String
            Get
                Return Me.cnpjField
            End Get
            Set
                Me.cnpjField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Taker identification that reuses tcCpfCnpj for its document numbers, plus two registration
    ''' strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="FISS-LEX")>  _
    Public Class tcIdentificacaoTomador
        
        Private cpfCnpjField As tcCpfCnpj
        
        Private inscricaoMunicipalField As String
        
        Private inscricaoEstadualField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CpfCnpj() As tcCpfCnpj
            Get
                Return Me.cpfCnpjField
            End Get
            Set
                Me.cpfCnpjField = value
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
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property InscricaoEstadual() As String
            Get
                Return Me.inscricaoEstadualField
            End Get
            Set
                Me.inscricaoEstadualField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' TypeName pins the schema type name with its dot, so the class can be renamed without
    ''' changing the XML, but the TypeName string must stay as it is.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ABRASFConsultarNfseEnvio.PeriodoEmissao", [Namespace]:="FISS-LEX")>  _
    Public Class ABRASFConsultarNfseEnvioPeriodoEmissao
        
        ''' <summary>
        ''' With IsNullable True, a date left as Nothing is still written as an element marked
        ''' xsi:nil rather than being omitted. A set value is written as an xs:dateTime that
        ''' includes the time of day.
        ''' </summary>
        Private dataInicialField As System.Nullable(Of Date)
        
        Private dataFinalField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property DataInicial() As System.Nullable(Of Date)
            Get
                Return Me.dataInicialField
            End Get
            Set
                Me.dataInicialField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property DataFinal() As System.Nullable(Of Date)
            Get
                Return Me.dataFinalField
            End Get
            Set
                Me.dataFinalField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for the query client. Both properties read from the stored array and apply
    ''' the same rule of throwing on failure or cancellation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ExecuteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 0 is the reply string, matching what Execute returns.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Listamensagemretorno() As tcMensagemRetorno()
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 1 is the message array, the asynchronous counterpart of Execute's ByRef
                ' parameter.
                Return CType(Me.results(1),tcMensagemRetorno())
            End Get
        End Property
    End Class
End Namespace
