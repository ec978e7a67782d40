Option Strict Off
Option Explicit On

Namespace br.gov.sp.prefeitura.nfe

    ''' <summary>
    ''' Handler signature for the completion of an asynchronous EnvioRPS call; a method attached to
    ''' it receives the sending object and an argument object of the matching
    ''' EnvioRPSCompletedEventArgs type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub EnvioRPSCompletedEventHandler(ByVal sender As Object, ByVal e As EnvioRPSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub EnvioLoteRPSCompletedEventHandler(ByVal sender As Object, ByVal e As EnvioLoteRPSCompletedEventArgs)

    ''' <summary>
    ''' The test batch submission has its own delegate and argument type, so a handler written for
    ''' the real batch call does not fit this one without changing its signature.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub TesteEnvioLoteRPSCompletedEventHandler(ByVal sender As Object, ByVal e As TesteEnvioLoteRPSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelamentoNFeCompletedEventHandler(ByVal sender As Object, ByVal e As CancelamentoNFeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaNFeCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaNFeCompletedEventArgs)

    ''' <summary>
    ''' Received and issued queries each get a separate delegate, and a handler for one does not
    ''' match the other's argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaNFeRecebidasCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaNFeRecebidasCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaNFeEmitidasCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaNFeEmitidasCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaLoteCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaLoteCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaInformacoesLoteCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaInformacoesLoteCompletedEventArgs)

    ''' <summary>
    ''' Each parameter type is the delegate name with Handler replaced by Args; renaming one of a
    ''' pair means updating the other wherever it is referenced.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaCNPJCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaCNPJCompletedEventArgs)

End Namespace
