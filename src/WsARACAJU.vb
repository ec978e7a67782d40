' Sends NFS-e requests for the Aracaju service through one reused SOAP proxy, passing a fixed
' header XML alongside each request body. The constructor builds that header once. Every operation
' then calls SetupWS, which selects the test or production endpoint from isHomologacao, attaches
' the client certificate and proxy settings, and asks for TLS 1.2 before the request is sent.
' Replies go to xmlOut, and any exception becomes a False result with its message in msgError.
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports InteropNFSe.br.com.webiss.aracaju


Public Class WsARACAJU
  Inherits WS

  Private temp As Boolean = False

  Private oCertificateSelector As CertificateSelector
  Private xmlMsgCabecalho As String

  Private methods As New br.com.webiss.aracaju.NfseServices

  Private Sub SetupWS(ByVal ws As br.com.webiss.aracaju.NfseServices)
    If isHomologacao Then
      url = "https://www3.webiss.com.br/AracajuSE_wsNFSe_homolog/NfseServices.svc"
    Else
      url = "https://www3.webiss.com.br/AracajuSE_wsNFSe/NfseServices.svc"
    End If

    ws.ClientCertificates.Clear()
    ws.ClientCertificates.Add(oCertificateSelector.GetCertificate)
    ws.PreAuthenticate = True

    ws.Url = url
    ws.Proxy = System.Net.WebProxy.GetDefaultProxy()
    ' Invoked on every setup rather than once in the constructor.
    SetSecurityProtocol(System.Net.SecurityProtocolType.Tls12)

    If proxyUser.Length > 0 Then ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
  End Sub

  Public Sub New(ByVal oCertificateSelector As CertificateSelector)
    Me.oCertificateSelector = oCertificateSelector
    isHomologacao = True
    ' The header declares data version 1.00 in the ABRASF namespace. It is sent unchanged as the
    ' first argument of every service call, so any version change for this city is made here.
    xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?><cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""1.00""><versaoDados>1.00</versaoDados></cabecalho>"
  End Sub

  Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      ' On failure xmlOut is not touched, so callers must check the Boolean before reading it.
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

End Class
