' Twelve event-argument classes, all derived from AsyncCompletedEventArgs and all with the same
' shape, each hold the outcome of one finished asynchronous operation named by the class. Code in
' the same assembly builds an instance from a raw results array, any exception, a cancellation
' flag and the caller's state object, then hands it to a completion handler. The handler reads
' Error, Cancelled and UserState from the base class. It can also read Result, which first
' rethrows a stored failure or cancellation and only then returns the first array entry as a
' String.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.ginfes.homologacao
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members instead of into them, and
    ''' DesignerCategory "code" makes design-time tools open the class as code rather than in a
    ''' designer; neither changes runtime behaviour.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values of the completed operation; only index 0 is ever read, so any further entries
        ''' are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to code in this assembly, so outside callers only receive
        ''' instances and cannot build their own.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores these three values and exposes them as Error, Cancelled and
            ' UserState; VB requires this call to come before any other statement.
            MyBase.New(exception, cancelled, userState)
            ' The array reference is kept, not copied, so later writes to the passed array show
            ' through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' If Error is set this throws a TargetInvocationException wrapping it, else if
                ' Cancelled is True it throws InvalidOperationException, so the return below runs
                ' only for a call that succeeded.
                Me.RaiseExceptionIfNecessary
                ' Option Strict On demands this explicit conversion from Object; a Nothing entry
                ' yields Nothing, while a Nothing or empty array throws NullReferenceException or
                ' IndexOutOfRangeException here.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarLoteRpsV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same single-entry layout: for results = {"abc", 42}, Result returns "abc" and 42 is
        ''' never read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' userState comes back untouched through UserState, which lets one handler tell concurrent
        ''' calls apart.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Worked case: built with exception Nothing and cancelled True, this throws
                ' InvalidOperationException even when results holds a value, so a handler that
                ' wants no throw checks Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfsePorRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Nothing validates the array at construction; a bad array surfaces only when Result is
        ''' read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A non-null exception together with cancelled True is accepted; Result then reports
            ' the exception, because the base check tests Error before Cancelled.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' After a successful call with results = {Nothing}, this returns Nothing without
                ' throwing, so Nothing alone does not signal failure.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfsePorRpsV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The original failure is the InnerException of the thrown exception, or can be
                ' read directly from Error without any throw.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfseV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Reading Error, Cancelled or UserState never throws; only Result depends on this array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing is cached, so every read repeats the guard and the conversion and
                ' returns the current entry 0.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' userState may be Nothing and is never inspected here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: exception set and results = Nothing. The guard above throws
                ' TargetInvocationException first, so this index is never reached and a Nothing
                ' array is harmless for a failed call.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RecepcionarLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Arguments map one to one onto the base class and the private array, as in every class
        ''' here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Result stays unusable until Error is Nothing and Cancelled is False.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarSituacaoLoteRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' A handler built from a failed call still carries its userState, so the failure can be
        ''' matched to its request.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Only entry 0 is exposed; a multi-value reply would need another property reading
                ' further indexes.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelarNfseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Storing the array after the base call keeps the field assignment independent of the
            ' base state.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Same conversion rule: Nothing in, Nothing out; a missing array throws here.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelarNfseV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws before reading results whenever the operation failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarSituacaoLoteRpsV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No other code in this class writes results after this point.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result inside a handler for a cancelled call raises
                ' InvalidOperationException rather than returning Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RecepcionarLoteRpsV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Last of the twelve identical classes; changes to the shared pattern need repeating
            ' in each one.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' For results = {"ok"} with no error and no cancellation, Result returns "ok".
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
