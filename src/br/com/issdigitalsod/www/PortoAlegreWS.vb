' Declares one completion-handler signature per operation of an asynchronous web service client,
' each taking the sender and an arguments type named after that operation. Only the shapes of the
' handlers are fixed here; no state or logic is involved.
Namespace br.com.issdigitalsod.www

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub cancelarCompletedEventHandler(ByVal sender As Object, ByVal e As cancelarCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub consultarLoteCompletedEventHandler(ByVal sender As Object, ByVal e As consultarLoteCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub consultarNFSeRpsCompletedEventHandler(ByVal sender As Object, ByVal e As consultarNFSeRpsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub consultarNotaCompletedEventHandler(ByVal sender As Object, ByVal e As consultarNotaCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub consultarSequencialRpsCompletedEventHandler(ByVal sender As Object, ByVal e As consultarSequencialRpsCompletedEventArgs)

    ''' <summary>
    ''' Submission and the enviarSincrono variant below get separate delegates, so their handlers
    ''' and result types never mix even though both report a finished asynchronous call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub enviarCompletedEventHandler(ByVal sender As Object, ByVal e As enviarCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub enviarSincronoCompletedEventHandler(ByVal sender As Object, ByVal e As enviarSincronoCompletedEventArgs)

    ''' <summary>
    ''' The test submission has its own delegate and arguments type as well.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub testeEnviarCompletedEventHandler(ByVal sender As Object, ByVal e As testeEnviarCompletedEventArgs)

End Namespace
