''' <summary>
''' The control's XML signer. It shares the control's CertificateSelector, so it uses the
''' certificate chosen there, and SetCidade tells it the current city code.
''' </summary>
Public Class XmlSigner

    Private oCertificateSelector As CertificateSelector

    ''' <summary> City code last given to UCNFSe.SetCidade, matched or not. </summary>
    Public cidade As String

    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
    End Sub

End Class
