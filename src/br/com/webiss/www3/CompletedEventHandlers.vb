Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace br.com.webiss.www3
    
    ''' <summary>
    ''' Completion callback for ConsultarNfse in the www3 namespace. It is a distinct type from the
    ''' www4 delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseCompletedEventArgs)
    
    ''' <summary>
    ''' Completion callback for ConsultarSituacaoLoteRps in the www3 namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarSituacaoLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRpsCompletedEventArgs)
    ''' <summary>
    ''' Completion of ConsultarLoteRps; a handler must take this namespace's
    ''' ConsultarLoteRpsCompletedEventArgs as e, or drop both parameters through relaxed delegate
    ''' conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' CancelarNfse completion. A handler written for the www4 cancel delegate does not convert to
    ''' this one, since its e names an unrelated class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseCompletedEventArgs)

    ''' <summary>
    ''' RecepcionarLoteRps completion, the signature under which the lot-receipt result reaches a
    ''' handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub RecepcionarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As RecepcionarLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' ConsultarNfsePorRps completion; sender is typed Object, so a handler that needs the raising
    ''' instance must cast it first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfsePorRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfsePorRpsCompletedEventArgs)

    
End Namespace
