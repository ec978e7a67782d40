' Six namespaces each declare a delegate with the same name, ExecuteCompletedEventHandler, so only
' the namespace tells the handlers apart. Each refers unqualified to ExecuteCompletedEventArgs,
' which resolves to the type in that same namespace.
Namespace br.com.fisslex.sinop.ConsultarNfseRps

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ExecuteCompletedEventHandler(ByVal sender As Object, ByVal e As ExecuteCompletedEventArgs)

End Namespace

Namespace br.com.fisslex.sinop.LoteRpsConsultar

    ''' <summary>
    ''' Identical text to the delegate above but a distinct type; importing two of these namespaces
    ''' at once makes the bare name ambiguous.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ExecuteCompletedEventHandler(ByVal sender As Object, ByVal e As ExecuteCompletedEventArgs)

End Namespace

Namespace br.com.fisslex.sinop.LoteRpsEnvio

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ExecuteCompletedEventHandler(ByVal sender As Object, ByVal e As ExecuteCompletedEventArgs)

End Namespace

Namespace br.com.fisslex.sinop.NfseCancelar

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ExecuteCompletedEventHandler(ByVal sender As Object, ByVal e As ExecuteCompletedEventArgs)

End Namespace

Namespace br.com.fisslex.sinop.NfseConsulta

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ExecuteCompletedEventHandler(ByVal sender As Object, ByVal e As ExecuteCompletedEventArgs)

End Namespace

Namespace br.com.fisslex.sinop.SituacaoLoteRpsConsulta

    ''' <summary>
    ''' Qualify the namespace when subscribing if more than one of these services is in scope.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ExecuteCompletedEventHandler(ByVal sender As Object, ByVal e As ExecuteCompletedEventArgs)

End Namespace
