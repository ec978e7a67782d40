' Declares the two completion-handler signatures, for cancelling and for issuing, each bound to
' its own arguments type in this namespace.
Namespace br.com.nfeosasco.www

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelarCompletedEventHandler(ByVal sender As Object, ByVal e As CancelarCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub EmitirCompletedEventHandler(ByVal sender As Object, ByVal e As EmitirCompletedEventArgs)

End Namespace
