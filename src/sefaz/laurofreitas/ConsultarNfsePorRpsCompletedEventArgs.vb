' Wraps the outcome of an asynchronous service call for event handlers: the constructor stores the
' raw results array with the error, cancellation flag and caller state, and Result later unwraps
' the first element as output.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace sefaz.laurofreitas
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsultarNfsePorRpsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As output
            Get
                ' Throws if the call failed or was cancelled, so the cast below only runs on
                ' completed results.
                Me.RaiseExceptionIfNecessary
                ' The array must hold at least one element, and index 0 must be an output.
                Return CType(Me.results(0),output)
            End Get
        End Property
    End Class
    
End Namespace
