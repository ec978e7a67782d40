' Defines the classes that XmlSerializer maps to and from the web service's reply and invoice XML,
' each bound to the service's schema namespace by its XmlType attribute. Each class is only
' private fields behind plain get/set properties, with no validation or logic. Each numeric
' element has an XmlIgnore'd Specified flag. The serializer reads that flag to decide whether to
' write the element and sets it when it finds the element, so an absent value and a real zero stay
' distinct. Two base types name their subclasses with XmlInclude, so items carrying xsi:type are
' read polymorphically. Option Strict Off lets this file use implicit narrowing and late binding.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebReferencePatosDeMinasHomologacao
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class eISSWService_RetornoConsultaEmpresa
        
        ''' <summary>
        ''' XmlSerializer works through the public properties below, not these private fields, so
        ''' renaming a field leaves the XML unchanged while renaming a property changes the element
        ''' name it reads and writes.
        ''' </summary>
        Private bairroField As String
        
        ''' <summary>
        ''' cep is an Integer here, so the element text is parsed as a number and any leading zero
        ''' is dropped; for example 01234000 reads back as 1234000. The invoice class keeps its cep
        ''' as a String instead.
        ''' </summary>
        Private cepField As Integer
        
        ''' <summary>
        ''' Pairs with cep. The serializer writes the cep element only while this flag is True and
        ''' sets it True whenever it reads cep, so cep = 0 with the flag False means the element was
        ''' absent, not that it held zero.
        ''' </summary>
        Private cepFieldSpecified As Boolean
        
        ''' <summary>
        ''' cidade, like each string marked IsNullable here, is written as an element carrying
        ''' xsi:nil="true" when it is Nothing instead of being left out, and such an element reads
        ''' back as Nothing.
        ''' </summary>
        Private cidadeField As String
        
        ''' <summary>
        ''' cnpjcpf is held as a Long, so leading zeros in the element text are not kept, and digits
        ''' beyond the Long range make deserialization throw instead of truncating.
        ''' </summary>
        Private cnpjcpfField As Long
        
        ''' <summary>
        ''' When an instance is built for writing, leaving this False omits cnpjcpf from the output
        ''' even if a value was assigned to it.
        ''' </summary>
        Private cnpjcpfFieldSpecified As Boolean
        
        ''' <summary>
        ''' No format check runs on email or any other text member; the serializer copies the
        ''' element text exactly as received.
        ''' </summary>
        Private emailField As String
        
        Private enderecoField As String
        
        ''' <summary>
        ''' insMunicipal is a 32-bit Integer, so element text above 2147483647 cannot be parsed into
        ''' it and the whole Deserialize call fails.
        ''' </summary>
        Private insMunicipalField As Integer
        
        Private insMunicipalFieldSpecified As Boolean
        
        ''' <summary>
        ''' mensagem has no presence flag. An absent element and one with xsi:nil both leave it
        ''' Nothing, and only a present empty element gives an empty string.
        ''' </summary>
        Private mensagemField As String
        
        Private razaoField As String
        
        Private ufField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property bairro() As String
            Get
                Return Me.bairroField
            End Get
            Set
                Me.bairroField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cep() As Integer
            Get
                ' Assigning cep through this setter does not touch cepSpecified. Code filling the
                ' object for output must set both, or the value is silently left out.
                Return Me.cepField
            End Get
            Set
                Me.cepField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cepSpecified() As Boolean
            Get
                ' The flag property is XmlIgnore'd, so it never appears as an element itself. The
                ' serializer still finds it by the naming pattern of member name plus Specified.
                Return Me.cepFieldSpecified
            End Get
            Set
                Me.cepFieldSpecified = value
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
        Public Property cnpjcpf() As Long
            Get
                Return Me.cnpjcpfField
            End Get
            Set
                ' Same rule as cep: writing cnpjcpf does not mark it present.
                Me.cnpjcpfField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cnpjcpfSpecified() As Boolean
            Get
                Return Me.cnpjcpfFieldSpecified
            End Get
            Set
                Me.cnpjcpfFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property email() As String
            Get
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
        Public Property insMunicipal() As Integer
            Get
                Return Me.insMunicipalField
            End Get
            Set
                ' Setting insMunicipal alone is not enough for it to be written;
                ' insMunicipalSpecified must also be True.
                Me.insMunicipalField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property insMunicipalSpecified() As Boolean
            Get
                Return Me.insMunicipalFieldSpecified
            End Get
            Set
                Me.insMunicipalFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property razao() As String
            Get
                Return Me.razaoField
            End Get
            Set
                Me.razaoField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class eISSWService_RetornoCancelaNFe
        
        ''' <summary>
        ''' eISSWService_RetornoCancelaNFe carries just the mensagem text and the retorno integer,
        ''' with retorno guarded by its own presence flag.
        ''' </summary>
        Private mensagemField As String
        
        ''' <summary>
        ''' No retorno value is interpreted anywhere in this file. Because a missing element and a
        ''' sent 0 both leave retorno at 0, only retornoSpecified tells them apart.
        ''' </summary>
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                ' Read this before trusting retorno: after deserializing a reply with no retorno
                ' element, this returns False while retorno still reads 0.
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class eISSWService_RetornoConsultaNFe
        
        ''' <summary>
        ''' dataEmissao is a plain Integer rather than a date type, so the serializer does no date
        ''' parsing or formatting and the element's digits arrive as a number with their layout left
        ''' to the caller.
        ''' </summary>
        Private dataEmissaoField As Integer
        
        ''' <summary>
        ''' This is the only way to tell whether the reply included dataEmissao, since 0 is also its
        ''' default.
        ''' </summary>
        Private dataEmissaoFieldSpecified As Boolean
        
        ''' <summary>
        ''' hashCode is an ordinary serialized string property; it is unrelated to the inherited
        ''' GetHashCode function and does not affect hashing of the object.
        ''' </summary>
        Private hashCodeField As String
        
        Private mensagemField As String
        
        ''' <summary>
        ''' numNota and numRPS each have their own flag, so a reply may carry one number without the
        ''' other; check each flag separately before using the value.
        ''' </summary>
        Private numNotaField As Integer
        
        Private numNotaFieldSpecified As Boolean
        
        Private numRPSField As Integer
        
        Private numRPSFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property dataEmissao() As Integer
            Get
                Return Me.dataEmissaoField
            End Get
            Set
                Me.dataEmissaoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dataEmissaoSpecified() As Boolean
            Get
                Return Me.dataEmissaoFieldSpecified
            End Get
            Set
                Me.dataEmissaoFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property hashCode() As String
            Get
                ' Nothing here checks the hashCode text; it is whatever string the element
                ' carried, or Nothing if the element was absent or nil.
                Return Me.hashCodeField
            End Get
            Set
                Me.hashCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property numNota() As Integer
            Get
                Return Me.numNotaField
            End Get
            Set
                Me.numNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property numNotaSpecified() As Boolean
            Get
                Return Me.numNotaFieldSpecified
            End Get
            Set
                Me.numNotaFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property numRPS() As Integer
            Get
                Return Me.numRPSField
            End Get
            Set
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
                Me.numRPSFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class eISSWService_RetornoEmiteNFe
        
        ''' <summary>
        ''' eISSWService_RetornoEmiteNFe shares member names with
        ''' eISSWService_RetornoProcessaRPSItem but does not inherit from it, so code handling both
        ''' must treat them as separate types.
        ''' </summary>
        Private hashCodeField As String
        
        Private mensagemField As String
        
        Private numNotaField As Integer
        
        Private numNotaFieldSpecified As Boolean
        
        ''' <summary>
        ''' retorno and numNota have separate flags. A reply carrying a retorno code but no numNota
        ''' reads numNota 0 with numNotaSpecified False.
        ''' </summary>
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        ''' <summary>
        ''' urlNota is stored as raw text with no URI parsing, so a malformed value deserializes
        ''' without error and fails only where a caller tries to use it as an address.
        ''' </summary>
        Private urlNotaField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property hashCode() As String
            Get
                Return Me.hashCodeField
            End Get
            Set
                Me.hashCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property numNota() As Integer
            Get
                Return Me.numNotaField
            End Get
            Set
                Me.numNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property numNotaSpecified() As Boolean
            Get
                Return Me.numNotaFieldSpecified
            End Get
            Set
                Me.numNotaFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class eISSWService_RetornoProcessaRPSSerie
        
        ''' <summary>
        ''' Batch reply whose items are typed directly as eISSWService_RetornoProcessaRPSSerieItem,
        ''' so each entry carries the inherited item members plus serieRPS without any type test.
        ''' </summary>
        Private mensagemField As String
        
        ''' <summary>
        ''' primeiraNota, ultimaNota and totalNotas are independent fields; nothing here checks that
        ''' they agree with each other or with the number of rpsItem entries.
        ''' </summary>
        Private primeiraNotaField As Integer
        
        Private primeiraNotaFieldSpecified As Boolean
        
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        ''' <summary>
        ''' rpsItem is a flattened array. XmlElement("rpsItem") makes each entry a repeated rpsItem
        ''' sibling with no wrapping element, so three rpsItem elements in the reply read into a
        ''' three-element array.
        ''' </summary>
        Private rpsItemField() As eISSWService_RetornoProcessaRPSSerieItem
        
        Private totalNotasField As Integer
        
        Private totalNotasFieldSpecified As Boolean
        
        Private ultimaNotaField As Integer
        
        Private ultimaNotaFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property primeiraNota() As Integer
            Get
                Return Me.primeiraNotaField
            End Get
            Set
                Me.primeiraNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property primeiraNotaSpecified() As Boolean
            Get
                Return Me.primeiraNotaFieldSpecified
            End Get
            Set
                Me.primeiraNotaFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("rpsItem", IsNullable:=true)>  _
        Public Property rpsItem() As eISSWService_RetornoProcessaRPSSerieItem()
            Get
                ' The getter returns the stored array itself, so changes a caller makes to its
                ' entries are seen through this object as well.
                Return Me.rpsItemField
            End Get
            Set
                ' With IsNullable on the element, a Nothing entry in the array is written as an
                ' rpsItem element with xsi:nil="true" rather than skipped, which keeps the
                ' positions of the other entries.
                Me.rpsItemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property totalNotas() As Integer
            Get
                Return Me.totalNotasField
            End Get
            Set
                Me.totalNotasField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property totalNotasSpecified() As Boolean
            Get
                Return Me.totalNotasFieldSpecified
            End Get
            Set
                Me.totalNotasFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ultimaNota() As Integer
            Get
                Return Me.ultimaNotaField
            End Get
            Set
                Me.ultimaNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ultimaNotaSpecified() As Boolean
            Get
                ' Same presence rule as the other counters: ultimaNota reads 0 with this False
                ' when the reply left it out.
                Return Me.ultimaNotaFieldSpecified
            End Get
            Set
                Me.ultimaNotaFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class eISSWService_RetornoProcessaRPSSerieItem
        Inherits eISSWService_RetornoProcessaRPSItem
        
        ''' <summary>
        ''' Adds one nullable string, serieRPS, to the inherited item members. Because the base
        ''' class names this type in XmlInclude, an rpsItem element whose xsi:type names this type
        ''' is read as this class even inside a base-typed array.
        ''' </summary>
        Private serieRPSField As String
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(eISSWService_RetornoProcessaRPSSerieItem))>  _
    Partial Public Class eISSWService_RetornoProcessaRPSItem
        
        ''' <summary>
        ''' Per-item result used by both batch reply classes. XmlInclude on this type lets a
        ''' serializer built for it also read and write eISSWService_RetornoProcessaRPSSerieItem,
        ''' writing xsi:type for the subclass.
        ''' </summary>
        Private hashCodeField As String
        
        ''' <summary>
        ''' An item whose numNota element is absent keeps numNota at 0 and numNotaSpecified False,
        ''' so test the flag before treating 0 as a real number.
        ''' </summary>
        Private numNotaField As Integer
        
        Private numNotaFieldSpecified As Boolean
        
        Private numRPSField As Integer
        
        Private numRPSFieldSpecified As Boolean
        
        ''' <summary>
        ''' urlNota gets the same raw-text handling as in eISSWService_RetornoEmiteNFe, and it is
        ''' also nullable, so it may be Nothing.
        ''' </summary>
        Private urlNotaField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property hashCode() As String
            Get
                Return Me.hashCodeField
            End Get
            Set
                Me.hashCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property numNota() As Integer
            Get
                Return Me.numNotaField
            End Get
            Set
                Me.numNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property numNotaSpecified() As Boolean
            Get
                Return Me.numNotaFieldSpecified
            End Get
            Set
                Me.numNotaFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property numRPS() As Integer
            Get
                Return Me.numRPSField
            End Get
            Set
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
                Me.numRPSFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class eISSWService_RetornoConsultaNFeCancelada
        
        ''' <summary>
        ''' dataCancelamento is an Integer like dataEmissao, with no date conversion; its flag below
        ''' is the only sign that the reply included it.
        ''' </summary>
        Private dataCancelamentoField As Integer
        
        Private dataCancelamentoFieldSpecified As Boolean
        
        Private mensagemField As String
        
        ''' <summary>
        ''' motivo is a nullable string with no presence flag, so Nothing covers both an absent
        ''' element and xsi:nil.
        ''' </summary>
        Private motivoField As String
        
        ''' <summary>
        ''' numNota here follows the same flag rule as in the other replies; a cancellation reply
        ''' without it reads 0 with numNotaSpecified False.
        ''' </summary>
        Private numNotaField As Integer
        
        Private numNotaFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property dataCancelamento() As Integer
            Get
                Return Me.dataCancelamentoField
            End Get
            Set
                Me.dataCancelamentoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dataCancelamentoSpecified() As Boolean
            Get
                Return Me.dataCancelamentoFieldSpecified
            End Get
            Set
                Me.dataCancelamentoFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property motivo() As String
            Get
                Return Me.motivoField
            End Get
            Set
                Me.motivoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property numNota() As Integer
            Get
                Return Me.numNotaField
            End Get
            Set
                Me.numNotaField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(eISSWService_RetornoValidaRPSSerie))>  _
    Partial Public Class eISSWService_RetornoValidaRPS
        
        ''' <summary>
        ''' Base validation reply. XmlInclude lets a serializer for this type also handle
        ''' eISSWService_RetornoValidaRPSSerie objects, which add a serieRPS string array.
        ''' </summary>
        Private mensagemField As String
        
        ''' <summary>
        ''' numRPS is an array of Nullable(Of Integer) with IsNullable. Each numRPS element with
        ''' xsi:nil becomes a Nothing entry instead of failing, and a number fills a value entry;
        ''' for example, an element holding 5 followed by a nil one gives {5, Nothing}.
        ''' </summary>
        Private numRPSField() As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' ocorrencia, numRPS and tipoOcorrencia are filled independently, one entry per matching
        ''' element. Nothing in this class checks their lengths against each other, so any pairing
        ''' of them by index is up to the caller.
        ''' </summary>
        Private ocorrenciaField() As String
        
        ''' <summary>
        ''' retorno is a single scalar with a Specified flag, unlike the repeated members beside it.
        ''' </summary>
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        ''' <summary>
        ''' tipoOcorrencia uses the same one-entry-per-element, nil-to-Nothing mapping as numRPS.
        ''' Unlike the scalar numbers, these arrays need no Specified flag, because a missing
        ''' element simply adds no entry.
        ''' </summary>
        Private tipoOcorrenciaField() As System.Nullable(Of Integer)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("numRPS", IsNullable:=true)>  _
        Public Property numRPS() As System.Nullable(Of Integer)()
            Get
                Return Me.numRPSField
            End Get
            Set
                Me.numRPSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ocorrencia", IsNullable:=true)>  _
        Public Property ocorrencia() As String()
            Get
                ' The getter returns the live array, not a copy.
                Return Me.ocorrenciaField
            End Get
            Set
                Me.ocorrenciaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class eISSWService_RetornoValidaRPSSerie
        Inherits eISSWService_RetornoValidaRPS
        
        ''' <summary>
        ''' Adds serieRPS as another flattened string array. XmlSerializer writes base-class members
        ''' before derived ones, so its serieRPS elements come after all the inherited elements in
        ''' the XML.
        ''' </summary>
        Private serieRPSField() As String
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class eISSWService_RetornoValidaNFe
        
        ''' <summary>
        ''' Same shape as eISSWService_RetornoValidaRPS minus numRPS, but declared on its own rather
        ''' than derived from it, so it cannot be passed where that type is expected.
        ''' </summary>
        Private mensagemField As String
        
        ''' <summary>
        ''' Repeated ocorrencia elements become entries here in document order; a nil one becomes a
        ''' Nothing entry.
        ''' </summary>
        Private ocorrenciaField() As String
        
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nothing here ties tipoOcorrencia's length to ocorrencia's length.
        ''' </summary>
        Private tipoOcorrenciaField() As System.Nullable(Of Integer)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ocorrencia", IsNullable:=true)>  _
        Public Property ocorrencia() As String()
            Get
                Return Me.ocorrenciaField
            End Get
            Set
                Me.ocorrenciaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class eISSWService_NFeInfo
        
        ''' <summary>
        ''' Invoice data in one flat class. Amounts and the rate are Doubles, codes are Integers,
        ''' and text, including cep, is nullable strings. Each numeric member has a Specified flag
        ''' that must be True for it to be written.
        ''' </summary>
        Private aliqField As Double
        
        ''' <summary>
        ''' With aliq = 5 but aliqSpecified False, the serializer writes no aliq element at all. The
        ''' same rule applies to each vl* amount and code below.
        ''' </summary>
        Private aliqFieldSpecified As Boolean
        
        Private bairroField As String
        
        ''' <summary>
        ''' cep is a String in this class, unlike the Integer cep of the company reply, so its text
        ''' passes through with leading zeros and any punctuation unchanged.
        ''' </summary>
        Private cepField As String
        
        Private cidadeField As String
        
        ''' <summary>
        ''' codAtiv, tipoIdent, tipoRecol, convenio and competencia are bare Integers; no meaning is
        ''' attached to their values in this file.
        ''' </summary>
        Private codAtivField As Integer
        
        Private codAtivFieldSpecified As Boolean
        
        Private competenciaField As Integer
        
        Private competenciaFieldSpecified As Boolean
        
        Private convenioField As Integer
        
        Private convenioFieldSpecified As Boolean
        
        ''' <summary>
        ''' descServicos is a flattened string array, so each entry becomes its own descServicos
        ''' element; {"a", "b"} writes two sibling elements, and a Nothing array writes none.
        ''' </summary>
        Private descServicosField() As String
        
        Private emailField As String
        
        Private enderecoField As String
        
        ''' <summary>
        ''' identTomador is a Double, so leading zeros are lost. A Double also keeps only about 15
        ''' to 17 significant digits, so a longer digit string would not read back exactly.
        ''' </summary>
        Private identTomadorField As Double
        
        Private identTomadorFieldSpecified As Boolean
        
        Private localField As String
        
        ''' <summary>
        ''' local, municipioServ and ufServ are separate strings from cidade and uf; nothing here
        ''' copies or compares one set against the other.
        ''' </summary>
        Private municipioServField As String
        
        Private rzSocialField As String
        
        ''' <summary>
        ''' simples is text, not a Boolean, so whatever token the element carries arrives
        ''' unconverted.
        ''' </summary>
        Private simplesField As String
        
        Private tipoIdentField As Integer
        
        Private tipoIdentFieldSpecified As Boolean
        
        Private tipoRecolField As Integer
        
        Private tipoRecolFieldSpecified As Boolean
        
        ''' <summary>
        ''' uf is independent of ufServ; setting one never fills the other.
        ''' </summary>
        Private ufField As String
        
        Private ufServField As String
        
        ''' <summary>
        ''' vlCOFINS, vlCSLL, vlINSS, vlIR, vlPIS, vlDeducoes, vlImposto and vlServicos are separate
        ''' Doubles. Nothing here computes one from another, so any total or balance must be set by
        ''' the caller.
        ''' </summary>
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
        ''' vlImposto is not derived from aliq and vlServicos; whatever value was assigned is what
        ''' gets written.
        ''' </summary>
        Private vlImpostoField As Double
        
        Private vlImpostoFieldSpecified As Boolean
        
        Private vlPISField As Double
        
        Private vlPISFieldSpecified As Boolean
        
        ''' <summary>
        ''' Doubles are written with invariant formatting, so 1234.5 becomes "1234.5" whatever the
        ''' thread culture. Binary rounding also shows through: 0.1 + 0.2 is written as
        ''' 0.30000000000000004 unless the caller rounds it first.
        ''' </summary>
        Private vlServicosField As Double
        
        Private vlServicosFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property aliq() As Double
            Get
                Return Me.aliqField
            End Get
            Set
                ' Assigning aliq leaves aliqSpecified unchanged.
                Me.aliqField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property aliqSpecified() As Boolean
            Get
                Return Me.aliqFieldSpecified
            End Get
            Set
                Me.aliqFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property bairro() As String
            Get
                Return Me.bairroField
            End Get
            Set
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
                Me.codAtivFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property competencia() As Integer
            Get
                Return Me.competenciaField
            End Get
            Set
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
                Return Me.descServicosField
            End Get
            Set
                Me.descServicosField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property email() As String
            Get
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
                Return Me.identTomadorField
            End Get
            Set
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
        Public Property simples() As String
            Get
                Return Me.simplesField
            End Get
            Set
                Me.simplesField = value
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
        Public Property tipoRecol() As Integer
            Get
                Return Me.tipoRecolField
            End Get
            Set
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
                Return Me.vlServicosField
            End Get
            Set
                ' Like each amount setter here, this one does not mark vlServicos as present.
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
                Me.vlServicosFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://eISS/xsd"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class eISSWService_RetornoProcessaRPS
        
        ''' <summary>
        ''' Batch reply with the same scalar members as eISSWService_RetornoProcessaRPSSerie but
        ''' with items of the base item class; the two batch classes are not related by inheritance.
        ''' </summary>
        Private mensagemField As String
        
        ''' <summary>
        ''' primeiraNota and ultimaNota are independent values; nothing here checks that the first
        ''' is not greater than the last.
        ''' </summary>
        Private primeiraNotaField As Integer
        
        Private primeiraNotaFieldSpecified As Boolean
        
        Private retornoField As Integer
        
        Private retornoFieldSpecified As Boolean
        
        ''' <summary>
        ''' Because the element type is the base item class, an rpsItem carrying xsi:type for
        ''' eISSWService_RetornoProcessaRPSSerieItem is read as that subclass through the base's
        ''' XmlInclude; use TypeOf on an entry to reach its serieRPS.
        ''' </summary>
        Private rpsItemField() As eISSWService_RetornoProcessaRPSItem
        
        Private totalNotasField As Integer
        
        Private totalNotasFieldSpecified As Boolean
        
        Private ultimaNotaField As Integer
        
        Private ultimaNotaFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mensagem() As String
            Get
                Return Me.mensagemField
            End Get
            Set
                Me.mensagemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property primeiraNota() As Integer
            Get
                Return Me.primeiraNotaField
            End Get
            Set
                Me.primeiraNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property primeiraNotaSpecified() As Boolean
            Get
                Return Me.primeiraNotaFieldSpecified
            End Get
            Set
                Me.primeiraNotaFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property retorno() As Integer
            Get
                Return Me.retornoField
            End Get
            Set
                Me.retornoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property retornoSpecified() As Boolean
            Get
                Return Me.retornoFieldSpecified
            End Get
            Set
                Me.retornoFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("rpsItem", IsNullable:=true)>  _
        Public Property rpsItem() As eISSWService_RetornoProcessaRPSItem()
            Get
                ' The getter returns the stored array, so entries replaced by a caller change this
                ' reply object too.
                Return Me.rpsItemField
            End Get
            Set
                Me.rpsItemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property totalNotas() As Integer
            Get
                Return Me.totalNotasField
            End Get
            Set
                Me.totalNotasField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property totalNotasSpecified() As Boolean
            Get
                Return Me.totalNotasFieldSpecified
            End Get
            Set
                Me.totalNotasFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ultimaNota() As Integer
            Get
                Return Me.ultimaNotaField
            End Get
            Set
                Me.ultimaNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ultimaNotaSpecified() As Boolean
            Get
                ' Check this before trusting ultimaNota: when the element was absent, ultimaNota
                ' reads 0 and this returns False.
                Return Me.ultimaNotaFieldSpecified
            End Get
            Set
                Me.ultimaNotaFieldSpecified = value
            End Set
        End Property
    End Class
    
End Namespace
