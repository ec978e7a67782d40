Option Strict Off
Option Explicit On

Namespace WebReferencePatoDeMinas

    ''' <summary>
    ''' Handler shape for the ConsultaEmpresa completion. A method must take exactly an Object
    ''' sender and this operation's own args type to be bound to it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaEmpresaCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaEmpresaCompletedEventArgs)

    ''' <summary>
    ''' Same shape for ProcessaRPS, but with its own args type, so a handler written for another
    ''' operation does not convert to this delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ProcessaRPSCompletedEventHandler(ByVal sender As Object, ByVal e As ProcessaRPSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ValidaNFeCompletedEventHandler(ByVal sender As Object, ByVal e As ValidaNFeCompletedEventArgs)

    ''' <summary>
    ''' ValidaRPSSerie and ValidaRPS further down are separate delegates with separate args types,
    ''' even though their names overlap.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ValidaRPSSerieCompletedEventHandler(ByVal sender As Object, ByVal e As ValidaRPSSerieCompletedEventArgs)

    ''' <summary>
    ''' Distinct from the ConsultaNFe delegate below; the two are not interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaNFeCanceladaCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaNFeCanceladaCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ValidaRPSCompletedEventHandler(ByVal sender As Object, ByVal e As ValidaRPSCompletedEventArgs)

    ''' <summary>
    ''' ProcessaRPSSerie takes its own args type, apart from ProcessaRPS.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ProcessaRPSSerieCompletedEventHandler(ByVal sender As Object, ByVal e As ProcessaRPSSerieCompletedEventArgs)

    ''' <summary>
    ''' EmiteNFe handlers receive EmiteNFeCompletedEventArgs only.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub EmiteNFeCompletedEventHandler(ByVal sender As Object, ByVal e As EmiteNFeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub ConsultaNFeCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultaNFeCompletedEventArgs)

    ''' <summary>
    ''' CancelaNFe handlers receive CancelaNFeCompletedEventArgs only.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CancelaNFeCompletedEventHandler(ByVal sender As Object, ByVal e As CancelaNFeCompletedEventArgs)

End Namespace
