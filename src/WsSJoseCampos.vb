' Sends NFS-e batch, query and cancel requests to a municipal SOAP service through one reusable
' proxy held in methods. Each public operation first runs SetupWS, which points the proxy at the
' test or production host and attaches the current certificate. It then calls the V3 operation
' with cabecalho and the caller's XML. The reply goes to xmlOut; if the call throws, the message
' goes to msgError and the method returns False. A certificate must be selected before any call,
' because it is read at setup time.
Imports System.Web.Services.Protocols
Imports System.ServiceModel

Public Class WsSJoseCampos
    Inherits WS

    Private oCertificateSelector As CertificateSelector
    Private methods As New br.gov.sp.sjc.homol_notajoseense.NotaFiscalSoap


    Private Sub SetupWS(ByVal ws As br.gov.sp.sjc.homol_notajoseense.NotaFiscalSoap)
        ' isHomologacao is checked on every call, so switching it between calls changes the target
        ' host.
        If isHomologacao Then
            url = "https://homol-notajoseense.sjc.sp.gov.br/notafiscal-ws/NotaFiscalSoap"
        Else
            url = "https://notajoseense.sjc.sp.gov.br/notafiscal-ws/NotaFiscalSoap"
        End If
        ' methods is reused, so without Clear each call would add another copy of the certificate.
        ws.ClientCertificates.Clear()
        ws.ClientCertificates.Add(oCertificateSelector.GetCertificate)
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = Net.WebProxy.GetDefaultProxy
        ' proxyUser must not be Nothing here, since .Length is read; credentials are set only for
        ' a non-empty user.
        If proxyUser.Length > 0 Then ws.Proxy.Credentials = New Net.NetworkCredential(proxyUser, proxyPassword)
    End Sub


    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        ' Starts against the test host; callers set isHomologacao to False for production.
        Me.isHomologacao = True
    End Sub


    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.ConsultarNfsePorRpsV3(cabecalho, xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.ConsultarSituacaoLoteRpsV3(cabecalho, xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.RecepcionarLoteRpsV3(cabecalho, xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        ' Fails at once with this message and never contacts the service.
        msgError = "Método 'ConsultaNfse' não desenvolvido para seu município."
        Return False
    End Function

    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.ConsultarLoteRpsV3(cabecalho, xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.CancelarNfseV3(cabecalho, xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function
End Class
