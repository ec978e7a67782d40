' Declares one completion-callback delegate whose handler receives the raising object and the
' finished operation's own args class.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace br.gov.mg.fazenda.nfe
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub nfeRetRecepcao2CompletedEventHandler(ByVal sender As Object, ByVal e As nfeRetRecepcao2CompletedEventArgs)
    
End Namespace
