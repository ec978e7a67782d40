Imports System
Imports System.Linq
Imports System.Text

''' <summary>
''' Sends service receipts (RPS) to this city's eISSWService SOAP endpoint and cancels issued notes,
''' using the homologation or the production proxy as isHomologacao decides on each call.
''' EnviarLoteRpsPatos and Cancelar read tags from the incoming XML through XmlUtil and first run
''' SetupWS or SetupWS_Homologacao, which put a newly configured proxy into the methods field. Calls
''' on that proxy are late-bound, and each result is cast to the response type that matches the
''' setup that ran. Submission builds a one-element RPSInfo array, validates it and processes it
''' only when validation passes. The GerarXml functions turn the service's responses into XML in
''' xmlOut, and any failure ends as text in msgError with a False result. The other base operations
''' throw NotImplementedException.
''' </summary>
Public Class WsPatos
    Inherits WS

    Private xmlMsgCabecalho As String

    ''' <summary>
    ''' Holds the current service proxy as Object, so one field can carry either proxy type and
    ''' calls such as methods.ValidaRPS are resolved at run time, which needs Option Strict Off.
    ''' Each Setup call replaces the instance, so the DirectCast on every result must name the type
    ''' created by the most recent setup.
    ''' </summary>
    Private methods As Object

    ' Values come with a point, which is made a comma and read as pt-BR whatever the host's culture.
    Private ReadOnly culturaBR As New Globalization.CultureInfo("pt-BR")

#Region "Privates"

#Region "Multiplos Serviços"

    ''' <summary>
    ''' Creates a new production proxy in methods and configures it. The ws argument is overwritten
    ''' with a cast of that new instance, so the settings land on the object in methods and not on
    ''' anything the caller passed. This must run before any call on methods because it also sets
    ''' url, which the endpoint assignment below reads.
    ''' </summary>
    Private Sub SetupWS(ByVal ws As WebReferencePatoDeMinas.eISSWService)
        methods = New WebReferencePatoDeMinas.eISSWService()
        ws = DirectCast(methods, WebReferencePatoDeMinas.eISSWService)

        url = "http://200.162.29.193:8080/axis2/services/eISSWService"

        ' No client certificate is attached; the endpoint is reached only over the default proxy,
        ' with optional credentials.
        ws.ClientCertificates.Clear()
        ws.PreAuthenticate = True

        ws.Url = url
        ws.Proxy = System.Net.WebRequest.DefaultWebProxy

        ' Proxy credentials are set only when a proxy user is given; otherwise the default proxy
        ' keeps its own settings. proxyUser must not be Nothing here, because .Length is read
        ' directly.
        If (proxyUser.Length > 0) Then
            Debug.Print("Proxy Credentials " & proxyUser)
            ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors SetupWS for the homologation proxy type and its endpoint, with the same certificate,
    ''' proxy and credential handling; it also replaces methods and url.
    ''' </summary>
    Private Sub SetupWS_Homologacao(ByVal ws2 As WebReferencePatosDeMinasHomologacao.eISSWService)
        methods = New WebReferencePatosDeMinasHomologacao.eISSWService()
        ws2 = DirectCast(methods, WebReferencePatosDeMinasHomologacao.eISSWService)

        url = "http://200.162.29.193:8082/axis2/services/eISSWService"

        ws2.ClientCertificates.Clear()
        ws2.PreAuthenticate = True

        ws2.Url = url
        ws2.Proxy = System.Net.WebRequest.DefaultWebProxy

        If (proxyUser.Length > 0) Then
            Debug.Print("Proxy Credentials " & proxyUser)
            ws2.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If
    End Sub

#Region "Funções não aplicadas"

    ''' <summary>
    ''' This city has no batch query, so the override refuses at once; submission goes through
    ''' EnviarLoteRpsPatos instead.
    ''' </summary>
    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Throw New NotImplementedException("Esta função não se aplica para a cidade de Patos de Minas.")
    End Function

    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Throw New NotImplementedException("Esta função não se aplica para a cidade de Patos de Minas.")
    End Function

    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        Throw New NotImplementedException("Esta função não se aplica para a cidade de Patos de Minas.")
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Throw New NotImplementedException("Esta função não se aplica para a cidade de Patos de Minas.")
    End Function

    ''' <summary>
    ''' Batch submission through this base entry point is refused; EnviarLoteRpsPatos does the
    ''' sending for this city.
    ''' </summary>
    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        Throw New NotImplementedException("Esta função não se aplica para a cidade de Patos de Minas.")
    End Function

#End Region

    ''' <summary>
    ''' Builds the single-element RPSInfo array for the homologation proxy from the aRPSInfo tags of
    ''' xmlIn. Unlike the production filler it has no Try, so a parse failure reaches the caller's
    ''' Catch without the tag name. It also always marks aliq and codAtiv as present, and it neither
    ''' trims descServicos nor removes its line breaks.
    ''' </summary>
    Private Function Preenche_eISSWService_RPSInfoHomologacao(ByVal xmlIn As String) As WebReferencePatosDeMinasHomologacao.eISSWService_RPSInfo()
        Dim a_rps(0) As WebReferencePatosDeMinasHomologacao.eISSWService_RPSInfo
        Dim sX As New XmlUtil()

        a_rps(0) = New WebReferencePatosDeMinasHomologacao.eISSWService_RPSInfo()
        ' Under the XmlSerializer convention, a value-type member is written to the SOAP body only
        ' when its matching Specified flag is True, so these fields are always sent, even at zero.
        a_rps(0).aliqSpecified = True
        a_rps(0).sitRPSSpecified = True
        a_rps(0).codAtivSpecified = True

        a_rps(0).competenciaSpecified = True
        a_rps(0).dtEmissaoRPSSpecified = True
        a_rps(0).identTomadorSpecified = True
        a_rps(0).numRPSSpecified = True
        a_rps(0).tipoIdentSpecified = True
        a_rps(0).tipoRPSSpecified = True

        ' Amounts are read with a decimal point and parsed under culturaBR, e.g. "2.5" becomes
        ' "2,5" and parses as 2.5. An empty value makes Double.Parse throw FormatException.
        a_rps(0).aliq = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "aliq").Replace(".", ","), culturaBR)
        a_rps(0).bairro = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "bairro")
        a_rps(0).cep = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "cep")
        a_rps(0).cidade = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "cidade")
        a_rps(0).codAtiv = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "codAtiv")
        a_rps(0).competencia = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "competencia")
        a_rps(0).convenio = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "convenio")

        ' descServicos is an array on the proxy; the whole description goes into its single
        ' element.
        Dim a_Serv(0) As String
        a_Serv(0) = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "descServicos")
        a_rps(0).descServicos = a_Serv
        a_rps(0).dtEmissaoRPS = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "dtEmissaoRPS")

        a_rps(0).email = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "email")
        a_rps(0).endereco = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "endereco")
        ' CDbl converts under the current culture, not under culturaBR as the amounts do.
        a_rps(0).identTomador = CDbl(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "identTomador"))
        a_rps(0).local = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "local")
        a_rps(0).municipioServ = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "municipioServ")
        a_rps(0).numRPS = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "numRPS")
        a_rps(0).rzSocial = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "rzSocial")
        a_rps(0).serieRPS = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "serieRPS")
        a_rps(0).simples = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "simples")
        a_rps(0).sitRPS = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "sitRPS")
        a_rps(0).tipoIdent = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "tipoIdent")
        a_rps(0).tipoRPS = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "tipoRPS")

        ' The value is taken from tag text by implicit conversion, and it is flagged only when it
        ' compares greater than 0, so 0 is left out of the request.
        a_rps(0).tipoRecol = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "tipoRecol")
        If a_rps(0).tipoRecol > 0 Then a_rps(0).tipoRecolSpecified = True

        a_rps(0).uf = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "uf")
        a_rps(0).ufServ = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "ufServ")

        ' Each amount is sent only when positive; e.g. vlCOFINS "0.00" parses to 0,
        ' vlCOFINSSpecified stays False, and the element is omitted instead of being sent as 0.
        a_rps(0).vlCOFINS = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlCOFINS").Replace(".", ","), culturaBR)
        If a_rps(0).vlCOFINS > 0 Then a_rps(0).vlCOFINSSpecified = True
        a_rps(0).vlCSLL = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlCSLL").Replace(".", ","), culturaBR)
        If a_rps(0).vlCSLL > 0 Then a_rps(0).vlCSLLSpecified = True
        a_rps(0).vlDeducoes = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlDeducoes").Replace(".", ","), culturaBR)
        If a_rps(0).vlDeducoes > 0 Then a_rps(0).vlDeducoesSpecified = True
        a_rps(0).vlINSS = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlINSS").Replace(".", ","), culturaBR)
        ' INSS is tested with <> 0, so a negative INSS value is still sent, while a negative value
        ' in the other amounts is omitted.
        If a_rps(0).vlINSS <> 0 Then a_rps(0).vlINSSSpecified = True
        a_rps(0).vlIR = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlIR").Replace(".", ","), culturaBR)
        If a_rps(0).vlIR > 0 Then a_rps(0).vlIRSpecified = True
        a_rps(0).vlImposto = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlImposto").Replace(".", ","), culturaBR)
        If a_rps(0).vlImposto > 0 Then a_rps(0).vlImpostoSpecified = True
        a_rps(0).vlPIS = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlPIS").Replace(".", ","), culturaBR)
        If a_rps(0).vlPIS > 0 Then a_rps(0).vlPISSpecified = True
        a_rps(0).vlServicos = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlServicos").Replace(".", ","), culturaBR)
        If a_rps(0).vlServicos > 0 Then a_rps(0).vlServicosSpecified = True

        Return a_rps
    End Function

    ''' <summary>
    ''' Função que removerá as quebras de linhas de um xml.
    ''' Quebras de linhas no xml invalidarão a validação, já que não respeitam o Xsd. 
    ''' </summary>
    ''' <param name="aStr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RemoveQuebradeLinha(ByVal aStr As String) As String
        ' Each LF and each CR becomes its own space, so a CR LF pair turns into two spaces between
        ' the words.
        aStr = aStr.Replace(Chr(10), " ")
        aStr = aStr.Replace(Chr(13), " ")
        ' Also replaces the literal four-character text ~r~n, which in VB is plain text and not a
        ' line break.
        aStr = aStr.Replace("~r~n", " ")

        Return aStr
    End Function
    ''' <summary>
    ''' Production counterpart of the homologation filler, reading the same aRPSInfo tags. Here
    ''' aliq, codAtiv and convenio are flagged only when positive, codAtiv goes through CInt, and
    ''' descServicos is trimmed and has its line breaks replaced. Any failure is rethrown as a plain
    ''' Exception whose message ends with " Tag:" and sX.sTagAtual, which the caller copies into
    ''' msgError.
    ''' </summary>
    Private Function Preenche_eISSWService_RPSInfo(ByVal xmlIn As String) As WebReferencePatoDeMinas.eISSWService_RPSInfo()
        Dim a_rps(0) As WebReferencePatoDeMinas.eISSWService_RPSInfo
        Dim sX As New XmlUtil()

        Try


            a_rps(0) = New WebReferencePatoDeMinas.eISSWService_RPSInfo()
            a_rps(0).sitRPSSpecified = True

            a_rps(0).competenciaSpecified = True
            a_rps(0).dtEmissaoRPSSpecified = True
            a_rps(0).identTomadorSpecified = True
            a_rps(0).numRPSSpecified = True
            a_rps(0).tipoIdentSpecified = True
            a_rps(0).tipoRPSSpecified = True

            a_rps(0).aliq = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "aliq").Replace(".", ","), culturaBR)

            ' aliqSpecified is set to False explicitly for a zero or negative rate, so e.g. aliq
            ' "0.00" is left out of the request.
            If a_rps(0).aliq > 0 Then a_rps(0).aliqSpecified = True Else a_rps(0).aliqSpecified = False

            a_rps(0).bairro = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "bairro")
            a_rps(0).cep = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "cep")
            a_rps(0).cidade = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "cidade")

            ' CInt throws InvalidCastException on empty or non-numeric text, and the Catch below
            ' turns that into a message carrying the tag.
            a_rps(0).codAtiv = CInt((sX.ObterValorTagXml(xmlIn, "aRPSInfo", "codAtiv")))
            If a_rps(0).codAtiv > 0 Then a_rps(0).codAtivSpecified = True

            a_rps(0).competencia = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "competencia")

            a_rps(0).convenio = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "convenio")
            ' convenio is flagged only when it compares greater than 0, the same rule as codAtiv.
            If a_rps(0).convenio > 0 Then a_rps(0).convenioSpecified = True

            Dim a_Serv(0) As String
            ' Trimming happens first, so only leading and trailing whitespace is dropped; line
            ' breaks inside the text become spaces.
            a_Serv(0) = RemoveQuebradeLinha(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "descServicos").Trim())
            a_rps(0).descServicos = a_Serv
            a_rps(0).dtEmissaoRPS = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "dtEmissaoRPS")
            a_rps(0).email = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "email")
            a_rps(0).endereco = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "endereco")
            a_rps(0).identTomador = CDbl(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "identTomador"))
            a_rps(0).local = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "local")
            a_rps(0).municipioServ = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "municipioServ")
            a_rps(0).numRPS = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "numRPS")
            a_rps(0).rzSocial = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "rzSocial")
            a_rps(0).serieRPS = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "serieRPS")
            a_rps(0).simples = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "simples")
            a_rps(0).sitRPS = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "sitRPS")
            a_rps(0).tipoIdent = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "tipoIdent")
            a_rps(0).tipoRPS = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "tipoRPS")

            a_rps(0).tipoRecol = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "tipoRecol")
            If a_rps(0).tipoRecol > 0 Then a_rps(0).tipoRecolSpecified = True

            a_rps(0).uf = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "uf")
            a_rps(0).ufServ = sX.ObterValorTagXml(xmlIn, "aRPSInfo", "ufServ")

            a_rps(0).vlCOFINS = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlCOFINS").Replace(".", ","), culturaBR)
            If a_rps(0).vlCOFINS > 0 Then a_rps(0).vlCOFINSSpecified = True
            a_rps(0).vlCSLL = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlCSLL").Replace(".", ","), culturaBR)
            If a_rps(0).vlCSLL > 0 Then a_rps(0).vlCSLLSpecified = True
            a_rps(0).vlDeducoes = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlDeducoes").Replace(".", ","), culturaBR)
            If a_rps(0).vlDeducoes > 0 Then a_rps(0).vlDeducoesSpecified = True
            a_rps(0).vlINSS = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlINSS").Replace(".", ","), culturaBR)
            If a_rps(0).vlINSS <> 0 Then a_rps(0).vlINSSSpecified = True
            a_rps(0).vlIR = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlIR").Replace(".", ","), culturaBR)
            If a_rps(0).vlIR > 0 Then a_rps(0).vlIRSpecified = True
            a_rps(0).vlImposto = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlImposto").Replace(".", ","), culturaBR)
            If a_rps(0).vlImposto > 0 Then a_rps(0).vlImpostoSpecified = True
            a_rps(0).vlPIS = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlPIS").Replace(".", ","), culturaBR)
            If a_rps(0).vlPIS > 0 Then a_rps(0).vlPISSpecified = True
            a_rps(0).vlServicos = Double.Parse(sX.ObterValorTagXml(xmlIn, "aRPSInfo", "vlServicos").Replace(".", ","), culturaBR)
            If a_rps(0).vlServicos > 0 Then a_rps(0).vlServicosSpecified = True
        Catch ex As Exception
            ' The original exception type and stack are not kept; only its message plus the tag
            ' text reach the caller.
            Throw New Exception(ex.Message & " Tag:" & sX.sTagAtual)
        End Try
        Return a_rps
    End Function

#End Region

#End Region

#Region "Implementação da Interface"

    ''' <summary>
    ''' Sends one RPS in two steps: ValidaRPS first, and ProcessaRPS only when validation does not
    ''' report code 1 or 2. It returns True whenever the service answered, even when validation
    ''' rejected the RPS, so the outcome must be read from xmlOut. It returns False with msgError
    ''' when the password is blank, when InsMunicipal is not numeric, or when any step throws.
    ''' </summary>
    Public Overrides Function EnviarLoteRpsPatos(xmlIn As String) As Boolean
        If isHomologacao Then

            Dim ret As WebReferencePatosDeMinasHomologacao.eISSWService_RetornoProcessaRPS = New WebReferencePatosDeMinasHomologacao.eISSWService_RetornoProcessaRPS()
            Dim retv As WebReferencePatosDeMinasHomologacao.eISSWService_RetornoValidaRPS = New WebReferencePatosDeMinasHomologacao.eISSWService_RetornoValidaRPS()

            Dim i As Integer = 0
            Dim sX As New XmlUtil()
            Dim inscricao As Long
            Dim senha As String
            Dim versao As Integer
            Dim dataInicio As String
            Dim a_rps() As WebReferencePatosDeMinasHomologacao.eISSWService_RPSInfo

            Try
                ' This must precede the late-bound calls, because it puts a new homologation proxy
                ' into methods and the DirectCasts below expect that type.
                SetupWS_Homologacao(TryCast(methods, WebReferencePatosDeMinasHomologacao.eISSWService))

                senha = sX.ObterValorTagXml(xmlIn, "ProcessaRPS", "senha")

                ' A password made only of whitespace counts as missing, and this is checked before
                ' any service call.
                If (senha.Trim.Length = 0) Then
                    msgError = "Senha para envio da NFS-e não informada !"
                    Return False
                End If

                ' The registration tag is read twice, once to test it and once to convert it to
                ' Long; non-numeric text stops the run before the service is called.
                If IsNumeric(sX.ObterValorTagXml(xmlIn, "ProcessaRPS", "InsMunicipal")) = True Then
                    inscricao = CLng(sX.ObterValorTagXml(xmlIn, "ProcessaRPS", "InsMunicipal"))
                Else
                    msgError = "Campo InsMunicipal inválido !"
                    Return False
                End If

                ' versao is converted implicitly from tag text to Integer; non-numeric text throws
                ' and ends in the Catch below.
                versao = sX.ObterValorTagXml(xmlIn, "ProcessaRPS", "versao")
                dataInicio = sX.ObterValorTagXml(xmlIn, "ProcessaRPS", "dataInicio")

                ' Parse errors in the RPS fields surface here as exceptions, which are caught
                ' below and copied into msgError.
                a_rps = Preenche_eISSWService_RPSInfoHomologacao(xmlIn)

                ' The first RPS's emission date is passed as both the start and the end date, so
                ' the range holds just that one date.
                retv = DirectCast(methods.ValidaRPS(inscricao,
                                             senha,
                                             a_rps(0).dtEmissaoRPS,
                                             a_rps(0).dtEmissaoRPS,
                                             versao,
                                             a_rps), WebReferencePatosDeMinasHomologacao.eISSWService_RetornoValidaRPS)
                ' Codes 1 and 2 skip ProcessaRPS, and the validation details become the output.
                ' Any other code, 0 included, goes on to ProcessaRPS with the same arguments.
                If retv.retorno = 2 Or retv.retorno = 1 Then
                    'Lote não efetivado ou Nota não gerada
                    xmlOut = GerarXmlRetornoValidaRPSHomologacao(retv)
                Else

                    ret = DirectCast(methods.ProcessaRPS(inscricao,
                                                        senha,
                                                        a_rps(0).dtEmissaoRPS,
                                                        a_rps(0).dtEmissaoRPS,
                                                        versao,
                                                        a_rps), WebReferencePatosDeMinasHomologacao.eISSWService_RetornoProcessaRPS)

                    xmlOut = GerarXmlRetornoProcessaRPSHomologacao(ret)
                End If

                ' True here only means the exchange finished; a rejected RPS still returns True,
                ' with the error XML in xmlOut.
                Return True

            Catch ex As Exception
                ' Exceptions from parsing, from the filler or from either service call all end
                ' here as message-only text.
                msgError = ex.Message
                Return False
            End Try

        Else

            ' Same flow as the homologation branch, but against the production proxy. It uses the
            ' production filler, whose errors name the tag, and the production XML builders.
            Dim ret As WebReferencePatoDeMinas.eISSWService_RetornoProcessaRPS = New WebReferencePatoDeMinas.eISSWService_RetornoProcessaRPS()
            Dim retv As WebReferencePatoDeMinas.eISSWService_RetornoValidaRPS = New WebReferencePatoDeMinas.eISSWService_RetornoValidaRPS()

            Dim i As Integer = 0
            Dim sX As New XmlUtil()
            Dim inscricao As Long
            Dim senha As String
            Dim versao As Integer
            Dim dataInicio As String
            Dim a_rps() As WebReferencePatoDeMinas.eISSWService_RPSInfo

            Try
                ' As in the other branch, this must precede the calls so that methods holds the
                ' production proxy type that the DirectCasts below expect.
                SetupWS(TryCast(methods, WebReferencePatoDeMinas.eISSWService))

                senha = sX.ObterValorTagXml(xmlIn, "ProcessaRPS", "senha")

                If (senha.Trim.Length = 0) Then
                    msgError = "Senha para envio da NFS-e não informada !"
                    Return False
                End If

                If IsNumeric(sX.ObterValorTagXml(xmlIn, "ProcessaRPS", "InsMunicipal")) = True Then
                    inscricao = CLng(sX.ObterValorTagXml(xmlIn, "ProcessaRPS", "InsMunicipal"))
                Else
                    msgError = "Campo InsMunicipal inválido !"
                    Return False
                End If

                versao = sX.ObterValorTagXml(xmlIn, "ProcessaRPS", "versao")
                dataInicio = sX.ObterValorTagXml(xmlIn, "ProcessaRPS", "dataInicio")

                a_rps = Preenche_eISSWService_RPSInfo(xmlIn)

                retv = DirectCast(methods.ValidaRPS(inscricao,
                                             senha,
                                             a_rps(0).dtEmissaoRPS,
                                             a_rps(0).dtEmissaoRPS,
                                             versao,
                                             a_rps), WebReferencePatoDeMinas.eISSWService_RetornoValidaRPS)

                ' Same 1-or-2 test as the homologation branch; only other codes lead to
                ' ProcessaRPS.
                If retv.retorno = 2 Or retv.retorno = 1 Then
                    'Lote não efetivado ou Nota não gerada
                    xmlOut = GerarXmlRetornoValidaRPS(retv)
                Else

                    ret = DirectCast(methods.ProcessaRPS(inscricao,
                                                        senha,
                                                        a_rps(0).dtEmissaoRPS,
                                                        a_rps(0).dtEmissaoRPS,
                                                        versao,
                                                        a_rps), WebReferencePatoDeMinas.eISSWService_RetornoProcessaRPS)

                    xmlOut = GerarXmlRetornoProcessaRPS(ret)
                End If

                Return True

            Catch ex As Exception
                msgError = ex.Message
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Cancelamento da Nota Fiscal
    ''' </summary>
    ''' <param name="xmlIn"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' WebReference - eISSWService.CancelaNFe
    ''' </remarks>
    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        'cancelamento Notas
        If isHomologacao Then
            ' Setup runs outside the Try, so a failure while configuring the proxy reaches the
            ' caller as an exception instead of filling msgError.
            SetupWS_Homologacao(TryCast(methods, WebReferencePatosDeMinasHomologacao.eISSWService))

            Dim sX As New XmlUtil()
            Dim notnumber As Long

            Dim ret As WebReferencePatosDeMinasHomologacao.eISSWService_RetornoCancelaNFe
            ' This is Integer, not Long as in submission, so a cleaned registration number above
            ' Integer.MaxValue fails the conversion.
            Dim inscricao As Integer
            Dim senha As String
            Dim motivo As String

            Try
                Try
                    ' Dots and hyphens are stripped before conversion, e.g. "123.456-7" becomes
                    ' 1234567.
                    inscricao = CInt(sX.ObterValorTagXml(xmlIn, "CancelaNFe", "InsMunicipal").Replace("-", "").Replace(".", ""))
                    senha = sX.ObterValorTagXml(xmlIn, "CancelaNFe", "senha")
                    notnumber = CLng(sX.ObterValorTagXml(xmlIn, "CancelaNFe", "numNota"))
                    motivo = sX.ObterValorTagXml(xmlIn, "CancelaNFe", "motivo")
                Catch ex As Exception
                    ' A failure in any of the four reads ends here with a generic message, before
                    ' the service is called.
                    msgError = "Erro no processamento do cancelamento. Confira o xml Enviado !"
                    Return False
                End Try

                ret = DirectCast(methods.CancelaNFe(inscricao, senha, notnumber, motivo), WebReferencePatosDeMinasHomologacao.eISSWService_RetornoCancelaNFe)


            Catch ex As Exception
                ' Parsing has already succeeded by this point, so notnumber holds the requested
                ' number; it is left out of the message only when it is 0.
                If notnumber = 0 Then
                    msgError = "NF-e  não cancelada(falha ao invocar WebService): " & ex.Message
                Else
                    msgError = "NF-e " & notnumber.ToString().Trim() & " não cancelada(falha ao invocar WebService): " & ex.Message
                End If
                Return False
            End Try

            ' retorno 0 is the only code treated as success. Any other value returns False with
            ' the service's mensagem, which must not be Nothing because ToString is called on it.
            If ret.retorno <> 0 Then
                msgError = "NF-e " & notnumber.ToString().Trim() & " não cancelada: " & ret.mensagem.ToString().Trim()
                Return False
            Else
                ' The success output has a fixed text and the return code, which is always 0 on
                ' this path.
                xmlOut = "<RetornoCancelaNFe>" & "<Cancelamento>" & "NF-e cancelada com sucesso" & "</Cancelamento>" & "<CodigoCancelamento>" & ret.retorno.ToString() & "</CodigoCancelamento></RetornoCancelaNFe>"
                Return True
            End If
        Else
            ' Production branch, identical in flow to the homologation one: setup outside the Try,
            ' the same parsing and the same retorno test.
            SetupWS(TryCast(methods, WebReferencePatoDeMinas.eISSWService))

            Dim sX As New XmlUtil()
            Dim notnumber As Long

            Dim ret As WebReferencePatoDeMinas.eISSWService_RetornoCancelaNFe
            Dim inscricao As Integer
            Dim senha As String
            Dim motivo As String

            Try
                Try
                    inscricao = CInt(sX.ObterValorTagXml(xmlIn, "CancelaNFe", "InsMunicipal").Replace("-", "").Replace(".", ""))
                    senha = sX.ObterValorTagXml(xmlIn, "CancelaNFe", "senha")
                    notnumber = CLng(sX.ObterValorTagXml(xmlIn, "CancelaNFe", "numNota"))
                    motivo = sX.ObterValorTagXml(xmlIn, "CancelaNFe", "motivo")
                Catch ex As Exception
                    msgError = "Erro no processamento do cancelamento. Confira o xml Enviado !"
                    Return False
                End Try

                ret = DirectCast(methods.CancelaNFe(inscricao, senha, notnumber, motivo), WebReferencePatoDeMinas.eISSWService_RetornoCancelaNFe)


            Catch ex As Exception
                If notnumber = 0 Then
                    msgError = "NF-e  não cancelada(falha ao invocar WebService): " & ex.Message
                Else
                    msgError = "NF-e " & notnumber.ToString().Trim() & " não cancelada(falha ao invocar WebService): " & ex.Message
                End If
                Return False
            End Try

            ' Same rule as the homologation branch: only 0 counts as success, and any other code
            ' returns False with the service's mensagem.
            If ret.retorno <> 0 Then
                msgError = "NF-e " & notnumber.ToString().Trim() & " não cancelada: " & ret.mensagem.ToString().Trim()
                Return False
            Else
                xmlOut = "<RetornoCancelaNFe>" & "<Cancelamento>" & "NF-e cancelada com sucesso" & "</Cancelamento>" & "<CodigoCancelamento>" & ret.retorno.ToString() & "</CodigoCancelamento></RetornoCancelaNFe>"
                Return True
            End If
        End If
    End Function

