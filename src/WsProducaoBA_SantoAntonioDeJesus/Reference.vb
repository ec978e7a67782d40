' Defines ten event-argument types, one per remote operation, that carry the outcome of an
' asynchronous call to its completion handler. Each constructor passes the exception, the
' cancellation flag and the user state to AsyncCompletedEventArgs and keeps the raw results array.
' The Result property checks that outcome first and only then reads the first element as a String.
' Handlers should test Error or Cancelled before touching Result, or be ready for it to throw. The
' directives around the namespace silence three build warnings and turn them back on at the end.
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42106 ' Operator doesn't return a value on all code paths. Are you missing a 'Return' statement?
#Disable Warning BC42353 ' Function 'UnwrapAsyncResult' is declared 'Async' but doesn't have an 'Await' operator to perform an awaitable call to a function. Consider changing this to a synchronous function, or using an 'Await' operator.

Option Strict On
Option Explicit On


Namespace WsProducaoBA_SantoAntonioDeJesus
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members, and DesignerCategory "code"
    ''' keeps the designer from opening the class as a component.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GerarNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array reference exactly as the completing caller supplied it, and Result reads
        ''' only index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend scope means only code in the same assembly can build these arguments, so the
        ''' layout of the results array is set by that code.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled, so an unchecked Result never
                ' returns a stale or empty value silently.
                Me.RaiseExceptionIfNecessary
                ' Under Option Strict this is a checked conversion. A Nothing element yields
                ' Nothing, a non-String element raises InvalidCastException, and a Nothing or
                ' empty array fails before the cast.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern as GerarNfseCompletedEventArgs, but for the cancel operation's completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelarNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The base constructor stores exception, cancelled and userState, and these drive the
        ''' check in Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Must run before the array access, because after a failure or cancellation the
                ' array may be Nothing or hold no usable value.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The substitution operation uses the same single-String result shape as the other nine types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SubstituirNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Error, Cancelled and UserState stay readable through the base class even when results is
        ''' Nothing.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Arguments for the synchronous batch submission. Here "synchronous" names the remote
    ''' operation, yet its completion still arrives through this asynchronous event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RecepcionarLoteRpsSincronoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Same guard as the other types: it throws on error or cancellation and returns
                ' normally otherwise.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Arguments for the batch submission. Its result is a String just like the synchronous
    ''' variant's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RecepcionarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Arguments for the batch query. Only the first element of results is ever exposed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' If Cancelled is True and Error is set, the error check comes first in the base
                ' class, so the wrapped exception is what surfaces.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Arguments for the query over services rendered. Structure and failure rules match every
    ''' other class here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfseServicoPrestadoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Arguments for the query over services taken, with the same single-String result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfseServicoTomadoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Accessing Result repeatedly raises the same exception each time, because the
                ' stored outcome never changes after construction.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Arguments for the range query. Result returns the first element of the array unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfsePorFaixaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' No bounds check is made here, so an array of length zero raises
                ' IndexOutOfRangeException rather than returning Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Arguments for the lookup by RPS, the last of the ten operation-specific types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfsePorRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The user state passed here lets a handler match this completion to the call that started
        ''' it when several run at once.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' For example, a completed call with results holding one String and no error
                ' returns that String. With Cancelled True, the guard above throws and this line
                ' never runs.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42106 ' Operator doesn't return a value on all code paths. Are you missing a 'Return' statement?
#Enable Warning BC42353 ' Function 'UnwrapAsyncResult' is declared 'Async' but doesn't have an 'Await' operator to perform an awaitable call to a function. Consider changing this to a synchronous function, or using an 'Await' operator.
