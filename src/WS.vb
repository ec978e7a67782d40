Imports System
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Base for clients of a service-tax web service: every operation takes request XML, returns True
''' on success with the response in xmlOut, or False with the reason in msgError. The MustOverride
''' operations are required; the Overridable ones fail with "Método não implementado" until a
''' subclass replaces them.
''' </summary>
Public MustInherit Class WS

    Private oCertificateSelector As CertificateSelector
    ''' <summary>
    ''' Starts True; Homologacao reads and writes this same field, and subclasses pick test or
    ''' production endpoints from it.
    ''' </summary>
    Public isHomologacao As Boolean = True
    ''' <summary>
    ''' Filled by a successful operation with the service's response; msgError gets the failure
    ''' text.
    ''' </summary>
    Public xmlOut As String
    Public msgError As String
    Public url As String = ""
    Public proxyUser As String = ""
    Public proxyPassword As String = ""
    Public cabecalho As String = ""

    ''' <summary>
    ''' Shared by every instance, like the process-wide ServicePointManager setting it mirrors.
    ''' </summary>
    Private Shared i_LastSecurityProtocolType As SecurityProtocolType

    ''' <summary> Envio de Lote </summary>
    Public MustOverride Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean

    ''' <summary> Consulta de Lote </summary>
    Public MustOverride Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean

    ''' <summary> Consulta de Nfse </summary>
    Public MustOverride Function ConsultaNfse(ByVal xmlIn As String) As Boolean

    ''' <summary> Consulta de Nfse por RPS </summary>
    Public MustOverride Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean

    ''' <summary> Consulta situação de Lote </summary>
    Public MustOverride Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean

    ''' <summary>
    ''' Default for optional operations: report failure through msgError and False rather than
    ''' throwing, so callers handle it like any other failed call.
    ''' </summary>
    Public Overridable Function Cancelar(ByVal xmlIn As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    Public Overridable Function ConsultarSequenciaRps(ByVal xmlIn As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    Public Overridable Function EnviarLoteRPSSincrono(ByVal xmlIn As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    Public Overridable Function CartaCorrecao(ByVal xmlIn As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    ''' <summary> Envio de Lote EL </summary>
    Public Overridable Function EnviarLoteRpsEl(ByVal sComtribCNPJ As String, ByVal sComtribPWD As String, ByVal xmlIn As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    ''' <summary> Consulta de Lote EL </summary>
    Public Overridable Function ConsultaLoteRPSEL(ByVal sContribCNPJ As String, ByVal sProtocolo As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    ''' <summary> Cancelamento Individual de NFSe Eletronica </summary>
    Public Overridable Function CancelarEL(ByVal sContribCNPJ As String, ByVal sNumeroNFSe As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    Public Overridable Function ConsultaSituacaoLoteRpsEl(ByVal sContribCNPJ As String, ByVal sProtocolo As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    ''' <summary> Autenticação do Contribuinte </summary>
    Public Overridable Function AutenticarContribuinte(ByVal sComtribCNPJ As String, ByVal sComtribPWD As String, ByRef sAutenticador As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    ''' <summary>
    ''' Holds ServicePointManager.SecurityProtocol as it was just before SetSecurityProtocol or
    ''' WSAceitaTodosCertificados_KeepAlive last replaced it, which is the value to put back to undo
    ''' that change.
    ''' </summary>
    Public Shared Property LastSecurityProtocolType As SecurityProtocolType
        Get
            Return i_LastSecurityProtocolType
        End Get
        Set(ByVal value As SecurityProtocolType)
            i_LastSecurityProtocolType = value
        End Set
    End Property

    Public Property Homologacao As Boolean
        Get
            Return isHomologacao
        End Get
        Set(ByVal value As Boolean)
            isHomologacao = value
        End Set
    End Property

    Public Overridable Function EnviarLoteRpsPatos(ByVal xmlIn As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    Public Overridable Function InutilizarNFe(ByVal xmlIn As String) As Boolean
        Me.msgError = "Método não implementado"
        Return False
    End Function

    ''' <summary>
    ''' Changes the protocol for every later connection in the process. Only Tls12 narrows it to TLS
    ''' 1.2; any other value, say Tls11, enables TLS 1.0, 1.1 and 1.2 together.
    ''' </summary>
    Public Shared Sub SetSecurityProtocol(ByVal a_SecurityProtocolType As SecurityProtocolType)
        If SecurityProtocolType.Tls12 = a_SecurityProtocolType Then
            LastSecurityProtocolType = ServicePointManager.SecurityProtocol
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Else
            LastSecurityProtocolType = ServicePointManager.SecurityProtocol
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
        End If
    End Sub

    ''' <summary>
    ''' Installs the process-wide certificate callback and protocol, then prepares requests when a
    ''' URL and method are given. Any exception is swallowed: a null a_SecurityProtocolType, for
    ''' instance, throws at ToUpper after the callback is set, leaving the protocol untouched.
    ''' </summary>
    Public Shared Sub WSAceitaTodosCertificados_KeepAlive(ByVal a_url As String, ByVal a_metodo As String, ByVal a_keepalive As Boolean, ByVal a_SecurityProtocolType As String)
        Try
            ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf AcceptAllCertifications)

            ' Case and surrounding spaces are ignored, so " tls " also selects TLS 1.2 only; every
            ' other string gets the three-version set.
            If a_SecurityProtocolType.ToUpper().Trim() = "TLS" Then
                LastSecurityProtocolType = ServicePointManager.SecurityProtocol
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Else
                LastSecurityProtocolType = ServicePointManager.SecurityProtocol
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
            End If

            If Not String.IsNullOrEmpty(a_url) AndAlso Not String.IsNullOrEmpty(a_metodo) Then
                KeepAlive(a_url, a_metodo, a_keepalive)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Serializes the object as type tipo; since StringWriter is UTF-16, the XML declaration names
    ''' utf-16 whatever encoding the text is later sent with.
    ''' </summary>
    Public Function Serializar(ByVal oRetorno As Object, ByVal tipo As Type) As String
        Dim xs As New System.Xml.Serialization.XmlSerializer(tipo)
        Using sw As New StringWriter()
            Dim writer As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(sw)
            xs.Serialize(writer, oRetorno)
            Return sw.ToString()
        End Using
    End Function

    ''' <summary>
    ''' With an inner exception, returns its full ToString (type, message and stack trace) followed
    ''' by a line break and the outer message; otherwise only the outer message.
    ''' </summary>
    Public Function RetornaStringExcecao(ByVal ex As Exception) As String
        Dim strRetorno As String = ""

        If ex.InnerException IsNot Nothing Then
            strRetorno = ex.InnerException.ToString + vbNewLine + ex.Message
        Else
            strRetorno = ex.Message
        End If

        Return strRetorno
    End Function

    ''' <summary>
    ''' The message of an error raised by a proxy method called through reflection, which arrives
    ''' wrapped in a TargetInvocationException; any other error gives its own message.
    ''' </summary>
    Protected Shared Function RetornaMensagemExcecao(ByVal ex As Exception) As String
        If TypeOf ex Is Reflection.TargetInvocationException AndAlso ex.InnerException IsNot Nothing Then
            Return ex.InnerException.Message
        End If
        Return ex.Message
    End Function

    ''' <summary>
    ''' Builds a SOAP POST: 300000 ms is a five-minute timeout, and SOAPAction carries the method
    ''' name as given.
    ''' </summary>
    Private Shared Function GetWebRequest(ByVal url As String, ByVal method As String) As HttpWebRequest
        Dim httpRequest As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        httpRequest.Timeout = 300000
        httpRequest.Headers.Add("SOAPAction", method)
        httpRequest.UseDefaultCredentials = False
        httpRequest.Method = "POST"
        httpRequest.ContentType = "text/xml;charset=""utf-8"""
        httpRequest.Accept = "text/xml"

        Return httpRequest
    End Function

    ''' <summary>
    ''' Returns True only when no policy error is reported, so a name mismatch, chain error or
    ''' missing certificate makes validation fail.
    ''' </summary>
    Private Shared Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' For a URL without "?wsdl", say X, builds a request for X?wsdl and then one for X, both with
    ''' the given KeepAlive flag. A failure on the WSDL request is ignored, but one on X propagates
    ''' to the caller's Try.
    ''' </summary>
    Private Shared Sub KeepAlive(ByVal a_url As String, ByVal a_metodo As String, ByVal a_keepAlive As Boolean)
        Dim httpRequest As HttpWebRequest

        If Not a_url.Contains("?wsdl") Then
            Dim urlWsdl As String

            urlWsdl = a_url + "?wsdl"
            Try
                httpRequest = GetWebRequest(urlWsdl, a_metodo)
                httpRequest.KeepAlive = a_keepAlive
            Catch
            End Try
        End If

        httpRequest = GetWebRequest(a_url, a_metodo)
        httpRequest.KeepAlive = a_keepAlive
    End Sub

End Class
