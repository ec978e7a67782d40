' Submits RPS XML as a multipart HTTP form upload instead of through SOAP. EnviarRPS runs SetupWS
' to pick the URL and puts the login and password into form fields. It then hands them with the
' XML to UploadFilesToRemoteUrl, which builds the whole body in memory, posts it and returns the
' response text for xmlOut. None of the overrides contact the server; each returns False.
Imports System.Web
Imports System.IO
Imports System.Data.OleDb
Imports System.Net
Imports System.Text
Public Class WsIPM
    Inherits WS
    Dim oCertificateSelector As CertificateSelector
    ''' <summary>
    ''' Both branches assign the same URL, so isHomologacao does not change the target.
    ''' </summary>
    Private Sub SetupWS()
        If Me.isHomologacao Then
            url = "https://sync.nfs-e.net/datacenter/include/nfw/importa_nfw/nfw_import_upload.php?eletron=1"
        Else
            url = "https://sync.nfs-e.net/datacenter/include/nfw/importa_nfw/nfw_import_upload.php?eletron=1"
        End If
    End Sub

    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        Me.isHomologacao = True

    End Sub
    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean

        msgError = "Método ConsultaNfseRPS inexistente para integração Eletron (https://www.nfs-e.net/fiscalweb.php) !  "
        Return False

    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean

        msgError = "Método ConsultaSituacaoLoteRPS não desenvolvido para template IPM"
        Return False

    End Function

    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean

        msgError = "Método EnviarLoteRPS não desenvolvido para template IPM"
        Return False

    End Function


    ''' <summary>
    ''' The credentials go in form fields named login and senha, and the XML is sent as the only
    ''' file. Any exception, including one raised by GetResponse for an error status, becomes
    ''' msgError and False.
    ''' </summary>
    Public Function EnviarRPS(xmlIn As String, a_cpf As String, a_senha As String) As Boolean
        Try
            SetupWS()
            Dim NVC As New Specialized.NameValueCollection()
            NVC.Add("login", a_cpf)
            NVC.Add("senha", a_senha)
            Dim files(0) As String
            files(0) = xmlIn
            xmlOut = UploadFilesToRemoteUrl(url, files, NVC)
            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False without setting msgError, so msgError keeps whatever an earlier call left in
    ''' it.
    ''' </summary>
    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Return False
    End Function
    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Return False
    End Function
    ''' <summary>
    ''' No remote call. The message tells callers to use EnviarRPS for cancellation as well.
    ''' </summary>
    Public Overrides Function Cancelar(xmlIn As String) As Boolean

        msgError = "Método Cancelar não desenvolvido para template IPM, utilize o método: 'EnviarRPS' para cancelar NFS-e !"
        Return False

    End Function
    ''' <summary>
    ''' Builds a multipart/form-data body: each name/value pair becomes a form-data part, then each
    ''' string in files becomes a part named f1 with the filename arquivoN.xml (arquivo0.xml for the
    ''' first). Parts are UTF-8 encoded, while the boundary lines are ASCII.
    ''' </summary>
    Public Function UploadFilesToRemoteUrl(url As String, files() As String, nvc As Specialized.NameValueCollection) As String
        ' The boundary is a fixed run of dashes plus the current tick count in hex, so it changes
        ' from one request to the next.
        Dim boundary As String = "----------------------------" & DateTime.Now.Ticks.ToString("x")
        Dim httpWebRequest2 As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
        httpWebRequest2.ContentType = "multipart/form-data; boundary=" & boundary
        httpWebRequest2.Method = "POST"
        httpWebRequest2.KeepAlive = True
        httpWebRequest2.Credentials = System.Net.CredentialCache.DefaultCredentials
        ' The body is assembled in a MemoryStream first so that its exact length can be set as
        ' ContentLength before the request stream is opened.
        Dim requestStream As Stream = New MemoryStream()
        Dim boundarybytes As Byte() = System.Text.Encoding.ASCII.GetBytes(vbCr & vbLf & "--" & boundary & vbCr & vbLf)
        ' For key login and value x, this yields CRLF, then --boundary, CRLF, the
        ' Content-Disposition line, a blank line and x.
        Dim formdataTemplate As String = vbCr & vbLf & "--" & boundary & vbCr & vbLf & "Content-Disposition: form-data; name=""{0}"";" & vbCr & vbLf & vbCr & vbLf & "{1}"
        Dim key As String
        For Each key In nvc.Keys
            Dim formitem As String = String.Format(formdataTemplate, key, nvc(key))
            Dim formitembytes As Byte() = System.Text.Encoding.UTF8.GetBytes(formitem)
            requestStream.Write(formitembytes, 0, formitembytes.Length)
        Next key
        requestStream.Write(boundarybytes, 0, boundarybytes.Length)
        Dim headerTemplate As String = "Content-Disposition: form-data; name=""{0}""; filename=""{1}""" & vbCr & vbLf + "Content-Type: application/octet-stream" & vbCr & vbLf & vbCr & vbLf
        For i As Integer = 0 To files.Length - 1
            Dim header As String = String.Format(headerTemplate, "f1", "arquivo" & i.ToString() & ".xml")
            Dim headerbytes As Byte() = System.Text.Encoding.UTF8.GetBytes(header)
            requestStream.Write(headerbytes, 0, headerbytes.Length)
            Dim reader As Byte() = System.Text.Encoding.UTF8.GetBytes(files(i))
            requestStream.Write(reader, 0, reader.Length)
            requestStream.Write(boundarybytes, 0, boundarybytes.Length)
        Next i
        httpWebRequest2.ContentLength = requestStream.Length
        Using requestStream2 As Stream = httpWebRequest2.GetRequestStream()
            requestStream.Position = 0
            ' VB arrays are declared by upper bound, so Length - 1 gives exactly Length bytes: a
            ' 500-byte body makes temp(499), which has 500 elements.
            Dim temp(CInt((requestStream.Length - 1))) As Byte
            requestStream.Read(temp, 0, temp.Length)
            requestStream.Close()
            requestStream2.Write(temp, 0, temp.Length)
            requestStream2.Close()
        End Using
        Dim response As System.Net.WebResponse = httpWebRequest2.GetResponse
        Dim result As String
        Try
            Dim stream2 As Stream = response.GetResponseStream()
            ' The reply is decoded with Encoding.Default, the system code page, rather than the
            ' UTF-8 used for the request.
            Using reader2 As New StreamReader(stream2, System.Text.Encoding.Default)
                result = reader2.ReadToEnd
            End Using
        Finally
            ' Closes the response even if reading it throws.
            response.Close()
        End Try
        Return result
    End Function

End Class
