Option Strict Off
Option Explicit On

Namespace sefaz.laurofreitas

    ''' <summary>
    ''' Handler signatures for this namespace's asynchronous completions; each parameter type
    ''' belongs to this namespace, distinct from same-named types elsewhere.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarSituacaoLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRpsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' This is a different delegate type from the RecepcionarLoteRpsCompletedEventHandler of other
    ''' namespaces, so code using both must qualify the namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub RecepcionarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As RecepcionarLoteRpsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfsePorRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfsePorRpsCompletedEventArgs)

End Namespace
