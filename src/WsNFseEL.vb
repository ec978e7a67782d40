Imports System.Net
Imports System.Reflection
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Each service call follows the same order: DefObj picks the endpoint and creates a fresh proxy in
''' methodsObj, SetupWS configures that proxy, and then the operation is invoked by name through
''' reflection. Results are written to xmlOut and failures to msgError, and the Boolean return tells
''' the caller which of the two to read.
''' </summary>
Public Class WsNFseEL
    Inherits WS

    Dim temp As Boolean = False
    ''' <summary>
    ''' Supplies the client certificate that SetupWS attaches to the proxy again on every call.
    ''' </summary>
    Private oCertificateSelector As CertificateSelector
    Dim xmlMsgCabecalho As String
    ''' <summary>
    ''' Set by DefObj and read by SetupWS and by the EnviarLoteRpsEl error text, so DefObj must run
    ''' before SetupWS on each call.
    ''' </summary>
    Private UrlCidade As String
    ''' <summary>
    ''' Set once by the constructor and used only in the DefObj error message.
    ''' </summary>
    Private NomeCidade As String

    ''' <summary>
    ''' Typed as Object so operations can be called by their string names through Type.InvokeMember
    ''' and properties set late-bound. Each DefObj call replaces it with a new proxy instance.
    ''' </summary>
    Dim methodsObj As Object

    ''' <summary>
    ''' Resets UrlCidade to empty before choosing by isHomologacao, so a URL from an earlier call
    ''' never carries over. a_Cidade and a_metodo appear only in the exception text.
    ''' </summary>
    Private Sub DefObj(ByVal a_Cidade As String, ByVal a_metodo As String)
        'Responsável para definição do ambiente
        UrlCidade = ""

        If isHomologacao Then
            methodsObj = New WS_NFSeEL.RpsServiceService
            UrlCidade = "http://201.49.29.18/el-nfse0/RpsServiceService?wsdl"

        Else
            methodsObj = New WS_NFSeEL.RpsServiceService
            UrlCidade = "http://201.49.29.18/el-nfse0/RpsServiceService?wsdl"

        End If

        ' Guard for a city or environment that has no URL: it throws before any proxy is
        ' configured, and each caller's Catch turns this into msgError.
        If UrlCidade = "" Then
            Throw New Exception("URL referente a cidade " & a_Cidade & " não localizada para o método: " & a_metodo)
        End If
    End Sub



    ''' <summary>
    ''' The parameter is Object, so ClientCertificates, Url and Proxy are resolved at run time and a
    ''' missing member fails only when called. The certificates are cleared before adding so that
    ''' setting up the same proxy again does not stack certificates. proxyUser must be non-null
    ''' because its Length is read.
    ''' </summary>
    Private Sub SetupWS(ByVal ws As Object)
        url = UrlCidade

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
    ''' New instances start in homologation mode, and xmlMsgCabecalho is built with data version
    ''' 1.00.
    ''' </summary>
    Public Sub New(ByVal oCertificateSelector As CertificateSelector, ByVal a_cidade As String)
        Me.oCertificateSelector = oCertificateSelector
        isHomologacao = True
        NomeCidade = a_cidade
        xmlMsgCabecalho = GerarXMLCabecMsg("1.00")

    End Sub

    ''' <summary>
    ''' Calls the same remote operation as ConsultaLoteRPSEL, passing xmlIn as the first argument
    ''' and an empty string as the second, and formats the reply with XmlRetornoConsultarLoteRps.
    ''' </summary>
    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        'Método que consulta o lote de Rps enviado.

        Dim retorno As WS_NFSeEL.nfseResposta
        Dim metodo As String = "ConsultarLoteRpsEnvio"
        Try
            DefObj(NomeCidade, metodo)

            SetupWS(methodsObj)
            Dim t As Type = methodsObj.GetType
            ' InvokeMember wraps exceptions thrown by the remote method in a
            ' TargetInvocationException, which RetornaMensagemExcecao receives in the Catch.
            retorno = t.InvokeMember(metodo, BindingFlags.InvokeMethod, Nothing, methodsObj, New Object() {xmlIn, ""})

            xmlOut = XmlRetornoConsultarLoteRps(retorno)
            ConsultaLoteRPS = True


        Catch ex As Exception
            msgError = RetornaMensagemExcecao(ex)
            ConsultaLoteRPS = False
        End Try
    End Function

    ''' <summary>
    ''' None of these generic XML entry points contacts the service. Each only points the caller to
    ''' the matching method in this class and returns False.
    ''' </summary>
    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        msgError = "A consulta deve ser realizado pelo método 'ConsultarNfseRpsEl'."
        ConsultaNfse = False
    End Function

    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        msgError = "A consulta deve ser realizado pelo método 'ConsultarNfseRpsEl'."
        ConsultaNfseRPS = False
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        msgError = "O Consulta deve ser realizado pelo método 'ConsultaSituacaoLoteRpsEl'."
        ConsultaSituacaoLoteRPS = False
    End Function

    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        msgError = "O envio deve ser realizado pelo método 'EnviarLoteRpsEl'."
        EnviarLoteRPS = False
    End Function

#End Region

#Region "Metodos Novos"

    ''' <summary>
    ''' Same flow as ConsultaLoteRPS, but the contributor CNPJ and the protocol are passed as the
    ''' two operation arguments.
    ''' </summary>
    Public Overrides Function ConsultaLoteRPSEL(ByVal sContribCNPJ As String, sProtocolo As String) As Boolean

        Try
            Dim retorno As WS_NFSeEL.nfseResposta
            Dim metodo As String = "ConsultarLoteRpsEnvio"
            DefObj(NomeCidade, metodo)
            SetupWS(methodsObj)
            Dim t As Type = methodsObj.GetType
            retorno = t.InvokeMember(metodo, BindingFlags.InvokeMethod, Nothing,
                                                   methodsObj, New Object() {sContribCNPJ, sProtocolo})
            xmlOut = XmlRetornoConsultarLoteRps(retorno)
            Return True
        Catch ex As Exception
            msgError = RetornaMensagemExcecao(ex)
            Return False
        End Try

    End Function

    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        msgError = "O envio do cancelamento deve ser realizado pelo método 'CancelarEL'."
        Cancelar = False
    End Function

    ''' <summary>
    ''' Success depends on the reply content, not only on the call completing without an exception.
    ''' The first message must exist and be either empty or contain the code tested below.
    ''' </summary>
    Public Overrides Function CancelarEL(ByVal sContribCNPJ As String, ByVal sNumeroNFSe As String) As Boolean

        Try
            Dim metodo = "CancelarNfseEnvio"

            DefObj(NomeCidade, metodo)

            SetupWS(methodsObj)

            Dim retorno As WS_NFSeEL.nfseRpsResposta

            Dim t As Type = methodsObj.GetType
            retorno = t.InvokeMember(metodo, BindingFlags.InvokeMethod, Nothing, methodsObj, New Object() {sContribCNPJ, sNumeroNFSe})

            ' Example: mensagens {""} or {"...EL74..."} returns True with xmlOut set to that first
            ' message. Any other first message, or an empty array, goes to the Else branch.
            If Not IsNothing(retorno.mensagens) AndAlso retorno.mensagens.Length > 0 AndAlso (String.IsNullOrEmpty(retorno.mensagens(0)) OrElse retorno.mensagens(0).Contains("EL74")) Then
                xmlOut = retorno.mensagens(0)
                CancelarEL = True
                Exit Function
            Else
                ' When mensagens is Nothing, xmlOut and msgError keep whatever earlier calls left
                ' in them, and the result is False.
                If Not IsNothing(retorno.mensagens) Then
                    msgError = ""
                    xmlOut = ""

                    ' Every message is followed by " | ", so {"A","B"} gives "A | B | " in both
                    ' xmlOut and msgError.
                    For Each mensagem In retorno.mensagens
                        xmlOut = xmlOut & mensagem & " | "
                        msgError = msgError & mensagem & " | "
                    Next
                End If
                CancelarEL = False
            End If
        Catch ex As Exception
            msgError = RetornaMensagemExcecao(ex)
            CancelarEL = False
        End Try

    End Function

    ''' <summary>
    ''' Queries the batch status by CNPJ and protocol and converts the reply with
    ''' XmlRetornoConsultarSituacaoLoteRpsEnvio.
    ''' </summary>
    Public Overrides Function ConsultaSituacaoLoteRpsEl(ByVal sContribCNPJ As String, ByVal sProtocolo As String) As Boolean
        'Metodo para Consultar a situação do Lote Rps
        Dim retorno As WS_NFSeEL.situacaoLoteRps
        Dim metodo As String = "ConsultarSituacaoLoteRpsEnvio"
        Try

            DefObj(NomeCidade, metodo)
            SetupWS(methodsObj)
            Dim t As Type = methodsObj.GetType
            retorno = t.InvokeMember(metodo, BindingFlags.InvokeMethod, Nothing, methodsObj, New Object() {sContribCNPJ, sProtocolo})

            xmlOut = XmlRetornoConsultarSituacaoLoteRpsEnvio(retorno)
            ConsultaSituacaoLoteRpsEl = True

        Catch ex As Exception
            msgError = RetornaMensagemExcecao(ex)
            ConsultaSituacaoLoteRpsEl = False
        End Try
    End Function

    ''' <summary>
    ''' Makes two round trips. It first obtains an authentication token, then sends the batch with
    ''' the CNPJ, that token and xmlIn. The password itself is used only in the authentication step.
    ''' </summary>
    Public Overrides Function EnviarLoteRpsEl(ByVal sContribCNPJ As String, ByVal sContribPWD As String, ByVal xmlIn As String) As Boolean
        'Metodo que realiza envio de RPS para Emissão da NFSe
        Dim metodo As String = "EnviarLoteRpsEnvio"
        Dim sAutenticador As String = ""
        Dim retorno As WS_NFSeEL.loteRpsResposta
        Try
            ' On failure, msgError has already been set by AutenticarContribuinte. Exceptions from
            ' that method have no handler there, so they land in this method's Catch.
            If AutenticarContribuinte(sContribCNPJ, sContribPWD, sAutenticador) = False Then
                EnviarLoteRpsEl = False
                Exit Function
            End If

            DefObj(NomeCidade, metodo)
            SetupWS(methodsObj)
            Dim t As Type = methodsObj.GetType
            retorno = t.InvokeMember(metodo, BindingFlags.InvokeMethod, Nothing,
                                            methodsObj, New Object() {sContribCNPJ, sAutenticador, xmlIn})

            xmlOut = XmlRetornoEnviarLoteRpsEl(retorno)
            EnviarLoteRpsEl = True
        Catch ex As Exception
            ' The endpoint is appended straight after the exception text, with no separator, to
            ' show which URL failed.
            msgError = RetornaMensagemExcecao(ex) & "Url: " & UrlCidade
            EnviarLoteRpsEl = False
        End Try
    End Function
    ''' <summary>
    ''' Has no Try of its own, so network and reflection errors propagate to the caller. It returns
    ''' True whenever the service returns any non-null token, and the token reaches the caller
    ''' through the ByRef sAutenticador.
    ''' </summary>
    Public Overrides Function AutenticarContribuinte(ByVal sContribCNPJ As String, ByVal sContribPWD As String, ByRef sAutenticador As String) As Boolean
        'Metodo que autentica o contribuidor no Webservice
        Dim metodo As String = "autenticarContribuinte"

        DefObj(NomeCidade, metodo)

        SetupWS(methodsObj)

        AutenticarContribuinte = True

        Dim t As Type = methodsObj.GetType
        sAutenticador = t.InvokeMember(metodo, BindingFlags.InvokeMethod, Nothing, methodsObj, New Object() {sContribCNPJ, sContribPWD})

        If sAutenticador Is Nothing Then
            msgError = "Erro de usuário (" & sContribCNPJ & ") ou senha."
            AutenticarContribuinte = False
        End If

    End Function

    ''' <summary>
    ''' Not an override, and its argument order is RPS id first, then CNPJ, unlike the other methods
    ''' here. The nota fiscal object from the reply is serialized as xmlOut using its run-time type.
    ''' </summary>
    Public Function ConsultarNfseRpsEl(ByVal idRps As String, ByVal sContribCNPJ As String) As Boolean
        'Metodo para consultar o Numero da Nota Fiscal gerado de um determinado RPS
        Try
            Dim metodo = "ConsultarNfseRpsEnvio"
            DefObj(NomeCidade, metodo)

            SetupWS(methodsObj)

            Dim retorno As WS_NFSeEL.nfseRpsResposta

            Dim t As Type = methodsObj.GetType
            retorno = t.InvokeMember(metodo, BindingFlags.InvokeMethod, Nothing,
                                    methodsObj, New Object() {idRps, sContribCNPJ})

            ' If nfeRpsNotaFiscal is Nothing, GetType throws a NullReferenceException, which the
            ' Catch turns into msgError and a False result.
            xmlOut = Serializar(retorno.nfeRpsNotaFiscal, retorno.nfeRpsNotaFiscal.GetType())
            Return True
        Catch ex As Exception
            msgError = RetornaMensagemExcecao(ex)
            ConsultarNfseRpsEl = False
        End Try

    End Function
