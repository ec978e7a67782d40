Imports System.Web.Services
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates
Imports System.Security


Public Class WSSINOP
    Inherits WS
    Private temp As Boolean = False
    ''' <summary>
    ''' Supplies the client certificate that SetupWS attaches to each freshly created proxy.
    ''' </summary>
    Private oCertificateSelector As CertificateSelector
    Private xmlMsgCabecalho As String
    Private methods As br.com.fisslex.sinop.LoteRpsEnvio.WS_RecepcionarLoteRps = New br.com.fisslex.sinop.LoteRpsEnvio.WS_RecepcionarLoteRps

    ''' <summary>
    ''' Prepares a generated SOAP proxy before its Execute call. isHomologacao picks the test or
    ''' production servlet base, and suffix names the operation endpoint. The selector's certificate
    ''' is attached and the default system proxy is set. Every operation below creates a new proxy
    ''' and runs this first, so a change here affects all six.
    ''' </summary>
    Private Sub SetupWS(ws As Web.Services.Protocols.SoapHttpClientProtocol, suffix As String)

        If isHomologacao Then
            url = "https://demo.fisslex.com.br/fiss-lex/servlet/" + suffix
        Else
            url = "https://sinop.fisslex.com.br/fiss-lex/servlet/" + suffix
        End If

        ' Clearing first means the proxy carries exactly one certificate, the one returned just
        ' below.
        ws.ClientCertificates.Clear()
        ws.ClientCertificates.Add(oCertificateSelector.GetCertificate())
        ' PreAuthenticate makes the client send credentials with the first request rather than
        ' waiting for a challenge.
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = System.Net.WebProxy.GetDefaultProxy()
        ' Proxy credentials are set only when a proxy user name is configured; otherwise the
        ' default proxy is used as is.
        If proxyUser.Length > 0 Then
            ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If
    End Sub

    ''' <summary>
    ''' The instance starts in test mode. SetupWS reads isHomologacao at every call, so production
    ''' requires clearing it before any operation runs.
    ''' </summary>
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        isHomologacao = True
    End Sub

    'ConsultarLoteRps
    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        ' Expects xmlIn whose root has a Protocolo child and a Prestador child holding Cnpj and
        ' InscricaoMunicipal. If an element is missing, the indexer returns Nothing and the
        ' following InnerText throws. The Catch then reports it through msgError with a False
        ' result.
        Dim _methodsConsultar As br.com.fisslex.sinop.LoteRpsConsultar.WS_ConsultaLoteRps = New br.com.fisslex.sinop.LoteRpsConsultar.WS_ConsultaLoteRps
        Dim objModel As br.com.fisslex.sinop.LoteRpsConsultar.ConsultarLoteRpsEnvio = New br.com.fisslex.sinop.LoteRpsConsultar.ConsultarLoteRpsEnvio
        ' Declared with upper bound 1, so the array starts with two slots; it is handed to Execute
        ' and read back below for the server's messages.
        Dim ListaMensagemRetorno(1) As br.com.fisslex.sinop.LoteRpsConsultar.tcMensagemRetorno

        Try
            SetupWS(_methodsConsultar, "aws_consultaloterps")
            Dim docXML As New System.Xml.XmlDocument
            docXML.LoadXml(xmlIn)
            Dim eleRoot As System.Xml.XmlElement = docXML.DocumentElement

            objModel.Protocolo = eleRoot("Protocolo").InnerText

            Dim objIdt As New br.com.fisslex.sinop.LoteRpsConsultar.tcIdentificacaoPrestador
            Dim elePrestador As System.Xml.XmlElement = eleRoot("Prestador")
            objIdt.Cnpj = elePrestador("Cnpj").InnerText
            objIdt.InscricaoMunicipal = elePrestador("InscricaoMunicipal").InnerText
            objModel.Prestador = objIdt

            ' xmlOut first receives the raw response text; it stays the output unless return
            ' messages replace it below.
            xmlOut = _methodsConsultar.Execute(objModel, ListaMensagemRetorno)

            Dim MyXmlDocument As XmlDocument = New XmlDocument()
            ' The element is built in a throwaway document; only its OuterXml text leaves this
            ' method.
            Dim xmlElementRoot As XmlElement = MyXmlDocument.CreateElement("ListaMensagemRetorno")

            ' Length counts array slots rather than filled messages.
            If ListaMensagemRetorno.Length > 0 Then
                Dim xmlElementGroupListaMsg As XmlElement = MyXmlDocument.CreateElement("MensagemRetorno")
                For Each MensagemRetorno As br.com.fisslex.sinop.LoteRpsConsultar.tcMensagemRetorno In ListaMensagemRetorno
                    Dim xmlElementNewMsg As XmlElement = MyXmlDocument.CreateElement("Mensagem")
                    ' Each message is flattened to Codigo, a spaced dash and Mensagem; for
                    ' example, code E10 with text X gives "E10 - X".
                    xmlElementNewMsg.InnerText = MensagemRetorno.Codigo & " - " & MensagemRetorno.Mensagem
                    xmlElementGroupListaMsg.AppendChild(xmlElementNewMsg)
                Next
                xmlElementRoot.AppendChild(xmlElementGroupListaMsg)
                ' IsEmpty becomes False once any Mensagem child exists. After the loop, xmlOut is
                ' therefore replaced by ListaMensagemRetorno wrapping MensagemRetorno with its
                ' Mensagem entries, and the raw response is dropped.
                If Not xmlElementGroupListaMsg.IsEmpty Then
                    xmlOut = xmlElementRoot.OuterXml
                    Return True
                End If
            End If
            ' Success with no message list built: xmlOut still holds the raw response from
            ' Execute.
            Return True
        Catch ex As Exception
            ' Every failure, from parsing xmlIn to the network call, ends here; callers read
            ' msgError after a False result.
            msgError = ex.Message
            Return False
        End Try
    End Function

    'ConsultarNfse
    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        ' Builds the request from the xmlIn children Prestador (Cnpj, InscricaoMunicipal),
        ' NumeroNfse, Tomador/CpfCnpj, adt_dataini and adt_datafim. All of them must be present,
        ' or the Catch returns False.
        Dim _methodsConsultar As br.com.fisslex.sinop.NfseConsulta.WS_ConsultaNfse = New br.com.fisslex.sinop.NfseConsulta.WS_ConsultaNfse
        Dim objModel As br.com.fisslex.sinop.NfseConsulta.ConsultarNfseEnvio = New br.com.fisslex.sinop.NfseConsulta.ConsultarNfseEnvio
        Dim ListaMensagemRetorno(1) As br.com.fisslex.sinop.NfseConsulta.tcMensagemRetorno

        Try
            SetupWS(_methodsConsultar, "aws_consultanfse")
            Dim docXML As New System.Xml.XmlDocument
            docXML.LoadXml(xmlIn)
            Dim eleRoot As System.Xml.XmlElement = docXML.DocumentElement

            Dim objIdt As New br.com.fisslex.sinop.NfseConsulta.tcIdentificacaoPrestador
            Dim elePrestador As System.Xml.XmlElement = eleRoot("Prestador")
            objIdt.Cnpj = elePrestador("Cnpj").InnerText
            objIdt.InscricaoMunicipal = elePrestador("InscricaoMunicipal").InnerText
            objModel.Prestador = objIdt

            objModel.NumeroNfse = eleRoot("NumeroNfse").InnerText

            Dim objIdtTomador As New br.com.fisslex.sinop.NfseConsulta.tcIdentificacaoTomador
            Dim eleTomador As System.Xml.XmlElement = eleRoot("Tomador")
            objIdtTomador.CpfCnpj = New br.com.fisslex.sinop.NfseConsulta.tcCpfCnpj

            ' The taker document is classified by length alone. A 14-character value such as
            ' 12345678000199 goes to Cnpj, while any other length, such as the 11-character
            ' 12345678901, goes to Cpf.
            Dim str As String = eleTomador("CpfCnpj").InnerText
            If str.Length = 14 Then
                objIdtTomador.CpfCnpj.Cnpj = str
            Else
                objIdtTomador.CpfCnpj.Cpf = str
            End If
            objModel.Tomador = objIdtTomador

            ' The issue period bounds are copied from the adt_dataini and adt_datafim elements of
            ' the input.
            objModel.PeriodoEmissao = New br.com.fisslex.sinop.NfseConsulta.ABRASFConsultarNfseEnvioPeriodoEmissao
            objModel.PeriodoEmissao.DataInicial = eleRoot("adt_dataini").InnerText
            objModel.PeriodoEmissao.DataFinal = eleRoot("adt_datafim").InnerText
            ' Unlike ConsultaLoteRPS, this method returns the raw response as is; the message
            ' array passed alongside is never turned into XML.
            xmlOut = _methodsConsultar.Execute(objModel, ListaMensagemRetorno)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    'ConsultarNfseRps
    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        ' Requires root children Prestador (Cnpj, InscricaoMunicipal) and IdentificacaoRps
        ' (Numero, Serie, Tipo). The response text goes to xmlOut without the message array being
        ' inspected.
        Dim _methodsConsultar As br.com.fisslex.sinop.ConsultarNfseRps.WS_ConsultaNfsePorRps = New br.com.fisslex.sinop.ConsultarNfseRps.WS_ConsultaNfsePorRps
        Dim objModel As br.com.fisslex.sinop.ConsultarNfseRps.ConsultarNfseRpsEnvio = New br.com.fisslex.sinop.ConsultarNfseRps.ConsultarNfseRpsEnvio
        Dim ListaMensagemRetorno(1) As br.com.fisslex.sinop.ConsultarNfseRps.tcMensagemRetorno

        Try
            SetupWS(_methodsConsultar, "aws_consultanfseporrps")

            Dim docXML As New System.Xml.XmlDocument
            docXML.LoadXml(xmlIn)

            Dim eleRoot As System.Xml.XmlElement = docXML.DocumentElement
            Dim objIdt As New br.com.fisslex.sinop.ConsultarNfseRps.tcIdentificacaoPrestador
            Dim elePrestador As System.Xml.XmlElement = eleRoot("Prestador")
            objIdt.Cnpj = elePrestador("Cnpj").InnerText
            objIdt.InscricaoMunicipal = elePrestador("InscricaoMunicipal").InnerText
            objModel.Prestador = objIdt

            Dim objIdtRps As New br.com.fisslex.sinop.ConsultarNfseRps.tcIdentificacaoRps
            Dim eleRps As System.Xml.XmlElement = eleRoot("IdentificacaoRps")
            objIdtRps.Numero = eleRps("Numero").InnerText
            objIdtRps.Serie = eleRps("Serie").InnerText
            objIdtRps.Tipo = eleRps("Tipo").InnerText
            objModel.IdentificacaoRps = objIdtRps

            xmlOut = _methodsConsultar.Execute(objModel, ListaMensagemRetorno)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    'SituacaoLoteRps (methodConsultar)
    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean

        ' This endpoint's Execute returns a response object instead of text, so on success xmlOut
        ' is built here from its fields.
        Dim _methodsConsultar As br.com.fisslex.sinop.SituacaoLoteRpsConsulta.WS_ConsultarSituacaoLoteRps = New br.com.fisslex.sinop.SituacaoLoteRpsConsulta.WS_ConsultarSituacaoLoteRps
        Dim objModel As br.com.fisslex.sinop.SituacaoLoteRpsConsulta.ConsultarSituacaoLoteRpsEnvio = New br.com.fisslex.sinop.SituacaoLoteRpsConsulta.ConsultarSituacaoLoteRpsEnvio
        ' The initial instance is replaced by the result of Execute below.
        Dim objRet As New br.com.fisslex.sinop.SituacaoLoteRpsConsulta.ConsultarSituacaoLoteRpsResposta

        Try
            SetupWS(_methodsConsultar, "aws_consultarsituacaoloterps")

            Dim docXML As New System.Xml.XmlDocument
            docXML.LoadXml(xmlIn)
            Dim eleRoot As System.Xml.XmlElement = docXML.DocumentElement

            objModel.Protocolo = eleRoot("Protocolo").InnerText

            Dim objIdt As New br.com.fisslex.sinop.SituacaoLoteRpsConsulta.tcIdentificacaoPrestador
            Dim elePrestador As System.Xml.XmlElement = eleRoot("Prestador")
            objIdt.Cnpj = elePrestador("Cnpj").InnerText
            objIdt.InscricaoMunicipal = elePrestador("InscricaoMunicipal").InnerText
            objModel.Prestador = objIdt

            objRet = _methodsConsultar.Execute(objModel)

            Dim MyXmlDocument As XmlDocument = New XmlDocument()
            Dim xmlElementRoot As XmlElement = MyXmlDocument.CreateElement("ListaMensagemRetorno")

            If objRet.ListaMensagemRetorno.Length > 0 Then
                Dim xmlElementGroupListaMsg As XmlElement = MyXmlDocument.CreateElement("MensagemRetorno")

                For Each MensagemRetorno As br.com.fisslex.sinop.SituacaoLoteRpsConsulta.tcMensagemRetorno In objRet.ListaMensagemRetorno
                    Dim xmlElementNewMsg As XmlElement = MyXmlDocument.CreateElement("Mensagem")
                    xmlElementNewMsg.InnerText = MensagemRetorno.Codigo & " - " & MensagemRetorno.Mensagem
                    xmlElementGroupListaMsg.AppendChild(xmlElementNewMsg)
                Next

                xmlElementRoot.AppendChild(xmlElementGroupListaMsg)

                ' When messages exist they take priority: xmlOut holds only the message list, and
                ' numeroLote and Situacao are not written.
                If Not xmlElementGroupListaMsg.IsEmpty Then
                    xmlOut = xmlElementRoot.OuterXml
                    Return True
                End If
            End If

            ' Without messages, the same root carries the status instead, giving
            ' ListaMensagemRetorno with numeroLote and Situacao children.
            Dim xmlElementNumeroLote As XmlElement = MyXmlDocument.CreateElement("numeroLote")
            xmlElementNumeroLote.InnerText = objRet.NumeroLote
            xmlElementRoot.AppendChild(xmlElementNumeroLote)

            Dim xmlElementSituacao As XmlElement = MyXmlDocument.CreateElement("Situacao")
            xmlElementSituacao.InnerText = objRet.Situacao
            xmlElementRoot.AppendChild(xmlElementSituacao)

            xmlOut = xmlElementRoot.OuterXml

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        ' xmlIn is sent untouched as the batch document, and the service's text reply becomes
        ' xmlOut.
        Dim _methodsEnviar As br.com.fisslex.sinop.LoteRpsEnvio.WS_RecepcionarLoteRps = New br.com.fisslex.sinop.LoteRpsEnvio.WS_RecepcionarLoteRps
        Try
            SetupWS(_methodsEnviar, "aws_recepcionarloterps")
            xmlOut = _methodsEnviar.Execute(xmlIn)
            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(xmlIn As String) As Boolean
        ' Same pass-through pattern as EnviarLoteRPS, against the cancellation endpoint.
        Dim _methodsCancelar As br.com.fisslex.sinop.NfseCancelar.WS_CancelarNfse = New br.com.fisslex.sinop.NfseCancelar.WS_CancelarNfse
        Try
            SetupWS(_methodsCancelar, "aws_cancelarnfse")
            xmlOut = _methodsCancelar.Execute(xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False

        End Try
    End Function

End Class
