' Wraps a SOAP web service as a client proxy built on SoapHttpClientProtocol, exposing ten
' operations that all share one shape. Each operation sends two strings, a header message and a
' data message, and gets back one string read from the response element outputXML. The blocking
' form of each operation goes through Invoke. The Async form goes through InvokeAsync with a
' per-operation callback that is created on first use and raises that operation's Completed event.
' The constructor takes the endpoint from application settings and turns on default credentials
' only when the endpoint is a localhost address on port 1024 or above. The shadowed Url and
' UseDefaultCredentials properties share one flag, so that implicitly enabled credentials are
' switched off again when the endpoint later moves away from localhost.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsProducao_SPSaoRoque
    
    ''' <summary>
    ''' The binding attribute ties every operation below to the named port binding and namespace.
    ''' DebuggerStepThrough makes the debugger step over these members rather than into them, so
    ''' breakpoints inside them are still needed to inspect a call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="nfseSaoRoquePortBinding", [Namespace]:="http://nfse.abrasf.org.br")>  _
    Public Class NfseServiceImplSaoRoqueService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each OperationCompleted field stays Nothing until the first Async call of its operation.
        ''' It then holds a delegate to the matching private On...OperationCompleted handler, and
        ''' later calls of that operation reuse it.
        ''' </summary>
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseServicoPrestadoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseServicoTomadoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorFaixaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GerarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SubstituirNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsSincronoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the default credentials in force are the ones the constructor enabled
        ''' on its own for a localhost endpoint. Any assignment through the shadowed
        ''' UseDefaultCredentials setter, or a non-local endpoint at construction, makes it True.
        ''' From then on the Url setter never touches credentials again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning Me.Url runs the shadowed setter below. At this point the base Url has not
            ' been pointed at a localhost endpoint and the flag is still False, so the setter's
            ' guard fails and it only stores the value.
            Me.Url = My.MySettings.Default.InteropNFSe_WsProducao_SPSaoRoque_NfseServiceImplSaoRoqueService
            ' For example, a settings value whose host is localhost and whose port is 8080 gives
            ' True here. A host name other than localhost, or localhost on port 80, gives False
            ' and takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed setter, which sets the flag to True.
                ' The next line must run after it to put the flag back to False, or the
                ' credentials would count as explicit and never be cleared by the Url setter.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With a non-local endpoint the flag is True from the start, so the Url setter's
                ' clearing logic can never fire for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides the base Url, so the extra logic runs only when the
        ''' property is reached through this class's type. Code holding the object as the base type
        ''' reaches the base property directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Clears default credentials only when all three checks hold: the current endpoint
                ' is local, the constructor enabled the credentials implicitly, and the new
                ' endpoint is not local. Example: constructed against localhost on port 8080, then
                ' Url is set to a remote host, and credentials are switched off. If the caller had
                ' set UseDefaultCredentials in between, they stay as set. A malformed or relative
                ' value raises from the Uri constructor inside the check, before anything is
                ' assigned.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes through MyBase so that the shadowed setter is bypassed and the flag
                    ' stays False. A later move back to localhost does not re-enable credentials,
                    ' because nothing here sets them to True again.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the checks, because the first check has to see the old
                ' endpoint, not the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that every assignment made through this class is recorded as explicit. The
        ''' getter simply reflects the base value.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set even when the value assigned is False, so any caller assignment permanently
                ' stops the Url setter from changing credentials afterwards.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised only by the matching Async method's callback, never by
        ''' the blocking methods. When an Async call completes with no handler attached, its result
        ''' and any error are dropped.
        ''' </summary>
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        Public Event ConsultarNfseServicoPrestadoCompleted As ConsultarNfseServicoPrestadoCompletedEventHandler
        
        Public Event ConsultarNfseServicoTomadoCompleted As ConsultarNfseServicoTomadoCompletedEventHandler
        
        Public Event ConsultarNfsePorFaixaCompleted As ConsultarNfsePorFaixaCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        Public Event GerarNfseCompleted As GerarNfseCompletedEventHandler
        
        Public Event SubstituirNfseCompleted As SubstituirNfseCompletedEventHandler
        
        Public Event RecepcionarLoteRpsSincronoCompleted As RecepcionarLoteRpsSincronoCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style: the two arguments are serialized as unqualified child
        ''' elements inside a CancelarNfseRequest wrapper. The string attribute here is sent as the
        ''' SOAP action. The return value is taken from the unqualified outputXML element of the
        ''' response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/CancelarNfse", RequestElementName:="CancelarNfseRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke blocks until the response arrives. The object array must list the arguments
            ' in the same order as the method's parameters, because Invoke matches them by
            ' position. A SOAP fault or transport failure comes back as an exception from Invoke
            ' rather than as a result.
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            ' The wrapped response has a single return part, so the result array holds the
            ' outputXML string at index 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so the Completed event reports a
        ''' null UserState for this call.
        ''' </summary>
        Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.CancelarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns without waiting. The outcome arrives only through
        ''' CancelarNfseCompleted. userState identifies this call to CancelAsync and is handed back
        ''' in the event arguments.
        ''' </summary>
        Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' Lazy creation means the delegate is allocated once per instance and shared by every
            ' later CancelarNfse async call.
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            ' InvokeAsync sends the same wrapped request as the blocking form. When the call
            ' completes, it hands the stored delegate an InvokeCompletedEventArgs.
            Me.InvokeAsync("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion object from InvokeAsync as a plain Object and converts it into
        ''' the typed event for this operation.
        ''' </summary>
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            ' CancelarNfseCompletedEvent is the hidden delegate field that Visual Basic creates
            ' behind the Public Event. Testing it skips building the event arguments when nobody
            ' is subscribed.
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed through unchanged.
                ' Subscribers must check Error and Cancelled before using the result, since the
                ' result is not meaningful when either is set.
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped document/literal mapping as CancelarNfse, using the ConsultarLoteRpsRequest
        ''' wrapper and its own SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarLoteRps", RequestElementName:="ConsultarLoteRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Argument order in the array must match the parameter order, because Invoke binds
            ' them by position to the wrapper's child elements.
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async counterpart: it returns at once, and the string result reaches subscribers only
        ''' through ConsultarLoteRpsCompleted.
        ''' </summary>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached to ConsultarLoteRpsCompleted, so the
            ' result of an unobserved call is discarded.
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Operation mapped to the ConsultarNfseServicoPrestadoRequest wrapper. Its wire shape is
        ''' identical to the other operations; only the names and the SOAP action differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfseServicoPrestado", RequestElementName:="ConsultarNfseServicoPrestadoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseServicoPrestado(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Blocking call: the outputXML string is unpacked from index 0 of the result array on
            ' the next line.
            Dim results() As Object = Me.Invoke("ConsultarNfseServicoPrestado", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseServicoPrestadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarNfseServicoPrestadoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field for this operation is filled on first use and reused afterwards.
        ''' </summary>
        Public Overloads Sub ConsultarNfseServicoPrestadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarNfseServicoPrestadoOperationCompleted Is Nothing) Then
                Me.ConsultarNfseServicoPrestadoOperationCompleted = AddressOf Me.OnConsultarNfseServicoPrestadoOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfseServicoPrestado", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfseServicoPrestadoOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseServicoPrestadoOperationCompleted(ByVal arg As Object)
            ' Raises ConsultarNfseServicoPrestadoCompleted only when a handler exists, wrapping
            ' the four completion values from InvokeAsync.
            If (Not (Me.ConsultarNfseServicoPrestadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseServicoPrestadoCompleted(Me, New ConsultarNfseServicoPrestadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Operation mapped to the ConsultarNfseServicoTomadoRequest wrapper, with the same
        ''' two-string request and single outputXML response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfseServicoTomado", RequestElementName:="ConsultarNfseServicoTomadoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseServicoTomado(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke uses the method name given here to look up this method's SOAP attributes, so
            ' the string must stay identical to the method's own name.
            Dim results() As Object = Me.Invoke("ConsultarNfseServicoTomado", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseServicoTomadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarNfseServicoTomadoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form. Passing the same userState to CancelAsync before completion cancels this
        ''' call, and the event then reports Cancelled.
        ''' </summary>
        Public Overloads Sub ConsultarNfseServicoTomadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarNfseServicoTomadoOperationCompleted Is Nothing) Then
                Me.ConsultarNfseServicoTomadoOperationCompleted = AddressOf Me.OnConsultarNfseServicoTomadoOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfseServicoTomado", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfseServicoTomadoOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseServicoTomadoOperationCompleted(ByVal arg As Object)
            ' Silently ignores completion when ConsultarNfseServicoTomadoCompleted has no
            ' subscribers.
            If (Not (Me.ConsultarNfseServicoTomadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseServicoTomadoCompleted(Me, New ConsultarNfseServicoTomadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Operation mapped to the ConsultarNfsePorFaixaRequest wrapper, with the same two-string
        ''' request and single outputXML response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfsePorFaixa", RequestElementName:="ConsultarNfsePorFaixaRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorFaixa(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The operation name passed to Invoke must match the method's own name, because that
            ' is how its SOAP attributes are found.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorFaixa", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfsePorFaixaAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarNfsePorFaixaAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Delegate creation is lazy; the InvokeAsync call below always receives the cached
        ''' delegate.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorFaixaAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorFaixaOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorFaixaOperationCompleted = AddressOf Me.OnConsultarNfsePorFaixaOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorFaixa", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfsePorFaixaOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorFaixaOperationCompleted(ByVal arg As Object)
            ' Builds ConsultarNfsePorFaixaCompletedEventArgs only when
            ' ConsultarNfsePorFaixaCompleted has a handler.
            If (Not (Me.ConsultarNfsePorFaixaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorFaixaCompleted(Me, New ConsultarNfsePorFaixaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Operation mapped to the ConsultarNfsePorRpsRequest wrapper, with the same two-string
        ''' request and single outputXML response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfsePorRps", RequestElementName:="ConsultarNfsePorRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Blocking call; the header and data strings travel as the first and second child
            ' elements of the wrapper, in that order.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarNfsePorRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form with caller state. Completion is reported through
        ''' ConsultarNfsePorRpsCompleted.
        ''' </summary>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            ' No subscriber means no event and no conversion of the completion object.
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Operation mapped to the RecepcionarLoteRpsRequest wrapper. It shares the request and
        ''' response shape of every other operation here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/RecepcionarLoteRps", RequestElementName:="RecepcionarLoteRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' A fault returned by the service surfaces here as an exception, so no result array is
            ' produced.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.RecepcionarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form. The callback field for this operation is separate from the one used by
        ''' RecepcionarLoteRpsSincrono, so their completions raise different events.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' Raises RecepcionarLoteRpsCompleted only for attached handlers, passing Results,
            ' Error, Cancelled and UserState unchanged.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Operation mapped to the GerarNfseRequest wrapper, with the same two-string request and
        ''' single outputXML response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/GerarNfse", RequestElementName:="GerarNfseRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GerarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The blocking call waits for the full response before converting index 0 to a string
            ' on the next line.
            Dim results() As Object = Me.Invoke("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.GerarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form. The delegate is cached in GerarNfseOperationCompleted after the first call.
        ''' </summary>
        Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.GerarNfseOperationCompleted Is Nothing) Then
                Me.GerarNfseOperationCompleted = AddressOf Me.OnGerarNfseOperationCompleted
            End If
            Me.InvokeAsync("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.GerarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGerarNfseOperationCompleted(ByVal arg As Object)
            ' Completion is dropped when no handler is attached to GerarNfseCompleted.
            If (Not (Me.GerarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GerarNfseCompleted(Me, New GerarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Operation mapped to the SubstituirNfseRequest wrapper, with the same two-string request
        ''' and single outputXML response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/SubstituirNfse", RequestElementName:="SubstituirNfseRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SubstituirNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Arguments are passed positionally in the order header, then data, matching the
            ' parameter list.
            Dim results() As Object = Me.Invoke("SubstituirNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SubstituirNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.SubstituirNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form. Its result is delivered only through SubstituirNfseCompleted.
        ''' </summary>
        Public Overloads Sub SubstituirNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.SubstituirNfseOperationCompleted Is Nothing) Then
                Me.SubstituirNfseOperationCompleted = AddressOf Me.OnSubstituirNfseOperationCompleted
            End If
            Me.InvokeAsync("SubstituirNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.SubstituirNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubstituirNfseOperationCompleted(ByVal arg As Object)
            ' Raises SubstituirNfseCompleted with the completion values only when a handler
            ' exists.
            If (Not (Me.SubstituirNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SubstituirNfseCompleted(Me, New SubstituirNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Operation mapped to the RecepcionarLoteRpsSincronoRequest wrapper. It is kept apart from
        ''' RecepcionarLoteRps by its own SOAP action and wrapper name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/RecepcionarLoteRpsSincrono", RequestElementName:="RecepcionarLoteRpsSincronoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRpsSincrono(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Blocking call. As with the other operations, the single outputXML string is read
            ' from index 0.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRpsSincrono", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.RecepcionarLoteRpsSincronoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form. The callback is stored in its own field, so it never raises
        ''' RecepcionarLoteRpsCompleted.
        ''' </summary>
        Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsSincronoOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsSincronoOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsSincronoOperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRpsSincrono", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.RecepcionarLoteRpsSincronoOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsSincronoOperationCompleted(ByVal arg As Object)
            ' Raises RecepcionarLoteRpsSincronoCompleted only for attached handlers.
            If (Not (Me.RecepcionarLoteRpsSincronoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsSincronoCompleted(Me, New RecepcionarLoteRpsSincronoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes the state object through to the base class, which cancels the pending Async call
        ''' started with that same userState. That call's Completed event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for a URL whose host equals localhost, ignoring case, and whose port
        ''' is 1024 or higher. Example: localhost with port 8080 gives True, while localhost with no
        ''' explicit port gives False, because http then defaults to port 80.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal serviceUrl As String) As Boolean
            ' Nothing or empty input returns False before any Uri is built. The constructor relies
            ' on this on its first pass through the Url setter.
            If ((serviceUrl Is Nothing)  _
                        OrElse (serviceUrl Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws for a malformed or relative string, so such a value makes
            ' both this check and the Url setter fail.
            Dim wsUri As System.Uri = New System.Uri(serviceUrl)
            ' Both conditions are needed: a port below 1024 on localhost, or any other host name
            ' on a high port, falls through and returns False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
