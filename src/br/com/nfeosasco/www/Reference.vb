' Calls a remote SOAP service with two operations, Emitir and Cancelar, and defines the
' XML-serialized classes they send and receive. A caller fills either an EmissaoNotaFiscalRequest,
' whose NotaFiscalDTO holds a PessoaDTO with an EnderecoDTO, or a CancelamentoNotaFiscalRequest.
' The request goes to the synchronous method or its Async twin. The base SoapHttpClientProtocol
' serializes the request, posts it and reads the reply into a ResponseBase subclass that carries
' Erro and MensagemErro. Asynchronous calls finish through a cached callback that raises
' EmitirCompleted or CancelarCompleted. The constructor, the Url setter and the
' UseDefaultCredentials setter share one flag, which decides whether default credentials are
' dropped when the address leaves localhost.
Option Strict Off
Option Explicit On


Namespace br.com.nfeosasco.www
    
    ''' <summary>
    ''' WebServiceBinding names the binding this client implements. The two XmlInclude entries make
    ''' the request and response subclasses known to the serializer when it maps their base types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_INotaFiscalEletronicaServico", [Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseBase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestBase))>  _
    Public Class NotaFiscalEletronicaServico
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Stays Nothing until the first EmitirAsync call creates it; that delegate is then reused
        ''' for every later call.
        ''' </summary>
        Private EmitirOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazily created callback, for CancelarAsync.
        ''' </summary>
        Private CancelarOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were turned on by the constructor for a localhost
        ''' address. Any assignment through the UseDefaultCredentials property sets it True, which
        ''' stops the Url setter from ever switching credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint address comes from the application settings. The assignment goes
            ' through the shadowed Url setter below, not straight to the base.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_nfeosasco_www_NotaFiscalEletronicaServico
            ' Example: host localhost on port 8080 counts as local, so default credentials are
            ' switched on. A remote address leaves the base setting as it is and marks it as
            ' explicit.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the line above. Assigning through the shadowed property sets the
                ' flag True, and this line resets it to False so that a later move to a remote Url
                ' can undo the automatic choice.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Marked explicit, so changing Url later never touches credentials for a client
                ' that started with a remote address.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that every address change, including the one in the constructor,
        ''' passes through the credentials rule below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when all three hold: the current address is
                ' local, nobody set credentials explicitly, and the new address is not local.
                ' Example: localhost port 8080 to a remote host turns them off, while localhost
                ' port 8080 to localhost port 9000 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, not the shadowed one, so the flag stays
                    ' False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is replaced only after the check, because the check must read the
                ' old one from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment by a caller is remembered as an
        ''' explicit choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From here on the Url setter leaves credentials alone, whatever addresses follow.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event EmitirCompleted As EmitirCompletedEventHandler
        
        '''<remarks/>
        Public Event CancelarCompleted As CancelarCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INotaFiscalEletronicaServico/Emitir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Emitir(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal request As EmissaoNotaFiscalRequest) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> EmissaoNotaFiscalResponse
            ' Invoke looks up this method by the name string, so the string must match the
            ' function's name. It serializes request as a wrapped, literal document element and
            ' sends it with the SOAPAction from the attribute. It blocks until the reply is read,
            ' and a SOAP fault surfaces as a SoapException.
            Dim results() As Object = Me.Invoke("Emitir", New Object() {request})
            ' The first reply value is the return element. A nil element comes back as Nothing, so
            ' check for Nothing before reading Erro.
            Return CType(results(0),EmissaoNotaFiscalResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EmitirAsync(ByVal request As EmissaoNotaFiscalRequest)
            ' Shorthand that starts the call with no user state, so handlers get Nothing from
            ' UserState.
            Me.EmitirAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EmitirAsync(ByVal request As EmissaoNotaFiscalRequest, ByVal userState As Object)
            ' The delegate is created once and cached, so repeated calls share it.
            If (Me.EmitirOperationCompleted Is Nothing) Then
                Me.EmitirOperationCompleted = AddressOf Me.OnEmitirOperationCompleted
            End If
            ' Returns at once. When the reply arrives, the base class posts
            ' OnEmitirOperationCompleted through the synchronization context captured at this
            ' call, so the event runs there, for example on a UI thread.
            Me.InvokeAsync("Emitir", New Object() {request}, Me.EmitirOperationCompleted, userState)
        End Sub
        
        Private Sub OnEmitirOperationCompleted(ByVal arg As Object)
            ' EmitirCompletedEvent is the hidden backing field of the event. It is Nothing when no
            ' handler is attached, and then the completion is dropped without building event args.
            If (Not (Me.EmitirCompletedEvent) Is Nothing) Then
                ' The base class posts InvokeCompletedEventArgs here, carrying the reply values,
                ' the error, the cancellation flag and the user state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are passed on unchanged; turning them into a typed reply is left
                ' to EmitirCompletedEventArgs.
                RaiseEvent EmitirCompleted(Me, New EmitirCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INotaFiscalEletronicaServico/Cancelar", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Cancelar(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal request As CancelamentoNotaFiscalRequest) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> CancelamentoNotaFiscalResponse
            ' Same synchronous pattern as Emitir, with the name string tied to Cancelar and its
            ' own SOAPAction.
            Dim results() As Object = Me.Invoke("Cancelar", New Object() {request})
            ' CancelamentoNotaFiscalResponse adds no members, so the outcome is known only from
            ' the inherited Erro, ErroSpecified and MensagemErro.
            Return CType(results(0),CancelamentoNotaFiscalResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CancelarAsync(ByVal request As CancelamentoNotaFiscalRequest)
            ' Starts the call with no user state.
            Me.CancelarAsync(request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelarAsync(ByVal request As CancelamentoNotaFiscalRequest, ByVal userState As Object)
            ' Cached on first use, separately from the Emitir callback.
            If (Me.CancelarOperationCompleted Is Nothing) Then
                Me.CancelarOperationCompleted = AddressOf Me.OnCancelarOperationCompleted
            End If
            ' Completion reaches OnCancelarOperationCompleted on the caller's synchronization
            ' context.
            Me.InvokeAsync("Cancelar", New Object() {request}, Me.CancelarOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarOperationCompleted(ByVal arg As Object)
            ' Skips building args when CancelarCompleted has no handler.
            If (Not (Me.CancelarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled in these args reports a call aborted through CancelAsync, not the
                ' service's answer to Cancelar, which is in the reply's Erro.
                RaiseEvent CancelarCompleted(Me, New CancelarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base, which aborts the pending call started with the same userState;
            ' that call's completion then arrives with Cancelled set.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for host localhost, compared ignoring case, on a port of 1024 or
        ''' above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty return False before any parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address throws UriFormatException here rather than returning
            ' False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Eissnfe.Negocio.WebServices.Mensagem")>  _
    Public Class EmissaoNotaFiscalRequest
        Inherits RequestBase
        
        ''' <summary>
        ''' The invoice data to issue. If left Nothing it is sent as a nil element rather than left
        ''' out, because of IsNullable on the property.
        ''' </summary>
        Private notaFiscalField As NotaFiscalDTO
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property NotaFiscal() As NotaFiscalDTO
            Get
                Return Me.notaFiscalField
            End Get
            Set
                Me.notaFiscalField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Eissnfe.Dominio.DataTransferObject.Prestador")>  _
    Public Class NotaFiscalDTO
        
        ''' <summary>
        ''' Nullable with no Specified partner, so it is always written, and written as a nil
        ''' element when Nothing.
        ''' </summary>
        Private aliquotaField As System.Nullable(Of Decimal)
        
        Private atividadeField As String
        
        Private cEPPrestacaoServicoField As String
        
        Private chaveAutenticacaoField As String
        
        Private cidadePrestacaoServicoField As String
        
        Private enderecoPrestacaoServicoField As String
        
        Private estadoPrestacaoServicoField As String
        
        ''' <summary>
        ''' Homologacao, NotificarTomadorPorEmail and SubstituicaoTributaria have no Specified
        ''' partner, so each is always written, as false when never set.
        ''' </summary>
        Private homologacaoField As Boolean
        
        Private informacoesAdicionaisField As String
        
        Private notificarTomadorPorEmailField As Boolean
        
        Private substituicaoTributariaField As Boolean
        
        ''' <summary>
        ''' Nested party record; Nothing sends a nil element.
        ''' </summary>
        Private tomadorField As PessoaDTO
        
        Private tomadorEstrangeiroField As Boolean
        
        ''' <summary>
        ''' Gate for TomadorEstrangeiro. While it is False the serializer leaves that element out,
        ''' so the service never sees True even if TomadorEstrangeiro was set.
        ''' </summary>
        Private tomadorEstrangeiroFieldSpecified As Boolean
        
        ''' <summary>
        ''' Non-nullable, so it is always sent, as 0 when never assigned.
        ''' </summary>
        Private valorField As Decimal
        
        Private valorCSLLField As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Each FieldSpecified flag pairs with the nullable value declared just above it. The
        ''' serializer writes the value only when the flag is True.
        ''' </summary>
        Private valorCSLLFieldSpecified As Boolean
        
        Private valorCofinsField As System.Nullable(Of Decimal)
        
        Private valorCofinsFieldSpecified As Boolean
        
        ''' <summary>
        ''' Like Aliquota, it has no Specified flag, so it is always written, as nil when Nothing.
        ''' </summary>
        Private valorDeducaoField As System.Nullable(Of Decimal)
        
        Private valorINSSField As System.Nullable(Of Decimal)
        
        Private valorINSSFieldSpecified As Boolean
        
        ''' <summary>
        ''' Example: ValorIR set to 12.50 with ValorIRSpecified False sends no ValorIR element. With
        ''' the flag True it sends 12.50. With ValorIR Nothing and the flag True it sends a nil
        ''' element.
        ''' </summary>
        Private valorIRField As System.Nullable(Of Decimal)
        
        Private valorIRFieldSpecified As Boolean
        
        Private valorOutrosImpostosField As System.Nullable(Of Decimal)
        
        Private valorOutrosImpostosFieldSpecified As Boolean
        
        Private valorPisPasepField As System.Nullable(Of Decimal)
        
        Private valorPisPasepFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Aliquota() As System.Nullable(Of Decimal)
            Get
                ' Returned as stored; no range or rounding is applied before sending.
                Return Me.aliquotaField
            End Get
            Set
                Me.aliquotaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Atividade() As String
            Get
                Return Me.atividadeField
            End Get
            Set
                Me.atividadeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CEPPrestacaoServico() As String
            Get
                Return Me.cEPPrestacaoServicoField
            End Get
            Set
                Me.cEPPrestacaoServicoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ChaveAutenticacao() As String
            Get
                Return Me.chaveAutenticacaoField
            End Get
            Set
                Me.chaveAutenticacaoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CidadePrestacaoServico() As String
            Get
                Return Me.cidadePrestacaoServicoField
            End Get
            Set
                Me.cidadePrestacaoServicoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property EnderecoPrestacaoServico() As String
            Get
                Return Me.enderecoPrestacaoServicoField
            End Get
            Set
                Me.enderecoPrestacaoServicoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property EstadoPrestacaoServico() As String
            Get
                Return Me.estadoPrestacaoServicoField
            End Get
            Set
                Me.estadoPrestacaoServicoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Homologacao() As Boolean
            Get
                Return Me.homologacaoField
            End Get
            Set
                Me.homologacaoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property InformacoesAdicionais() As String
            Get
                Return Me.informacoesAdicionaisField
            End Get
            Set
                Me.informacoesAdicionaisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NotificarTomadorPorEmail() As Boolean
            Get
                Return Me.notificarTomadorPorEmailField
            End Get
            Set
                Me.notificarTomadorPorEmailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SubstituicaoTributaria() As Boolean
            Get
                Return Me.substituicaoTributariaField
            End Get
            Set
                Me.substituicaoTributariaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Tomador() As PessoaDTO
            Get
                Return Me.tomadorField
            End Get
            Set
                Me.tomadorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TomadorEstrangeiro() As Boolean
            Get
                Return Me.tomadorEstrangeiroField
            End Get
            Set
                Me.tomadorEstrangeiroField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TomadorEstrangeiroSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML; the serializer only consults it.
                Return Me.tomadorEstrangeiroFieldSpecified
            End Get
            Set
                ' When this type is read from XML, the serializer sets the flag True if the
                ' element was present.
                Me.tomadorEstrangeiroFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Valor() As Decimal
            Get
                Return Me.valorField
            End Get
            Set
                Me.valorField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ValorCSLL() As System.Nullable(Of Decimal)
            Get
                Return Me.valorCSLLField
            End Get
            Set
                ' Assigning a value does not set ValorCSLLSpecified. Both must be set for the
                ' value to be sent.
                Me.valorCSLLField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValorCSLLSpecified() As Boolean
            Get
                Return Me.valorCSLLFieldSpecified
            End Get
            Set
                Me.valorCSLLFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ValorCofins() As System.Nullable(Of Decimal)
            Get
                Return Me.valorCofinsField
            End Get
            Set
                ' ValorCofinsSpecified must also be True, or this value is dropped from the
                ' request.
                Me.valorCofinsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValorCofinsSpecified() As Boolean
            Get
                Return Me.valorCofinsFieldSpecified
            End Get
            Set
                Me.valorCofinsFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ValorDeducao() As System.Nullable(Of Decimal)
            Get
                Return Me.valorDeducaoField
            End Get
            Set
                ' No flag to set: any value assigned here is sent.
                Me.valorDeducaoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ValorINSS() As System.Nullable(Of Decimal)
            Get
                Return Me.valorINSSField
            End Get
            Set
                ' Sent only together with ValorINSSSpecified set to True.
                Me.valorINSSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValorINSSSpecified() As Boolean
            Get
                Return Me.valorINSSFieldSpecified
            End Get
            Set
                Me.valorINSSFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ValorIR() As System.Nullable(Of Decimal)
            Get
                Return Me.valorIRField
            End Get
            Set
                ' Needs ValorIRSpecified to be True to reach the XML.
                Me.valorIRField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValorIRSpecified() As Boolean
            Get
                Return Me.valorIRFieldSpecified
            End Get
            Set
                Me.valorIRFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ValorOutrosImpostos() As System.Nullable(Of Decimal)
            Get
                Return Me.valorOutrosImpostosField
            End Get
            Set
                ' Dropped unless ValorOutrosImpostosSpecified is True.
                Me.valorOutrosImpostosField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValorOutrosImpostosSpecified() As Boolean
            Get
                Return Me.valorOutrosImpostosFieldSpecified
            End Get
            Set
                Me.valorOutrosImpostosFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ValorPisPasep() As System.Nullable(Of Decimal)
            Get
                Return Me.valorPisPasepField
            End Get
            Set
                ' Dropped unless ValorPisPasepSpecified is True.
                Me.valorPisPasepField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValorPisPasepSpecified() As Boolean
            Get
                Return Me.valorPisPasepFieldSpecified
            End Get
            Set
                Me.valorPisPasepFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Eissnfe.Dominio.DataTransferObject.Contribuinte")>  _
    Public Class PessoaDTO
        
        ''' <summary>
        ''' All eight members are strings or an EnderecoDTO marked IsNullable, with no Specified
        ''' flags. Each is always written, as a nil element when Nothing.
        ''' </summary>
        Private cNPJField As String
        
        ''' <summary>
        ''' CNPJ and CPF are separate strings. Nothing here requires that only one be filled or
        ''' checks their format.
        ''' </summary>
        Private cPFField As String
        
        Private dDDField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' Nested address record; Nothing sends a nil element.
        ''' </summary>
        Private enderecoField As EnderecoDTO
        
        Private inscricaoMunicipalField As String
        
        Private nomeField As String
        
        Private telefoneField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CNPJ() As String
            Get
                Return Me.cNPJField
            End Get
            Set
                Me.cNPJField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CPF() As String
            Get
                Return Me.cPFField
            End Get
            Set
                Me.cPFField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property DDD() As String
            Get
                Return Me.dDDField
            End Get
            Set
                Me.dDDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Endereco() As EnderecoDTO
            Get
                Return Me.enderecoField
            End Get
            Set
                Me.enderecoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property InscricaoMunicipal() As String
            Get
                Return Me.inscricaoMunicipalField
            End Get
            Set
                Me.inscricaoMunicipalField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Telefone() As String
            Get
                Return Me.telefoneField
            End Get
            Set
                Me.telefoneField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Eissnfe.Dominio.DataTransferObject.Contribuinte")>  _
    Public Class EnderecoDTO
        
        ''' <summary>
        ''' All nine members are strings marked IsNullable with no Specified flag, so every request
        ''' carries all of them, nil when Nothing.
        ''' </summary>
        Private bairroField As String
        
        Private cEPField As String
        
        Private cidadeField As String
        
        Private complementoField As String
        
        Private estadoField As String
        
        Private logradouroField As String
        
        ''' <summary>
        ''' Kept as text; no numeric parsing takes place.
        ''' </summary>
        Private numeroField As String
        
        Private paisField As String
        
        Private tipoLogradouroField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Bairro() As String
            Get
                Return Me.bairroField
            End Get
            Set
                Me.bairroField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CEP() As String
            Get
                Return Me.cEPField
            End Get
            Set
                Me.cEPField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Cidade() As String
            Get
                Return Me.cidadeField
            End Get
            Set
                Me.cidadeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Complemento() As String
            Get
                Return Me.complementoField
            End Get
            Set
                Me.complementoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Estado() As String
            Get
                Return Me.estadoField
            End Get
            Set
                Me.estadoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Logradouro() As String
            Get
                Return Me.logradouroField
            End Get
            Set
                Me.logradouroField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Numero() As String
            Get
                Return Me.numeroField
            End Get
            Set
                Me.numeroField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Pais() As String
            Get
                Return Me.paisField
            End Get
            Set
                Me.paisField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property TipoLogradouro() As String
            Get
                Return Me.tipoLogradouroField
            End Get
            Set
                Me.tipoLogradouroField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Eissnfe.Dominio.DataTransferObject.Prestador")>  _
    Public Class NotaFiscalGeradaDTO
        
        ''' <summary>
        ''' Filled when an Emitir reply is read. Each member is a string and is Nothing when its
        ''' element was nil or absent.
        ''' </summary>
        Private autenticadorField As String
        
        ''' <summary>
        ''' Kept as plain text; it is not parsed into a Uri here.
        ''' </summary>
        Private linkField As String
        
        Private numeroField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Autenticador() As String
            Get
                Return Me.autenticadorField
            End Get
            Set
                Me.autenticadorField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Link() As String
            Get
                Return Me.linkField
            End Get
            Set
                Me.linkField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Numero() As String
            Get
                Return Me.numeroField
            End Get
            Set
                Me.numeroField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Eissnfe.Negocio.WebServices.Mensagem"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EmissaoNotaFiscalResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CancelamentoNotaFiscalResponse))>  _
    Public Class ResponseBase
        
        ''' <summary>
        ''' Only meaningful when ErroSpecified is True. An absent element leaves Erro False, which
        ''' looks the same as a reply reporting no error.
        ''' </summary>
        Private erroField As Boolean
        
        ''' <summary>
        ''' Set True by the serializer when the reply carried an Erro element.
        ''' </summary>
        Private erroFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nothing when the reply had no such element or a nil one.
        ''' </summary>
        Private mensagemErroField As String
        
        '''<remarks/>
        Public Property Erro() As Boolean
            Get
                Return Me.erroField
            End Get
            Set
                Me.erroField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ErroSpecified() As Boolean
            Get
                Return Me.erroFieldSpecified
            End Get
            Set
                Me.erroFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property MensagemErro() As String
            Get
                Return Me.mensagemErroField
            End Get
            Set
                Me.mensagemErroField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Eissnfe.Negocio.WebServices.Mensagem"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CancelamentoNotaFiscalRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EmissaoNotaFiscalRequest))>  _
    Public Class RequestBase
    End Class
    
    ''' <summary>
    ''' Homologacao has no Specified partner, so it is always sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Eissnfe.Negocio.WebServices.Mensagem")>  _
    Public Class CancelamentoNotaFiscalRequest
        Inherits RequestBase
        
        ''' <summary>
        ''' Written on every request, as a nil element when Nothing.
        ''' </summary>
        Private chaveAutenticacaoField As String
        
        Private homologacaoField As Boolean
        
        ''' <summary>
        ''' Marked IsNullable, so Nothing sends a nil element instead of leaving it out. No format
        ''' check happens before sending.
        ''' </summary>
        Private numeroNotaField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ChaveAutenticacao() As String
            Get
                Return Me.chaveAutenticacaoField
            End Get
            Set
                Me.chaveAutenticacaoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Homologacao() As Boolean
            Get
                Return Me.homologacaoField
            End Get
            Set
                Me.homologacaoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property NumeroNota() As String
            Get
                Return Me.numeroNotaField
            End Get
            Set
                Me.numeroNotaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Eissnfe.Negocio.WebServices.Mensagem")>  _
    Public Class EmissaoNotaFiscalResponse
        Inherits ResponseBase
        
        ''' <summary>
        ''' Nothing when the reply's element was nil or missing, so check Erro and MensagemErro
        ''' before reading its members.
        ''' </summary>
        Private notaFiscalGeradaField As NotaFiscalGeradaDTO
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property NotaFiscalGerada() As NotaFiscalGeradaDTO
            Get
                Return Me.notaFiscalGeradaField
            End Get
            Set
                Me.notaFiscalGeradaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/Eissnfe.Negocio.WebServices.Mensagem")>  _
    Public Class CancelamentoNotaFiscalResponse
        Inherits ResponseBase
    End Class
    
End Namespace
