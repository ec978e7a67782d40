' Calls a SOAP web service through ten operations, each sending two strings (a header message and
' a data message) and returning the outputXML string of the reply. Every operation has a blocking
' form that passes its arguments to the base class's Invoke and returns the first result. Each
' also has an asynchronous form that passes them to InvokeAsync with a cached callback, which
' unwraps the base class's completion arguments into an operation-specific event args object and
' raises the matching Completed event if anyone listens. The constructor reads the endpoint from
' application settings. The shadowing Url and UseDefaultCredentials properties share one flag, so
' default credentials switched on automatically for a localhost endpoint are switched off again
' when the URL moves elsewhere, unless the caller set them.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.webiss.simoesfilhoba
    
    ''' <summary>
    ''' Binds the class to the SOAP binding named NfseWSServiceSoap in the namespace that every
    ''' operation below also uses for its request and response wrappers. DebuggerStepThrough makes
    ''' the debugger step over these members rather than into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NfseWSServiceSoap", [Namespace]:="http://nfse.abrasf.org.br")>  _
    Public Class NfseWSService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion delegate for GerarNfseAsync. It stays Nothing until the first
        ''' asynchronous call of that operation points it at OnGerarNfseOperationCompleted, and
        ''' later calls reuse the same delegate instead of allocating one each time. Each field
        ''' below plays the same role for the operation in its name.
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
        ''' True once the caller has set UseDefaultCredentials through the shadowing property, or
        ''' when the endpoint is not local. False only while default credentials were switched on
        ''' automatically for a localhost endpoint. The Url setter reads it to decide whether it may
        ''' switch them off again. A new instance starts at False before the constructor decides.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Takes its endpoint from application settings, so the target is changed there rather than
        ''' here. Assigning Me.Url goes through the shadowing setter below. Because the flag is
        ''' still False at that point, the setter's reset rule depends only on whether the base URL
        ''' already counts as local.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' If the settings value is non-empty, it must parse as an absolute URI. The check on
            ' the next line passes it to New Uri, which throws UriFormatException for a relative
            ' or malformed value, so a bad setting makes construction fail.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_webiss_simoesfilhoba_NfseWSService
            ' Example: a setting whose host is localhost on port 8080 passes the test, so default
            ' credentials are turned on and the flag is left False. The same host on port 80, or
            ' any other host, takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowing property, whose setter marks the choice as
                ' explicit. The next line must come after it to put the flag back to False.
                ' Otherwise a later move to a remote URL would keep sending default credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is True from the start, so the Url setter
                ' never touches UseDefaultCredentials later. The base class value stays in force
                ' until the caller sets it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides, so this logic runs only when the member is reached
        ''' through a reference typed as NfseWSService. Code holding the instance as
        ''' SoapHttpClientProtocol sets the base Url directly and skips the credential reset.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Switches default credentials off only when leaving a local endpoint whose
                ' credentials were set automatically. Example: the base Url is localhost on port
                ' 8080, the flag is False, and value names a remote host, so all three tests pass
                ' and credentials are cleared. If the caller had set UseDefaultCredentials, or the
                ' new URL is also local, nothing changes. The test reads MyBase.Url before the
                ' assignment below, so the two steps cannot swap. Because of AndAlso, value is
                ' parsed only when the first two tests pass.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would record the reset as a caller choice.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, including one that repeats the current value, counts as the caller's
        ''' decision. It disables the automatic reset in the Url setter for the life of the
        ''' instance, since only the constructor ever sets the flag to False.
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
        ''' Raised once per completed GerarNfseAsync call, but only if a handler is attached when
        ''' the call finishes. Results of calls that complete with no handler are discarded. Each
        ''' event below follows the same rule for its own Async method.
        ''' </summary>
        Public Event GerarNfseCompleted As GerarNfseCompletedEventHandler
        
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        Public Event SubstituirNfseCompleted As SubstituirNfseCompletedEventHandler
        
        Public Event RecepcionarLoteRpsSincronoCompleted As RecepcionarLoteRpsSincronoCompletedEventHandler
        
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        Public Event ConsultarNfseServicoPrestadoCompleted As ConsultarNfseServicoPrestadoCompletedEventHandler
        
        Public Event ConsultarNfseServicoTomadoCompleted As ConsultarNfseServicoTomadoCompletedEventHandler
        
        Public Event ConsultarNfsePorFaixaCompleted As ConsultarNfsePorFaixaCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        ''' <summary>
        ''' Sends a document/literal wrapped request: the two strings become unqualified child
        ''' elements of GerarNfseRequest, and the reply's outputXML element is read back as a
        ''' string. Both arguments travel as element text, so any XML inside them is escaped by the
        ''' serializer rather than embedded as markup.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/GerarNfse", RequestElementName:="GerarNfseRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GerarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke blocks until the reply arrives. It serializes the array in the order of this
            ' method's parameters and returns the response parts in declaration order, so index 0
            ' is outputXML. A SOAP fault surfaces here as a SoapException and a transport failure
            ' as a WebException; neither is caught.
            Dim results() As Object = Me.Invoke("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload with no user state. The completion event then carries Nothing as
        ''' UserState, so handlers cannot tell concurrent GerarNfse calls apart by that value.
        ''' </summary>
        Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.GerarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns immediately, and completion is reported later through
        ''' OnGerarNfseOperationCompleted. userState comes back untouched in the event args and is
        ''' the value CancelAsync matches when cancelling this call.
        ''' </summary>
        Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.GerarNfseOperationCompleted Is Nothing) Then
                Me.GerarNfseOperationCompleted = AddressOf Me.OnGerarNfseOperationCompleted
            End If
            ' The name string must match the blocking method exactly, because the base class looks
            ' up the SOAP metadata by that name. The arguments must follow the same order as that
            ' method's parameters, since they are mapped by position.
            Me.InvokeAsync("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.GerarNfseOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the base class reports completion, with arg holding the
        ''' InvokeCompletedEventArgs it built. GerarNfseCompletedEvent is the delegate field VB
        ''' declares behind the event. Testing it for Nothing skips building the wrapper when no one
        ''' listens.
        ''' </summary>
        Private Sub OnGerarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GerarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed across unchanged. A failed or
                ' cancelled call still raises the event with Error or Cancelled set, so handlers
                ' should check these before using the result.
                RaiseEvent GerarNfseCompleted(Me, New GerarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as GerarNfse, differing only in SOAP action and wrapper element name.
        ''' How the two strings are interpreted is decided by the server, not by this code.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/CancelarNfse", RequestElementName:="CancelarNfseRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.CancelarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            ' Each operation keeps its own cached callback. A CancelarNfse completion is therefore
            ' never routed to another operation's event, even when several kinds of call are in
            ' flight on the same instance.
            Me.InvokeAsync("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SubstituirNfse keeps the identical two-string contract. Its outputXML is returned
        ''' exactly as received, with no parsing or validation on this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/SubstituirNfse", RequestElementName:="SubstituirNfseRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SubstituirNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("SubstituirNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SubstituirNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.SubstituirNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub SubstituirNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.SubstituirNfseOperationCompleted Is Nothing) Then
                Me.SubstituirNfseOperationCompleted = AddressOf Me.OnSubstituirNfseOperationCompleted
            End If
            Me.InvokeAsync("SubstituirNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.SubstituirNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubstituirNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.SubstituirNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SubstituirNfseCompleted(Me, New SubstituirNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' RecepcionarLoteRpsSincrono and RecepcionarLoteRps below are separate SOAP actions with
        ''' the same signature. Choosing between them is purely a matter of which method is called,
        ''' since this class adds no logic to either.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/RecepcionarLoteRpsSincrono", RequestElementName:="RecepcionarLoteRpsSincronoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRpsSincrono(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("RecepcionarLoteRpsSincrono", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.RecepcionarLoteRpsSincronoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsSincronoOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsSincronoOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsSincronoOperationCompleted
            End If
            Me.InvokeAsync("RecepcionarLoteRpsSincrono", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.RecepcionarLoteRpsSincronoOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsSincronoOperationCompleted(ByVal arg As Object)
            If (Not (Me.RecepcionarLoteRpsSincronoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsSincronoCompleted(Me, New RecepcionarLoteRpsSincronoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/RecepcionarLoteRps", RequestElementName:="RecepcionarLoteRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.RecepcionarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            ' A mismatch between this name string and the blocking method's name would compile but
            ' fail only at run time, when the base class looks the method up.
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarLoteRps is another two-string call. Whatever its reply reports stays inside the
        ''' outputXML string for the caller to read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarLoteRps", RequestElementName:="ConsultarLoteRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarNfseServicoPrestado and the ConsultarNfseServicoTomado operation below differ
        ''' only in their action and wrapper element names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfseServicoPrestado", RequestElementName:="ConsultarNfseServicoPrestadoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseServicoPrestado(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarNfseServicoPrestado", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseServicoPrestadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarNfseServicoPrestadoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfseServicoPrestadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarNfseServicoPrestadoOperationCompleted Is Nothing) Then
                Me.ConsultarNfseServicoPrestadoOperationCompleted = AddressOf Me.OnConsultarNfseServicoPrestadoOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfseServicoPrestado", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfseServicoPrestadoOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseServicoPrestadoOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseServicoPrestadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseServicoPrestadoCompleted(Me, New ConsultarNfseServicoPrestadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfseServicoTomado", RequestElementName:="ConsultarNfseServicoTomadoRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseServicoTomado(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarNfseServicoTomado", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseServicoTomadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarNfseServicoTomadoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfseServicoTomadoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarNfseServicoTomadoOperationCompleted Is Nothing) Then
                Me.ConsultarNfseServicoTomadoOperationCompleted = AddressOf Me.OnConsultarNfseServicoTomadoOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfseServicoTomado", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfseServicoTomadoOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseServicoTomadoOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseServicoTomadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseServicoTomadoCompleted(Me, New ConsultarNfseServicoTomadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarNfsePorFaixa takes the same header and data strings. Any range it uses travels
        ''' inside nfseDadosMsg, not as separate parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfsePorFaixa", RequestElementName:="ConsultarNfsePorFaixaRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorFaixa(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarNfsePorFaixa", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfsePorFaixaAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarNfsePorFaixaAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfsePorFaixaAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorFaixaOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorFaixaOperationCompleted = AddressOf Me.OnConsultarNfsePorFaixaOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorFaixa", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfsePorFaixaOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorFaixaOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfsePorFaixaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorFaixaCompleted(Me, New ConsultarNfsePorFaixaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Last of the ten operations, built the same way. Adding an operation means adding its
        ''' blocking method, both Async overloads, a callback field, a completion handler, an event,
        ''' and matching handler delegate and CompletedEventArgs types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://nfse.abrasf.org.br/ConsultarNfsePorRps", RequestElementName:="ConsultarNfsePorRpsRequest", RequestNamespace:="http://nfse.abrasf.org.br", ResponseNamespace:="http://nfse.abrasf.org.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarNfsePorRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            ' As in the other handlers, nothing here catches exceptions thrown by event handlers,
            ' so they propagate out of this method.
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending asynchronous call started with the
        ''' same userState. The cancelled call's Completed event is still raised, with Cancelled
        ''' set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string count as not local, so an unset URL never triggers the
            ' credential logic.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other value must be an absolute URI. Otherwise New Uri throws
            ' UriFormatException, which escapes to the Url setter or the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
