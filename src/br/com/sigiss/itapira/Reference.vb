' Declares completion-callback delegate types for two remote operations; a subscribed handler
' receives the raising object and that operation's own completion args.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace br.com.sigiss.itapira
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub GerarNotaCompletedEventHandler(ByVal sender As Object, ByVal e As GerarNotaCompletedEventArgs)
    
    ''' <summary>
    ''' Only the args type differs from the delegate above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub geratesteCompletedEventHandler(ByVal sender As Object, ByVal e As geratesteCompletedEventArgs)
    
End Namespace
