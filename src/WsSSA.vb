' Sends NFS-e requests to the Salvador web services, where each operation has its own SOAP
' endpoint. Each method builds a fresh proxy of its own type. SetupWs attaches the selected
' certificate, builds the full URL from the test or production prefix plus the operation's path,
' and records that URL in url. The reply XML is stored in xmlOut, or the exception message in
' msgError with a False result.
Imports System.Web.Services.Protocols
Imports System.Net
Imports System.Security.Cryptography.X509Certificates

Public Class WsSSA
    Inherits WS

    Private oCertificateSelector As CertificateSelector

    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        Me.isHomologacao = True
        ' url stays empty until the first call builds it.
        Me.url = ""
    End Sub


    Private Function GetCertificate() As X509Certificate2
        Return oCertificateSelector.GetCertificate
    End Function

    Private Sub SetupWs(ByVal ws As SoapHttpClientProtocol, ByVal urlSuffix As String)
        ' A new proxy is built for every call, so there is nothing to clear before Add.
        ws.ClientCertificates.Add(GetCertificate)
        ' GetUrlPrefix already sets url; the assignment below stores the same value again.
        ws.Url = GetUrlPrefix(urlSuffix)
        url = ws.Url
        ws.Proxy = WebProxy.GetDefaultProxy
        ' proxyUser must not be Nothing here, because its Length is read.
        If proxyUser.Length > 0 Then ws.Proxy.Credentials = New NetworkCredential(proxyUser, proxyPassword)
    End Sub

    Private Function GetUrlPrefix(ByVal suffix As String) As String
        If isHomologacao Then
            url = "https://notahml.salvador.ba.gov.br/rps/" & suffix
        Else
            url = "https://nfse.salvador.ba.gov.br/rps/" & suffix
        End If
        Return url
    End Function


    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            Dim ws As New br.gov.ba.salvador.sefaz.nfse.EnvioLoteRPS.EnvioLoteRPS()
            ' Path segments are passed with the exact letter case each endpoint expects.
            SetupWs(ws, "ENVIOLOTERPS/EnvioLoteRPS.svc")
            xmlOut = ws.EnviarLoteRPS(xmlIn)
            Return True
        Catch ex2 As TimeoutException
            msgError = "408" & ex2.Message
            Return False
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            Dim ws As New br.gov.ba.salvador.sefaz.nfse.ConsultaLoteRPS.ConsultaLoteRPS()
            SetupWs(ws, "ConsultaLoteRPS/ConsultaLoteRPS.svc")
            xmlOut = ws.ConsultarLoteRPS(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        Try
            Dim ws As New br.gov.ba.salvador.sefaz.nfse.ConsultaNfse.ConsultaNfse()
            SetupWs(ws, "ConsultaNfse/ConsultaNfse.svc")
            xmlOut = ws.ConsultarNfse(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        Try
            Dim ws As New br.gov.ba.salvador.sefaz.nfse.ConsultaNfseRPS.ConsultaNfseRPS()
            SetupWs(ws, "ConsultaNfseRPS/ConsultaNfseRPS.svc")
            xmlOut = ws.ConsultarNfseRPS(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            Dim ws As New br.gov.ba.salvador.sefaz.nfse.ConsultaSituacaoLoteRPS.ConsultaSituacaoLoteRPS()
            ' This endpoint's folder is upper case, like the batch submission endpoint's.
            SetupWs(ws, "CONSULTASITUACAOLOTERPS/ConsultaSituacaoLoteRPS.svc")
            xmlOut = ws.ConsultarSituacaoLoteRPS(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

End Class
