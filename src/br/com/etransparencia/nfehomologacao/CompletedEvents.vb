Option Strict Off
Option Explicit On

Namespace br.com.etransparencia.nfehomologacao

    ''' <summary>
    ''' No proxy of its own exists for this namespace: the results carry the nfe namespace's types,
    ''' which the homologation service mirrors type for type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CANCELANOTAELETRONICACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the output array given at construction; Result reads only element 0 of it.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build it; exception, cancelled and userState
        ''' go to AsyncCompletedEventArgs, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array reference is stored as passed, not copied, so changes the creator makes to
            ' it later show through Result.
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As br.com.etransparencia.nfe.Sdt_RetornoCancelaNFE
            Get
                ' Throws before the array is touched: a TargetInvocationException wrapping Error
                ' when the call failed, or InvalidOperationException when it was cancelled. So
                ' results(0) is read only after a successful completion.
                Me.RaiseExceptionIfNecessary()
                ' Under Option Strict Off, a Nothing element comes back as Nothing and an element
                ' of another type throws InvalidCastException.
                Return CType(Me.results(0), br.com.etransparencia.nfe.Sdt_RetornoCancelaNFE)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CONSULTANOTASPROTOCOLOCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Built the same way as the cancellation args. A handler should check Error and Cancelled
        ''' before reading Result, or catch what Result throws.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As br.com.etransparencia.nfe.SDT_ConsultaNotasProtocoloOut
            Get
                ' The guard must stay ahead of the cast, because on failure or cancellation the
                ' array is not meant to be read.
                Me.RaiseExceptionIfNecessary()
                ' The cast targets SDT_ConsultaNotasProtocoloOut in the nfe namespace, so a reply
                ' of any other type fails here.
                Return CType(Me.results(0), br.com.etransparencia.nfe.SDT_ConsultaNotasProtocoloOut)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CONSULTAPROTOCOLOCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As br.com.etransparencia.nfe.SDT_ConsultaProtocoloOut
            Get
                ' Same order as above: status check first, then element 0.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), br.com.etransparencia.nfe.SDT_ConsultaProtocoloOut)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class PROCESSARPSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As br.com.etransparencia.nfe.Sdt_ProcessarpsOut
            Get
                ' Reading Result from inside a Completed handler of a failed call raises the
                ' exception in that handler.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), br.com.etransparencia.nfe.Sdt_ProcessarpsOut)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class VERFICARPSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' VERFICARPS returns the same Sdt_ProcessarpsOut type as PROCESSARPS, so one routine can
        ''' read either result.
        ''' </summary>
        Public ReadOnly Property Result() As br.com.etransparencia.nfe.Sdt_ProcessarpsOut
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), br.com.etransparencia.nfe.Sdt_ProcessarpsOut)
            End Get
        End Property
    End Class

End Namespace
