Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsProducaoBA_SantoAntonioDeJesus
    
    ''' <summary>
    ''' The binding name and namespace here work together with each method's SoapDocumentMethod
    ''' attribute to shape the wire messages. The base SoapHttpClientProtocol supplies Invoke,
    ''' InvokeAsync and CancelAsync, which every operation below relies on.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NfseWSServiceSoap", [Namespace]:="http://nfse.abrasf.org.br")>  _
    Public Class NfseWSService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One callback field exists per operation. Each stays Nothing until that operation's first
        ''' asynchronous call creates it. After that, the same delegate is reused for every later
        ''' call of that operation on this instance.
        ''' </summary>
        Private GerarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SubstituirNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsSincronoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseServicoPrestadoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseServicoTomadoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorFaixaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This flag is False only while default credentials were turned on automatically for a
        ''' localhost endpoint. Once it is True, changing Url never touches the credentials again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning through Me uses the shadowed Url setter below, not the base one, so the
            ' credential check there runs even during construction.
            Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_WsProducaoBA_SantoAntonioDeJesus_NfseWSService
            ' This branch applies only to http(s) URLs whose host is localhost and whose port is
            ' 1024 or higher, as decided by IsLocalFileSystemWebService.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which sets the flag to True, so the next
                ' line must run after it to mark the credentials as implicit again. Swapping the
                ' two lines would stop the later reset in the Url setter from ever happening.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint, credentials count as settled, so later Url changes
                ' leave UseDefaultCredentials as it is.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This shadows the base Url so that switching endpoints can undo credentials that the
        ''' constructor enabled implicitly. Callers holding a reference typed as the base class
        ''' bypass this logic.
        ''' </summary>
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
                ' The base URL is replaced only after the check, because the check has to inspect
                ' the old URL as well as the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' This shadows the base property so that any caller assignment, True or False, counts as
        ''' an explicit choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this is set, the Url setter never again overrides the caller's choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GerarNfseCompleted As GerarNfseCompletedEventHandler
        
        '''<remarks/>
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        '''<remarks/>
        Public Event SubstituirNfseCompleted As SubstituirNfseCompletedEventHandler
        
        '''<remarks/>
        Public Event RecepcionarLoteRpsSincronoCompleted As RecepcionarLoteRpsSincronoCompletedEventHandler
        
        '''<remarks/>
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarNfseServicoPrestadoCompleted As ConsultarNfseServicoPrestadoCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarNfseServicoTomadoCompleted As ConsultarNfseServicoTomadoCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarNfsePorFaixaCompleted As ConsultarNfsePorFaixaCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/GerarNfse", RequestElementName:="GerarNfseRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GerarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This sends a blocking request named GerarNfse with the header and data strings in
            ' that order. Element 0 of the returned array is the unwrapped outputXML element. A
            ' SOAP fault or transport failure surfaces as an exception from Invoke instead of a
            ' result.
            Dim results() As Object = Me.Invoke("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' Passing Nothing as userState means this call cannot be told apart by state from
            ' other pending calls, so it cannot be targeted through CancelAsync with a distinct
            ' token.
            Me.GerarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The callback is created once and cached. Repeated async calls of GerarNfse then
            ' share it, and no new delegate is allocated per call.
            If (Me.GerarNfseOperationCompleted Is Nothing) Then
                Me.GerarNfseOperationCompleted = AddressOf Me.OnGerarNfseOperationCompleted
            End If
            ' This starts the request without blocking. When it finishes, the cached callback
            ' receives an InvokeCompletedEventArgs carrying the result array, any exception, the
            ' cancelled flag and the same userState passed here.
            Me.InvokeAsync("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.GerarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGerarNfseOperationCompleted(ByVal arg As Object)
            ' GerarNfseCompletedEvent is the backing delegate that VB creates for the event. When
            ' nobody has subscribed, the completion is dropped, no args object is built, and any
            ' error goes unreported.
            If (Not (Me.GerarNfseCompletedEvent) Is Nothing) Then
                ' The base class always hands the callback an InvokeCompletedEventArgs, so this
                ' narrowing cast recovers its Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are passed unchanged into the typed args, so subscribers should
                ' check Error and Cancelled before using the result.
                RaiseEvent GerarNfseCompleted(Me, New GerarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/CancelarNfse", RequestElementName:="CancelarNfseRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This follows the same request shape as GerarNfse, but with the CancelarNfse action.
            ' The single string result is taken from position 0 of the returned array.
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This forwards to the three-argument overload with no user state.
            Me.CancelarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The handler delegate for cancellation is bound lazily on the first asynchronous call
            ' and reused afterwards.
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            ' The arguments are packed in parameter order, header first. The completion is routed
            ' to OnCancelarNfseOperationCompleted through the cached delegate.
            Me.InvokeAsync("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            ' Without subscribers to CancelarNfseCompleted, the outcome of the asynchronous call
            ' is silently discarded.
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The invocation outcome is repackaged into CancelarNfseCompletedEventArgs and
                ' raised with this proxy as the sender.
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/SubstituirNfse", RequestElementName:="SubstituirNfseRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SubstituirNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This is a blocking SubstituirNfse call. Any fault returned by the service is raised
            ' as an exception here, not returned as a string.
            Dim results() As Object = Me.Invoke("SubstituirNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SubstituirNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This is a convenience overload, equivalent to passing Nothing as userState.
            Me.SubstituirNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SubstituirNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The SubstituirNfse callback is cached after its first creation, in the same way as
            ' for the other operations.
            If (Me.SubstituirNfseOperationCompleted Is Nothing) Then
                Me.SubstituirNfseOperationCompleted = AddressOf Me.OnSubstituirNfseOperationCompleted
            End If
            ' The userState given here is what CancelAsync must later receive to cancel this
            ' particular request.
            Me.InvokeAsync("SubstituirNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.SubstituirNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubstituirNfseOperationCompleted(ByVal arg As Object)
            ' The event's backing field is checked first, so raising is skipped entirely when no
            ' handler is attached.
            If (Not (Me.SubstituirNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState come straight from the base class's
                ' completion data.
                RaiseEvent SubstituirNfseCompleted(Me, New SubstituirNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/RecepcionarLoteRpsSincrono", RequestElementName:="RecepcionarLoteRpsSincronoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRpsSincrono(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This is a blocking RecepcionarLoteRpsSincrono call. The service's answer comes back
            ' in the same request, taken from element 0.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRpsSincrono", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This delegates to the userState overload, using Nothing.
            Me.RecepcionarLoteRpsSincronoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The callback for the synchronous batch operation is created on demand and then kept
            ' for the lifetime of this instance.
            If (Me.RecepcionarLoteRpsSincronoOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsSincronoOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsSincronoOperationCompleted
            End If
            ' The operation name given to InvokeAsync must match the method carrying the
            ' SoapDocumentMethod attribute, because the base class uses that name to find the
            ' message shape.
            Me.InvokeAsync("RecepcionarLoteRpsSincrono", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.RecepcionarLoteRpsSincronoOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsSincronoOperationCompleted(ByVal arg As Object)
            ' This raises RecepcionarLoteRpsSincronoCompleted only when a subscriber exists.
            If (Not (Me.RecepcionarLoteRpsSincronoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The untyped completion data is converted into the operation-specific args type
                ' before subscribers see it.
                RaiseEvent RecepcionarLoteRpsSincronoCompleted(Me, New RecepcionarLoteRpsSincronoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/RecepcionarLoteRps", RequestElementName:="RecepcionarLoteRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This is a blocking RecepcionarLoteRps call. The returned outputXML string is
            ' whatever the service sends back. This method does not parse it.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This passes Nothing as userState to the full overload.
            Me.RecepcionarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' Lazy creation keeps a single callback instance for all asynchronous
            ' RecepcionarLoteRps calls on this proxy.
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            ' The call starts asynchronously. Completion arrives at
            ' OnRecepcionarLoteRpsOperationCompleted via the cached delegate.
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' If there are no listeners, the completion, including any error, is ignored.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion is wrapped in RecepcionarLoteRpsCompletedEventArgs with Results,
                ' Error, Cancelled and UserState, in that order.
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarLoteRps", RequestElementName:="ConsultarLoteRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This is a blocking ConsultarLoteRps call. The header and data travel as unqualified
            ' child elements of ConsultarLoteRpsRequest.
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This overload omits user state by passing Nothing.
            Me.ConsultarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The ConsultarLoteRps callback is created the first time and reused on every later
            ' asynchronous query.
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            ' The same two strings as the blocking version are sent, plus the cached completion
            ' delegate and the caller's state.
            Me.InvokeAsync("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            ' This checks that ConsultarLoteRpsCompleted has handlers before building event args.
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The base completion data is forwarded into the typed args for this query.
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfseServicoPrestado", RequestElementName:="ConsultarNfseServicoPrestadoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseServicoPrestado(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This is a blocking ConsultarNfseServicoPrestado call. It returns the outputXML
            ' element's text as a string.
            Dim results() As Object = Me.Invoke("ConsultarNfseServicoPrestado", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseServicoPrestadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This calls the full overload with Nothing as userState.
            Me.ConsultarNfseServicoPrestadoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseServicoPrestadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The delegate for this query is bound once, when first needed.
            If (Me.ConsultarNfseServicoPrestadoOperationCompleted Is Nothing) Then
                Me.ConsultarNfseServicoPrestadoOperationCompleted = AddressOf Me.OnConsultarNfseServicoPrestadoOperationCompleted
            End If
            ' This starts the asynchronous ConsultarNfseServicoPrestado request with the caller's
            ' state attached for correlation and cancellation.
            Me.InvokeAsync("ConsultarNfseServicoPrestado", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfseServicoPrestadoOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseServicoPrestadoOperationCompleted(ByVal arg As Object)
            ' The event is raised only if someone is subscribed to
            ' ConsultarNfseServicoPrestadoCompleted.
            If (Not (Me.ConsultarNfseServicoPrestadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The result array, error, cancellation flag and user state are passed through
                ' without inspection.
                RaiseEvent ConsultarNfseServicoPrestadoCompleted(Me, New ConsultarNfseServicoPrestadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfseServicoTomado", RequestElementName:="ConsultarNfseServicoTomadoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseServicoTomado(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This is a blocking ConsultarNfseServicoTomado call, shaped the same as the other
            ' queries, with the single string result at index 0.
            Dim results() As Object = Me.Invoke("ConsultarNfseServicoTomado", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseServicoTomadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This forwards with Nothing for userState.
            Me.ConsultarNfseServicoTomadoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseServicoTomadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The cached callback for ConsultarNfseServicoTomado is created on first use.
            If (Me.ConsultarNfseServicoTomadoOperationCompleted Is Nothing) Then
                Me.ConsultarNfseServicoTomadoOperationCompleted = AddressOf Me.OnConsultarNfseServicoTomadoOperationCompleted
            End If
            ' This dispatches the asynchronous request. The base class later calls the cached
            ' delegate with the completion data.
            Me.InvokeAsync("ConsultarNfseServicoTomado", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfseServicoTomadoOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseServicoTomadoOperationCompleted(ByVal arg As Object)
            ' The backing delegate of ConsultarNfseServicoTomadoCompleted being Nothing means
            ' there are no subscribers, so nothing is raised.
            If (Not (Me.ConsultarNfseServicoTomadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion is re-raised as ConsultarNfseServicoTomadoCompletedEventArgs with
                ' this proxy as the sender.
                RaiseEvent ConsultarNfseServicoTomadoCompleted(Me, New ConsultarNfseServicoTomadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfsePorFaixa", RequestElementName:="ConsultarNfsePorFaixaRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorFaixa(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This is a blocking ConsultarNfsePorFaixa call. The range criteria travel inside
            ' nfseDadosMsg exactly as the caller formatted them.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorFaixa", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorFaixaAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This is the overload without userState, which passes Nothing.
            Me.ConsultarNfsePorFaixaAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorFaixaAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The ConsultarNfsePorFaixa callback is created lazily and then shared by later calls.
            If (Me.ConsultarNfsePorFaixaOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorFaixaOperationCompleted = AddressOf Me.OnConsultarNfsePorFaixaOperationCompleted
            End If
            ' The asynchronous request is sent with the two message strings and the caller's
            ' state.
            Me.InvokeAsync("ConsultarNfsePorFaixa", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfsePorFaixaOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorFaixaOperationCompleted(ByVal arg As Object)
            ' This skips raising when ConsultarNfsePorFaixaCompleted has no handlers.
            If (Not (Me.ConsultarNfsePorFaixaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The untyped completion data becomes ConsultarNfsePorFaixaCompletedEventArgs for
                ' subscribers.
                RaiseEvent ConsultarNfsePorFaixaCompleted(Me, New ConsultarNfsePorFaixaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfsePorRps", RequestElementName:="ConsultarNfsePorRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This is a blocking ConsultarNfsePorRps call. The string at results(0) is returned
            ' as-is.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This delegates to the full overload with Nothing as state.
            Me.ConsultarNfsePorRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The callback for the last operation follows the same create-once pattern as the
            ' other nine.
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            ' The asynchronous ConsultarNfsePorRps request is started. Its completion reaches
            ' OnConsultarNfsePorRpsOperationCompleted.
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            ' The event is raised only when ConsultarNfsePorRpsCompleted has at least one
            ' subscriber.
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are handed to the typed args unchanged.
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' This forwards to the base class, which cancels the pending asynchronous call started
            ' with this same userState. That call's Completed event then reports Cancelled instead
            ' of a result.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' This decides whether a URL points to a localhost endpoint on port 1024 or above, and is
        ''' used by both the constructor and the Url setter.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False here, before the Uri constructor is reached, so an unset
            ' base Url is treated as non-local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw, so such a value
            ' passed to the Url setter fails here before the base Url is changed.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
