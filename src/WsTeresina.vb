' Sends NFS-e requests to the Teresina issdigital endpoint through one shared LoteRpsService
' proxy. SetupWS picks the URL and attaches the selected certificate only when isAssinado is True.
' Of the operations here, only ConsultarSequenciaRps calls without a certificate. Each operation
' stores the reply in xmlOut, or the error message in msgError with a False result.
Imports System.Web.Services.Protocols
Imports System.ServiceModel

Public Class WsTeresina
    Inherits WS

    Private oCertificateSelector As CertificateSelector
    Private methods As New br.com.issdigitalsod.www.LoteRpsService

    Private Sub SetupWS(ByVal ws As br.com.issdigitalsod.www.LoteRpsService, ByVal isAssinado As Boolean)
        If isHomologacao Then
            ' In test mode the URL is empty, so every call fails and its exception message lands
            ' in msgError.
            url = "" 'esta sem url ainda
        Else
            url = "http://www.issdigitalthe.com.br/WsNFe2/LoteRps.jws"
        End If
        ' The proxy is shared, so the list is cleared on every call: an unsigned call sends no
        ' certificate.
        ws.ClientCertificates.Clear()
        If isAssinado Then
            ws.ClientCertificates.Add(oCertificateSelector.GetCertificate)
        End If
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = Net.WebProxy.GetDefaultProxy
        ' proxyUser must not be Nothing here, since its Length is read.
        If proxyUser.Length > 0 Then ws.Proxy.Credentials = New Net.NetworkCredential(proxyUser, proxyPassword)
    End Sub


    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        ' Unlike the other clients here, isHomologacao is not assigned, so the target depends on
        ' its existing value.
        Me.oCertificateSelector = oCertificateSelector
    End Sub


    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            xmlOut = methods.consultarLote(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            xmlOut = methods.cancelar(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        'OBS: usando como padrão o campo consultarNota
        '     Talvez mesmo WS
        Try
            SetupWS(methods, True)
            xmlOut = methods.consultarNota(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            xmlOut = methods.consultarNFSeRps(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            ' Same service call as ConsultaLoteRPS.
            xmlOut = methods.consultarLote(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            xmlOut = methods.enviar(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultarSequenciaRps(ByVal xmlIn As String) As Boolean
        Try
            ' The sequence query is sent without a client certificate.
            SetupWS(methods, False)
            xmlOut = methods.consultarSequencialRps(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function


    Public Overrides Function EnviarLoteRPSSincrono(xmlIn As String) As Boolean
        Try
            SetupWS(methods, True)
            ' enviarSincrono handles the batch in a single call, while EnviarLoteRPS uses enviar.
            xmlOut = methods.enviarSincrono(xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

End Class
