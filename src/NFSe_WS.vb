' Adapts the common InteropNFSe.WS operations (send a lot, query a lot or its status, query an
' invoice, cancel) to three municipal NFS-e SOAP services, one class each. Every operation follows
' the same path: configure the client, pass the caller's request XML (plus a fixed header or
' schema number), store the raw reply in xmlOut and return True, or put the error text in msgError
' and return False. WSSaatri builds a fresh per-city client with user name and password on each
' call, so its base overrides refuse and point to the Saatri-suffixed variants. WsSaoPaulo and
' WsSaoRoque reuse one proxy object and authenticate with the selected client certificate.
Option Explicit On
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Cryptography.X509Certificates

Public Class WSSaatri
    Inherits InteropNFSe.WS

    Private oCertificateSelector As InteropNFSe.CertificateSelector
    Private xmlMsgCabecalho As String
    ''' <summary>
    ''' Holds whichever city's generated client SetupWs last created; being Object, its members are
    ''' bound at run time, so a missing operation surfaces as an exception that the calling method
    ''' turns into msgError.
    ''' </summary>
    Private methods As Object
    Private cidade As String


    Public Sub New(ByVal oCertificateSelector As InteropNFSe.CertificateSelector, ByVal a_cidade As String)
        ' Starts in the test environment; callers must set isHomologacao to False before an
        ' operation to reach the production URLs, because SetupWs reads it on every call.
        isHomologacao = True
        cidade = a_cidade
        Me.oCertificateSelector = oCertificateSelector
        ' Header sent unchanged as the first argument of every Saatri operation, declaring layout
        ' version 2.01.
        xmlMsgCabecalho = "<cabecalho xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""2.01""><versaoDados>2.01</versaoDados></cabecalho>"
    End Sub


    ''' <summary>
    ''' Called at the start of each operation: picks the URL from environment and city key, builds
    ''' an HTTPS binding that carries the user name and password as message credentials, and
    ''' replaces the client. An unknown city throws ApplicationException, which the caller's Catch
    ''' turns into msgError.
    ''' </summary>
    Private Sub SetupWs(ByVal UserName As String, ByVal Password As String)
        If isHomologacao = True Then
            ' Saatri - Documento - 03: Manual Web Service - 03 - 00 030 Alterações Layout ABRASF para NFS-e - 2020-04-07
            Select Case Me.cidade
                Case "BAJACOBINA" : url = "https://homologa-jacobina.saatri.com.br/servicos/nfse.svc"
                Case "FENTADEX" : url = "https://homologa-fentadex.saatri.com.br/servicos/nfse.svc"
                Case "BAEUNAPOLIS" : url = "https://homologa-eunapolis.saatri.com.br/servicos/nfse.svc"
                Case Else : Throw New ApplicationException("Cidade: " & Me.cidade & " não localizada (Homologação) !  [InteropNFSe - WSSaatri.vb]")
            End Select
        Else
            ' Saatri - Documento - 03: Manual Web Service - 03 - 00 030 Alterações Layout ABRASF para NFS-e - 2020-04-07
            Select Case Me.cidade
                Case "BAJACOBINA" : url = "https://jacobina.saatri.com.br/servicos/nfse.svc"
                Case "FENTADEX" : url = "https://fentadex.saatri.com.br/servicos/nfse.svc"
                Case "BAEUNAPOLIS" : url = "https://eunapolis.saatri.com.br/servicos/nfse.svc"
                Case Else : Throw New ApplicationException("Cidade: " & Me.cidade & " não localizada ! [InteropNFSe - WSSaatri.vb]")
            End Select
        End If

        Dim binding = New System.ServiceModel.BasicHttpBinding()
        binding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.TransportWithMessageCredential
        binding.Security.Transport.ClientCredentialType = ServiceModel.HttpClientCredentialType.Basic

        Dim endpoint = New System.ServiceModel.EndpointAddress(url)

        ' Close can throw on a faulted channel; Abort then discards it so the old client never
        ' stays open before the new one is assigned.
        If methods IsNot Nothing Then
            Try
                methods.Close()
            Catch
                methods.Abort()
            End Try
        End If
        ' These city keys must match the URL selection above; a key added only there still fails
        ' here.
        Select Case cidade
            Case "BAJACOBINA" : methods = New WsBA_Jacobina.InfseClient(binding, endpoint)
                methods.ClientCredentials.UserName.UserName = UserName
                methods.ClientCredentials.UserName.Password = Password
            Case "FENTADEX" : methods = New WsBAFentadex.InfseClient(binding, endpoint)
                methods.ClientCredentials.UserName.UserName = UserName
                methods.ClientCredentials.UserName.Password = Password
            Case "BAEUNAPOLIS" : methods = New WSBA_Eunapolis.InfseClient(binding, endpoint)
                methods.ClientCredentials.UserName.UserName = UserName
                methods.ClientCredentials.UserName.Password = Password
            Case Else : Throw New ApplicationException("Cidade: " & cidade & " não foi possível localizar ServiceReference ! [InteropNFSe - WSSaatri.vb]")
        End Select
    End Sub

    ''' <summary>
    ''' The base signature has no credentials, so this override only reports which method to use and
    ''' returns False.
    ''' </summary>
    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        msgError = "Utilize o método 'ConsultaLoteRPSSaatri'"
        Return False
    End Function

    Public Function ConsultaLoteRPSSaatri(ByVal xmlIn As String, UserName As String, Password As String) As Boolean
        Try

            SetupWs(UserName, Password)

            ' xmlOut receives the service's reply string as is; no parsing or validation is done
            ' here.
            Me.xmlOut = methods.ConsultarLoteRps(xmlMsgCabecalho, xmlIn)

            Return True

        Catch ex As Exception

            ' This Catch has no Return, so the function ends with the Boolean default, False.
            Me.msgError = RetornaStringExcecao(ex)
        End Try
    End Function
    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        msgError = "método não implementado !"
        Return False
    End Function

    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        msgError = "Utilize o método 'ConsultaNfseRPSSaatri'"
        Return False
    End Function

    ''' <summary>
    ''' Same flow as ConsultaLoteRPSSaatri, calling ConsultarNfsePorRps; on error it likewise
    ''' returns the default False.
    ''' </summary>
    Public Function ConsultaNfseRPSSaatri(ByVal xmlIn As String, UserName As String, Password As String) As Boolean
        Try

            SetupWs(UserName, Password)

            Me.xmlOut = methods.ConsultarNfsePorRps(xmlMsgCabecalho, xmlIn)

            Return True

        Catch ex As Exception

            Me.msgError = RetornaStringExcecao(ex)
        End Try
    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        msgError = "método não implementado !"
        Return False
    End Function

    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        msgError = "Utilize o método 'EnviarLoteRPSSaatri'"
        Return False
    End Function
    ''' <summary>
    ''' Unlike the other Saatri variants, this Catch returns False explicitly; the outcome is the
    ''' same.
    ''' </summary>
    Public Function EnviarLoteRPSSaatri(ByVal xmlIn As String, UserName As String, Password As String) As Boolean
        Try

            SetupWs(UserName, Password)

            Me.xmlOut = methods.RecepcionarLoteRps(xmlMsgCabecalho, xmlIn)

            Return True

        Catch ex As Exception
            Me.msgError = RetornaStringExcecao(ex)
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        msgError = "Utilize o método 'CancelarSaatri'"
        Return False
    End Function

    ''' <summary>
    ''' An error ends the function with the default False after msgError is set.
    ''' </summary>
    Public Function CancelarSaatri(ByVal xmlIn As String, UserName As String, Password As String) As Boolean
        Try

            SetupWs(UserName, Password)

            Me.xmlOut = methods.CancelarNfse(xmlMsgCabecalho, xmlIn)

            Return True

        Catch ex As Exception
            Me.msgError = RetornaStringExcecao(ex)
        End Try
    End Function

End Class

Public Class WsSaoPaulo
    Inherits InteropNFSe.WS

    Private oCertificateSelector As InteropNFSe.CertificateSelector
    ''' <summary>
    ''' One proxy instance is reused by every operation; SetupWS reconfigures it before each call.
    ''' </summary>
    Private methods As New InteropNFSe.br.gov.sp.prefeitura.nfe.LoteNFe
    Private iVersaoSchema As Integer


    ''' <summary>
    ''' Both environments use the same URL here, so isHomologacao does not change the target.
    ''' </summary>
    Private Sub SetupWS(ByVal ws As br.gov.sp.prefeitura.nfe.LoteNFe)
        If Me.isHomologacao = True Then
            url = "https://nfe.prefeitura.sp.gov.br/ws/lotenfe.asmx"
        Else
            url = "https://nfe.prefeitura.sp.gov.br/ws/lotenfe.asmx"
        End If

        ' The schema version passed to every call is set only here, so each operation must call
        ' SetupWS before using iVersaoSchema.
        iVersaoSchema = 1

        ' Clearing first keeps the reused proxy from accumulating one certificate per call.
        ws.ClientCertificates.Clear()
        ws.ClientCertificates.Add(Me.oCertificateSelector.GetCertificate)
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = System.Net.WebProxy.GetDefaultProxy()
        ' Proxy credentials are attached only when a proxy user name is set; otherwise the default
        ' proxy is used as it is.
        If proxyUser.Length > 0 Then ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
    End Sub


    Public Sub New(ByVal oCertificateSelector As InteropNFSe.CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        Me.isHomologacao = True
    End Sub

    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.ConsultaLote(Me.iVersaoSchema, xmlIn)

            Return True
        Catch ex As Exception
            ' Only the exception message is kept, unlike WSSaatri, which formats it through
            ' RetornaStringExcecao.
            msgError = ex.Message
            Return False
        End Try
    End Function
    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.CancelamentoNFe(Me.iVersaoSchema, xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.ConsultaNFe(Me.iVersaoSchema, xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Routes to the same ConsultaNFe operation as ConsultaNfse, so only the request XML
    ''' distinguishes the two.
    ''' </summary>
    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.ConsultaNFe(Me.iVersaoSchema, xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shares ConsultaLote with ConsultaLoteRPS; status and lot queries send the same kind of
    ''' request.
    ''' </summary>
    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.ConsultaLote(Me.iVersaoSchema, xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.EnvioLoteRPS(Me.iVersaoSchema, xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function
End Class

Public Class WsSaoRoque
    Inherits InteropNFSe.WS

    Private oCertificateSelector As InteropNFSe.CertificateSelector
    Private xmlMsgCabecalho As String
    Private methods As New InteropNFSe.WsProducao_SPSaoRoque.NfseServiceImplSaoRoqueService

    ''' <summary>
    ''' Unlike the other classes, the environment flag selects between two different hosts here.
    ''' </summary>
    Private Sub SetupWS(ByVal ws As WsProducao_SPSaoRoque.NfseServiceImplSaoRoqueService)
        If Me.isHomologacao = True Then
            url = "https://ws.homolog.nfe-cidades.com.br/ws/saoRoque"
        Else
            url = "https://ws.nfe-cidades.com.br/ws/saoRoque"
        End If

        ws.ClientCertificates.Clear()
        ws.ClientCertificates.Add(Me.oCertificateSelector.GetCertificate)
        ws.PreAuthenticate = True
        ws.Url = url
        ws.Proxy = System.Net.WebProxy.GetDefaultProxy()
        ' Asks for TLS 1.2 before the call; it runs on every setup, so it is applied before each
        ' request.
        SetSecurityProtocol(System.Net.SecurityProtocolType.Tls12)
        If proxyUser.Length > 0 Then ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
    End Sub


    Public Sub New(ByVal oCertificateSelector As InteropNFSe.CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        Me.isHomologacao = True
        ' Header version 1.00 with an XML declaration, passed as the first argument of every São
        ' Roque operation.
        xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?>" & _
                          "<cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""1.00"">" & _
                          "<versaoDados>1.00</versaoDados>" & _
                          "</cabecalho>"
    End Sub

    Public Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.ConsultarLoteRps(Me.xmlMsgCabecalho, xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A query maps to ConsultarNfsePorFaixa, so xmlIn must be in that operation's request format.
    ''' </summary>
    Public Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.ConsultarNfsePorFaixa(Me.xmlMsgCabecalho, xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.ConsultarNfsePorRps(Me.xmlMsgCabecalho, xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses ConsultarLoteRps, the same operation as ConsultaLoteRPS.
    ''' </summary>
    Public Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.ConsultarLoteRps(Me.xmlMsgCabecalho, xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lots are sent with RecepcionarLoteRpsSincrono, so xmlOut holds the service's direct reply to
    ''' the submission.
    ''' </summary>
    Public Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.RecepcionarLoteRpsSincrono(Me.xmlMsgCabecalho, xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Cancellation sends the same header plus the caller's request XML to CancelarNfse.
    ''' </summary>
    Public Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        Try
            SetupWS(Me.methods)
            Me.xmlOut = methods.CancelarNfse(Me.xmlMsgCabecalho, xmlIn)

            Return True
        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

End Class
