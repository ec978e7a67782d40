' Only ConsultaNfseRPS and EnviarLoteRPSSincrono reach the server through the NFSe proxy. Each
' runs SetupWS, sends the caller's XML alone with no separate header, and stores the raw reply in
' xmlOut. Every other override returns False at once with a message: the asynchronous ones point
' to a synchronous-mode setting, and cancellation is sent to the municipality's administrative
' process.
Imports InteropNFSe.br.gov.go.goiania.nfse

Public Class WsGoiania
    Inherits WS
    Dim oCertificateSelector As CertificateSelector

    Private xmlMsgCabecalho As String

    Dim methods As New br.gov.go.goiania.nfse.NFSe()

#Region "Métodos privados"

    Private Sub SetupWS(ByVal ws As br.gov.go.goiania.nfse.NFSe)

        If Me.isHomologacao Then

            url = ""

        Else

            url = "https://nfse.goiania.go.gov.br/ws/nfse.asmx"

        End If

        ws.ClientCertificates.Clear()
        ws.ClientCertificates.Add(oCertificateSelector.GetCertificate())
        ws.PreAuthenticate = True
        ws.Url = url
        ' Uses DefaultWebProxy. Debug.Print writes only in debug builds and logs the user name but
        ' not the password.
        ws.Proxy = System.Net.WebRequest.DefaultWebProxy
        If (proxyUser.Length > 0) Then
            Debug.Print("Proxy Credentials " + proxyUser)
            ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If

    End Sub

#End Region

#Region "Construtores"

    Public Sub New(ByVal oCertificateSelector As CertificateSelector)

        Me.oCertificateSelector = oCertificateSelector
        Me.isHomologacao = True

    End Sub


#End Region


#Region "Métodos NFSe"

    Public Overrides Function Cancelar(xmlIn As String) As Boolean
        Me.msgError = "O cancelamento da NFS-e deve ser realizado através da prefeitura municipal via processo administrativo."
        Return False
    End Function


    ''' <summary>
    ''' All four asynchronous overrides return this same message, which leaves the synchronous path
    ''' as the only way to issue notes.
    ''' </summary>
    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Me.msgError = "A parametrização [FATURE] RPS_SYNC=S deve ser adicionada."
        Return False
    End Function

    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Me.msgError = "A parametrização [FATURE] RPS_SYNC=S deve ser adicionada."
        Return False
    End Function

    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)

            xmlOut = methods.ConsultarNfseRps(xmlIn)

            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Me.msgError = "A parametrização [FATURE] RPS_SYNC=S deve ser adicionada."
        Return False
    End Function

    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        Me.msgError = "A parametrização [FATURE] RPS_SYNC=S deve ser adicionada."
        Return False
    End Function

    ''' <summary>
    ''' The whole issue happens in one request. The reply string goes into xmlOut unparsed, and any
    ''' exception becomes msgError and False.
    ''' </summary>
    Public Overrides Function EnviarLoteRPSSincrono(xmlIn As String) As Boolean
        Try
            SetupWS(methods)

            xmlOut = methods.GerarNfse(xmlIn)

            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

#End Region

End Class
