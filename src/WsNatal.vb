' Connects NFS-e lot submission and queries to a municipal SOAP service that has separate
' generated proxy types for homologation and production. Each operation calls SetupWS on the
' production-typed proxy, whose host is still chosen by isHomologacao. It then sends the version 1
' header with the caller's XML and stores the reply string in xmlOut. Errors return False and set
' msgError to the operation name followed by the exception message.
Imports System.Web.Services.Protocols
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.Serialization

Public Class WsNatal
    Inherits WS

    Dim temp As Boolean = False

    Private oCertificateSelector As CertificateSelector

    Dim xmlMsgCabecalho As String

    ''' <summary>
    ''' There are two generated proxies for the service. The SetupWS overload is picked at compile
    ''' time from the argument's type, and every operation here passes methods.
    ''' </summary>
    Dim methodsHomologacao As br.gov.rn.natal.wsnfsev1homologacao.NfseWSServiceV1 = New br.gov.rn.natal.wsnfsev1homologacao.NfseWSServiceV1
    Dim methods As br.gov.rn.natal.wsnfsev1.NfseWSServiceV1 = New br.gov.rn.natal.wsnfsev1.NfseWSServiceV1

    ''' <summary>
    ''' The host comes from isHomologacao, not from the proxy type. With the constructor default of
    ''' True, the production-typed methods therefore reaches the homologation address.
    ''' </summary>
    Private Sub SetupWS(ws As br.gov.rn.natal.wsnfsev1.NfseWSServiceV1)
        If isHomologacao Then
            url = "https://wsnfsev1homologacao.natal.rn.gov.br:8443/axis2/services/NfseWSServiceV1"
        Else
            url = "https://wsnfsev1.natal.rn.gov.br:8444/axis2/services/NfseWSServiceV1"
        End If

        With ws
            .ClientCertificates.Clear()
            .ClientCertificates.Add(oCertificateSelector.GetCertificate)
            .PreAuthenticate = True
            .Url = url
            .Proxy = System.Net.WebProxy.GetDefaultProxy()

            If proxyUser.Length > 0 Then
                .Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Performs the same steps as the overload above, but for the homologation-typed proxy class.
    ''' </summary>
    Private Sub SetupWS(ws As br.gov.rn.natal.wsnfsev1homologacao.NfseWSServiceV1)
        If isHomologacao Then
            url = "https://wsnfsev1homologacao.natal.rn.gov.br:8443/axis2/services/NfseWSServiceV1"
        Else
            url = "https://wsnfsev1.natal.rn.gov.br:8444/axis2/services/NfseWSServiceV1"
        End If

        With ws
            .ClientCertificates.Clear()
            .ClientCertificates.Add(oCertificateSelector.GetCertificate)
            .PreAuthenticate = True
            .Url = url
            .Proxy = System.Net.WebProxy.GetDefaultProxy()

            If proxyUser.Length > 0 Then
                .Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
            End If
        End With
    End Sub

    Sub New(oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        'Default
        Me.isHomologacao = True
        ' Unlike the XML the other headers use, this one has no XML declaration, uses a different
        ' namespace, and gives version 1; it is sent unchanged with every request.
        Me.xmlMsgCabecalho = "<cabecalho xmlns=""http://www.abrasf.org.br/ABRASF/arquivos/nfse.xsd"" versao=""1""><versaoDados>1</versaoDados></cabecalho>"
    End Sub

    Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            Me.xmlOut = methods.ConsultarLoteRps(Me.xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            ' The operation-name prefix tells the caller which step failed; for example, a
            ' connection error here reads "ConsultaLoteRPS: " followed by the exception text.
            Me.msgError = "ConsultaLoteRPS: " & ex.Message
            Return False
        End Try
    End Function

    Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            Me.xmlOut = methods.ConsultarNfse(Me.xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            Me.msgError = "ConsultaNfse: " & ex.Message
            Return False
        End Try
    End Function

    Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            Me.xmlOut = methods.ConsultarNfsePorRps(Me.xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            Me.msgError = "ConsultaNfseRPS: " & ex.Message
            Return False
        End Try
    End Function

    Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            ' The status query uses its own remote method, separate from the full lot query above.
            Me.xmlOut = methods.ConsultarSituacaoLoteRps(Me.xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            Me.msgError = "ConsultaSituacaoLoteRPS: " & ex.Message
            Return False
        End Try
    End Function

    Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            ' The receipt XML is stored exactly as received. Because True only means no exception
            ' occurred, rejections reported inside the XML must be read from xmlOut.
            Me.xmlOut = methods.RecepcionarLoteRps(Me.xmlMsgCabecalho, xmlIn)
            Return True
        Catch ex As Exception
            Me.msgError = "EnviarLoteRPS: " & ex.Message
            Return False
        End Try
    End Function
End Class
