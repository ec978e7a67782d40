' Wraps the outcome of asynchronous web-service calls so completion handlers can read typed
' results. Each class passes the error, cancellation flag and caller state to
' AsyncCompletedEventArgs and keeps the raw results array given to its Friend constructor, so only
' code in this assembly can create one. Every property getter first calls
' RaiseExceptionIfNecessary, which throws if the call failed or was cancelled. Only after that
' does it cast one slot of the array to the typed value.
Namespace WS_NFSeEL

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class CancelarNfseMotivoEnvioCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Raw reply values in call order; the typed properties below read fixed slots from it.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Reading this after a failed or cancelled call throws instead of returning a value. Slot 0 is
    ''' cast directly, so a slot holding another type raises InvalidCastException, while a Nothing
    ''' slot simply returns Nothing.
    ''' </summary>
    Public ReadOnly Property Result() As nfseRpsResposta
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), nfseRpsResposta)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class EnviarLoteRpsEnvioCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Same slot-0 layout as the cancellation result, typed as the batch response.
    ''' </summary>
    Public ReadOnly Property Result() As loteRpsResposta
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), loteRpsResposta)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class ConsultarUltimoLoteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Bracketed because return is a keyword. CType turns a Nothing slot into 0, so a zero here is
    ''' only meaningful together with returnSpecified.
    ''' </summary>
    Public ReadOnly Property [return]() As Integer
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Integer)
        End Get
    End Property

    ''' <summary>
    ''' Comes from slot 1, so the results array must hold at least two entries or this getter throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public ReadOnly Property returnSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), Boolean)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class ConsultarUltimaRpsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Same layout as ConsultarUltimoLote: the integer is in slot 0 and its flag is in slot 1.
    ''' </summary>
    Public ReadOnly Property [return]() As Integer
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Integer)
        End Get
    End Property

    Public ReadOnly Property returnSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), Boolean)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class ValidarLoteRpsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Returns the same loteRpsResposta type as the batch-send result, so one handler can process
    ''' both replies.
    ''' </summary>
    Public ReadOnly Property Result() As loteRpsResposta
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), loteRpsResposta)
        End Get
    End Property
End Class

End Namespace
