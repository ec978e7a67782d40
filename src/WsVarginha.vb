' Talks to the Varginha eTransparência web service through one shared ws_nfe proxy. SetupWS
' chooses the test or production address and replaces the proxy's certificate with the one
' selected now. Two operations make real calls: the protocol status query and batch processing.
' Each first configures the proxy, then converts the request, calls the service and serializes the
' reply. Any failure in these steps, including malformed input XML, ends in msgError and a False
' result.
Imports System.Web.Services.Protocols
Imports System.ServiceModel

''' <summary>
''' This service takes and returns typed objects instead of XML strings. xmlIn is read into the
''' request object, and replies are turned into XML with Serializar before being stored in xmlOut.
''' </summary>
Public Class WsVarginha
    Inherits WS

    Private oCertificateSelector As CertificateSelector
    ''' <summary>
    ''' Shared by every call, so SetupWS clears its certificate list each time.
    ''' </summary>
    Private methods As New br.com.etransparencia.nfe.ws_nfe


    Private Sub SetupWS(ByVal ws As br.com.etransparencia.nfe.ws_nfe)
        If isHomologacao Then
            url = "https://nfehomologacao.etransparencia.com.br/mg.varginha/webservice/aws_nfe.aspx"
        Else
            url = "https://nfe.etransparencia.com.br/mg.varginha/webservice/aws_nfe.aspx?wsdl"
        End If
        ws.ClientCertificates.Clear()
        ' Clear and then Add keep exactly one certificate on the shared proxy.
        ws.ClientCertificates.Add(oCertificateSelector.GetCertificate)
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = Net.WebProxy.GetDefaultProxy
        ' proxyUser must not be Nothing, because its Length is read.
        If proxyUser.Length > 0 Then ws.Proxy.Credentials = New Net.NetworkCredential(proxyUser, proxyPassword)
    End Sub


    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        ' Starts on the test host until isHomologacao is set to False.
        Me.isHomologacao = True
    End Sub


    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        Return Nothing
    End Function

    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        Return Nothing
    End Function

    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        Return Nothing
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        Dim oConsultaProtocoloIn As New br.com.etransparencia.nfe.SDT_ConsultaProtocoloIn
        Dim oConsultaProtocoloOut As New br.com.etransparencia.nfe.SDT_ConsultaProtocoloOut
        Try
            SetupWS(methods)
            ' xmlIn must have SDT_ConsultaProtocoloIn as its root; otherwise Deserialize throws
            ' and the Catch reports it.
            oConsultaProtocoloIn = New System.Xml.Serialization.XmlSerializer(GetType(br.com.etransparencia.nfe.SDT_ConsultaProtocoloIn)).Deserialize(New IO.StringReader(xmlIn))
            ' CONSULTAPROTOCOLO takes and returns typed objects, not strings.
            oConsultaProtocoloOut = methods.CONSULTAPROTOCOLO(oConsultaProtocoloIn)
            ' The reply object is turned back into XML so that xmlOut holds a string, as it does
            ' for the other clients.
            xmlOut = Serializar(oConsultaProtocoloOut, GetType(br.com.etransparencia.nfe.SDT_ConsultaProtocoloOut))
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        Dim oProcessarpsIn As New br.com.etransparencia.nfe.Sdt_ProcessarpsIn
        Dim oProcessarpsOut As New br.com.etransparencia.nfe.Sdt_ProcessarpsOut
        Try
            SetupWS(methods)
            ' xmlIn must deserialize as Sdt_ProcessarpsIn; malformed input fails here, after the
            ' proxy has already been configured.
            oProcessarpsIn = New System.Xml.Serialization.XmlSerializer(GetType(br.com.etransparencia.nfe.Sdt_ProcessarpsIn)).Deserialize(New IO.StringReader(xmlIn))
            oProcessarpsOut = methods.PROCESSARPS(oProcessarpsIn)
            ' The PROCESSARPS reply is serialized with its own type, so the XML root matches
            ' Sdt_ProcessarpsOut.
            xmlOut = Serializar(oProcessarpsOut, GetType(br.com.etransparencia.nfe.Sdt_ProcessarpsOut))
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function


End Class
