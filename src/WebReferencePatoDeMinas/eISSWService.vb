' Wraps a remote SOAP service so the rest of the program can call its ten operations as ordinary
' methods, either blocking or as event-based asynchronous calls. Each blocking method hands its
' arguments to the inherited Invoke, which builds the wrapped literal request, sends it and parses
' the reply; the method then casts the first result to that operation's return type. Each
' asynchronous pair caches a SendOrPostCallback on first use and starts InvokeAsync with it. The
' matching private handler turns the completion arguments into an operation-specific event. The
' endpoint address comes from application settings at construction, and two shadowed properties
' sharing one private flag decide whether default credentials are kept when the address changes.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebReferencePatoDeMinas
    
    ''' <summary>
    ''' Every operation below depends on the binding name here and on the request and response
    ''' namespaces in its own method attribute, because serialisation of both request and reply uses
    ''' them. DebuggerStepThrough makes the debugger step over these members, so breakpoints belong
    ''' in calling code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="eISSWServiceSoap11Binding", [Namespace]:="http://eISS")>  _
    Public Class eISSWService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This is one of ten cached completion delegates, one per operation. Each stays Nothing
        ''' until the first asynchronous call of its operation and is then reused for every later
        ''' call of that operation on this instance.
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
        ''' This flag records whether the credential choice counts as deliberate. It is True once a
        ''' caller assigns UseDefaultCredentials, or when the constructor's address is not local.
        ''' While it is False, the Url setter may turn default credentials off when the address
        ''' moves from a local host to another host.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The order matters: the address is set first, and the credential decision then depends on
        ''' whether that address is local.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url rather than MyBase.Url routes the settings value through
            ' the shadowed setter below, so the same credential rule applies to the first address
            ' as to later ones.
            Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_WebReferencePatoDeMinas_eISSWService
            ' For a local endpoint, as defined by IsLocalFileSystemWebService, default credentials
            ' are switched on automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This line must follow the assignment above. The shadowed UseDefaultCredentials
                ' setter has just marked the flag True, and clearing it again records that the
                ' True came from the constructor rather than from a caller, so a later move to a
                ' non-local Url can still undo it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any non-local address the flag is set, so the Url setter will never change
                ' credentials for this instance. UseDefaultCredentials keeps whatever value the
                ' base class already holds.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Because this property uses Shadows, code that reaches the object through a variable of a
        ''' base-class type sets MyBase.Url directly and skips the credential check below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: the constructor set a localhost address on port 8080, which switched
                ' default credentials on and left the flag False. Assigning a remote host then
                ' passes all three tests, and credentials are turned off. Assigning another
                ' localhost address on a port of 1024 or above fails the third test and keeps them
                ' on. If the caller had assigned UseDefaultCredentials earlier, the flag is True
                ' and nothing changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes to MyBase rather than Me, so the flag stays False. Going through
                    ' the shadowed property would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored only after the check, because the check has to compare the
                ' old address in MyBase.Url with the incoming value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value, counts as explicit and stops the Url setter
        ''' from changing credentials for the rest of this instance's life.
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
        ''' Each of these ten events is raised at most once per finished asynchronous call of the
        ''' matching operation, and only when at least one handler is attached at the moment the
        ''' call completes.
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
        ''' With the Wrapped parameter style and literal use, the five arguments become child
        ''' elements of one request element named after the operation. Each child element takes its
        ''' parameter's name, so renaming a parameter changes the XML that is sent. IsNullable makes
        ''' a Nothing string go out as a nil element instead of being left out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ConsultaEmpresa", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultaEmpresa(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal InsMunicipalEmpresa As Integer, ByVal cnpjcpfEmpresa As Long, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal empresaFora As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoConsultaEmpresa
            ' Invoke looks up this method by the name string and reads its parameter and return
            ' attributes. The string must therefore equal the method name, and the array must list
            ' the arguments in declaration order. A SOAP fault in the reply is thrown from Invoke
            ' as a SoapException.
            Dim results() As Object = Me.Invoke("ConsultaEmpresa", New Object() {InsMunicipal, senha, InsMunicipalEmpresa, cnpjcpfEmpresa, empresaFora})
            ' The cast yields Nothing when the reply's return element is nil, which IsNullable
            ' permits, so callers must test the result before reading it.
            Return CType(results(0),eISSWService_RetornoConsultaEmpresa)
        End Function
        
        ''' <summary>
        ''' This short overload passes Nothing as userState, so the caller keeps no token of its own
        ''' to hand to CancelAsync for this call.
        ''' </summary>
        Public Overloads Sub ConsultaEmpresaAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal InsMunicipalEmpresa As Integer, ByVal cnpjcpfEmpresa As Long, ByVal empresaFora As String)
            Me.ConsultaEmpresaAsync(InsMunicipal, senha, InsMunicipalEmpresa, cnpjcpfEmpresa, empresaFora, Nothing)
        End Sub
        
        Public Overloads Sub ConsultaEmpresaAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal InsMunicipalEmpresa As Integer, ByVal cnpjcpfEmpresa As Long, ByVal empresaFora As String, ByVal userState As Object)
            ' The delegate is created on first use and kept, so every later ConsultaEmpresaAsync
            ' call reuses the same callback.
            If (Me.ConsultaEmpresaOperationCompleted Is Nothing) Then
                Me.ConsultaEmpresaOperationCompleted = AddressOf Me.OnConsultaEmpresaOperationCompleted
            End If
            ' This call returns at once. The callback runs when the exchange finishes, whether it
            ' succeeded or failed, and userState is carried through unchanged into the event
            ' arguments.
            Me.InvokeAsync("ConsultaEmpresa", New Object() {InsMunicipal, senha, InsMunicipalEmpresa, cnpjcpfEmpresa, empresaFora}, Me.ConsultaEmpresaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class builds arg as InvokeCompletedEventArgs, so the cast is expected to
        ''' succeed. Results, Error, Cancelled and UserState are copied field by field into the
        ''' operation-specific arguments.
        ''' </summary>
        Private Sub OnConsultaEmpresaOperationCompleted(ByVal arg As Object)
            ' ConsultaEmpresaCompletedEvent is the backing field Visual Basic creates for the
            ' event. When it is Nothing, nobody is listening, and the finished result is dropped
            ' without building any arguments.
            If (Not (Me.ConsultaEmpresaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultaEmpresaCompleted(Me, New ConsultaEmpresaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' dataInicio, dataFim and versao go out as plain integers with no conversion here, so
        ''' callers must already hold them in the form the service expects. The XmlElement name on
        ''' aRPSInfo makes each array item a repeated aRPSInfo element directly inside the request
        ''' wrapper, with no enclosing array element; an empty array therefore adds no such elements
        ''' at all.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ProcessaRPS", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProcessaRPS(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, <System.Xml.Serialization.XmlElementAttribute("aRPSInfo", IsNullable:=true)> ByVal aRPSInfo() As eISSWService_RPSInfo) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoProcessaRPS
            ' Six values are matched to the signature by position, so reordering the array without
            ' reordering the parameters would send values under the wrong element names.
            Dim results() As Object = Me.Invoke("ProcessaRPS", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo})
            Return CType(results(0),eISSWService_RetornoProcessaRPS)
        End Function
        
        Public Overloads Sub ProcessaRPSAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo)
            ' Forwards with a Nothing state, in the same way as the other short overloads.
            Me.ProcessaRPSAsync(InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo, Nothing)
        End Sub
        
        Public Overloads Sub ProcessaRPSAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo, ByVal userState As Object)
            ' The ProcessaRPS callback is created lazily here, in the same way as the others, and
            ' then shared by all later calls.
            If (Me.ProcessaRPSOperationCompleted Is Nothing) Then
                Me.ProcessaRPSOperationCompleted = AddressOf Me.OnProcessaRPSOperationCompleted
            End If
            Me.InvokeAsync("ProcessaRPS", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo}, Me.ProcessaRPSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Repackages the completion for ProcessaRPSCompleted subscribers. The same Error and
        ''' Cancelled values reach the handler whether the exchange succeeded or not.
        ''' </summary>
        Private Sub OnProcessaRPSOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProcessaRPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ProcessaRPSCompleted(Me, New ProcessaRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the array-based operations, this one sends a single eISSWService_NFeInfo object.
        ''' With IsNullable set, a Nothing object still appears in the request as a nil element
        ''' rather than being omitted.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ValidaNFe", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidaNFe(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aNFeInfo As eISSWService_NFeInfo) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoValidaNFe
            ' The three arguments are sent in this order. Their element names come from the
            ' parameter names declared above.
            Dim results() As Object = Me.Invoke("ValidaNFe", New Object() {InsMunicipal, senha, aNFeInfo})
            Return CType(results(0),eISSWService_RetornoValidaNFe)
        End Function
        
        Public Overloads Sub ValidaNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal aNFeInfo As eISSWService_NFeInfo)
            Me.ValidaNFeAsync(InsMunicipal, senha, aNFeInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The state object given here is the one CancelAsync will need if this particular call has
        ''' to be cancelled.
        ''' </summary>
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
        ''' This operation has the same argument list and wire shape as ProcessaRPS, ValidaRPS and
        ''' ProcessaRPSSerie. Only the operation name, the action string and the return type differ,
        ''' so calling the wrong method of the four sends an identical payload to a different
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ValidaRPSSerie", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidaRPSSerie(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, <System.Xml.Serialization.XmlElementAttribute("aRPSInfo", IsNullable:=true)> ByVal aRPSInfo() As eISSWService_RPSInfo) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoValidaRPSSerie
            ' Invoke resolves the operation from this string, so it must stay equal to the method
            ' name even though the parameters match the other three array-based operations.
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
            Me.InvokeAsync("ValidaRPSSerie", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo}, Me.ValidaRPSSerieOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ValidaRPSSerieCompleted only when a subscriber is attached when the call
        ''' completes. A handler added after completion receives nothing for that call.
        ''' </summary>
        Private Sub OnValidaRPSSerieOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidaRPSSerieCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidaRPSSerieCompleted(Me, New ValidaRPSSerieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes just the two identifying values plus numNota, all of which are
        ''' mandatory value types except senha, which may be sent as nil.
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
        ''' The lazy delegate and the InvokeAsync call follow the same pattern as the other
        ''' operations. The userState passed here identifies this call to CancelAsync.
        ''' </summary>
        Public Overloads Sub ConsultaNFeCanceladaAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal numNota As Integer, ByVal userState As Object)
            If (Me.ConsultaNFeCanceladaOperationCompleted Is Nothing) Then
                Me.ConsultaNFeCanceladaOperationCompleted = AddressOf Me.OnConsultaNFeCanceladaOperationCompleted
            End If
            Me.InvokeAsync("ConsultaNFeCancelada", New Object() {InsMunicipal, senha, numNota}, Me.ConsultaNFeCanceladaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The completion arguments are converted into ConsultaNFeCanceladaCompletedEventArgs
        ''' before ConsultaNFeCanceladaCompleted is raised.
        ''' </summary>
        Private Sub OnConsultaNFeCanceladaOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultaNFeCanceladaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultaNFeCanceladaCompleted(Me, New ConsultaNFeCanceladaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation shares the argument shape of ProcessaRPS. The returned type,
        ''' eISSWService_RetornoValidaRPS, is what distinguishes it for callers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ValidaRPS", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidaRPS(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, <System.Xml.Serialization.XmlElementAttribute("aRPSInfo", IsNullable:=true)> ByVal aRPSInfo() As eISSWService_RPSInfo) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoValidaRPS
            Dim results() As Object = Me.Invoke("ValidaRPS", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo})
            Return CType(results(0),eISSWService_RetornoValidaRPS)
        End Function
        
        Public Overloads Sub ValidaRPSAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo)
            Me.ValidaRPSAsync(InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Concurrent calls to this method share the single cached delegate. Individual calls are
        ''' told apart only by their userState.
        ''' </summary>
        Public Overloads Sub ValidaRPSAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo, ByVal userState As Object)
            If (Me.ValidaRPSOperationCompleted Is Nothing) Then
                Me.ValidaRPSOperationCompleted = AddressOf Me.OnValidaRPSOperationCompleted
            End If
            Me.InvokeAsync("ValidaRPS", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo}, Me.ValidaRPSOperationCompleted, userState)
        End Sub
        
        Private Sub OnValidaRPSOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidaRPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidaRPSCompleted(Me, New ValidaRPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The last of the four array-based operations. It uses the same serialisation rules for
        ''' aRPSInfo as ProcessaRPS above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ProcessaRPSSerie", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProcessaRPSSerie(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, <System.Xml.Serialization.XmlElementAttribute("aRPSInfo", IsNullable:=true)> ByVal aRPSInfo() As eISSWService_RPSInfo) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoProcessaRPSSerie
            Dim results() As Object = Me.Invoke("ProcessaRPSSerie", New Object() {InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo})
            Return CType(results(0),eISSWService_RetornoProcessaRPSSerie)
        End Function
        
        Public Overloads Sub ProcessaRPSSerieAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal dataInicio As Integer, ByVal dataFim As Integer, ByVal versao As Integer, ByVal aRPSInfo() As eISSWService_RPSInfo)
            Me.ProcessaRPSSerieAsync(InsMunicipal, senha, dataInicio, dataFim, versao, aRPSInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Apart from the operation name and callback, this method repeats the asynchronous pattern
        ''' of every other operation in the class.
        ''' </summary>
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
        ''' This operation has the same three-argument shape as ValidaNFe, with a single nullable
        ''' eISSWService_NFeInfo. Only the operation name and result type differ.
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
        ''' As with the others, the completion delegate is created once and the state is forwarded
        ''' untouched.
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
        ''' numNota and numRPS are both Integer and sit next to each other, so swapping them at a
        ''' call site still compiles. The service receives them in the order listed on the next
        ''' line.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:ConsultaNFe", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultaNFe(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal numNota As Integer, ByVal numRPS As Integer) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoConsultaNFe
            Dim results() As Object = Me.Invoke("ConsultaNFe", New Object() {InsMunicipal, senha, numNota, numRPS})
            Return CType(results(0),eISSWService_RetornoConsultaNFe)
        End Function
        
        Public Overloads Sub ConsultaNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal numNota As Integer, ByVal numRPS As Integer)
            Me.ConsultaNFeAsync(InsMunicipal, senha, numNota, numRPS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Five arguments reach this method, but only the first four are serialised. userState
        ''' stays on the client side.
        ''' </summary>
        Public Overloads Sub ConsultaNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal numNota As Integer, ByVal numRPS As Integer, ByVal userState As Object)
            If (Me.ConsultaNFeOperationCompleted Is Nothing) Then
                Me.ConsultaNFeOperationCompleted = AddressOf Me.OnConsultaNFeOperationCompleted
            End If
            Me.InvokeAsync("ConsultaNFe", New Object() {InsMunicipal, senha, numNota, numRPS}, Me.ConsultaNFeOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultaNFeOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultaNFeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultaNFeCompleted(Me, New ConsultaNFeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' motivo is marked nullable, so passing Nothing sends a nil element rather than leaving
        ''' the element out of the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:CancelaNFe", RequestNamespace:="http://eISS", ResponseNamespace:="http://eISS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelaNFe(ByVal InsMunicipal As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal senha As String, ByVal numNota As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal motivo As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> eISSWService_RetornoCancelaNFe
            Dim results() As Object = Me.Invoke("CancelaNFe", New Object() {InsMunicipal, senha, numNota, motivo})
            Return CType(results(0),eISSWService_RetornoCancelaNFe)
        End Function
        
        Public Overloads Sub CancelaNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal numNota As Integer, ByVal motivo As String)
            Me.CancelaNFeAsync(InsMunicipal, senha, numNota, motivo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The final asynchronous operation; its delegate is cached, like the others, in its own
        ''' field declared at the top.
        ''' </summary>
        Public Overloads Sub CancelaNFeAsync(ByVal InsMunicipal As Integer, ByVal senha As String, ByVal numNota As Integer, ByVal motivo As String, ByVal userState As Object)
            If (Me.CancelaNFeOperationCompleted Is Nothing) Then
                Me.CancelaNFeOperationCompleted = AddressOf Me.OnCancelaNFeOperationCompleted
            End If
            Me.InvokeAsync("CancelaNFe", New Object() {InsMunicipal, senha, numNota, motivo}, Me.CancelaNFeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises CancelaNFeCompleted with the result, any error, the cancelled flag and the
        ''' caller's state.
        ''' </summary>
        Private Sub OnCancelaNFeOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelaNFeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelaNFeCompleted(Me, New CancelaNFeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base method and only forwards to it. The pending call is identified by the
        ''' userState object passed to one of the full XxxAsync overloads.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the host is localhost, in any letter case, and the port is 1024
        ''' or above. A Nothing or empty string returns False before any parsing. A non-empty string
        ''' that System.Uri cannot parse as an absolute address throws UriFormatException from the
        ''' Uri constructor. That exception would then surface from the constructor or from the Url
        ''' setter that called this method.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: a localhost address on port 8080 returns True. The same host with no
            ' explicit port returns False, because Port then reports the scheme's default, 80 or
            ' 443. A loopback address written as numbers fails the host comparison and also
            ' returns False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
