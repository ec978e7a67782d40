' Declares the handler signatures through which an event-based asynchronous web service client
' reports finished calls, one delegate per remote operation. Each takes the sender and an
' event-arguments type named after the same operation, so the compiler rejects a handler written
' for one operation when it is attached to another operation's event. Nothing here holds state or
' runs logic; the delegates only fix the shape that subscribing code must match.
Namespace br.com.el.nfse00

    ''' <summary>
    ''' Cancellation handler whose payload type is tied by name to this operation, which is why the
    ''' motivo variant below needs a delegate of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseEnvioCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseMotivoEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseMotivoEnvioCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarCnaeCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarCnaeCompletedEventArgs)

    ''' <summary>
    ''' Lot consultation by content and, two entries below, by status are separate delegates because
    ''' .NET delegate types are nominal: identical shapes still do not convert into one another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsEnvioCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseEnvioCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseRpsEnvioCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarSituacaoLoteRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRpsEnvioCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarUltimaRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarUltimaRpsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarUltimoLoteCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarUltimoLoteCompletedEventArgs)

    ''' <summary>
    ''' Completion of the lot submission call; its arguments type is matched by name inside this
    ''' namespace first, so a same-named type elsewhere is not picked up.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub EnviarLoteRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As EnviarLoteRpsEnvioCompletedEventArgs)

    ''' <summary>
    ''' The three service-listing delegates differ only in their arguments type, which keeps the
    ''' result of each listing typed separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ListarServicos116MunicipalCompletedEventHandler(ByVal sender As Object, ByVal e As ListarServicos116MunicipalCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ListarServicosMunicipaisCompletedEventHandler(ByVal sender As Object, ByVal e As ListarServicosMunicipaisCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ListarServicosMunicipaisPrestadorCompletedEventHandler(ByVal sender As Object, ByVal e As ListarServicosMunicipaisPrestadorCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ValidarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ValidarLoteRpsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub autenticarContribuinteCompletedEventHandler(ByVal sender As Object, ByVal e As autenticarContribuinteCompletedEventArgs)

    ''' <summary>
    ''' Unlike most of the others, this uses the plain AsyncCompletedEventArgs, so a handler gets
    ''' only Error, Cancelled and UserState and no typed result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub fecharConexaoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    ''' <summary>
    ''' Same plain arguments as the connection-close handler: completion can report failure or
    ''' cancellation but carries no value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub finalizarSessaoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub requisitarAidfCompletedEventHandler(ByVal sender As Object, ByVal e As requisitarAidfCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub validarAidfCompletedEventHandler(ByVal sender As Object, ByVal e As validarAidfCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub verificarContribuinteCompletedEventHandler(ByVal sender As Object, ByVal e As verificarContribuinteCompletedEventArgs)

    ''' <summary>
    ''' A new delegate added here must name an arguments type that resolves in this namespace or is
    ''' fully qualified, as the two plain ones are.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub verificarEmpresaCompletedEventHandler(ByVal sender As Object, ByVal e As verificarEmpresaCompletedEventArgs)

End Namespace
