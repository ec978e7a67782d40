' Sends NFS-e batch, query and cancellation requests to a municipal service whose methods take
' only the caller's XML, with no separate header string. One generated proxy is created in the
' constructor, and SetupWS reconfigures it before each call, attaching the client certificate only
' when asked to. Every operation except ConsultarSequenciaRps asks for the certificate. Replies
' land in xmlOut and exception messages in msgError.
Imports System.Net
Imports System.Security.Cryptography.X509Certificates

Public Class WsCampoGrande
    Inherits WS
    Dim oCertificateSelector As CertificateSelector
    Dim methods As InteropNFSe.br.gov.ms.pmcg.issdigital.LoteRpsService
    ''' <summary>
    ''' Leaves isHomologacao as inherited, so the endpoint mode depends on what the caller sets
    ''' afterwards.
    ''' </summary>
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.methods = New InteropNFSe.br.gov.ms.pmcg.issdigital.LoteRpsService()
        Me.oCertificateSelector = oCertificateSelector
    End Sub
    ''' <summary>
    ''' isAssinado decides whether a certificate is attached. The list is cleared either way, so an
    ''' unsigned call never carries a certificate left over from an earlier signed call.
    ''' </summary>
    Private Sub SetupWS(service As InteropNFSe.br.gov.ms.pmcg.issdigital.LoteRpsService, isAssinado As Boolean)
        If Me.isHomologacao Then
            url = "" ' **HOMOLOGAÇÃO
        Else
            url = "http://issdigital.pmcg.ms.gov.br/WsNFe2/LoteRps.jws" ' **PRODUÇÃO
        End If

        service.ClientCertificates.Clear()
        If isAssinado Then
            service.ClientCertificates.Add(oCertificateSelector.GetCertificate)
        End If

        service.PreAuthenticate = True
        service.Url = url
        ' Uses the application's default proxy, with explicit credentials added below only when a
        ' proxy user is configured.
        service.Proxy = WebRequest.DefaultWebProxy
        If Me.proxyUser.Length > 0 Then
            service.Proxy.Credentials = New Net.NetworkCredential(Me.proxyUser, Me.proxyPassword)
        End If
    End Sub

    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            xmlOut = methods.consultarLote(xmlIn)

            Return True
        Catch e As Exception
            ' The caller sees False and reads only this message; the exception itself is
            ' discarded.
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            xmlOut = methods.consultarNota(xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            xmlOut = methods.consultarNFSeRps(xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            ' The status query shares consultarLote with ConsultaLoteRPS.
            xmlOut = methods.consultarLote(xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            xmlOut = methods.enviar(xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultarSequenciaRps(xmlIn As String) As Boolean
        Try
            ' Passes False, so this is the only request sent without the client certificate.
            SetupWS(methods, False)
            xmlOut = methods.consultarSequencialRps(xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            xmlOut = methods.cancelar(xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
        End Try
    End Function

    Public Overrides Function EnviarLoteRPSSincrono(xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            ' The synchronous send uses enviarSincrono, while EnviarLoteRPS uses the enviar
            ' method.
            xmlOut = methods.enviarSincrono(xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

End Class
