''' <summary>
''' Sends service-invoice emission and cancellation requests to the Osasco municipal SOAP service,
''' translating between the caller's XML strings and the generated proxy types. Each supported
''' operation first runs SetupWS on the shared proxy in `methods` to set its endpoint and proxy from
''' isHomologacao and the proxy settings. It then reads values out of xmlIn with
''' XmlUtil.ObterValorTagXml, fills the request objects, calls the service, and turns the response
''' into a small XML string in xmlOut through GerarXmlRetornoEmitir or GerarXmlRetornoCancelar. A
''' True result means xmlOut holds that reply, and False with msgError set means an exception was
''' caught. The consultation operations are not supported and return False with their message placed
''' in xmlOut rather than msgError.
''' </summary>
Public Class WsOsasco
    Inherits WS


    ' Interop
    Dim oCertificateSelector As CertificateSelector

    ' Soap
    Dim methods As New br.com.nfeosasco.www.NotaFiscalEletronicaServico

    '-----------------------------------------------------------------------------------------------------------
    Private Sub SetupWS(ByVal servico As br.com.nfeosasco.www.NotaFiscalEletronicaServico)
        ' The endpoint is chosen again on every call from isHomologacao, so a change to that flag
        ' between calls takes effect on the next operation; the choice is stored in the inherited
        ' url field as well as on the proxy.
        If isHomologacao Then
            url = "https://www.nfeosasco.com.br/WebServicesEISSNFE/NotaFiscalEletronica.svc"
        Else
            url = "https://nfe.osasco.sp.gov.br/EISSNFEWebServices/NotaFiscalEletronica.svc"
        End If

        ' The same proxy instance is reused by every operation, so its certificate list is emptied
        ' on each setup and nothing added in an earlier call carries over.
        servico.ClientCertificates.Clear()
        ' With PreAuthenticate set, credentials go with the first request instead of waiting for a
        ' challenge.
        servico.PreAuthenticate = True
        servico.Url = url
        ' The system's default proxy settings are taken on every setup, replacing whatever proxy
        ' the shared instance had before.
        servico.Proxy = System.Net.WebProxy.GetDefaultProxy()

        ' Proxy credentials are attached only when a proxy user name is present; an empty name
        ' leaves the default proxy's own credentials in place.
        If (proxyUser.Length > 0) Then
            servico.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------------------
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        ' The selector is only stored here; the operations shown build their requests without
        ' reading it.
        Me.oCertificateSelector = oCertificateSelector
        ' New instances start in homologation mode, so SetupWS targets the homologation endpoint
        ' and requests carry Homologacao = True until the flag is changed.
        isHomologacao = True
    End Sub

    '-----------------------------------------------------------------------------------------------------------
    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        ' Unsupported operation: the message goes into xmlOut, msgError is left untouched, and the
        ' False result tells the caller nothing was sent.
        xmlOut = "Metodo ConsultaLoteRPS não permitido para SP-Osasco"
        Return False
    End Function

    '-----------------------------------------------------------------------------------------------------------
    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        ' Any exception from setup, from reading xmlIn or from the SOAP call ends in the catch
        ' below, which leaves xmlOut as it was before the call.
        Try
            SetupWS(methods)

            Dim oUtil As New XmlUtil()

            Dim objCancelamentoNotaFiscalRequest As New br.com.nfeosasco.www.CancelamentoNotaFiscalRequest()

            ' Both values are taken from children of the CancelamentoNotaFiscalRequest element in
            ' xmlIn and passed on as text without any check.
            objCancelamentoNotaFiscalRequest.ChaveAutenticacao = oUtil.ObterValorTagXml(xmlIn, "CancelamentoNotaFiscalRequest", "ChaveAutenticacao")
            objCancelamentoNotaFiscalRequest.NumeroNota = oUtil.ObterValorTagXml(xmlIn, "CancelamentoNotaFiscalRequest", "NumeroNota")
            ' The flag sent in the request comes from the same isHomologacao that picked the
            ' endpoint, so the two always agree.
            objCancelamentoNotaFiscalRequest.Homologacao = isHomologacao

            Dim objCancelamentoNotaFiscalResponse As New br.com.nfeosasco.www.CancelamentoNotaFiscalResponse()
            ' This names the same shared proxy that SetupWS just configured; no new service
            ' instance is made.
            Dim objNotaFiscalEletronicaServico As br.com.nfeosasco.www.NotaFiscalEletronicaServico = methods

            objCancelamentoNotaFiscalResponse = objNotaFiscalEletronicaServico.Cancelar(objCancelamentoNotaFiscalRequest)

            ' Whether the service reported an error or not, the reply is turned into XML and the
            ' method returns True; only exceptions give False.
            xmlOut = GerarXmlRetornoCancelar(objCancelamentoNotaFiscalResponse)

            Return True
        Catch ex As System.Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------
    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        ' Unsupported operation; same behaviour as ConsultaLoteRPS.
        xmlOut = "Metodo ConsultaNfse não permitido para SP-Osasco"
        Return False
    End Function

    '-----------------------------------------------------------------------------------------------------------
    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        ' Unsupported operation; same behaviour as ConsultaLoteRPS.
        xmlOut = "Metodo ConsultaNfseRPS não permitido para SP-Osasco"
        Return False
    End Function

    '-----------------------------------------------------------------------------------------------------------
    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        ' Unsupported operation; same behaviour as ConsultaLoteRPS.
        xmlOut = "Metodo ConsultaSituacaoLoteRPS não permitido para SP-Osasco"
        Return False
    End Function

    '-----------------------------------------------------------------------------------------------------------
    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        ' tag is set to a label before each field is read, so a failure names the field being
        ' handled; for example a Valor of "abc" makes Decimal.Parse throw and msgError ends with "
        ' Tag:NotaFiscal\Valor".
        Dim tag = ""
        Try
            SetupWS(methods)

            Dim oUtil As New XmlUtil()

            Dim objEmissaoNotaFiscalRequest As New br.com.nfeosasco.www.EmissaoNotaFiscalRequest()
            Dim objNotaFiscalDTO As New br.com.nfeosasco.www.NotaFiscalDTO()
            ' The nested objects (NotaFiscal, Tomador, Endereco) must be created and attached
            ' before their properties are set; the chained assignments below would otherwise throw
            ' NullReferenceException.
            objEmissaoNotaFiscalRequest.NotaFiscal = objNotaFiscalDTO

            tag = "NotaFiscal\ChaveAutenticacao"
            ' ObterValorTagXml takes the parent element name and the child tag name, so the same
            ' child name under different parents is read separately.
            Dim ChaveAutenticacao As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "ChaveAutenticacao")
            objEmissaoNotaFiscalRequest.NotaFiscal.ChaveAutenticacao = ChaveAutenticacao

            Dim objPessoaDTO As New br.com.nfeosasco.www.PessoaDTO()
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador = objPessoaDTO

            tag = "Tomador\CNPJ"
            ' CNPJ and CPF are both read and both sent; nothing here chooses between them.
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.CNPJ = oUtil.ObterValorTagXml(xmlIn, "Tomador", "CNPJ")

            tag = "Tomador\CPF"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.CPF = oUtil.ObterValorTagXml(xmlIn, "Tomador", "CPF")

            tag = "Tomador\DDD"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.DDD = oUtil.ObterValorTagXml(xmlIn, "Tomador", "DDD")

            tag = "Tomador\Email"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Email = oUtil.ObterValorTagXml(xmlIn, "Tomador", "Email")

            tag = "Tomador\Nome"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Nome = oUtil.ObterValorTagXml(xmlIn, "Tomador", "Nome")

            tag = "Tomador\Telefone"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Telefone = oUtil.ObterValorTagXml(xmlIn, "Tomador", "Telefone")

            Dim objEnderecoDTO As New br.com.nfeosasco.www.EnderecoDTO()
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Endereco = objEnderecoDTO

            tag = "Endereco\Bairro"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Endereco.Bairro = oUtil.ObterValorTagXml(xmlIn, "Endereco", "Bairro")

            tag = "Endereco\Cep"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Endereco.CEP = oUtil.ObterValorTagXml(xmlIn, "Endereco", "CEP")

            tag = "Endereco\Cidade"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Endereco.Cidade = oUtil.ObterValorTagXml(xmlIn, "Endereco", "Cidade")

            tag = "Endereco\Complemento"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Endereco.Complemento = oUtil.ObterValorTagXml(xmlIn, "Endereco", "Complemento")

            tag = "Endereco\Estado"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Endereco.Estado = oUtil.ObterValorTagXml(xmlIn, "Endereco", "Estado")

            tag = "Endereco\Logradouro"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Endereco.Logradouro = oUtil.ObterValorTagXml(xmlIn, "Endereco", "Logradouro")

            tag = "Endereco\Numero"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Endereco.Numero = oUtil.ObterValorTagXml(xmlIn, "Endereco", "Numero")

            tag = "Endereco\Pais"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Endereco.Pais = oUtil.ObterValorTagXml(xmlIn, "Endereco", "Pais")

            tag = "Endereco\TipoLogradouro"
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.Endereco.TipoLogradouro = oUtil.ObterValorTagXml(xmlIn, "Endereco", "TipoLogradouro")

            tag = "Endereco\InscricaoMunicipal"
            ' This value is read from under the Endereco element but stored on the Tomador itself,
            ' not on the address object.
            objEmissaoNotaFiscalRequest.NotaFiscal.Tomador.InscricaoMunicipal = oUtil.ObterValorTagXml(xmlIn, "Endereco", "InscricaoMunicipal")

            Dim TomadorEstrangeiro = False
            tag = "NotaFiscal\TomadorEstrangeiro"
            ' The comparison is made on the upper-cased text, so "true" in any letter case gives
            ' True and any other value, empty included, gives False.
            If oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "TomadorEstrangeiro").ToUpper() = "TRUE" Then
                TomadorEstrangeiro = True
            End If
            objEmissaoNotaFiscalRequest.NotaFiscal.TomadorEstrangeiro = TomadorEstrangeiro

            tag = "NotaFiscal\InformacoesAdicionais"
            objEmissaoNotaFiscalRequest.NotaFiscal.InformacoesAdicionais = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "InformacoesAdicionais")

            tag = "NotaFiscal\Atividade"
            objEmissaoNotaFiscalRequest.NotaFiscal.Atividade = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "Atividade")

            tag = "NotaFiscal\Valor"
            Dim Valor As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "Valor")
            ' An empty value skips the assignment and leaves the Decimal at its default of 0;
            ' Decimal.Parse uses the current thread culture, so the decimal separator in xmlIn
            ' must match that culture.
            If (Valor <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.Valor = Decimal.Parse(Valor)
            End If

            tag = "NotaFiscal\ValorDeducao"
            Dim ValorDeducao As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "ValorDeducao")
            If (ValorDeducao <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorDeducao = Decimal.Parse(ValorDeducao)
            End If

            tag = "NotaFiscal\Aliquota"
            Dim Aliquota As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "Aliquota")
            If (Aliquota <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.Aliquota = Decimal.Parse(Aliquota)
            End If

            tag = "NotaFiscal\ValorIR"
            Dim ValorIR As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "ValorIR")
            If (ValorIR <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorIR = Decimal.Parse(ValorIR)
                ' The Specified flag controls whether the serializer emits the element, and it is
                ' set only for amounts above zero: "0" gives ValorIR = 0 and the element is left
                ' out, while "12.50" (in a culture that uses a dot) sends it; an empty value
                ' leaves both at their defaults.
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorIRSpecified = False
                If (objEmissaoNotaFiscalRequest.NotaFiscal.ValorIR > 0) Then objEmissaoNotaFiscalRequest.NotaFiscal.ValorIRSpecified = True
            End If

            tag = "NotaFiscal\ValorINSS"
            Dim ValorINSS As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "ValorINSS")
            If (ValorINSS <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorINSS = Decimal.Parse(ValorINSS)
                ' Same rule as ValorIR: the element is sent only when the parsed amount is above
                ' zero.
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorINSSSpecified = False
                If (objEmissaoNotaFiscalRequest.NotaFiscal.ValorINSS > 0) Then objEmissaoNotaFiscalRequest.NotaFiscal.ValorINSSSpecified = True
            End If

            tag = "NotaFiscal\ValorCofins"
            Dim ValorCofins As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "ValorCofins")
            If (ValorCofins <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorCofins = Decimal.Parse(ValorCofins)
                ' Same rule as ValorIR: the element is sent only when the parsed amount is above
                ' zero.
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorCofinsSpecified = False
                If (objEmissaoNotaFiscalRequest.NotaFiscal.ValorCofins > 0) Then objEmissaoNotaFiscalRequest.NotaFiscal.ValorCofinsSpecified = True
            End If

            tag = "NotaFiscal\ValorPisPasep"
            Dim ValorPisPasep As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "ValorPisPasep")
            If (ValorPisPasep <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorPisPasep = Decimal.Parse(ValorPisPasep)
                ' Same rule as ValorIR: the element is sent only when the parsed amount is above
                ' zero.
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorPisPasepSpecified = False
                If (objEmissaoNotaFiscalRequest.NotaFiscal.ValorPisPasep > 0) Then objEmissaoNotaFiscalRequest.NotaFiscal.ValorPisPasepSpecified = True
            End If

            tag = "NotaFiscal\ValorCSLL"
            Dim ValorCSLL As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "ValorCSLL")
            If (ValorCSLL <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorCSLL = Decimal.Parse(ValorCSLL)
                ' Same rule as ValorIR: the element is sent only when the parsed amount is above
                ' zero.
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorCSLLSpecified = False
                If (objEmissaoNotaFiscalRequest.NotaFiscal.ValorCSLL > 0) Then objEmissaoNotaFiscalRequest.NotaFiscal.ValorCSLLSpecified = True
            End If

            tag = "NotaFiscal\ValorOutrosImpostos"
            Dim ValorOutrosImpostos As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "ValorOutrosImpostos")
            If (ValorOutrosImpostos <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorOutrosImpostos = Decimal.Parse(ValorOutrosImpostos)
                ' Same rule as ValorIR: the element is sent only when the parsed amount is above
                ' zero.
                objEmissaoNotaFiscalRequest.NotaFiscal.ValorOutrosImpostosSpecified = False
                If (objEmissaoNotaFiscalRequest.NotaFiscal.ValorOutrosImpostos > 0) Then objEmissaoNotaFiscalRequest.NotaFiscal.ValorOutrosImpostosSpecified = True
            End If

            Dim SubstituicaoTributaria = False
            tag = "NotaFiscal\SubstituicaoTributaria"
            ' Same case-insensitive rule as TomadorEstrangeiro: any text other than "true" gives
            ' False.
            If oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "SubstituicaoTributaria").ToUpper() = "TRUE" Then
                SubstituicaoTributaria = True
            End If
            objEmissaoNotaFiscalRequest.NotaFiscal.SubstituicaoTributaria = SubstituicaoTributaria

            ' The flag comes from the instance, not from xmlIn, so it matches the endpoint SetupWS
            ' selected.
            objEmissaoNotaFiscalRequest.NotaFiscal.Homologacao = isHomologacao

            Dim NotificarTomadorPorEmail = False
            tag = "NotaFiscal\NotificarTomadorPorEmail"
            ' Same case-insensitive rule as TomadorEstrangeiro.
            If oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "NotificarTomadorPorEmail").ToUpper() = "TRUE" Then
                NotificarTomadorPorEmail = True
            End If
            objEmissaoNotaFiscalRequest.NotaFiscal.NotificarTomadorPorEmail = NotificarTomadorPorEmail

            tag = "NotaFiscal\EnderecoPrestacaoServico"
            Dim EnderecoPrestacaoServico As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "EnderecoPrestacaoServico")
            ' The service-location fields are optional: an empty value leaves the property unset
            ' rather than sending an empty string.
            If (EnderecoPrestacaoServico <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.EnderecoPrestacaoServico = EnderecoPrestacaoServico
            End If

            tag = "NotaFiscal\CidadePrestacaoServico"
            Dim CidadePrestacaoServico As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "CidadePrestacaoServico")
            If (CidadePrestacaoServico <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.CidadePrestacaoServico = CidadePrestacaoServico
            End If

            tag = "NotaFiscal\CEPPrestacaoServico"
            Dim CEPPrestacaoServico As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "CEPPrestacaoServico")
            If (CEPPrestacaoServico <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.CEPPrestacaoServico = CEPPrestacaoServico
            End If

            tag = "NotaFiscal\EstadoPrestacaoServico"
            Dim EstadoPrestacaoServico As String = oUtil.ObterValorTagXml(xmlIn, "NotaFiscal", "EstadoPrestacaoServico")
            If (EstadoPrestacaoServico <> "") Then
                objEmissaoNotaFiscalRequest.NotaFiscal.EstadoPrestacaoServico = EstadoPrestacaoServico
            End If

            Dim objEmissaoNotaFiscalResponse As New br.com.nfeosasco.www.EmissaoNotaFiscalResponse()
            Dim objNotaFiscalEletronicaServico As br.com.nfeosasco.www.NotaFiscalEletronicaServico = methods

            ' The response created just above is replaced by the one Emitir returns.
            objEmissaoNotaFiscalResponse = objNotaFiscalEletronicaServico.Emitir(objEmissaoNotaFiscalRequest)

            xmlOut = GerarXmlRetornoEmitir(objEmissaoNotaFiscalResponse)

            Return True
        Catch ex As System.Exception
            ' The label of the last field reached is appended, so a failure during the call or
            ' while building xmlOut still reports the final label,
            ' NotaFiscal\EstadoPrestacaoServico.
            msgError = ex.Message & " Tag:" & tag
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the emission reply by string concatenation with a fixed shape: every branch writes
    ''' the same elements, and the ones that don't apply are left empty.
    ''' </summary>
    Private Function GerarXmlRetornoEmitir(ByVal a_Response As br.com.nfeosasco.www.EmissaoNotaFiscalResponse) As String

        Dim retorno As String = ""

        ' In the error branch the Erro element carries Erro's text form and the message, while
        ' Numero and Autenticador are written empty.
        If (a_Response.Erro.Equals(True)) Then
            retorno = "<EmissaoNotaFiscalResponse>" &
                "<Erro>" & a_Response.Erro.ToString().Trim() & "</Erro>" &
                "<MensagemErro>" & a_Response.MensagemErro.ToString().Trim() & "</MensagemErro>" &
                "<NotaFiscalGerada>" &
                "<Numero></Numero>" &
                "<Autenticador></Autenticador>" &
                "</NotaFiscalGerada>" &
                "</EmissaoNotaFiscalResponse>"
        Else
            ' In the success branch Erro and MensagemErro are written empty and the generated
            ' invoice's number and authenticator are read from NotaFiscalGerada; an exception here
            ' reaches the catch in EnviarLoteRPS.
            retorno = "<EmissaoNotaFiscalResponse>" &
                "<Erro></Erro>" &
                "<MensagemErro></MensagemErro>" &
                "<NotaFiscalGerada>" &
                "<Numero>" & a_Response.NotaFiscalGerada.Numero.ToString().Trim() & "</Numero>" &
                "<Autenticador>" & a_Response.NotaFiscalGerada.Autenticador.ToString().Trim() & "</Autenticador>" &
                "</NotaFiscalGerada>" &
                "</EmissaoNotaFiscalResponse>"
        End If

        Return retorno

    End Function

    ''' <summary>
    ''' Builds the cancellation reply with the same concatenation approach, but with only the Erro
    ''' and MensagemErro elements.
    ''' </summary>
    Private Function GerarXmlRetornoCancelar(ByVal a_Response As br.com.nfeosasco.www.CancelamentoNotaFiscalResponse) As String

        Dim retorno As String = ""

        ' In the error branch both elements are filled from the response.
        If (a_Response.Erro.Equals(True)) Then
            retorno = "<CancelamentoNotaFiscalResponse>" &
                "<Erro>" & a_Response.Erro.ToString().Trim() & "</Erro>" &
                "<MensagemErro>" & a_Response.MensagemErro.ToString().Trim() & "</MensagemErro>" &
                "</CancelamentoNotaFiscalResponse>"
        Else
            ' Unlike the emission reply, the success branch still writes Erro's text form instead
            ' of leaving it empty; only MensagemErro is written empty.
            retorno = "<CancelamentoNotaFiscalResponse>" &
                "<Erro>" & a_Response.Erro.ToString().Trim() & "</Erro>" &
                "<MensagemErro></MensagemErro>" &
                "</CancelamentoNotaFiscalResponse>"
        End If

        Return retorno

    End Function

End Class
