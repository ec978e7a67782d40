Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Client whose test address is the same as WsItabuna's; only the production address differs.
''' </summary>
Public Class WsLemagalhaes
    Inherits WS

    Dim temp As Boolean = False

    ''' <summary>
    ''' Supplies the client certificate that SetupWS reads on every call, so the selector passed to
    ''' the constructor must be usable before any operation runs.
    ''' </summary>
    Private oCertificateSelector As CertificateSelector

    Dim xmlMsgCabecalho As String

    ''' <summary>
    ''' Created once with the object and reused by every operation, so each operation runs SetupWS
    ''' on it first to refresh its URL, certificate, proxy and protocol.
    ''' </summary>
    Dim methods As br.com.ws.nfse.lemagalhaes.NfseWSService = New br.com.ws.nfse.lemagalhaes.NfseWSService

    ''' <summary>
    ''' The URL is picked from isHomologacao each time this runs, so changing isHomologacao after
    ''' construction takes effect on the next operation.
    ''' </summary>
    Private Sub SetupWS(ws As br.com.ws.nfse.lemagalhaes.NfseWSService)
        If isHomologacao Then
            url = "https://homologacao.webiss.com.br/ws/nfse.asmx"
        Else
            url = "https://luiseduardomagalhaesba.webiss.com.br/ws/nfse.asmx"
        End If

        With ws
            ' Clearing before adding keeps one certificate on the reused client across calls.
            .ClientCertificates.Clear()
            .ClientCertificates.Add(oCertificateSelector.GetCertificate)
            .PreAuthenticate = True
            .Url = url
            ' A new proxy on each setup; credentials are set only when proxyUser has text.
            .Proxy = System.Net.WebProxy.GetDefaultProxy()

            ' Runs inside SetupWS so every operation sets TLS 1.2 before its request goes out.
            SetSecurityProtocol(Net.SecurityProtocolType.Tls12)

            ' proxyUser must not be Nothing here, as .Length is read directly; an empty string
            ' leaves the default proxy without explicit credentials.
            If proxyUser.Length > 0 Then
                .Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
            End If
        End With
    End Sub

    ''' <summary>
    ''' The client starts in test mode; callers set isHomologacao to False for the production
    ''' endpoint.
    ''' </summary>
    Sub New(oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        'Default
        Me.isHomologacao = True
        ' ABRASF 2.02 header, the same one WsItabuna sends, passed as the first argument of every
        ' call.
        Me.xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?>" &
                             "<cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" " &
                             "versao=""2.02"">" &
                                "<versaoDados>2.02</versaoDados>" &
                             "</cabecalho>"
    End Sub

    ''' <summary>
    ''' On success, xmlOut holds the service reply and the result is True. Any exception, including
    ''' one raised in SetupWS, returns False with its message in msgError and leaves xmlOut
    ''' untouched.
    ''' </summary>
    Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            Me.xmlOut = methods.ConsultarLoteRps(Me.xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fails at once without contacting the service, putting a not-implemented message in msgError.
    ''' </summary>
    Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            Me.xmlOut = methods.ConsultarNfsePorRps(Me.xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Like ConsultaNfse, it returns False without any request.
    ''' </summary>
    Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    ''' <summary>
    ''' Follows the same True/xmlOut or False/msgError contract as ConsultaLoteRPS.
    ''' </summary>
    Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            Me.xmlOut = methods.RecepcionarLoteRps(Me.xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Follows the same contract, sending the cancellation request XML as given.
    ''' </summary>
    Overrides Function Cancelar(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            Me.xmlOut = methods.CancelarNfse(Me.xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
    End Function

End Class
