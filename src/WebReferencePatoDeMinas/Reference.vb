' Defines the data shapes that XmlSerializer reads from and writes to the SOAP messages of a web
' service. There is one class for each reply (company lookup, note issue, cancellation, note
' lookups, RPS processing and validation), plus eISSWService_NFeInfo, a flat record of text, code
' and Double value fields. None of the classes has logic: each public property only reads or
' writes a private backing field, so all behaviour comes from the serialization attributes.
' Value-type members are paired with an XxxSpecified flag that the serializer sets when reading
' and checks when writing. Strings and arrays are nillable. Two base classes use XmlInclude, so an
' element carrying a derived xsi:type becomes the series subclass.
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
    ''' Every class in this file carries the same attribute set. Serializable allows runtime
    ''' serialization of the fields, DebuggerStepThrough makes step-into skip the trivial accessors,
    ''' and DesignerCategory("code") makes the IDE open the class in the code editor. XmlType puts
    ''' the schema type name in the service's XML namespace, which xsi:type lookups must match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RetornoConsultaEmpresa
        
        Private bairroField As String
        
        ''' <summary>
        ''' Held as Integer, so a value with leading zeros loses them: the text 01310100 reads back
        ''' as 1310100. eISSWService_NFeInfo keeps its cep as a String instead, so code that copies
        ''' between the two must pad or parse explicitly.
        ''' </summary>
        Private cepField As Integer
        
        ''' <summary>
        ''' XmlSerializer sets this flag to True when the reply contains a cep element. It stays
        ''' False when the element is absent, and cep then reads 0 from the Integer default. Callers
        ''' must check cepSpecified before treating 0 as a real value. On write, the element is
        ''' emitted only when this flag is True.
        ''' </summary>
        Private cepFieldSpecified As Boolean
        
        Private cidadeField As String
        
        ''' <summary>
        ''' Long rather than Integer because a number with more than ten digits overflows Integer's
        ''' 2,147,483,647, while a 14-digit number fits easily in Long's range of about 9.2e18.
        ''' Leading zeros are still lost, as with cep.
        ''' </summary>
        Private cnpjcpfField As Long
        
        Private cnpjcpfFieldSpecified As Boolean
        
        Private emailField As String
        
        Private enderecoField As String
        
        Private insMunicipalField As Integer
        
        Private insMunicipalFieldSpecified As Boolean
        
        Private mensagemField As String
        
        Private razaoField As String
        
        Private ufField As String
        
        ''' <summary>
        ''' IsNullable sends a Nothing value as an empty element marked xsi:nil="true" instead of
        ''' leaving it out. An incoming nil element reads back as Nothing rather than an empty
        ''' string. The other String properties in these classes carry the same setting.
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
        ''' With no XmlElement name given, the element name is the property name, cep. Renaming the
        ''' property changes the wire name, and the serializer would then stop matching incoming
        ''' elements and leave the value at 0.
        ''' </summary>
        Public Property cep() As Integer
            Get
                Return Me.cepField
            End Get
            Set
                Me.cepField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer recognises the pattern of
        ''' member name plus Specified and uses the flag only as the presence switch for cep.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cepSpecified() As Boolean
            Get
                Return Me.cepFieldSpecified
            End Get
            Set
                Me.cepFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cidade() As String
            Get
                Return Me.cidadeField
            End Get
            Set
                Me.cidadeField = value
            End Set
        End Property
        
        Public Property cnpjcpf() As Long
            Get
                Return Me.cnpjcpfField
            End Get
            Set
                Me.cnpjcpfField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When an instance is built by hand for serialization, assigning cnpjcpf alone is not
        ''' enough. This flag must also be set to True, or the value is silently dropped from the
        ''' output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cnpjcpfSpecified() As Boolean
            Get
                Return Me.cnpjcpfFieldSpecified
            End Get
            Set
                Me.cnpjcpfFieldSpecified = value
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
        
        Public Property insMunicipal() As Integer
            Get
                Return Me.insMunicipalField
            End Get
            Set
                Me.insMunicipalField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A reply with no insMunicipal element leaves insMunicipal = 0 and this flag False. A
        ''' reply containing a zero-valued insMunicipal element gives 0 and True. The flag is the
        ''' only way to tell those two cases apart.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property insMunicipalSpecified() As Boolean
            Get
                Return Me.insMunicipalFieldSpecified
            End Get
            Set
                Me.insMunicipalFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property razao() As String
            Get
                Return Me.razaoField
            End Get
            Set
                Me.razaoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uf() As String
            Get
                Return Me.ufField
            End Get
            Set
                Me.ufField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The smallest reply shape here: a text member and one numeric result with its presence flag.
    ''' No particular retorno values are given any meaning inside the class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RetornoCancelaNFe
        
        Private mensagemField As String
        
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' If the element is missing, retorno still reads 0, exactly as if the service had sent 0.
        ''' Code that branches on retorno should look at this flag first.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RetornoConsultaNFe
        
        ''' <summary>
        ''' Stored as a plain Integer, not a date type, so the serializer does no date parsing or
        ''' time-zone handling. Any conversion to a date has to happen in the calling code.
        ''' </summary>
        Private dataEmissaoField As Integer
        
        Private dataEmissaoFieldSpecified As Boolean
        
        Private hashCodeField As String
        
        Private mensagemField As String
        
        Private numNotaField As Integer
        
        Private numNotaFieldSpecified As Boolean
        
        Private numRPSField As Integer
        
        Private numRPSFieldSpecified As Boolean
        
        Public Property dataEmissao() As Integer
            Get
                Return Me.dataEmissaoField
            End Get
            Set
                Me.dataEmissaoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dataEmissaoSpecified() As Boolean
            Get
                Return Me.dataEmissaoFieldSpecified
            End Get
            Set
                Me.dataEmissaoFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' This hashCode property is a serialized String element with no link to
        ''' Object.GetHashCode. The names differ, so it neither overrides nor shadows that method,
        ''' and hashing or dictionary behaviour of the instance is unaffected.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property hashCode() As String
            Get
                Return Me.hashCodeField
            End Get
            Set
                Me.hashCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The reply's numNota has the same presence rule as the other Integer members: an absent
        ''' element yields 0 with numNotaSpecified False.
        ''' </summary>
        Public Property numNota() As Integer
            Get
                Return Me.numNotaField
            End Get
            Set
                Me.numNotaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property numNotaSpecified() As Boolean
            Get
                Return Me.numNotaFieldSpecified
            End Get
            Set
                Me.numNotaFieldSpecified = value
            End Set
        End Property
        
        Public Property numRPS() As Integer
            Get
                Return Me.numRPSField
            End Get
            Set
                Me.numRPSField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property numRPSSpecified() As Boolean
            Get
                Return Me.numRPSFieldSpecified
            End Get
            Set
                Me.numRPSFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply shape that combines a result code with the identifying data of one note: number, hash
    ''' text and link text. It matches the single-item shape of eISSWService_RetornoProcessaRPSItem
    ''' but does not inherit from it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RetornoEmiteNFe
        
        Private hashCodeField As String
        
        Private mensagemField As String
        
        Private numNotaField As Integer
        
        Private numNotaFieldSpecified As Boolean
        
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        Private urlNotaField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property hashCode() As String
            Get
                Return Me.hashCodeField
            End Get
            Set
                Me.hashCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        Public Property numNota() As Integer
            Get
                Return Me.numNotaField
            End Get
            Set
                Me.numNotaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property numNotaSpecified() As Boolean
            Get
                Return Me.numNotaFieldSpecified
            End Get
            Set
                Me.numNotaFieldSpecified = value
            End Set
        End Property
        
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nillable like the other strings, so a reply without a link can carry xsi:nil and leave
        ''' this as Nothing. Callers should test for Nothing before using the value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property urlNota() As String
            Get
                Return Me.urlNotaField
            End Get
            Set
                Me.urlNotaField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RetornoProcessaRPSSerie
        
        Private mensagemField As String
        
        Private primeiraNotaField As Integer
        
        Private primeiraNotaFieldSpecified As Boolean
        
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        ''' <summary>
        ''' Typed as the series item array, so every entry read into this reply is an
        ''' eISSWService_RetornoProcessaRPSSerieItem and exposes serieRPS without a cast.
        ''' </summary>
        Private rpsItemField() As eISSWService_RetornoProcessaRPSSerieItem
        
        Private totalNotasField As Integer
        
        Private totalNotasFieldSpecified As Boolean
        
        Private ultimaNotaField As Integer
        
        Private ultimaNotaFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        Public Property primeiraNota() As Integer
            Get
                Return Me.primeiraNotaField
            End Get
            Set
                Me.primeiraNotaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property primeiraNotaSpecified() As Boolean
            Get
                Return Me.primeiraNotaFieldSpecified
            End Get
            Set
                Me.primeiraNotaFieldSpecified = value
            End Set
        End Property
        
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Naming the array element makes the serializer read and write the items as repeated
        ''' rpsItem siblings directly under the reply element, with no wrapping container. When no
        ''' rpsItem elements arrive, the array stays Nothing rather than empty, so check for Nothing
        ''' before looping. A nil rpsItem becomes a Nothing entry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("rpsItem", IsNullable:=true)>  _
        Public Property rpsItem() As eISSWService_RetornoProcessaRPSSerieItem()
            Get
                Return Me.rpsItemField
            End Get
            Set
                Me.rpsItemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The class does not check totalNotas against the number of rpsItem entries, or against
        ''' primeiraNota and ultimaNota. They arrive as separate elements and are stored exactly as
        ''' received.
        ''' </summary>
        Public Property totalNotas() As Integer
            Get
                Return Me.totalNotasField
            End Get
            Set
                Me.totalNotasField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property totalNotasSpecified() As Boolean
            Get
                Return Me.totalNotasFieldSpecified
            End Get
            Set
                Me.totalNotasFieldSpecified = value
            End Set
        End Property
        
        Public Property ultimaNota() As Integer
            Get
                Return Me.ultimaNotaField
            End Get
            Set
                Me.ultimaNotaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ultimaNotaSpecified() As Boolean
            Get
                Return Me.ultimaNotaFieldSpecified
            End Get
            Set
                Me.ultimaNotaFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds serieRPS to the base item. Because the base class names this type in XmlInclude, an
    ''' item element whose xsi:type refers to it is created as this subclass.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RetornoProcessaRPSSerieItem
        Inherits eISSWService_RetornoProcessaRPSItem
        
        Private serieRPSField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property serieRPS() As String
            Get
                Return Me.serieRPSField
            End Get
            Set
                Me.serieRPSField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' XmlInclude registers eISSWService_RetornoProcessaRPSSerieItem with the serializer. An array
    ''' typed as this base, as in eISSWService_RetornoProcessaRPS.rpsItem, can then hold and write
    ''' series items, which carry an xsi:type attribute. Without it, serializing such an item throws
    ''' InvalidOperationException for an unexpected type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(eISSWService_RetornoProcessaRPSSerieItem))>  _
    Public Class eISSWService_RetornoProcessaRPSItem
        
        Private hashCodeField As String
        
        Private numNotaField As Integer
        
        Private numNotaFieldSpecified As Boolean
        
        Private numRPSField As Integer
        
        Private numRPSFieldSpecified As Boolean
        
        Private urlNotaField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property hashCode() As String
            Get
                Return Me.hashCodeField
            End Get
            Set
                Me.hashCodeField = value
            End Set
        End Property
        
        Public Property numNota() As Integer
            Get
                Return Me.numNotaField
            End Get
            Set
                Me.numNotaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property numNotaSpecified() As Boolean
            Get
                Return Me.numNotaFieldSpecified
            End Get
            Set
                Me.numNotaFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Both numRPS and numNota follow the flag pattern, so an item can report one number while
        ''' the other is absent; each flag has to be checked on its own.
        ''' </summary>
        Public Property numRPS() As Integer
            Get
                Return Me.numRPSField
            End Get
            Set
                Me.numRPSField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property numRPSSpecified() As Boolean
            Get
                Return Me.numRPSFieldSpecified
            End Get
            Set
                Me.numRPSFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property urlNota() As String
            Get
                Return Me.urlNotaField
            End Get
            Set
                Me.urlNotaField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RetornoConsultaNFeCancelada
        
        ''' <summary>
        ''' Like dataEmissao, this is a bare Integer with no date handling by the serializer. The
        ''' value is passed through exactly as the service sends it.
        ''' </summary>
        Private dataCancelamentoField As Integer
        
        Private dataCancelamentoFieldSpecified As Boolean
        
        Private mensagemField As String
        
        ''' <summary>
        ''' A nillable String, so a cancelled note reported without this text leaves motivo as
        ''' Nothing.
        ''' </summary>
        Private motivoField As String
        
        Private numNotaField As Integer
        
        Private numNotaFieldSpecified As Boolean
        
        Public Property dataCancelamento() As Integer
            Get
                Return Me.dataCancelamentoField
            End Get
            Set
                Me.dataCancelamentoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dataCancelamentoSpecified() As Boolean
            Get
                Return Me.dataCancelamentoFieldSpecified
            End Get
            Set
                Me.dataCancelamentoFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property motivo() As String
            Get
                Return Me.motivoField
            End Get
            Set
                Me.motivoField = value
            End Set
        End Property
        
        Public Property numNota() As Integer
            Get
                Return Me.numNotaField
            End Get
            Set
                Me.numNotaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property numNotaSpecified() As Boolean
            Get
                Return Me.numNotaFieldSpecified
            End Get
            Set
                Me.numNotaFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Through XmlInclude, a reply element carrying the xsi:type of
    ''' eISSWService_RetornoValidaRPSSerie is created as that subclass. Code that receives this base
    ''' type may therefore get the subclass and find serieRPS filled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(eISSWService_RetornoValidaRPSSerie))>  _
    Public Class eISSWService_RetornoValidaRPS
        
        Private mensagemField As String
        
        ''' <summary>
        ''' Single-value members use an XxxSpecified flag, but this array holds Nullable entries
        ''' instead. Each repeated numRPS element can therefore be empty on its own: a nil element
        ''' becomes an entry with HasValue False and keeps its position in the array.
        ''' </summary>
        Private numRPSField() As System.Nullable(Of Integer)
        
        Private ocorrenciaField() As String
        
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        ''' <summary>
        ''' numRPS, ocorrencia and tipoOcorrencia are three independent arrays. The class does not
        ''' keep them the same length, so pairing entries by index relies on the reply listing them
        ''' in step.
        ''' </summary>
        Private tipoOcorrenciaField() As System.Nullable(Of Integer)
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each array entry maps to its own numRPS element, written in array order. A Nothing array
        ''' writes no numRPS elements at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("numRPS", IsNullable:=true)>  _
        Public Property numRPS() As System.Nullable(Of Integer)()
            Get
                Return Me.numRPSField
            End Get
            Set
                Me.numRPSField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("ocorrencia", IsNullable:=true)>  _
        Public Property ocorrencia() As String()
            Get
                Return Me.ocorrenciaField
            End Get
            Set
                Me.ocorrenciaField = value
            End Set
        End Property
        
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("tipoOcorrencia", IsNullable:=true)>  _
        Public Property tipoOcorrencia() As System.Nullable(Of Integer)()
            Get
                Return Me.tipoOcorrenciaField
            End Get
            Set
                Me.tipoOcorrenciaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Inherits every validation member and adds a serieRPS array. It round-trips as its own type
    ''' only because the base class lists it in XmlInclude.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RetornoValidaRPSSerie
        Inherits eISSWService_RetornoValidaRPS
        
        ''' <summary>
        ''' Another independent array. Nothing ties its length to the inherited numRPS, ocorrencia
        ''' or tipoOcorrencia arrays.
        ''' </summary>
        Private serieRPSField() As String
        
        <System.Xml.Serialization.XmlElementAttribute("serieRPS", IsNullable:=true)>  _
        Public Property serieRPS() As String()
            Get
                Return Me.serieRPSField
            End Get
            Set
                Me.serieRPSField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The same shape as eISSWService_RetornoValidaRPS without numRPS. It does not inherit from
    ''' that class, so code handling both cannot treat one as the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RetornoValidaNFe
        
        Private mensagemField As String
        
        Private ocorrenciaField() As String
        
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        ''' <summary>
        ''' As in the RPS validation reply, each tipoOcorrencia entry is a Nullable(Of Integer), so
        ''' a nil element gives an entry with HasValue False.
        ''' </summary>
        Private tipoOcorrenciaField() As System.Nullable(Of Integer)
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("ocorrencia", IsNullable:=true)>  _
        Public Property ocorrencia() As String()
            Get
                Return Me.ocorrenciaField
            End Get
            Set
                Me.ocorrenciaField = value
            End Set
        End Property
        
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("tipoOcorrencia", IsNullable:=true)>  _
        Public Property tipoOcorrencia() As System.Nullable(Of Integer)()
            Get
                Return Me.tipoOcorrenciaField
            End Get
            Set
                Me.tipoOcorrenciaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Every numeric member here is paired with a Specified flag. An instance filled in code
    ''' therefore sends only the numbers whose flags were set to True, while strings left as Nothing
    ''' are sent as nil elements rather than omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_NFeInfo
        
        ''' <summary>
        ''' Double holds rates and amounts in binary floating point, so decimal fractions are not
        ''' exact. The serializer writes the stored value in invariant round-trip form: 0.1 + 0.2 is
        ''' sent as 0.30000000000000004, not 0.3. Round before assigning.
        ''' </summary>
        Private aliqField As Double
        
        Private aliqFieldSpecified As Boolean
        
        Private bairroField As String
        
        ''' <summary>
        ''' Text here, unlike the Integer cep of the company reply, so leading zeros and any
        ''' formatting the caller puts in are kept exactly.
        ''' </summary>
        Private cepField As String
        
        Private cidadeField As String
        
        Private codAtivField As Integer
        
        Private codAtivFieldSpecified As Boolean
        
        Private competenciaField As Integer
        
        Private competenciaFieldSpecified As Boolean
        
        Private convenioField As Integer
        
        Private convenioFieldSpecified As Boolean
        
        ''' <summary>
        ''' Each entry becomes its own descServicos element. Order is preserved on both write and
        ''' read.
        ''' </summary>
        Private descServicosField() As String
        
        Private emailField As String
        
        Private enderecoField As String
        
        ''' <summary>
        ''' A Double represents whole numbers exactly only up to 2^53 (9,007,199,254,740,992), so
        ''' values of up to 15 digits survive unchanged. Leading zeros are dropped, as with any
        ''' numeric member.
        ''' </summary>
        Private identTomadorField As Double
        
        Private identTomadorFieldSpecified As Boolean
        
        Private localField As String
        
        Private municipioServField As String
        
        Private rzSocialField As String
        
        Private simplesField As String
        
        Private tipoIdentField As Integer
        
        Private tipoIdentFieldSpecified As Boolean
        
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
        
        ''' <summary>
        ''' The class neither computes nor checks vlImposto from vlServicos and aliq. Whatever the
        ''' caller assigns is sent as is.
        ''' </summary>
        Private vlImpostoField As Double
        
        Private vlImpostoFieldSpecified As Boolean
        
        Private vlPISField As Double
        
        Private vlPISFieldSpecified As Boolean
        
        Private vlServicosField As Double
        
        Private vlServicosFieldSpecified As Boolean
        
        ''' <summary>
        ''' Setting aliq does not turn on aliqSpecified. For example, aliq = 5 with aliqSpecified
        ''' left False sends no aliq element at all.
        ''' </summary>
        Public Property aliq() As Double
            Get
                Return Me.aliqField
            End Get
            Set
                Me.aliqField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property aliqSpecified() As Boolean
            Get
                Return Me.aliqFieldSpecified
            End Get
            Set
                Me.aliqFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property bairro() As String
            Get
                Return Me.bairroField
            End Get
            Set
                Me.bairroField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cep() As String
            Get
                Return Me.cepField
            End Get
            Set
                Me.cepField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cidade() As String
            Get
                Return Me.cidadeField
            End Get
            Set
                Me.cidadeField = value
            End Set
        End Property
        
        Public Property codAtiv() As Integer
            Get
                Return Me.codAtivField
            End Get
            Set
                Me.codAtivField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property codAtivSpecified() As Boolean
            Get
                Return Me.codAtivFieldSpecified
            End Get
            Set
                Me.codAtivFieldSpecified = value
            End Set
        End Property
        
        Public Property competencia() As Integer
            Get
                Return Me.competenciaField
            End Get
            Set
                Me.competenciaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property competenciaSpecified() As Boolean
            Get
                Return Me.competenciaFieldSpecified
            End Get
            Set
                Me.competenciaFieldSpecified = value
            End Set
        End Property
        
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
        ''' A Nothing entry in the array is written as a nil descServicos element. A Nothing array
        ''' writes none.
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
        
        Public Property identTomador() As Double
            Get
                Return Me.identTomadorField
            End Get
            Set
                Me.identTomadorField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property identTomadorSpecified() As Boolean
            Get
                Return Me.identTomadorFieldSpecified
            End Get
            Set
                Me.identTomadorFieldSpecified = value
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property rzSocial() As String
            Get
                Return Me.rzSocialField
            End Get
            Set
                Me.rzSocialField = value
            End Set
        End Property
        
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
        ''' tipoIdent and identTomador are separate members with separate flags. Setting one does
        ''' not set the other or its flag.
        ''' </summary>
        Public Property tipoIdent() As Integer
            Get
                Return Me.tipoIdentField
            End Get
            Set
                Me.tipoIdentField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tipoIdentSpecified() As Boolean
            Get
                Return Me.tipoIdentFieldSpecified
            End Get
            Set
                Me.tipoIdentFieldSpecified = value
            End Set
        End Property
        
        Public Property tipoRecol() As Integer
            Get
                Return Me.tipoRecolField
            End Get
            Set
                Me.tipoRecolField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property tipoRecolSpecified() As Boolean
            Get
                Return Me.tipoRecolFieldSpecified
            End Get
            Set
                Me.tipoRecolFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uf() As String
            Get
                Return Me.ufField
            End Get
            Set
                Me.ufField = value
            End Set
        End Property
        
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
        ''' The vl* members share one pattern: a Double value plus a flag. Sending vlServicos =
        ''' 150.5 needs vlServicosSpecified = True, and the element text is then 150.5 with a
        ''' period, whatever the machine's culture.
        ''' </summary>
        Public Property vlCOFINS() As Double
            Get
                Return Me.vlCOFINSField
            End Get
            Set
                Me.vlCOFINSField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlCOFINSSpecified() As Boolean
            Get
                Return Me.vlCOFINSFieldSpecified
            End Get
            Set
                Me.vlCOFINSFieldSpecified = value
            End Set
        End Property
        
        Public Property vlCSLL() As Double
            Get
                Return Me.vlCSLLField
            End Get
            Set
                Me.vlCSLLField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlCSLLSpecified() As Boolean
            Get
                Return Me.vlCSLLFieldSpecified
            End Get
            Set
                Me.vlCSLLFieldSpecified = value
            End Set
        End Property
        
        Public Property vlDeducoes() As Double
            Get
                Return Me.vlDeducoesField
            End Get
            Set
                Me.vlDeducoesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlDeducoesSpecified() As Boolean
            Get
                Return Me.vlDeducoesFieldSpecified
            End Get
            Set
                Me.vlDeducoesFieldSpecified = value
            End Set
        End Property
        
        Public Property vlINSS() As Double
            Get
                Return Me.vlINSSField
            End Get
            Set
                Me.vlINSSField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlINSSSpecified() As Boolean
            Get
                Return Me.vlINSSFieldSpecified
            End Get
            Set
                Me.vlINSSFieldSpecified = value
            End Set
        End Property
        
        Public Property vlIR() As Double
            Get
                Return Me.vlIRField
            End Get
            Set
                Me.vlIRField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlIRSpecified() As Boolean
            Get
                Return Me.vlIRFieldSpecified
            End Get
            Set
                Me.vlIRFieldSpecified = value
            End Set
        End Property
        
        Public Property vlImposto() As Double
            Get
                Return Me.vlImpostoField
            End Get
            Set
                Me.vlImpostoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlImpostoSpecified() As Boolean
            Get
                Return Me.vlImpostoFieldSpecified
            End Get
            Set
                Me.vlImpostoFieldSpecified = value
            End Set
        End Property
        
        Public Property vlPIS() As Double
            Get
                Return Me.vlPISField
            End Get
            Set
                Me.vlPISField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vlPISSpecified() As Boolean
            Get
                Return Me.vlPISFieldSpecified
            End Get
            Set
                Me.vlPISFieldSpecified = value
            End Set
        End Property
        
        Public Property vlServicos() As Double
            Get
                Return Me.vlServicosField
            End Get
            Set
                Me.vlServicosField = value
            End Set
        End Property
        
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
    ''' Matches eISSWService_RetornoProcessaRPSSerie member for member but types rpsItem as the base
    ''' item. Thanks to the base class's XmlInclude, entries may come back as either item class, so
    ''' check the runtime type before reading serieRPS.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://eISS/xsd")>  _
    Public Class eISSWService_RetornoProcessaRPS
        
        Private mensagemField As String
        
        Private primeiraNotaField As Integer
        
        Private primeiraNotaFieldSpecified As Boolean
        
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        ''' <summary>
        ''' Entries can be eISSWService_RetornoProcessaRPSItem or
        ''' eISSWService_RetornoProcessaRPSSerieItem. The serializer picks the class per element
        ''' from its xsi:type, falling back to the base when none is given.
        ''' </summary>
        Private rpsItemField() As eISSWService_RetornoProcessaRPSItem
        
        Private totalNotasField As Integer
        
        Private totalNotasFieldSpecified As Boolean
        
        Private ultimaNotaField As Integer
        
        Private ultimaNotaFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        Public Property primeiraNota() As Integer
            Get
                Return Me.primeiraNotaField
            End Get
            Set
                Me.primeiraNotaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property primeiraNotaSpecified() As Boolean
            Get
                Return Me.primeiraNotaFieldSpecified
            End Get
            Set
                Me.primeiraNotaFieldSpecified = value
            End Set
        End Property
        
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read and written as repeated rpsItem siblings with no wrapper. As in the series reply,
        ''' an absent list leaves this as Nothing, not an empty array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("rpsItem", IsNullable:=true)>  _
        Public Property rpsItem() As eISSWService_RetornoProcessaRPSItem()
            Get
                Return Me.rpsItemField
            End Get
            Set
                Me.rpsItemField = value
            End Set
        End Property
        
        Public Property totalNotas() As Integer
            Get
                Return Me.totalNotasField
            End Get
            Set
                Me.totalNotasField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property totalNotasSpecified() As Boolean
            Get
                Return Me.totalNotasFieldSpecified
            End Get
            Set
                Me.totalNotasFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read as delivered, with no check that ultimaNota is at least primeiraNota or that the
        ''' span matches totalNotas.
        ''' </summary>
        Public Property ultimaNota() As Integer
            Get
                Return Me.ultimaNotaField
            End Get
            Set
                Me.ultimaNotaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ultimaNotaSpecified() As Boolean
            Get
                Return Me.ultimaNotaFieldSpecified
            End Get
            Set
                Me.ultimaNotaFieldSpecified = value
            End Set
        End Property
    End Class
    
End Namespace
