' Each override reconfigures the shared NfseWSService proxy with SetupWs, calls one SOAP operation
' and passes its raw reply string to xmlOut without parsing it. Any exception is copied to
' msgError and becomes False. Two pairs of overrides share an operation, so what they return
' depends only on the XML the caller sends.
Imports System.Security.Cryptography.X509Certificates
Imports InteropNFSe.br.com.webiss.www5

''' <summary>
''' Client for the Fentadex service (ABRASF 2.01). Every call sends the fixed header
''' xmlMsgCabecalho.
''' </summary>
Public Class WsFentadex
    Inherits WS
    Dim oCertificateSelector As CertificateSelector
    Private xmlMsgCabecalho As String
    Dim methods As New br.com.webiss.www5.NfseWSService()

    ''' <summary>
    ''' Defaults to homologation. SetupWs reads isHomologacao on each call, so a later change
    ''' applies to the next request.
    ''' </summary>
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)

        isHomologacao = True
        Me.oCertificateSelector = oCertificateSelector
        xmlMsgCabecalho = "<cabecalho xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""2.01""><versaoDados>2.01</versaoDados></cabecalho>"

    End Sub

#Region "Métodos privados"
    ''' <summary>
    ''' Takes the base SOAP client type, so any generated proxy can be passed. Whatever
    ''' GetCertificate returns is added to the list. Proxy credentials are set only for a non-empty
    ''' proxyUser, which must not be Nothing because its Length is read.
    ''' </summary>
    Private Sub SetupWs(ByVal ws As System.Web.Services.Protocols.SoapHttpClientProtocol)
        If isHomologacao Then
            url = "https://homologa-fentadex.saatri.com.br/servicos/nfse.svc"
        Else
            url = "https://fentadex.saatri.com.br/servicos/nfse.svc"
        End If

        ws.ClientCertificates.Clear()
        ws.ClientCertificates.Add(Me.oCertificateSelector.GetCertificate())
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = System.Net.WebRequest.GetSystemWebProxy
        If (proxyUser.Length > 0) Then
            ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If
    End Sub
#End Region


    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            xmlOut = methods.ConsultarLoteRps(xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Calls the same ConsultarNfsePorRps operation as ConsultaNfseRPS.
    ''' </summary>
    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            xmlOut = methods.ConsultarNfsePorRps(xmlMsgCabecalho, xmlIn)
            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            xmlOut = methods.ConsultarNfsePorRps(xmlMsgCabecalho, xmlIn)
            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Calls the same ConsultarLoteRps operation as ConsultaLoteRPS.
    ''' </summary>
    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            xmlOut = methods.ConsultarLoteRps(xmlMsgCabecalho, xmlIn)
            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            xmlOut = methods.RecepcionarLoteRps(xmlMsgCabecalho, xmlIn)
            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(xmlIn As String) As Boolean
        Try
            SetupWs(methods)
            xmlOut = methods.CancelarNfse(xmlMsgCabecalho, xmlIn)
            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function
End Class
