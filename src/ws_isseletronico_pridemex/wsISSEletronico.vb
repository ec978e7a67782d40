' Wraps a SOAP web service for sending, testing, querying and cancelling invoice batches, and for
' looking up service types and activity items. Each operation has a blocking method that returns
' the reply string, plus two Async overloads that start the same call and later raise a matching
' Completed event through a private callback. The endpoint comes from application settings in the
' constructor. The Url and UseDefaultCredentials properties share one flag so that default
' credentials switched on for a localhost endpoint are switched off again when the endpoint moves
' elsewhere.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ws_isseletronico_pridemex
    
    ''' <summary>
    ''' All transport, serialization and async bookkeeping comes from SoapHttpClientProtocol. The
    ''' binding attribute names the SOAP binding and namespace that the per-operation attributes
    ''' below resolve against.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="wsISSEletronicoSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class wsISSEletronico
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each callback field starts as Nothing and is filled on the first Async call of its
        ''' operation, then reused for every later call of that operation.
        ''' </summary>
        Private EnviarLoteNotaFiscalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EnviarLoteNotaFiscalDeTesteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EnviarLoteNotaFiscalTomadorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EnviarLoteNotaFiscalTomadorDeTesteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNotaFiscalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNotaFiscalEletronicaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultaTiposServicosOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultaItensAtividadeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credentials were chosen on purpose, either by the caller through
        ''' UseDefaultCredentials or by the constructor for a non-local endpoint. The Url setter
        ''' only switches default credentials off while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Nothing is sent here; the first request happens when an operation method is called.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowing setter below, so the credential rule is
            ' applied even during construction.
            Me.Url = My.MySettings.Default.InteropNFSe_ws_isseletronico_pridemex_wsISSEletronico
            ' A localhost endpoint on a port of 1024 or above gets the process's default
            ' credentials. The flag stays False to mark that choice as automatic and open to being
            ' undone by a later Url change.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint credentials are left as the base class has them, and the
                ' flag blocks the Url setter from touching them later.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so a change of endpoint can undo the automatic credential choice
        ''' made for a local endpoint.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three checks are needed. For example, moving from localhost on port 8080 to
                ' a remote host clears default credentials only if the caller never set
                ' UseDefaultCredentials. Moving from one local port to another, or after an
                ' explicit setting, leaves credentials untouched.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly so the explicit-choice flag stays False. Going
                    ' through Me.UseDefaultCredentials would mark this automatic reset as a caller
                    ' decision.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment, even one to the value already in place, counts as an
        ''' explicit choice and is never reverted by the Url setter.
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
        
        ''' <summary>
        ''' Each operation has one event, raised only by its private OnXxxOperationCompleted method
        ''' after an Async call finishes. It carries the reply, any error, the cancelled flag and
        ''' the caller's userState.
        ''' </summary>
        Public Event EnviarLoteNotaFiscalCompleted As EnviarLoteNotaFiscalCompletedEventHandler
        
        Public Event EnviarLoteNotaFiscalDeTesteCompleted As EnviarLoteNotaFiscalDeTesteCompletedEventHandler
        
        Public Event EnviarLoteNotaFiscalTomadorCompleted As EnviarLoteNotaFiscalTomadorCompletedEventHandler
        
        Public Event EnviarLoteNotaFiscalTomadorDeTesteCompleted As EnviarLoteNotaFiscalTomadorDeTesteCompletedEventHandler
        
        Public Event ConsultarNotaFiscalCompleted As ConsultarNotaFiscalCompletedEventHandler
        
        Public Event CancelarNotaFiscalEletronicaCompleted As CancelarNotaFiscalEletronicaCompletedEventHandler
        
        Public Event ConsultaTiposServicosCompleted As ConsultaTiposServicosCompletedEventHandler
        
        Public Event ConsultaItensAtividadeCompleted As ConsultaItensAtividadeCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action and namespaces in this attribute must match the service description, or
        ''' the server will not route the request. The same pattern repeats for each operation
        ''' below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/EnviarLoteNotaFiscal", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnviarLoteNotaFiscal(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String) As String
            ' Invoke uses the parameter values in order and blocks until the reply is read. A SOAP
            ' fault surfaces as a SoapException, and a transport failure surfaces as a
            ' WebException.
            Dim results() As Object = Me.Invoke("EnviarLoteNotaFiscal", New Object() {cnpjcpfprestador, xmlNotas, versao})
            ' The wrapped reply holds a single return value, so index 0 is the result string. A
            ' missing value comes back as Nothing rather than raising an error.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub EnviarLoteNotaFiscalAsync(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String)
            ' Passing Nothing as userState lets this call run alongside other calls that also have
            ' no state, but such a call cannot then be targeted by CancelAsync.
            Me.EnviarLoteNotaFiscalAsync(cnpjcpfprestador, xmlNotas, versao, Nothing)
        End Sub
        
        ''' <summary>
        ''' This returns at once, and the outcome arrives only through the
        ''' EnviarLoteNotaFiscalCompleted event. A userState that is not Nothing must be unique
        ''' among pending calls on this instance; reusing one that is still pending makes
        ''' InvokeAsync throw an ArgumentException.
        ''' </summary>
        Public Overloads Sub EnviarLoteNotaFiscalAsync(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String, ByVal userState As Object)
            ' The delegate is created once and cached, so repeated calls do not allocate a new
            ' callback each time.
            If (Me.EnviarLoteNotaFiscalOperationCompleted Is Nothing) Then
                Me.EnviarLoteNotaFiscalOperationCompleted = AddressOf Me.OnEnviarLoteNotaFiscalOperationCompleted
            End If
            ' The base class runs the request in the background and posts the callback through the
            ' synchronization context captured when the call started. On a UI thread, the event
            ' therefore fires on that thread.
            Me.InvokeAsync("EnviarLoteNotaFiscal", New Object() {cnpjcpfprestador, xmlNotas, versao}, Me.EnviarLoteNotaFiscalOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is always the InvokeCompletedEventArgs that the base class hands to the callback, so
        ''' the cast below does not fail for callbacks started by this class.
        ''' </summary>
        Private Sub OnEnviarLoteNotaFiscalOperationCompleted(ByVal arg As Object)
            ' EnviarLoteNotaFiscalCompletedEvent is the backing delegate that Visual Basic
            ' declares for the event. Checking it skips building the event arguments when nobody
            ' has subscribed.
            If (Not (Me.EnviarLoteNotaFiscalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed through unchanged. When Error
                ' is set, the caller must check it before trusting any result.
                RaiseEvent EnviarLoteNotaFiscalCompleted(Me, New EnviarLoteNotaFiscalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as EnviarLoteNotaFiscal but a separate SOAP action, so the server
        ''' treats it as a distinct operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/EnviarLoteNotaFiscalDeTeste", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnviarLoteNotaFiscalDeTeste(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String) As String
            ' The reply string is returned as is; nothing here reads or checks its contents.
            Dim results() As Object = Me.Invoke("EnviarLoteNotaFiscalDeTeste", New Object() {cnpjcpfprestador, xmlNotas, versao})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub EnviarLoteNotaFiscalDeTesteAsync(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String)
            Me.EnviarLoteNotaFiscalDeTesteAsync(cnpjcpfprestador, xmlNotas, versao, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same caching, uniqueness and event flow as EnviarLoteNotaFiscalAsync, but
        ''' raises EnviarLoteNotaFiscalDeTesteCompleted instead.
        ''' </summary>
        Public Overloads Sub EnviarLoteNotaFiscalDeTesteAsync(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String, ByVal userState As Object)
            If (Me.EnviarLoteNotaFiscalDeTesteOperationCompleted Is Nothing) Then
                Me.EnviarLoteNotaFiscalDeTesteOperationCompleted = AddressOf Me.OnEnviarLoteNotaFiscalDeTesteOperationCompleted
            End If
            Me.InvokeAsync("EnviarLoteNotaFiscalDeTeste", New Object() {cnpjcpfprestador, xmlNotas, versao}, Me.EnviarLoteNotaFiscalDeTesteOperationCompleted, userState)
        End Sub
        
        Private Sub OnEnviarLoteNotaFiscalDeTesteOperationCompleted(ByVal arg As Object)
            ' The reply is dropped when no handler is attached at completion time, so subscribe
            ' before starting the call.
            If (Not (Me.EnviarLoteNotaFiscalDeTesteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnviarLoteNotaFiscalDeTesteCompleted(Me, New EnviarLoteNotaFiscalDeTesteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only a document number and XML; unlike the prestador operations, this one sends no
        ''' version argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/EnviarLoteNotaFiscalTomador", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnviarLoteNotaFiscalTomador(ByVal cnpjcpfTomador As String, ByVal xmlNotasTomador As String) As String
            ' The parameter order in this array must match the wrapped request elements expected
            ' by the service.
            Dim results() As Object = Me.Invoke("EnviarLoteNotaFiscalTomador", New Object() {cnpjcpfTomador, xmlNotasTomador})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub EnviarLoteNotaFiscalTomadorAsync(ByVal cnpjcpfTomador As String, ByVal xmlNotasTomador As String)
            Me.EnviarLoteNotaFiscalTomadorAsync(cnpjcpfTomador, xmlNotasTomador, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as the other Async overloads, with two request values instead
        ''' of three.
        ''' </summary>
        Public Overloads Sub EnviarLoteNotaFiscalTomadorAsync(ByVal cnpjcpfTomador As String, ByVal xmlNotasTomador As String, ByVal userState As Object)
            If (Me.EnviarLoteNotaFiscalTomadorOperationCompleted Is Nothing) Then
                Me.EnviarLoteNotaFiscalTomadorOperationCompleted = AddressOf Me.OnEnviarLoteNotaFiscalTomadorOperationCompleted
            End If
            Me.InvokeAsync("EnviarLoteNotaFiscalTomador", New Object() {cnpjcpfTomador, xmlNotasTomador}, Me.EnviarLoteNotaFiscalTomadorOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EnviarLoteNotaFiscalTomadorCompleted only if a handler is attached.
        ''' </summary>
        Private Sub OnEnviarLoteNotaFiscalTomadorOperationCompleted(ByVal arg As Object)
            If (Not (Me.EnviarLoteNotaFiscalTomadorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnviarLoteNotaFiscalTomadorCompleted(Me, New EnviarLoteNotaFiscalTomadorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same two-argument shape as EnviarLoteNotaFiscalTomador but a separate SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/EnviarLoteNotaFiscalTomadorDeTeste", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnviarLoteNotaFiscalTomadorDeTeste(ByVal cnpjcpfTomador As String, ByVal xmlNotasTomador As String) As String
            Dim results() As Object = Me.Invoke("EnviarLoteNotaFiscalTomadorDeTeste", New Object() {cnpjcpfTomador, xmlNotasTomador})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub EnviarLoteNotaFiscalTomadorDeTesteAsync(ByVal cnpjcpfTomador As String, ByVal xmlNotasTomador As String)
            Me.EnviarLoteNotaFiscalTomadorDeTesteAsync(cnpjcpfTomador, xmlNotasTomador, Nothing)
        End Sub
        
        ''' <summary>
        ''' Has its own cached callback field, so its completions never raise another operation's
        ''' event.
        ''' </summary>
        Public Overloads Sub EnviarLoteNotaFiscalTomadorDeTesteAsync(ByVal cnpjcpfTomador As String, ByVal xmlNotasTomador As String, ByVal userState As Object)
            If (Me.EnviarLoteNotaFiscalTomadorDeTesteOperationCompleted Is Nothing) Then
                Me.EnviarLoteNotaFiscalTomadorDeTesteOperationCompleted = AddressOf Me.OnEnviarLoteNotaFiscalTomadorDeTesteOperationCompleted
            End If
            Me.InvokeAsync("EnviarLoteNotaFiscalTomadorDeTeste", New Object() {cnpjcpfTomador, xmlNotasTomador}, Me.EnviarLoteNotaFiscalTomadorDeTesteOperationCompleted, userState)
        End Sub
        
        Private Sub OnEnviarLoteNotaFiscalTomadorDeTesteOperationCompleted(ByVal arg As Object)
            If (Not (Me.EnviarLoteNotaFiscalTomadorDeTesteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnviarLoteNotaFiscalTomadorDeTesteCompleted(Me, New EnviarLoteNotaFiscalTomadorDeTesteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the same three values as the batch-sending methods; the meaning of the XML is
        ''' decided by the service under this action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ConsultarNotaFiscal", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNotaFiscal(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String) As String
            Dim results() As Object = Me.Invoke("ConsultarNotaFiscal", New Object() {cnpjcpfprestador, xmlNotas, versao})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNotaFiscalAsync(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String)
            Me.ConsultarNotaFiscalAsync(cnpjcpfprestador, xmlNotas, versao, Nothing)
        End Sub
        
        ''' <summary>
        ''' Results arrive through ConsultarNotaFiscalCompleted. A unique userState is needed only
        ''' to run several such calls at once or to cancel one of them.
        ''' </summary>
        Public Overloads Sub ConsultarNotaFiscalAsync(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String, ByVal userState As Object)
            If (Me.ConsultarNotaFiscalOperationCompleted Is Nothing) Then
                Me.ConsultarNotaFiscalOperationCompleted = AddressOf Me.OnConsultarNotaFiscalOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNotaFiscal", New Object() {cnpjcpfprestador, xmlNotas, versao}, Me.ConsultarNotaFiscalOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the base completion data in the operation-specific argument type so handlers
        ''' receive a ConsultarNotaFiscalCompletedEventArgs.
        ''' </summary>
        Private Sub OnConsultarNotaFiscalOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNotaFiscalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNotaFiscalCompleted(Me, New ConsultarNotaFiscalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancellation is performed by the remote service under this action; this method only
        ''' sends the request and returns the reply string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CancelarNotaFiscalEletronica", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNotaFiscalEletronica(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String) As String
            Dim results() As Object = Me.Invoke("CancelarNotaFiscalEletronica", New Object() {cnpjcpfprestador, xmlNotas, versao})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CancelarNotaFiscalEletronicaAsync(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String)
            Me.CancelarNotaFiscalEletronicaAsync(cnpjcpfprestador, xmlNotas, versao, Nothing)
        End Sub
        
        ''' <summary>
        ''' CancelAsync below stops only the pending local call. It does not undo anything the
        ''' service has already done.
        ''' </summary>
        Public Overloads Sub CancelarNotaFiscalEletronicaAsync(ByVal cnpjcpfprestador As String, ByVal xmlNotas As String, ByVal versao As String, ByVal userState As Object)
            If (Me.CancelarNotaFiscalEletronicaOperationCompleted Is Nothing) Then
                Me.CancelarNotaFiscalEletronicaOperationCompleted = AddressOf Me.OnCancelarNotaFiscalEletronicaOperationCompleted
            End If
            Me.InvokeAsync("CancelarNotaFiscalEletronica", New Object() {cnpjcpfprestador, xmlNotas, versao}, Me.CancelarNotaFiscalEletronicaOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNotaFiscalEletronicaOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNotaFiscalEletronicaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNotaFiscalEletronicaCompleted(Me, New CancelarNotaFiscalEletronicaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the requester's document number and an XML query, and returns the service's reply
        ''' string unparsed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ConsultaTiposServicos", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultaTiposServicos(ByVal cnpjCpfRequisitante As String, ByVal xmlConsultaServicos As String) As String
            Dim results() As Object = Me.Invoke("ConsultaTiposServicos", New Object() {cnpjCpfRequisitante, xmlConsultaServicos})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultaTiposServicosAsync(ByVal cnpjCpfRequisitante As String, ByVal xmlConsultaServicos As String)
            Me.ConsultaTiposServicosAsync(cnpjCpfRequisitante, xmlConsultaServicos, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same one-time delegate set-up as the other operations before handing the
        ''' call to InvokeAsync.
        ''' </summary>
        Public Overloads Sub ConsultaTiposServicosAsync(ByVal cnpjCpfRequisitante As String, ByVal xmlConsultaServicos As String, ByVal userState As Object)
            If (Me.ConsultaTiposServicosOperationCompleted Is Nothing) Then
                Me.ConsultaTiposServicosOperationCompleted = AddressOf Me.OnConsultaTiposServicosOperationCompleted
            End If
            Me.InvokeAsync("ConsultaTiposServicos", New Object() {cnpjCpfRequisitante, xmlConsultaServicos}, Me.ConsultaTiposServicosOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultaTiposServicosOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultaTiposServicosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultaTiposServicosCompleted(Me, New ConsultaTiposServicosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This is the last operation; it uses the same two-argument request shape as
        ''' ConsultaTiposServicos.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ConsultaItensAtividade", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultaItensAtividade(ByVal cnpjCpfRequisitante As String, ByVal xmlConsultaItensAtividade As String) As String
            Dim results() As Object = Me.Invoke("ConsultaItensAtividade", New Object() {cnpjCpfRequisitante, xmlConsultaItensAtividade})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultaItensAtividadeAsync(ByVal cnpjCpfRequisitante As String, ByVal xmlConsultaItensAtividade As String)
            Me.ConsultaItensAtividadeAsync(cnpjCpfRequisitante, xmlConsultaItensAtividade, Nothing)
        End Sub
        
        ''' <summary>
        ''' Results are delivered only through ConsultaItensAtividadeCompleted.
        ''' </summary>
        Public Overloads Sub ConsultaItensAtividadeAsync(ByVal cnpjCpfRequisitante As String, ByVal xmlConsultaItensAtividade As String, ByVal userState As Object)
            If (Me.ConsultaItensAtividadeOperationCompleted Is Nothing) Then
                Me.ConsultaItensAtividadeOperationCompleted = AddressOf Me.OnConsultaItensAtividadeOperationCompleted
            End If
            Me.InvokeAsync("ConsultaItensAtividade", New Object() {cnpjCpfRequisitante, xmlConsultaItensAtividade}, Me.ConsultaItensAtividadeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises nothing when no handler is attached, just like the other completion callbacks.
        ''' </summary>
        Private Sub OnConsultaItensAtividadeOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultaItensAtividadeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultaItensAtividadeCompleted(Me, New ConsultaItensAtividadeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadowed to expose the base cancellation by userState. The matching call completes with
        ''' Cancelled set to True, and a call started with a Nothing userState cannot be chosen
        ''' here.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Used by both the constructor and the Url setter to decide whether default credentials
        ''' are applied or reset automatically.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A missing URL counts as not local, so in the constructor the flag is set to True
                ' and default credentials are never applied.
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException. From
            ' the constructor or the Url setter, that exception reaches the caller.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The host comparison ignores case, and the port must be 1024 or above. For example, a
            ' localhost URL on port 8080 returns True, while one with no port returns False
            ' because the default port of 80 or 443 is below 1024.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
