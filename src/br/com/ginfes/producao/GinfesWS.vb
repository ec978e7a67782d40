Namespace br.com.ginfes.producao

    ''' <summary>
    ''' The V3 operations and their unversioned counterparts, ConsultarNfse and
    ''' ConsultarSituacaoLoteRps, are separate service operations. Each has its own delegate and
    ''' argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseV3CompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseV3CompletedEventArgs)

    ''' <summary>
    ''' ConsultarLoteRpsV3 completions use this type. The unversioned ConsultarLoteRps has its own
    ''' delegate and argument class further down in this namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsV3CompletedEventArgs)

    ''' <summary>
    ''' This unversioned operation sits beside ConsultarNfseV3, and the two completions arrive
    ''' through different events.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseCompletedEventArgs)

    ''' <summary>
    ''' Completion signature for ConsultarNfsePorRpsV3, paired with the unversioned
    ''' ConsultarNfsePorRps delegate declared later here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfsePorRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfsePorRpsV3CompletedEventArgs)

    ''' <summary>
    ''' ConsultarNfseV3 completions use this type. Its argument type differs from the ConsultarNfse
    ''' one above, so code subscribing to both needs two handler signatures.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseV3CompletedEventArgs)

    ''' <summary>
    ''' Unversioned completion type for ConsultarSituacaoLoteRps. The V3 variant follows directly
    ''' below with its own argument class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarSituacaoLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' ConsultarSituacaoLoteRpsV3 completions use this type. The sender is typed Object, so the
    ''' handler must cast it to reach the proxy that raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarSituacaoLoteRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRpsV3CompletedEventArgs)

    ''' <summary>
    ''' This completes a batch submission. Check e.Error before relying on any returned data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub RecepcionarLoteRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As RecepcionarLoteRpsV3CompletedEventArgs)

    ''' <summary>
    ''' Unversioned CancelarNfse completions use this type, the counterpart of CancelarNfseV3 at the
    ''' top of this namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseCompletedEventArgs)

    ''' <summary>
    ''' Completion signature for ConsultarLoteRps without the V3 suffix. It binds to the
    ''' ConsultarLoteRpsCompletedEventArgs of br.com.ginfes.producao.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' ConsultarNfsePorRps completions use this type. As a delegate it may hold several handlers,
    ''' each invoked in turn with the same argument object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfsePorRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfsePorRpsCompletedEventArgs)

    ''' <summary>
    ''' Unversioned completion type for RecepcionarLoteRps. RecepcionarLoteRpsV3 above is its
    ''' separate V3 operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub RecepcionarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As RecepcionarLoteRpsCompletedEventArgs)

End Namespace

Namespace br.com.ginfes.homologacao

    ''' <summary>
    ''' The homologacao namespace repeats the producao set name for name, but every type here is
    ''' distinct. A handler must come from the same namespace as the proxy it is attached to, so
    ''' switching environments means switching both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseV3CompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseV3CompletedEventArgs)

    ''' <summary>
    ''' ConsultarLoteRpsV3 completions for homologacao use this type. Its argument class resolves
    ''' inside br.com.ginfes.homologacao, not producao.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsV3CompletedEventArgs)

    ''' <summary>
    ''' Like its twin in the producao namespace, this is an unversioned operation alongside the V3
    ''' one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseCompletedEventArgs)

    ''' <summary>
    ''' Completion signature for ConsultarNfsePorRpsV3, bound to the argument class in this
    ''' namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfsePorRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfsePorRpsV3CompletedEventArgs)

    ''' <summary>
    ''' ConsultarNfseV3 completions for homologacao use this type. It is distinct from both the
    ''' unversioned ConsultarNfse above and the producao ConsultarNfseV3.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseV3CompletedEventArgs)

    ''' <summary>
    ''' Unversioned completion type for ConsultarSituacaoLoteRps, paired with the V3 delegate
    ''' directly below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarSituacaoLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' ConsultarSituacaoLoteRpsV3 completions use this type. As in producao, it sits beside the
    ''' unversioned delegate above and uses its own argument class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarSituacaoLoteRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRpsV3CompletedEventArgs)

    ''' <summary>
    ''' Completion signature for RecepcionarLoteRpsV3 in homologacao. The Object sender needs a cast
    ''' to reach the raising proxy.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub RecepcionarLoteRpsV3CompletedEventHandler(ByVal sender As Object, ByVal e As RecepcionarLoteRpsV3CompletedEventArgs)

    ''' <summary>
    ''' Unversioned CancelarNfse completions use this type, the counterpart of CancelarNfseV3 at the
    ''' top of this namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseCompletedEventArgs)

    ''' <summary>
    ''' ConsultarLoteRps completions without the V3 suffix use this type, resolved against
    ''' homologacao's argument class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' Completion signature for ConsultarNfsePorRps in homologacao, separate from
    ''' ConsultarNfsePorRpsV3 above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfsePorRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfsePorRpsCompletedEventArgs)

    ''' <summary>
    ''' Unversioned RecepcionarLoteRps completions use this type. The short name exists in both
    ''' ginfes namespaces, so an Imports of both makes it ambiguous without qualification.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub RecepcionarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As RecepcionarLoteRpsCompletedEventArgs)

End Namespace
