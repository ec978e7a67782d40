' Client for an electronic service-invoice web service, reached through the generated
' RpsServiceService proxy. Each method that contacts the server first runs SetupWS on the one
' shared proxy and then calls a single remote operation. The result goes to xmlOut, or for
' authentication to a ByRef argument, and any exception is copied to msgError and returned as
' False. Sending a lot needs a token: EnviarLoteRpsEl first calls AutenticarContribuinte and keeps
' the token in sAutenticador. Four of the generic overrides never call the server and only point
' to the specific method to use.
Imports System.Text
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Xml
Imports InteropNFSe.br.com.el.nfse00

Public Class WSIlheus
    Inherits WS
    Dim temp As Boolean = False
    Dim oCertificateSelector As CertificateSelector
    ''' <summary>
    ''' One proxy instance serves every call. SetupWS rewrites its URL, certificate and proxy
    ''' settings each time, so a setting changed between calls takes effect on the next request.
    ''' </summary>
    Dim methods As New br.com.el.nfse00.RpsServiceService()
    Private xmlMsgCabecalho As String
    ''' <summary>
    ''' Holds the token from the last authentication made by EnviarLoteRpsEl. Each send overwrites
    ''' it before using it.
    ''' </summary>
    Private sAutenticador As String
    Private sEnvioProtoc As String

    ''' <summary>
    ''' Points the proxy at the environment chosen by isHomologacao and attaches the client
    ''' certificate and network proxy. The url field is reassigned here, so it always matches the
    ''' environment of the latest call.
    ''' </summary>
    Private Sub SetupWS(ByVal ws As br.com.el.nfse00.RpsServiceService)

        If Me.isHomologacao Then

            url = ""

        Else

            url = "https://nf-ilheus-ba.el.com.br/RpsServiceService?wsdl"

        End If

        'certificadoDigital
        ws.ClientCertificates.Clear()
        ' The certificate is attached only when the selector returns one; if it returns Nothing,
        ' the request goes out with an empty certificate list.
        If oCertificateSelector.GetCertificate() IsNot Nothing Then
            ws.ClientCertificates.Add(oCertificateSelector.GetCertificate())
        End If
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = System.Net.WebRequest.GetSystemWebProxy
        ' proxyUser must not be Nothing, because its Length is read. An empty string leaves the
        ' system proxy's own credentials in place.
        If (proxyUser.Length > 0) Then
            ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If

    End Sub

#Region "Construtores"

    ''' <summary>
    ''' Starts in homologation mode. SetupWS reads isHomologacao on every call, so switching it
    ''' later changes the target of the next request.
    ''' </summary>
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)

        Me.oCertificateSelector = oCertificateSelector
        Me.isHomologacao = True

        ' ABRASF version 1.00 header. In this class only Cancelar sends it.
        xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?>" & _
                          "<cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""1.00"">" & _
                          "<versaoDados>1.00</versaoDados>" & _
                          "</cabecalho>"

    End Sub


#End Region


#Region "Métodos NFSe"

    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean

        Try
            SetupWS(methods)

            Dim result As br.com.el.nfse00.nfseResposta = methods.ConsultarLoteRpsEnvio(xmlIn, "")

            ' Only the first message is kept. A Nothing or empty list throws, and the Catch turns
            ' that into False with the exception text in msgError.
            xmlOut = result.mensagens(0)

            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' No remote call. It always fails with a message pointing to ConsultarNfseRpsEl and leaves
    ''' xmlOut untouched.
    ''' </summary>
    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        msgError = "A consulta deve ser realizado pelo método 'ConsultarNfseRpsEl'."
        Return False
    End Function

    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        msgError = "A consulta deve ser realizado pelo método 'ConsultarNfseRpsEl'."
        Return False
    End Function

    ''' <summary>
    ''' Sending needs contributor credentials, so this override always fails and points to
    ''' EnviarLoteRpsEl.
    ''' </summary>
    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        msgError = "O envio deve ser realizado pelo método 'EnviarLoteRpsEl'."
        Return False
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        msgError = "O Consulta deve ser realizado pelo método 'ConsultaSituacaoLoteRpsEl'."
        Return False
    End Function

    ''' <summary>
    ''' Sends the fixed header with the caller's XML. On success it returns True with the first
    ''' message in xmlOut; otherwise it returns False with all messages joined.
    ''' </summary>
    Public Overrides Function Cancelar(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            Dim retorno As br.com.el.nfse00.nfseRpsResposta
            retorno = methods.CancelarNfseEnvio(xmlMsgCabecalho, xmlIn)
            ' A cancel succeeds when the first message is empty or contains "EL74". mensagens(0)
            ' is read before the Nothing check, so a missing list ends in the Catch.
            If String.IsNullOrEmpty(retorno.mensagens(0)) OrElse retorno.mensagens(0).Contains("EL74") Then
                xmlOut = retorno.mensagens(0)
                Return True
            ElseIf Not IsNothing(retorno.mensagens) Then
                ' Both outputs start empty, and each message is appended with a trailing
                ' separator: messages "A" and "B" give "A | B | " in both xmlOut and msgError.
                msgError = ""
                xmlOut = ""
                For Each mensagem As String In retorno.mensagens
                    xmlOut += mensagem & " | "
                    msgError &= mensagem & " | "
                Next
                Return False
            End If
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Authenticates, sends the lot with the CNPJ and the token, then rewrites the typed reply as a
    ''' small XML string in xmlOut.
    ''' </summary>
    Public Overrides Function EnviarLoteRpsEl(sContribCNPJ As String, sContribPWD As String, xmlIn As String) As Boolean
        Try
            SetupWS(methods)

            ' Fills the sAutenticador field through ByRef. When authentication fails, its error
            ' message is kept and nothing is sent.
            If Not AutenticarContribuinte(sContribCNPJ, sContribPWD, sAutenticador) Then
                Return False
            End If
            Dim result As br.com.el.nfse00.loteRpsResposta = methods.EnviarLoteRpsEnvio(sContribCNPJ, sAutenticador, xmlIn)
            ' The document is used only to create elements. The root is never attached to it, yet
            ' OuterXml of the detached root still gives the full markup, such as
            ' <retorno><numeroProtocolo>123</numeroProtocolo><numeroLote>7</numeroLote>…</retorno>.
            Dim xmlDoc As New XmlDocument()
            Dim ElLayMensagemRetorno As XmlElement = xmlDoc.CreateElement("retorno")
            Dim ElLayNumeroProtocolo As XmlElement = xmlDoc.CreateElement("numeroProtocolo")
            ElLayNumeroProtocolo.InnerText = result.numeroProtocolo
            ElLayMensagemRetorno.AppendChild(ElLayNumeroProtocolo)
            Dim ElLayNumeroLote As XmlElement = xmlDoc.CreateElement("numeroLote")
            ElLayNumeroLote.InnerText = result.numeroLote
            ElLayMensagemRetorno.AppendChild(ElLayNumeroLote)
            Dim ElLayDataRecebimento As XmlElement = xmlDoc.CreateElement("dataRecebimento")
            ElLayDataRecebimento.InnerText = result.dataRecebimento
            ElLayMensagemRetorno.AppendChild(ElLayDataRecebimento)

            ' The mensagens element is appended even when the reply has no messages, so callers
            ' always find it, possibly empty.
            Dim ElLayMensagem As XmlElement = xmlDoc.CreateElement("mensagens")
            ElLayMensagemRetorno.AppendChild(ElLayMensagem)

            If Not IsNothing(result.mensagens) Then
                For Each msg As String In result.mensagens
                    Dim ElMsgRetorno As XmlElement = xmlDoc.CreateElement("mensagem")
                    ElMsgRetorno.InnerText = msg
                    ElLayMensagem.AppendChild(ElMsgRetorno)
                Next
            End If
            xmlOut = ElLayMensagemRetorno.OuterXml

            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Queries the lot status with only the CNPJ and the protocol; no authentication token is
    ''' requested.
    ''' </summary>
    Public Overrides Function ConsultaSituacaoLoteRpsEl(sContribCNPJ As String, sProtocolo As String) As Boolean
        Try
            SetupWS(methods)

            Dim result As br.com.el.nfse00.situacaoLoteRps = methods.ConsultarSituacaoLoteRpsEnvio(sContribCNPJ, sProtocolo)
            Dim xmlDoc As New XmlDocument()
            ' Uses different element names from EnviarLoteRpsEl: a ListaMensagemRetorno root
            ' holding numeroLote, Situacao and MensagemRetorno/Mensagem.
            Dim ElLayMensagemRetorno As XmlElement = xmlDoc.CreateElement("ListaMensagemRetorno")
            Dim ElLayNumeroProtocolo As XmlElement = xmlDoc.CreateElement("numeroLote")
            ElLayNumeroProtocolo.InnerText = result.numeroLote
            ElLayMensagemRetorno.AppendChild(ElLayNumeroProtocolo)
            Dim ElLayNumLote As XmlElement = xmlDoc.CreateElement("Situacao")
            ElLayNumLote.InnerText = result.situacaoLoteRps1
            ElLayMensagemRetorno.AppendChild(ElLayNumLote)

            Dim ElLayMensagem As XmlElement = xmlDoc.CreateElement("MensagemRetorno")
            ElLayMensagemRetorno.AppendChild(ElLayMensagem)

            If Not IsNothing(result.mensagens) Then
                For Each msg As String In result.mensagens
                    Dim ElMsgRetorno As XmlElement = xmlDoc.CreateElement("Mensagem")
                    ElMsgRetorno.InnerText = msg
                    ElLayMensagem.AppendChild(ElMsgRetorno)
                Next
            End If
            xmlOut = ElLayMensagemRetorno.OuterXml
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Not an override, so callers need a WSIlheus reference to reach it. It looks up one RPS by id
    ''' and CNPJ and wraps the note and the messages in XML.
    ''' </summary>
    Public Function ConsultarNfseRpsEl(ByVal idRps As String, sContribCNPJ As String) As Boolean
        Try
            SetupWS(methods)
            Dim result As br.com.el.nfse00.nfseRpsResposta = methods.ConsultarNfseRpsEnvio(idRps, sContribCNPJ)

            Dim xmlDoc As New XmlDocument()
            Dim ElLayMensagemRetorno As XmlElement = xmlDoc.CreateElement("ListaMensagemRetorno")
            Dim ElLayNumeroProtocolo As XmlElement = xmlDoc.CreateElement("nota")
            ' The note is serialized to XML and stored as text, so its markup appears escaped
            ' inside <nota>. Without a note, <nota> stays empty and the messages still come back.
            If Not IsNothing(result.nfeRpsNotaFiscal) Then
                ElLayNumeroProtocolo.InnerText = Serializar(result.nfeRpsNotaFiscal, result.nfeRpsNotaFiscal.GetType)
            End If
            ElLayMensagemRetorno.AppendChild(ElLayNumeroProtocolo)

            Dim ElLayMensagem As XmlElement = xmlDoc.CreateElement("MensagemRetorno")
            ElLayMensagemRetorno.AppendChild(ElLayMensagem)

            If Not IsNothing(result.mensagens) Then
                For Each msg As String In result.mensagens
                    Dim ElMsgRetorno As XmlElement = xmlDoc.CreateElement("Mensagem")
                    ElMsgRetorno.InnerText = msg
                    ElLayMensagem.AppendChild(ElMsgRetorno)
                Next
            End If
            xmlOut = ElLayMensagemRetorno.OuterXml

            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Requests a token with the CNPJ and password and returns it through sAutenticador. On failure
    ''' the ByRef argument keeps its previous value and msgError holds the exception text. The
    ''' repeated SetupWS call here only reapplies the same settings when it is reached from
    ''' EnviarLoteRpsEl.
    ''' </summary>
    Public Overrides Function AutenticarContribuinte(sContribCNPJ As String, sContribPWD As String, ByRef sAutenticador As String) As Boolean
        Try
            SetupWS(methods)
            sAutenticador = methods.autenticarContribuinte(sContribCNPJ, sContribPWD)

            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

#End Region

End Class
