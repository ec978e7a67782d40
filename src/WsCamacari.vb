' Talks to a municipal NFS-e SOAP service with version 2.01 headers, using one reused generated
' proxy that SetupWS reconfigures before every call. The constructor starts in homologation mode
' and fixes the header. Each operation sends the header plus the caller's XML, stores the reply in
' xmlOut, and reports failures through msgError and a False return. Some operations share a
' service method: both NFS-e queries go to ConsultarNfsePorRps, and both batch queries go to
' ConsultarLoteRps.
Imports System.IO
Imports System.Xml
Imports System.Web.Services.Protocols
Imports System.Net
Imports System.Security.Cryptography.X509Certificates

Public Class WsCamacari
    Inherits WS

    Dim temp As Boolean = False

    Dim oCertificateSelector As CertificateSelector, xmlMsgCabecalho As String
    Dim methods As InteropNFSe.sefazweb.camacari.ba.gov.br.NfseWSService
    Private Sub SetupWS(service As InteropNFSe.sefazweb.camacari.ba.gov.br.NfseWSService)
        ' Homologation targets a fixed numeric host and production a named host, and both use
        ' plain HTTP rather than HTTPS.
        If Me.isHomologacao Then
            url = "http://201.18.232.29/nfse/ws/"
        Else
            url = "http://sefazweb.camacari.ba.gov.br/nfse/ws"
        End If

        service.ClientCertificates.Clear()
        ' Timeout is in milliseconds, so a call may run up to 400 seconds before the exception
        ' lands in msgError.
        service.Timeout = 400000

        service.ClientCertificates.Add(oCertificateSelector.GetCertificate)

        service.PreAuthenticate = True
        service.Url = url
        service.Proxy = WebProxy.GetDefaultProxy
        If Me.proxyUser.Length > 0 Then
            service.Proxy.Credentials = New Net.NetworkCredential(Me.proxyUser, Me.proxyPassword)
        End If
    End Sub
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        methods = New InteropNFSe.sefazweb.camacari.ba.gov.br.NfseWSService
        Me.oCertificateSelector = oCertificateSelector
        ' Starts in homologation; callers switch to production by clearing isHomologacao before
        ' the first call.
        Me.isHomologacao = True
        'atencao a versao do servidor
        xmlMsgCabecalho = "<cabecalho><versaoDados>2.01</versaoDados><versao>2.01</versao></cabecalho>"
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
            ' Uses the by-RPS query, the same call as ConsultaNfseRPS, so xmlIn must be shaped for
            ' that request.
            xmlOut = methods.ConsultarNfsePorRps(xmlMsgCabecalho, xmlIn)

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

    ''' <summary>
    ''' Serialises the document through OuterXml and reads it back from a StringReader. The returned
    ''' reader stays open and belongs to the caller to dispose.
    ''' </summary>
    Public Function XmlToReader(ByVal objXml As XmlDocument) As XmlReader
        Dim objStringReader As New StringReader(objXml.OuterXml)
        Dim objReader As XmlReader = XmlReader.Create(objStringReader)
        Return objReader
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            ' Calls the same ConsultarLoteRps as ConsultaLoteRPS, so the same xmlIn gets the same
            ' kind of reply from both.
            xmlOut = methods.ConsultarLoteRps(xmlMsgCabecalho, xmlIn)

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
