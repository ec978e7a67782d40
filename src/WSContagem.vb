' Sends NFS-e XML requests to the Contagem municipal service and stores the raw reply in the
' inherited xmlOut. Two SOAP proxies live as long as the object: one handles lot submission and
' cancellation, and the other handles queries. Every public operation first calls SetupWS on the
' proxy it uses. SetupWS reads isHomologacao at that moment to choose the test or production
' endpoint, so the flag may be changed between calls. Failures never escape: the exception message
' goes to msgError and the method returns False.
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports InteropNFSe.br.gov.mg.contagem.nfse

Public Class WSContagem
  Inherits WS

  Private oCertificateSelector As CertificateSelector
  Private xmlMsgCabecalho As String

  ''' <summary>
  ''' Both proxies are created once and reused by every call, which is why SetupWS clears the
  ''' certificate list before adding one.
  ''' </summary>
  Private methods As New br.gov.mg.contagem.nfse.basic_INFSEGeracao
  Private methodsC As New br.gov.mg.contagem.nfse.basic_INFSEConsultas

  Public Sub New(ByVal oCertificateSelector As CertificateSelector)
    Me.oCertificateSelector = oCertificateSelector
    ' Starts in the test environment; a caller must set isHomologacao to False before calling an
    ' operation to reach production.
    isHomologacao = True
  End Sub

  Private Sub SetupWS(ByVal ws As System.Web.Services.Protocols.SoapHttpClientProtocol)
    If isHomologacao Then
      url = "http://teste.contagem.mg.gov.br/nfsewsteste/services.svc"
    Else
      url = "http://nfse.contagem.mg.gov.br/NFSEWS/Services.svc"
    End If

    ws.ClientCertificates.Clear()
    ws.ClientCertificates.Add(oCertificateSelector.GetCertificate)
    ws.PreAuthenticate = True

    ws.Url = url
    ws.Proxy = System.Net.WebProxy.GetDefaultProxy()

    If proxyUser.Length > 0 Then ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
  End Sub

  Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methodsC)

      ' xmlOut is assigned only after the call returns, so on failure it keeps whatever the
      ' previous operation left there.
      xmlOut = methodsC.ConsultarLoteRps(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methodsC)

      xmlOut = methodsC.ConsultarNfse(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methodsC)

      xmlOut = methodsC.ConsultarNfsePorRps(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methodsC)

      xmlOut = methodsC.ConsultarSituacaoLoteRps(xmlIn)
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
