Namespace WsProducaoMG_RibeiraoDasNeves

    ''' <summary>
    ''' This is a separate type from the handler of the same name in WsProducao_ESVitoria, and the
    ''' two are not interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseFaixaCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseFaixaCompletedEventArgs)

End Namespace
