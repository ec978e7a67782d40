' SOAP client for an NFS-e web service exposing eight operations. Each operation takes two
' strings, nfseCabecMsg and nfseDadosMsg, and returns the string carried in the response's
' outputXML element. A blocking method sends it through Invoke. A pair of Async overloads sends it
' through InvokeAsync and reports back via a private completion handler that raises a matching
' Completed event. The Url and UseDefaultCredentials properties shadow the base ones so that
' default credentials switched on for a localhost endpoint are switched off again when the client
' is pointed at another host, unless the caller set them explicitly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsProducaoMG_RibeiraoDasNeves
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="NfseWebServiceBinding", [Namespace]:="http://webservice.ereceita.net.br/soap/NfseWebService")>  _
Partial Public Class NfseWebService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion callbacks, one per operation, start as Nothing. Each is created the first time
    ''' its Async overload runs and then reused for every later asynchronous call of that operation.
    ''' </summary>
    Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private RecepcionarLoteRpsSincronoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GerarNfseOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SubstituirNfseOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ConsultarNfseFaixaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' False only when the constructor itself turned on default credentials for a localhost
    ''' endpoint. It becomes True once a caller assigns UseDefaultCredentials through this class, or
    ''' when the configured endpoint is not local. The Url setter reads it to decide whether it may
    ''' undo the constructor's choice.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    Public Sub New()
        MyBase.New
        ' The endpoint comes from application settings. The assignment goes through the shadowed
        ' Url setter below, not straight to the base property.
        Me.Url = My.MySettings.Default.InteropNFSe_WsProducaoMG_RibeiraoDasNeves_NfseWebService
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' For any other endpoint, the flag is set to True so later Url changes never alter
            ' credentials on their own.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Setter rule, traced: suppose the client was built with a localhost endpoint on port 8080, so
    ''' UseDefaultCredentials is True and the flag False. Assigning a URL on another host makes all
    ''' three tests true, and default credentials are turned off. If the caller had assigned
    ''' UseDefaultCredentials in between, the flag is True and the value is left alone.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property directly, so the flag stays False. Moving back to
                ' localhost afterwards does not re-enable credentials, since this setter only ever
                ' disables them.
                MyBase.UseDefaultCredentials = false
            End If
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Any assignment through this class counts as an explicit choice, even one equal to the
    ''' current value. From then on, Url changes no longer override it. Assigning through a
    ''' base-type reference bypasses this Shadows member and does not set the flag.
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
    ''' Completion events for the Async overloads. A handler must be attached before the call
    ''' starts; with no subscriber, the completion handler drops the result.
    ''' </summary>
    Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
    
    Public Event RecepcionarLoteRpsSincronoCompleted As RecepcionarLoteRpsSincronoCompletedEventHandler
    
    Public Event GerarNfseCompleted As GerarNfseCompletedEventHandler
    
    Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
    
    Public Event SubstituirNfseCompleted As SubstituirNfseCompletedEventHandler
    
    Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
    
    Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
    
    Public Event ConsultarNfseFaixaCompleted As ConsultarNfseFaixaCompletedEventHandler
    
    ''' <summary>
    ''' Blocking call, document/literal with wrapped parameters. Invoke looks up this method by the
    ''' name string, so the string must match the method name exactly. The two arguments are
    ''' serialized in array order as the request's child elements, and results(0) holds the
    ''' deserialized outputXML element. A SOAP fault or transport failure surfaces as an exception
    ''' from Invoke.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.ereceita.net.br/RecepcionarLoteRps", RequestElementName:="RecepcionarLoteRpsRequest", RequestNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", ResponseNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function RecepcionarLoteRps(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
        Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Convenience overload; a Nothing user state means the call cannot be singled out later by
    ''' CancelAsync.
    ''' </summary>
    Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
        Me.RecepcionarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns as soon as the request is queued. The result arrives later through
    ''' RecepcionarLoteRpsCompleted. The user state is the key the base class uses to track the call
    ''' and to cancel it, so simultaneous calls need distinct user states.
    ''' </summary>
    Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
        ' Lazy creation keeps one delegate instance for all calls of this operation instead of
        ' allocating one per call.
        If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
            Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
        End If
        Me.InvokeAsync("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.RecepcionarLoteRpsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when InvokeAsync finishes, in the synchronization context captured when the call
    ''' started. It tests the implicit backing field of the event so that no event-args object is
    ''' built when nobody listens. arg is always the InvokeCompletedEventArgs the base class passes;
    ''' results, error, cancellation flag and user state are copied into the operation's own
    ''' event-args type.
    ''' </summary>
    Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
        If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same blocking pattern as RecepcionarLoteRps, but sent as a separate SOAP operation with its
    ''' own action and request element. Only the operation name string distinguishes the calls, so
    ''' it must match this method's name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.ereceita.net.br/RecepcionarLoteRpsSincrono", RequestElementName:="RecepcionarLoteRpsSincronoRequest", RequestNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", ResponseNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function RecepcionarLoteRpsSincrono(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
        Dim results() As Object = Me.Invoke("RecepcionarLoteRpsSincrono", New Object() {nfseCabecMsg, nfseDadosMsg})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
        Me.RecepcionarLoteRpsSincronoAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of the synchronous-batch operation. It caches its own callback and raises
    ''' only RecepcionarLoteRpsSincronoCompleted, never the event of the other batch method.
    ''' </summary>
    Public Overloads Sub RecepcionarLoteRpsSincronoAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
        If (Me.RecepcionarLoteRpsSincronoOperationCompleted Is Nothing) Then
            Me.RecepcionarLoteRpsSincronoOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsSincronoOperationCompleted
        End If
        Me.InvokeAsync("RecepcionarLoteRpsSincrono", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.RecepcionarLoteRpsSincronoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Skips event-args construction when no handler is attached. Otherwise it forwards results,
    ''' error, cancellation and user state unchanged.
    ''' </summary>
    Private Sub OnRecepcionarLoteRpsSincronoOperationCompleted(ByVal arg As Object)
        If (Not (Me.RecepcionarLoteRpsSincronoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent RecepcionarLoteRpsSincronoCompleted(Me, New RecepcionarLoteRpsSincronoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Blocking call; the reply string is returned as received, and this class does no parsing or
    ''' validation of its content.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.ereceita.net.br/GerarNfse", RequestElementName:="GerarNfseRequest", RequestNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", ResponseNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GerarNfse(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
        Dim results() As Object = Me.Invoke("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
        Me.GerarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
    End Sub
    
    ''' <summary>
    ''' The callback is created once and reused; user state works as for the other operations.
    ''' </summary>
    Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
        If (Me.GerarNfseOperationCompleted Is Nothing) Then
            Me.GerarNfseOperationCompleted = AddressOf Me.OnGerarNfseOperationCompleted
        End If
        Me.InvokeAsync("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.GerarNfseOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GerarNfseCompleted only when something has subscribed.
    ''' </summary>
    Private Sub OnGerarNfseOperationCompleted(ByVal arg As Object)
        If (Not (Me.GerarNfseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GerarNfseCompleted(Me, New GerarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Blocking call with the same two-string contract. Faults come back as exceptions, not as a
    ''' Nothing result.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.ereceita.net.br/CancelarNfse", RequestElementName:="CancelarNfseRequest", RequestNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", ResponseNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CancelarNfse(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
        Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
        Me.CancelarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous cancellation request; completion is reported through CancelarNfseCompleted.
    ''' </summary>
    Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
        If (Me.CancelarNfseOperationCompleted Is Nothing) Then
            Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
        End If
        Me.InvokeAsync("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.CancelarNfseOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the base completion data in CancelarNfseCompletedEventArgs for subscribers.
    ''' </summary>
    Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
        If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Blocking call following the same Invoke-and-cast pattern; the name string must match the
    ''' method.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.ereceita.net.br/SubstituirNfse", RequestElementName:="SubstituirNfseRequest", RequestNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", ResponseNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SubstituirNfse(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
        Dim results() As Object = Me.Invoke("SubstituirNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub SubstituirNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
        Me.SubstituirNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
    End Sub
    
    ''' <summary>
    ''' Queues the request and returns; SubstituirNfseCompleted reports the outcome.
    ''' </summary>
    Public Overloads Sub SubstituirNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
        If (Me.SubstituirNfseOperationCompleted Is Nothing) Then
            Me.SubstituirNfseOperationCompleted = AddressOf Me.OnSubstituirNfseOperationCompleted
        End If
        Me.InvokeAsync("SubstituirNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.SubstituirNfseOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards the base completion data only when a handler exists.
    ''' </summary>
    Private Sub OnSubstituirNfseOperationCompleted(ByVal arg As Object)
        If (Not (Me.SubstituirNfseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent SubstituirNfseCompleted(Me, New SubstituirNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Blocking call; results(0) is the outputXML element cast to String.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.ereceita.net.br/ConsultarLoteRps", RequestElementName:="ConsultarLoteRpsRequest", RequestNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", ResponseNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultarLoteRps(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
        Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
        Me.ConsultarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form; its callback field is separate from every other operation's.
    ''' </summary>
    Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
        If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
            Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
        End If
        Me.InvokeAsync("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarLoteRpsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises ConsultarLoteRpsCompleted with the copied results, error, cancellation flag and user
    ''' state.
    ''' </summary>
    Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
        If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Blocking call using the same request and response namespaces as the other operations.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.ereceita.net.br/ConsultarNfsePorRps", RequestElementName:="ConsultarNfsePorRpsRequest", RequestNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", ResponseNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultarNfsePorRps(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
        Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
        Me.ConsultarNfsePorRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
    End Sub
    
    ''' <summary>
    ''' Queues the request; the outcome arrives through ConsultarNfsePorRpsCompleted.
    ''' </summary>
    Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
        If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
            Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
        End If
        Me.InvokeAsync("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Builds event args only when a handler is attached.
    ''' </summary>
    Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
        If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Last of the eight operations; same blocking pattern and name-matching rule.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.ereceita.net.br/ConsultarNfseFaixa", RequestElementName:="ConsultarNfseFaixaRequest", RequestNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", ResponseNamespace:="http://webservice.ereceita.net.br/soap/NfseWebService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ConsultarNfseFaixa(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML")> String
        Dim results() As Object = Me.Invoke("ConsultarNfseFaixa", New Object() {nfseCabecMsg, nfseDadosMsg})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ConsultarNfseFaixaAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
        Me.ConsultarNfseFaixaAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form; the callback is cached on first use.
    ''' </summary>
    Public Overloads Sub ConsultarNfseFaixaAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
        If (Me.ConsultarNfseFaixaOperationCompleted Is Nothing) Then
            Me.ConsultarNfseFaixaOperationCompleted = AddressOf Me.OnConsultarNfseFaixaOperationCompleted
        End If
        Me.InvokeAsync("ConsultarNfseFaixa", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfseFaixaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards the base completion data to ConsultarNfseFaixaCompleted subscribers.
    ''' </summary>
    Private Sub OnConsultarNfseFaixaOperationCompleted(ByVal arg As Object)
        If (Not (Me.ConsultarNfseFaixaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ConsultarNfseFaixaCompleted(Me, New ConsultarNfseFaixaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Cancels the pending asynchronous call registered under this user state. The matching
    ''' Completed event then reports Cancelled as True. Calls started with a Nothing user state
    ''' cannot be targeted this way.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Decides whether an endpoint counts as local: host named localhost in any letter case, and
    ''' port 1024 or higher. For example, localhost on port 8080 gives True; localhost on the
    ''' default HTTP port 80 gives False; a numeric loopback address gives False because only the
    ''' host name is compared.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' A Nothing address never counts as local, which also covers the base Url before any
        ' endpoint has been set.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' Requires an absolute URI. A relative or malformed address makes the Uri constructor
        ' throw, and that exception propagates out of the Url setter or the constructor.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

End Namespace
