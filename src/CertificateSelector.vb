' Picks one X509 certificate from the current user's personal store and keeps it in Cert, where
' GetCertificate and GetSerialNumber read it. The service clients call GetCertificate each time
' they prepare a request. A certificate can be chosen in a store dialog, by serial number, or by a
' document number held in the subject alternative name. Each selection method clears or replaces
' Cert and returns whether one was found, so callers should check that result first.
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms
Imports System.Security.Permissions
Imports System.Security.Cryptography

Public Class CertificateSelector
    ''' <summary>
    ''' Stays Nothing until a selection method succeeds.
    ''' </summary>
    Private Cert As X509Certificate2

    Public Function GetCertificate() As X509Certificate2
        Return Cert
    End Function

    ''' <summary>
    ''' Throws NullReferenceException when nothing has been selected, because Cert is read directly.
    ''' </summary>
    Public Function GetSerialNumber() As String
        Return Cert.SerialNumber
    End Function

    Public Function WithUI_OLD() As Boolean
        Cert = Nothing
        Dim cp As CertificatePicker = New CertificatePicker()
        ' ShowDialog blocks until the picker closes.
        cp.ShowDialog()
        Cert = cp.ChosenCertificate
        Return Not Cert Is Nothing
    End Function

    Public Function WithUI(Optional ByVal titulo As String = "Certificado Digital", Optional ByVal mensagem As String = "Selecione o Certificado Digital") As Boolean
        Dim store As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
        store.Open(OpenFlags.ReadOnly)
        ' SingleSelection allows at most one pick; cancelling gives an empty collection, which the
        ' check below turns into Nothing.
        Dim scollection As X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(store.Certificates, titulo, mensagem, X509SelectionFlag.SingleSelection)

        If scollection.Count > 0 Then
            Cert = scollection(0)
        Else
            Cert = Nothing
        End If

        Return Not Cert Is Nothing
    End Function

    Public Function BySerialNumber(ByVal serialNumber As String) As Boolean
        Try
            Dim stp = New StorePermission(StorePermissionFlags.AllFlags)
            Dim store As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)

            Cert = Nothing

            Dim dt = Date.Now

            store.Open(OpenFlags.MaxAllowed)
            ' Only certificates valid at this moment are compared, and the first match in store
            ' order wins; ToUpper makes "0a1f" match "0A1F".
            For i = 0 To store.Certificates.Count - 1 Step 1
                If dt >= store.Certificates(i).NotBefore And dt <= store.Certificates(i).NotAfter Then
                    If serialNumber.ToUpper = store.Certificates(i).SerialNumber.ToUpper Then
                        Cert = store.Certificates(i)
                        Exit For
                    End If
                End If
            Next i

            Return Not Cert Is Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function ByDocument(ByVal docNum As String) As Boolean
        Try
            Dim stp = New StorePermission(StorePermissionFlags.AllFlags)
            Dim store As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)

            ' Cleared before searching, as in BySerialNumber.
            Cert = Nothing

            store.Open(OpenFlags.MaxAllowed)

            ' Both sides are padded to 16 digits so different lengths compare, e.g. "123" becomes
            ' "0000000000000123".
            docNum = docNum.Trim.PadLeft(16, "0")

            For Each x509 As X509Certificate2 In store.Certificates.Find(X509FindType.FindByTimeValid, Date.Now, False)
                Dim altName As String = ""
                Dim altDoc As String = ""
                Dim posAux As Int32 = -1
                Dim posFim As Int32 = -1

                ' Friendly names follow the system language, so the Portuguese name, the English
                ' name, and then any name containing either phrase are tried in turn.
                Dim altNames = x509.Extensions("Nome Alternativo Para o Requerente")

                If altNames Is Nothing Then
                    altNames = x509.Extensions("Subject Alternative Name")
                End If

                If altNames Is Nothing Then
                    For Each xt In x509.Extensions
                        If xt.Oid.FriendlyName.IndexOf("Nome Alternativo", StringComparison.OrdinalIgnoreCase) > -1 OrElse xt.Oid.FriendlyName.IndexOf("Subject Alternative", StringComparison.OrdinalIgnoreCase) > -1 Then
                            altNames = xt
                            Exit For
                        End If
                    Next
                End If

                If altNames Is Nothing Then
                    Continue For
                End If

                ' Format(True) puts one entry per line, so the text from the OID to the next CrLf
                ' is one entry; the part after "=" is space-separated hex bytes.
                altName = altNames.Format(True)

                posAux = altName.IndexOf("2.16.76.1.3.3")
                If posAux < 0 Then
                    Continue For
                End If
                posFim = altName.IndexOf(vbCrLf, posAux)

                altName = altName.Substring(posAux, posFim - posAux).Split("=")(1)

                Dim splits = altName.Split(" ")

                ' The first two hex tokens are skipped and each later one becomes one character,
                ' e.g. tokens "31 32" give "12".
                For c As Int32 = 2 To splits.Length - 1
                    altDoc = altDoc + Convert.ToChar(Convert.ToUInt32(splits(c), 16)).ToString
                Next

                If docNum = altDoc.Trim.PadLeft(16, "0") Then
                    Cert = x509
                    Exit For
                End If
            Next

            Return Not Cert Is Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
