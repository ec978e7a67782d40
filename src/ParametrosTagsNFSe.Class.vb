' Holds certificate and signing settings in two near-identical shapes, a value-type structure and
' a reference-type class, each with byte buffers, strings, a SignedCms, an X509Store and Boolean
' flags; nothing here reads or fills them.
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs

Partial Public Class ParametrosTagsNFSe

    Public Structure DadosCertificado
        Public Base64Data As Byte()
        Public EncodedData As String
        Public base64EncodedData As String
        Public CertsRaiz As X509CertificateCollection
        Public Password As String
        Public RawData As Byte()
        Public Signin As SignedCms
        Public SignInData As Byte()
        Public Store As X509Store
        Public URIBase64 As Boolean
        Public UTF8 As Boolean
        Public Versao As String
        ''' <summary>
        ''' hex is a String in the structure but Hex is a Boolean flag in the class, so the two
        ''' cannot be copied member for member.
        ''' </summary>
        Public hex As String

    End Structure


    Public Class TagCertificado


        Public Base64Data As Byte()
        Public EncodedData As String
        Public base64EncodedData As String
        Public CertsRaiz As X509CertificateCollection
        Public Password As String
        Public RawData As Byte()
        Public Signin As SignedCms
        Public SignInData As Byte()
        Public Store As X509Store
        ''' <summary>
        ''' Unlike the structure, whose flags all start False, a new TagCertificado starts with
        ''' URIBase64 True and with Base64 and Hex explicitly False.
        ''' </summary>
        Public URIBase64 As Boolean = True
        Public UTF8 As Boolean
        Public Base64 As Boolean = False
        Public Hex As Boolean = False
        Public Versao As String

    End Class

End Class
