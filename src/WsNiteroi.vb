Imports System.Net
Imports System.Xml.Serialization
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml

''' <summary>
''' Each operation reconfigures the single methodsProducao proxy with SetupWS, then forwards the
''' fixed header and the caller's xmlIn unchanged, and stores the raw response string in xmlOut. On
''' failure, only ex.Message goes to msgError.
''' </summary>
Public Class WsNiteroi
    Inherits WS

    Private oCertificateSelector As CertificateSelector
    ''' <summary>
    ''' Built once by the constructor with version 2.02 and sent as the first argument of every
    ''' operation.
    ''' </summary>
    Dim xmlMsgCabecalho As String


    ''' <summary>
    ''' One proxy instance serves every call in both environments; only its Url and credentials
    ''' change in SetupWS.
    ''' </summary>
    Dim methodsProducao As New WSNiteroiProducao.NfseWSService


    ''' <summary>
    ''' The URL is chosen from isHomologacao on every call, so a change to that flag takes effect on
    ''' the next request.
    ''' </summary>
    Private Sub SetupWS(ByVal ws As WSNiteroiProducao.NfseWSService)

        If isHomologacao Then
            url = "https://niteroihomologacao.nfe.com.br/nfse/WSNacional2/nfse.asmx"

        Else
            url = "https://nfse.niteroi.rj.gov.br/nfse/WSNacional2/nfse.asmx"

        End If

        ws.ClientCertificates.Clear()
        ws.ClientCertificates.Add(oCertificateSelector.GetCertificate)
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = WebProxy.GetDefaultProxy
        If proxyUser.Length > 0 Then
            ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If
    End Sub

#Region "Metodos"

    ''' <summary>
    ''' New instances start in homologation mode.
    ''' </summary>
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        isHomologacao = True
        xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?><cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""2.02""><versaoDados>2.02</versaoDados></cabecalho>"

    End Sub

    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methodsProducao)
            xmlOut = methodsProducao.ConsultarLoteRps(xmlMsgCabecalho, xmlIn)
            ConsultaLoteRPS = True
        Catch ex As Exception
            msgError = ex.Message
            ConsultaLoteRPS = False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methodsProducao)
            xmlOut = methodsProducao.ConsultarNfseServicoPrestado(xmlMsgCabecalho, xmlIn)
            ConsultaNfse = True
        Catch ex As Exception
            msgError = ex.Message
            ConsultaNfse = False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methodsProducao)
            xmlOut = methodsProducao.ConsultarNfsePorRps(xmlMsgCabecalho, xmlIn)
            ConsultaNfseRPS = True
        Catch ex As Exception
            msgError = ex.Message
            ConsultaNfseRPS = False
        End Try
    End Function

    ''' <summary>
    ''' Calls the same ConsultarLoteRps operation as ConsultaLoteRPS, so both return the same
    ''' response for the same xmlIn.
    ''' </summary>
    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methodsProducao)
            xmlOut = methodsProducao.ConsultarLoteRps(xmlMsgCabecalho, xmlIn)
            ConsultaSituacaoLoteRPS = True
        Catch ex As Exception
            msgError = ex.Message
            ConsultaSituacaoLoteRPS = False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methodsProducao)

            xmlOut = methodsProducao.RecepcionarLoteRps(xmlMsgCabecalho, xmlIn)

            EnviarLoteRPS = True
        Catch ex As Exception
            msgError = ex.Message
            EnviarLoteRPS = False
        End Try
    End Function

    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(methodsProducao)
            xmlOut = methodsProducao.CancelarNfse(xmlMsgCabecalho, xmlIn)
            Cancelar = True
        Catch ex As Exception
            msgError = ex.Message
            Cancelar = False
        End Try
    End Function
#End Region

End Class
