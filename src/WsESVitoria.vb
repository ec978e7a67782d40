' Maps the common WS operations onto the Vitoria NFS-e service using one reused SOAP proxy. Each
' operation calls SetupWS, which chooses the test or production address from isHomologacao, swaps
' in the client certificate and sets the default proxy. The operation then sends the XML body
' alone and stores the reply in xmlOut. Several operations map to differently named service
' methods: the general query uses the range query, and lot submission uses the synchronous
' reception call.
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports System.Net
Imports InteropNFSe.WsProducao_ESVitoria

Public Class WsESVitoria
  Inherits WS

  Private oCertificateSelector As CertificateSelector
  Private xmlMsgCabecalho As String
  'Primeiro passo: Adicionar a WebRefence, utilizando a URL:
  'https://wsnfe.vitoria.es.gov.br/homologacao/NotaFiscalService.asmx?wsdl
  Private methods As New InteropNFSe.WsProducao_ESVitoria.NotaFiscalService

  Private Sub SetupWS(ByVal ws As InteropNFSe.WsProducao_ESVitoria.NotaFiscalService)
    If isHomologacao Then
      url = "https://wsnfse.vitoria.es.gov.br/homologacao/NotaFiscalService.asmx"
    Else
      url = "https://wsnfse.vitoria.es.gov.br/producao/NotaFiscalService.asmx"
    End If

    ' Clear comes before Add because the shared proxy is set up again on every call; without it,
    ' certificates would pile up.
    ws.ClientCertificates.Clear()
    ws.ClientCertificates.Add(oCertificateSelector.GetCertificate)
    ws.PreAuthenticate = True

    ws.Url = url

    ws.Proxy = System.Net.WebProxy.GetDefaultProxy()

    If proxyUser.Length > 0 Then ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
  End Sub

  Public Sub New(ByVal oCertificateSelector As CertificateSelector)
    Me.oCertificateSelector = oCertificateSelector
    isHomologacao = True
    xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?><cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""1.00""><versaoDados>1.00</versaoDados></cabecalho>"
  End Sub

  Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.ConsultarLoteRps(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      ' ConsultaNfse is served by the range query method, so xmlIn must be a request that method
      ' accepts.
      xmlOut = methods.ConsultarNfseFaixa(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.ConsultarNfsePorRps(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      xmlOut = methods.ConsultarLoteRps(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      ' Lot submission is sent to the synchronous reception method.
      xmlOut = methods.RecepcionarLoteRpsSincrono(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

  Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
    Try
      SetupWS(methods)

      ' Any exception, including transport and SOAP faults, is reduced to its message in msgError,
      ' and xmlOut keeps its earlier value.
      xmlOut = methods.CancelarNfse(xmlIn)
      Return True
    Catch e As Exception
      msgError = e.Message
      Return False
    End Try
  End Function

End Class
