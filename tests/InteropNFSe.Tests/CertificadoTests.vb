''' <summary>
''' Certificate selection and CMS signing with the test certificate that tests/run.sh imports into
''' Mono's CurrentUser\My store (its serial in NFSE_TEST_SERIAL).
''' </summary>
Public Class CertificadoTests

    ''' <summary>
    ''' Read from the environment on every access; if the variable is unset this returns Nothing,
    ''' and the ToLower/ToUpper calls in the tests below then throw before any assertion runs.
    ''' </summary>
    Public Shared ReadOnly Property Serial As String
        Get
            Return Environment.GetEnvironmentVariable("NFSE_TEST_SERIAL")
        End Get
    End Property

    ''' <summary>
    ''' Two rules are checked here: the serial lookup does not depend on the letter case of its
    ''' input, and a lookup that fails after a success drops the earlier choice instead of keeping
    ''' it.
    ''' </summary>
    <Fact>
    Public Sub BySerialNumber_AchaEmQualquerCaixa_EFalhaSemDeixarCertificado()
        Dim cs As New CertificateSelector()
        Assert.True(cs.BySerialNumber(Serial.ToLower()))
        ' Both sides are upper-cased, so the check holds whatever case GetSerialNumber returns.
        Assert.Equal(Serial.ToUpper(), cs.GetSerialNumber().ToUpper())

        Assert.False(cs.BySerialNumber("00DEADBEEF"))
        ' Nothing here, and not the certificate chosen two lines above, is what shows that the
        ' failed lookup cleared the selection.
        Assert.Null(cs.GetCertificate())
    End Sub

    ''' <summary>
    ''' The same clearing rule, for a lookup by document number that matches no certificate in the
    ''' store.
    ''' </summary>
    <Fact>
    Public Sub ByDocument_SemCertificadoDoDocumento_NaoDeixaOEscolhidoAntes()
        Dim cs As New CertificateSelector()
        ' The result is ignored; this call only sets up an earlier choice that ByDocument must
        ' then clear.
        cs.BySerialNumber(Serial)
        Assert.False(cs.ByDocument("99999999000199"))
        Assert.Null(cs.GetCertificate())
    End Sub

    <Fact>
    Public Sub Sign_VerifyEExtract_DevolvemOTexto()
        Dim cs As New CertificateSelector()
        cs.BySerialNumber(Serial)
        Dim s As New Signer()
        ' The Guid keeps the text new on each run, and the accented word checks that non-ASCII
        ' text comes back unchanged from ExtractEnvelopedData.
        Dim texto = "<Rps><Numero>" & Guid.NewGuid().ToString() & "</Numero><Razao>Ação Ltda</Razao></Rps>"

        Dim assinatura = s.Sign(cs.GetCertificate(), texto)

        Assert.True(s.Verify(assinatura, cs.GetCertificate()))
        Assert.Equal(texto, s.ExtractEnvelopedData(assinatura))

        ' A byte of the RSA signature value, near the end of the structure, is changed.
        Dim c = assinatura.ToCharArray()
        Dim i = c.Length - 40
        ' A character that is "A" becomes "B" and any other becomes "A", so the signature always
        ' differs in exactly one character.
        c(i) = If(c(i) = "A"c, "B"c, "A"c)
        Assert.False(s.Verify(New String(c), cs.GetCertificate()))
    End Sub

    ''' <summary>
    ''' Drives the open picker from a timer: checks that it lists the store, sorts the list by the
    ''' name if asked (as a click on its header does) so that the test certificate's row moves, picks
    ''' that row and presses the given button.
    ''' </summary>
    Private Shared Function EscolherNoDialogo(ByVal botao As String, Optional ByVal ordenar As Boolean = False) As CertificateSelector
        ' Each call builds its own selector, so the three picks in the test below do not share a
        ' selection.
        Dim cs As New CertificateSelector()
        Dim store As New Security.Cryptography.X509Certificates.X509Store(Security.Cryptography.X509Certificates.StoreName.My, Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
        store.Open(Security.Cryptography.X509Certificates.OpenFlags.ReadOnly)
        ' The store's own order is kept so that indice gives the row where the picker shows the
        ' test certificate before any sort.
        Dim certificados = store.Certificates.Cast(Of Security.Cryptography.X509Certificates.X509Certificate2)().ToList()
        Dim indice = certificados.FindIndex(Function(c) c.SerialNumber = Serial)
        ' Starts at -1, so if the handler never finds the picker the row-count assertion below
        ' fails instead of passing by chance.
        Dim linhas = -1
        Dim linha = indice
        Dim celulas() As Object = Nothing
        ' The timer is started before WithUI_OLD, so its ticks run on this thread's message loop
        ' while that call shows the picker; the handler polls every 200 ms.
        Using t As New Timer() With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of CertificatePicker)().FirstOrDefault()
                                   If f Is Nothing Then Return
                                   ' Stopping first makes the handler act only once, even though
                                   ' further ticks could still arrive before the dialog closes.
                                   t.Stop()
                                   Dim grade = CType(f.Controls.Find("DgCerts", True)(0), DataGridView)
                                   linhas = grade.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
                                   ' A lambda, so the row is searched again after each sort; First
                                   ' throws if no second cell ends with the document suffix.
                                   Dim posicao = Function() grade.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value).EndsWith(":12345678000195")).Index
                                   If ordenar Then grade.Sort(grade.Columns(0), ComponentModel.ListSortDirection.Ascending)
                                   ' If the ascending sort leaves the row where it was (say index
                                   ' 0 of 3 rows), a descending sort moves it (to index 2), so the
                                   ' sorted case always picks a moved row.
                                   If ordenar AndAlso posicao() = indice Then grade.Sort(grade.Columns(0), ComponentModel.ListSortDirection.Descending)
                                   linha = posicao()
                                   ' The cell values are copied before the click, because the
                                   ' button closes the form.
                                   celulas = grade.Rows(linha).Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value).ToArray()
                                   ' The current cell marks the row the picker takes when Ok is
                                   ' pressed.
                                   grade.CurrentCell = grade.Rows(linha).Cells(0)
                                   CType(f.Controls.Find(botao, True)(0), Button).PerformClick()
                               End Sub
            t.Start()
            cs.WithUI_OLD()
        End Using
        Assert.Equal(certificados.Count, linhas)
        ' Unsorted, the row must be at its store index; sorted, it must have moved, which the
        ' later serial check turns into proof that Ok follows the row and not the original
        ' position.
        Assert.Equal(ordenar, linha <> indice)
        Assert.Equal({"EMPRESA TESTE LTDA", "EMPRESA TESTE LTDA:12345678000195"}, celulas.Take(2).Cast(Of String)())
        ' The fourth cell holds the expiry as a date value, not as formatted text.
        Assert.Equal(certificados(indice).NotAfter, celulas(3))
        Return cs
    End Function

    <Fact>
    Public Sub WithUI_OLD_OkDevolveALinhaEscolhida_CancelarNenhum()
        Assert.Equal(Serial, EscolherNoDialogo("BtnOk").GetSerialNumber())
        Assert.Equal(Serial, EscolherNoDialogo("BtnOk", True).GetSerialNumber())
        ' Cancel leaves no certificate, even though a row was selected before the click.
        Assert.Null(EscolherNoDialogo("BtnCancel").GetCertificate())
    End Sub

End Class
