' Holds the request payload for one RPS-processing call and the typed completion arguments for
' five asynchronous service operations. Sdt_ProcessarpsInSDTRPS is a plain XML-serializable
' record: its header values are all strings, followed by an array of Reg20 items and a single
' Reg90 record, and XmlSerializer maps it to the type name Sdt_ProcessarpsIn.SDTRPS in the NFe
' namespace. Each completion-args class keeps the raw result array of an asynchronous call. It
' exposes only the first slot, cast to that operation's output type, and first checks whether the
' call failed or was cancelled.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.etransparencia.nfe
    
    ''' <summary>
    ''' TypeName contains a dot and differs from the VB class name, so renaming the class leaves the
    ''' XML unchanged, while editing TypeName or Namespace changes the element type the service
    ''' receives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="Sdt_ProcessarpsIn.SDTRPS", [Namespace]:="NFe")>  _
    Public Class Sdt_ProcessarpsInSDTRPS
        
        ''' <summary>
        ''' Year and month are kept as strings, not numbers, so no range or format check happens
        ''' here: text such as a leading zero is sent as-is, and a Nothing value is left out of the
        ''' XML entirely.
        ''' </summary>
        Private anoField As String
        
        Private mesField As String
        
        Private cPFCNPJField As String
        
        Private dTIniField As String
        
        Private dTFinField As String
        
        Private tipoTribField As String
        
        Private dtAdeSNField As String
        
        Private alqIssSN_IPField As String
        
        Private versaoField As String
        
        ''' <summary>
        ''' XmlSerializer treats Nothing and an empty array differently here: Nothing omits the
        ''' Reg20 element, while an empty array writes an empty Reg20 wrapper.
        ''' </summary>
        Private reg20Field() As Sdt_ProcessarpsInSDTRPSReg20Item
        
        Private reg90Field As Sdt_ProcessarpsInSDTRPSReg90
        
        Public Property Ano() As String
            Get
                Return Me.anoField
            End Get
            Set
                Me.anoField = value
            End Set
        End Property
        
        Public Property Mes() As String
            Get
                Return Me.mesField
            End Get
            Set
                Me.mesField = value
            End Set
        End Property
        
        Public Property CPFCNPJ() As String
            Get
                Return Me.cPFCNPJField
            End Get
            Set
                Me.cPFCNPJField = value
            End Set
        End Property
        
        Public Property DTIni() As String
            Get
                Return Me.dTIniField
            End Get
            Set
                Me.dTIniField = value
            End Set
        End Property
        
        Public Property DTFin() As String
            Get
                Return Me.dTFinField
            End Get
            Set
                Me.dTFinField = value
            End Set
        End Property
        
        Public Property TipoTrib() As String
            Get
                Return Me.tipoTribField
            End Get
            Set
                Me.tipoTribField = value
            End Set
        End Property
        
        Public Property DtAdeSN() As String
            Get
                Return Me.dtAdeSNField
            End Get
            Set
                Me.dtAdeSNField = value
            End Set
        End Property
        
        Public Property AlqIssSN_IP() As String
            Get
                Return Me.alqIssSN_IPField
            End Get
            Set
                Me.alqIssSN_IPField = value
            End Set
        End Property
        
        Public Property Versao() As String
            Get
                Return Me.versaoField
            End Get
            Set
                Me.versaoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a Reg20 wrapper element with one Reg20Item child per array entry; because
        ''' IsNullable is false, a Nothing entry is not written as an xsi:nil item.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Reg20Item", IsNullable:=false)>  _
        Public Property Reg20() As Sdt_ProcessarpsInSDTRPSReg20Item()
            Get
                Return Me.reg20Field
            End Get
            Set
                Me.reg20Field = value
            End Set
        End Property
        
        Public Property Reg90() As Sdt_ProcessarpsInSDTRPSReg90
            Get
                Return Me.reg90Field
            End Get
            Set
                Me.reg90Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the PROCESSARPS asynchronous call. The constructor is Friend, so
    ''' only code in this assembly builds the object from the invoke results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PROCESSARPSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values from the call, in result order. Only index 0 is read, so a successful call
        ''' must supply at least one element or Result throws IndexOutOfRangeException.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Sdt_ProcessarpsOut
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException when the call was
                ' cancelled, or a TargetInvocationException wrapping the error when it failed, so
                ' Result never hands back a value from an unsuccessful call.
                Me.RaiseExceptionIfNecessary
                ' CType throws InvalidCastException if slot 0 holds some other type; a Nothing
                ' slot is returned as Nothing.
                Return CType(Me.results(0),Sdt_ProcessarpsOut)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CONSULTANOTASPROTOCOLOCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Follows the same check-then-cast order as the other completion classes, with slot 0
        ''' typed as SDT_ConsultaNotasProtocoloOut.
        ''' </summary>
        Public ReadOnly Property Result() As SDT_ConsultaNotasProtocoloOut
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SDT_ConsultaNotasProtocoloOut)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CONSULTAPROTOCOLOCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SDT_ConsultaProtocoloOut
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SDT_ConsultaProtocoloOut)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VERFICARPSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Uses the same output type as the PROCESSARPS completion, so one handler routine can read
        ''' results from either operation.
        ''' </summary>
        Public ReadOnly Property Result() As Sdt_ProcessarpsOut
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Sdt_ProcessarpsOut)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CANCELANOTAELETRONICACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Slot 0 is cast to Sdt_RetornoCancelaNFE; a handler must not expect the
        ''' Sdt_ProcessarpsOut shape here.
        ''' </summary>
        Public ReadOnly Property Result() As Sdt_RetornoCancelaNFE
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Sdt_RetornoCancelaNFE)
            End Get
        End Property
    End Class
End Namespace
