' Sends NFS-e requests for Cuiaba to a single reused SOAP proxy, calling one proxy method per
' operation with the XML body as the only argument. Each operation first runs SetupWS, which picks
' the test or production endpoint from isHomologacao at call time, replaces the client certificate
' and applies the default proxy. The reply text goes to xmlOut; any exception is caught, its
' message stored in msgError, and False returned.
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports InteropNFSe.br.com.issnetonline.www

Public Class WsCuiaba
  Inherits WS

  Private oCertificateSelector As CertificateSelector
  Private methods As New br.com.issnetonline.www.Servicos

  Private Sub SetupWS(ByVal ws As br.com.issnetonline.www.Servicos)
    If isHomologacao Then
      url = "http://www.issnetonline.com.br/webserviceabrasf/homologacao/servicos.asmx"
    Else
      url = "http://www.issnetonline.com.br/webserviceabrasf/cuiaba/servicos.asmx"
    End If

    ' Clear comes before Add because the same proxy object is set up again on every call; without
    ' it, each call would add another certificate.
    ws.ClientCertificates.Clear()
    ws.ClientCertificates.Add(oCertificateSelector.GetCertificate)
    ws.PreAuthenticate = True

    ws.Url = url
    ws.Proxy = System.Net.WebProxy.GetDefaultProxy()

    ' Credentials are applied only when proxyUser is non-empty; proxyUser must not be Nothing,
    ' since its Length is read.
    If proxyUser.Length > 0 Then ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
  End Sub

  Public Sub New(ByVal oCertificateSelector As CertificateSelector)
    Me.oCertificateSelector = oCertificateSelector
    ' Defaults to the test endpoint until a caller sets isHomologacao to False.
    isHomologacao = True
  End Sub

  Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.ConsultarLoteRps(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.ConsultarNfse(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.ConsultarNFSePorRPS(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.ConsultarSituacaoLoteRPS(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.RecepcionarLoteRps(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.CancelarNfse(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

End Class
