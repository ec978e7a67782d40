' Declares twenty-one completion-callback delegate types, one per remote operation, each fixing
' the signature of a method that handles that operation's completion. Nineteen of them pass an
' operation-specific args object to the handler. fecharConexao and finalizarSessao instead pass
' the plain AsyncCompletedEventArgs, which carries only error, cancellation and user state. The
' delegates hold no state and impose no call order.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace br.gov.ba.serrinha.www
    
    ''' <summary>
    ''' CancelarNfseEnvio and CancelarNfseMotivoEnvio are distinct operations, so each has its own
    ''' handler type and args class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub CancelarNfseEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseEnvioCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub CancelarNfseMotivoEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseMotivoEnvioCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarCnaeCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarCnaeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarLoteRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsEnvioCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarNfseEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseEnvioCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarNfseRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseRpsEnvioCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarSituacaoLoteRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRpsEnvioCompletedEventArgs)
    
    ''' <summary>
    ''' ConsultarUltimaRps and ConsultarUltimoLote drop the Envio suffix used by the neighbouring
    ''' query delegates. Their args classes follow the same naming, so renaming one side alone
    ''' breaks the build.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarUltimaRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarUltimaRpsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarUltimoLoteCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarUltimoLoteCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub EnviarLoteRpsEnvioCompletedEventHandler(ByVal sender As Object, ByVal e As EnviarLoteRpsEnvioCompletedEventArgs)
    
    ''' <summary>
    ''' Three service-listing delegates follow, each with its own args class, even though they share
    ''' the same sender-plus-args shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ListarServicos116MunicipalCompletedEventHandler(ByVal sender As Object, ByVal e As ListarServicos116MunicipalCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ListarServicosMunicipaisCompletedEventHandler(ByVal sender As Object, ByVal e As ListarServicosMunicipaisCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ListarServicosMunicipaisPrestadorCompletedEventHandler(ByVal sender As Object, ByVal e As ListarServicosMunicipaisPrestadorCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ValidarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ValidarLoteRpsCompletedEventArgs)
    
    ''' <summary>
    ''' From here the names start lowercase and are used as written; each must stay in step with the
    ''' args class name it refers to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub autenticarContribuinteCompletedEventHandler(ByVal sender As Object, ByVal e As autenticarContribuinteCompletedEventArgs)
    
    ''' <summary>
    ''' Uses System.ComponentModel.AsyncCompletedEventArgs directly, so the handler gets only Error,
    ''' Cancelled and UserState and no result value. Check Error before treating the call as done.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub fecharConexaoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' Takes the same base args as the delegate above: completion reports success, failure or
    ''' cancellation but carries no returned data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub finalizarSessaoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub requisitarAidfCompletedEventHandler(ByVal sender As Object, ByVal e As requisitarAidfCompletedEventArgs)
    
    ''' <summary>
    ''' Distinct from requisitarAidf above and with its own args type, so requesting and validating
    ''' completions need separate handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub validarAidfCompletedEventHandler(ByVal sender As Object, ByVal e As validarAidfCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub verificarContribuinteCompletedEventHandler(ByVal sender As Object, ByVal e As verificarContribuinteCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub verificarEmpresaCompletedEventHandler(ByVal sender As Object, ByVal e As verificarEmpresaCompletedEventArgs)
    
End Namespace
