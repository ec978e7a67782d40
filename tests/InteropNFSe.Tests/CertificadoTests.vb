''' <summary>
''' Certificate selection and CMS signing with the test certificate that tests/run.sh imports into
''' Mono's CurrentUser\My store (its serial in NFSE_TEST_SERIAL).
''' </summary>
Public Class CertificadoTests

    Public Shared ReadOnly Property Serial As String
        Get
            Return Environment.GetEnvironmentVariable("NFSE_TEST_SERIAL")
        End Get
    End Property

    <Fact>
    Public Sub BySerialNumber_AchaEmQualquerCaixa_EFalhaSemDeixarCertificado()
        Dim cs As New CertificateSelector()
        Assert.True(cs.BySerialNumber(Serial.ToLower()))
        Assert.Equal(Serial.ToUpper(), cs.GetSerialNumber().ToUpper())

        Assert.False(cs.BySerialNumber("00DEADBEEF"))
        Assert.Null(cs.GetCertificate())
    End Sub

    <Fact>
    Public Sub Sign_VerifyEExtract_DevolvemOTexto()
        Dim cs As New CertificateSelector()
        cs.BySerialNumber(Serial)
        Dim s As New Signer()
        Dim texto = "<Rps><Numero>" & Guid.NewGuid().ToString() & "</Numero><Razao>Ação Ltda</Razao></Rps>"

        Dim assinatura = s.Sign(cs.GetCertificate(), texto)

        Assert.True(s.Verify(assinatura, cs.GetCertificate()))
        Assert.Equal(texto, s.ExtractEnvelopedData(assinatura))

        ' A byte of the RSA signature value, near the end of the structure, is changed.
        Dim c = assinatura.ToCharArray()
        Dim i = c.Length - 40
        c(i) = If(c(i) = "A"c, "B"c, "A"c)
        Assert.False(s.Verify(New String(c), cs.GetCertificate()))
    End Sub

End Class
