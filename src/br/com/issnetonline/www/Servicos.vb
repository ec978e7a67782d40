' Client proxy for a SOAP web service whose operations each take one XML string and return one
' string. Each operation has three parts: a blocking method that calls Invoke and casts the first
' result, a pair of Async overloads that start InvokeAsync with a completion delegate created on
' first use, and a private completion handler that repackages the InvokeCompletedEventArgs and
' raises the matching Completed event. The constructor reads the endpoint address from application
' settings. The shadowed Url and UseDefaultCredentials properties share one flag, so moving off a
' local endpoint drops default credentials unless the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.issnetonline.www
    
    ''' <summary>
    ''' The binding name and namespace given here, together with each method's SOAP action, decide
    ''' the envelope the base class builds. DebuggerStepThrough makes the debugger step over this
    ''' class's members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServicosSoap", [Namespace]:="http://www.issnetonline.com.br/webservice/nfd")>  _
    Public Class Servicos
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion delegate per operation, created on the first Async call for that
        ''' operation and reused afterwards, so repeated calls do not allocate a new delegate each
        ''' time.
        ''' </summary>
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultaSituacaoLoteRPSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' ConsultaSituacaoLoteRPS and ConsultarSituacaoLoteRPS are separate operations with
        ''' separate callbacks and events; mixing up their fields would route a completion to the
        ''' wrong event.
        ''' </summary>
        Private ConsultarSituacaoLoteRPSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultaNFSePorRPSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The same split applies here: ConsultaNFSePorRPS and ConsultarNFSePorRPS each have their
        ''' own callback field.
        ''' </summary>
        Private ConsultarNFSePorRPSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarUrlVisualizacaoNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The Serie variant has its own field, distinct from the ConsultarUrlVisualizacaoNfse one
        ''' above it.
        ''' </summary>
        Private ConsultarUrlVisualizacaoNfseSerieOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the credentials choice came from the caller. It is False only when the
        ''' constructor switched default credentials on for a local endpoint. The Url setter reads
        ''' it to decide whether to undo that choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url goes through the shadowed setter below. At this point
            ' MyBase.Url is still unset, so the setter's local-endpoint test is False and it only
            ' stores the value.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_issnetonline_www_Servicos
            ' For an endpoint on localhost at port 1024 or higher, default credentials are turned
            ' on automatically. The flag stays False to mark that this was the proxy's choice, not
            ' the caller's.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Set after the line above because the UseDefaultCredentials setter being shadowed
                ' would otherwise set this flag to True. Here MyBase is not used, so the order
                ' makes sure the flag ends False.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint leaves credentials at the base default and marks the choice
                ' as explicit, so a later Url change never clears credentials on its own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the address can also reset credentials the
        ''' constructor turned on automatically.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. For example, the current address is
                ' localhost:8080, the flag is False, and the new value is a remote host; then
                ' default credentials are switched off. If the caller had set
                ' UseDefaultCredentials, or the new address is also local, credentials stay as
                ' they are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' MyBase is used so the explicit flag is not set to True, which a call through
                    ' Me.UseDefaultCredentials would do.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored after the check, because the check has to compare the old
                ' address with the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment by the caller is recorded as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once True, the flag is never reset, so the Url setter will not override the
                ' caller's credentials choice for the rest of this instance's life.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultaSituacaoLoteRPSCompleted As ConsultaSituacaoLoteRPSCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarSituacaoLoteRPSCompleted As ConsultarSituacaoLoteRPSCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultaNFSePorRPSCompleted As ConsultaNFSePorRPSCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarNFSePorRPSCompleted As ConsultarNFSePorRPSCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarUrlVisualizacaoNfseCompleted As ConsultarUrlVisualizacaoNfseCompletedEventHandler
        
        '''<remarks/>
        Public Event ConsultarUrlVisualizacaoNfseSerieCompleted As ConsultarUrlVisualizacaoNfseSerieCompletedEventHandler
        
        '''<remarks/>
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.issnetonline.com.br/webservice/nfd/RecepcionarLoteRps", RequestNamespace:="http://www.issnetonline.com.br/webservice/nfd", ResponseNamespace:="http://www.issnetonline.com.br/webservice/nfd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(ByVal xml As String) As String
            ' Invoke serializes the one XML string as the wrapped request parameter, sends it, and
            ' blocks until the response is deserialized. A SOAP fault or transport error surfaces
            ' as an exception thrown from here.
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {xml})
            ' The response has one return part, so results(0) holds the service's string reply.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal xml As String)
            ' Passes Nothing as userState. Calls that are pending at the same time on one instance
            ' need distinct userState values, so concurrent callers should use the two-argument
            ' overload.
            Me.RecepcionarLoteRpsAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal xml As String, ByVal userState As Object)
            ' The delegate is created on the first call only, then kept in the field for later
            ' calls.
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            ' Returns at once. When the call finishes, the base class invokes the delegate with an
            ' InvokeCompletedEventArgs that carries the results, any error, the cancelled flag and
            ' the userState.
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {xml}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous call completes. It only bridges the base class's callback to
        ''' the public RecepcionarLoteRpsCompleted event.
        ''' </summary>
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' RecepcionarLoteRpsCompletedEvent is the event's hidden backing delegate. It is
            ' Nothing when no handler is attached, and the completion is then dropped without
            ' building event arguments.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs here, so the cast is
                ' expected to succeed.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed on unchanged. A handler should check
                ' Error and Cancelled before reading the result from the event arguments.
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.issnetonline.com.br/webservice/nfd/ConsultaSituacaoLoteRPS", RequestNamespace:="http://www.issnetonline.com.br/webservice/nfd", ResponseNamespace:="http://www.issnetonline.com.br/webservice/nfd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultaSituacaoLoteRPS(ByVal xml As String) As String
            ' Same blocking pattern as RecepcionarLoteRps; only the operation name and the SOAP
            ' action differ.
            Dim results() As Object = Me.Invoke("ConsultaSituacaoLoteRPS", New Object() {xml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultaSituacaoLoteRPSAsync(ByVal xml As String)
            Me.ConsultaSituacaoLoteRPSAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultaSituacaoLoteRPSAsync(ByVal xml As String, ByVal userState As Object)
            ' Created on the first call only, as for the other operations.
            If (Me.ConsultaSituacaoLoteRPSOperationCompleted Is Nothing) Then
                Me.ConsultaSituacaoLoteRPSOperationCompleted = AddressOf Me.OnConsultaSituacaoLoteRPSOperationCompleted
            End If
            Me.InvokeAsync("ConsultaSituacaoLoteRPS", New Object() {xml}, Me.ConsultaSituacaoLoteRPSOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultaSituacaoLoteRPSOperationCompleted(ByVal arg As Object)
            ' Skips the work when nothing is subscribed to ConsultaSituacaoLoteRPSCompleted.
            If (Not (Me.ConsultaSituacaoLoteRPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultaSituacaoLoteRPSCompleted(Me, New ConsultaSituacaoLoteRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.issnetonline.com.br/webservice/nfd/ConsultarSituacaoLoteRPS", RequestNamespace:="http://www.issnetonline.com.br/webservice/nfd", ResponseNamespace:="http://www.issnetonline.com.br/webservice/nfd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRPS(ByVal xml As String) As String
            ' The operation name passed to Invoke must match this method's SOAP mapping, which is
            ' why it is a literal rather than shared with the similarly named
            ' ConsultaSituacaoLoteRPS.
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRPS", New Object() {xml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarSituacaoLoteRPSAsync(ByVal xml As String)
            Me.ConsultarSituacaoLoteRPSAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarSituacaoLoteRPSAsync(ByVal xml As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRPSOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRPSOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRPSOperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRPS", New Object() {xml}, Me.ConsultarSituacaoLoteRPSOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRPSOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached. Otherwise the result of the
            ' asynchronous call is discarded.
            If (Not (Me.ConsultarSituacaoLoteRPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRPSCompleted(Me, New ConsultarSituacaoLoteRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.issnetonline.com.br/webservice/nfd/ConsultaNFSePorRPS", RequestNamespace:="http://www.issnetonline.com.br/webservice/nfd", ResponseNamespace:="http://www.issnetonline.com.br/webservice/nfd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultaNFSePorRPS(ByVal xml As String) As String
            ' Blocks until the reply arrives; the first result element is the returned string.
            Dim results() As Object = Me.Invoke("ConsultaNFSePorRPS", New Object() {xml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultaNFSePorRPSAsync(ByVal xml As String)
            Me.ConsultaNFSePorRPSAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultaNFSePorRPSAsync(ByVal xml As String, ByVal userState As Object)
            If (Me.ConsultaNFSePorRPSOperationCompleted Is Nothing) Then
                Me.ConsultaNFSePorRPSOperationCompleted = AddressOf Me.OnConsultaNFSePorRPSOperationCompleted
            End If
            ' The userState given here comes back unchanged in the completed event, so a caller
            ' can match each reply to its request.
            Me.InvokeAsync("ConsultaNFSePorRPS", New Object() {xml}, Me.ConsultaNFSePorRPSOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultaNFSePorRPSOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultaNFSePorRPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultaNFSePorRPSCompleted(Me, New ConsultaNFSePorRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.issnetonline.com.br/webservice/nfd/ConsultarNFSePorRPS", RequestNamespace:="http://www.issnetonline.com.br/webservice/nfd", ResponseNamespace:="http://www.issnetonline.com.br/webservice/nfd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNFSePorRPS(ByVal xml As String) As String
            ' Separate operation from ConsultaNFSePorRPS, with its own SOAP action, callback and
            ' event.
            Dim results() As Object = Me.Invoke("ConsultarNFSePorRPS", New Object() {xml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNFSePorRPSAsync(ByVal xml As String)
            Me.ConsultarNFSePorRPSAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNFSePorRPSAsync(ByVal xml As String, ByVal userState As Object)
            If (Me.ConsultarNFSePorRPSOperationCompleted Is Nothing) Then
                Me.ConsultarNFSePorRPSOperationCompleted = AddressOf Me.OnConsultarNFSePorRPSOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNFSePorRPS", New Object() {xml}, Me.ConsultarNFSePorRPSOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNFSePorRPSOperationCompleted(ByVal arg As Object)
            ' Same subscriber check as the other handlers, against this operation's own backing
            ' delegate.
            If (Not (Me.ConsultarNFSePorRPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNFSePorRPSCompleted(Me, New ConsultarNFSePorRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.issnetonline.com.br/webservice/nfd/ConsultarLoteRps", RequestNamespace:="http://www.issnetonline.com.br/webservice/nfd", ResponseNamespace:="http://www.issnetonline.com.br/webservice/nfd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(ByVal xml As String) As String
            ' Synchronous call; faults surface as exceptions, not as a returned string.
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {xml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal xml As String)
            Me.ConsultarLoteRpsAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal xml As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            ' Starts the call without blocking; completion arrives through
            ' OnConsultarLoteRpsOperationCompleted.
            Me.InvokeAsync("ConsultarLoteRps", New Object() {xml}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.issnetonline.com.br/webservice/nfd/ConsultarNfse", RequestNamespace:="http://www.issnetonline.com.br/webservice/nfd", ResponseNamespace:="http://www.issnetonline.com.br/webservice/nfd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfse(ByVal xml As String) As String
            ' Sends the XML string as the single wrapped parameter and returns the single string
            ' part of the reply.
            Dim results() As Object = Me.Invoke("ConsultarNfse", New Object() {xml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseAsync(ByVal xml As String)
            Me.ConsultarNfseAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarNfseAsync(ByVal xml As String, ByVal userState As Object)
            If (Me.ConsultarNfseOperationCompleted Is Nothing) Then
                Me.ConsultarNfseOperationCompleted = AddressOf Me.OnConsultarNfseOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfse", New Object() {xml}, Me.ConsultarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion of ConsultarNfseAsync has no visible
            ' effect.
            If (Not (Me.ConsultarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseCompleted(Me, New ConsultarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.issnetonline.com.br/webservice/nfd/ConsultarUrlVisualizacaoNfse", RequestNamespace:="http://www.issnetonline.com.br/webservice/nfd", ResponseNamespace:="http://www.issnetonline.com.br/webservice/nfd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarUrlVisualizacaoNfse(ByVal xml As String) As String
            ' Blocking form. Its return value is whatever string the service sends back, passed on
            ' without parsing.
            Dim results() As Object = Me.Invoke("ConsultarUrlVisualizacaoNfse", New Object() {xml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarUrlVisualizacaoNfseAsync(ByVal xml As String)
            Me.ConsultarUrlVisualizacaoNfseAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarUrlVisualizacaoNfseAsync(ByVal xml As String, ByVal userState As Object)
            If (Me.ConsultarUrlVisualizacaoNfseOperationCompleted Is Nothing) Then
                Me.ConsultarUrlVisualizacaoNfseOperationCompleted = AddressOf Me.OnConsultarUrlVisualizacaoNfseOperationCompleted
            End If
            ' Uses this operation's own callback field, so completions of different operations
            ' never share a handler.
            Me.InvokeAsync("ConsultarUrlVisualizacaoNfse", New Object() {xml}, Me.ConsultarUrlVisualizacaoNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarUrlVisualizacaoNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarUrlVisualizacaoNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarUrlVisualizacaoNfseCompleted(Me, New ConsultarUrlVisualizacaoNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.issnetonline.com.br/webservice/nfd/ConsultarUrlVisualizacaoNfseSerie", RequestNamespace:="http://www.issnetonline.com.br/webservice/nfd", ResponseNamespace:="http://www.issnetonline.com.br/webservice/nfd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarUrlVisualizacaoNfseSerie(ByVal xml As String) As String
            ' The Serie operation has the same one-string-in, one-string-out shape as
            ' ConsultarUrlVisualizacaoNfse but a different SOAP action.
            Dim results() As Object = Me.Invoke("ConsultarUrlVisualizacaoNfseSerie", New Object() {xml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ConsultarUrlVisualizacaoNfseSerieAsync(ByVal xml As String)
            Me.ConsultarUrlVisualizacaoNfseSerieAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ConsultarUrlVisualizacaoNfseSerieAsync(ByVal xml As String, ByVal userState As Object)
            If (Me.ConsultarUrlVisualizacaoNfseSerieOperationCompleted Is Nothing) Then
                Me.ConsultarUrlVisualizacaoNfseSerieOperationCompleted = AddressOf Me.OnConsultarUrlVisualizacaoNfseSerieOperationCompleted
            End If
            Me.InvokeAsync("ConsultarUrlVisualizacaoNfseSerie", New Object() {xml}, Me.ConsultarUrlVisualizacaoNfseSerieOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarUrlVisualizacaoNfseSerieOperationCompleted(ByVal arg As Object)
            ' Raises ConsultarUrlVisualizacaoNfseSerieCompleted only when it has a subscriber.
            If (Not (Me.ConsultarUrlVisualizacaoNfseSerieCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarUrlVisualizacaoNfseSerieCompleted(Me, New ConsultarUrlVisualizacaoNfseSerieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.issnetonline.com.br/webservice/nfd/CancelarNfse", RequestNamespace:="http://www.issnetonline.com.br/webservice/nfd", ResponseNamespace:="http://www.issnetonline.com.br/webservice/nfd", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(ByVal xml As String) As String
            ' Blocking form of the cancel operation; the reply string is returned exactly as
            ' received.
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {xml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CancelarNfseAsync(ByVal xml As String)
            Me.CancelarNfseAsync(xml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelarNfseAsync(ByVal xml As String, ByVal userState As Object)
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            ' This starts the CancelarNfse operation on the service. It is unrelated to
            ' CancelAsync below, which only stops a pending asynchronous call.
            Me.InvokeAsync("CancelarNfse", New Object() {xml}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged to the new event
                ' arguments.
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending asynchronous call started with the same userState. Its Completed
            ' event, if it is raised, reports Cancelled as True. Calls started through the
            ' one-argument overloads carry Nothing as userState.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address points at a service on this machine. The constructor uses it
        ''' to turn on default credentials, and the Url setter uses it to decide when to turn them
        ''' off.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Returns False before parsing, because constructing a Uri from Nothing would throw.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws for a relative or malformed address, and that exception
            ' propagates out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both the port and the host must match. For example, a localhost address on port 8080
            ' gives True, while the same host on port 80 gives 80 < 1024 and so False. The host
            ' test ignores case, so LOCALHOST also matches, but an IP loopback address does not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
