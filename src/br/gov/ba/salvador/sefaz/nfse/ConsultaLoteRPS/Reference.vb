' Spreads completion-callback delegates over six namespaces, one per remote service, so each
' delegate resolves its args class within its own namespace. Every handler receives the raising
' object and the args of the finished call. The Imports at the top apply to all six namespaces in
' the file. Only the batch-sending namespace holds two delegates; every other holds one.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace br.gov.ba.salvador.sefaz.nfse.ConsultaLoteRPS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarLoteRPSCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRPSCompletedEventArgs)
    
End Namespace

Namespace br.gov.ba.salvador.sefaz.nfse.ConsultaNfse
    
    ''' <summary>
    ''' This name also appears in other namespaces of the program; callers pick it through the
    ''' namespace, not the name alone.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseCompletedEventArgs)
    
End Namespace

Namespace br.gov.ba.salvador.sefaz.nfse.ConsultaNfseRPS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarNfseRPSCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseRPSCompletedEventArgs)
    
End Namespace

Namespace br.gov.ba.salvador.sefaz.nfse.ConsultaSituacaoLoteRPS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarSituacaoLoteRPSCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRPSCompletedEventArgs)
    
End Namespace

Namespace br.gov.ba.salvador.sefaz.nfse.ConsultaSituacaoNfse
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarSituacaoNfseCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoNfseCompletedEventArgs)
    
End Namespace

Namespace br.gov.ba.salvador.sefaz.nfse.EnvioLoteRPS
    
    ''' <summary>
    ''' Complementary batch sending has its own delegate and args type, separate from the ordinary
    ''' batch send declared next in the same namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub EnviarLoteRPSComplementarCompletedEventHandler(ByVal sender As Object, ByVal e As EnviarLoteRPSComplementarCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub EnviarLoteRPSCompletedEventHandler(ByVal sender As Object, ByVal e As EnviarLoteRPSCompletedEventArgs)
    
End Namespace
