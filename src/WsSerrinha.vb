Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Security

''' <summary>
''' Serves every operation through the single proxy held in methods. The inherited single-argument
''' send and status overrides refuse with a message. The El methods take the taxpayer CNPJ, password
''' or protocol as separate arguments instead.
''' </summary>
Public Class WsSerrinha
    Inherits WS
    Private temp As Boolean = False
    Dim oCertificateSelector As CertificateSelector
    ''' <summary>
    ''' Shared by all calls and reconfigured by SetupWS each time, so settings from one call persist
    ''' into the next until overwritten.
    ''' </summary>
    Dim methods As br.gov.ba.serrinha.www.RpsServiceService = New br.gov.ba.serrinha.www.RpsServiceService()
    ''' <summary>
    ''' Header document that Cancelar sends along with the request body.
    ''' </summary>
    Dim xmlMsgCabecalho As String
    ''' <summary>
    ''' Receives the authentication token through the ByRef argument in EnviarLoteRpsEl and keeps it
    ''' after that call returns.
    ''' </summary>
    Private sAutenticador As String
    Private sEnvioProtoc As String

    ''' <summary>
    ''' Reapplies endpoint, certificate and proxy to the shared proxy. It is called at the start of
    ''' each network operation, including from inside AutenticarContribuinte.
    ''' </summary>
    Private Sub SetupWS(ws As br.gov.ba.serrinha.www.RpsServiceService)
        If isHomologacao Then
            url = "https://www.serrinha.ba.gov.br:8181/el-nfse/RpsServiceService?wsdl"
        Else
            url = "http://www.serrinha.ba.gov.br:8080/el-nfse/RpsServiceService?wsdl"
        End If

        ' Because the same proxy is reused, clearing stops certificates from piling up across
        ' calls; when the selector returns Nothing, the request goes out without one.
        ws.ClientCertificates.Clear()
        If oCertificateSelector.GetCertificate() IsNot Nothing Then
            ws.ClientCertificates.Add(oCertificateSelector.GetCertificate())
        End If
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = System.Net.WebRequest.DefaultWebProxy
        If proxyUser.Length > 0 Then
            ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If
    End Sub

    Public Sub New(oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        isHomologacao = True
        ' A fixed header declaring data version 1.00 in the nfse namespace; it is not changed
        ' after construction.
        xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?><cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""1.00""><versaoDados>1.00</versaoDados></cabecalho>"
    End Sub

    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            ' The second argument is an empty string, and only the first entry of mensagens
            ' becomes xmlOut. An empty or absent list raises an exception, which is reported
            ' through msgError.
            Dim RET As br.gov.ba.serrinha.www.nfseResposta = methods.ConsultarLoteRpsEnvio(xmlIn, "")
            xmlOut = RET.mensagens(0)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        ' These inherited forms only return False with a pointer to the El method that replaces
        ' them.
        msgError = "A consulta deve ser realizado pelo método 'ConsultarNfseRpsEl'."
        Return False
    End Function

    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        msgError = "A consulta deve ser realizado pelo método 'ConsultarNfseRpsEl'."
        Return False
    End Function

    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        msgError = "O envio deve ser realizado pelo método 'EnviarLoteRpsEl'."
        Return False
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        msgError = "O Consulta deve ser realizado pelo método 'ConsultaSituacaoLoteRpsEl'."
        Return False
    End Function

    Public Overrides Function Cancelar(xmlIn As String) As Boolean

        Try
            SetupWS(methods)
            Dim RET As br.gov.ba.serrinha.www.nfseRpsResposta 'A Prefeitura tinha modificado o XSD, erroneamente, para nfseCancelamentoResposta, mas corrigiu para ficar igual ao RET novamente.
            ' The constructor's header goes first, then the caller's XML; again, only the first
            ' message is kept.
            RET = methods.CancelarNfseEnvio(xmlMsgCabecalho, xmlIn)
            xmlOut = RET.mensagens(0)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRpsEl(sContribCNPJ As String, sContribPWD As String, xmlIn As String) As Boolean
        Try

            SetupWS(methods)
            ' Authentication runs before every batch send. On failure, AutenticarContribuinte has
            ' already set msgError, so False is returned without sending.
            If Not AutenticarContribuinte(sContribCNPJ, sContribPWD, sAutenticador) Then
                Return False
            End If
            ' The fresh token in sAutenticador travels with the CNPJ and the batch XML.
            Dim RET As br.gov.ba.serrinha.www.loteRpsResposta = methods.EnviarLoteRpsEnvio(sContribCNPJ, sAutenticador, xmlIn)
            Dim MyXmlDocument As System.Xml.XmlDocument = New XmlDocument()
            ' The reply is rebuilt as retorno, holding numeroProtocolo, numeroLote,
            ' dataRecebimento and a mensagens element with one mensagem per returned string.
            Dim XmlElementRoot As System.Xml.XmlElement = MyXmlDocument.CreateElement("retorno")
            Dim XmlElementProtocolo As System.Xml.XmlElement = MyXmlDocument.CreateElement("numeroProtocolo")
            XmlElementProtocolo.InnerText = RET.numeroProtocolo
            XmlElementRoot.AppendChild(XmlElementProtocolo)
            Dim XmlElementNumeroLote As XmlElement = MyXmlDocument.CreateElement("numeroLote")
            XmlElementNumeroLote.InnerText = RET.numeroLote
            XmlElementRoot.AppendChild(XmlElementNumeroLote)
            Dim XmlElementDataRecebimento As XmlElement = MyXmlDocument.CreateElement("dataRecebimento")
            XmlElementDataRecebimento.InnerText = RET.dataRecebimento
            XmlElementRoot.AppendChild(XmlElementDataRecebimento)
            Dim XmlElementMensagens As XmlElement = MyXmlDocument.CreateElement("mensagens")
            ' mensagens is appended before the null check, so it appears even when the reply has
            ' no messages.
            XmlElementRoot.AppendChild(XmlElementMensagens)
            If Not IsNothing(RET.mensagens) Then
                For Each s As String In RET.mensagens
                    Dim XmlElementMsg As XmlElement = MyXmlDocument.CreateElement("mensagem")
                    XmlElementMsg.InnerText = s
                    XmlElementMensagens.AppendChild(XmlElementMsg)
                Next
            End If
            xmlOut = XmlElementRoot.OuterXml  'RET (Recebimento)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Queries by CNPJ and protocol without authenticating first.
    ''' </summary>
    Public Overrides Function ConsultaSituacaoLoteRpsEl(sContribCNPJ As String, sProtocolo As String) As Boolean
        Try

            SetupWS(methods)
            Dim RET As br.gov.ba.serrinha.www.situacaoLoteRps = methods.ConsultarSituacaoLoteRpsEnvio(sContribCNPJ, sProtocolo)
            Dim MyXmlDocument As XmlDocument = New XmlDocument()
            Dim nomeElemento = "ListaMensagemRetorno"
            ' Unlike WSSINOP.ConsultaSituacaoLoteRPS, this method writes numeroLote, Situacao and
            ' the MensagemRetorno group together, and the group is present even when empty.
            Dim XmlElementRoot As XmlElement = MyXmlDocument.CreateElement(nomeElemento)
            Dim xmlElementNumeroLote As XmlElement = MyXmlDocument.CreateElement("numeroLote")
            xmlElementNumeroLote.InnerText = RET.numeroLote
            XmlElementRoot.AppendChild(xmlElementNumeroLote)
            Dim xmlElementSituacao As XmlElement = MyXmlDocument.CreateElement("Situacao")
            xmlElementSituacao.InnerText = RET.situacaoLoteRps1
            XmlElementRoot.AppendChild(xmlElementSituacao)
            Dim xmlElementGroupListaMsg As XmlElement = MyXmlDocument.CreateElement("MensagemRetorno")
            XmlElementRoot.AppendChild(xmlElementGroupListaMsg)
            If Not IsNothing(RET.mensagens) Then
                For Each Msg As String In RET.mensagens
                    Dim xmlElementNewMsg As XmlElement = MyXmlDocument.CreateElement("Mensagem")
                    xmlElementNewMsg.InnerText = Msg
                    xmlElementGroupListaMsg.AppendChild(xmlElementNewMsg)
                Next
            End If
            xmlOut = XmlElementRoot.OuterXml

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False

        End Try
    End Function

    ''' <summary>
    ''' This is not an override, so callers must hold a WsSerrinha reference to reach it; the
    ''' ConsultaNfse and ConsultaNfseRPS overrides point here.
    ''' </summary>
    Public Function ConsultarNfseRpsEl(idRps As String, sContribCNPJ As String) As Boolean
        Try
            SetupWS(methods)
            Dim ret As br.gov.ba.serrinha.www.nfseRpsResposta = methods.ConsultarNfseRpsEnvio(idRps, sContribCNPJ)
            Dim myXmlDocument As New XmlDocument
            Dim nomeElement As String = "ListaMensagemRetorno"
            Dim xmlElementRoot As XmlElement = myXmlDocument.CreateElement(nomeElement)

            ' The nota element is always written, and it is left empty when the reply carries no
            ' invoice.
            Dim xmlElement As XmlElement = myXmlDocument.CreateElement("nota")
            If Not IsNothing(ret.nfeRpsNotaFiscal) Then
                ' The result of Serializar is assigned to InnerText, which escapes it, so the
                ' invoice arrives as escaped text inside nota rather than as child elements.
                xmlElement.InnerText = Serializar(ret.nfeRpsNotaFiscal, ret.nfeRpsNotaFiscal.GetType)
            End If
            xmlElementRoot.AppendChild(xmlElement)
            Dim xmlElementGroupListaMsg As XmlElement = myXmlDocument.CreateElement("MensagemRetorno")
            xmlElementRoot.AppendChild(xmlElementGroupListaMsg)
            If Not IsNothing(ret.mensagens) Then
                For Each msg In ret.mensagens
                    Dim xmlElementNewMsg = myXmlDocument.CreateElement("Mensagem")
                    xmlElementNewMsg.InnerText = msg
                    xmlElementGroupListaMsg.AppendChild(xmlElementNewMsg)
                Next
            End If
            xmlOut = xmlElementRoot.OuterXml
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The token comes back through the ByRef parameter; the True result only means the call did
    ''' not throw.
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
    

End Class
