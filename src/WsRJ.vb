''' <summary>
''' Client for Rio de Janeiro (Nota Carioca). Each operation takes the request document alone, with
''' no separate header, and returns the reply document.
''' </summary>
Public Class WsRJ
    Inherits WS

    ''' <summary>
    ''' The selector shared with the control; SetupWS asks it for the certificate on every call, so
    ''' a certificate chosen later is used by the next operation.
    ''' </summary>
    Private oCertificateSelector As CertificateSelector
    ''' <summary>
    ''' One proxy instance serves every operation; SetupWS reconfigures it each time instead of a
    ''' new one being built.
    ''' </summary>
    Private methods As New br.gov.rio.notacarioca.Nfse

    ''' <summary>
    ''' Runs before each call, so the URL follows isHomologacao at that moment. The production URL
    ''' is the web reference's own; the test service has the same path on the homologacao host.
    ''' </summary>
    Private Sub SetupWS(ByVal ws As br.gov.rio.notacarioca.Nfse)
        If isHomologacao Then
            url = "https://homologacao.notacarioca.rio.gov.br/WSNacional/nfse.asmx"
        Else
            url = "https://notacarioca.rio.gov.br/WSNacional/nfse.asmx"
        End If

        ' Clear before Add so the reused proxy carries only the current certificate, not one left
        ' from each earlier call.
        ws.ClientCertificates.Clear()
        ws.ClientCertificates.Add(oCertificateSelector.GetCertificate)
        ws.PreAuthenticate = True

        ws.Url = url
        ws.Proxy = System.Net.WebProxy.GetDefaultProxy()
        SetSecurityProtocol(System.Net.SecurityProtocolType.Tls12)

        ' An empty proxyUser leaves the default proxy without explicit credentials.
        If proxyUser.Length > 0 Then ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
    End Sub

    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        ' New instances start on the homologacao host; production needs isHomologacao set to False
        ' before the first call.
        isHomologacao = True
    End Sub

    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)

            ' On success the reply replaces xmlOut; on an exception msgError takes its message and
            ' xmlOut keeps whatever the last successful call left there.
            xmlOut = methods.ConsultarLoteRps(xmlIn)
            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)

            xmlOut = methods.ConsultarNfse(xmlIn)
            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)

            ' The RPS query maps to the service's ConsultarNfsePorRps operation.
            xmlOut = methods.ConsultarNfsePorRps(xmlIn)
            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)

            xmlOut = methods.ConsultarSituacaoLoteRps(xmlIn)
            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)

            ' Sending a lot maps to RecepcionarLoteRps, with the same xmlOut and msgError rule as
            ' ConsultaLoteRPS.
            xmlOut = methods.RecepcionarLoteRps(xmlIn)
            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methods)

            ' Cancelling maps to CancelarNfse; xmlIn is passed through unchanged, so it must
            ' already be the complete request document.
            xmlOut = methods.CancelarNfse(xmlIn)
            Return True
        Catch e As Exception
            msgError = e.Message
            Return False
        End Try
    End Function

End Class
