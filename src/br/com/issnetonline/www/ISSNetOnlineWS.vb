' Declares completion-handler signatures for an asynchronous web service client, one per
' operation, each pairing the sender with an arguments type of the same base name. Several names
' differ only slightly, so the exact name decides which arguments type a handler receives.
Namespace br.com.issnetonline.www

    ''' <summary>
    ''' ConsultaNFSePorRPS here and ConsultarNFSePorRPS below differ by one letter but are separate
    ''' delegates with separate arguments types; pick the one matching the event being subscribed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaNFSePorRPSCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaNFSePorRPSCompletedEventArgs)

    ''' <summary>
    ''' Same one-letter pairing as the RPS query: ConsultaSituacaoLoteRPS and
    ''' ConsultarSituacaoLoteRPS are not interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaSituacaoLoteRPSCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaSituacaoLoteRPSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNFSePorRPSCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNFSePorRPSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarSituacaoLoteRPSCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarSituacaoLoteRPSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarUrlVisualizacaoNfseCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarUrlVisualizacaoNfseCompletedEventArgs)

    ''' <summary>
    ''' The series variant of the viewing-URL query is a distinct type from the plain one above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarUrlVisualizacaoNfseSerieCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarUrlVisualizacaoNfseSerieCompletedEventArgs)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub RecepcionarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As RecepcionarLoteRpsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarLoteRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarLoteRpsCompletedEventArgs)

    ''' <summary>
    ''' Cancellation closes the list; like the rest it resolves its arguments type within this
    ''' namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNfseCompletedEventArgs)


End Namespace
