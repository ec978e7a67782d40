Option Strict Off
Option Explicit On

Namespace br.com.nfeosasco.www

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class EmitirCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Output array of the asynchronous Emitir call; only element 0 is exposed.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' EmissaoNotaFiscalResponse is written unqualified, so it is looked up from
        ''' br.com.nfeosasco.www first.
        ''' </summary>
        Public ReadOnly Property Result() As EmissaoNotaFiscalResponse
            Get
                ' Throws if the call ended in error or cancellation, so the cast below runs only
                ' on success.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), EmissaoNotaFiscalResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CancelarCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Result of a cancellation request, typed as CancelamentoNotaFiscalResponse.
        ''' </summary>
        Public ReadOnly Property Result() As CancelamentoNotaFiscalResponse
            Get
                Me.RaiseExceptionIfNecessary()
                ' A Nothing element yields Nothing here rather than an exception; an element of
                ' another type throws InvalidCastException.
                Return CType(Me.results(0), CancelamentoNotaFiscalResponse)
            End Get
        End Property
    End Class

End Namespace
