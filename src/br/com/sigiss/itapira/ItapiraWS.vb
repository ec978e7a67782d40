Namespace br.com.sigiss.itapira

    ''' <summary>
    ''' CancelarNota, ConsultarNotaPrestador and ConsultarNotaValida each complete through their own
    ''' delegate and argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarNotaCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarNotaCompletedEventArgs)

    ''' <summary>
    ''' ConsultarNotaPrestador completions use this type. Its argument class binds within
    ''' br.com.sigiss.itapira, and the sender arrives as Object, so reaching the proxy needs a cast.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNotaPrestadorCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNotaPrestadorCompletedEventArgs)

    ''' <summary>
    ''' Completion signature for ConsultarNotaValida. As a delegate type it can hold several
    ''' handlers, each called in turn with the same argument object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultarNotaValidaCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNotaValidaCompletedEventArgs)

End Namespace
