Imports System.Web.Services
Imports System.Xml.Serialization
Imports System.Xml
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Security
Imports System.Net


''' <summary>
''' Sends and cancels notes synchronously through one reused proxy. Three of the query overrides
''' only refuse with a message.
''' </summary>
Public Class WsSigIss
    Inherits WS
    Dim methods As br.com.sigiss.itapira.WebServiceSigISS = New br.com.sigiss.itapira.WebServiceSigISS()
    ''' <summary>
    ''' Only the endpoint and proxy are configured; no client certificate is attached, and the
    ''' prestador password travels inside the request objects instead.
    ''' </summary>
    Private Sub SetupWS(ws As br.com.sigiss.itapira.WebServiceSigISS)
        If isHomologacao Then
            url = "https://testeitapira.sigiss.com.br/itapira/ws/sigiss_ws.php"
        Else
            url = "https://itapira.sigiss.com.br/itapira/ws/sigiss_ws.php"
        End If
        ws.Url = url
        ws.Proxy = WebProxy.GetDefaultProxy()
        If proxyUser.Length > 0 Then
            ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If
    End Sub

    ''' <summary>
    ''' xmlIn must deserialize as tcDescricaoRps. Generation and a follow-up query run in one call,
    ''' so xmlOut holds the stored note rather than the generation receipt.
    ''' </summary>
    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            Dim xmlDescricaoRps As New br.com.sigiss.itapira.tcDescricaoRps
            Dim listaRetornoNota() As br.com.sigiss.itapira.tcEstruturaDescricaoErros
            Dim retornoNota As New br.com.sigiss.itapira.tcRetornoNota
            Dim dadosNota As New br.com.sigiss.itapira.tcDadosNota()
            Dim dadosPrestador As New br.com.sigiss.itapira.tcDadosPrestador()


            Dim myWriter As New System.IO.StringWriter
            Dim oSerealizer As New XmlSerializer(GetType(br.com.sigiss.itapira.tcDescricaoRps))

            ' Gives the error array two slots before it is passed to GerarNota and later to
            ' ConsultarNotaPrestador.
            ReDim listaRetornoNota(1)
            Dim xReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(New System.IO.StringReader(xmlIn))
            xmlDescricaoRps = oSerealizer.Deserialize(xReader) 'formata o xml recebido para o envio

            retornoNota = methods.GerarNota(xmlDescricaoRps, listaRetornoNota)

            ' Resultado 0 marks a failed generation. Each error description is appended to
            ' msgError with a line break, without clearing earlier text. The function then falls
            ' out of the Try and returns the default False.
            If retornoNota.Resultado = 0 Then
                For Each e As br.com.sigiss.itapira.tcEstruturaDescricaoErros In listaRetornoNota
                    msgError += e.DescricaoErro & vbCrLf
                Next
            Else 'Apos a Geracao Apenas consulta para poder retornar os dados da nota.
                ' The prestador's ccm, cnpj and senha from the same input authenticate the
                ' follow-up query.
                dadosPrestador.ccm = xmlDescricaoRps.ccm
                dadosPrestador.cnpj = xmlDescricaoRps.cnpj
                dadosPrestador.senha = xmlDescricaoRps.senha

                ' retornoNota.Nota identifies the note just generated.
                dadosNota = methods.ConsultarNotaPrestador(dadosPrestador, retornoNota.Nota, listaRetornoNota)
                Dim oSerealizerNota As New XmlSerializer(GetType(br.com.sigiss.itapira.tcDadosNota))
                ' The returned note is serialized back to XML text through myWriter, which becomes
                ' xmlOut.
                oSerealizerNota.Serialize(New XmlTextWriter(myWriter), dadosNota)
                xmlOut = myWriter.ToString()
                Return True

            End If

        Catch ex As Exception
            msgError = ex.Message
            Return False

        End Try

    End Function

    Public Overrides Function Cancelar(xmlIn As String) As Boolean

        Try
            SetupWS(methods)
            Dim listaRetornoNota() As br.com.sigiss.itapira.tcEstruturaDescricaoErros
            Dim retornoNota As New br.com.sigiss.itapira.tcRetornoNota

            ' xmlIn must deserialize as tcDadosCancelaNota.
            Dim xmlDescricaoRps As New br.com.sigiss.itapira.tcDadosCancelaNota
            Dim myWriter As New System.IO.StringWriter
            Dim oSerealizer As New XmlSerializer(GetType(br.com.sigiss.itapira.tcDadosCancelaNota))

            ReDim listaRetornoNota(1)
            Dim xReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(New System.IO.StringReader(xmlIn))
            xmlDescricaoRps = oSerealizer.Deserialize(xReader) 'formata o xml recebido para o envio

            retornoNota = methods.CancelarNota(xmlDescricaoRps, listaRetornoNota)

            ' Same Resultado rule as EnviarLoteRPS: 0 appends the errors and ends in the default
            ' False; otherwise True is returned and xmlOut is left unchanged.
            If retornoNota.Resultado = 0 Then
                For Each e As br.com.sigiss.itapira.tcEstruturaDescricaoErros In listaRetornoNota
                    msgError += e.DescricaoErro & vbCrLf
                Next
            Else
                Return True
            End If

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
    End Function

    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        ' No query runs; the message states that the service answers synchronously, so results
        ' come back from the send itself.
        msgError = "Prefeitura utiliza comunicação sincrona. Não há necessidade de consulta."
        Return False
    End Function

    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        msgError = "Prefeitura utiliza comunicação sincrona. Não há necessidade de consulta."
        Return False
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        msgError = "Prefeitura utiliza comunicação sincrona. Não há necessidade de consulta."
        Return False
    End Function

End Class
