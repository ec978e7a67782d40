Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace br.com.sigiss.itapira
    
    ''' <summary>
    ''' Client of sigiss_ws.php: SOAP rpc/encoded, everything in "urn:sigiss_ws". Each operation
    ''' returns its result and, as a second output part, the list of errors (DescricaoErros).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebService_SigISSBinding", [Namespace]:="urn:sigiss_ws")>  _
    Public Class WebServiceSigISS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen by a caller rather than switched on
        ''' automatically for a local URL. While it is False, the Url setter may turn default
        ''' credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from an application setting. The assignment goes through the
            ' shadowing Url setter below while this flag is still False.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_sigiss_itapira_WebService_SigISS
            ' A localhost endpoint on port 1024 or higher gets the process's default credentials
            ' automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the line above. The shadowing UseDefaultCredentials setter has
                ' just set the flag to True, and resetting it marks the credentials as automatic
                ' so a later Url change can undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the flag is set at once, so later Url changes never alter
                ' UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that a move away from a local endpoint can drop credentials that
        ''' were set automatically. Code holding this object as SoapHttpClientProtocol reaches the
        ''' base property and bypasses this logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Tests the old address in MyBase.Url before it is replaced. Moving from localhost
                ' on port 8080 to a remote host turns default credentials off; the reverse move,
                ' or any move after an explicit choice, leaves them unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, bypassing the shadowing setter, so the
                    ' flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment by a caller, even of the current value,
        ''' marks the choice as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From here on, the Url setter never changes the credentials again.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:sigiss_ws#GerarNota", RequestNamespace:="urn:sigiss_ws", ResponseNamespace:="urn:sigiss_ws")>  _
        Public Function GerarNota(ByVal DescricaoRps As tcDescricaoRps, <System.Runtime.InteropServices.OutAttribute()> ByRef DescricaoErros() As tcEstruturaDescricaoErros) As <System.Xml.Serialization.SoapElementAttribute("RetornoNota")> tcRetornoNota
            ' Invoke matches the name to this method's SoapRpcMethod attribute and sends the array
            ' as the request parts in order. The reply array holds the return part at 0 and the
            ' out part at 1.
            Dim results() As Object = Me.Invoke("GerarNota", New Object() {DescricaoRps})
            ' If Invoke throws on a SOAP fault or a transport error, this line is never reached
            ' and DescricaoErros keeps whatever value the caller passed in.
            DescricaoErros = CType(results(1),tcEstruturaDescricaoErros())
            ' The caller should read the error list alongside this return value, since per
            ' tcRetornoNota a zero Resultado carries its reasons there.
            Return CType(results(0),tcRetornoNota)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:sigiss_ws#ConsultarNotaPrestador", RequestNamespace:="urn:sigiss_ws", ResponseNamespace:="urn:sigiss_ws")>  _
        Public Function ConsultarNotaPrestador(ByVal DadosPrestador As tcDadosPrestador, ByVal Nota As Integer, <System.Runtime.InteropServices.OutAttribute()> ByRef DescricaoErros() As tcEstruturaDescricaoErros) As <System.Xml.Serialization.SoapElementAttribute("DadosNota")> tcDadosNota
            ' DadosPrestador and the Integer Nota travel as two request parts. The order in this
            ' array must follow the method's parameter order.
            Dim results() As Object = Me.Invoke("ConsultarNotaPrestador", New Object() {DadosPrestador, Nota})
            DescricaoErros = CType(results(1),tcEstruturaDescricaoErros())
            ' The queried nota comes back as tcDadosNota, which carries nota, ccm and cnpj but no
            ' senha.
            Return CType(results(0),tcDadosNota)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:sigiss_ws#CancelarNota", RequestNamespace:="urn:sigiss_ws", ResponseNamespace:="urn:sigiss_ws")>  _
        Public Function CancelarNota(ByVal DadosCancelaNota As tcDadosCancelaNota, <System.Runtime.InteropServices.OutAttribute()> ByRef DescricaoErros() As tcEstruturaDescricaoErros) As <System.Xml.Serialization.SoapElementAttribute("RetornoNota")> tcRetornoNota
            ' Cancellation sends a single part, tcDadosCancelaNota, which carries the credentials
            ' and the nota number together.
            Dim results() As Object = Me.Invoke("CancelarNota", New Object() {DadosCancelaNota})
            ' Same out-part handling as GerarNota: the error list is assigned only when Invoke
            ' returns normally.
            DescricaoErros = CType(results(1),tcEstruturaDescricaoErros())
            Return CType(results(0),tcRetornoNota)
        End Function
        
        ''' <summary>
        ''' Supplies the rule used by the constructor and the Url setter: True only for host
        ''' "localhost" (any letter case) on port 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the String.Empty instance itself, counts as not local without building a
            ' Uri.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes this constructor throw
            ' UriFormatException, which then escapes from the class constructor or the Url setter.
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
     System.Xml.Serialization.SoapTypeAttribute("tcDescricaoRps", "urn:sigiss_ws")>  _
    Public Class tcDescricaoRps
        
        ''' <summary>
        ''' The fields match tcDadosPrestador one for one, but the two SOAP type names differ, so an
        ''' instance of one cannot be passed where the other is expected.
        ''' </summary>
        Private ccmField As String
        
        Private cnpjField As String
        
        ''' <summary>
        ''' senha is kept as given and sent as a plain element inside the GerarNota request.
        ''' </summary>
        Private senhaField As String
        
        '''<remarks/>
        Public Property ccm() As String
            Get
                Return Me.ccmField
            End Get
            Set
                Me.ccmField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cnpj() As String
            Get
                Return Me.cnpjField
            End Get
            Set
                Me.cnpjField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property senha() As String
            Get
                Return Me.senhaField
            End Get
            Set
                Me.senhaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute("tcDadosPrestador", "urn:sigiss_ws")>  _
    Public Class tcDadosPrestador
        
        ''' <summary>
        ''' Identifies the provider in ConsultarNotaPrestador, which sends the nota number as a
        ''' separate Integer part next to this object.
        ''' </summary>
        Private ccmField As String
        
        Private cnpjField As String
        
        Private senhaField As String
        
        '''<remarks/>
        Public Property ccm() As String
            Get
                Return Me.ccmField
            End Get
            Set
                Me.ccmField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cnpj() As String
            Get
                Return Me.cnpjField
            End Get
            Set
                Me.cnpjField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property senha() As String
            Get
                Return Me.senhaField
            End Get
            Set
                Me.senhaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute("tcDadosCancelaNota", "urn:sigiss_ws")>  _
    Public Class tcDadosCancelaNota
        
        ''' <summary>
        ''' Request body for CancelarNota: the same three provider fields plus the nota to cancel.
        ''' </summary>
        Private ccmField As String
        
        Private cnpjField As String
        
        Private senhaField As String
        
        ''' <summary>
        ''' Integer defaults to 0, so if nota is never assigned the request names nota 0.
        ''' </summary>
        Private notaField As Integer
        
        '''<remarks/>
        Public Property ccm() As String
            Get
                Return Me.ccmField
            End Get
            Set
                Me.ccmField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cnpj() As String
            Get
                Return Me.cnpjField
            End Get
            Set
                Me.cnpjField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property senha() As String
            Get
                Return Me.senhaField
            End Get
            Set
                Me.senhaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property nota() As Integer
            Get
                Return Me.notaField
            End Get
            Set
                Me.notaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Resultado 0 means failure, with the reasons in DescricaoErros; otherwise Nota is the number
    ''' of the nota concerned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute("tcRetornoNota", "urn:sigiss_ws")>  _
    Public Class tcRetornoNota
        
        ''' <summary>
        ''' Plain Integer fields. An instance created in code starts with Resultado 0, which reads
        ''' as failure under the rule above.
        ''' </summary>
        Private resultadoField As Integer
        
        ''' <summary>
        ''' Shared by GerarNota and CancelarNota, so the same Nota field carries the new nota's
        ''' number on issue and the cancelled one on cancellation.
        ''' </summary>
        Private notaField As Integer
        
        '''<remarks/>
        Public Property Resultado() As Integer
            Get
                Return Me.resultadoField
            End Get
            Set
                Me.resultadoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Nota() As Integer
            Get
                Return Me.notaField
            End Get
            Set
                Me.notaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute("tcEstruturaDescricaoErros", "urn:sigiss_ws")>  _
    Public Class tcEstruturaDescricaoErros
        
        ''' <summary>
        ''' Each element of the DescricaoErros out array carries one error text.
        ''' </summary>
        Private descricaoErroField As String
        
        '''<remarks/>
        Public Property DescricaoErro() As String
            Get
                Return Me.descricaoErroField
            End Get
            Set
                Me.descricaoErroField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute("tcDadosNota", "urn:sigiss_ws")>  _
    Public Class tcDadosNota
        
        ''' <summary>
        ''' Reply of ConsultarNotaPrestador. It repeats the provider's ccm and cnpj next to the nota
        ''' number.
        ''' </summary>
        Private notaField As Integer
        
        Private ccmField As String
        
        Private cnpjField As String
        
        '''<remarks/>
        Public Property nota() As Integer
            Get
                Return Me.notaField
            End Get
            Set
                Me.notaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ccm() As String
            Get
                Return Me.ccmField
            End Get
            Set
                Me.ccmField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cnpj() As String
            Get
                Return Me.cnpjField
            End Get
            Set
                Me.cnpjField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GerarNotaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Asynchronous reply of GerarNota: element 0 is the tcRetornoNota.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As tcRetornoNota
            Get
                ' Throws when the asynchronous call failed or was cancelled, before the cast below
                ' runs.
                Me.RaiseExceptionIfNecessary
                ' Only element 0 is exposed. This class has no property for a DescricaoErros part
                ' at index 1.
                Return CType(Me.results(0),tcRetornoNota)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class geratesteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same shape as GerarNotaCompletedEventArgs, also yielding a tcRetornoNota.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As tcRetornoNota
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element gives Nothing; an element of another type throws
                ' InvalidCastException.
                Return CType(Me.results(0),tcRetornoNota)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelarNotaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Asynchronous reply array of a CancelarNota call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As tcRetornoNota
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the tcRetornoNota. Its Resultado and Nota must be read together to tell
                ' success from failure.
                Return CType(Me.results(0),tcRetornoNota)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNotaPrestadorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Asynchronous reply array of ConsultarNotaPrestador, whose element 0 is a tcDadosNota.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As tcDadosNota
            Get
                ' The status check comes before the cast, so a failed query never reaches
                ' results(0).
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),tcDadosNota)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNotaValidaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply array and exposes element 0 as a tcDadosNota, like the prestador query
        ''' args.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As tcDadosNota
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast to tcDadosNota after the status check; any further elements in the array
                ' are not exposed.
                Return CType(Me.results(0),tcDadosNota)
            End Get
        End Property
    End Class
End Namespace
