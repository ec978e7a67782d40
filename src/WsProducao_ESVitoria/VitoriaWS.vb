Namespace WsProducao_ESVitoria

    ''' <summary>
    ''' It has the same name as the handler in WsProducaoMG_RibeiraoDasNeves, yet it is a distinct
    ''' type with its own argument class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNfseFaixaCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseFaixaCompletedEventArgs)

End Namespace
