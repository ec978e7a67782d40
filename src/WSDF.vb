' Talks to NF-e web services for authorization, receipt polling, protocol query, event reception
' and number voiding, converting between text and XML at both ends. Unlike the municipal classes,
' each operation builds a fresh SOAP proxy and hands it to SetupWs with a path suffix. SetupWs
' joins that suffix to the test or production base chosen by isHomologacao and records the final
' address in the inherited url. Request text is parsed into an XmlDocument before sending, and the
' reply node is turned back into text with OuterXml. Any exception, including malformed input XML,
' is reported through msgError with a False result.
Imports System.Security.Cryptography.X509Certificates
Public Class WSDF
  Inherits WS

  Public UF As String
  Public Versao As String

  Private oCertificateSelector As CertificateSelector

  Public Sub New(ByVal oCertificateSelector As CertificateSelector)
    isHomologacao = True
    Me.oCertificateSelector = oCertificateSelector
  End Sub

  Public Overrides Function ConsultaLoteRPS(ByVal sXml As String) As Boolean
    Return False
  End Function

  Public Overrides Function ConsultaNfseRPS(ByVal sXml As String) As Boolean
    Return False
  End Function

  Private Function GetCertificate() As X509Certificate2
    Return oCertificateSelector.GetCertificate
  End Function

  ''' <summary>
  ''' A blank or all-space suffix keeps the proxy's built-in Url and only copies it into url;
  ''' otherwise the address is rebuilt through GetUrlPrefix. A newly built proxy has no client
  ''' certificates, so the Add here leaves exactly one.
  ''' </summary>
  Private Sub SetupWs(ByVal ws As System.Web.Services.Protocols.SoapHttpClientProtocol, ByVal urlSuffix As String)
    ws.ClientCertificates.Add(GetCertificate)
    If Trim(urlSuffix) <> "" Then
      ws.Url = GetUrlPrefix(urlSuffix)
    Else
      url = ws.Url
    End If

    ws.Proxy = System.Net.WebProxy.GetDefaultProxy()
    If proxyUser.Length > 0 Then ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
  End Sub

  ''' <summary>
  ''' Also writes the result into url as a side effect. Example: with isHomologacao True and suffix
  ''' NfeConsulta/NfeConsulta4.asmx, the result is the homologation base followed by that path.
  ''' </summary>
  Private Function GetUrlPrefix(ByVal suffix As String) As String
    If isHomologacao Then
      url = "https://nfe-homologacao.svrs.rs.gov.br/ws/" & suffix
    Else
      url = "https://nfe.svrs.rs.gov.br/ws/" & suffix
    End If
    Return url
  End Function

  Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
    Try
      Dim wsConsultaNFe As New br.gov.rs.sefaz.nfe.NfeConsulta2.NFeConsultaProtocolo4

      SetupWs(wsConsultaNFe, "NfeConsulta/NfeConsulta4.asmx")
      xmlOut = TextXMLConversion(wsConsultaNFe.nfeConsultaNF(TextXMLConversion(xmlIn)))
      Return True

    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      Dim wsConsultaRecibo As New br.gov.rs.sefaz.nfe.NFeRetAutorizacao.NFeRetAutorizacao4

      SetupWs(wsConsultaRecibo, "NfeRetAutorizacao/NFeRetAutorizacao4.asmx")
      xmlOut = TextXMLConversion(wsConsultaRecibo.nfeRetAutorizacaoLote(TextXMLConversion(xmlIn)))
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      Dim wsNFe As New br.gov.rs.sefazvirtual.nfe.NFeAutorizacao.NFeAutorizacao4
      SetupWs(wsNFe, "NfeAutorizacao/NFeAutorizacao4.asmx")
      xmlOut = TextXMLConversion(wsNFe.nfeAutorizacaoLote(TextXMLConversion(xmlIn)))
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  ''' <summary>
  ''' LoadXml throws on empty or malformed text; callers rely on their Try block to turn that into
  ''' msgError.
  ''' </summary>
  Private Function TextXMLConversion(ByVal xmlText As String) As System.Xml.XmlNode
    Dim d As New System.Xml.XmlDocument
    d.LoadXml(xmlText)
    Return CType(d, System.Xml.XmlNode)
  End Function

  ''' <summary>
  ''' A Nothing reply from the service throws here and is likewise reported by the caller.
  ''' </summary>
  Private Function TextXMLConversion(ByVal xml As System.Xml.XmlNode) As String
    Return xml.OuterXml
  End Function

  ''' <summary>
  ''' Cancellation and CartaCorrecao use the same event endpoint and the same operation; only the
  ''' XML sent differs.
  ''' </summary>
  Public Function CancelarNfse(ByVal xmlIn As String) As Boolean
    Try
      Dim oSvrsEventsWS As New br.gov.rs.sefazvirtual.nfe.NFeRecepcaoEvento4

      SetupWs(oSvrsEventsWS, "recepcaoevento/recepcaoevento4.asmx")
      'Arquivo: pedCancNFe-v1.04.xsd
      xmlOut = TextXMLConversion(oSvrsEventsWS.nfeRecepcaoEvento(TextXMLConversion(xmlIn)))


    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
    ' Reached only when the Try block finished without an exception.
    Return True
  End Function


  Public Overrides Function CartaCorrecao(ByVal xmlIn As String) As Boolean
    Try
      Dim oSvrsEventsWS As New br.gov.rs.sefazvirtual.nfe.NFeRecepcaoEvento4

      SetupWs(oSvrsEventsWS, "recepcaoevento/recepcaoevento4.asmx")
      'Arquivo: envCCe-v1.00.xsd
      xmlOut = TextXMLConversion(oSvrsEventsWS.nfeRecepcaoEvento(TextXMLConversion(xmlIn)))

    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
    Return True
  End Function

  Public Overrides Function InutilizarNFe(ByVal xmlIn As String) As Boolean
    Try
      Dim oSvrsWS As New br.gov.rs.svrs.nfe.NFeInutilizacao4

      SetupWs(oSvrsWS, "nfeinutilizacao/nfeinutilizacao4.asmx")
      'Arquivo: inutNFe-v1.00.xsd
      xmlOut = TextXMLConversion(oSvrsWS.nfeInutilizacaoNF(TextXMLConversion(xmlIn)))
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function
End Class
