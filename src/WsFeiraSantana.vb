' Sends NFS-e requests for Feira de Santana through one reused SOAP proxy, pairing a fixed header
' XML with each request body. The constructor prepares the header. Every operation, cancellation
' included, calls SetupWS first, so the endpoint follows the current isHomologacao value, the
' client certificate is replaced and TLS 1.2 is requested. The service reply becomes xmlOut, and
' any exception ends as False with its message in msgError.
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports InteropNFSe.br.com.webiss.feiradesantanaba
Imports System.Net

Public Class WsFeiraSantana
  Inherits WS

  Private temp As Boolean = False

  Private oCertificateSelector As CertificateSelector
  Private xmlMsgCabecalho As String

  Private methods As New br.com.webiss.feiradesantanaba.NfseServices

  Private Sub SetupWS(ByVal ws As br.com.webiss.feiradesantanaba.NfseServices)
    If isHomologacao Then
      url = "https://feiradesantanaba.webiss.com.br/servicos/wsnfse_homolog/NfseServices.svc"
    Else
      url = "https://feiradesantanaba.webiss.com.br/servicos/wsnfse/NfseServices.svc"
    End If

    ' Clear comes before Add because the shared proxy is set up again on every call; without it,
    ' each call would add one more certificate.
    ws.ClientCertificates.Clear()
    ws.ClientCertificates.Add(oCertificateSelector.GetCertificate)
    ws.PreAuthenticate = True

    ws.Url = url
    ws.Proxy = System.Net.WebProxy.GetDefaultProxy()
    SetSecurityProtocol(System.Net.SecurityProtocolType.Tls12)

    ' Credentials are attached only for a non-empty proxyUser, which must not be Nothing because
    ' its Length is read.
    If proxyUser.Length > 0 Then ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
  End Sub

  Public Sub New(ByVal oCertificateSelector As CertificateSelector)
    Me.oCertificateSelector = oCertificateSelector
    isHomologacao = True
    ' The header carries data version 1.00 and is passed unchanged as the first argument of every
    ' call here, cancellation included.
    xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?><cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""1.00""><versaoDados>1.00</versaoDados></cabecalho>"
  End Sub

  Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.ConsultarLoteRps(xmlMsgCabecalho, xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.ConsultarNfse(xmlMsgCabecalho, xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.ConsultarNfsePorRps(xmlMsgCabecalho, xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.ConsultarSituacaoLoteRps(xmlMsgCabecalho, xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.RecepcionarLoteRps(xmlMsgCabecalho, xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      ' As with the other operations, a failed call leaves xmlOut unchanged from its previous
      ' value.
      xmlOut = methods.CancelarNfse(xmlMsgCabecalho, xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

End Class
