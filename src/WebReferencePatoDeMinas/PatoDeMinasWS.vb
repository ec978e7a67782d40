' Defines the data shapes for calls to a SOAP web service made through System.Web.Services: one
' record, eISSWService_RPSInfo, that XmlSerializer maps to and from XML, and a set of
' event-argument classes that carry each asynchronous call's outcome to its completion handler. A
' caller fills an eISSWService_RPSInfo, setting each numeric value together with its matching
' Specified flag, and the serializer reads those flags to decide which elements to write. On
' completion, a handler receives the matching CompletedEventArgs class and reads Result. Each
' Result getter first rethrows any stored error or cancellation, then casts the first slot of its
' results array to that operation's return type. The classes share no state, and Option Strict Off
' lets the file rely on implicit narrowing and late binding.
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
    ''' Serializable lets runtime serializers copy every private field, the Specified flags
    ''' included. XmlType qualifies the element names with the namespace given here, so the
    ''' service's schema must use the same one. DebuggerStepThrough makes the debugger step over
    ''' these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RPSInfo
        
        ''' <summary>
        ''' The backing fields hold raw values with no validation. Any Double, Integer or Long is
        ''' accepted, including zero and negatives, and each one maps one-to-one to a public
        ''' property below.
        ''' </summary>
        Private aliqField As Double
        
        ''' <summary>
        ''' A Double can't be Nothing, so this Boolean records whether aliq should appear in the XML
        ''' at all. It starts False, so a new instance with aliq = 0 writes no aliq element.
        ''' </summary>
        Private aliqFieldSpecified As Boolean
        
        Private bairroField As String
        
        Private cepField As String
        
        Private cidadeField As String
        
        Private codAtivField As Integer
        
        Private codAtivFieldSpecified As Boolean
        
        Private competenciaField As Integer
        
        Private competenciaFieldSpecified As Boolean
        
        Private convenioField As Integer
        
        Private convenioFieldSpecified As Boolean
        
        ''' <summary>
        ''' This is the only array member. Each entry becomes its own sibling element rather than
        ''' being wrapped in a container element.
        ''' </summary>
        Private descServicosField() As String
        
        Private dtEmissaoRPSField As Integer
        
        Private dtEmissaoRPSFieldSpecified As Boolean
        
        Private emailField As String
        
        Private enderecoField As String
        
        Private identTomadorField As Double
        
        Private identTomadorFieldSpecified As Boolean
        
        Private localField As String
        
        Private municipioServField As String
        
        ''' <summary>
        ''' This is the only Long field. It holds values above Integer's limit of 2147483647, which
        ''' the Integer fields cannot hold.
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
        
        ''' <summary>
        ''' Assigning aliq alone doesn't send it. With aliq = 2.5 but aliqSpecified left False,
        ''' XmlSerializer omits the element entirely. On deserialization the serializer sets
        ''' aliqSpecified to True only when an aliq element was present.
        ''' </summary>
        Public Property aliq() As Double
            Get
                Return Me.aliqField
            End Get
            Set
                Me.aliqField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer pairs it with aliq purely
        ''' by the name pattern "member name plus Specified", so renaming either property silently
        ''' breaks the pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property aliqSpecified() As Boolean
            Get
                Return Me.aliqFieldSpecified
            End Get
            Set
                Me.aliqFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' With IsNullable True, a Nothing bairro is written as an element marked xsi:nil="true"
        ''' instead of being left out. String members therefore have no Specified flag: Nothing
        ''' already signals "no value".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property bairro() As String
            Get
                Return Me.bairroField
            End Get
            Set
                Me.bairroField = value
            End Set
        End Property
        
        ''' <summary>
        ''' cep is held as text, so any leading zeros survive serialization unchanged. No length or
        ''' format check happens here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cep() As String
            Get
                Return Me.cepField
            End Get
            Set
                Me.cepField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same nil rule as bairro: Nothing produces a nil cidade element, and any text is written
        ''' as-is.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cidade() As String
            Get
                Return Me.cidadeField
            End Get
            Set
                Me.cidadeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' codAtiv defaults to 0. Because codAtivSpecified also defaults to False, an untouched
        ''' instance sends no codAtiv rather than sending 0.
        ''' </summary>
        Public Property codAtiv() As Integer
            Get
                Return Me.codAtivField
            End Get
            Set
                Me.codAtivField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set this to True whenever codAtiv must reach the service, even when the intended value
        ''' is 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property codAtivSpecified() As Boolean
            Get
                Return Me.codAtivFieldSpecified
            End Get
            Set
                Me.codAtivFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' competencia is a plain Integer with no range check. Any encoding the service expects
        ''' must already be applied by the caller.
        ''' </summary>
        Public Property competencia() As Integer
            Get
                Return Me.competenciaField
            End Get
            Set
                Me.competenciaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When deserializing, this flag tells a reader whether competencia came from the XML or is
        ''' just the default 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property competenciaSpecified() As Boolean
            Get
                Return Me.competenciaFieldSpecified
            End Get
            Set
                Me.competenciaFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' convenio follows the same value-plus-flag pattern. Its value is only written when
        ''' convenioSpecified is True.
        ''' </summary>
        Public Property convenio() As Integer
            Get
                Return Me.convenioField
            End Get
            Set
                Me.convenioField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property convenioSpecified() As Boolean
            Get
                Return Me.convenioFieldSpecified
            End Get
            Set
                Me.convenioFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' With IsNullable on this array, an entry that is Nothing is written as a nil descServicos
        ''' element, so the item count and positions are kept. For example, {"a", Nothing} yields
        ''' two elements, the second one nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("descServicos", IsNullable:=true)>  _
        Public Property descServicos() As String()
            Get
                Return Me.descServicosField
            End Get
            Set
                Me.descServicosField = value
            End Set
        End Property
        
        ''' <summary>
        ''' dtEmissaoRPS is an Integer, not a DateTime. The class performs no date conversion, so
        ''' the caller must build whatever numeric form the service requires before assigning it.
        ''' </summary>
        Public Property dtEmissaoRPS() As Integer
            Get
                Return Me.dtEmissaoRPSField
            End Get
            Set
                Me.dtEmissaoRPSField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If this flag is left False, no emission value is sent, however dtEmissaoRPS was set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dtEmissaoRPSSpecified() As Boolean
            Get
                Return Me.dtEmissaoRPSFieldSpecified
            End Get
            Set
                Me.dtEmissaoRPSFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property endereco() As String
            Get
                Return Me.enderecoField
            End Get
            Set
                Me.enderecoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' identTomador is stored as a Double, which represents whole numbers exactly only up to
        ''' 2^53 (9007199254740992). Larger values are rounded when assigned.
        ''' </summary>
        Public Property identTomador() As Double
            Get
                Return Me.identTomadorField
            End Get
            Set
                Me.identTomadorField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag is independent of tipoIdent's flag. Each one must be set on its own for its
        ''' value to be written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property identTomadorSpecified() As Boolean
            Get
                Return Me.identTomadorFieldSpecified
            End Get
            Set
                Me.identTomadorFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nil rule as for the other strings: Nothing becomes xsi:nil. No content check is made.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property local() As String
            Get
                Return Me.localField
            End Get
            Set
                Me.localField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property municipioServ() As String
            Get
                Return Me.municipioServField
            End Get
            Set
                Me.municipioServField = value
            End Set
        End Property
        
        ''' <summary>
        ''' numRPS is the only 64-bit value. Long.MaxValue (9223372036854775807) is accepted here
        ''' and serialized as-is.
        ''' </summary>
        Public Property numRPS() As Long
            Get
                Return Me.numRPSField
            End Get
            Set
                Me.numRPSField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A reader can use this flag to tell a received numRPS of 0 apart from one the message
        ''' never carried.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property numRPSSpecified() As Boolean
            Get
                Return Me.numRPSFieldSpecified
            End Get
            Set
                Me.numRPSFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any text is stored unchanged. Length or character limits, if the service has them, are
        ''' not enforced here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property rzSocial() As String
            Get
                Return Me.rzSocialField
            End Get
            Set
                Me.rzSocialField = value
            End Set
        End Property
        
        ''' <summary>
        ''' serieRPS is text rather than a number, so values such as "01" keep their leading zero.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property serieRPS() As String
            Get
                Return Me.serieRPSField
            End Get
            Set
                Me.serieRPSField = value
            End Set
        End Property
        
        ''' <summary>
        ''' simples is modeled as a String, not a Boolean. Whatever literal the service expects must
        ''' be supplied exactly.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property simples() As String
            Get
                Return Me.simplesField
            End Get
            Set
                Me.simplesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' sitRPS is an unrestricted Integer. Out-of-range codes are not rejected locally and will
        ''' only fail, if at all, on the service side.
        ''' </summary>
        Public Property sitRPS() As Integer
            Get
                Return Me.sitRPSField
            End Get
            Set
                Me.sitRPSField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag defaults to False like every Specified flag here, so a value is sent only
        ''' after the caller sets it explicitly.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sitRPSSpecified() As Boolean
            Get
                Return Me.sitRPSFieldSpecified
            End Get
            Set
                Me.sitRPSFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' tipoIdent is kept apart from identTomador. The class never checks that the two are
        ''' consistent with each other.
        ''' </summary>
        Public Property tipoIdent() As Integer
            Get
                Return Me.tipoIdentField
            End Get
            Set
                Me.tipoIdentField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag controls tipoIdent's element only, not identTomador's.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tipoIdentSpecified() As Boolean
            Get
                Return Me.tipoIdentFieldSpecified
            End Get
            Set
                Me.tipoIdentFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' tipoRPS is an Integer code, written only when tipoRPSSpecified is True.
        ''' </summary>
        Public Property tipoRPS() As Integer
            Get
                Return Me.tipoRPSField
            End Get
            Set
                Me.tipoRPSField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Omitting tipoRPS and sending it as 0 produce different XML. This flag chooses between
        ''' the two.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tipoRPSSpecified() As Boolean
            Get
                Return Me.tipoRPSFieldSpecified
            End Get
            Set
                Me.tipoRPSFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' tipoRecol follows the same Integer-plus-flag pattern, with no validation of the code.
        ''' </summary>
        Public Property tipoRecol() As Integer
            Get
                Return Me.tipoRecolField
            End Get
            Set
                Me.tipoRecolField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When XmlSerializer reads a response containing tipoRecol, it sets this flag to True as
        ''' well.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tipoRecolSpecified() As Boolean
            Get
                Return Me.tipoRecolFieldSpecified
            End Get
            Set
                Me.tipoRecolFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' uf and ufServ are separate strings. Nothing here copies one into the other or compares
        ''' them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uf() As String
            Get
                Return Me.ufField
            End Get
            Set
                Me.ufField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing ufServ is sent as a nil element, not as a copy of uf.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ufServ() As String
            Get
                Return Me.ufServField
            End Get
            Set
                Me.ufServField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The monetary vl members are Doubles, so values like 0.1 are binary approximations.
        ''' Rounding to cents, if required, is the caller's responsibility.
        ''' </summary>
        Public Property vlCOFINS() As Double
            Get
                Return Me.vlCOFINSField
            End Get
            Set
                Me.vlCOFINSField = value
            End Set
        End Property
        
        ''' <summary>
        ''' vlCOFINS is sent only when this flag is True, even if the amount is non-zero.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlCOFINSSpecified() As Boolean
            Get
                Return Me.vlCOFINSFieldSpecified
            End Get
            Set
                Me.vlCOFINSFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' vlCSLL is stored independently. No total or cross-check against the other vl amounts
        ''' happens in this class.
        ''' </summary>
        Public Property vlCSLL() As Double
            Get
                Return Me.vlCSLLField
            End Get
            Set
                Me.vlCSLLField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Clearing this flag after a value was set removes vlCSLL from the next serialization
        ''' without resetting the amount.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlCSLLSpecified() As Boolean
            Get
                Return Me.vlCSLLFieldSpecified
            End Get
            Set
                Me.vlCSLLFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' vlDeducoes is stored as given. Nothing subtracts it from vlServicos here.
        ''' </summary>
        Public Property vlDeducoes() As Double
            Get
                Return Me.vlDeducoesField
            End Get
            Set
                Me.vlDeducoesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag governs only vlDeducoes' presence in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlDeducoesSpecified() As Boolean
            Get
                Return Me.vlDeducoesFieldSpecified
            End Get
            Set
                Me.vlDeducoesFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' vlINSS is a plain stored amount with no derivation.
        ''' </summary>
        Public Property vlINSS() As Double
            Get
                Return Me.vlINSSField
            End Get
            Set
                Me.vlINSSField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pairing rule: vlINSS is written only while this flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlINSSSpecified() As Boolean
            Get
                Return Me.vlINSSFieldSpecified
            End Get
            Set
                Me.vlINSSFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' vlIR is stored and returned unchanged.
        ''' </summary>
        Public Property vlIR() As Double
            Get
                Return Me.vlIRField
            End Get
            Set
                Me.vlIRField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If this flag is left False, the service receives no vlIR element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlIRSpecified() As Boolean
            Get
                Return Me.vlIRFieldSpecified
            End Get
            Set
                Me.vlIRFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing computes vlImposto from vlServicos and aliq. For example, vlServicos = 1000 with
        ''' aliq = 5 leaves vlImposto at 0 and unsent until the caller sets both it and
        ''' vlImpostoSpecified.
        ''' </summary>
        Public Property vlImposto() As Double
            Get
                Return Me.vlImpostoField
            End Get
            Set
                Me.vlImpostoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag must be True for vlImposto to reach the XML, regardless of the other amounts.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlImpostoSpecified() As Boolean
            Get
                Return Me.vlImpostoFieldSpecified
            End Get
            Set
                Me.vlImpostoFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' vlPIS is an independent Double with no limits applied.
        ''' </summary>
        Public Property vlPIS() As Double
            Get
                Return Me.vlPISField
            End Get
            Set
                Me.vlPISField = value
            End Set
        End Property
        
        ''' <summary>
        ''' vlPIS appears in the request only while this flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlPISSpecified() As Boolean
            Get
                Return Me.vlPISFieldSpecified
            End Get
            Set
                Me.vlPISFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' vlServicos is held as a Double with no minimum. Zero and negative amounts are both
        ''' accepted.
        ''' </summary>
        Public Property vlServicos() As Double
            Get
                Return Me.vlServicosField
            End Get
            Set
                Me.vlServicosField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the last Specified flag. Like the others, it is ignored in the XML itself and
        ''' only steers whether vlServicos is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlServicosSpecified() As Boolean
            Get
                Return Me.vlServicosFieldSpecified
            End Get
            Set
                Me.vlServicosFieldSpecified = value
            End Set
        End Property
    End Class
    
    
    ''' <summary>
    ''' Carries a ConsultaEmpresa call's outcome to the completion handler. The base
    ''' AsyncCompletedEventArgs holds the Error, Cancelled and UserState values; this subclass adds
    ''' the raw results array and a typed Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultaEmpresaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This is the raw array of return values. Only slot 0 is read, and it is kept as Object
        ''' until Result casts it.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code in the same assembly can create these arguments.
        ''' The base constructor stores the exception, the cancel flag and the caller's state token
        ''' before the results array is kept.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result never caches its value. Every read re-runs the error check and the cast.
        ''' </summary>
        Public ReadOnly Property Result() As eISSWService_RetornoConsultaEmpresa
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException when the call was
                ' cancelled, or a TargetInvocationException wrapping Error when one was stored.
                ' Error is checked first, so a failed call never reaches results(0).
                Me.RaiseExceptionIfNecessary
                ' CType on Nothing returns Nothing, so an empty reply gives Result = Nothing. A
                ' slot holding another type throws InvalidCastException, and an empty array throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),eISSWService_RetornoConsultaEmpresa)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of a ProcessaRPS call, with the same layout as the other
    ''' CompletedEventArgs classes but typed to eISSWService_RetornoProcessaRPS.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ProcessaRPSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' All four values are fixed at construction. No setter exists, so the outcome cannot
        ''' change after the event is raised.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Result on a failed or cancelled call throws rather than returning Nothing.
        ''' Handlers should check Error or Cancelled first if they want to avoid the exception.
        ''' </summary>
        Public ReadOnly Property Result() As eISSWService_RetornoProcessaRPS
            Get
                Me.RaiseExceptionIfNecessary
                ' Only the first element is used. Any further entries in the array are ignored.
                Return CType(Me.results(0),eISSWService_RetornoProcessaRPS)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed wrapper for a ValidaNFe call's outcome, built the same way as its siblings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidaNFeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The exception check runs before the cast, so a failure surfaces as the wrapped error,
        ''' not as a cast failure.
        ''' </summary>
        Public ReadOnly Property Result() As eISSWService_RetornoValidaNFe
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),eISSWService_RetornoValidaNFe)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome wrapper for ValidaRPSSerie. The result is cast to
    ''' eISSWService_RetornoValidaRPSSerie.
    ''' </summary>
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
        
        ''' <summary>
        ''' If results is Nothing, indexing it throws NullReferenceException after the error check
        ''' passes.
        ''' </summary>
        Public ReadOnly Property Result() As eISSWService_RetornoValidaRPSSerie
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),eISSWService_RetornoValidaRPSSerie)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome wrapper for ConsultaNFeCancelada. It exposes
    ''' eISSWService_RetornoConsultaNFeCancelada via Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultaNFeCanceladaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' UserState, inherited from the base class, returns the token given at construction and
        ''' lets one handler tell concurrent calls apart.
        ''' </summary>
        Public ReadOnly Property Result() As eISSWService_RetornoConsultaNFeCancelada
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),eISSWService_RetornoConsultaNFeCancelada)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome wrapper for ValidaRPS. Its structure is identical to ValidaRPSSerie's, but its
    ''' Result type differs, so the two are not interchangeable.
    ''' </summary>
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
        
        ''' <summary>
        ''' Casting to eISSWService_RetornoValidaRPS requires slot 0 to hold that type or a subtype.
        ''' Anything else throws InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As eISSWService_RetornoValidaRPS
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),eISSWService_RetornoValidaRPS)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome wrapper for ProcessaRPSSerie, typed to eISSWService_RetornoProcessaRPSSerie.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ProcessaRPSSerieCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Each read repeats the cancellation check. A cancelled call therefore throws on every
        ''' read, not just the first.
        ''' </summary>
        Public ReadOnly Property Result() As eISSWService_RetornoProcessaRPSSerie
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),eISSWService_RetornoProcessaRPSSerie)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome wrapper for EmiteNFe. Result yields eISSWService_RetornoEmiteNFe.
    ''' </summary>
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
        
        ''' <summary>
        ''' A successful call whose reply was Nothing returns Nothing here instead of throwing.
        ''' </summary>
        Public ReadOnly Property Result() As eISSWService_RetornoEmiteNFe
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),eISSWService_RetornoEmiteNFe)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome wrapper for ConsultaNFe, separate from the ConsultaNFeCancelada wrapper above.
    ''' </summary>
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
        
        ''' <summary>
        ''' Result is typed to eISSWService_RetornoConsultaNFe. A handler attached to the wrong
        ''' event type would receive a different EventArgs class altogether.
        ''' </summary>
        Public ReadOnly Property Result() As eISSWService_RetornoConsultaNFe
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),eISSWService_RetornoConsultaNFe)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome wrapper for CancelaNFe. Its Result carries eISSWService_RetornoCancelaNFe.
    ''' </summary>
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
        
        ''' <summary>
        ''' The same order as its siblings applies: rethrow a stored error or cancellation, then
        ''' cast results(0).
        ''' </summary>
        Public ReadOnly Property Result() As eISSWService_RetornoCancelaNFe
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),eISSWService_RetornoCancelaNFe)
            End Get
        End Property
    End Class
    
End Namespace
