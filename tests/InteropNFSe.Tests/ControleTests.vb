Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' The control as a host drives it: creation, its events, the COM registration functions,
''' SetCidade/Proxy/Homologacao and ObterValorTagXml.
''' </summary>
Public Class ControleTests

    ''' <summary>
    ''' Creating the control alone must give the layout version and build, with no setup call first.
    ''' </summary>
    <Fact>
    Public Sub Novo_DaVersaoEBuildDoLayout()
        Using uc As New UCNFSe()
            Assert.Equal("3.00", uc.GetVersio())
            Assert.Equal(0, uc.GetBuild())
        End Using
    End Sub

    Private Shared Sub Chamar(ByVal alvo As Object, ByVal metodo As String, ByVal ParamArray args() As Object)
        ' Reflection reaches protected members such as OnClick; a missing name makes GetMethod
        ' return Nothing and the call throw.
        alvo.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(alvo, args)
    End Sub

    ''' <summary>
    ''' The control turns the WinForms Click and DoubleClick into its own host events, and losing
    ''' focus in a nested child produces Leave, Validating and Validated on the control itself.
    ''' </summary>
    <Fact>
    Public Sub ClickEDblClick_ChegamAoHost_ESairDeUmFilhoValida()
        Using uc As New UCNFSe()
            Dim eventos As New List(Of String)
            AddHandler uc.Click, Sub() eventos.Add("Click")
            AddHandler uc.DblClick, Sub() eventos.Add("DblClick")
            AddHandler uc.Leave, Sub(s, e) eventos.Add("Leave")
            AddHandler uc.Validating, Sub(s, e) eventos.Add("Validating")
            AddHandler uc.Validated, Sub(s, e) eventos.Add("Validated")

            Chamar(uc, "OnClick", EventArgs.Empty)
            Chamar(uc, "OnDoubleClick", EventArgs.Empty)
            ' A child added later, inside a panel added now, still gets the handler.
            Dim painel As New Panel()
            uc.Controls.Add(painel)
            Dim caixa As New TextBox()
            painel.Controls.Add(caixa)
            Chamar(caixa, "OnLostFocus", EventArgs.Empty)

            ' Assert.Equal compares the sequence, so the order of the five events is part of the
            ' rule.
            Assert.Equal({"Click", "DblClick", "Leave", "Validating", "Validated"}, eventos)
        End Using
    End Sub

    <Fact>
    Public Sub RegistroCom_CriaERemoveAChaveDeControle()
        ' The class id is wrapped in braces and upper-cased here, so the key name matches the form
        ' the registration writes.
        Dim chave = "CLSID\{" & UCNFSe.ClassId.ToUpper() & "}"
        ' Single throws unless exactly one static non-public method carries each attribute, so a
        ' second or missing registration function fails the test.
        Dim registrar = GetType(UCNFSe).GetMethods(BindingFlags.Static Or BindingFlags.NonPublic).Single(Function(m) m.IsDefined(GetType(Runtime.InteropServices.ComRegisterFunctionAttribute), False))
        Dim remover = GetType(UCNFSe).GetMethods(BindingFlags.Static Or BindingFlags.NonPublic).Single(Function(m) m.IsDefined(GetType(Runtime.InteropServices.ComUnregisterFunctionAttribute), False))

        registrar.Invoke(Nothing, {GetType(UCNFSe)})
        ' If registration did not create the CLSID key, k is Nothing and the next line throws.
        Using k = Registry.ClassesRoot.OpenSubKey(chave)
            Assert.NotNull(k.OpenSubKey("Control"))
            Assert.Equal("131457", k.OpenSubKey("MiscStatus").GetValue(""))
        End Using

        remover.Invoke(Nothing, {GetType(UCNFSe)})
        ' Only the two subkeys are checked after removal, not the CLSID key itself.
        Assert.Null(Registry.ClassesRoot.OpenSubKey(chave & "\Control"))
        Assert.Null(Registry.ClassesRoot.OpenSubKey(chave & "\MiscStatus"))
    End Sub

    <Fact>
    Public Sub SetCidade_CriaOWs_CopiaProxy_EHomologacaoChegaAoWs()
        Using uc As New UCNFSe()
            ' Proxy is set before any WS exists; SetCidade must copy the stored values onto the WS
            ' it creates.
            uc.Proxy("usuario", "senha")
            uc.SetCidade("BH")
            ' Homologacao is called after SetCidade and must still reach the WS that already
            ' exists.
            uc.Homologacao(False)
            Dim ws = uc.Ws
            Assert.IsType(Of WsBH)(ws)
            Assert.Equal("usuario", ws.proxyUser)
            Assert.Equal("senha", ws.proxyPassword)
            Assert.False(ws.isHomologacao)

            ' An unknown code keeps the WS, and the signer, sharing the selector, hears the code.
            Dim signer = uc.XmlSigner
            ' The selector is shared, so an unknown code leaves the WS and signer instances in
            ' place yet still updates the signer's cidade.
            uc.SetCidade("NENHUMA")
            Assert.Same(ws, uc.Ws)
            Assert.Same(signer, uc.XmlSigner)
            Assert.Equal("NENHUMA", uc.XmlSigner.cidade)
        End Using
    End Sub

    ''' <summary>
    ''' Several codes share one class (WsGinfes, WSSaatri, WsWebiss), and class names are compared
    ''' with exact case, so their mixed casing is part of the mapping.
    ''' </summary>
    <Theory>
    <InlineData("SSA", "WsSSA")> <InlineData("BH", "WsBH")> <InlineData("RJ", "WsRJ")> <InlineData("SP", "WsSP")>
    <InlineData("ARACAJU", "WsARACAJU")> <InlineData("ITABUNA", "WsItabuna")> <InlineData("ILHEUS", "WSIlheus")>
    <InlineData("SINOP", "WSSINOP")> <InlineData("FEIRA", "WsFeiraSantana")> <InlineData("DF", "WSDF")>
    <InlineData("TERESINA", "WsTeresina")> <InlineData("AL", "WsGinfes")> <InlineData("POUSOALEGRE", "WsGinfes")>
    <InlineData("GUARUJA", "WsGinfes")> <InlineData("SP_GUARULHOS", "WsGinfes")> <InlineData("GINFES", "WsGinfes")>
    <InlineData("SAOJOSECAMPOS", "WsSJoseCampos")> <InlineData("NATAL", "WsNatal")> <InlineData("LFREITAS", "WsLauroFreitas")>
    <InlineData("CAMACARI", "WsCamacari")> <InlineData("NITEROI", "WsNiteroi")> <InlineData("PATOSDEMINAS", "WsPatos")>
    <InlineData("CUIABA", "WsCuiaba")> <InlineData("CONTAGEM", "WSContagem")> <InlineData("LEMAGALHAES", "WsLemagalhaes")>
    <InlineData("GOIANIA", "WsGoiania")> <InlineData("CONQUISTA", "WsConquista")> <InlineData("MSCAMPOGRANDE", "WsCampoGrande")>
    <InlineData("SAOPAULO", "WsSaoPaulo")> <InlineData("SPOSASCO", "WsOsasco")> <InlineData("FENTADEX", "WSSaatri")>
    <InlineData("BAJACOBINA", "WSSaatri")> <InlineData("BAEUNAPOLIS", "WSSaatri")> <InlineData("SCRIODOSUL", "WsIPM")>
    <InlineData("RODONOPOLIS", "WsRondonopolis")> <InlineData("MGBARBACENA", "WsWebiss")> <InlineData("BAALAGOINHAS", "WsWebiss")>
    <InlineData("BASIMOESFILHO", "WsWebiss")> <InlineData("BASAJ", "WsWebiss")> <InlineData("SERRINHA", "WsSerrinha")>
    <InlineData("MG_RIBEIRAODASNEVES", "WsRibeiraoDasNeves")> <InlineData("SPIBIUNA", "WsPridemex")>
    <InlineData("SAOROQUE", "WsSaoRoque")> <InlineData("ESVITORIA", "WsESVitoria")>
    Public Sub SetCidade_CadaCodigoCriaSuaClasse(ByVal cidade As String, ByVal classe As String)
        Using uc As New UCNFSe()
            uc.SetCidade(cidade)
            Assert.Equal(classe, uc.Ws.GetType().Name)
        End Using
    End Sub

    <Fact>
    Public Sub ObterValorTagXml_LeATagDentroDoPaiComPrefixo_EVazioQuandoFalta()
        ' Numero appears twice, unprefixed under Lote and prefixed under Rps; the expected "42"
        ' shows the lookup is scoped to the parent and ignores the ns2 prefix.
        Dim xml = "<ns2:Lote xmlns:ns2=""urn:x""><Numero>9</Numero><ns2:Rps><ns2:Numero>42</ns2:Numero></ns2:Rps></ns2:Lote>"
        Using uc As New UCNFSe()
            Assert.Equal("42", uc.ObterValorTagXml(xml, "Rps", "Numero"))
            ' A missing child and a missing parent both give an empty string, not Nothing or an
            ' exception.
            Assert.Equal("", uc.ObterValorTagXml(xml, "Rps", "Serie"))
            Assert.Equal("", uc.ObterValorTagXml(xml, "Cancelamento", "Numero"))
        End Using
    End Sub

End Class
