' Exposes a SOAP client for a remote batch web service whose eight operations each take one XML
' string, mensagemXml, and return one string. Each operation has a blocking form that calls Invoke
' and takes the first returned value, and an event-based form. In that form the Async method
' lazily caches a completion delegate and hands it to InvokeAsync, and the private
' On...OperationCompleted handler wraps the base class's InvokeCompletedEventArgs in a typed args
' class and raises the matching Completed event. The endpoint comes from application settings at
' construction. The shadowing Url and UseDefaultCredentials properties share one flag that decides
' whether default credentials are dropped when the client moves from a localhost address to a
' remote one.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.issdigitalsod.www
    
    ''' <summary>
    ''' The binding name and namespace tie the methods below to one SOAP binding, and
    ''' DebuggerStepThrough makes the debugger step over these members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LoteRpsSoapBinding", [Namespace]:="http://www.issdigitalsod.com.br/WsNFe2/LoteRps.jws")>  _
    Public Class LoteRpsService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation has one cached callback, created on the first Async call for that
        ''' operation and reused for every later call on the same client instance.
        ''' </summary>
        Private consultarSequencialRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private enviarSincronoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private testeEnviarOperationCompleted As System.Threading.SendOrPostCallback
        
        Private enviarOperationCompleted As System.Threading.SendOrPostCallback
        
        Private consultarLoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private consultarNotaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private cancelarOperationCompleted As System.Threading.SendOrPostCallback
        
        Private consultarNFSeRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credential setting counts as deliberate, either from an explicit
        ''' assignment or from the constructor's non-local branch. While it is False, the Url setter
        ''' may turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowing Me.Url runs the setter's credential check. An
            ' address the Uri constructor cannot parse makes IsLocalFileSystemWebService throw
            ' from here.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_issdigitalsod_www_LoteRpsService
            ' For localhost on port 1024 or higher, default credentials are switched on
            ' automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the line above, because the shadowing setter has just marked
                ' the flag True. Resetting it records that the choice was automatic, so a later
                ' move to a remote Url can undo it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other address the current credential setting is treated as deliberate,
                ' so later Url changes leave it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This property shadows rather than overrides the base Url, so code holding the object
        ''' typed as the base protocol class reaches MyBase.Url directly and skips this credential
        ''' logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are dropped only when all three tests hold: the old address is
                ' local, the setting was automatic, and the new address is not local. Example:
                ' after construction with localhost on port 8080, the flag is False. Setting a
                ' remote host on port 443 passes all three tests, so UseDefaultCredentials becomes
                ' False.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes MyBase rather than Me, so the flag stays False. Moving back to a
                    ' local address later does not turn credentials on again, since only the
                    ' constructor does that.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check reads the old
                ' one from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' This shadows the base property so that any explicit assignment, True or False, is
        ''' remembered and protected from the Url setter.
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
        ''' Raised once per finished consultarSequencialRpsAsync call that has subscribers,
        ''' including failed and cancelled calls. Handlers should check Error and Cancelled before
        ''' reading Result.
        ''' </summary>
        Public Event consultarSequencialRpsCompleted As consultarSequencialRpsCompletedEventHandler
        
        Public Event enviarSincronoCompleted As enviarSincronoCompletedEventHandler
        
        Public Event testeEnviarCompleted As testeEnviarCompletedEventHandler
        
        Public Event enviarCompleted As enviarCompletedEventHandler
        
        Public Event consultarLoteCompleted As consultarLoteCompletedEventHandler
        
        Public Event consultarNotaCompleted As consultarNotaCompletedEventHandler
        
        Public Event cancelarCompleted As cancelarCompletedEventHandler
        
        Public Event consultarNFSeRpsCompleted As consultarNFSeRpsCompletedEventHandler
        
        ''' <summary>
        ''' This is an RPC-style binding with an empty SOAPAction. The request and the response use
        ''' different XML namespaces, and the return value is read from the
        ''' consultarSequencialRpsReturn element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://www.issdigitalsod.com.br/WsNFe2/LoteRps.jws")>  _
        Public Function consultarSequencialRps(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("consultarSequencialRpsReturn")> String
            ' The string passed to Invoke must equal this method's name, because the base class
            ' looks up this method's SOAP metadata by that name. A SOAP fault surfaces as a
            ' SoapException thrown from here.
            Dim results() As Object = Me.Invoke("consultarSequencialRps", New Object() {mensagemXml})
            ' With no out parameters, results holds just the return value at index 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so this call cannot later be singled out by a specific
        ''' token in CancelAsync.
        ''' </summary>
        Public Overloads Sub consultarSequencialRpsAsync(ByVal mensagemXml As String)
            Me.consultarSequencialRpsAsync(mensagemXml, Nothing)
        End Sub
        
        Public Overloads Sub consultarSequencialRpsAsync(ByVal mensagemXml As String, ByVal userState As Object)
            ' The delegate is created only on the first Async call and reused afterwards.
            If (Me.consultarSequencialRpsOperationCompleted Is Nothing) Then
                Me.consultarSequencialRpsOperationCompleted = AddressOf Me.OnconsultarSequencialRpsOperationCompleted
            End If
            ' Returns at once. When the reply or an error arrives, the cached callback is posted
            ' back through the AsyncOperation created for this call, carrying userState.
            Me.InvokeAsync("consultarSequencialRps", New Object() {mensagemXml}, Me.consultarSequencialRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnconsultarSequencialRpsOperationCompleted(ByVal arg As Object)
            ' Tests the hidden backing field VB creates for the event, so with no subscribers the
            ' result is simply dropped.
            If (Not (Me.consultarSequencialRpsCompletedEvent) Is Nothing) Then
                ' If the base class ever passed another type, this cast would throw
                ' InvalidCastException on the callback thread.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed on unread, and the typed args class decides later whether it
                ' may be indexed.
                RaiseEvent consultarSequencialRpsCompleted(Me, New consultarSequencialRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Follows the same calling pattern as consultarSequencialRps; only the operation name and
        ''' the return element differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://www.issdigitalsod.com.br/WsNFe2/LoteRps.jws")>  _
        Public Function enviarSincrono(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("enviarSincronoReturn")> String
            Dim results() As Object = Me.Invoke("enviarSincrono", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub enviarSincronoAsync(ByVal mensagemXml As String)
            Me.enviarSincronoAsync(mensagemXml, Nothing)
        End Sub
        
        ''' <summary>
        ''' Overlapping calls share this one cached delegate, and their completions are told apart
        ''' only by the userState supplied here.
        ''' </summary>
        Public Overloads Sub enviarSincronoAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.enviarSincronoOperationCompleted Is Nothing) Then
                Me.enviarSincronoOperationCompleted = AddressOf Me.OnenviarSincronoOperationCompleted
            End If
            Me.InvokeAsync("enviarSincrono", New Object() {mensagemXml}, Me.enviarSincronoOperationCompleted, userState)
        End Sub
        
        Private Sub OnenviarSincronoOperationCompleted(ByVal arg As Object)
            ' With no handler attached, a failed enviarSincrono call goes unnoticed, because the
            ' error exists only inside the dropped args.
            If (Not (Me.enviarSincronoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent enviarSincronoCompleted(Me, New enviarSincronoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' testeEnviar uses the same binding and namespaces as the other operations, so the server
        ''' tells it apart only by the operation name in the RPC body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://www.issdigitalsod.com.br/WsNFe2/LoteRps.jws")>  _
        Public Function testeEnviar(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("testeEnviarReturn")> String
            Dim results() As Object = Me.Invoke("testeEnviar", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub testeEnviarAsync(ByVal mensagemXml As String)
            Me.testeEnviarAsync(mensagemXml, Nothing)
        End Sub
        
        ''' <summary>
        ''' Giving each pending call a different non-Nothing userState lets CancelAsync target one
        ''' of them.
        ''' </summary>
        Public Overloads Sub testeEnviarAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.testeEnviarOperationCompleted Is Nothing) Then
                Me.testeEnviarOperationCompleted = AddressOf Me.OntesteEnviarOperationCompleted
            End If
            Me.InvokeAsync("testeEnviar", New Object() {mensagemXml}, Me.testeEnviarOperationCompleted, userState)
        End Sub
        
        Private Sub OntesteEnviarOperationCompleted(ByVal arg As Object)
            If (Not (Me.testeEnviarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent testeEnviarCompleted(Me, New testeEnviarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The argument travels as a single string parameter, so any XML inside it is escaped as
        ''' text rather than sent as nested SOAP elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://www.issdigitalsod.com.br/WsNFe2/LoteRps.jws")>  _
        Public Function enviar(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("enviarReturn")> String
            Dim results() As Object = Me.Invoke("enviar", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub enviarAsync(ByVal mensagemXml As String)
            Me.enviarAsync(mensagemXml, Nothing)
        End Sub
        
        ''' <summary>
        ''' Calling this again before an earlier enviar call finishes starts a second, independent
        ''' request.
        ''' </summary>
        Public Overloads Sub enviarAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.enviarOperationCompleted Is Nothing) Then
                Me.enviarOperationCompleted = AddressOf Me.OnenviarOperationCompleted
            End If
            Me.InvokeAsync("enviar", New Object() {mensagemXml}, Me.enviarOperationCompleted, userState)
        End Sub
        
        Private Sub OnenviarOperationCompleted(ByVal arg As Object)
            If (Not (Me.enviarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent enviarCompleted(Me, New enviarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like the other operations, the reply is returned as one string for the caller to parse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://www.issdigitalsod.com.br/WsNFe2/LoteRps.jws")>  _
        Public Function consultarLote(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("consultarLoteReturn")> String
            Dim results() As Object = Me.Invoke("consultarLote", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub consultarLoteAsync(ByVal mensagemXml As String)
            Me.consultarLoteAsync(mensagemXml, Nothing)
        End Sub
        
        Public Overloads Sub consultarLoteAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.consultarLoteOperationCompleted Is Nothing) Then
                Me.consultarLoteOperationCompleted = AddressOf Me.OnconsultarLoteOperationCompleted
            End If
            ' The array built here must match the parameter order of consultarLote above, because
            ' InvokeAsync serializes arguments by position.
            Me.InvokeAsync("consultarLote", New Object() {mensagemXml}, Me.consultarLoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnconsultarLoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.consultarLoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent consultarLoteCompleted(Me, New consultarLoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' consultarNota blocks the calling thread until the server answers or the request times
        ''' out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://www.issdigitalsod.com.br/WsNFe2/LoteRps.jws")>  _
        Public Function consultarNota(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("consultarNotaReturn")> String
            Dim results() As Object = Me.Invoke("consultarNota", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub consultarNotaAsync(ByVal mensagemXml As String)
            Me.consultarNotaAsync(mensagemXml, Nothing)
        End Sub
        
        Public Overloads Sub consultarNotaAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.consultarNotaOperationCompleted Is Nothing) Then
                Me.consultarNotaOperationCompleted = AddressOf Me.OnconsultarNotaOperationCompleted
            End If
            Me.InvokeAsync("consultarNota", New Object() {mensagemXml}, Me.consultarNotaOperationCompleted, userState)
        End Sub
        
        Private Sub OnconsultarNotaOperationCompleted(ByVal arg As Object)
            If (Not (Me.consultarNotaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent consultarNotaCompleted(Me, New consultarNotaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The remote cancelar operation is an ordinary SOAP call and has nothing to do with
        ''' CancelAsync below, which only abandons pending local requests.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://www.issdigitalsod.com.br/WsNFe2/LoteRps.jws")>  _
        Public Function cancelar(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("cancelarReturn")> String
            Dim results() As Object = Me.Invoke("cancelar", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub cancelarAsync(ByVal mensagemXml As String)
            Me.cancelarAsync(mensagemXml, Nothing)
        End Sub
        
        Public Overloads Sub cancelarAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.cancelarOperationCompleted Is Nothing) Then
                Me.cancelarOperationCompleted = AddressOf Me.OncancelarOperationCompleted
            End If
            Me.InvokeAsync("cancelar", New Object() {mensagemXml}, Me.cancelarOperationCompleted, userState)
        End Sub
        
        Private Sub OncancelarOperationCompleted(ByVal arg As Object)
            ' Only subscribers attached before completion are notified; attaching one after the
            ' callback has run misses that result.
            If (Not (Me.cancelarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent cancelarCompleted(Me, New cancelarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This is the last operation and keeps the same single-string contract as the rest.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://proces.wsnfe2.dsfnet.com.br", ResponseNamespace:="http://www.issdigitalsod.com.br/WsNFe2/LoteRps.jws")>  _
        Public Function consultarNFSeRps(ByVal mensagemXml As String) As <System.Xml.Serialization.SoapElementAttribute("consultarNFSeRpsReturn")> String
            Dim results() As Object = Me.Invoke("consultarNFSeRps", New Object() {mensagemXml})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub consultarNFSeRpsAsync(ByVal mensagemXml As String)
            Me.consultarNFSeRpsAsync(mensagemXml, Nothing)
        End Sub
        
        Public Overloads Sub consultarNFSeRpsAsync(ByVal mensagemXml As String, ByVal userState As Object)
            If (Me.consultarNFSeRpsOperationCompleted Is Nothing) Then
                Me.consultarNFSeRpsOperationCompleted = AddressOf Me.OnconsultarNFSeRpsOperationCompleted
            End If
            Me.InvokeAsync("consultarNFSeRps", New Object() {mensagemXml}, Me.consultarNFSeRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnconsultarNFSeRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.consultarNFSeRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent consultarNFSeRpsCompleted(Me, New consultarNFSeRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which aborts the pending Async call registered under the
        ''' given userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as a local development endpoint for the credential
        ''' rules above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the shared String.Empty instance compared by reference, returns False
            ' before any parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address throws UriFormatException here, and nothing in this
            ' method catches it.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Carries the outcome of one consultarSequencialRpsAsync call: Error, Cancelled and UserState
    ''' from the base class, plus the raw reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class consultarSequencialRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Kept as the raw array from the base class, so no cast happens until Result is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly, such as the completion handler, builds
        ''' instances.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws before any read. A failed call throws a TargetInvocationException
                ' wrapping Error, and a cancelled call throws InvalidOperationException, so
                ' results is indexed only after success.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the single return string from the reply.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same shape as the args class above, filled by OnenviarSincronoOperationCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class enviarSincronoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is stored as received; a failed call may leave it without usable content,
            ' which is why Result checks first.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Filled by OntesteEnviarOperationCompleted with the outcome of one testeEnviarAsync call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class testeEnviarCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result on a cancelled testeEnviar call throws instead of returning
                ' Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Filled by OnenviarOperationCompleted with the outcome of one enviarAsync call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class enviarCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Handlers that must not throw should test Error and Cancelled before reading this
                ' property.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
