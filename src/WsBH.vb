' Sends NFS-e requests to a municipal SOAP service using a client certificate, reusing one
' generated proxy object for every operation. The constructor builds that proxy, stores the
' certificate selector and a fixed XML header, and starts in homologation mode. Each public
' operation first calls SetupWS, which picks the endpoint from isHomologacao and reapplies the
' certificate, URL and proxy. It then passes the header and the caller's XML to one service
' method. Replies go to xmlOut and exception messages to msgError, and the Boolean return tells
' the caller which one to read.
Imports System.Web.Services.Protocols
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Text

Public Class WsBH
    Inherits WS

    Dim temp As Boolean = False

    Dim oCertificateSelector As CertificateSelector, xmlMsgCabecalho As String
    Dim methods As InteropNFSe.br.gov.pbh.bhissdigital.NfseWSService
    ''' <summary>
    ''' Runs before every call, so a change to isHomologacao or to the proxy credentials takes
    ''' effect on the next request. Clearing first stops certificates from piling up on the reused
    ''' proxy.
    ''' </summary>
    Private Sub SetupWS(service As InteropNFSe.br.gov.pbh.bhissdigital.NfseWSService)
        If Me.isHomologacao Then
            url = "https://bhisshomologa.pbh.gov.br/bhiss-ws/nfse" '**HOMOLOGACAO
        Else
            url = "https://bhissdigital.pbh.gov.br/bhiss-ws/nfse" '**PRODUCAO
        End If

        service.ClientCertificates.Clear()
        ' GetCertificate is called on each setup, so a selector that returns a different
        ' certificate changes the identity used for the next call.
        service.ClientCertificates.Add(oCertificateSelector.GetCertificate)

        service.PreAuthenticate = True
        service.Url = url
        service.Proxy = WebProxy.GetDefaultProxy
        ' Credentials are set only for a non-empty user. Any exception thrown here reaches the
        ' calling operation's Try block and ends up in msgError.
        If Me.proxyUser.Length > 0 Then
            service.Proxy.Credentials = New Net.NetworkCredential(Me.proxyUser, Me.proxyPassword)
        End If
    End Sub
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        methods = New InteropNFSe.br.gov.pbh.bhissdigital.NfseWSService
        Me.oCertificateSelector = oCertificateSelector
        ' Homologation is the default, so callers must set isHomologacao to False before calling
        ' for production.
        Me.isHomologacao = True
        ' Header sent unchanged with every request, declaring data version 1.00.
        xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?><cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""1.00""><versaoDados>1.00</versaoDados></cabecalho>"
    End Sub

    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.ConsultarLoteRps(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.ConsultarNfse(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.ConsultarNfsePorRps(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.ConsultarSituacaoLoteRps(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.RecepcionarLoteRps(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPSSincrono(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            ' The synchronous send maps to GerarNfse instead of the RecepcionarLoteRps method used
            ' by EnviarLoteRPS.
            xmlOut = methods.GerarNfse(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            xmlOut = methods.CancelarNfse(xmlMsgCabecalho, xmlIn)

            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

End Class