#End Region

#Region "Retornos Xml"
    ''' <summary>
    ''' Output shape: ListaMensagemRetorno containing numeroLote, Situacao and, only when mensagens
    ''' is not Nothing, a MensagemRetorno element with one Mensagem per text. The element comes from
    ''' a throwaway XmlDocument and is never appended to it; only OuterXml is returned.
    ''' </summary>
    Private Function XmlRetornoConsultarSituacaoLoteRpsEnvio(ByVal aSituacaoLoteRps As WS_NFSeEL.situacaoLoteRps) As String
        'Responsável para montagem de XML retorno para consulta de situação do Lote RPS:

        Dim doc As New XmlDocument()

        Dim Lista As XmlElement = doc.CreateElement("ListaMensagemRetorno")

        Dim EleNumeroLote As XmlElement = doc.CreateElement("numeroLote")
        EleNumeroLote.InnerText = aSituacaoLoteRps.numeroLote
        Lista.AppendChild(EleNumeroLote)

        Dim EleSituacao As XmlElement = doc.CreateElement("Situacao")
        EleSituacao.InnerText = aSituacaoLoteRps.situacaoLoteRps1
        Lista.AppendChild(EleSituacao)

        If Not IsNothing(aSituacaoLoteRps.mensagens) Then
            Dim ElementoMensagemRetorno As XmlElement = doc.CreateElement("MensagemRetorno")
            Lista.AppendChild(ElementoMensagemRetorno)

            If Not IsNothing(aSituacaoLoteRps.mensagens) Then
                For Each texto In aSituacaoLoteRps.mensagens
                    Dim EleMensagem As XmlElement = doc.CreateElement("Mensagem")
                    EleMensagem.InnerText = texto
                    ElementoMensagemRetorno.AppendChild(EleMensagem)
                Next
            End If
        End If

        XmlRetornoConsultarSituacaoLoteRpsEnvio = Lista.OuterXml
    End Function

    ''' <summary>
    ''' MensagemRetorno is always present. When mensagens is not Nothing, only the messages are
    ''' written and notasFiscais is ignored.
    ''' </summary>
    Private Function XmlRetornoConsultarLoteRps(ByVal aConsultaLoteRps As WS_NFSeEL.nfseResposta) As String

        Dim doc As New XmlDocument()

        Dim Lista As XmlElement = doc.CreateElement("ListaMensagemRetorno")

        Dim ElementoMensagemRetorno As XmlElement = doc.CreateElement("MensagemRetorno")
        Lista.AppendChild(ElementoMensagemRetorno)

        If Not IsNothing(aConsultaLoteRps.mensagens) Then
            If Not IsNothing(aConsultaLoteRps.mensagens) Then
                For Each texto In aConsultaLoteRps.mensagens
                    Dim EleMensagem As XmlElement = doc.CreateElement("Mensagem")
                    EleMensagem.InnerText = texto
                    ElementoMensagemRetorno.AppendChild(EleMensagem)
                Next
            End If
        Else
            If Not IsNothing(aConsultaLoteRps.notasFiscais) Then
                ' Fields from every nota are appended straight into the same MensagemRetorno with
                ' no per-nota wrapper. Two notas therefore produce two runs of NumeroRps,
                ' NumeroNFse and so on, and readers must pair them by order.
                For Each nota In aConsultaLoteRps.notasFiscais

                    If Not IsNothing(nota.rpsNumero) Then
                        Dim EleNumeroRPS As XmlElement = doc.CreateElement("NumeroRps")
                        EleNumeroRPS.InnerText = nota.rpsNumero.ToString
                        ElementoMensagemRetorno.AppendChild(EleNumeroRPS)
                    End If

                    If Not IsNothing(nota.idNfseCancelada) Then
                        Dim EleCancelada As XmlElement = doc.CreateElement("NFSeCancelada")
                        EleCancelada.InnerText = nota.idNfseCancelada.ToString
                        ElementoMensagemRetorno.AppendChild(EleCancelada)
                    End If

                    If Not IsNothing(nota.numero) Then
                        Dim EleNumeroNFSe As XmlElement = doc.CreateElement("NumeroNFse")
                        EleNumeroNFSe.InnerText = nota.numero.ToString
                        ElementoMensagemRetorno.AppendChild(EleNumeroNFSe)
                    End If

                    If Not IsNothing(nota.idNota) Then
                        ' The idNota value is written under the name CodigoVerificacao, and
                        ' dataProcessamento below is written under DataEmissaoRPS.
                        Dim EleIdNota As XmlElement = doc.CreateElement("CodigoVerificacao")
                        EleIdNota.InnerText = nota.idNota.ToString
                        ElementoMensagemRetorno.AppendChild(EleIdNota)
                    End If

                    If Not IsNothing(nota.dataProcessamento) Then
                        Dim EleDataProcessamento As XmlElement = doc.CreateElement("DataEmissaoRPS")
                        EleDataProcessamento.InnerText = nota.dataProcessamento.ToString
                        ElementoMensagemRetorno.AppendChild(EleDataProcessamento)
                    End If

                    If Not IsNothing(nota.situacao) Then
                        Dim situacao As XmlElement = doc.CreateElement("situacao")
                        situacao.InnerText = nota.situacao.ToString
                        ElementoMensagemRetorno.AppendChild(situacao)
                    End If
                Next
            End If
        End If
        XmlRetornoConsultarLoteRps = Lista.OuterXml
    End Function

    ''' <summary>
    ''' Root element retorno with protocol, batch number and receipt date. The mensagens element is
    ''' always emitted, even when it has no children.
    ''' </summary>
    Private Function XmlRetornoEnviarLoteRpsEl(ByVal a_resposta As WS_NFSeEL.loteRpsResposta) As String
        Dim xmlResult As String = ""

        Dim doc As New XmlDocument()

        Dim Lista As XmlElement = doc.CreateElement("retorno")

        Dim EleNumeroProtocolo As XmlElement = doc.CreateElement("numeroProtocolo")
        EleNumeroProtocolo.InnerText = a_resposta.numeroProtocolo
        Lista.AppendChild(EleNumeroProtocolo)

        Dim EleNumeroLote As XmlElement = doc.CreateElement("numeroLote")
        EleNumeroLote.InnerText = a_resposta.numeroLote
        Lista.AppendChild(EleNumeroLote)

        Dim EledataRecebimento As XmlElement = doc.CreateElement("dataRecebimento")
        EledataRecebimento.InnerText = a_resposta.dataRecebimento
        Lista.AppendChild(EledataRecebimento)

        Dim EleMensagems As XmlElement = doc.CreateElement("mensagens")
        Lista.AppendChild(EleMensagems)

        If Not IsNothing(a_resposta.mensagens) Then
            For Each texto In a_resposta.mensagens
                Dim EleMensagem As XmlElement = doc.CreateElement("mensagem")
                EleMensagem.InnerText = texto
                EleMensagems.AppendChild(EleMensagem)
            Next
        End If

        xmlResult = Lista.OuterXml
        Return xmlResult
    End Function

    ''' <summary>
    ''' Only versaoDados varies with the argument; the versao attribute is fixed at 1.00. The text
    ''' is joined without escaping, so pVersaoDados must already be XML-safe.
    ''' </summary>
    Private Function GerarXMLCabecMsg(ByVal pVersaoDados As String) As String


        Dim xmlnfse As String = ""


        xmlnfse = "<?xml version=""1.0"" encoding=""UTF-8"" ?>" &
                 "<cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""1.00"">" &
                 "<versaoDados>" & pVersaoDados & "</versaoDados>" &
                 "</cabecalho>"

        Return xmlnfse


    End Function

#End Region

End Class
