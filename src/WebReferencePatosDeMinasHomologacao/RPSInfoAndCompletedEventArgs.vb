' Holds one record as XML-serializable properties, plus a set of event-argument classes that
' return the typed results of asynchronous service calls. In the record, each numeric value has a
' Boolean flag that XmlSerializer reads to decide whether to write that element. Text values and
' the text array are written as nil elements when they are Nothing. Each completion class gets an
' object array, an exception, a cancel flag and a user state when the call finishes. It keeps the
' array and gives back its first element as the typed return, but only after the base class
' confirms the call neither failed nor was cancelled.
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
    ''' Serializable also allows runtime serialization of the whole record. XmlType puts the class
    ''' in a fixed XML namespace, which XmlSerializer uses when it qualifies this type, so changing
    ''' that namespace changes the XML that is sent and the XML that is accepted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RPSInfo
        
        ''' <summary>
        ''' Backing value for aliq. A Double defaults to 0, so without its flag a real zero and a
        ''' value that was never set look the same.
        ''' </summary>
        Private aliqField As Double
        
        ''' <summary>
        ''' XmlSerializer writes the aliq element only while this is true, and sets it to true
        ''' itself when incoming XML contains that element. For example, aliq = 0 with the flag true
        ''' sends a zero, and with the flag false sends nothing.
        ''' </summary>
        Private aliqFieldSpecified As Boolean
        
        ''' <summary>
        ''' Strings have no companion flag. Their presence in the XML depends only on whether the
        ''' field is Nothing, as the nullable element attribute controls.
        ''' </summary>
        Private bairroField As String
        
        Private cepField As String
        
        Private cidadeField As String
        
        Private codAtivField As Integer
        
        ''' <summary>
        ''' The same presence flag as the other numeric fields. A default record has every such flag
        ''' False, so it serializes no numeric elements until they are set.
        ''' </summary>
        Private codAtivFieldSpecified As Boolean
        
        Private competenciaField As Integer
        
        Private competenciaFieldSpecified As Boolean
        
        Private convenioField As Integer
        
        Private convenioFieldSpecified As Boolean
        
        ''' <summary>
        ''' Array of strings with no count field. Its length comes entirely from how many matching
        ''' elements appear in the XML.
        ''' </summary>
        Private descServicosField() As String
        
        Private dtEmissaoRPSField As Integer
        
        Private dtEmissaoRPSFieldSpecified As Boolean
        
        Private emailField As String
        
        Private enderecoField As String
        
        ''' <summary>
        ''' Stored as a Double, which represents whole numbers exactly only up to 2^53. Larger
        ''' integer values placed here are rounded before serialization.
        ''' </summary>
        Private identTomadorField As Double
        
        Private identTomadorFieldSpecified As Boolean
        
        Private localField As String
        
        Private municipioServField As String
        
        ''' <summary>
        ''' A Long holds 64-bit whole numbers, so values beyond Integer's range of about 2.1 billion
        ''' still fit.
        ''' </summary>
        Private numRPSField As Long
        
        Private numRPSFieldSpecified As Boolean
        
        Private rzSocialField As String
        
        Private serieRPSField As String
        
        Private simplesField As String
        
        Private sitRPSField As Integer
        
        Private sitRPSFieldSpecified As Boolean
        
        Private tipoIdentField As Integer
        
        Private tipoIdentFieldSpecified As Boolean
        
        Private tipoRPSField As Integer
        
        Private tipoRPSFieldSpecified As Boolean
        
        Private tipoRecolField As Integer
        
        Private tipoRecolFieldSpecified As Boolean
        
        Private ufField As String
        
        Private ufServField As String
        
        Private vlCOFINSField As Double
        
        Private vlCOFINSFieldSpecified As Boolean
        
        Private vlCSLLField As Double
        
        Private vlCSLLFieldSpecified As Boolean
        
        Private vlDeducoesField As Double
        
        Private vlDeducoesFieldSpecified As Boolean
        
        Private vlINSSField As Double
        
        Private vlINSSFieldSpecified As Boolean
        
        Private vlIRField As Double
        
        Private vlIRFieldSpecified As Boolean
        
        Private vlImpostoField As Double
        
        Private vlImpostoFieldSpecified As Boolean
        
        Private vlPISField As Double
        
        Private vlPISFieldSpecified As Boolean
        
        Private vlServicosField As Double
        
        Private vlServicosFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property aliq() As Double
            Get
                ' Returns the raw value even when aliqSpecified is False. Code reading a
                ' deserialized record should check the flag first to tell a missing element from a
                ' zero.
                Return Me.aliqField
            End Get
            Set
                ' Setting the value leaves aliqSpecified unchanged. The caller must set that flag
                ' to True as well, or the new value never reaches the XML.
                Me.aliqField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property aliqSpecified() As Boolean
            Get
                ' XmlIgnore on this property keeps the flag itself out of the XML. It only steers
                ' whether aliq is written.
                Return Me.aliqFieldSpecified
            End Get
            Set
                ' Setting this to True while aliq is still 0 sends an explicit zero element.
                Me.aliqFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property bairro() As String
            Get
                ' Gives Nothing both when the element was absent and when it arrived marked nil,
                ' so the two cases cannot be told apart here.
                Return Me.bairroField
            End Get
            Set
                ' Because the element is declared nullable, assigning Nothing makes XmlSerializer
                ' write an empty element marked xsi:nil rather than leaving the element out.
                Me.bairroField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cep() As String
            Get
                Return Me.cepField
            End Get
            Set
                Me.cepField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cidade() As String
            Get
                Return Me.cidadeField
            End Get
            Set
                Me.cidadeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property codAtiv() As Integer
            Get
                ' Like every numeric property here, this value is only meaningful to the
                ' serializer together with codAtivSpecified.
                Return Me.codAtivField
            End Get
            Set
                Me.codAtivField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property codAtivSpecified() As Boolean
            Get
                Return Me.codAtivFieldSpecified
            End Get
            Set
                ' Clearing this flag drops codAtiv from the next serialization without resetting
                ' its stored number.
                Me.codAtivFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property competencia() As Integer
            Get
                Return Me.competenciaField
            End Get
            Set
                ' Any Integer is accepted; no range is checked here.
                Me.competenciaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property competenciaSpecified() As Boolean
            Get
                Return Me.competenciaFieldSpecified
            End Get
            Set
                Me.competenciaFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property convenio() As Integer
            Get
                Return Me.convenioField
            End Get
            Set
                ' No check is made here; any Integer is stored as given.
                Me.convenioField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property convenioSpecified() As Boolean
            Get
                Return Me.convenioFieldSpecified
            End Get
            Set
                Me.convenioFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("descServicos", IsNullable:=true)>  _
        Public Property descServicos() As String()
            Get
                ' Serialized as repeated descServicos elements placed directly inside the record,
                ' with no wrapping element. A Nothing array writes none, and a Nothing entry
                ' writes one element marked nil. On reading, the serializer builds a new array
                ' from the repeated elements.
                Return Me.descServicosField
            End Get
            Set
                ' Stores the caller's array reference, not a copy. Later changes to that array's
                ' items appear in the next serialization.
                Me.descServicosField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dtEmissaoRPS() As Integer
            Get
                Return Me.dtEmissaoRPSField
            End Get
            Set
                ' Stored as a plain Integer with no parsing or validation. Whatever number is set
                ' is sent as is once dtEmissaoRPSSpecified is True.
                Me.dtEmissaoRPSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dtEmissaoRPSSpecified() As Boolean
            Get
                Return Me.dtEmissaoRPSFieldSpecified
            End Get
            Set
                Me.dtEmissaoRPSFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property email() As String
            Get
                ' Returned exactly as received, with no format check.
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property endereco() As String
            Get
                Return Me.enderecoField
            End Get
            Set
                Me.enderecoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property identTomador() As Double
            Get
                ' Read identTomadorSpecified before relying on this value, because an absent
                ' element leaves it at 0.
                Return Me.identTomadorField
            End Get
            Set
                ' The value is not touched on the way in. Any rounding comes only from the Double
                ' type itself.
                Me.identTomadorField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property identTomadorSpecified() As Boolean
            Get
                Return Me.identTomadorFieldSpecified
            End Get
            Set
                Me.identTomadorFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property local() As String
            Get
                ' Nothing here is sent as a nil element rather than omitted.
                Return Me.localField
            End Get
            Set
                Me.localField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property municipioServ() As String
            Get
                Return Me.municipioServField
            End Get
            Set
                Me.municipioServField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property numRPS() As Long
            Get
                ' Returns 0 for a record whose element was missing; numRPSSpecified separates that
                ' from a real 0.
                Return Me.numRPSField
            End Get
            Set
                ' Any Long, including negative numbers, is stored without a check.
                Me.numRPSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property numRPSSpecified() As Boolean
            Get
                Return Me.numRPSFieldSpecified
            End Get
            Set
                ' XmlSerializer finds this flag by its name pattern, the property name followed by
                ' Specified. Renaming either side breaks the pairing, and the value would then
                ' always be written.
                Me.numRPSFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property rzSocial() As String
            Get
                Return Me.rzSocialField
            End Get
            Set
                Me.rzSocialField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property serieRPS() As String
            Get
                Return Me.serieRPSField
            End Get
            Set
                ' Stored as text, so leading zeros or letters survive serialization unchanged.
                Me.serieRPSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property simples() As String
            Get
                Return Me.simplesField
            End Get
            Set
                Me.simplesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sitRPS() As Integer
            Get
                Return Me.sitRPSField
            End Get
            Set
                ' No check ties this value to any list of allowed codes; any Integer is accepted.
                Me.sitRPSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sitRPSSpecified() As Boolean
            Get
                Return Me.sitRPSFieldSpecified
            End Get
            Set
                Me.sitRPSFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property tipoIdent() As Integer
            Get
                Return Me.tipoIdentField
            End Get
            Set
                Me.tipoIdentField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tipoIdentSpecified() As Boolean
            Get
                Return Me.tipoIdentFieldSpecified
            End Get
            Set
                Me.tipoIdentFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property tipoRPS() As Integer
            Get
                Return Me.tipoRPSField
            End Get
            Set
                ' Stored without validation; the pairing with tipoRPSSpecified alone decides
                ' whether it is sent.
                Me.tipoRPSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tipoRPSSpecified() As Boolean
            Get
                Return Me.tipoRPSFieldSpecified
            End Get
            Set
                Me.tipoRPSFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property tipoRecol() As Integer
            Get
                Return Me.tipoRecolField
            End Get
            Set
                ' Any Integer is accepted; clearing tipoRecolSpecified suppresses it without
                ' erasing it.
                Me.tipoRecolField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tipoRecolSpecified() As Boolean
            Get
                Return Me.tipoRecolFieldSpecified
            End Get
            Set
                Me.tipoRecolFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uf() As String
            Get
                Return Me.ufField
            End Get
            Set
                ' Stored untrimmed and unchecked for length.
                Me.ufField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ufServ() As String
            Get
                Return Me.ufServField
            End Get
            Set
                Me.ufServField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property vlCOFINS() As Double
            Get
                Return Me.vlCOFINSField
            End Get
            Set
                ' Amounts are Doubles, so decimal fractions such as 0.1 are held as binary
                ' approximations. Round before comparing or summing values for exact matches.
                Me.vlCOFINSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlCOFINSSpecified() As Boolean
            Get
                Return Me.vlCOFINSFieldSpecified
            End Get
            Set
                Me.vlCOFINSFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property vlCSLL() As Double
            Get
                Return Me.vlCSLLField
            End Get
            Set
                Me.vlCSLLField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlCSLLSpecified() As Boolean
            Get
                Return Me.vlCSLLFieldSpecified
            End Get
            Set
                Me.vlCSLLFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property vlDeducoes() As Double
            Get
                Return Me.vlDeducoesField
            End Get
            Set
                ' No relation between this amount and any other amount is checked or computed
                ' here; each value is set independently.
                Me.vlDeducoesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlDeducoesSpecified() As Boolean
            Get
                Return Me.vlDeducoesFieldSpecified
            End Get
            Set
                Me.vlDeducoesFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property vlINSS() As Double
            Get
                Return Me.vlINSSField
            End Get
            Set
                Me.vlINSSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlINSSSpecified() As Boolean
            Get
                Return Me.vlINSSFieldSpecified
            End Get
            Set
                Me.vlINSSFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property vlIR() As Double
            Get
                Return Me.vlIRField
            End Get
            Set
                Me.vlIRField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlIRSpecified() As Boolean
            Get
                Return Me.vlIRFieldSpecified
            End Get
            Set
                Me.vlIRFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property vlImposto() As Double
            Get
                Return Me.vlImpostoField
            End Get
            Set
                ' Not derived from the other amounts; it holds whatever the caller or the incoming
                ' XML supplied.
                Me.vlImpostoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlImpostoSpecified() As Boolean
            Get
                Return Me.vlImpostoFieldSpecified
            End Get
            Set
                Me.vlImpostoFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property vlPIS() As Double
            Get
                Return Me.vlPISField
            End Get
            Set
                Me.vlPISField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlPISSpecified() As Boolean
            Get
                Return Me.vlPISFieldSpecified
            End Get
            Set
                Me.vlPISFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property vlServicos() As Double
            Get
                ' Together with vlServicosSpecified, this follows the same rule as every other
                ' numeric member: the value is written only when its flag is True.
                Return Me.vlServicosField
            End Get
            Set
                ' Assigning the amount does not mark it as present; vlServicosSpecified must also
                ' be set.
                Me.vlServicosField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlServicosSpecified() As Boolean
            Get
                Return Me.vlServicosFieldSpecified
            End Get
            Set
                ' Setting this to False after deserialization removes vlServicos from any later
                ' serialization of the same object.
                Me.vlServicosFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultaEmpresaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw return values of the finished call. Only the first slot is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can build these arguments. The base class
        ''' keeps the exception, the cancel flag and the user state, which callers see as Error,
        ''' Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor must run first, because VB requires MyBase.New to be the first
            ' statement of a constructor.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference as passed, without a copy.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As eISSWService_RetornoConsultaEmpresa
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled. In either case the results
                ' array is never touched, even if it is Nothing.
                Me.RaiseExceptionIfNecessary
                ' CType converts the first slot to the typed return. A Nothing slot gives Nothing,
                ' an object of another type throws InvalidCastException, and an empty array throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),eISSWService_RetornoConsultaEmpresa)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ProcessaRPSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Built once when the operation completes; the stored values cannot be changed afterwards
        ''' through this class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As eISSWService_RetornoProcessaRPS
            Get
                ' A completion handler for a failed or cancelled call must check Error and
                ' Cancelled before reading Result, or this call throws.
                Me.RaiseExceptionIfNecessary
                ' With results = {r}, where r is of the typed return, Result returns r itself, not
                ' a copy.
                Return CType(Me.results(0),eISSWService_RetornoProcessaRPS)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidaNFeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' userState is passed through untouched so that a handler can match this completion to the
        ''' call that started it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As eISSWService_RetornoValidaNFe
            Get
                ' The check runs on every read, so repeated reads of a failed call throw each
                ' time.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),eISSWService_RetornoValidaNFe)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidaRPSSerieCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As eISSWService_RetornoValidaRPSSerie
            Get
                Me.RaiseExceptionIfNecessary
                ' Only results(0) matters; any further entries in the array are ignored.
                Return CType(Me.results(0),eISSWService_RetornoValidaRPSSerie)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultaNFeCanceladaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The exception argument may be Nothing for a successful call; the base class then reports
        ''' Error as Nothing.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As eISSWService_RetornoConsultaNFeCancelada
            Get
                Me.RaiseExceptionIfNecessary
                ' The conversion happens on each read rather than once in the constructor, so an
                ' invalid slot surfaces only when Result is read.
                Return CType(Me.results(0),eISSWService_RetornoConsultaNFeCancelada)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidaRPSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As eISSWService_RetornoValidaRPS
            Get
                Me.RaiseExceptionIfNecessary
                ' The same object is returned on every read, so changes a caller makes to it are
                ' visible to other readers of the same arguments.
                Return CType(Me.results(0),eISSWService_RetornoValidaRPS)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ProcessaRPSSerieCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Storing the array by reference means the arguments reflect the array's contents at
            ' the moment Result is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As eISSWService_RetornoProcessaRPSSerie
            Get
                Me.RaiseExceptionIfNecessary
                ' If the call neither failed nor was cancelled but results is Nothing, indexing
                ' throws a NullReferenceException here.
                Return CType(Me.results(0),eISSWService_RetornoProcessaRPSSerie)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EmiteNFeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As eISSWService_RetornoEmiteNFe
            Get
                ' Reading Result on a cancelled call throws even if the results array holds a
                ' value.
                Me.RaiseExceptionIfNecessary
                ' Casts the first slot to eISSWService_RetornoEmiteNFe; any other stored type
                ' fails with InvalidCastException.
                Return CType(Me.results(0),eISSWService_RetornoEmiteNFe)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultaNFeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As eISSWService_RetornoConsultaNFe
            Get
                Me.RaiseExceptionIfNecessary
                ' The property is read-only; there is no way to replace the returned object
                ' through these arguments.
                Return CType(Me.results(0),eISSWService_RetornoConsultaNFe)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelaNFeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As eISSWService_RetornoCancelaNFe
            Get
                ' A failed call surfaces its original exception as the InnerException of the
                ' thrown TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                ' Returns the typed return of the finished call, or Nothing when the first slot is
                ' Nothing.
                Return CType(Me.results(0),eISSWService_RetornoCancelaNFe)
            End Get
        End Property
    End Class
    
End Namespace
