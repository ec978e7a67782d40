' Connects to a municipal NFS-e SOAP service over TLS 1.2 with a client certificate, sending a
' version 1.00 header with every request. The constructor creates one generated proxy, starts in
' homologation mode and clears url. Before each call, SetupWs chooses the homologation or
' production endpoint and reapplies the certificate, proxy and protocol. Each public operation
' forwards the header and the caller's XML to one service method, storing the reply in xmlOut or
' the exception message in msgError.
Imports System.Web.Services.Protocols
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Text

Public Class WsConquista
    Inherits WS

    Dim oCertificateSelector As CertificateSelector, xmlMsgCabecalho As String
    Dim methods As InteropNFSe.br.com.webiss.vitoriaconquista.NfseServices
    ''' <summary>
    ''' Typed as SoapHttpClientProtocol, so it can configure any generated SOAP proxy, not only the
    ''' field declared below.
    ''' </summary>
    Private Sub SetupWs(service As SoapHttpClientProtocol)
        If Me.isHomologacao Then
            url = "https://www4.webiss.com.br/vitoriadaconquistaba_wsnfse_homolog/NfseServices.svc"
        Else
            url = "https://www4.webiss.com.br/vitoriadaconquistaba_wsnfse/NfseServices.svc"
        End If

        service.ClientCertificates.Clear()
        service.ClientCertificates.Add(oCertificateSelector.GetCertificate)
        service.PreAuthenticate = True
        service.Url = url
        ' Takes the proxy from the machine's system settings instead of the default proxy used
        ' elsewhere.
        service.Proxy = System.Net.WebRequest.GetSystemWebProxy
        ' Runs on every setup before the request is sent, so TLS 1.2 is requested for the call
        ' that follows.
        WS.SetSecurityProtocol(SecurityProtocolType.Tls12)
        If Me.proxyUser.Length > 0 Then
            service.Proxy.Credentials = New Net.NetworkCredential(Me.proxyUser, Me.proxyPassword)
        End If
    End Sub
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        methods = New InteropNFSe.br.com.webiss.vitoriaconquista.NfseServices
        Me.isHomologacao = True
        Me.oCertificateSelector = oCertificateSelector
        ' SetupWs rebuilds url on every call, so clearing it here only matters before the first
        ' request.
        Me.url = ""
        xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?><cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""1.00""><versaoDados>1.00</versaoDados></cabecalho>"
    End Sub

    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            xmlOut = methods.ConsultarLoteRps(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            xmlOut = methods.ConsultarNfse(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            xmlOut = methods.ConsultarNfsePorRps(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            ' The status query has its own service method here, separate from the batch query
            ' above.
            xmlOut = methods.ConsultarSituacaoLoteRps(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            xmlOut = methods.RecepcionarLoteRps(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            ' On failure the assignment never happens, so xmlOut still holds the previous reply.
            xmlOut = methods.CancelarNfse(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

End Class
