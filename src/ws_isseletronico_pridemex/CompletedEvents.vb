Option Strict Off
Option Explicit On

Namespace ws_isseletronico_pridemex

    ''' <summary>
    ''' Only delegate types live here, one per operation completion. Each fixes a handler signature
    ''' of an Object sender plus the args class named for the same operation, and carries no logic
    ''' of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub EnviarLoteNotaFiscalCompletedEventHandler(ByVal sender As Object, ByVal e As EnviarLoteNotaFiscalCompletedEventArgs)

    ''' <summary>
    ''' The test-batch send has its own handler type rather than reusing the one above, so each
    ''' completion is typed by its own args class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub EnviarLoteNotaFiscalDeTesteCompletedEventHandler(ByVal sender As Object, ByVal e As EnviarLoteNotaFiscalDeTesteCompletedEventArgs)

    ''' <summary>
    ''' The Tomador pair repeats the send and test-send split for the other batch variant, again
    ''' with distinct args types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub EnviarLoteNotaFiscalTomadorCompletedEventHandler(ByVal sender As Object, ByVal e As EnviarLoteNotaFiscalTomadorCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub EnviarLoteNotaFiscalTomadorDeTesteCompletedEventHandler(ByVal sender As Object, ByVal e As EnviarLoteNotaFiscalTomadorDeTesteCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNotaFiscalCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNotaFiscalCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNotaFiscalEletronicaCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNotaFiscalEletronicaCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaTiposServicosCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaTiposServicosCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaItensAtividadeCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaItensAtividadeCompletedEventArgs)

End Namespace
