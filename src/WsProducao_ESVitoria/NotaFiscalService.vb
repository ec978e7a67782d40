' Wraps a remote SOAP service for service-invoice messages as a client proxy, where every
' operation sends one XML message string and returns the service's reply as a string. Each
' operation has a blocking form that calls Invoke, and an Async form that calls InvokeAsync with a
' callback created on first use, which then raises the matching Completed event. The endpoint is
' read from application settings in the constructor. Whether default credentials are sent is set
' by the constructor and by the shadowed Url and UseDefaultCredentials properties, which share one
' flag.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsProducao_ESVitoria
    
    ''' <summary>
    ''' The binding attribute gives the binding name and XML namespace that every operation's
    ''' request and response elements use. DebuggerStepThrough makes the debugger step over these
    ''' members rather than into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NotaFiscalServiceSoap", [Namespace]:="http://www.abrasf.org.br/nfse.xsd")>  _
    Public Class NotaFiscalService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One callback field per operation. Each stays Nothing until the first Async call for that
        ''' operation, and is then reused by every later Async call on this instance.
        ''' </summary>
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsSincronoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GerarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SubstituirNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseServicoPrestadoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseServicoTomadoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseFaixaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether default credentials were chosen by a caller, not by the constructor's
        ''' localhost rule. The Url setter only clears default credentials when this is False, so it
        ''' never overrides a caller's choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowed Url setter. The base URL is not yet a
            ' localhost address at this point, so the setter just stores the value.
            Me.Url = My.MySettings.Default.InteropNFSe_WsProducao_ESVitoria_NotaFiscalService
            ' Only a localhost URL on port 1024 or above turns default credentials on
            ' automatically. Any other URL leaves the base class default.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Setting through the shadowed property marks the flag True as a side effect. That
                ' is why the next line has to come after this one: it resets the flag so a later
                ' move to a remote URL can undo this automatic choice.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' The flag is True for a remote endpoint, so later Url changes never touch the
                ' credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that moving off a local endpoint can also drop the default
        ''' credentials that were turned on automatically for it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Going
                    ' through Me.UseDefaultCredentials would mark it True.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The value is stored only after the check, because the check has to read the old
                ' base URL.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment, even to the value already in force,
        ''' counts as a caller's explicit choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this is True, neither the Url setter nor anything else in this class
                ' changes the credential setting again.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from OnRecepcionarLoteRpsOperationCompleted after an Async call ends. The args
        ''' carry the result, any error, the cancelled flag and the caller's userState.
        ''' </summary>
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        Public Event RecepcionarLoteRpsSincronoCompleted As RecepcionarLoteRpsSincronoCompletedEventHandler
        
        Public Event GerarNfseCompleted As GerarNfseCompletedEventHandler
        
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        Public Event SubstituirNfseCompleted As SubstituirNfseCompletedEventHandler
        
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        Public Event ConsultarNfseServicoPrestadoCompleted As ConsultarNfseServicoPrestadoCompletedEventHandler
        
        Public Event ConsultarNfseServicoTomadoCompleted As ConsultarNfseServicoTomadoCompletedEventHandler
        
        Public Event ConsultarNfseFaixaCompleted As ConsultarNfseFaixaCompletedEventHandler
        
        ''' <summary>
        ''' With literal use and the wrapped style, mensagemXML is serialized as a child element of
        ''' an element named after the operation in the service namespace. The first argument is
        ''' sent as the SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.abrasf.org.br/nfse.xsd/RecepcionarLoteRps", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(ByVal mensagemXML As String) As String
            ' Invoke blocks until the reply arrives, and it throws on SOAP faults and transport
            ' errors. The returned array holds the response's return value and out values, and
            ' this operation has only the one string at index 0.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {mensagemXML})
            ' A missing return element gives Nothing, and CType passes Nothing through unchanged.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so this call cannot later be picked out by CancelAsync.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal mensagemXML As String)
            Me.RecepcionarLoteRpsAsync(mensagemXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives only through the RecepcionarLoteRpsCompleted event.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal mensagemXML As String, ByVal userState As Object)
            ' The delegate is created once and cached, so repeated Async calls do not allocate a
            ' new callback each time.
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            ' userState identifies this call to CancelAsync and is handed back in the event args.
            ' The base class rejects a userState that is already in use by a pending call.
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {mensagemXML}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class runs this callback through the synchronization context that was current
        ''' when the Async call started. On a UI thread, for example, handlers run on that thread.
        ''' </summary>
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the completion is dropped silently, and any error from
            ' the call is never seen.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The error and the cancelled flag travel with the result, so a handler must check
                ' both before reading the result.
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as RecepcionarLoteRps, but it carries its own SOAPAction and
        ''' operation element, so the service routes it as a different operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.abrasf.org.br/nfse.xsd/RecepcionarLoteRpsSincrono", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRpsSincrono(ByVal mensagemXML As String) As String
            ' Blocks like the other sync calls. Only the string at index 0 of the results is used.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRpsSincrono", New Object() {mensagemXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal mensagemXML As String)
            Me.RecepcionarLoteRpsSincronoAsync(mensagemXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy-callback and userState rules as RecepcionarLoteRpsAsync.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal mensagemXML As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsSincronoOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsSincronoOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsSincronoOperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRpsSincrono", New Object() {mensagemXML}, Me.RecepcionarLoteRpsSincronoOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsSincronoOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when there are no subscribers.
            If (Not (Me.RecepcionarLoteRpsSincronoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsSincronoCompleted(Me, New RecepcionarLoteRpsSincronoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GerarNfse sends one XML message and receives one XML string. Any content validation
        ''' happens in the message the caller builds and in the service's reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.abrasf.org.br/nfse.xsd/GerarNfse", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GerarNfse(ByVal mensagemXML As String) As String
            ' A fault from the service surfaces here as an exception rather than as a returned
            ' string.
            Dim results() As Object = Me.Invoke("GerarNfse", New Object() {mensagemXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GerarNfseAsync(ByVal mensagemXML As String)
            Me.GerarNfseAsync(mensagemXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' Results come back through GerarNfseCompleted, with userState echoed unchanged.
        ''' </summary>
        Public Overloads Sub GerarNfseAsync(ByVal mensagemXML As String, ByVal userState As Object)
            If (Me.GerarNfseOperationCompleted Is Nothing) Then
                Me.GerarNfseOperationCompleted = AddressOf Me.OnGerarNfseOperationCompleted
            End If
            Me.InvokeAsync("GerarNfse", New Object() {mensagemXML}, Me.GerarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGerarNfseOperationCompleted(ByVal arg As Object)
            ' Without subscribers, the finished call and any error it carried are discarded.
            If (Not (Me.GerarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GerarNfseCompleted(Me, New GerarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CancelarNfse asks the remote service to act on the message. It is unrelated to
        ''' CancelAsync, which only abandons a pending local call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.abrasf.org.br/nfse.xsd/CancelarNfse", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(ByVal mensagemXML As String) As String
            ' Index 0 holds the reply XML string.
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {mensagemXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CancelarNfseAsync(ByVal mensagemXML As String)
            Me.CancelarNfseAsync(mensagemXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is shared by all CancelarNfseAsync calls on this instance. Calls are told
        ''' apart only by userState.
        ''' </summary>
        Public Overloads Sub CancelarNfseAsync(ByVal mensagemXML As String, ByVal userState As Object)
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            Me.InvokeAsync("CancelarNfse", New Object() {mensagemXML}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            ' The event is raised only when at least one handler is attached.
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request and reply follow the same single-string, wrapped literal pattern as the other
        ''' operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.abrasf.org.br/nfse.xsd/SubstituirNfse", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SubstituirNfse(ByVal mensagemXML As String) As String
            ' The sync call blocks the calling thread for the whole round trip.
            Dim results() As Object = Me.Invoke("SubstituirNfse", New Object() {mensagemXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SubstituirNfseAsync(ByVal mensagemXML As String)
            Me.SubstituirNfseAsync(mensagemXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is created on first use, and then the call is queued without blocking.
        ''' </summary>
        Public Overloads Sub SubstituirNfseAsync(ByVal mensagemXML As String, ByVal userState As Object)
            If (Me.SubstituirNfseOperationCompleted Is Nothing) Then
                Me.SubstituirNfseOperationCompleted = AddressOf Me.OnSubstituirNfseOperationCompleted
            End If
            Me.InvokeAsync("SubstituirNfse", New Object() {mensagemXML}, Me.SubstituirNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubstituirNfseOperationCompleted(ByVal arg As Object)
            ' The cast is valid because InvokeAsync always hands InvokeCompletedEventArgs to this
            ' callback.
            If (Not (Me.SubstituirNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SubstituirNfseCompleted(Me, New SubstituirNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarLoteRps takes the same mensagemXML parameter, and the reply is returned as raw
        ''' XML text for the caller to parse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.abrasf.org.br/nfse.xsd/ConsultarLoteRps", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(ByVal mensagemXML As String) As String
            ' The string at index 0 is the whole response payload.
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {mensagemXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal mensagemXML As String)
            Me.ConsultarLoteRpsAsync(mensagemXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState passed here is the one CancelAsync needs in order to abandon this call.
        ''' </summary>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal mensagemXML As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRps", New Object() {mensagemXML}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            ' A completion with no subscribers produces no event.
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarNfsePorRps uses the same call pattern. Only the operation name and SOAPAction
        ''' differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.abrasf.org.br/nfse.xsd/ConsultarNfsePorRps", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRps(ByVal mensagemXML As String) As String
            ' Exceptions from Invoke propagate unchanged to the caller.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {mensagemXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal mensagemXML As String)
            Me.ConsultarNfsePorRpsAsync(mensagemXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazy delegate setup, then a non-blocking call.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal mensagemXML As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {mensagemXML}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarNfseServicoPrestado uses the same single-string request and reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.abrasf.org.br/nfse.xsd/ConsultarNfseServicoPrestado", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseServicoPrestado(ByVal mensagemXML As String) As String
            ' The XML string at index 0 is returned as is.
            Dim results() As Object = Me.Invoke("ConsultarNfseServicoPrestado", New Object() {mensagemXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseServicoPrestadoAsync(ByVal mensagemXML As String)
            Me.ConsultarNfseServicoPrestadoAsync(mensagemXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' Completion arrives through ConsultarNfseServicoPrestadoCompleted.
        ''' </summary>
        Public Overloads Sub ConsultarNfseServicoPrestadoAsync(ByVal mensagemXML As String, ByVal userState As Object)
            If (Me.ConsultarNfseServicoPrestadoOperationCompleted Is Nothing) Then
                Me.ConsultarNfseServicoPrestadoOperationCompleted = AddressOf Me.OnConsultarNfseServicoPrestadoOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfseServicoPrestado", New Object() {mensagemXML}, Me.ConsultarNfseServicoPrestadoOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseServicoPrestadoOperationCompleted(ByVal arg As Object)
            ' With no handler attached, nothing is raised.
            If (Not (Me.ConsultarNfseServicoPrestadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseServicoPrestadoCompleted(Me, New ConsultarNfseServicoPrestadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarNfseServicoTomado uses the same wrapped literal shape as the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.abrasf.org.br/nfse.xsd/ConsultarNfseServicoTomado", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseServicoTomado(ByVal mensagemXML As String) As String
            ' The sync form blocks until the reply or a fault.
            Dim results() As Object = Me.Invoke("ConsultarNfseServicoTomado", New Object() {mensagemXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseServicoTomadoAsync(ByVal mensagemXML As String)
            Me.ConsultarNfseServicoTomadoAsync(mensagemXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is reused after the first call, and userState identifies each pending call.
        ''' </summary>
        Public Overloads Sub ConsultarNfseServicoTomadoAsync(ByVal mensagemXML As String, ByVal userState As Object)
            If (Me.ConsultarNfseServicoTomadoOperationCompleted Is Nothing) Then
                Me.ConsultarNfseServicoTomadoOperationCompleted = AddressOf Me.OnConsultarNfseServicoTomadoOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfseServicoTomado", New Object() {mensagemXML}, Me.ConsultarNfseServicoTomadoOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseServicoTomadoOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when there are no subscribers.
            If (Not (Me.ConsultarNfseServicoTomadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseServicoTomadoCompleted(Me, New ConsultarNfseServicoTomadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarNfseFaixa uses the same pattern, with its own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.abrasf.org.br/nfse.xsd/ConsultarNfseFaixa", RequestNamespace:="http://www.abrasf.org.br/nfse.xsd", ResponseNamespace:="http://www.abrasf.org.br/nfse.xsd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseFaixa(ByVal mensagemXML As String) As String
            ' The reply string is taken from index 0.
            Dim results() As Object = Me.Invoke("ConsultarNfseFaixa", New Object() {mensagemXML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseFaixaAsync(ByVal mensagemXML As String)
            Me.ConsultarNfseFaixaAsync(mensagemXML, Nothing)
        End Sub
        
        ''' <summary>
        ''' Completion arrives through ConsultarNfseFaixaCompleted.
        ''' </summary>
        Public Overloads Sub ConsultarNfseFaixaAsync(ByVal mensagemXML As String, ByVal userState As Object)
            If (Me.ConsultarNfseFaixaOperationCompleted Is Nothing) Then
                Me.ConsultarNfseFaixaOperationCompleted = AddressOf Me.OnConsultarNfseFaixaOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfseFaixa", New Object() {mensagemXML}, Me.ConsultarNfseFaixaOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseFaixaOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.ConsultarNfseFaixaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseFaixaCompleted(Me, New ConsultarNfseFaixaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which abandons the pending Async call with this userState.
        ''' Its Completed event is then raised with Cancelled set to True. Calls started with a
        ''' Nothing userState cannot be targeted this way.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Nothing or an empty string counts as not local, so the checks in the constructor
                ' and the Url setter do not reach the Uri constructor for an unset URL.
                Return false
            End If
            ' System.Uri throws UriFormatException for a malformed or relative string, so a bad
            ' URL makes the constructor or the Url setter throw.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
