' Sends NFS-e requests to an issdigitalsod SOAP endpoint through one reusable LoteRpsService
' proxy. Each operation runs SetupWS to choose the test or production URL and attach the selected
' certificate. It then passes the caller's XML straight to the matching service method and stores
' the reply in xmlOut. Errors are turned into msgError and a False result. Unlike the São José dos
' Campos client, no header argument is sent.
Imports System.Web.Services.Protocols
Imports System.ServiceModel

Public Class WsSP
    Inherits WS

    Private oCertificateSelector As CertificateSelector
    Private methods As New br.com.issdigitalsod.www.LoteRpsService

    Private Sub SetupWS(ByVal ws As br.com.issdigitalsod.www.LoteRpsService)
        ' Both hosts use plain http, while the client certificate is still attached.
        If isHomologacao Then
            url = "http://treinamento.dsfweb.com.br/WsNFe2/LoteRps.jws"
        Else
            url = "http://www.issdigitalsod.com.br/WsNFe2/LoteRps.jws"
        End If
        ' Clear keeps the certificate count at one across calls, because the proxy in methods is
        ' shared.
        ws.ClientCertificates.Clear()
        ws.ClientCertificates.Add(oCertificateSelector.GetCertificate)
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = Net.WebProxy.GetDefaultProxy
        ' proxyUser must not be Nothing, since its Length is read.
        If proxyUser.Length > 0 Then ws.Proxy.Credentials = New Net.NetworkCredential(proxyUser, proxyPassword)
    End Sub


    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        ' Defaults to the training host until isHomologacao is set to False.
        Me.isHomologacao = True
    End Sub


    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            ' Lot queries go to consultarLote.
            xmlOut = methods.consultarLote(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.cancelar(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.consultarNota(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.consultarNFSeRps(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            ' Sends the same request as ConsultaLoteRPS; both map to consultarLote.
            xmlOut = methods.consultarLote(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            ' enviar receives the whole batch XML as given.
            xmlOut = methods.enviar(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

End Class
