''' <summary>
''' Sends NFS-e XML requests to one municipal SOAP service through a single shared proxy instance:
''' lot submission, lot and note queries, and cancellation. Every operation first calls SetupWS,
''' which picks the homologation or production host from isHomologacao and reattaches the
''' certificate and proxy. It then passes the fixed version 2.02 header with the caller's XML and
''' stores the reply string in xmlOut. On any exception the operation returns False with the message
''' in msgError, and xmlOut keeps whatever it held before.
''' </summary>
Public Class WsItabuna
    Inherits WS

    Dim temp As Boolean = False

    Private oCertificateSelector As CertificateSelector

    Dim xmlMsgCabecalho As String

    Dim methods As br.com.webiss.www5.NfseWSService = New br.com.webiss.www5.NfseWSService

    ''' <summary>
    ''' Runs before every call, so a change to isHomologacao or the proxy credentials made after
    ''' construction applies to the next operation. Clear stops certificates from piling up on the
    ''' shared methods instance across calls.
    ''' </summary>
    Private Sub SetupWS(ws As br.com.webiss.www5.NfseWSService)
        If isHomologacao Then
            url = "https://homologacao.webiss.com.br/ws/nfse.asmx"
        Else
            url = "https://itabunaba.webiss.com.br/ws/nfse.asmx"
        End If

        With ws
            .ClientCertificates.Clear()
            .ClientCertificates.Add(oCertificateSelector.GetCertificate)
            .PreAuthenticate = True
            .Url = url
            .Proxy = System.Net.WebProxy.GetDefaultProxy()

            SetSecurityProtocol(Net.SecurityProtocolType.Tls12)

            ' Credentials are set only when proxyUser is non-empty. proxyUser must not be Nothing
            ' here; any exception thrown in this setup is caught by the calling operation, which
            ' reports it as False with msgError set.
            If proxyUser.Length > 0 Then
                .Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
            End If
        End With
    End Sub

    Sub New(oCertificateSelector As CertificateSelector)
        ' Starts in homologation mode, so callers must set isHomologacao to False before an
        ' operation to reach the production host.
        Me.oCertificateSelector = oCertificateSelector
        'Default
        Me.isHomologacao = True
        ' Sent unchanged as the first argument of every request, declaring layout version 2.02
        ' both in the versao attribute and in versaoDados.
        Me.xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?>" &
                             "<cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" " &
                             "versao=""2.02"">" &
                                "<versaoDados>2.02</versaoDados>" &
                             "</cabecalho>"
    End Sub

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

    Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            Me.xmlOut = methods.ConsultarNfseServicoPrestado(Me.xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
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

    Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            Me.xmlOut = methods.ConsultarLoteRps(Me.xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
    End Function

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
