''' <summary>
''' Sends NFS-e service requests for one configured city to that city's web service, choosing the
''' endpoint and the generated SOAP proxy at call time. Every public operation runs the same steps.
''' DefObj picks the header XML, the URL and a fresh proxy for the city and the current mode.
''' SetupWS attaches the client certificate, URL and proxy settings, and the named SOAP method is
''' then called by reflection with the header and the caller's XML. The reply lands in xmlOut and
''' True is returned; any exception, including an unknown city, becomes msgError with the URL
''' appended and a False result.
''' </summary>
Public Class WsWebiss
    Inherits WS


    Dim temp As Boolean = False

    ''' <summary>
    ''' Supplies the client certificate. SetupWS asks GetCertificate again on every request rather
    ''' than once at construction.
    ''' </summary>
    Dim oCertificateSelector As CertificateSelector

    ''' <summary>
    ''' Header XML passed as the first argument of every SOAP call. DefObj sets it on each request.
    ''' </summary>
    Dim xmlMsgCabecalho As String

    ''' <summary>
    ''' Endpoint chosen by DefObj. It stays empty when the city is not listed for the current mode,
    ''' which makes DefObj throw, and it is appended to msgError on failure.
    ''' </summary>
    Dim UrlCidade As String

    ''' <summary>
    ''' Rebuilds the header, URL and proxy on every request. UrlCidade is cleared first, so a city
    ''' missing from the current mode's list is caught by the empty check at the end instead of
    ''' reusing the previous call's endpoint. The city name must match a Case exactly, upper case
    ''' included.
    ''' </summary>
    Private Sub DefObj(a_Cidade As String, a_metodo As String)
        UrlCidade = ""

        ' The header declares the ABRASF data version. It is 2.02 in test mode and for BASAJ in
        ' live mode, and 1.00 for the other live cities. It is chosen on each call, so it follows
        ' the mode in force at that time.
        If isHomologacao Then
            xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?><cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""2.02""><versaoDados>2.02</versaoDados></cabecalho>"
        Else

            If a_Cidade = "BASAJ" Then
                xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?><cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""2.02""><versaoDados>2.02</versaoDados></cabecalho>"
            Else

                xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?><cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" versao=""1.00""><versaoDados>1.00</versaoDados></cabecalho>"
            End If
        End If

        ' Each mode has its own city list, and a city is usable only if it appears in the list for
        ' the mode in force. Each city gets its own generated proxy class, and the late-bound
        ' calls later rely on that class having the named operation.
        If isHomologacao = True Then
            Select Case a_Cidade
                Case "ITABUNA"
                    UrlCidade = "https://homologacao.webiss.com.br/ws/nfse.asmx"
                    methodsObj = New br.com.webiss.www5.NfseWSService
                Case "NITEROI"
                    UrlCidade = "https://www3.webiss.com.br/rjniteroi_wsnfse_homolog/NfseServices.svc"
                    methodsObj = New br.com.webiss.www3.NfseServices
                Case "CONQUISTA"
                    UrlCidade = "https://www4.webiss.com.br/vitoriadaconquistaba_wsnfse_homolog/NfseServices.svc"
                    methodsObj = New br.com.webiss.vitoriaconquista.NfseServices
                Case "ARACAJU"
                    UrlCidade = "https://www3.webiss.com.br/AracajuSE_wsNFSe_homolog/NfseServices.svc"
                    methodsObj = New br.com.webiss.aracaju.NfseServices
                Case "LEMAGALHAES"
                    UrlCidade = "https://www4.webiss.com.br/luiseduardomagalhaesba_wsnfse_homolog/NfseServices.svc"
                    methodsObj = New br.com.webiss.www4.NfseServices
                Case "MGBARBACENA"
                    UrlCidade = "https://www.webiss.com.br/mgbarbacena_wsNFSe_homolog/NfseServices.svc"
                    methodsObj = New WsHomologacaoMG_Barbacena.NfseServices

                ' These three cities share one test endpoint and one proxy class.
                Case "BASAJ"
                    UrlCidade = "https://homologacao.webiss.com.br//ws/nfse.asmx"
                    methodsObj = New WsHomologacaoWebIss.NfseWSService

                Case "BAALAGOINHAS"
                    UrlCidade = "https://homologacao.webiss.com.br//ws/nfse.asmx"
                    methodsObj = New WsHomologacaoWebIss.NfseWSService

                Case "BASIMOESFILHO"
                    UrlCidade = "https://homologacao.webiss.com.br//ws/nfse.asmx"
                    methodsObj = New WsHomologacaoWebIss.NfseWSService

            End Select

        Else

            Select Case a_Cidade
                Case "ITABUNA"
                    UrlCidade = "https://itabunaba.webiss.com.br/ws/nfse.asmx"
                    methodsObj = New br.com.webiss.www5.NfseWSService
                Case "NITEROI"
                    UrlCidade = "https://www3.webiss.com.br/rjniteroi_wsnfse/NfseServices.svc"
                    methodsObj = New br.com.webiss.www3.NfseServices
                Case "CONQUISTA"
                    UrlCidade = "https://www4.webiss.com.br/vitoriadaconquistaba_wsnfse/NfseServices.svc"
                    methodsObj = New br.com.webiss.vitoriaconquista.NfseServices
                Case "ARACAJU"
                    UrlCidade = "https://www3.webiss.com.br/AracajuSE_wsNFSe/NfseServices.svc"
                    methodsObj = New br.com.webiss.aracaju.NfseServices
                Case "LEMAGALHAES"
                    UrlCidade = "https://www4.webiss.com.br/luiseduardomagalhaesba_wsnfse/NfseServices.svc"
                    methodsObj = New br.com.webiss.www4.NfseServices
                Case "MGBARBACENA"
                    UrlCidade = "https://www.webiss.com.br/mgbarbacena_wsNFSe/NfseServices.svc"
                    methodsObj = New WsProducaoMG_Barbacena.NfseServices

                Case "BASAJ"
                    UrlCidade = "https://santoantoniodejesusba.webiss.com.br/ws/nfse.asmx"
                    methodsObj = New WsProducaoBA_SantoAntonioDeJesus.NfseWSService

                Case "BAALAGOINHAS"
                    UrlCidade = "https://alagoinhasba.webiss.com.br/ws/nfse.asmx"
                    methodsObj = New WsProducaoBA_Alagoinhas.NfseWSService
                Case "BASIMOESFILHO"
                    UrlCidade = "https://simoesfilhoba.webiss.com.br/ws/nfse.asmx"
                    methodsObj = New br.com.webiss.simoesfilhoba.NfseWSService
            End Select


        End If

        ' Forces TLS 1.2 through the base class before any request is made. It runs even when the
        ' city turns out to be unknown.
        WS.SetSecurityProtocol(System.Net.SecurityProtocolType.Tls12)
        ' The calling operation catches this exception, so an unknown city shows up as msgError
        ' ending in an empty Url and a False result.
        If UrlCidade = "" Then
            Throw New Exception("URL referente a cidade " & a_Cidade & " não localizada para o método: " & a_metodo)
        End If

    End Sub

    ''' <summary>
    ''' Late-bound because the proxy classes share no common type here. Each must expose
    ''' ClientCertificates, PreAuthenticate, Url and Proxy, or a run-time member error is raised and
    ''' caught by the caller. Reads UrlCidade, so DefObj must run first.
    ''' </summary>
    Private Sub SetupWS(ws As Object)
        ' Also records the endpoint in the base class field url.
        url = UrlCidade

        ' Clearing first keeps exactly one certificate attached even if the same proxy object is
        ' set up again.
        ws.ClientCertificates.Clear()

        ws.ClientCertificates.Add(oCertificateSelector.GetCertificate())

        ws.PreAuthenticate = True

        ws.Url = url

        ws.Proxy = System.Net.WebProxy.GetDefaultProxy()
        ' Credentials are set only when a proxy user is given; otherwise the default proxy is left
        ' as returned.
        If proxyUser.Length > 0 Then
            ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
        End If
    End Sub

    ''' <summary>
    ''' Generated SOAP proxy for the current city, held as Object so that operations can be invoked
    ''' by name. DefObj replaces it on every request.
    ''' </summary>
    Dim methodsObj As Object

    Dim NomeCidade As String
    ''' <summary>
    ''' Only stores the selector and the city; nothing is checked until the first request. Test mode
    ''' is switched on here, so live endpoints are used only if isHomologacao is set to False
    ''' afterwards.
    ''' </summary>
    Public Sub New(oCertificateSelector As CertificateSelector, a_cidade As String)


        Me.oCertificateSelector = oCertificateSelector
        isHomologacao = True

        NomeCidade = a_cidade
    End Sub


    ''' <summary>
    ''' The reflected method name must exist on the proxy, and it receives the header and xmlIn as
    ''' its two arguments.
    ''' </summary>
    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean

        Dim metodo As String = "ConsultarLoteRps"

        Try

            DefObj(NomeCidade, metodo)
            SetupWS(methodsObj)

            Dim type = methodsObj.GetType()

            ' Timeout is in milliseconds, so 300000 allows five minutes per request.
            type.InvokeMember("Timeout", Reflection.BindingFlags.SetProperty, Nothing, methodsObj, New Object() {300000})

            ' The SOAP reply is stored unchanged in xmlOut. DirectCast throws if the proxy returns
            ' something other than a String, and that also ends in the Catch.
            xmlOut = DirectCast(type.InvokeMember(metodo, Reflection.BindingFlags.InvokeMethod, Nothing, methodsObj, New Object() {xmlMsgCabecalho, xmlIn}), String)

            ConsultaLoteRPS = True
        Catch ex As Exception
            ' Any failure, whether from the unknown-city check, reflection or the service itself,
            ' ends here with the endpoint appended for diagnosis.
            msgError = RetornaMensagemExcecao(ex) & " - Url:" & UrlCidade

            ConsultaLoteRPS = False
        End Try

    End Function
    ''' <summary>
    ''' The method name may be swapped before the call, so the Timeout and invoke steps use
    ''' whichever name the proxy actually has.
    ''' </summary>
    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean

        Dim metodo As String = "ConsultarNfse"

        Try

            DefObj(NomeCidade, metodo)
            SetupWS(methodsObj)

            Dim type = methodsObj.GetType()
            ' ABRASF 2.0x proxies (nfse.asmx) lack ConsultarNfse; ConsultarNfseServicoPrestado replaces it.
            If type.GetMethod(metodo) Is Nothing Then metodo = "ConsultarNfseServicoPrestado"

            type.InvokeMember("Timeout", Reflection.BindingFlags.SetProperty, Nothing, methodsObj, New Object() {300000})

            xmlOut = DirectCast(type.InvokeMember(metodo, Reflection.BindingFlags.InvokeMethod, Nothing, methodsObj, New Object() {xmlMsgCabecalho, xmlIn}), String)

            ConsultaNfse = True
        Catch ex As Exception
            msgError = RetornaMensagemExcecao(ex) & " - Url:" & UrlCidade

            ConsultaNfse = False
        End Try


    End Function

    ''' <summary>
    ''' Unlike ConsultaNfse there is no fallback name here, so a proxy without ConsultarNfsePorRps
    ''' ends in the Catch with False.
    ''' </summary>
    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean

        Dim metodo As String = "ConsultarNfsePorRps"

        Try

            DefObj(NomeCidade, metodo)
            SetupWS(methodsObj)

            Dim type = methodsObj.GetType()

            type.InvokeMember("Timeout", Reflection.BindingFlags.SetProperty, Nothing, methodsObj, New Object() {300000})

            xmlOut = DirectCast(type.InvokeMember(metodo, Reflection.BindingFlags.InvokeMethod, Nothing, methodsObj, New Object() {xmlMsgCabecalho, xmlIn}), String)

            ConsultaNfseRPS = True
        Catch ex As Exception
            msgError = RetornaMensagemExcecao(ex) & " - Url:" & UrlCidade

            ConsultaNfseRPS = False
        End Try

    End Function

    ''' <summary>
    ''' When the fallback is taken, xmlOut holds the whole ConsultarLoteRps reply, and callers must
    ''' read the status from it.
    ''' </summary>
    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean

        Dim metodo As String = "ConsultarSituacaoLoteRps"

        Try

            DefObj(NomeCidade, metodo)
            SetupWS(methodsObj)

            Dim type = methodsObj.GetType()
            ' ABRASF 2.0x proxies lack ConsultarSituacaoLoteRps; their ConsultarLoteRps reply holds Situacao.
            If type.GetMethod(metodo) Is Nothing Then metodo = "ConsultarLoteRps"

            type.InvokeMember("Timeout", Reflection.BindingFlags.SetProperty, Nothing, methodsObj, New Object() {300000})

            xmlOut = DirectCast(type.InvokeMember(metodo, Reflection.BindingFlags.InvokeMethod, Nothing, methodsObj, New Object() {xmlMsgCabecalho, xmlIn}), String)

            ConsultaSituacaoLoteRPS = True
        Catch ex As Exception
            msgError = RetornaMensagemExcecao(ex) & " - Url:" & UrlCidade

            ConsultaSituacaoLoteRPS = False
        End Try

    End Function

    ''' <summary>
    ''' True only means the call returned without an exception. Whether the service accepted the
    ''' batch, or which errors it reported, must be read from xmlOut.
    ''' </summary>
    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean

        Dim metodo As String = "RecepcionarLoteRps"

        Try

            DefObj(NomeCidade, metodo)
            SetupWS(methodsObj)

            Dim type = methodsObj.GetType()

            type.InvokeMember("Timeout", Reflection.BindingFlags.SetProperty, Nothing, methodsObj, New Object() {300000})

            xmlOut = DirectCast(type.InvokeMember(metodo, Reflection.BindingFlags.InvokeMethod, Nothing, methodsObj, New Object() {xmlMsgCabecalho, xmlIn}), String)

            EnviarLoteRPS = True
        Catch ex As Exception
            msgError = RetornaMensagemExcecao(ex) & " - Url:" & UrlCidade

            EnviarLoteRPS = False
        End Try

    End Function


    ''' <summary>
    ''' Calls CancelarNfse with the same header, five-minute timeout and error handling as the other
    ''' operations.
    ''' </summary>
    Public Overrides Function Cancelar(xmlIn As String) As Boolean

        Dim metodo As String = "CancelarNfse"

        Try

            DefObj(NomeCidade, metodo)
            SetupWS(methodsObj)

            Dim type = methodsObj.GetType()

            type.InvokeMember("Timeout", Reflection.BindingFlags.SetProperty, Nothing, methodsObj, New Object() {300000})

            xmlOut = DirectCast(type.InvokeMember(metodo, Reflection.BindingFlags.InvokeMethod, Nothing, methodsObj, New Object() {xmlMsgCabecalho, xmlIn}), String)

            Cancelar = True
        Catch ex As Exception
            msgError = RetornaMensagemExcecao(ex) & " - Url:" & UrlCidade

            Cancelar = False
        End Try



    End Function


End Class
