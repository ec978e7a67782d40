' Defines two types that WCF serializes for a SOAP service. ExcecaoDetalhes is a data contract
' that carries seven optional strings describing an error. It raises PropertyChanged only when a
' setter receives a different string reference. IncluirOutrasInformacoesNaNfseRequest is a wrapped
' message contract whose four public string fields form the request body in a fixed order. No
' shown code links the two types, so each one is read and written on its own.
Namespace WsBA_Jacobina
    
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ExcecaoDetalhes", [Namespace]:="http://nfse.abrasf.org.br")>  _
    Public Class ExcecaoDetalhes
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds any XML elements received that match no member, so they can be written back out
        ''' unchanged. NonSerialized keeps it out of the SerializableAttribute formatter path.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a serialized payload that lacks this field still deserialize under
        ''' the SerializableAttribute formatter. The same applies to the other six string fields.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ComponenteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClasseField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MetodoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodigoErroField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescricaoErroField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MotivoErroField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MensagemField As String
        
        ''' <summary>
        ''' Listeners are notified by RaisePropertyChanged, which every data setter calls after
        ''' storing a new reference.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' DataContractSerializer fills this with unmatched elements during deserialization and
        ''' emits them again on serialization. No change event is raised here.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With EmitDefaultValue set to false, a Nothing value writes no element at all. Componente
        ''' has no Order, so it is written before the members numbered 1 to 6.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Componente() As String
            Get
                Return Me.ComponenteField
            End Get
            Set
                ' ReferenceEquals compares identity, not text. A distinct string with equal
                ' content still counts as a change and raises the event. Assigning the same
                ' instance, or Nothing over Nothing, raises nothing.
                If (Object.ReferenceEquals(Me.ComponenteField, value) <> true) Then
                    Me.ComponenteField = value
                    Me.RaisePropertyChanged("Componente")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order values 1 through 6 on the following members fix the element sequence after
        ''' Componente. The receiver expects this sequence, so reordering the numbers changes the
        ''' XML.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property Classe() As String
            Get
                Return Me.ClasseField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ClasseField, value) <> true) Then
                    Me.ClasseField = value
                    Me.RaisePropertyChanged("Classe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property Metodo() As String
            Get
                Return Me.MetodoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MetodoField, value) <> true) Then
                    Me.MetodoField = value
                    Me.RaisePropertyChanged("Metodo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property CodigoErro() As String
            Get
                Return Me.CodigoErroField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CodigoErroField, value) <> true) Then
                    Me.CodigoErroField = value
                    Me.RaisePropertyChanged("CodigoErro")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public Property DescricaoErro() As String
            Get
                Return Me.DescricaoErroField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DescricaoErroField, value) <> true) Then
                    Me.DescricaoErroField = value
                    Me.RaisePropertyChanged("DescricaoErro")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property MotivoErro() As String
            Get
                Return Me.MotivoErroField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MotivoErroField, value) <> true) Then
                    Me.MotivoErroField = value
                    Me.RaisePropertyChanged("MotivoErro")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property Mensagem() As String
            Get
                Return Me.MensagemField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MensagemField, value) <> true) Then
                    Me.MensagemField = value
                    Me.RaisePropertyChanged("Mensagem")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached. The method is Protected, so derived
        ''' classes can raise the event for their own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped nests the body members inside one wrapper element with the given name and
    ''' namespace. Each member sets Namespace to "", so the child elements are unqualified.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="IncluirOutrasInformacoesNaNfseRequest", WrapperNamespace:="http://nfse.abrasf.org.br", IsWrapped:=true)>  _
    Public Class IncluirOutrasInformacoesNaNfseRequest
        
        ''' <summary>
        ''' Order 0 to 3 fixes the sequence of the four body elements: inscricaoMunicipalPrestador,
        ''' numeroNfse, codigoVerificacao, then outrasInformacoes.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0)>  _
        Public inscricaoMunicipalPrestador As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=1)>  _
        Public numeroNfse As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=2)>  _
        Public codigoVerificacao As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=3)>  _
        Public outrasInformacoes As String
        
        ''' <summary>
        ''' Leaves all four fields as Nothing so that the serializer or a caller can fill them in
        ''' afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies the four arguments into the public fields with no checks. Nothing or empty
        ''' strings pass straight through into the message body.
        ''' </summary>
        Public Sub New(ByVal inscricaoMunicipalPrestador As String, ByVal numeroNfse As String, ByVal codigoVerificacao As String, ByVal outrasInformacoes As String)
            MyBase.New
            Me.inscricaoMunicipalPrestador = inscricaoMunicipalPrestador
            Me.numeroNfse = numeroNfse
            Me.codigoVerificacao = codigoVerificacao
            Me.outrasInformacoes = outrasInformacoes
        End Sub
    End Class
    
End Namespace
