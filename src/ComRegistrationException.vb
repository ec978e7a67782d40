Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Permissions

''' <summary>
''' Exceção lançada quando tentamos chamar um método de componente de Interoperabilidade
''' do NFSe sem que o mesmo esteja devidamente registrado em nosso Banco de Dados.
''' </summary>
<Serializable()> _
Public Class ComRegistrationException : Inherits Exception

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Keeps the underlying failure as InnerException so callers can see why the registration check
    ''' failed.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub

End Class
