' Wraps a set of remote SOAP operations as a client class, where every operation takes an integer
' VersaoSchema and an XML string MensagemXML and returns the RetornoXML string from the reply.
' Each operation has two forms. The blocking form calls the base Invoke. The Async form calls
' InvokeAsync, routes completion through a cached SendOrPostCallback field to a private handler,
' and raises the matching Completed event. The constructor reads the endpoint from application
' settings. The shadowed Url and UseDefaultCredentials properties share the
' useDefaultCredentialsSetExplicitly flag, so default credentials switched on for a local endpoint
' are switched off again when the endpoint moves elsewhere, unless the caller chose them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace br.gov.sp.prefeitura.nfe
''' <summary>
''' The binding name and namespace given here are the ones every SoapDocumentMethod below is tied
''' to. DebuggerStepThrough makes the debugger step over these members instead of into them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="LoteNFeSoap", [Namespace]:="http://www.prefeitura.sp.gov.br/nfe")>  _
Public Class LoteNFe
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Each callback field stays Nothing until its operation's Async overload first runs, then
    ''' keeps pointing at the matching private On...OperationCompleted handler so later calls reuse
    ''' one delegate.
    ''' </summary>
    Private EnvioRPSOperationCompleted As System.Threading.SendOrPostCallback
    
    Private EnvioLoteRPSOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TesteEnvioLoteRPSOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CancelamentoNFeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ConsultaNFeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ConsultaNFeRecebidasOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ConsultaNFeEmitidasOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ConsultaLoteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ConsultaInformacoesLoteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ConsultaCNPJOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once the caller assigns UseDefaultCredentials through this class, or when the
    ''' constructor found a non-local endpoint. The Url setter clears default credentials only while
    ''' this is False.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    Public Sub New()
        MyBase.New
        ' Assigning through Me.Url goes through the shadowed setter below rather than straight to
        ' the base property.
        Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_br_gov_sp_prefeitura_nfe_LoteNFe
        ' A localhost endpoint on a port of 1024 or more gets default credentials. For example,
        ' host localhost with port 8080 takes this branch, while the same host on port 80 does
        ' not.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            ' Must follow the assignment above, because the shadowed UseDefaultCredentials setter
            ' has just set the flag to True. Resetting it marks the credentials as chosen by the
            ' constructor, which lets a later Url change undo them.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' With the flag True for a remote endpoint, the Url setter's clearing branch can never
            ' run, whatever addresses are assigned later.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows hides the base Url only for references typed as this class. Code that sets Url
    ''' through a base-class reference skips the credential reset below.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three conditions must hold: the current address is local, the credentials were
            ' set by the constructor rather than the caller, and the new address is not local.
            ' Moving from localhost port 8080 to another host clears default credentials, while
            ' moving between two local addresses leaves them. When the first two conditions hold,
            ' a value System.Uri cannot parse throws here, before the base address changes.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                MyBase.UseDefaultCredentials = false
            End If
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Any assignment through this property, even of the value already held, marks the choice as
    ''' explicit. After that, the Url setter no longer clears default credentials.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    Public Event EnvioRPSCompleted As EnvioRPSCompletedEventHandler
    
    Public Event EnvioLoteRPSCompleted As EnvioLoteRPSCompletedEventHandler
    
    Public Event TesteEnvioLoteRPSCompleted As TesteEnvioLoteRPSCompletedEventHandler
    
    Public Event CancelamentoNFeCompleted As CancelamentoNFeCompletedEventHandler
    
    Public Event ConsultaNFeCompleted As ConsultaNFeCompletedEventHandler
    
    Public Event ConsultaNFeRecebidasCompleted As ConsultaNFeRecebidasCompletedEventHandler
    
    Public Event ConsultaNFeEmitidasCompleted As ConsultaNFeEmitidasCompletedEventHandler
    
    Public Event ConsultaLoteCompleted As ConsultaLoteCompletedEventHandler
    
    Public Event ConsultaInformacoesLoteCompleted As ConsultaInformacoesLoteCompletedEventHandler
    
    Public Event ConsultaCNPJCompleted As ConsultaCNPJCompletedEventHandler
    
    ''' <summary>
    ''' Literal, wrapped document style: both parameters are written as child elements of
    ''' EnvioRPSRequest, and the RetornoXML child of the reply becomes the return value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.prefeitura.sp.gov.br/nfe/ws/envioRPS", RequestElementName:="EnvioRPSRequest", RequestNamespace:="http://www.prefeitura.sp.gov.br/nfe", ResponseNamespace:="http://www.prefeitura.sp.gov.br/nfe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function EnvioRPS(ByVal VersaoSchema As Integer, ByVal MensagemXML As String) As <System.Xml.Serialization.XmlElementAttribute("RetornoXML")> String
        ' Invoke finds the method to serialize by this name string, so the string must match the
        ' method carrying the SOAP attribute. It blocks until the reply arrives and returns the
        ' reply parts in order, of which only the first is used here.
        Dim results() As Object = Me.Invoke("EnvioRPS", New Object() {VersaoSchema, MensagemXML})
        ' The reply comes back as an XML string without further parsing, so reading its content is
        ' left to the caller.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Starts the call with userState Nothing, so the UserState seen by EnvioRPSCompleted handlers
    ''' is Nothing.
    ''' </summary>
    Public Overloads Sub EnvioRPSAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String)
        Me.EnvioRPSAsync(VersaoSchema, MensagemXML, Nothing)
    End Sub
    
    Public Overloads Sub EnvioRPSAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String, ByVal userState As Object)
        ' The delegate is built only on the first asynchronous call and then cached, so every
        ' later call hands the same callback to InvokeAsync.
        If (Me.EnvioRPSOperationCompleted Is Nothing) Then
            Me.EnvioRPSOperationCompleted = AddressOf Me.OnEnvioRPSOperationCompleted
        End If
        ' InvokeAsync returns at once and later calls the cached callback with an
        ' InvokeCompletedEventArgs for this call.
        Me.InvokeAsync("EnvioRPS", New Object() {VersaoSchema, MensagemXML}, Me.EnvioRPSOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the asynchronous call ends, whether it succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub OnEnvioRPSOperationCompleted(ByVal arg As Object)
        ' EnvioRPSCompletedEvent is the backing field VB declares for the event. With no handler
        ' attached, the result and any error are dropped silently.
        If (Not (Me.EnvioRPSCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied unchanged into the operation's
            ' own args type, so handlers receive a value typed for this operation.
            RaiseEvent EnvioRPSCompleted(Me, New EnvioRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same request shape as EnvioRPS. Only the SOAP action and the wrapper element
    ''' EnvioLoteRPSRequest differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.prefeitura.sp.gov.br/nfe/ws/envioLoteRPS", RequestElementName:="EnvioLoteRPSRequest", RequestNamespace:="http://www.prefeitura.sp.gov.br/nfe", ResponseNamespace:="http://www.prefeitura.sp.gov.br/nfe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function EnvioLoteRPS(ByVal VersaoSchema As Integer, ByVal MensagemXML As String) As <System.Xml.Serialization.XmlElementAttribute("RetornoXML")> String
        ' The name passed to Invoke must stay in step with the method name above.
        Dim results() As Object = Me.Invoke("EnvioLoteRPS", New Object() {VersaoSchema, MensagemXML})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub EnvioLoteRPSAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String)
        Me.EnvioLoteRPSAsync(VersaoSchema, MensagemXML, Nothing)
    End Sub
    
    ''' <summary>
    ''' Two overlapping EnvioLoteRPSAsync calls share one cached callback, so the UserState in the
    ''' Completed args is what tells their results apart.
    ''' </summary>
    Public Overloads Sub EnvioLoteRPSAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String, ByVal userState As Object)
        If (Me.EnvioLoteRPSOperationCompleted Is Nothing) Then
            Me.EnvioLoteRPSOperationCompleted = AddressOf Me.OnEnvioLoteRPSOperationCompleted
        End If
        Me.InvokeAsync("EnvioLoteRPS", New Object() {VersaoSchema, MensagemXML}, Me.EnvioLoteRPSOperationCompleted, userState)
    End Sub
    
    Private Sub OnEnvioLoteRPSOperationCompleted(ByVal arg As Object)
        ' Nothing is raised and no cast is made when no handler listens.
        If (Not (Me.EnvioLoteRPSCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent EnvioLoteRPSCompleted(Me, New EnvioLoteRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The last segment of this SOAP action is testeenvio, not the method name, so it cannot be
    ''' derived from the method name when the attribute is edited.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.prefeitura.sp.gov.br/nfe/ws/testeenvio", RequestElementName:="TesteEnvioLoteRPSRequest", RequestNamespace:="http://www.prefeitura.sp.gov.br/nfe", ResponseNamespace:="http://www.prefeitura.sp.gov.br/nfe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TesteEnvioLoteRPS(ByVal VersaoSchema As Integer, ByVal MensagemXML As String) As <System.Xml.Serialization.XmlElementAttribute("RetornoXML")> String
        ' Takes the same VersaoSchema and MensagemXML pair as EnvioLoteRPS and returns the
        ' RetornoXML string in the same way.
        Dim results() As Object = Me.Invoke("TesteEnvioLoteRPS", New Object() {VersaoSchema, MensagemXML})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub TesteEnvioLoteRPSAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String)
        Me.TesteEnvioLoteRPSAsync(VersaoSchema, MensagemXML, Nothing)
    End Sub
    
    ''' <summary>
    ''' The userState given here is carried through to TesteEnvioLoteRPSCompleted and is the object
    ''' to pass to CancelAsync for this call.
    ''' </summary>
    Public Overloads Sub TesteEnvioLoteRPSAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String, ByVal userState As Object)
        If (Me.TesteEnvioLoteRPSOperationCompleted Is Nothing) Then
            Me.TesteEnvioLoteRPSOperationCompleted = AddressOf Me.OnTesteEnvioLoteRPSOperationCompleted
        End If
        Me.InvokeAsync("TesteEnvioLoteRPS", New Object() {VersaoSchema, MensagemXML}, Me.TesteEnvioLoteRPSOperationCompleted, userState)
    End Sub
    
    Private Sub OnTesteEnvioLoteRPSOperationCompleted(ByVal arg As Object)
        ' The arg received is the InvokeCompletedEventArgs that InvokeAsync produced, so the CType
        ' below relies on that type.
        If (Not (Me.TesteEnvioLoteRPSCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TesteEnvioLoteRPSCompleted(Me, New TesteEnvioLoteRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapper element CancelamentoNFeRequest, with the response read from the same namespace as
    ''' the request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.prefeitura.sp.gov.br/nfe/ws/cancelamentoNFe", RequestElementName:="CancelamentoNFeRequest", RequestNamespace:="http://www.prefeitura.sp.gov.br/nfe", ResponseNamespace:="http://www.prefeitura.sp.gov.br/nfe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CancelamentoNFe(ByVal VersaoSchema As Integer, ByVal MensagemXML As String) As <System.Xml.Serialization.XmlElementAttribute("RetornoXML")> String
        ' Any fault raised by Invoke propagates out of CancelamentoNFe, since nothing here catches
        ' it.
        Dim results() As Object = Me.Invoke("CancelamentoNFe", New Object() {VersaoSchema, MensagemXML})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub CancelamentoNFeAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String)
        Me.CancelamentoNFeAsync(VersaoSchema, MensagemXML, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily binds OnCancelamentoNFeOperationCompleted on first use, then starts the call without
    ''' waiting for it.
    ''' </summary>
    Public Overloads Sub CancelamentoNFeAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String, ByVal userState As Object)
        If (Me.CancelamentoNFeOperationCompleted Is Nothing) Then
            Me.CancelamentoNFeOperationCompleted = AddressOf Me.OnCancelamentoNFeOperationCompleted
        End If
        Me.InvokeAsync("CancelamentoNFe", New Object() {VersaoSchema, MensagemXML}, Me.CancelamentoNFeOperationCompleted, userState)
    End Sub
    
    Private Sub OnCancelamentoNFeOperationCompleted(ByVal arg As Object)
        ' Handlers must check Error and Cancelled before reading results, because this raises the
        ' event in every outcome.
        If (Not (Me.CancelamentoNFeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CancelamentoNFeCompleted(Me, New CancelamentoNFeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapper element ConsultaNFeRequest. The query content itself travels inside MensagemXML.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.prefeitura.sp.gov.br/nfe/ws/consultaNFe", RequestElementName:="ConsultaNFeRequest", RequestNamespace:="http://www.prefeitura.sp.gov.br/nfe", ResponseNamespace:="http://www.prefeitura.sp.gov.br/nfe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultaNFe(ByVal VersaoSchema As Integer, ByVal MensagemXML As String) As <System.Xml.Serialization.XmlElementAttribute("RetornoXML")> String
        ' The first reply part is the RetornoXML string. Any other parts are ignored.
        Dim results() As Object = Me.Invoke("ConsultaNFe", New Object() {VersaoSchema, MensagemXML})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultaNFeAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String)
        Me.ConsultaNFeAsync(VersaoSchema, MensagemXML, Nothing)
    End Sub
    
    ''' <summary>
    ''' Follows the same lazy callback binding as the other Async overloads. Renaming the handler
    ''' requires changing the AddressOf here.
    ''' </summary>
    Public Overloads Sub ConsultaNFeAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String, ByVal userState As Object)
        If (Me.ConsultaNFeOperationCompleted Is Nothing) Then
            Me.ConsultaNFeOperationCompleted = AddressOf Me.OnConsultaNFeOperationCompleted
        End If
        Me.InvokeAsync("ConsultaNFe", New Object() {VersaoSchema, MensagemXML}, Me.ConsultaNFeOperationCompleted, userState)
    End Sub
    
    Private Sub OnConsultaNFeOperationCompleted(ByVal arg As Object)
        ' Skips building the args object entirely when ConsultaNFeCompleted has no subscribers.
        If (Not (Me.ConsultaNFeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultaNFeCompleted(Me, New ConsultaNFeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapper element ConsultaNFeRecebidasRequest.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.prefeitura.sp.gov.br/nfe/ws/consultaNFeRecebidas", RequestElementName:="ConsultaNFeRecebidasRequest", RequestNamespace:="http://www.prefeitura.sp.gov.br/nfe", ResponseNamespace:="http://www.prefeitura.sp.gov.br/nfe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultaNFeRecebidas(ByVal VersaoSchema As Integer, ByVal MensagemXML As String) As <System.Xml.Serialization.XmlElementAttribute("RetornoXML")> String
        ' The operation name string here must equal the method name above, or Invoke cannot find
        ' its serialization metadata.
        Dim results() As Object = Me.Invoke("ConsultaNFeRecebidas", New Object() {VersaoSchema, MensagemXML})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultaNFeRecebidasAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String)
        Me.ConsultaNFeRecebidasAsync(VersaoSchema, MensagemXML, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches OnConsultaNFeRecebidasOperationCompleted in its own field, kept apart from the other
    ''' operations' callbacks.
    ''' </summary>
    Public Overloads Sub ConsultaNFeRecebidasAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String, ByVal userState As Object)
        If (Me.ConsultaNFeRecebidasOperationCompleted Is Nothing) Then
            Me.ConsultaNFeRecebidasOperationCompleted = AddressOf Me.OnConsultaNFeRecebidasOperationCompleted
        End If
        Me.InvokeAsync("ConsultaNFeRecebidas", New Object() {VersaoSchema, MensagemXML}, Me.ConsultaNFeRecebidasOperationCompleted, userState)
    End Sub
    
    Private Sub OnConsultaNFeRecebidasOperationCompleted(ByVal arg As Object)
        ' The event is raised through its backing field check, so removing every handler turns
        ' completion into a no-op.
        If (Not (Me.ConsultaNFeRecebidasCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultaNFeRecebidasCompleted(Me, New ConsultaNFeRecebidasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapper element ConsultaNFeEmitidasRequest, with the same literal, wrapped encoding as the
    ''' other operations.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.prefeitura.sp.gov.br/nfe/ws/consultaNFeEmitidas", RequestElementName:="ConsultaNFeEmitidasRequest", RequestNamespace:="http://www.prefeitura.sp.gov.br/nfe", ResponseNamespace:="http://www.prefeitura.sp.gov.br/nfe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultaNFeEmitidas(ByVal VersaoSchema As Integer, ByVal MensagemXML As String) As <System.Xml.Serialization.XmlElementAttribute("RetornoXML")> String
        Dim results() As Object = Me.Invoke("ConsultaNFeEmitidas", New Object() {VersaoSchema, MensagemXML})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultaNFeEmitidasAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String)
        Me.ConsultaNFeEmitidasAsync(VersaoSchema, MensagemXML, Nothing)
    End Sub
    
    ''' <summary>
    ''' The delegate is created once per client instance, not once per call.
    ''' </summary>
    Public Overloads Sub ConsultaNFeEmitidasAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String, ByVal userState As Object)
        If (Me.ConsultaNFeEmitidasOperationCompleted Is Nothing) Then
            Me.ConsultaNFeEmitidasOperationCompleted = AddressOf Me.OnConsultaNFeEmitidasOperationCompleted
        End If
        Me.InvokeAsync("ConsultaNFeEmitidas", New Object() {VersaoSchema, MensagemXML}, Me.ConsultaNFeEmitidasOperationCompleted, userState)
    End Sub
    
    Private Sub OnConsultaNFeEmitidasOperationCompleted(ByVal arg As Object)
        ' Wraps the base completion data in ConsultaNFeEmitidasCompletedEventArgs before raising
        ' the event.
        If (Not (Me.ConsultaNFeEmitidasCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultaNFeEmitidasCompleted(Me, New ConsultaNFeEmitidasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapper element ConsultaLoteRequest.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.prefeitura.sp.gov.br/nfe/ws/consultaLote", RequestElementName:="ConsultaLoteRequest", RequestNamespace:="http://www.prefeitura.sp.gov.br/nfe", ResponseNamespace:="http://www.prefeitura.sp.gov.br/nfe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultaLote(ByVal VersaoSchema As Integer, ByVal MensagemXML As String) As <System.Xml.Serialization.XmlElementAttribute("RetornoXML")> String
        Dim results() As Object = Me.Invoke("ConsultaLote", New Object() {VersaoSchema, MensagemXML})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultaLoteAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String)
        Me.ConsultaLoteAsync(VersaoSchema, MensagemXML, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the call and returns. The result reaches callers only through ConsultaLoteCompleted.
    ''' </summary>
    Public Overloads Sub ConsultaLoteAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String, ByVal userState As Object)
        If (Me.ConsultaLoteOperationCompleted Is Nothing) Then
            Me.ConsultaLoteOperationCompleted = AddressOf Me.OnConsultaLoteOperationCompleted
        End If
        Me.InvokeAsync("ConsultaLote", New Object() {VersaoSchema, MensagemXML}, Me.ConsultaLoteOperationCompleted, userState)
    End Sub
    
    Private Sub OnConsultaLoteOperationCompleted(ByVal arg As Object)
        ' With no subscriber, a failed ConsultaLote call goes unnoticed.
        If (Not (Me.ConsultaLoteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultaLoteCompleted(Me, New ConsultaLoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapper element ConsultaInformacoesLoteRequest.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.prefeitura.sp.gov.br/nfe/ws/consultaInformacoesLote", RequestElementName:="ConsultaInformacoesLoteRequest", RequestNamespace:="http://www.prefeitura.sp.gov.br/nfe", ResponseNamespace:="http://www.prefeitura.sp.gov.br/nfe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultaInformacoesLote(ByVal VersaoSchema As Integer, ByVal MensagemXML As String) As <System.Xml.Serialization.XmlElementAttribute("RetornoXML")> String
        Dim results() As Object = Me.Invoke("ConsultaInformacoesLote", New Object() {VersaoSchema, MensagemXML})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultaInformacoesLoteAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String)
        Me.ConsultaInformacoesLoteAsync(VersaoSchema, MensagemXML, Nothing)
    End Sub
    
    ''' <summary>
    ''' Reuses the cached ConsultaInformacoesLote callback after the first call.
    ''' </summary>
    Public Overloads Sub ConsultaInformacoesLoteAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String, ByVal userState As Object)
        If (Me.ConsultaInformacoesLoteOperationCompleted Is Nothing) Then
            Me.ConsultaInformacoesLoteOperationCompleted = AddressOf Me.OnConsultaInformacoesLoteOperationCompleted
        End If
        Me.InvokeAsync("ConsultaInformacoesLote", New Object() {VersaoSchema, MensagemXML}, Me.ConsultaInformacoesLoteOperationCompleted, userState)
    End Sub
    
    Private Sub OnConsultaInformacoesLoteOperationCompleted(ByVal arg As Object)
        ' Casts the callback argument to InvokeCompletedEventArgs to reach the results and error.
        If (Not (Me.ConsultaInformacoesLoteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultaInformacoesLoteCompleted(Me, New ConsultaInformacoesLoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapper element ConsultaCNPJRequest. This is the last operation bound to this client.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.prefeitura.sp.gov.br/nfe/ws/consultaCNPJ", RequestElementName:="ConsultaCNPJRequest", RequestNamespace:="http://www.prefeitura.sp.gov.br/nfe", ResponseNamespace:="http://www.prefeitura.sp.gov.br/nfe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultaCNPJ(ByVal VersaoSchema As Integer, ByVal MensagemXML As String) As <System.Xml.Serialization.XmlElementAttribute("RetornoXML")> String
        Dim results() As Object = Me.Invoke("ConsultaCNPJ", New Object() {VersaoSchema, MensagemXML})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultaCNPJAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String)
        Me.ConsultaCNPJAsync(VersaoSchema, MensagemXML, Nothing)
    End Sub
    
    ''' <summary>
    ''' Binds OnConsultaCNPJOperationCompleted on first use, then passes the caller's userState
    ''' through unchanged.
    ''' </summary>
    Public Overloads Sub ConsultaCNPJAsync(ByVal VersaoSchema As Integer, ByVal MensagemXML As String, ByVal userState As Object)
        If (Me.ConsultaCNPJOperationCompleted Is Nothing) Then
            Me.ConsultaCNPJOperationCompleted = AddressOf Me.OnConsultaCNPJOperationCompleted
        End If
        Me.InvokeAsync("ConsultaCNPJ", New Object() {VersaoSchema, MensagemXML}, Me.ConsultaCNPJOperationCompleted, userState)
    End Sub
    
    Private Sub OnConsultaCNPJOperationCompleted(ByVal arg As Object)
        ' ConsultaCNPJCompletedEvent is Nothing until some handler is added with AddHandler or
        ' Handles.
        If (Not (Me.ConsultaCNPJCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultaCNPJCompleted(Me, New ConsultaCNPJCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Forwards to the base class. The userState must be the same object given to an Async overload
    ''' for that call to be cancelled, after which its Completed event reports Cancelled.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Counts an address as local only when its host is localhost (ignoring case) and its port is
    ''' 1024 or more. Nothing or the String.Empty reference yields False without parsing.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' System.Uri throws on a relative or malformed address, and that exception propagates out
        ' of the constructor or the Url setter.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

End Namespace
