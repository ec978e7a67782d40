' Calls a set of single-purpose municipal endpoints, each a separate generated proxy created
' inside the method that uses it and exposing one Execute method. Each such method first sets the
' inherited url, and SetupWS then copies it onto the proxy together with the certificate, a
' 400-second timeout and the proxy credentials. Batch sending and cancellation go only through the
' two extra public methods, and the overridden versions always fail with a message naming them.
' The batch and status queries are not supported.
Imports System.Web.Services.Protocols
Imports System.Net
Imports System.Security.Cryptography.X509Certificates

Public Class WsPridemex
    Inherits WS
    Dim oCertificateSelector As CertificateSelector
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
    End Sub
    ''' <summary>
    ''' Accepts HttpWebClientProtocol so the three unrelated generated proxies can share one setup.
    ''' It reads url instead of choosing an endpoint, so isHomologacao plays no part here.
    ''' </summary>
    Private Sub SetupWS(service As HttpWebClientProtocol)
        service.ClientCertificates.Clear()
        ' Timeout is in milliseconds, which is 400 seconds per call.
        service.Timeout = 400000
        service.ClientCertificates.Add(oCertificateSelector.GetCertificate)
        service.PreAuthenticate = True
        service.Url = url
        service.Proxy = WebProxy.GetDefaultProxy
        If Me.proxyUser.Length > 0 Then
            service.Proxy.Credentials = New Net.NetworkCredential(Me.proxyUser, Me.proxyPassword)
        End If
    End Sub

    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        ' Not supported for this service: returns False unconditionally with an explanatory
        ' message.
        msgError = "Método não implementado (PRIDEMEX)"
        Return False
    End Function

    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Try
            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        ' A new proxy is created on each call, so no settings carry over between requests.
        Dim methods As New InteropNFSe.ws_isscecam_consultar_nfse_rps.ConsultarNfsePorRps ' ** PRODUÇÃO
        Try
            ' Must run before SetupWS, which copies url onto the proxy; reversing the two steps
            ' would send the request to whatever address url held before.
            url = "https://ibiuna.cidadeonline.inf.br/abrasf/aconsultarnfseporrps.aspx"
            SetupWS(methods)
            xmlOut = methods.Execute(xmlIn)
            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function
    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        msgError = "Método não implementado (PRIDEMEX)"
        Return False
    End Function

    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        ' Always fails; batches are sent only through EnviarLoteRpsPridemex.
        msgError = "Envio de lote deve ser realizado pelo método: EnviarLoteRpsPridemex"
        Return False
    End Function

    ''' <summary>
    ''' Synchronous batch reception: the service reply is stored in xmlOut within this one call.
    ''' </summary>
    Public Function EnviarLoteRpsPridemex(cnpj As String, xmlIn As String) As Boolean
        Dim methods As New InteropNFSe.ws_isscecam_enviar_rps.RecepcionarLoteRpsSincrono ' ** PRODUÇÃO
        Try
            url = "https://ibiuna.cidadeonline.inf.br/abrasf/arecepcionarloterpssincrono.aspx"
            SetupWS(methods)
            xmlOut = methods.Execute(xmlIn)
            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(xmlIn As String) As Boolean
        ' Always fails; cancellation goes only through CancelarNFsePridemex.
        msgError = "Cancelamento de NFS-e deve ser realizado pelo método: CancelarNFsePridemex"
        Return False
    End Function

    ''' <summary>
    ''' Follows the same steps as EnviarLoteRpsPridemex, but against the cancellation endpoint.
    ''' </summary>
    Public Function CancelarNFsePridemex(cnpj As String, xmlIn As String) As Boolean
        Dim methods As New InteropNFSe.ws_isscecam_cancelar_nfse.CancelarNfse
        Try
            url = "https://ibiuna.cidadeonline.inf.br/abrasf/acancelarnfse.aspx"
            SetupWS(methods)
            xmlOut = methods.Execute(xmlIn)
            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

End Class