#End Region

#Region "Métodos para preencher Xmls"

#Region "ConverterXml"

    ''' <summary>
    ''' Prefixes tag names by position. Tags before &lt;aliq&gt; and from &lt;/aRPSInfo&gt; on get
    ''' "eiss:", and those in between get "xsd:". E.g.
    ''' "&lt;a&gt;&lt;aRPSInfo&gt;&lt;aliq&gt;2&lt;/aliq&gt;&lt;/aRPSInfo&gt;&lt;/a&gt;" becomes
    ''' "&lt;eiss:a&gt;&lt;eiss:aRPSInfo&gt;" + "&lt;xsd:aliq&gt;2&lt;/xsd:aliq&gt;" +
    ''' "&lt;/eiss:aRPSInfo&gt;&lt;/eiss:a&gt;".
    ''' </summary>
    Private Function ConvertXml(ByVal a_xml As String) As String
        Dim n_xml As String = ""
        Dim s1 As String = ""
        Dim n_xml2 As String = ""
        Dim length As Long = a_xml.Length
        ' If <aliq> is absent, IndexOf returns -1 and Substring throws
        ' ArgumentOutOfRangeException; the same holds for a missing </aRPSInfo> below.
        n_xml = a_xml.Substring(0, a_xml.IndexOf("<aliq>"))
        n_xml = n_xml.Replace("<", "<eiss:") 'trocando primeira tag
        ' Prefixing every "<" turns closing tags into "<eiss:/", and this line rewrites them as
        ' proper "</eiss:" closers.
        n_xml = n_xml.Replace("<eiss:/", "</eiss:")
        ' The middle runs from <aliq> up to, but not including, </aRPSInfo>, so the closing
        ' aRPSInfo tag goes with the tail.
        s1 = a_xml.Substring(a_xml.IndexOf("<aliq>"), a_xml.IndexOf("</aRPSInfo>") - a_xml.IndexOf("<aliq>")) 'pegando pedaço central
        s1 = s1.Replace("<", "<xsd:")
        s1 = s1.Replace("<xsd:/", "</xsd:")
        n_xml2 = a_xml.Substring(a_xml.IndexOf("</aRPSInfo>"), a_xml.Length - a_xml.IndexOf("</aRPSInfo>"))
        n_xml2 = n_xml2.Replace("<", "<eiss:")
        n_xml2 = n_xml2.Replace("<eiss:/", "</eiss:")
        Return n_xml & s1 & n_xml2
    End Function

#End Region

#Region "GerarXml"

    ''' <summary>
    ''' Converts a homologation validation reply into one MensagemRetorno, with the code taken from
    ''' retorno and the text from mensagem.
    ''' </summary>
    Private Function GerarXmlRetornoValidaRPSHomologacao(ByVal a_Response As WebReferencePatosDeMinasHomologacao.eISSWService_RetornoValidaRPS) As String
        Dim xml As String = ""
        Dim msg As String
        Dim codigo As String

        Try
            codigo = a_Response.retorno.ToString()
        Catch ex As Exception
            codigo = "000"
        End Try

        ' A Nothing mensagem makes Trim throw, and the fixed text below is used instead.
        Try
            msg = a_Response.mensagem.Trim()
        Catch ex As Exception
            msg = "Lote de RPS não pode ser efetivado por conter erros que não permitem a geração das notas"
        End Try

        xml = "<GerarNfseResposta>" & _
                "<ListaMensagemRetorno>" & _
                "<MensagemRetorno>" & _
                "<Codigo>" & codigo.Trim() & "</Codigo>" & _
                "<Mensagem>" & msg.Trim() & "</Mensagem>" & _
                "<Correcao></Correcao>" & _
                "</MensagemRetorno>" & _
                "</ListaMensagemRetorno>" & _
                "</GerarNfseResposta>"

        Return xml
    End Function

    ''' <summary>
    ''' Converts a production validation reply into one MensagemRetorno for mensagem and one for
    ''' each non-empty ocorrencia entry, all with an empty Codigo. With neither,
    ''' ListaMensagemRetorno stays empty. Each part has its own Try, so a failure in one keeps what
    ''' the other appended and adds the exception text marked [InteropNFSe].
    ''' </summary>
    Private Function GerarXmlRetornoValidaRPS(ByVal a_Response As WebReferencePatoDeMinas.eISSWService_RetornoValidaRPS) As String
        Dim xml As New StringBuilder()
        xml.Append("<GerarNfseResposta><ListaMensagemRetorno>")

        Try
            If a_Response.mensagem IsNot Nothing Then
                If Not String.IsNullOrEmpty(a_Response.mensagem) Then
                    xml.Append(String.Format("<MensagemRetorno><Codigo></Codigo><Mensagem>{0}</Mensagem><Correcao></Correcao></MensagemRetorno>", a_Response.mensagem))
                End If
            End If
        Catch ex As Exception
            xml.Append($"<MensagemRetorno><Codigo></Codigo><Mensagem>{ex.Message & " [InteropNFSe]"}</Mensagem><Correcao></Correcao></MensagemRetorno>")
        End Try

        Try
            If a_Response.ocorrencia IsNot Nothing Then
                ' ocorrencia.Count on an array relies on the LINQ extension brought in by the
                ' System.Linq import.
                For i As Integer = 0 To a_Response.ocorrencia.Count - 1
                    If Not String.IsNullOrEmpty(a_Response.ocorrencia(i)) Then
                        xml.Append(String.Format("<MensagemRetorno><Codigo></Codigo><Mensagem>{0}</Mensagem><Correcao></Correcao></MensagemRetorno>", a_Response.ocorrencia(i)))
                    End If
                Next
            End If
        Catch ex As Exception
            xml.Append($"<MensagemRetorno><Codigo></Codigo><Mensagem>{ex.Message & " [InteropNFSe]"}</Mensagem><Correcao></Correcao></MensagemRetorno>")
        End Try

        xml.Append("</ListaMensagemRetorno></GerarNfseResposta>")

        Return xml.ToString()
    End Function

    ''' <summary>
    ''' Converts a homologation processing reply. A nonzero retorno becomes an error message; a zero
    ''' retorno becomes InfNfse built from rpsItem(0).
    ''' </summary>
    Private Function GerarXmlRetornoProcessaRPSHomologacao(ByVal a_Response As WebReferencePatosDeMinasHomologacao.eISSWService_RetornoProcessaRPS) As String
        Dim xml As String = ""
        Dim msg As String
        Dim hashCode As String
        Dim numNota As String
        Dim numRPS As String
        Dim urlNota As String
        Dim myDataEmissao As String

        If a_Response.retorno <> 0 Then
            ' Code 1 gets a fixed text pointing to ValidaRPS, code 2 passes on the service's own
            ' message, and any other nonzero code gets a generic text.
            If a_Response.retorno = 1 Then
                msg = "Lote de RPS não efetivado devido a inconsistências no RPS. As notas não foram geradas. Para consultar o erro, utilize o serviço 'ValidaRPS'"
            ElseIf a_Response.retorno = 2 Then
                msg = a_Response.mensagem
            Else
                msg = "Lote de RPS não efetivado devido a inconsistências no RPS. Mensagem não identificada. [InteropNFSe]"
            End If


            ' The same text goes into both Mensagem and Correcao, and Codigo carries the raw
            ' retorno value.
            xml = "<GerarNfseResposta>" & _
                    "<ListaMensagemRetorno>" & _
                    "<MensagemRetorno>" & _
                    "<Codigo>" & a_Response.retorno.ToString().Trim() & "</Codigo>" & _
                    "<Mensagem>" & msg.Trim() & "</Mensagem>" & _
                    "<Correcao>" & msg.Trim() & "</Correcao>" & _
                    "</MensagemRetorno>" & _
                    "</ListaMensagemRetorno>" & _
                    "</GerarNfseResposta>"

        Else
            ' rpsItem(0) is read without checking totalNotas or the array size, so an empty list
            ' throws here and ends in EnviarLoteRpsPatos's Catch.
            hashCode = a_Response.rpsItem(0).hashCode.ToString().Trim()
            numNota = a_Response.rpsItem(0).numNota.ToString().Trim()
            numRPS = a_Response.rpsItem(0).numRPS.ToString().Trim()
            urlNota = a_Response.rpsItem(0).urlNota.ToString().Trim()
            ' DataEmissao is the local clock at conversion time, not a value from the response.
            ' The "/" in the pattern is replaced by the current culture's date separator.
            myDataEmissao = System.DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss")

            xml = "<InfNfse>" & _
                   "<Numero>" & numNota.Trim() & "</Numero>" & _
                   "<CodigoVerificacao>" & hashCode.Trim() & "</CodigoVerificacao>" & _
                   "<DataEmissao>" & myDataEmissao & "</DataEmissao>" & _
                 "</InfNfse>"
        End If

        Return xml
    End Function
    ''' <summary>
    ''' Same conversion for the production proxy, except that InfNfse is built only when totalNotas
    ''' is 1. Any other count with retorno 0 returns an empty string, so xmlOut becomes "" while
    ''' EnviarLoteRpsPatos still returns True.
    ''' </summary>
    Private Function GerarXmlRetornoProcessaRPS(ByVal a_Response As WebReferencePatoDeMinas.eISSWService_RetornoProcessaRPS) As String
        Dim xml As String = ""
        Dim msg As String
        Dim hashCode As String
        Dim numNota As String
        Dim numRPS As String
        Dim urlNota As String
        Dim myDataEmissao As String

        If a_Response.retorno <> 0 Then
            If a_Response.retorno = 1 Then
                msg = "Lote de RPS não efetivado devido a inconsistências no RPS. As notas não foram geradas. Para consultar o erro, utilize o serviço 'ValidaRPS'"
            ElseIf a_Response.retorno = 2 Then
                msg = a_Response.mensagem
            Else
                msg = "Lote de RPS não efetivado devido a inconsistências no RPS. Mensagem não identificada. [InteropNFSe]"
            End If


            xml = "<GerarNfseResposta>" & _
                    "<ListaMensagemRetorno>" & _
                    "<MensagemRetorno>" & _
                    "<Codigo>" & a_Response.retorno.ToString().Trim() & "</Codigo>" & _
                    "<Mensagem>" & msg.Trim() & "</Mensagem>" & _
                    "<Correcao>" & msg.Trim() & "</Correcao>" & _
                    "</MensagemRetorno>" & _
                    "</ListaMensagemRetorno>" & _
                    "</GerarNfseResposta>"

        Else
            ' With exactly one note, the single rpsItem gives the number and the verification
            ' code; numRPS and urlNota are read as well, but they are not written to the output.
            If a_Response.totalNotas = 1 Then
                hashCode = a_Response.rpsItem(0).hashCode.ToString().Trim()
                numNota = a_Response.rpsItem(0).numNota.ToString().Trim()
                numRPS = a_Response.rpsItem(0).numRPS.ToString().Trim()
                urlNota = a_Response.rpsItem(0).urlNota.ToString().Trim()
                myDataEmissao = System.DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss")

                xml = "<InfNfse>" & _
                       "<Numero>" & numNota.Trim() & "</Numero>" & _
                       "<CodigoVerificacao>" & hashCode.Trim() & "</CodigoVerificacao>" & _
                       "<DataEmissao>" & myDataEmissao & "</DataEmissao>" & _
                     "</InfNfse>"
            End If
        End If

        Return xml
    End Function

#End Region

#End Region

End Class
