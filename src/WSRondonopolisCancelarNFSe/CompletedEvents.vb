Option Strict Off
Option Explicit On

Namespace WSRondonopolisCancelarNFSe

    ''' <summary>
    ''' Handler signature for the completion of this service's asynchronous Execute call, receiving
    ''' ExecuteCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ExecuteCompletedEventHandler(ByVal sender As Object, ByVal e As ExecuteCompletedEventArgs)

End Namespace
