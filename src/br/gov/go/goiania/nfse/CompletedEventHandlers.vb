' Declares the two completion-callback delegates for this namespace; with no Imports, each
' attribute is written fully qualified.
Option Strict Off
Option Explicit On

Namespace br.gov.go.goiania.nfse
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>  _
    Public Delegate Sub ConsultarNfseRpsCompletedEventHandler(ByVal sender As Object, ByVal e As ConsultarNfseRpsCompletedEventArgs)
    ''' <summary>
    ''' Implicit line continuation carries this attribute to the next line.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub GerarNfseCompletedEventHandler(ByVal sender As Object, ByVal e As GerarNfseCompletedEventArgs)

    
End Namespace
