Option Strict Off
Option Explicit On

Namespace br.gov.sp.sjc.homol_notajoseense

    ''' <summary>
    ''' Handler signature for the completion of an asynchronous ConsultarNfsePorRpsV3 call; e is the
    ''' ConsultarNfsePorRpsV3CompletedEventArgs declared below, whose Result is a string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfsePorRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfsePorRpsV3CompletedEventArgs)

    ''' <summary>
    ''' RecepcionarLoteRps and RecepcionarLoteRpsV3 each get their own delegate: the first hands its
    ''' handler a typed reply object, the second a string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub RecepcionarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As RecepcionarLoteRpsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfsePorRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfsePorRpsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseCompletedEventArgs)

    ''' <summary>
    ''' The V3 query delegates pair with argument classes whose Result is String, while the non-V3
    ''' ones pair with typed reply classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseV3CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarSituacaoLoteRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRpsV3CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub RecepcionarLoteRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As RecepcionarLoteRpsV3CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsV3CompletedEventArgs)

    ''' <summary>
    ''' CancelarNfse and CancelarNfseV3 have separate delegate types, so one handler method cannot
    ''' be attached to both events without matching each signature.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseV3CompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseV3CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarSituacaoLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' Carries the outcome of one asynchronous ConsultarNfsePorRpsV3 call: the error, cancellation
    ''' flag and user state live in the AsyncCompletedEventArgs base, and the reply values live in
    ''' results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarNfsePorRpsV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Values returned by the call; only index 0 is ever read, so any further entries are
        ''' ignored.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build an instance; outside code gets one only
        ''' through a handler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base keeps these three values and exposes them as Error, Cancelled and
            ' UserState.
            MyBase.New(exception, cancelled, userState)
            ' The array reference is stored as passed, not copied, so later changes to that array
            ' by its creator show through Result.
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException wrapping Error if the call failed, or an
                ' InvalidOperationException if it was cancelled; a handler should test Error and
                ' Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary()
                ' With Option Strict Off this converts the stored object to String: results =
                ' {"<Resp/>"} yields "<Resp/>", a Nothing entry yields Nothing, and a results
                ' array that is Nothing or empty makes this line throw.
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for RecepcionarLoteRps, but Result is the typed reply class; that class
    ''' declares no members, so the value only tells whether a reply object came back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RecepcionarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As RecepcionarLoteRpsResponseEnviarLoteRpsResposta
            Get
                Me.RaiseExceptionIfNecessary()
                ' CType to a class type throws InvalidCastException if results(0) holds some other
                ' type; a Nothing entry passes through as Nothing.
                Return CType(Me.results(0), RecepcionarLoteRpsResponseEnviarLoteRpsResposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for ConsultarNfsePorRps; its reply class is also memberless, so callers
    ''' wanting the reply content use the V3 string form above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarNfsePorRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ConsultarNfsePorRpsResponseConsultarNfseRpsResposta
            Get
                ' No reply value is reached unless the base check passes first, so an error or
                ' cancellation always surfaces as an exception at this point.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), ConsultarNfsePorRpsResponseConsultarNfseRpsResposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for ConsultarNfse, returning the typed, memberless
    ''' ConsultarNfseResponseConsultarNfseResposta.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ConsultarNfseResponseConsultarNfseResposta
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), ConsultarNfseResponseConsultarNfseResposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' String counterpart of ConsultarNfseCompletedEventArgs; the reply is whatever text the
    ''' service returned, with no parsing here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarNfseV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary()
                ' A Nothing or empty results array makes this line throw instead of returning
                ' Nothing.
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for ConsultarSituacaoLoteRpsV3, whose Result is the reply text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarSituacaoLoteRpsV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for ConsultarLoteRps with a typed, memberless reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Each instance holds its own reference to the results it was given; nothing is shared
            ' between instances unless the creator passes the same array twice.
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ConsultarLoteRpsResponseConsultarLoteRpsResposta
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), ConsultarLoteRpsResponseConsultarLoteRpsResposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' String-result counterpart of RecepcionarLoteRpsCompletedEventArgs for the V3 batch
    ''' submission.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RecepcionarLoteRpsV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary()
                ' Example: a results array of {Nothing} gives Nothing here, while a results array
                ' of length zero throws IndexOutOfRangeException.
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for ConsultarLoteRpsV3; Result is the reply text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarLoteRpsV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for CancelarNfse with a typed, memberless reply class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CancelarNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CancelarNfseResponseCancelarNfseResposta
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), CancelarNfseResponseCancelarNfseResposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' String-result counterpart of CancelarNfseCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CancelarNfseV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for ConsultarSituacaoLoteRps; like the other typed classes here,
    ''' reading Result first runs the error check and then casts index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarSituacaoLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ConsultarSituacaoLoteRpsResponseConsultarSituacaoLoteRpsResposta
            Get
                Me.RaiseExceptionIfNecessary()
                ' The cast succeeds only when the stored object is this reply class or Nothing;
                ' any other type throws InvalidCastException.
                Return CType(Me.results(0), ConsultarSituacaoLoteRpsResponseConsultarSituacaoLoteRpsResposta)
            End Get
        End Property
    End Class

End Namespace
