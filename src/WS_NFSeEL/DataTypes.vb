Option Strict Off
Option Explicit On

Namespace WS_NFSeEL
    
    ''' <summary>
    ''' Data classes of the RpsServiceService operations. The service answers in the
    ''' http://des36.el.com.br:8080/el-issonline/ namespace with unqualified child elements, as
    ''' the operations of the proxy declare.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Partial Public Class nfseResposta
        
        ''' <summary>
        ''' With XmlElementAttribute on an array and no XmlArray wrapper, each message is its own
        ''' mensagens element directly under nfseResposta. Two such siblings give a two-item array.
        ''' When the answer has none, the array can stay Nothing, so test it before looping.
        ''' </summary>
        Private mensagensField() As String
        
        ''' <summary>
        ''' Filled the same way from repeated notasFiscais siblings, and each sibling is read as a
        ''' whole notaFiscal. The items keep the order in which the elements appear in the answer.
        ''' </summary>
        Private notasFiscaisField() As notaFiscal
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("mensagens", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property mensagens() As String()
            Get
                ' Returns the stored array itself, so changing an item through the result also
                ' changes what this object holds.
                Return Me.mensagensField
            End Get
            Set
                ' Keeps the given array reference and does not copy the items. Nothing is
                ' accepted, and then no mensagens element is written on serialization.
                Me.mensagensField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("notasFiscais", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property notasFiscais() As notaFiscal()
            Get
                ' Same reference behaviour as mensagens: callers see the deserialized invoices in
                ' place and can change them there.
                Return Me.notasFiscaisField
            End Get
            Set
                Me.notasFiscaisField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Partial Public Class nfseRpsResposta
        
        ''' <summary>
        ''' Same layout as in nfseResposta: zero or more mensagens siblings directly under the RPS
        ''' answer. They are kept as plain strings and are not parsed further.
        ''' </summary>
        Private mensagensField() As String
        
        ''' <summary>
        ''' A single invoice, not an array. The attribute gives no name, so the element name is the
        ''' property name, nfeRpsNotaFiscal. When the answer has no such element, the field stays
        ''' Nothing.
        ''' </summary>
        Private nfeRpsNotaFiscalField As notaFiscal
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("mensagens", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property mensagens() As String()
            Get
                ' Returns the live array or Nothing, never an empty copy made here.
                Return Me.mensagensField
            End Get
            Set
                Me.mensagensField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property nfeRpsNotaFiscal() As notaFiscal
            Get
                Return Me.nfeRpsNotaFiscalField
            End Get
            Set
                Me.nfeRpsNotaFiscalField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One invoice as the service reports it. Every member may be absent from the answer and is
    ''' then Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Partial Public Class notaFiscal
        
        ''' <summary>
        ''' IsNullable is true, so an idNota element marked xsi:nil reads as Nothing. On writing,
        ''' Nothing becomes an element marked nil instead of being left out. An absent element also
        ''' leaves Nothing, so callers cannot tell the two cases apart.
        ''' </summary>
        Private idNotaField As System.Nullable(Of Long)
        
        ''' <summary>
        ''' Held as Long, so non-digit text or a value beyond Long range makes deserialization of
        ''' the whole answer throw. It does not yield Nothing in that case.
        ''' </summary>
        Private numeroField As System.Nullable(Of Long)
        
        ''' <summary>
        ''' The same nil and range rules as numero apply here.
        ''' </summary>
        Private rpsNumeroField As System.Nullable(Of Long)
        
        ''' <summary>
        ''' HasValue is False when the answer gave no value, so read Value only after checking it;
        ''' otherwise an InvalidOperationException follows.
        ''' </summary>
        Private idNfseCanceladaField As System.Nullable(Of Long)
        
        ''' <summary>
        ''' Parsed as xs:dateTime text, with a year-first date, a T and then the time. Text in
        ''' another layout, such as a day-first form, makes the whole deserialization throw.
        ''' </summary>
        Private dataProcessamentoField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Not marked nullable. A missing situacao element leaves Nothing, while an empty element
        ''' gives an empty string, so checks on this value should cover both.
        ''' </summary>
        Private situacaoField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property idNota() As System.Nullable(Of Long)
            Get
                ' Returns the Nullable as stored; HasValue tells whether the answer carried a
                ' number.
                Return Me.idNotaField
            End Get
            Set
                Me.idNotaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property numero() As System.Nullable(Of Long)
            Get
                Return Me.numeroField
            End Get
            Set
                Me.numeroField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property rpsNumero() As System.Nullable(Of Long)
            Get
                Return Me.rpsNumeroField
            End Get
            Set
                Me.rpsNumeroField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property idNfseCancelada() As System.Nullable(Of Long)
            Get
                Return Me.idNfseCanceladaField
            End Get
            Set
                Me.idNfseCanceladaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property dataProcessamento() As System.Nullable(Of Date)
            Get
                ' Kept as the local Date value produced by the serializer, with no time-zone
                ' handling in this class.
                Return Me.dataProcessamentoField
            End Get
            Set
                Me.dataProcessamentoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property situacao() As String
            Get
                Return Me.situacaoField
            End Get
            Set
                Me.situacaoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Partial Public Class loteRpsResposta
        
        ''' <summary>
        ''' Kept as text, so a protocol with leading zeros such as 000123 is kept exactly as it
        ''' arrived. Any numeric use needs an explicit conversion by the caller.
        ''' </summary>
        Private numeroProtocoloField As String
        
        ''' <summary>
        ''' Also text, so comparing it with another lot number works only if both use the same
        ''' padding: 007 and 7 do not match here.
        ''' </summary>
        Private numeroLoteField As String
        
        ''' <summary>
        ''' Left unparsed, so whatever layout the service uses arrives as is. Converting it to a
        ''' date, and handling a failed conversion, is up to the caller.
        ''' </summary>
        Private dataRecebimentoField As String
        
        ''' <summary>
        ''' Repeated mensagens siblings, as in the other answers; the array may be Nothing when the
        ''' lot answer carries none.
        ''' </summary>
        Private mensagensField() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property numeroProtocolo() As String
            Get
                Return Me.numeroProtocoloField
            End Get
            Set
                Me.numeroProtocoloField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property numeroLote() As String
            Get
                Return Me.numeroLoteField
            End Get
            Set
                Me.numeroLoteField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property dataRecebimento() As String
            Get
                Return Me.dataRecebimentoField
            End Get
            Set
                Me.dataRecebimentoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("mensagens", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property mensagens() As String()
            Get
                ' Returns the stored array reference, which may be Nothing.
                Return Me.mensagensField
            End Get
            Set
                Me.mensagensField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The status element is named like the class, so its property is renamed situacaoLoteRps1
    ''' and keeps the element name through XmlElementAttribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Partial Public Class situacaoLoteRps
        
        ''' <summary>
        ''' The lot identifier as text, read from the numeroLote child element.
        ''' </summary>
        Private numeroLoteField As String
        
        ''' <summary>
        ''' Holds the text of the situacaoLoteRps child element. The 1 suffix exists only in code,
        ''' so renaming the property leaves the XML unchanged as long as the attribute keeps the
        ''' element name.
        ''' </summary>
        Private situacaoLoteRps1Field As String
        
        ''' <summary>
        ''' Repeated mensagens siblings; the array may be Nothing when the status answer has none.
        ''' </summary>
        Private mensagensField() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property numeroLote() As String
            Get
                Return Me.numeroLoteField
            End Get
            Set
                Me.numeroLoteField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("situacaoLoteRps", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property situacaoLoteRps1() As String
            Get
                Return Me.situacaoLoteRps1Field
            End Get
            Set
                Me.situacaoLoteRps1Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("mensagens", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property mensagens() As String()
            Get
                Return Me.mensagensField
            End Get
            Set
                Me.mensagensField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Returned by verificarEmpresa. No caller reads its content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Partial Public Class empresa
    End Class
    
    ''' <summary>
    ''' Returned by verificarContribuinte. No caller reads its content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Partial Public Class nfseContribuinte
    End Class
    
    ''' <summary>
    ''' Item of the ConsultarCnae answer. No caller reads its content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Partial Public Class cnae
    End Class
    
    ''' <summary>
    ''' Item of the ListarServicosMunicipais answers. No caller reads its content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Partial Public Class servicoMunic
    End Class
    
    ''' <summary>
    ''' Item of the ListarServicos116Municipal answer. No caller reads its content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://des36.el.com.br:8080/el-issonline/")>  _
    Partial Public Class servico116Municipal
    End Class
End Namespace
