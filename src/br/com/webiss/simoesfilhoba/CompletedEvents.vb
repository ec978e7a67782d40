Option Strict Off
Option Explicit On

Namespace br.com.webiss.simoesfilhoba

    ''' <summary>
    ''' Completion signature for GerarNfse: AddHandler takes any Sub with an Object sender and this
    ''' namespace's GerarNfseCompletedEventArgs, or one that omits both parameters through relaxed
    ''' delegate conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub GerarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As GerarNfseCompletedEventArgs)

    ''' <summary>
    ''' CancelarNfse completion; e is resolved in this namespace, so the cancel result type is the
    ''' one declared beside it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseCompletedEventArgs)

    ''' <summary>
    ''' SubstituirNfse completion, typed to its own args class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub SubstituirNfseCompletedEventHandler(ByVal sender As Object, ByVal e As SubstituirNfseCompletedEventArgs)

    ''' <summary>
    ''' RecepcionarLoteRpsSincrono has a delegate separate from RecepcionarLoteRps, so their
    ''' handlers need different e types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub RecepcionarLoteRpsSincronoCompletedEventHandler(ByVal sender As Object, ByVal e As RecepcionarLoteRpsSincronoCompletedEventArgs)

    ''' <summary>
    ''' RecepcionarLoteRps completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub RecepcionarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As RecepcionarLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' ConsultarLoteRps completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' Completion of ConsultarNfseServicoPrestado; its args type differs from the ServicoTomado one
    ''' below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseServicoPrestadoCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseServicoPrestadoCompletedEventArgs)

    ''' <summary>
    ''' ConsultarNfseServicoTomado completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseServicoTomadoCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseServicoTomadoCompletedEventArgs)

    ''' <summary>
    ''' ConsultarNfsePorFaixa completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfsePorFaixaCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfsePorFaixaCompletedEventArgs)

    ''' <summary>
    ''' ConsultarNfsePorRps completion, the last of the ten signatures here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfsePorRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfsePorRpsCompletedEventArgs)

End Namespace
