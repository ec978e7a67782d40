''' <summary>
''' Client for Ribeirão das Neves (MG). It keeps one proxy for production and one for homologation,
''' and every call picks one of them from isHomologacao. Each operation sends the cabecalho header
''' and the request document.
''' </summary>
Public Class WsRibeiraoDasNeves
    Inherits WS

    Private oCertificateSelector As CertificateSelector

    Private methods As New WsProducaoMG_RibeiraoDasNeves.NfseWebService
    Private methodsHomologacao As New WsHomologacaoMG_RibeiraoDasNeves.NfseWebService

    ''' <summary>
    ''' Configures only the proxy that matches isHomologacao and sets the inherited url field. The
    ''' URLs are the two web references' own.
    ''' </summary>
    Private Sub SetupWS()
        Dim ws As System.Web.Services.Protocols.SoapHttpClientProtocol
        If Me.isHomologacao Then
            url = "http://webservice.ereceita.net.br/ws/ribeiraodasneves/wsHomologacao.php"
            ws = methodsHomologacao
        Else
            url = "http://webservice.ereceita.net.br/ws/ribeiraodasneves/wsProducao.php"
            ws = methods
        End If
        ' Clear before Add so that the reused proxy keeps a single certificate.
        ws.ClientCertificates.Clear()
        ws.ClientCertificates.Add(oCertificateSelector.GetCertificate())
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = System.Net.WebProxy.GetDefaultProxy()
        If (proxyUser.Length > 0) Then
            ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If
    End Sub

    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        ' Starts in homologation. Callers must set isHomologacao to False to reach production.
        Me.isHomologacao = True
        ' ABRASF 2.02 header, sent with every operation. It is the public cabecalho field, so a
        ' caller can replace it.
        Me.cabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?><cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""2.02""><versaoDados>2.02</versaoDados></cabecalho>"
    End Sub

    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS()
            If isHomologacao Then
                xmlOut = methodsHomologacao.RecepcionarLoteRps(cabecalho, xmlIn)
            Else
                xmlOut = methods.RecepcionarLoteRps(cabecalho, xmlIn)
            End If
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPSSincrono(ByVal xmlIn As String) As Boolean
        Try
            SetupWS()
            If isHomologacao Then
                xmlOut = methodsHomologacao.RecepcionarLoteRpsSincrono(cabecalho, xmlIn)
            Else
                xmlOut = methods.RecepcionarLoteRpsSincrono(cabecalho, xmlIn)
            End If
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS()
            If isHomologacao Then
                xmlOut = methodsHomologacao.ConsultarLoteRps(cabecalho, xmlIn)
            Else
                xmlOut = methods.ConsultarLoteRps(cabecalho, xmlIn)
            End If
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        Try
            SetupWS()
            ' Invoices are queried through this service's range operation, so xmlIn must follow
            ' that request's layout.
            If isHomologacao Then
                xmlOut = methodsHomologacao.ConsultarNfseFaixa(cabecalho, xmlIn)
            Else
                xmlOut = methods.ConsultarNfseFaixa(cabecalho, xmlIn)
            End If
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS()
            If isHomologacao Then
                xmlOut = methodsHomologacao.ConsultarNfsePorRps(cabecalho, xmlIn)
            Else
                xmlOut = methods.ConsultarNfsePorRps(cabecalho, xmlIn)
            End If
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        ' The service has no situation query; the lot query answers with the lot's situation.
        msgError = "Utilize o método 'ConsultaLoteRPS'"
        Return False
    End Function

    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        Try
            SetupWS()
            If isHomologacao Then
                xmlOut = methodsHomologacao.CancelarNfse(cabecalho, xmlIn)
            Else
                xmlOut = methods.CancelarNfse(cabecalho, xmlIn)
            End If
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

End Class
