Option Strict Off
Option Explicit On

Namespace WS_NFSeEL

    ''' <summary>
    ''' Handler signature for requisitarAidf completion; the subscriber gets the outcome through
    ''' requisitarAidfCompletedEventArgs below, whose properties throw instead of returning when the
    ''' call failed or was cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub requisitarAidfCompletedEventHandler(ByVal sender As Object, ByVal e As requisitarAidfCompletedEventArgs)

    ''' <summary>
    ''' Handler for validarAidf completion; its arguments expose a String Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub validarAidfCompletedEventHandler(ByVal sender As Object, ByVal e As validarAidfCompletedEventArgs)

    ''' <summary>
    ''' Handler for verificarEmpresa completion; Result is an empresa object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub verificarEmpresaCompletedEventHandler(ByVal sender As Object, ByVal e As verificarEmpresaCompletedEventArgs)

    ''' <summary>
    ''' Handler for verificarContribuinte completion; Result is an nfseContribuinte.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub verificarContribuinteCompletedEventHandler(ByVal sender As Object, ByVal e As verificarContribuinteCompletedEventArgs)

    ''' <summary>
    ''' Handler for autenticarContribuinte completion; Result is a String.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub autenticarContribuinteCompletedEventHandler(ByVal sender As Object, ByVal e As autenticarContribuinteCompletedEventArgs)

    ''' <summary>
    ''' finalizarSessao returns nothing, so its handler takes the plain AsyncCompletedEventArgs, and
    ''' only Error, Cancelled and UserState tell how the call ended.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub finalizarSessaoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    ''' <summary>
    ''' Handler for ConsultarCnae completion; Result is an array of cnae.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarCnaeCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarCnaeCompletedEventArgs)

    ''' <summary>
    ''' Handler for ListarServicosMunicipais completion; Result is a servicoMunic array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ListarServicosMunicipaisCompletedEventHandler(ByVal sender As Object, ByVal e As ListarServicosMunicipaisCompletedEventArgs)

    ''' <summary>
    ''' Handler for ListarServicosMunicipaisPrestador completion; Result has the same servicoMunic
    ''' array type as ListarServicosMunicipais, so one reader can handle both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ListarServicosMunicipaisPrestadorCompletedEventHandler(ByVal sender As Object, ByVal e As ListarServicosMunicipaisPrestadorCompletedEventArgs)

    ''' <summary>
    ''' Handler for ListarServicos116Municipal completion; Result is a servico116Municipal array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ListarServicos116MunicipalCompletedEventHandler(ByVal sender As Object, ByVal e As ListarServicos116MunicipalCompletedEventArgs)

    ''' <summary>
    ''' Handler for ConsultarSituacaoLoteRpsEnvio completion; Result is a situacaoLoteRps.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarSituacaoLoteRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRpsEnvioCompletedEventArgs)

    ''' <summary>
    ''' Handler for ConsultarNfseRpsEnvio completion; Result is an nfseRpsResposta.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseRpsEnvioCompletedEventArgs)

    ''' <summary>
    ''' Handler for ConsultarNfseEnvio completion; Result is an nfseResposta.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseEnvioCompletedEventArgs)

    ''' <summary>
    ''' Handler for ConsultarLoteRpsEnvio completion; Result is an nfseResposta, the same type that
    ''' ConsultarNfseEnvio yields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsEnvioCompletedEventArgs)

    ''' <summary>
    ''' Handler for CancelarNfseEnvio completion; Result is an nfseRpsResposta, the same type as for
    ''' ConsultarNfseRpsEnvio.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseEnvioCompletedEventArgs)

    ''' <summary>
    ''' Handler for CancelarNfseMotivoEnvio completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseMotivoEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseMotivoEnvioCompletedEventArgs)

    ''' <summary>
    ''' Handler for EnviarLoteRpsEnvio completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub EnviarLoteRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As EnviarLoteRpsEnvioCompletedEventArgs)

    ''' <summary>
    ''' Handler for ConsultarUltimoLote completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarUltimoLoteCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarUltimoLoteCompletedEventArgs)

    ''' <summary>
    ''' Handler for ConsultarUltimaRps completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarUltimaRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarUltimaRpsCompletedEventArgs)

    ''' <summary>
    ''' Handler for ValidarLoteRps completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ValidarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ValidarLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' Outcome of an asynchronous requisitarAidf call: an Integer answer and a flag for it, both
    ''' read from the results array given at completion; DebuggerStepThrough makes the debugger step
    ''' over these members, so put breakpoints in the handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class requisitarAidfCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The call's out values in response order: index 0 is the Integer answer and index 1 is
        ''' its Specified flag.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Declared Friend, so code outside this assembly can receive these arguments through the
        ''' event but cannot build them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState are stored by the base class, and
            ' RaiseExceptionIfNecessary checks them before any result is read.
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as received and indexed on every property read, not converted once
            ' up front.
            Me.results = results
        End Sub

        ''' <summary>
        ''' The brackets escape the VB keyword return; an Integer cannot show that a value is
        ''' absent, because a Nothing entry converts to 0, so check returnSpecified before trusting
        ''' this value.
        ''' </summary>
        Public ReadOnly Property [return]() As Integer
            Get
                ' Throws TargetInvocationException wrapping Error when the call failed, and
                ' InvalidOperationException when it was cancelled, so a broken call never yields a
                ' number here.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        ''' <summary>
        ''' Follows the XmlSerializer Specified pattern: with this False, a [return] of 0 means no
        ''' number came back, not the number zero.
        ''' </summary>
        Public ReadOnly Property returnSpecified() As Boolean
            Get
                Me.RaiseExceptionIfNecessary()
                ' Reads index 1, so the results array must have at least two entries, or this
                ' throws IndexOutOfRangeException.
                Return CType(Me.results(1), Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of validarAidf: a single String, at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class validarAidfCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only index 0 of this array is read.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' A Nothing entry comes back as Nothing, not as an empty string, so callers must test for
        ''' both.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' A failed or cancelled call surfaces here as its exception, not as a Nothing
                ' string.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of verificarEmpresa: one empresa object, at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class verificarEmpresaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Each read repeats the guard and the cast; the cast throws InvalidCastException if index
        ''' 0 holds anything other than an empresa or Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As empresa
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), empresa)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of verificarContribuinte: one nfseContribuinte, at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class verificarContribuinteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As nfseContribuinte
            Get
                ' Must run before the cast, so a failed call is reported as its exception and not
                ' as a Nothing contribuinte.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), nfseContribuinte)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of autenticarContribuinte: a String, at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class autenticarContribuinteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' Reading Result after a cancellation throws InvalidOperationException; check
                ' e.Cancelled first to avoid it.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of ConsultarCnae: an array of cnae, at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarCnaeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As cnae()
            Get
                Me.RaiseExceptionIfNecessary()
                ' CType only casts the stored array reference, so changes to its elements are seen
                ' by every later read of Result on this object.
                Return CType(Me.results(0), cnae())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of ListarServicosMunicipais: a servicoMunic array, at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ListarServicosMunicipaisCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As servicoMunic()
            Get
                Me.RaiseExceptionIfNecessary()
                ' A response with no services may give Nothing rather than an empty array, so test
                ' for Nothing before taking Length.
                Return CType(Me.results(0), servicoMunic())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of ListarServicosMunicipaisPrestador, built the same way as
    ''' ListarServicosMunicipaisCompletedEventArgs, with the same result type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ListarServicosMunicipaisPrestadorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As servicoMunic()
            Get
                ' Same guard as the other results: an exception or a cancellation stops the read
                ' before the cast.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), servicoMunic())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of ListarServicos116Municipal: a servico116Municipal array, at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ListarServicos116MunicipalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As servico116Municipal()
            Get
                Me.RaiseExceptionIfNecessary()
                ' Throws InvalidCastException if index 0 holds an array of any other element type.
                Return CType(Me.results(0), servico116Municipal())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of ConsultarSituacaoLoteRpsEnvio: one situacaoLoteRps, at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarSituacaoLoteRpsEnvioCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As situacaoLoteRps
            Get
                ' Error set at construction is rethrown wrapped in TargetInvocationException; the
                ' original fault is its InnerException.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), situacaoLoteRps)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of ConsultarNfseRpsEnvio: one nfseRpsResposta, at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarNfseRpsEnvioCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As nfseRpsResposta
            Get
                Me.RaiseExceptionIfNecessary()
                ' The same type is returned by CancelarNfseEnvioCompletedEventArgs, so code that
                ' reads one can read the other.
                Return CType(Me.results(0), nfseRpsResposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of ConsultarNfseEnvio: one nfseResposta, at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarNfseEnvioCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As nfseResposta
            Get
                Me.RaiseExceptionIfNecessary()
                ' Shares its type with the ConsultarLoteRpsEnvio result below.
                Return CType(Me.results(0), nfseResposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of ConsultarLoteRpsEnvio: an nfseResposta, like ConsultarNfseEnvio's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ConsultarLoteRpsEnvioCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As nfseResposta
            Get
                ' Any read of Result, including one made only to test it for Nothing, throws if
                ' the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), nfseResposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Outcome of CancelarNfseEnvio: an nfseRpsResposta, at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CancelarNfseEnvioCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As nfseRpsResposta
            Get
                ' Check e.Error and e.Cancelled first; otherwise this guard throws before the
                ' cast.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), nfseRpsResposta)
            End Get
        End Property
    End Class

End Namespace
