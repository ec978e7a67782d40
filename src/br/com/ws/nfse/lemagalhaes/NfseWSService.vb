' A SOAP client for an NFS-e web service that exposes ten remote operations, each sending two
' strings (nfseCabecMsg and nfseDadosMsg) and receiving one string. Each operation has a blocking
' function that calls Invoke and returns the outputXML element, and two Async overloads that start
' the same call through InvokeAsync. Each async call finishes in a private handler, reached
' through a callback field that is created on first use, and that handler raises the operation's
' Completed event. The constructor reads the endpoint from application settings. The shadowed Url
' and UseDefaultCredentials properties share one flag, so default credentials switched on
' automatically for a localhost endpoint are switched off again when the URL moves away, unless
' the caller has set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.ws.nfse.lemagalhaes
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NfseWSServiceSoap", [Namespace]:="http://nfse.abrasf.org.br")>  _
    Partial Public Class NfseWSService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one callback field per operation, and the rest follow this one. Each stays
        ''' Nothing until that operation's first async call. It then holds a delegate to the
        ''' matching On...OperationCompleted handler, and every later async call of that operation
        ''' reuses it.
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
        ''' True once UseDefaultCredentials reflects a choice by the caller. It stays False only
        ''' when the constructor switched default credentials on by itself for a localhost endpoint,
        ''' and only then may the Url setter undo that choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor must run first, so the base Url and UseDefaultCredentials exist
            ' before the checks below read them.
            MyBase.New
            ' This goes through the shadowed Url setter, so it is subject to the credential reset
            ' rule. Changing the settings entry redirects every new instance without touching this
            ' class.
            Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_br_com_ws_nfse_lemagalhaes_NfseWSService
            ' IsLocalFileSystemWebService is True only for host localhost on port 1024 or higher.
            ' For such an endpoint the client sends the process's default credentials
            ' automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed UseDefaultCredentials setter, which
                ' sets the flag to True.
                Me.UseDefaultCredentials = true
                ' This must come after the assignment above, which has just set the flag to True.
                ' Clearing it marks the credentials as automatic, so a later move to a non-local
                ' URL can switch them off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set to True at once. The Url setter's reset
                ' condition then never holds, and credentials change only when the caller sets
                ' them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base property rather than overriding it. Only code holding a reference
        ''' typed as this class reaches the credential logic, and assignments through a base-typed
        ''' reference go straight to the base property.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The reset needs three things: the current URL is local, the credentials are
                ' still automatic, and the new URL is not local. Example: constructed for
                ' localhost on port 8080, then pointed at a remote host, default credentials are
                ' switched off. Moving from localhost:8080 to localhost:9090 keeps them. Because
                ' AndAlso stops early, the new value is parsed as a Uri only when the first two
                ' conditions hold, and a malformed value throws only in that case.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so the flag stays False. The setter
                    ' only ever switches credentials off, so moving back to localhost later does
                    ' not switch them on again.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored after the credential check, because that check has to read
                ' the old URL from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment by the caller, true or false, is recorded as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once True, the flag is never cleared again, because only the constructor sets it
                ' to False. From then on the Url setter leaves credentials alone.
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
            ' Invoke serializes the two strings as unqualified elements inside a GerarNfseRequest
            ' wrapper and posts them with the SOAPAction from the attribute above. It returns the
            ' deserialized outputXML element as the first entry of results. A SOAP fault or
            ' transport error is raised here as an exception.
            Dim results() As Object = Me.Invoke("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            ' The response has exactly one return value, the outputXML string, so only index 0 is
            ' read.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' Passing Nothing as userState means this call carries no token of its own for
            ' CancelAsync to match.
            Me.GerarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The delegate is created on the first async call and reused by later ones.
            If (Me.GerarNfseOperationCompleted Is Nothing) Then
                Me.GerarNfseOperationCompleted = AddressOf Me.OnGerarNfseOperationCompleted
            End If
            ' InvokeAsync returns at once. The callback is posted through the synchronization
            ' context current when the call starts, so a call started on a UI thread completes on
            ' that thread. The same userState is what CancelAsync uses to find this call.
            Me.InvokeAsync("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.GerarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs once per async GerarNfse call, whether the call succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnGerarNfseOperationCompleted(ByVal arg As Object)
            ' GerarNfseCompletedEvent is the backing delegate field Visual Basic creates for the
            ' event. When nobody has subscribed, the result is simply dropped.
            If (Not (Me.GerarNfseCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this cast holds
                ' for every completion.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed on unchanged, so an async failure reaches
                ' subscribers as event data instead of as an exception. Subscribers should check
                ' them before reading the result.
                RaiseEvent GerarNfseCompleted(Me, New GerarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/CancelarNfse", RequestElementName:="CancelarNfseRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke finds this method's SOAP attributes by the name string. If the method is
            ' renamed, the string must be renamed with it, or the call fails to find its metadata.
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This follows the same pattern as GerarNfseAsync. It starts a cancellation request
            ' with no userState.
            Me.CancelarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' This field is separate from GerarNfse's, so each operation's completion goes only to
            ' its own event.
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            ' The arguments must stay in the same order as the parameters of the synchronous
            ' CancelarNfse, because they are serialized by position.
            Me.InvokeAsync("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            ' No subscriber to CancelarNfseCompleted means the outcome of this cancellation
            ' request is dropped.
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised from inside the callback, so a slow subscriber delays the
                ' thread that InvokeAsync posted to.
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/SubstituirNfse", RequestElementName:="SubstituirNfseRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SubstituirNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The request goes inside a SubstituirNfseRequest wrapper, and the single outputXML
            ' string comes back as the first result.
            Dim results() As Object = Me.Invoke("SubstituirNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SubstituirNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This passes Nothing as userState, as the other short overloads do.
            Me.SubstituirNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SubstituirNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The delegate is created on the first SubstituirNfse async call only.
            If (Me.SubstituirNfseOperationCompleted Is Nothing) Then
                Me.SubstituirNfseOperationCompleted = AddressOf Me.OnSubstituirNfseOperationCompleted
            End If
            ' The operation name here must match both the synchronous method's name and the name
            ' its handler reports under.
            Me.InvokeAsync("SubstituirNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.SubstituirNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubstituirNfseOperationCompleted(ByVal arg As Object)
            ' Nothing is raised if SubstituirNfseCompleted has no subscribers.
            If (Not (Me.SubstituirNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The same four values as in GerarNfse are passed on: results, error, cancelled
                ' flag and user state.
                RaiseEvent SubstituirNfseCompleted(Me, New SubstituirNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/RecepcionarLoteRpsSincrono", RequestElementName:="RecepcionarLoteRpsSincronoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRpsSincrono(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This is a separate remote operation from RecepcionarLoteRps, with its own SOAPAction
            ' and wrapper element, though its signature is the same.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRpsSincrono", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' The short overload sends no userState.
            Me.RecepcionarLoteRpsSincronoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The callback is created on the first RecepcionarLoteRpsSincrono async call.
            If (Me.RecepcionarLoteRpsSincronoOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsSincronoOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsSincronoOperationCompleted
            End If
            ' This completes through OnRecepcionarLoteRpsSincronoOperationCompleted, not the
            ' RecepcionarLoteRps handler. Each callback field is bound to one handler only.
            Me.InvokeAsync("RecepcionarLoteRpsSincrono", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.RecepcionarLoteRpsSincronoOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsSincronoOperationCompleted(ByVal arg As Object)
            ' The check is against this operation's own event backing field.
            If (Not (Me.RecepcionarLoteRpsSincronoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion is wrapped in the operation-specific event-args type before it is
                ' raised.
                RaiseEvent RecepcionarLoteRpsSincronoCompleted(Me, New RecepcionarLoteRpsSincronoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/RecepcionarLoteRps", RequestElementName:="RecepcionarLoteRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The call is sent in a RecepcionarLoteRpsRequest wrapper, and the reply string is
            ' read from the first result.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This passes Nothing as userState.
            Me.RecepcionarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The delegate is created on the first call of this operation.
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            ' The operation name string selects the SOAP metadata, so it has to stay equal to the
            ' method name RecepcionarLoteRps.
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' Without subscribers the completion is ignored.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The same values are passed on as for the other operations.
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarLoteRps", RequestElementName:="ConsultarLoteRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The call is sent in a ConsultarLoteRpsRequest wrapper, and its one result is the
            ' outputXML string.
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This passes Nothing as userState.
            Me.ConsultarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The delegate is created on first use for ConsultarLoteRps.
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            ' Completion comes through OnConsultarLoteRpsOperationCompleted.
            Me.InvokeAsync("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when ConsultarLoteRpsCompleted has no handlers.
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors and cancellation are passed on unchanged to subscribers.
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfseServicoPrestado", RequestElementName:="ConsultarNfseServicoPrestadoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseServicoPrestado(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The call is sent in a ConsultarNfseServicoPrestadoRequest wrapper, and the single
            ' string result comes back.
            Dim results() As Object = Me.Invoke("ConsultarNfseServicoPrestado", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseServicoPrestadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This passes Nothing as userState.
            Me.ConsultarNfseServicoPrestadoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseServicoPrestadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The delegate is created on the first async call.
            If (Me.ConsultarNfseServicoPrestadoOperationCompleted Is Nothing) Then
                Me.ConsultarNfseServicoPrestadoOperationCompleted = AddressOf Me.OnConsultarNfseServicoPrestadoOperationCompleted
            End If
            ' The name string must match ConsultarNfseServicoPrestado exactly for Invoke's lookup.
            Me.InvokeAsync("ConsultarNfseServicoPrestado", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfseServicoPrestadoOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseServicoPrestadoOperationCompleted(ByVal arg As Object)
            ' The event is skipped when it has no subscribers.
            If (Not (Me.ConsultarNfseServicoPrestadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion is raised as ConsultarNfseServicoPrestadoCompleted.
                RaiseEvent ConsultarNfseServicoPrestadoCompleted(Me, New ConsultarNfseServicoPrestadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfseServicoTomado", RequestElementName:="ConsultarNfseServicoTomadoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseServicoTomado(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The call is sent in a ConsultarNfseServicoTomadoRequest wrapper, and its one
            ' outputXML string is returned.
            Dim results() As Object = Me.Invoke("ConsultarNfseServicoTomado", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseServicoTomadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This passes Nothing as userState.
            Me.ConsultarNfseServicoTomadoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseServicoTomadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The delegate is created once per instance for this operation.
            If (Me.ConsultarNfseServicoTomadoOperationCompleted Is Nothing) Then
                Me.ConsultarNfseServicoTomadoOperationCompleted = AddressOf Me.OnConsultarNfseServicoTomadoOperationCompleted
            End If
            ' Completion comes through OnConsultarNfseServicoTomadoOperationCompleted.
            Me.InvokeAsync("ConsultarNfseServicoTomado", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfseServicoTomadoOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseServicoTomadoOperationCompleted(ByVal arg As Object)
            ' The completion is dropped if nobody has subscribed.
            If (Not (Me.ConsultarNfseServicoTomadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The outcome is raised with the operation-specific arguments.
                RaiseEvent ConsultarNfseServicoTomadoCompleted(Me, New ConsultarNfseServicoTomadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfsePorFaixa", RequestElementName:="ConsultarNfsePorFaixaRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorFaixa(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The call is sent in a ConsultarNfsePorFaixaRequest wrapper, and its string result is
            ' read from index 0.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorFaixa", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorFaixaAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This passes Nothing as userState.
            Me.ConsultarNfsePorFaixaAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorFaixaAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The delegate is created the first time this operation is called asynchronously.
            If (Me.ConsultarNfsePorFaixaOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorFaixaOperationCompleted = AddressOf Me.OnConsultarNfsePorFaixaOperationCompleted
            End If
            ' The operation name string must match ConsultarNfsePorFaixa exactly.
            Me.InvokeAsync("ConsultarNfsePorFaixa", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfsePorFaixaOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorFaixaOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without subscribers.
            If (Not (Me.ConsultarNfsePorFaixaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion is raised as ConsultarNfsePorFaixaCompleted.
                RaiseEvent ConsultarNfsePorFaixaCompleted(Me, New ConsultarNfsePorFaixaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfsePorRps", RequestElementName:="ConsultarNfsePorRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The call is sent in a ConsultarNfsePorRpsRequest wrapper, and the single outputXML
            ' string is returned.
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            ' This passes Nothing as userState.
            Me.ConsultarNfsePorRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' The delegate is created on the first async call of this operation.
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            ' Completion comes through OnConsultarNfsePorRpsOperationCompleted.
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            ' The completion is ignored if ConsultarNfsePorRpsCompleted has no handlers.
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers receive the result, the error and the cancelled flag as they are.
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' This cancels the pending async call whose userState matches the one given. The
            ' matching Completed event then arrives with Cancelled set. The call is passed
            ' straight to the base method.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Used by the constructor and the Url setter to decide whether default credentials are
        ''' automatic. The check is textual: only the host name localhost, in any letter case, on
        ''' port 1024 or higher counts. Examples: localhost on port 8080 gives True, localhost on
        ''' port 80 gives False, and a numeric loopback address gives False because the host string
        ''' differs.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty URL returns False before parsing, because the Uri constructor
            ' cannot take either.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw, and that exception
            ' reaches the caller of the constructor or of the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
