Imports System
Imports Org.BouncyCastle.Cms
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs
Imports System.Text

Public Class Signer
    ''' <summary>
    ''' Signs the text's bytes as attached CMS SignedData with SHA-256 via BouncyCastle, converting
    ''' the certificate and its private key from their .NET forms; the encoded bytes come back as a
    ''' string through Encoding.Default, the same mapping Verify and ExtractEnvelopedData apply to
    ''' get bytes back.
    ''' </summary>
    Public Function Sign(ByVal Cert As X509Certificate2, ByVal inputStr As String) As String

        Dim b() As Byte
        Dim cms As CmsProcessableByteArray

        b = Encoding.Default.GetBytes(inputStr.ToCharArray)
        cms = New CmsProcessableByteArray(b)

        Dim gen As New CmsSignedDataGenerator()
        gen.AddSigner(Org.BouncyCastle.Security.DotNetUtilities.GetKeyPair(Cert.PrivateKey).Private, Org.BouncyCastle.Security.DotNetUtilities.FromX509Certificate(Cert), CmsSignedGenerator.DigestSha256)

        ' True embeds the content, which lets ExtractEnvelopedData return it.
        Return Encoding.Default.GetString(gen.Generate(cms, True).GetEncoded())
    End Function

    Public Function Verify(ByVal signature As String, ByVal Cert As X509Certificate2) As Boolean
        Dim b() As Byte
        Dim signedCms As SignedCms

        b = Encoding.Default.GetBytes(signature.ToCharArray)

        signedCms = New SignedCms()
        ' Decode runs outside the Try, so malformed input throws instead of returning False.
        signedCms.Decode(b)

        Try
            ' False validates the signer certificate too; Cert serves as an extra certificate for
            ' that, and any failure ends as False.
            signedCms.CheckSignature(New X509Certificate2Collection(Cert), False)

            '' The method returns if signature and digest was ok. Otherwise an exception is thrown
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function ExtractEnvelopedData(ByVal signature As String) As String
        Dim b() As Byte
        Dim signedCms As SignedCms

        b = Encoding.Default.GetBytes(signature.ToCharArray)

        signedCms = New SignedCms()
        signedCms.Decode(b)

        ' Detached signatures carry no content to return.
        If signedCms.Detached Then
            Throw New System.InvalidOperationException("Não pode recuperar o conteúdo da assinatura.")
        End If

        Return Encoding.Default.GetString(signedCms.ContentInfo.Content)
    End Function
End Class
