' Exposes the remote SOAP service's operations as typed .NET calls by deriving from
' SoapHttpClientProtocol, which does the XML serialization and HTTP transport. Each operation
' comes in three parts: a blocking method that calls Invoke and casts the returned object array, a
' pair of Async overloads that start InvokeAsync with a lazily cached callback, and a private
' handler that turns the base class's InvokeCompletedEventArgs into a public Completed event. The
' endpoint is read from application settings at construction. The shadowed Url and
' UseDefaultCredentials properties share one flag, which decides whether default credentials
' turned on for a localhost endpoint are turned off when Url later points elsewhere.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.el.nfse00
    
    ''' <summary>
    ''' The binding attribute names the WSDL binding this class mirrors. Every operation attribute
    ''' below repeats the same request and response namespace, so changing the service namespace
    ''' means changing all of them together. DebuggerStepThrough makes the debugger step over these
    ''' members. One instance holds one endpoint and credential setup, and the base class lets it
    ''' run several asynchronous calls at once.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RpsServicePortBinding", [Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Public Class RpsServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each SendOrPostCallback field caches the delegate that one operation's Async overload
        ''' hands to InvokeAsync. It starts as Nothing, is created on the first asynchronous call to
        ''' that operation, and is reused by every later call, so repeated calls do not build a new
        ''' delegate.
        ''' </summary>
        Private fecharConexaoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private requisitarAidfOperationCompleted As System.Threading.SendOrPostCallback
        
        Private validarAidfOperationCompleted As System.Threading.SendOrPostCallback
        
        Private verificarEmpresaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private verificarContribuinteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private autenticarContribuinteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private finalizarSessaoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarCnaeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ListarServicosMunicipaisOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ListarServicosMunicipaisPrestadorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ListarServicos116MunicipalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarSituacaoLoteRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelarNfseMotivoEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EnviarLoteRpsEnvioOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarUltimoLoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarUltimaRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the last of the cached callbacks: there are twenty-one, one per remote
        ''' operation, and each must stay paired with its own On...OperationCompleted handler.
        ''' </summary>
        Private ValidarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once UseDefaultCredentials has been chosen deliberately, either by a caller through
        ''' the shadowed property or by the constructor when the endpoint is not local. It is False
        ''' only when the constructor turned default credentials on by itself for a localhost
        ''' endpoint. The Url setter reads it to decide whether it may switch default credentials
        ''' back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Loads the endpoint from settings. For a localhost endpoint on port 1024 or above, it
        ''' turns on default credentials without recording that as the caller's choice.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Me.Url runs the shadowed setter below rather than the base property directly, so the
            ' credential rule there also applies to this first assignment. The flag is still False
            ' at this point.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_el_nfse00_RpsServiceService
            ' Example: a settings value with host localhost, in any letter case, and port 8080
            ' takes this branch. The same host on port 80, or any other host, takes the Else
            ' branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the line above. Assigning Me.UseDefaultCredentials runs the
                ' shadowed setter, which sets the flag to True. This line puts it back to False so
                ' that a later Url change away from localhost can still undo the automatic
                ' setting.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the credential setting stays as the base class has it.
                ' The flag is set to True, so the Url setter never resets credentials on this
                ' instance, whatever Url is assigned later.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that each endpoint change can first undo default credentials the
        ''' constructor turned on only because the endpoint was local. Shadows does not override:
        ''' code holding this object as SoapHttpClientProtocol reaches the base property and skips
        ''' that check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three parts must hold: the current endpoint, read from MyBase.Url before it
                ' is replaced, is local; the flag shows the setting was automatic; and the new
                ' value is not local. Example: an instance built with localhost on port 8080, then
                ' given a remote host, yields True, True, True, so default credentials go off.
                ' Moving from one local port to another keeps them. AndAlso stops early, so the
                ' new value is parsed only when the first two parts hold.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would mark the setting as explicit and change how
                    ' later Url changes behave.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new endpoint is stored only after the check above, because that check needs
                ' the old value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any caller assignment, True or False, is recorded as
        ''' deliberate; from then on the Url setter leaves credentials alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set after the base write and regardless of the value, so assigning False also
                ' counts as an explicit choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when fecharConexaoAsync completes, with plain AsyncCompletedEventArgs because the
        ''' operation returns nothing. Like every event here, it fires only for calls started
        ''' through an Async overload, never for the blocking methods.
        ''' </summary>
        Public Event fecharConexaoCompleted As fecharConexaoCompletedEventHandler
        
        Public Event requisitarAidfCompleted As requisitarAidfCompletedEventHandler
        
        Public Event validarAidfCompleted As validarAidfCompletedEventHandler
        
        Public Event verificarEmpresaCompleted As verificarEmpresaCompletedEventHandler
        
        Public Event verificarContribuinteCompleted As verificarContribuinteCompletedEventHandler
        
        Public Event autenticarContribuinteCompleted As autenticarContribuinteCompletedEventHandler
        
        ''' <summary>
        ''' Like fecharConexaoCompleted, this carries only the error, the cancellation state and
        ''' userState, because finalizarSessao has no response value.
        ''' </summary>
        Public Event finalizarSessaoCompleted As finalizarSessaoCompletedEventHandler
        
        Public Event ConsultarCnaeCompleted As ConsultarCnaeCompletedEventHandler
        
        Public Event ListarServicosMunicipaisCompleted As ListarServicosMunicipaisCompletedEventHandler
        
        Public Event ListarServicosMunicipaisPrestadorCompleted As ListarServicosMunicipaisPrestadorCompletedEventHandler
        
        Public Event ListarServicos116MunicipalCompleted As ListarServicos116MunicipalCompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsEnvioCompleted As ConsultarSituacaoLoteRpsEnvioCompletedEventHandler
        
        Public Event ConsultarNfseRpsEnvioCompleted As ConsultarNfseRpsEnvioCompletedEventHandler
        
        Public Event ConsultarNfseEnvioCompleted As ConsultarNfseEnvioCompletedEventHandler
        
        Public Event ConsultarLoteRpsEnvioCompleted As ConsultarLoteRpsEnvioCompletedEventHandler
        
        Public Event CancelarNfseEnvioCompleted As CancelarNfseEnvioCompletedEventHandler
        
        Public Event CancelarNfseMotivoEnvioCompleted As CancelarNfseMotivoEnvioCompletedEventHandler
        
        Public Event EnviarLoteRpsEnvioCompleted As EnviarLoteRpsEnvioCompletedEventHandler
        
        ''' <summary>
        ''' The ConsultarUltimoLote and ConsultarUltimaRps events receive the raw results array. The
        ''' blocking versions of these operations read that array as an Integer followed by a
        ''' Boolean, not as one value.
        ''' </summary>
        Public Event ConsultarUltimoLoteCompleted As ConsultarUltimoLoteCompletedEventHandler
        
        Public Event ConsultarUltimaRpsCompleted As ConsultarUltimaRpsCompletedEventHandler
        
        Public Event ValidarLoteRpsCompleted As ValidarLoteRpsCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal, wrapped style: the method name becomes the request element and each
        ''' parameter becomes a child element, all in the service namespace. The empty first
        ''' argument sends an empty SOAPAction. Every operation below uses the same settings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub fecharConexao()
            ' New Object(-1) {} is a zero-length array (upper bound -1), so the request wrapper
            ' has no children. The results are discarded; a SOAP fault or HTTP failure still comes
            ' out as an exception from Invoke.
            Me.Invoke("fecharConexao", New Object(-1) {})
        End Sub
        
        Public Overloads Sub fecharConexaoAsync()
            Me.fecharConexaoAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns at once; the outcome arrives through fecharConexaoCompleted.
        ''' userState is handed back in the event and is also the key CancelAsync uses for this
        ''' call.
        ''' </summary>
        Public Overloads Sub fecharConexaoAsync(ByVal userState As Object)
            ' Lazy creation of the cached delegate. If two threads race here, each may assign one,
            ' and both point at the same handler.
            If (Me.fecharConexaoOperationCompleted Is Nothing) Then
                Me.fecharConexaoOperationCompleted = AddressOf Me.OnfecharConexaoOperationCompleted
            End If
            ' The base class captures the caller's synchronization context when one exists. The
            ' callback, and the event raised from it, then run on that context, for example a UI
            ' thread.
            Me.InvokeAsync("fecharConexao", New Object(-1) {}, Me.fecharConexaoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's InvokeCompletedEventArgs typed as Object. This is the only
        ''' place where the outcome of an asynchronous fecharConexao call becomes visible.
        ''' </summary>
        Private Sub OnfecharConexaoOperationCompleted(ByVal arg As Object)
            ' fecharConexaoCompletedEvent is the hidden field VB creates behind the event.
            ' Checking it skips the cast and the event-args allocation when nobody has subscribed;
            ' in that case any error from the call is never seen.
            If (Not (Me.fecharConexaoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is not passed on because the operation has no return parts. Error and
                ' Cancelled let a handler tell failure and cancellation apart from success.
                RaiseEvent fecharConexaoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns two values through ByRef: the Integer from the response's return element, and
        ''' returnSpecified, which XmlIgnore keeps out of the request as an element. All ten inputs
        ''' are sent as strings, so the caller formats them beforehand.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub requisitarAidf(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroInicial As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroFinal As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal tipo As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal quantidade As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal modeloSerie As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal vias As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nomeGrafica As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal cnpjGrafica As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal validade As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' The order of the object array must match the order of the inputs in the signature,
            ' because the serializer maps entries to request elements by position. The ByRef
            ' outputs are not part of this array.
            Dim results() As Object = Me.Invoke("requisitarAidf", New Object() {identificacaoPrestador, numeroInicial, numeroFinal, tipo, quantidade, modeloSerie, vias, nomeGrafica, cnpjGrafica, validade})
            ' results(0) holds the return value and results(1) says whether that element was
            ' present. Check returnSpecified before relying on the number.
            [return] = CType(results(0),Integer)
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        Public Overloads Sub requisitarAidfAsync(ByVal identificacaoPrestador As String, ByVal numeroInicial As String, ByVal numeroFinal As String, ByVal tipo As String, ByVal quantidade As String, ByVal modeloSerie As String, ByVal vias As String, ByVal nomeGrafica As String, ByVal cnpjGrafica As String, ByVal validade As String)
            Me.requisitarAidfAsync(identificacaoPrestador, numeroInicial, numeroFinal, tipo, quantidade, modeloSerie, vias, nomeGrafica, cnpjGrafica, validade, Nothing)
        End Sub
        
        ''' <summary>
        ''' The asynchronous form has no ByRef parameters. The Integer and its flag come back inside
        ''' requisitarAidfCompletedEventArgs, which is built from the raw results array.
        ''' </summary>
        Public Overloads Sub requisitarAidfAsync(ByVal identificacaoPrestador As String, ByVal numeroInicial As String, ByVal numeroFinal As String, ByVal tipo As String, ByVal quantidade As String, ByVal modeloSerie As String, ByVal vias As String, ByVal nomeGrafica As String, ByVal cnpjGrafica As String, ByVal validade As String, ByVal userState As Object)
            If (Me.requisitarAidfOperationCompleted Is Nothing) Then
                Me.requisitarAidfOperationCompleted = AddressOf Me.OnrequisitarAidfOperationCompleted
            End If
            Me.InvokeAsync("requisitarAidf", New Object() {identificacaoPrestador, numeroInicial, numeroFinal, tipo, quantidade, modeloSerie, vias, nomeGrafica, cnpjGrafica, validade}, Me.requisitarAidfOperationCompleted, userState)
        End Sub
        
        Private Sub OnrequisitarAidfOperationCompleted(ByVal arg As Object)
            If (Not (Me.requisitarAidfCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' invokeArgs.Results is passed on unchanged, so its element order (value, then
                ' flag) is the same order the blocking method reads.
                RaiseEvent requisitarAidfCompleted(Me, New requisitarAidfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the string the service puts in its return element. This code does no parsing or
        ''' checking of it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function validarAidf(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoAidf As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("validarAidf", New Object() {identificacaoAidf})
            ' CType only casts an object the serializer has already built; it throws
            ' InvalidCastException only if the results array holds some other type.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub validarAidfAsync(ByVal identificacaoAidf As String)
            Me.validarAidfAsync(identificacaoAidf, Nothing)
        End Sub
        
        Public Overloads Sub validarAidfAsync(ByVal identificacaoAidf As String, ByVal userState As Object)
            If (Me.validarAidfOperationCompleted Is Nothing) Then
                Me.validarAidfOperationCompleted = AddressOf Me.OnvalidarAidfOperationCompleted
            End If
            Me.InvokeAsync("validarAidf", New Object() {identificacaoAidf}, Me.validarAidfOperationCompleted, userState)
        End Sub
        
        Private Sub OnvalidarAidfOperationCompleted(ByVal arg As Object)
            If (Not (Me.validarAidfCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent validarAidfCompleted(Me, New validarAidfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The serializer turns the response's return element into an empresa object, and the cast
        ''' only changes its static type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function verificarEmpresa(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> empresa
            Dim results() As Object = Me.Invoke("verificarEmpresa", New Object() {identificacaoPrestador})
            Return CType(results(0),empresa)
        End Function
        
        Public Overloads Sub verificarEmpresaAsync(ByVal identificacaoPrestador As String)
            Me.verificarEmpresaAsync(identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub verificarEmpresaAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.verificarEmpresaOperationCompleted Is Nothing) Then
                Me.verificarEmpresaOperationCompleted = AddressOf Me.OnverificarEmpresaOperationCompleted
            End If
            Me.InvokeAsync("verificarEmpresa", New Object() {identificacaoPrestador}, Me.verificarEmpresaOperationCompleted, userState)
        End Sub
        
        Private Sub OnverificarEmpresaOperationCompleted(ByVal arg As Object)
            If (Not (Me.verificarEmpresaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent verificarEmpresaCompleted(Me, New verificarEmpresaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' verificarContribuinte and autenticarContribuinte send the same two strings in the same
        ''' order, identificacaoPrestador and then senha. The first yields an nfseContribuinte and
        ''' the second a String, so choosing between them changes what the caller must handle.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function verificarContribuinte(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseContribuinte
            Dim results() As Object = Me.Invoke("verificarContribuinte", New Object() {identificacaoPrestador, senha})
            Return CType(results(0),nfseContribuinte)
        End Function
        
        Public Overloads Sub verificarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String)
            Me.verificarContribuinteAsync(identificacaoPrestador, senha, Nothing)
        End Sub
        
        Public Overloads Sub verificarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal userState As Object)
            If (Me.verificarContribuinteOperationCompleted Is Nothing) Then
                Me.verificarContribuinteOperationCompleted = AddressOf Me.OnverificarContribuinteOperationCompleted
            End If
            Me.InvokeAsync("verificarContribuinte", New Object() {identificacaoPrestador, senha}, Me.verificarContribuinteOperationCompleted, userState)
        End Sub
        
        Private Sub OnverificarContribuinteOperationCompleted(ByVal arg As Object)
            If (Not (Me.verificarContribuinteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent verificarContribuinteCompleted(Me, New verificarContribuinteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function autenticarContribuinte(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This class stores no session state. Whatever value later calls take as
            ' hashIdentificador (finalizarSessao, EnviarLoteRpsEnvio) is supplied by the caller on
            ' each call.
            Dim results() As Object = Me.Invoke("autenticarContribuinte", New Object() {identificacaoPrestador, senha})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub autenticarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String)
            Me.autenticarContribuinteAsync(identificacaoPrestador, senha, Nothing)
        End Sub
        
        Public Overloads Sub autenticarContribuinteAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal userState As Object)
            If (Me.autenticarContribuinteOperationCompleted Is Nothing) Then
                Me.autenticarContribuinteOperationCompleted = AddressOf Me.OnautenticarContribuinteOperationCompleted
            End If
            Me.InvokeAsync("autenticarContribuinte", New Object() {identificacaoPrestador, senha}, Me.autenticarContribuinteOperationCompleted, userState)
        End Sub
        
        Private Sub OnautenticarContribuinteOperationCompleted(ByVal arg As Object)
            If (Not (Me.autenticarContribuinteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent autenticarContribuinteCompleted(Me, New autenticarContribuinteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' finalizarSessao sends hashIdentificador and expects no response value, so the blocking
        ''' form is a Sub and the asynchronous form raises plain AsyncCompletedEventArgs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub finalizarSessao(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal hashIdentificador As String)
            ' Results are ignored here; success means only that no exception was thrown.
            Me.Invoke("finalizarSessao", New Object() {hashIdentificador})
        End Sub
        
        Public Overloads Sub finalizarSessaoAsync(ByVal hashIdentificador As String)
            Me.finalizarSessaoAsync(hashIdentificador, Nothing)
        End Sub
        
        Public Overloads Sub finalizarSessaoAsync(ByVal hashIdentificador As String, ByVal userState As Object)
            If (Me.finalizarSessaoOperationCompleted Is Nothing) Then
                Me.finalizarSessaoOperationCompleted = AddressOf Me.OnfinalizarSessaoOperationCompleted
            End If
            Me.InvokeAsync("finalizarSessao", New Object() {hashIdentificador}, Me.finalizarSessaoOperationCompleted, userState)
        End Sub
        
        Private Sub OnfinalizarSessaoOperationCompleted(ByVal arg As Object)
            If (Not (Me.finalizarSessaoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent finalizarSessaoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an array of cnae. Because the return is an array marked XmlElement, each item
        ''' appears in the response as its own repeated return element, with no wrapper element
        ''' around them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarCnae(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> cnae()
            Dim results() As Object = Me.Invoke("ConsultarCnae", New Object() {identificacaoPrestador})
            ' The cast must name the array type cnae(); casting to a single cnae would throw.
            Return CType(results(0),cnae())
        End Function
        
        Public Overloads Sub ConsultarCnaeAsync(ByVal identificacaoPrestador As String)
            Me.ConsultarCnaeAsync(identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarCnaeAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ConsultarCnaeOperationCompleted Is Nothing) Then
                Me.ConsultarCnaeOperationCompleted = AddressOf Me.OnConsultarCnaeOperationCompleted
            End If
            Me.InvokeAsync("ConsultarCnae", New Object() {identificacaoPrestador}, Me.ConsultarCnaeOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarCnaeOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarCnaeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarCnaeCompleted(Me, New ConsultarCnaeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ListarServicosMunicipais is keyed by identificacaoPrefeitura, while
        ''' ListarServicosMunicipaisPrestador, next, is keyed by identificacaoPrestador. Both return
        ''' servicoMunic arrays, so one piece of caller code can handle either list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListarServicosMunicipais(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrefeitura As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> servicoMunic()
            Dim results() As Object = Me.Invoke("ListarServicosMunicipais", New Object() {identificacaoPrefeitura})
            Return CType(results(0),servicoMunic())
        End Function
        
        Public Overloads Sub ListarServicosMunicipaisAsync(ByVal identificacaoPrefeitura As String)
            Me.ListarServicosMunicipaisAsync(identificacaoPrefeitura, Nothing)
        End Sub
        
        Public Overloads Sub ListarServicosMunicipaisAsync(ByVal identificacaoPrefeitura As String, ByVal userState As Object)
            If (Me.ListarServicosMunicipaisOperationCompleted Is Nothing) Then
                Me.ListarServicosMunicipaisOperationCompleted = AddressOf Me.OnListarServicosMunicipaisOperationCompleted
            End If
            Me.InvokeAsync("ListarServicosMunicipais", New Object() {identificacaoPrefeitura}, Me.ListarServicosMunicipaisOperationCompleted, userState)
        End Sub
        
        Private Sub OnListarServicosMunicipaisOperationCompleted(ByVal arg As Object)
            If (Not (Me.ListarServicosMunicipaisCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ListarServicosMunicipaisCompleted(Me, New ListarServicosMunicipaisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListarServicosMunicipaisPrestador(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> servicoMunic()
            Dim results() As Object = Me.Invoke("ListarServicosMunicipaisPrestador", New Object() {identificacaoPrestador})
            Return CType(results(0),servicoMunic())
        End Function
        
        Public Overloads Sub ListarServicosMunicipaisPrestadorAsync(ByVal identificacaoPrestador As String)
            Me.ListarServicosMunicipaisPrestadorAsync(identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub ListarServicosMunicipaisPrestadorAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ListarServicosMunicipaisPrestadorOperationCompleted Is Nothing) Then
                Me.ListarServicosMunicipaisPrestadorOperationCompleted = AddressOf Me.OnListarServicosMunicipaisPrestadorOperationCompleted
            End If
            Me.InvokeAsync("ListarServicosMunicipaisPrestador", New Object() {identificacaoPrestador}, Me.ListarServicosMunicipaisPrestadorOperationCompleted, userState)
        End Sub
        
        Private Sub OnListarServicosMunicipaisPrestadorOperationCompleted(ByVal arg As Object)
            If (Not (Me.ListarServicosMunicipaisPrestadorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ListarServicosMunicipaisPrestadorCompleted(Me, New ListarServicosMunicipaisPrestadorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same single identificacaoPrestador as the call above but returns
        ''' servico116Municipal items, a different element type from the two servicoMunic listings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListarServicos116Municipal(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> servico116Municipal()
            Dim results() As Object = Me.Invoke("ListarServicos116Municipal", New Object() {identificacaoPrestador})
            Return CType(results(0),servico116Municipal())
        End Function
        
        Public Overloads Sub ListarServicos116MunicipalAsync(ByVal identificacaoPrestador As String)
            Me.ListarServicos116MunicipalAsync(identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub ListarServicos116MunicipalAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ListarServicos116MunicipalOperationCompleted Is Nothing) Then
                Me.ListarServicos116MunicipalOperationCompleted = AddressOf Me.OnListarServicos116MunicipalOperationCompleted
            End If
            Me.InvokeAsync("ListarServicos116Municipal", New Object() {identificacaoPrestador}, Me.ListarServicos116MunicipalOperationCompleted, userState)
        End Sub
        
        Private Sub OnListarServicos116MunicipalOperationCompleted(ByVal arg As Object)
            If (Not (Me.ListarServicos116MunicipalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ListarServicos116MunicipalCompleted(Me, New ListarServicos116MunicipalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ConsultarSituacaoLoteRpsEnvio and ConsultarLoteRpsEnvio take the same two strings in the
        ''' same order but return different types: situacaoLoteRps and nfseResposta.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroProtocolo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> situacaoLoteRps
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo})
            Return CType(results(0),situacaoLoteRps)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String)
            Me.ConsultarSituacaoLoteRpsEnvioAsync(identificacaoPrestador, numeroProtocolo, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarSituacaoLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsEnvioOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsEnvioOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsEnvioOperationCompleted
            End If
            Me.InvokeAsync("ConsultarSituacaoLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo}, Me.ConsultarSituacaoLoteRpsEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarSituacaoLoteRpsEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsEnvioCompleted(Me, New ConsultarSituacaoLoteRpsEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter order here is identificacaoRps first, then identificacaoPrestador; every
        ''' other operation here puts identificacaoPrestador first. Parameters map to request
        ''' elements by position in the array, so keep this order when calling or editing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoRps As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseRpsResposta
            Dim results() As Object = Me.Invoke("ConsultarNfseRpsEnvio", New Object() {identificacaoRps, identificacaoPrestador})
            Return CType(results(0),nfseRpsResposta)
        End Function
        
        Public Overloads Sub ConsultarNfseRpsEnvioAsync(ByVal identificacaoRps As String, ByVal identificacaoPrestador As String)
            Me.ConsultarNfseRpsEnvioAsync(identificacaoRps, identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfseRpsEnvioAsync(ByVal identificacaoRps As String, ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ConsultarNfseRpsEnvioOperationCompleted Is Nothing) Then
                Me.ConsultarNfseRpsEnvioOperationCompleted = AddressOf Me.OnConsultarNfseRpsEnvioOperationCompleted
            End If
            Me.InvokeAsync("ConsultarNfseRpsEnvio", New Object() {identificacaoRps, identificacaoPrestador}, Me.ConsultarNfseRpsEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseRpsEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseRpsEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseRpsEnvioCompleted(Me, New ConsultarNfseRpsEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Date cannot be Nothing, so each date travels with a Specified flag. XmlIgnore keeps
        ''' the flag out of the request, and the serializer writes dataInicial only when
        ''' dataInicialSpecified is True. Example: any date passed with dataInicialSpecified False
        ''' sends no dataInicial element at all. Strings need no flag, because a Nothing string is
        ''' left out of the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfseEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroNfse As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal dataInicial As Date, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal dataInicialSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal dataFinal As Date, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal dataFinalSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoTomador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoItermediarioServico As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseResposta
            ' Each flag sits in the array right after its date, matching the signature. The
            ' serializer pairs flag and date through the Specified suffix on the parameter name,
            ' and element names come from parameter names, so renaming a parameter changes the
            ' request.
            Dim results() As Object = Me.Invoke("ConsultarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse, dataInicial, dataInicialSpecified, dataFinal, dataFinalSpecified, identificacaoTomador, identificacaoItermediarioServico})
            Return CType(results(0),nfseResposta)
        End Function
        
        Public Overloads Sub ConsultarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String, ByVal dataInicial As Date, ByVal dataInicialSpecified As Boolean, ByVal dataFinal As Date, ByVal dataFinalSpecified As Boolean, ByVal identificacaoTomador As String, ByVal identificacaoItermediarioServico As String)
            Me.ConsultarNfseEnvioAsync(identificacaoPrestador, numeroNfse, dataInicial, dataInicialSpecified, dataFinal, dataFinalSpecified, identificacaoTomador, identificacaoItermediarioServico, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String, ByVal dataInicial As Date, ByVal dataInicialSpecified As Boolean, ByVal dataFinal As Date, ByVal dataFinalSpecified As Boolean, ByVal identificacaoTomador As String, ByVal identificacaoItermediarioServico As String, ByVal userState As Object)
            If (Me.ConsultarNfseEnvioOperationCompleted Is Nothing) Then
                Me.ConsultarNfseEnvioOperationCompleted = AddressOf Me.OnConsultarNfseEnvioOperationCompleted
            End If
            ' This is the same eight-entry array the blocking call builds, so the asynchronous
            ' path keeps the Specified flags as well.
            Me.InvokeAsync("ConsultarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse, dataInicial, dataInicialSpecified, dataFinal, dataFinalSpecified, identificacaoTomador, identificacaoItermediarioServico}, Me.ConsultarNfseEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarNfseEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseEnvioCompleted(Me, New ConsultarNfseEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns nfseResposta, the same type as ConsultarNfseEnvio, so one handler can process
        ''' both replies.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroProtocolo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseResposta
            Dim results() As Object = Me.Invoke("ConsultarLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo})
            Return CType(results(0),nfseResposta)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String)
            Me.ConsultarLoteRpsEnvioAsync(identificacaoPrestador, numeroProtocolo, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroProtocolo As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsEnvioOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsEnvioOperationCompleted = AddressOf Me.OnConsultarLoteRpsEnvioOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRpsEnvio", New Object() {identificacaoPrestador, numeroProtocolo}, Me.ConsultarLoteRpsEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarLoteRpsEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsEnvioCompleted(Me, New ConsultarLoteRpsEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CancelarNfseEnvio sends only identificacaoPrestador and numeroNfse;
        ''' CancelarNfseMotivoEnvio, below, also sends senha and motivoCancelamento. Both answer
        ''' with nfseRpsResposta, the type ConsultarNfseRpsEnvio returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfseEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroNfse As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseRpsResposta
            Dim results() As Object = Me.Invoke("CancelarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse})
            Return CType(results(0),nfseRpsResposta)
        End Function
        
        Public Overloads Sub CancelarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String)
            Me.CancelarNfseEnvioAsync(identificacaoPrestador, numeroNfse, Nothing)
        End Sub
        
        Public Overloads Sub CancelarNfseEnvioAsync(ByVal identificacaoPrestador As String, ByVal numeroNfse As String, ByVal userState As Object)
            If (Me.CancelarNfseEnvioOperationCompleted Is Nothing) Then
                Me.CancelarNfseEnvioOperationCompleted = AddressOf Me.OnCancelarNfseEnvioOperationCompleted
            End If
            Me.InvokeAsync("CancelarNfseEnvio", New Object() {identificacaoPrestador, numeroNfse}, Me.CancelarNfseEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseEnvioCompleted(Me, New CancelarNfseEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfseMotivoEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal senha As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal numeroNfse As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal motivoCancelamento As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> nfseRpsResposta
            Dim results() As Object = Me.Invoke("CancelarNfseMotivoEnvio", New Object() {identificacaoPrestador, senha, numeroNfse, motivoCancelamento})
            Return CType(results(0),nfseRpsResposta)
        End Function
        
        Public Overloads Sub CancelarNfseMotivoEnvioAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal numeroNfse As String, ByVal motivoCancelamento As String)
            Me.CancelarNfseMotivoEnvioAsync(identificacaoPrestador, senha, numeroNfse, motivoCancelamento, Nothing)
        End Sub
        
        Public Overloads Sub CancelarNfseMotivoEnvioAsync(ByVal identificacaoPrestador As String, ByVal senha As String, ByVal numeroNfse As String, ByVal motivoCancelamento As String, ByVal userState As Object)
            If (Me.CancelarNfseMotivoEnvioOperationCompleted Is Nothing) Then
                Me.CancelarNfseMotivoEnvioOperationCompleted = AddressOf Me.OnCancelarNfseMotivoEnvioOperationCompleted
            End If
            Me.InvokeAsync("CancelarNfseMotivoEnvio", New Object() {identificacaoPrestador, senha, numeroNfse, motivoCancelamento}, Me.CancelarNfseMotivoEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseMotivoEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelarNfseMotivoEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelarNfseMotivoEnvioCompleted(Me, New CancelarNfseMotivoEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' arquivo is sent as a single string element. The serializer escapes any XML markup inside
        ''' it rather than embedding that markup, and the service receives the text as given. The
        ''' reply type loteRpsResposta is the same one ValidarLoteRps returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnviarLoteRpsEnvio(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal hashIdentificador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arquivo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> loteRpsResposta
            Dim results() As Object = Me.Invoke("EnviarLoteRpsEnvio", New Object() {identificacaoPrestador, hashIdentificador, arquivo})
            Return CType(results(0),loteRpsResposta)
        End Function
        
        Public Overloads Sub EnviarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal hashIdentificador As String, ByVal arquivo As String)
            Me.EnviarLoteRpsEnvioAsync(identificacaoPrestador, hashIdentificador, arquivo, Nothing)
        End Sub
        
        Public Overloads Sub EnviarLoteRpsEnvioAsync(ByVal identificacaoPrestador As String, ByVal hashIdentificador As String, ByVal arquivo As String, ByVal userState As Object)
            If (Me.EnviarLoteRpsEnvioOperationCompleted Is Nothing) Then
                Me.EnviarLoteRpsEnvioOperationCompleted = AddressOf Me.OnEnviarLoteRpsEnvioOperationCompleted
            End If
            Me.InvokeAsync("EnviarLoteRpsEnvio", New Object() {identificacaoPrestador, hashIdentificador, arquivo}, Me.EnviarLoteRpsEnvioOperationCompleted, userState)
        End Sub
        
        Private Sub OnEnviarLoteRpsEnvioOperationCompleted(ByVal arg As Object)
            If (Not (Me.EnviarLoteRpsEnvioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnviarLoteRpsEnvioCompleted(Me, New EnviarLoteRpsEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same ByRef shape as requisitarAidf: the Integer reply and its presence flag come
        ''' back through [return] and returnSpecified, and neither is in the request array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ConsultarUltimoLote(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            Dim results() As Object = Me.Invoke("ConsultarUltimoLote", New Object() {identificacaoPrestador})
            ' Example: a reply whose return element holds 42 sets [return] to 42 and
            ' returnSpecified to True. A reply without that element leaves returnSpecified False,
            ' and the number should not be used.
            [return] = CType(results(0),Integer)
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        Public Overloads Sub ConsultarUltimoLoteAsync(ByVal identificacaoPrestador As String)
            Me.ConsultarUltimoLoteAsync(identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarUltimoLoteAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ConsultarUltimoLoteOperationCompleted Is Nothing) Then
                Me.ConsultarUltimoLoteOperationCompleted = AddressOf Me.OnConsultarUltimoLoteOperationCompleted
            End If
            Me.InvokeAsync("ConsultarUltimoLote", New Object() {identificacaoPrestador}, Me.ConsultarUltimoLoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarUltimoLoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarUltimoLoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarUltimoLoteCompleted(Me, New ConsultarUltimoLoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same shape as ConsultarUltimoLote, above; the two differ only in the operation
        ''' name they send.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ConsultarUltimaRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' The operation name string must match this method's own name, because Invoke uses it
            ' to look up the method's SOAP settings. A mismatch fails at run time, not at compile
            ' time.
            Dim results() As Object = Me.Invoke("ConsultarUltimaRps", New Object() {identificacaoPrestador})
            [return] = CType(results(0),Integer)
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        Public Overloads Sub ConsultarUltimaRpsAsync(ByVal identificacaoPrestador As String)
            Me.ConsultarUltimaRpsAsync(identificacaoPrestador, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarUltimaRpsAsync(ByVal identificacaoPrestador As String, ByVal userState As Object)
            If (Me.ConsultarUltimaRpsOperationCompleted Is Nothing) Then
                Me.ConsultarUltimaRpsOperationCompleted = AddressOf Me.OnConsultarUltimaRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarUltimaRps", New Object() {identificacaoPrestador}, Me.ConsultarUltimaRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarUltimaRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarUltimaRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarUltimaRpsCompleted(Me, New ConsultarUltimaRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same arquivo string as EnviarLoteRpsEnvio but no hashIdentificador, and
        ''' returns the same loteRpsResposta type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://des36.el.com.br:8080/el-issonline/", ResponseNamespace:="http://des36.el.com.br:8080/el-issonline/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal identificacaoPrestador As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arquivo As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> loteRpsResposta
            Dim results() As Object = Me.Invoke("ValidarLoteRps", New Object() {identificacaoPrestador, arquivo})
            Return CType(results(0),loteRpsResposta)
        End Function
        
        Public Overloads Sub ValidarLoteRpsAsync(ByVal identificacaoPrestador As String, ByVal arquivo As String)
            Me.ValidarLoteRpsAsync(identificacaoPrestador, arquivo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Like every Async overload, this returns before the remote call finishes. Errors from the
        ''' call show up as the Error of ValidarLoteRpsCompleted rather than as exceptions thrown
        ''' here.
        ''' </summary>
        Public Overloads Sub ValidarLoteRpsAsync(ByVal identificacaoPrestador As String, ByVal arquivo As String, ByVal userState As Object)
            If (Me.ValidarLoteRpsOperationCompleted Is Nothing) Then
                Me.ValidarLoteRpsOperationCompleted = AddressOf Me.OnValidarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ValidarLoteRps", New Object() {identificacaoPrestador, arquivo}, Me.ValidarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnValidarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This is the last handler. Like the others, it passes the base class's results,
                ' error, cancellation and userState unchanged into the typed event args.
                RaiseEvent ValidarLoteRpsCompleted(Me, New ValidarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call that was started with this same userState, and
        ''' that call's Completed event then reports Cancelled. The base class tracks pending calls
        ''' by userState, so concurrent calls on one instance need distinct userState values to be
        ''' cancelled one by one.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a url as local only when its host is localhost, compared without regard to case,
        ''' and its port is 1024 or above. Both the constructor and the Url setter rely on it.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Guards the parse below against an endpoint that has not been set.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The System.Uri constructor throws for a relative or malformed string, and the
            ' exception goes to whichever member asked: the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, or a port below 1024, ends here.
            Return false
        End Function
    End Class
    
End Namespace
