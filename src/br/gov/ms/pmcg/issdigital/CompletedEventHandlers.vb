' Declares seven completion-callback delegate types for remote NFS-e operations, each binding a
' handler to the raising object and that operation's args class. Names are lowercase and used as
' written. Each must stay in step with the args class it names, or the file stops compiling. The
' delegates hold no state and impose no call order.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace br.gov.ms.pmcg.issdigital
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub cancelarCompletedEventHandler(ByVal sender As Object, ByVal e As cancelarCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub consultarLoteCompletedEventHandler(ByVal sender As Object, ByVal e As consultarLoteCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub consultarNFSeRpsCompletedEventHandler(ByVal sender As Object, ByVal e As consultarNFSeRpsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub consultarNotaCompletedEventHandler(ByVal sender As Object, ByVal e As consultarNotaCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub consultarSequencialRpsCompletedEventHandler(ByVal sender As Object, ByVal e As consultarSequencialRpsCompletedEventArgs)
    
    ''' <summary>
    ''' enviar and enviarSincrono below are separate operations with separate args types, so each
    ''' needs a handler whose e parameter accepts its own args type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub enviarCompletedEventHandler(ByVal sender As Object, ByVal e As enviarCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub enviarSincronoCompletedEventHandler(ByVal sender As Object, ByVal e As enviarSincronoCompletedEventArgs)
    
End Namespace
