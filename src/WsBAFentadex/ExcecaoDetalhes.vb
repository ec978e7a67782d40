' Carries the details of a service error as a data contract named ExcecaoDetalhes: component,
' class, method, error code, description, reason and message, all as strings. Every public
' property has a setter that stores the value and raises PropertyChanged only when the new value
' is a different reference. ExtensionData keeps XML elements that this type does not know, so they
' survive a read-then-write cycle. The DataMember attributes leave null strings out of the output
' and fix the order of the elements.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Security.Permissions
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsBAFentadex
    
    ''' <summary>
    ''' The contract name and namespace, not the class name, decide the XML element names. A peer
    ''' must use the same pair, or the object will not deserialize.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ExcecaoDetalhes", [Namespace]:="http://nfse.abrasf.org.br")>  _
    Public Class ExcecaoDetalhes
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Left out of SerializableAttribute-based serialization. The data contract serializer
        ''' reaches this data through the ExtensionData property instead.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets serialized data written without this field still deserialize. The
        ''' field is then left as Nothing.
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
        ''' Hidden from property grids and designers, because it only holds unknown elements for the
        ''' serializer.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Componente sets no Order, so the data contract serializer writes it before the members
        ''' that set Order 1 to 6. A null value is not written at all.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Componente() As String
            Get
                Return Me.ComponenteField
            End Get
            Set
                ' ReferenceEquals compares references, not text. An equal string held in a
                ' separate instance still raises the event, while assigning Nothing when the field
                ' is already Nothing raises nothing.
                If (Object.ReferenceEquals(Me.ComponenteField, value) = false) Then
                    Me.ComponenteField = value
                    Me.RaisePropertyChanged("Componente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property Classe() As String
            Get
                Return Me.ClasseField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ClasseField, value) = false) Then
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
                If (Object.ReferenceEquals(Me.MetodoField, value) = false) Then
                    Me.MetodoField = value
                    Me.RaisePropertyChanged("Metodo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The error code is a string rather than a number, so codes are passed through as received
        ''' without any parsing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property CodigoErro() As String
            Get
                Return Me.CodigoErroField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CodigoErroField, value) = false) Then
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
                If (Object.ReferenceEquals(Me.DescricaoErroField, value) = false) Then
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
                If (Object.ReferenceEquals(Me.MotivoErroField, value) = false) Then
                    Me.MotivoErroField = value
                    Me.RaisePropertyChanged("MotivoErro")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 6 makes the message the last element written. A null message is omitted, as with
        ''' the other members.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property Mensagem() As String
            Get
                Return Me.MensagemField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MensagemField, value) = false) Then
                    Me.MensagemField = value
                    Me.RaisePropertyChanged("Mensagem")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by each property setter with that property's name, which lets bound views refresh
        ''' only the changed property.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters work on an object
            ' that nothing listens to.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
