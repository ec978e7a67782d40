''' <summary>
''' Each WS class, reached as a host reaches it (UCNFSe.SetCidade, or the class's constructor for
''' those that no code names), calls through its real proxy over TLS with the test certificate to
''' the stand-in that tests/run.sh starts (http_proxy); the stand-in's answer, computed from the
''' request, comes back in xmlOut. "{id}" in an argument is replaced by a value new for each call.
''' </summary>
Public Class WsTests

    ''' <summary>
    ''' "{id}" is replaced in Chamar, so each call's response can be matched to its own request.
    ''' </summary>
    Private Const Lote = "<EnviarLoteRpsEnvio><LoteRps><NumeroLote>1</NumeroLote><Id>{id}</Id></LoteRps></EnviarLoteRpsEnvio>"

    Private Shared Function Criar(ByVal codigo As String, ByVal uc As UCNFSe) As WS
        ' The certificate is chosen before SetCidade, so the WS it creates shares a selector that
        ' already holds a certificate.
        uc.CertificateSelector.BySerialNumber(CertificadoTests.Serial)
        uc.SetCidade(codigo)
        ' A fresh UCNFSe has no WS, so Ws is Nothing only when SetCidade does not know the code.
        If uc.Ws IsNot Nothing Then Return uc.Ws
        ' In that case the code is taken as a class name in the same assembly; an unknown name
        ' makes GetType return Nothing and the next step throw.
        Dim construtor = GetType(WS).Assembly.GetType("InteropNFSe." & codigo).GetConstructors()(0)
        ' The argument array is cut to the constructor's parameter count, so a one-parameter
        ' constructor gets only the selector and a two-parameter one gets the selector and the
        ' code.
        Return construtor.Invoke({uc.CertificateSelector, codigo}.Take(construtor.GetParameters().Length).ToArray())
    End Function

    ''' <summary>
    ''' Calls metodo in production and, where the class has a homologation address, in
    ''' homologation too; each call must give True with its own id in xmlOut.
    ''' </summary>
    Private Shared Sub Chamar(ByVal codigo As String, ByVal homologacao As Boolean, ByVal metodo As String, ByVal ParamArray argumentos() As String)
        Using uc As New UCNFSe()
            Dim ws = Criar(codigo, uc)
            ' Both passes use the same WS instance, so the second pass checks that changing
            ' isHomologacao after creation switches the address.
            For Each homol In If(homologacao, {False, True}, {False})
                ws.isHomologacao = homol
                ' A new id on each pass stops the first response from satisfying the second pass's
                ' Contains check.
                Dim id = Guid.NewGuid().ToString("N")
                ' CallByName is late-bound, so the method is found by name at run time and its
                ' Object result is converted to Boolean by Assert.True.
                Dim ok = CallByName(ws, metodo, CallType.Method, argumentos.Select(Function(a) a.Replace("{id}", id)).ToArray())
                Assert.True(ok, ws.msgError)
                Assert.Contains(id, ws.xmlOut)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The entries starting with "Ws" are class names reached through Criar's reflection path
    ''' whenever SetCidade returns no WS for them.
    ''' </summary>
    <Theory>
    <InlineData("SSA")> <InlineData("BH")> <InlineData("RJ")> <InlineData("SP")> <InlineData("ARACAJU")>
    <InlineData("ITABUNA")> <InlineData("SINOP")> <InlineData("FEIRA")> <InlineData("DF")> <InlineData("GINFES")>
    <InlineData("SAOJOSECAMPOS")> <InlineData("NATAL")> <InlineData("LFREITAS")> <InlineData("CAMACARI")>
    <InlineData("NITEROI")> <InlineData("CUIABA")> <InlineData("CONTAGEM")> <InlineData("LEMAGALHAES")>
    <InlineData("CONQUISTA")> <InlineData("SAOPAULO")> <InlineData("RODONOPOLIS")> <InlineData("MGBARBACENA")>
    <InlineData("BAALAGOINHAS")> <InlineData("BASIMOESFILHO")> <InlineData("BASAJ")> <InlineData("MG_RIBEIRAODASNEVES")>
    <InlineData("SAOROQUE")> <InlineData("ESVITORIA")> <InlineData("WsFentadex")>
    Public Sub EnviarLoteRPS_DevolveARespostaDoServico(ByVal codigo As String)
        Chamar(codigo, True, "EnviarLoteRPS", Lote)
    End Sub

    ''' <summary>
    ''' Live cities other than BASAJ take the 1.00 header, also when production is chosen after
    ''' SetCidade, as a host does.
    ''' </summary>
    <Fact>
    Public Sub Webiss_EmProducaoEnviaOCabecalhoDaCidade()
        ' isHomologacao is set after Criar has already run SetCidade, matching the order in which
        ' a host chooses production.
        Using uc As New UCNFSe()
            Dim ws = Criar("MGBARBACENA", uc)
            ws.isHomologacao = False
            Assert.True(ws.EnviarLoteRPS(Lote), ws.msgError)
            Assert.Contains("<versaoDados>1.00</versaoDados>", ws.xmlOut)
        End Using
    End Sub

    ''' <summary>
    ''' In the SINOP request, the id goes into the taker's document field, so the response must echo
    ''' a value from inside a nested element.
    ''' </summary>
    <Theory>
    <InlineData("ITABUNA", "<ConsultarNfseServicoPrestadoEnvio><Id>{id}</Id></ConsultarNfseServicoPrestadoEnvio>")>
    <InlineData("NITEROI", "<ConsultarNfseServicoPrestadoEnvio><Id>{id}</Id></ConsultarNfseServicoPrestadoEnvio>")>
    <InlineData("SINOP", "<ConsultarNfseEnvio><Prestador><Cnpj>12345678000195</Cnpj><InscricaoMunicipal>123</InscricaoMunicipal></Prestador><NumeroNfse>7</NumeroNfse><Tomador><CpfCnpj>{id}</CpfCnpj></Tomador><adt_dataini>2026-01-01</adt_dataini><adt_datafim>2026-01-31</adt_datafim></ConsultarNfseEnvio>")>
    Public Sub ConsultaNfse_DevolveARespostaDoServico(ByVal codigo As String, ByVal xml As String)
        Chamar(codigo, True, "ConsultaNfse", xml)
    End Sub

    <Theory>
    <InlineData("TERESINA")> <InlineData("MSCAMPOGRANDE")>
    Public Sub SemEnderecoDeHomologacao_EnviaEmProducao(ByVal codigo As String)
        ' With False there is only the production pass, because these classes have no homologation
        ' address.
        Chamar(codigo, False, "EnviarLoteRPS", Lote)
    End Sub

    <Fact>
    Public Sub Goiania_EnviaSincrono()
        Chamar("GOIANIA", False, "EnviarLoteRPSSincrono", Lote)
    End Sub

    <Theory>
    <InlineData("ILHEUS", False)> <InlineData("SERRINHA", True)> <InlineData("WsNFseEL", False)>
    Public Sub EL_EnviaComCnpjESenha(ByVal codigo As String, ByVal homologacao As Boolean)
        ' These classes take the CNPJ and the password before the XML.
        Chamar(codigo, homologacao, "EnviarLoteRpsEl", "12345678000195", "senha", Lote)
    End Sub

    <Fact>
    Public Sub Pridemex_EnviaComCnpj()
        Chamar("SPIBIUNA", True, "EnviarLoteRpsPridemex", "12345678000195", Lote)
    End Sub

    <Fact>
    Public Sub IPM_EnviaOArquivoComCpfESenha()
        ' Unlike the EL classes, this one takes the XML first, then the CPF and the password.
        Chamar("SCRIODOSUL", True, "EnviarRPS", Lote, "12345678909", "senha")
    End Sub

    <Fact>
    Public Sub Osasco_CancelaComAChave()
        Chamar("SPOSASCO", True, "Cancelar", "<CancelamentoNotaFiscalRequest><ChaveAutenticacao>{id}</ChaveAutenticacao><NumeroNota>12</NumeroNota></CancelamentoNotaFiscalRequest>")
    End Sub

    <Fact>
    Public Sub SigIss_GeraEConsultaANota()
        Chamar("WsSigIss", True, "EnviarLoteRPS", "<tcDescricaoRps><ccm>123</ccm><cnpj>{id}</cnpj><senha>senha</senha></tcDescricaoRps>")
    End Sub

    ''' <summary>
    ''' Instead of Chamar, this uses one pass on the fresh WS's default environment and also checks
    ''' the name of the returned root element; no "&gt;" is matched, so attributes may follow the
    ''' name.
    ''' </summary>
    <Theory>
    <InlineData("EnviarLoteRPS", "<Sdt_ProcessarpsIn><SDTRPS xmlns=""NFe""><Ano>{id}</Ano></SDTRPS></Sdt_ProcessarpsIn>", "<Sdt_ProcessarpsOut")>
    <InlineData("ConsultaSituacaoLoteRPS", "<SDT_ConsultaProtocoloIn><Protocolo xmlns=""NFe"">{id}</Protocolo></SDT_ConsultaProtocoloIn>", "<SDT_ConsultaProtocoloOut")>
    Public Sub Varginha_LeOPedidoEDevolveORetornoSerializado(ByVal metodo As String, ByVal xml As String, ByVal retorno As String)
        Using uc As New UCNFSe()
            Dim ws = Criar("WsVarginha", uc)
            Dim id = Guid.NewGuid().ToString("N")
            Assert.True(CallByName(ws, metodo, CallType.Method, xml.Replace("{id}", id)), ws.msgError)
            Assert.Contains(retorno, ws.xmlOut)
            Assert.Contains(id, ws.xmlOut)
        End Using
    End Sub

    ''' <summary>
    ''' The amounts come with a point: a host whose culture reads the comma as a group separator
    ''' must send the same values (the stand-in's code is computed from the request).
    ''' </summary>
    <Fact>
    Public Sub Patos_EnviaOsMesmosValoresEmQualquerCultura()
        ' Under pt-BR the point groups thousands, so reading "100.5" with the current culture
        ' would give 1005 instead of 100.5, and the two responses would differ.
        Dim rps = "<ProcessaRPS><senha>s</senha><InsMunicipal>123</InsMunicipal><versao>1</versao><aRPSInfo><aliq>2.5</aliq><codAtiv>1</codAtiv><competencia>202612</competencia><convenio>0</convenio><dtEmissaoRPS>20261201</dtEmissaoRPS><identTomador>1</identTomador><numRPS>1</numRPS><sitRPS>1</sitRPS><tipoIdent>1</tipoIdent><tipoRPS>1</tipoRPS><tipoRecol>1</tipoRecol>" &
                  "<vlCOFINS>0</vlCOFINS><vlCSLL>0</vlCSLL><vlDeducoes>0</vlDeducoes><vlINSS>0</vlINSS><vlIR>0</vlIR><vlImposto>0</vlImposto><vlPIS>0</vlPIS><vlServicos>100.5</vlServicos></aRPSInfo></ProcessaRPS>"
        ' The culture is saved and restored in Finally, so a failed assertion inside the loop
        ' cannot leave it changed for later tests on this thread.
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Dim retornos As New List(Of String)
        Try
            For Each nome In {"pt-BR", "en-US"}
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(nome)
                ' Each culture gets a new control and WS, so nothing from the first pass is reused
                ' in the second.
                Using uc As New UCNFSe()
                    Dim ws = Criar("PATOSDEMINAS", uc)
                    ws.isHomologacao = False
                    Assert.True(ws.EnviarLoteRpsPatos(rps), ws.msgError)
                    retornos.Add(ws.xmlOut)
                End Using
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        ' The response is computed from the request, so equal responses mean that both cultures
        ' sent equal values.
        Assert.Equal(retornos(0), retornos(1))
    End Sub

    <Fact>
    Public Sub Patos_CancelamentoRecusadoTrazAMensagemDoServico()
        Using uc As New UCNFSe()
            Dim ws = Criar("PATOSDEMINAS", uc)
            ws.isHomologacao = False
            Dim id = Guid.NewGuid().ToString("N")
            ' The id goes into the cancellation reason, and the refusal message must carry it back
            ' in msgError, with Cancelar returning False.
            Assert.False(ws.Cancelar("<CancelaNFe><InsMunicipal>123</InsMunicipal><senha>s</senha><numNota>5</numNota><motivo>" & id & "</motivo></CancelaNFe>"))
            Assert.Contains(id, ws.msgError)
        End Using
    End Sub

    <Fact>
    Public Sub SemCertificado_FalhaComMensagem()
        ' BySerialNumber is never called, so the WS has no certificate; sending must return False
        ' with a message rather than throw.
        Using uc As New UCNFSe()
            uc.SetCidade("BH")
            Assert.False(uc.Ws.EnviarLoteRPS(Lote))
            Assert.False(String.IsNullOrEmpty(uc.Ws.msgError))
        End Using
    End Sub

End Class
