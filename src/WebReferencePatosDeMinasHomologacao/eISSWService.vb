' Wraps a remote SOAP service as a .NET client class. Each remote operation has a blocking method
' that posts its arguments and returns the typed reply, plus a pair of Async overloads whose
' outcome comes back through a matching Completed event. All calls go through the inherited
' SoapHttpClientProtocol, which serializes the argument array into a document-literal wrapped
' request and deserializes the reply. The constructor reads the endpoint from application
' settings. Url and UseDefaultCredentials are shadowed so that default credentials are switched on
' for a localhost endpoint on port 1024 or above, and switched off again when the URL moves
' elsewhere, unless the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebReferencePatosDeMinasHomologacao
    
    ''' <summary>
    ''' The binding name given here ties the class to one binding of the service description. Every
    ''' SoapDocumentMethodAttribute below writes its request and reads its response in the same XML
    ''' namespace, so a change to that namespace has to be made in all of them at once.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="eISSWServiceSoap11Binding", [Namespace]:="http://eISS")>  _
    Public Class eISSWService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One SendOrPostCallback per operation. Each stays Nothing until the first Async call of
        ''' that operation creates it, and later calls reuse the same delegate, so each completion
        ''' handler is bound once per instance.
        ''' </summary>
        Private ConsultaEmpresaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProcessaRPSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ValidaNFeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ValidaRPSSerieOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultaNFeCanceladaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ValidaRPSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProcessaRPSSerieOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EmiteNFeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultaNFeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelaNFeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set to True when the caller assigns UseDefaultCredentials, or when the constructor finds
        ''' a non-local endpoint. While it is False, the Url setter may switch default credentials
        ''' off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Picks a credential default from the configured endpoint. A localhost URL on port 1024 or
        ''' above turns default credentials on but leaves the flag False, so a later move to another
        ''' host clears them. Any other URL keeps the base default and sets the flag True, so later
        ''' URL changes never touch credentials.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url rather than MyBase.Url sends the value through the shadowed
            ' setter below. A relative or malformed setting value makes the Uri constructor throw,
            ' at the latest in the check on the next line, so construction fails.
            Me.Url = My.MySettings.Default.InteropNFSe_WebReferencePatosDeMinasHomologacao_eISSWService
            ' Example: a URL with host localhost and port 8080 takes this branch. The same host
            ' with no port over http uses port 80 and goes to the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint, the current credential default is treated as the caller's
                ' choice, so the Url setter will not switch it off later.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides. Code that holds the object as SoapHttpClientProtocol
        ''' reaches the base property directly and skips the credential reset below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The reset needs all three conditions: the current base URL is local, credentials
                ' were switched on automatically rather than by the caller, and the new URL is not
                ' local. Example: with the flag False, moving from localhost:8080 to another host
                ' turns default credentials off. Moving from localhost:8080 to localhost:9090
                ' keeps them, because the new value still counts as local.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Going
                    ' through Me.UseDefaultCredentials would set the flag to True.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The value is stored only after the check, because the check reads the previous
                ' value from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this property, even to the value it already has, marks the choice as explicit.
        ''' From then on, Url changes leave credentials alone.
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
        ''' Each Completed event is raised when the matching Async call finishes. If no handler is
        ''' attached, the outcome, including any error, is dropped.
        ''' </summary>
        Public Event ConsultaEmpresaCompleted As ConsultaEmpresaCompletedEventHandler
        
        Public Event ProcessaRPSCompleted As ProcessaRPSCompletedEventHandler
        
        Public Event ValidaNFeCompleted As ValidaNFeCompletedEventHandler
        
        Public Event ValidaRPSSerieCompleted As ValidaRPSSerieCompletedEventHandler
        
        Public Event ConsultaNFeCanceladaCompleted As ConsultaNFeCanceladaCompletedEventHandler
        
        Public Event ValidaRPSCompleted As ValidaRPSCompletedEventHandler
        
        Public Event ProcessaRPSSerieCompleted As ProcessaRPSSerieCompletedEventHandler
        
        Public Event EmiteNFeCompleted As EmiteNFeCompletedEventHandler
        
        Public Event ConsultaNFeCompleted As ConsultaNFeCompletedEventHandler
        
        Public Event CancelaNFeCompleted As CancelaNFeCompletedEventHandler
        
        ''' <summary>
        ''' Document-literal wrapped: the five arguments become child elements of one request
        ''' wrapper named after the operation, in parameter order. IsNullable on the string
        ''' parameters means Nothing is sent as an element marked xsi:nil rather than left out. The
        ''' Long parameter accepts values beyond Integer's limit of 2,147,483,647.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ConsultaEmpresa", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultaEmpresa(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal InsMunicipalEmpresa As Integer, ByVal cnpjcpfEmpresa As Long, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal empresaFora As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoConsultaEmpresa
            ' Invoke finds the SOAP metadata by the method name passed here, so the string must
            ' stay equal to this method's name. The array must list the arguments in the same
            ' order as the parameters. A SOAP fault or transport failure surfaces as an exception
            ' from this call.
            Dim results() As Object = Me.Invoke("ConsultaEmpresa", New Object() {InsMunicipal, senha, InsMunicipalEmpresa, cnpjcpfEmpresa, empresaFora})
            ' The reply's return element is the only result, at index 0. Because that element is
            ' nullable, a nil reply yields Nothing, which callers have to test for.
            Return CType(results(0),eISSWService_RetornoConsultaEmpresa)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, so the Completed handler gets no token for telling
        ''' overlapping calls apart.
        ''' </summary>
        Public Overloads Sub ConsultaEmpresaAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal InsMunicipalEmpresa As Integer, ByVal cnpjcpfEmpresa As Long, ByVal empresaFora As String)
            Me.ConsultaEmpresaAsync(InsMunicipal, senha, InsMunicipalEmpresa, cnpjcpfEmpresa, empresaFora, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request and returns at once. The reply later reaches
        ''' OnConsultaEmpresaOperationCompleted through the cached callback, which raises
        ''' ConsultaEmpresaCompleted. userState is handed back unchanged in the event arguments and
        ''' is the value CancelAsync matches against.
        ''' </summary>
        Public Overloads Sub ConsultaEmpresaAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal InsMunicipalEmpresa As Integer, ByVal cnpjcpfEmpresa As Long, ByVal empresaFora As String, ByVal userState As Object)
            ' The callback is created on the first Async call of this operation and kept for the
            ' object's lifetime.
            If (Me.ConsultaEmpresaOperationCompleted Is Nothing) Then
                Me.ConsultaEmpresaOperationCompleted = AddressOf Me.OnConsultaEmpresaOperationCompleted
            End If
            ' InvokeAsync captures the current synchronization context. Where one exists, such as
            ' a UI thread, the callback runs back on that context rather than on a worker thread.
            Me.InvokeAsync("ConsultaEmpresa", New Object() {InsMunicipal, senha, InsMunicipalEmpresa, cnpjcpfEmpresa, empresaFora}, Me.ConsultaEmpresaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the untyped completion data from the base class into the typed event for this
        ''' operation.
        ''' </summary>
        Private Sub OnConsultaEmpresaOperationCompleted(ByVal arg As Object)
            ' ConsultaEmpresaCompletedEvent is the hidden delegate field Visual Basic creates for
            ' the ConsultaEmpresaCompleted event. Testing it first skips the cast and the
            ' allocation of the argument object when no handler is attached.
            If (Not (Me.ConsultaEmpresaCompletedEvent) Is Nothing) Then
                ' The cast relies on this callback being handed only to InvokeAsync, which
                ' supplies InvokeCompletedEventArgs. Any other argument type would throw
                ' InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed along rather than thrown, so a failed call
                ' reaches the handler as event data and not as an exception at the calling site.
                RaiseEvent ConsultaEmpresaCompleted(Me, New ConsultaEmpresaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as ValidaRPS, ValidaRPSSerie and ProcessaRPSSerie: credentials, two
        ''' Integer bounds, a version number and an array. The aRPSInfo array is written as repeated
        ''' aRPSInfo elements directly inside the wrapper, with no container element, so an empty
        ''' array produces no aRPSInfo elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ProcessaRPS", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProcessaRPS(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, <System.Xml.Serialization.XmlElementAttribute("aRPSInfo", IsNullable:=true)> ByVal aRPSInfo() As eISSWService_RPSInfo) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoProcessaRPS
            ' dataInicio must come before dataFim, and both before versao, because Invoke pairs
            ' values with parameters by position.
            Dim results() As Object = Me.Invoke("ProcessaRPS", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo})
            Return CType(results(0),eISSWService_RetornoProcessaRPS)
        End Function
        
        Public Overloads Sub ProcessaRPSAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo)
            Me.ProcessaRPSAsync(InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The array reference passed here goes unchanged into the argument array for InvokeAsync.
        ''' The reply arrives through ProcessaRPSCompleted, not as a return value.
        ''' </summary>
        Public Overloads Sub ProcessaRPSAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo, ByVal userState As Object)
            If (Me.ProcessaRPSOperationCompleted Is Nothing) Then
                Me.ProcessaRPSOperationCompleted = AddressOf Me.OnProcessaRPSOperationCompleted
            End If
            Me.InvokeAsync("ProcessaRPS", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo}, Me.ProcessaRPSOperationCompleted, userState)
        End Sub
        
        Private Sub OnProcessaRPSOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProcessaRPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ProcessaRPSCompleted(Me, New ProcessaRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a single eISSWService_NFeInfo object rather than an array. EmiteNFe has an
        ''' identical parameter list, so only the method name decides which operation receives the
        ''' data.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ValidaNFe", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidaNFe(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aNFeInfo As eISSWService_NFeInfo) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoValidaNFe
            ' The three-element array mirrors the three parameters. Adding a parameter means
            ' updating the signature, this array and both Async overloads together.
            Dim results() As Object = Me.Invoke("ValidaNFe", New Object() {InsMunicipal, senha, aNFeInfo})
            Return CType(results(0),eISSWService_RetornoValidaNFe)
        End Function
        
        Public Overloads Sub ValidaNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal aNFeInfo As eISSWService_NFeInfo)
            Me.ValidaNFeAsync(InsMunicipal, senha, aNFeInfo, Nothing)
        End Sub
        
        Public Overloads Sub ValidaNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal aNFeInfo As eISSWService_NFeInfo, ByVal userState As Object)
            If (Me.ValidaNFeOperationCompleted Is Nothing) Then
                Me.ValidaNFeOperationCompleted = AddressOf Me.OnValidaNFeOperationCompleted
            End If
            Me.InvokeAsync("ValidaNFe", New Object() {InsMunicipal, senha, aNFeInfo}, Me.ValidaNFeOperationCompleted, userState)
        End Sub
        
        Private Sub OnValidaNFeOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidaNFeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidaNFeCompleted(Me, New ValidaNFeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares its parameter list with ProcessaRPSSerie; only the operation name and reply type
        ''' differ. The action urn:ValidaRPSSerie from the attribute is sent as the SOAPAction
        ''' header, which is how the request is routed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ValidaRPSSerie", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidaRPSSerie(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, <System.Xml.Serialization.XmlElementAttribute("aRPSInfo", IsNullable:=true)> ByVal aRPSInfo() As eISSWService_RPSInfo) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoValidaRPSSerie
            Dim results() As Object = Me.Invoke("ValidaRPSSerie", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo})
            Return CType(results(0),eISSWService_RetornoValidaRPSSerie)
        End Function
        
        Public Overloads Sub ValidaRPSSerieAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo)
            Me.ValidaRPSSerieAsync(InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo, Nothing)
        End Sub
        
        Public Overloads Sub ValidaRPSSerieAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo, ByVal userState As Object)
            If (Me.ValidaRPSSerieOperationCompleted Is Nothing) Then
                Me.ValidaRPSSerieOperationCompleted = AddressOf Me.OnValidaRPSSerieOperationCompleted
            End If
            ' userState is passed through untouched. The ValidaRPSSerieCompleted handler receives
            ' it back, which lets a caller match an event to the batch it sent.
            Me.InvokeAsync("ValidaRPSSerie", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo}, Me.ValidaRPSSerieOperationCompleted, userState)
        End Sub
        
        Private Sub OnValidaRPSSerieOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidaRPSSerieCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidaRPSSerieCompleted(Me, New ValidaRPSSerieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks a record up by a single Integer numNota. Its range is not checked here, so zero or
        ''' negative numbers are sent as given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ConsultaNFeCancelada", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultaNFeCancelada(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal numNota As Integer) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoConsultaNFeCancelada
            Dim results() As Object = Me.Invoke("ConsultaNFeCancelada", New Object() {InsMunicipal, senha, numNota})
            Return CType(results(0),eISSWService_RetornoConsultaNFeCancelada)
        End Function
        
        Public Overloads Sub ConsultaNFeCanceladaAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal numNota As Integer)
            Me.ConsultaNFeCanceladaAsync(InsMunicipal, senha, numNota, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback setup as the other operations, but with its own field and event, so
        ''' replies never cross over to another operation's handler.
        ''' </summary>
        Public Overloads Sub ConsultaNFeCanceladaAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal numNota As Integer, ByVal userState As Object)
            If (Me.ConsultaNFeCanceladaOperationCompleted Is Nothing) Then
                Me.ConsultaNFeCanceladaOperationCompleted = AddressOf Me.OnConsultaNFeCanceladaOperationCompleted
            End If
            Me.InvokeAsync("ConsultaNFeCancelada", New Object() {InsMunicipal, senha, numNota}, Me.ConsultaNFeCanceladaOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultaNFeCanceladaOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultaNFeCanceladaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultaNFeCanceladaCompleted(Me, New ConsultaNFeCanceladaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same arguments as ValidaRPSSerie. Choosing between the two changes only the
        ''' wrapper element name and SOAP action sent, and the reply type expected.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ValidaRPS", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidaRPS(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, <System.Xml.Serialization.XmlElementAttribute("aRPSInfo", IsNullable:=true)> ByVal aRPSInfo() As eISSWService_RPSInfo) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoValidaRPS
            Dim results() As Object = Me.Invoke("ValidaRPS", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo})
            Return CType(results(0),eISSWService_RetornoValidaRPS)
        End Function
        
        Public Overloads Sub ValidaRPSAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo)
            Me.ValidaRPSAsync(InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo, Nothing)
        End Sub
        
        Public Overloads Sub ValidaRPSAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo, ByVal userState As Object)
            If (Me.ValidaRPSOperationCompleted Is Nothing) Then
                Me.ValidaRPSOperationCompleted = AddressOf Me.OnValidaRPSOperationCompleted
            End If
            ' Overlapping ValidaRPS and ProcessaRPS calls report through different events, even
            ' when they share a userState object.
            Me.InvokeAsync("ValidaRPS", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo}, Me.ValidaRPSOperationCompleted, userState)
        End Sub
        
        Private Sub OnValidaRPSOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidaRPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidaRPSCompleted(Me, New ValidaRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request wrapper is named ProcessaRPSSerie in the eISS namespace. The reply
        ''' deserializes into eISSWService_RetornoProcessaRPSSerie, and a nil return element gives
        ''' Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ProcessaRPSSerie", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProcessaRPSSerie(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, <System.Xml.Serialization.XmlElementAttribute("aRPSInfo", IsNullable:=true)> ByVal aRPSInfo() As eISSWService_RPSInfo) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoProcessaRPSSerie
            Dim results() As Object = Me.Invoke("ProcessaRPSSerie", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo})
            Return CType(results(0),eISSWService_RetornoProcessaRPSSerie)
        End Function
        
        Public Overloads Sub ProcessaRPSSerieAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo)
            Me.ProcessaRPSSerieAsync(InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo, Nothing)
        End Sub
        
        Public Overloads Sub ProcessaRPSSerieAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo, ByVal userState As Object)
            If (Me.ProcessaRPSSerieOperationCompleted Is Nothing) Then
                Me.ProcessaRPSSerieOperationCompleted = AddressOf Me.OnProcessaRPSSerieOperationCompleted
            End If
            Me.InvokeAsync("ProcessaRPSSerie", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo}, Me.ProcessaRPSSerieOperationCompleted, userState)
        End Sub
        
        Private Sub OnProcessaRPSSerieOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProcessaRPSSerieCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ProcessaRPSSerieCompleted(Me, New ProcessaRPSSerieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A nullable aNFeInfo means a call with Nothing still goes out, carrying a nil element for
        ''' that argument. No local check stops it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:EmiteNFe", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EmiteNFe(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aNFeInfo As eISSWService_NFeInfo) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoEmiteNFe
            Dim results() As Object = Me.Invoke("EmiteNFe", New Object() {InsMunicipal, senha, aNFeInfo})
            Return CType(results(0),eISSWService_RetornoEmiteNFe)
        End Function
        
        Public Overloads Sub EmiteNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal aNFeInfo As eISSWService_NFeInfo)
            Me.EmiteNFeAsync(InsMunicipal, senha, aNFeInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Like every Async overload here, this only queues the request. Errors from the call
        ''' appear in the Error property of EmiteNFeCompleted rather than being thrown from this
        ''' method.
        ''' </summary>
        Public Overloads Sub EmiteNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal aNFeInfo As eISSWService_NFeInfo, ByVal userState As Object)
            If (Me.EmiteNFeOperationCompleted Is Nothing) Then
                Me.EmiteNFeOperationCompleted = AddressOf Me.OnEmiteNFeOperationCompleted
            End If
            Me.InvokeAsync("EmiteNFe", New Object() {InsMunicipal, senha, aNFeInfo}, Me.EmiteNFeOperationCompleted, userState)
        End Sub
        
        Private Sub OnEmiteNFeOperationCompleted(ByVal arg As Object)
            If (Not (Me.EmiteNFeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EmiteNFeCompleted(Me, New EmiteNFeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Both numNota and numRPS are sent on every call. The signature has no optional form, so a
        ''' caller looking up by only one of them must still pass a value for the other.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ConsultaNFe", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultaNFe(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal numNota As Integer, ByVal numRPS As Integer) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoConsultaNFe
            Dim results() As Object = Me.Invoke("ConsultaNFe", New Object() {InsMunicipal, senha, numNota, numRPS})
            Return CType(results(0),eISSWService_RetornoConsultaNFe)
        End Function
        
        Public Overloads Sub ConsultaNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal numNota As Integer, ByVal numRPS As Integer)
            Me.ConsultaNFeAsync(InsMunicipal, senha, numNota, numRPS, Nothing)
        End Sub
        
        Public Overloads Sub ConsultaNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal numNota As Integer, ByVal numRPS As Integer, ByVal userState As Object)
            If (Me.ConsultaNFeOperationCompleted Is Nothing) Then
                Me.ConsultaNFeOperationCompleted = AddressOf Me.OnConsultaNFeOperationCompleted
            End If
            ' The four values are packed in parameter order for the same position-based pairing
            ' used by the blocking ConsultaNFe.
            Me.InvokeAsync("ConsultaNFe", New Object() {InsMunicipal, senha, numNota, numRPS}, Me.ConsultaNFeOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultaNFeOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultaNFeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultaNFeCompleted(Me, New ConsultaNFeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' motivo is nullable, so Nothing is sent as a nil element and the operation is still
        ''' invoked. No length or content check happens on this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:CancelaNFe", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelaNFe(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal numNota As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal motivo As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoCancelaNFe
            Dim results() As Object = Me.Invoke("CancelaNFe", New Object() {InsMunicipal, senha, numNota, motivo})
            Return CType(results(0),eISSWService_RetornoCancelaNFe)
        End Function
        
        Public Overloads Sub CancelaNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal numNota As Integer, ByVal motivo As String)
            Me.CancelaNFeAsync(InsMunicipal, senha, numNota, motivo, Nothing)
        End Sub
        
        Public Overloads Sub CancelaNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal numNota As Integer, ByVal motivo As String, ByVal userState As Object)
            If (Me.CancelaNFeOperationCompleted Is Nothing) Then
                Me.CancelaNFeOperationCompleted = AddressOf Me.OnCancelaNFeOperationCompleted
            End If
            ' The cached CancelaNFe callback is reused here. The reply comes back only through
            ' CancelaNFeCompleted, so a caller with no handler attached never learns the outcome.
            Me.InvokeAsync("CancelaNFe", New Object() {InsMunicipal, senha, numNota, motivo}, Me.CancelaNFeOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelaNFeOperationCompleted(ByVal arg As Object)
            ' With no CancelaNFeCompleted handler attached, this method returns without reading
            ' the completion data.
            If (Not (Me.CancelaNFeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelaNFeCompleted(Me, New CancelaNFeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base implementation, which stops the pending call started with the same
        ''' userState object. Calls started through the overloads without userState carry Nothing as
        ''' their state.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' An endpoint counts as local when its host name is localhost and its port is 1024 or
        ''' above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or String.Empty returns False before the Uri constructor runs.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The URL must be absolute. A relative path or malformed string makes this constructor
            ' throw UriFormatException to whoever set the URL.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every other URL is treated as remote, including https on localhost at the default
            ' port 443.
            Return false
        End Function
    End Class
    
End Namespace
