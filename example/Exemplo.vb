''' <summary>
''' Does a host's part, since there is no COM here: creates the control, picks the certificate,
''' sets proxy, city and environment, calls one Ws method and prints xmlOut, or msgError when
''' the call returns False.
''' Use: Exemplo serial cidade S|N metodo [argumento ...]; an argument @arquivo is that file's text.
''' A class that no city code names (WsNFseEL, WsVarginha, WsFentadex, WsSigIss) goes in place of
''' the city code. Proxy user and password come from NFSE_PROXY_USER and NFSE_PROXY_PASSWORD.
''' </summary>
Module Exemplo

    Function Main(ByVal args() As String) As Integer
        If args.Length < 4 Then
            Console.Error.WriteLine("Uso: Exemplo serial cidade S|N metodo [argumento ...]")
            Return 2
        End If

        Dim uc As New InteropNFSe.UCNFSe()
        If Not uc.CertificateSelector.BySerialNumber(args(0)) Then
            Console.Error.WriteLine("Certificado não encontrado: " & args(0))
        End If

        uc.Proxy(If(Environment.GetEnvironmentVariable("NFSE_PROXY_USER"), ""), If(Environment.GetEnvironmentVariable("NFSE_PROXY_PASSWORD"), ""))
        uc.SetCidade(args(1))

        Dim ws As InteropNFSe.WS = uc.Ws
        If ws Is Nothing Then
            ' Its constructor takes the selector, the selector and the city, or nothing.
            Dim construtor = GetType(InteropNFSe.WS).Assembly.GetType("InteropNFSe." & args(1), True, True).GetConstructors()(0)
            ws = construtor.Invoke(New Object() {uc.CertificateSelector, args(1)}.Take(construtor.GetParameters().Length).ToArray())
            ws.proxyUser = If(Environment.GetEnvironmentVariable("NFSE_PROXY_USER"), "")
            ws.proxyPassword = If(Environment.GetEnvironmentVariable("NFSE_PROXY_PASSWORD"), "")
            ws.isHomologacao = (args(2).ToUpper() = "S")
        Else
            uc.Homologacao(args(2).ToUpper() = "S")
        End If

        Dim argumentos(args.Length - 5) As Object
        For i = 4 To args.Length - 1
            argumentos(i - 4) = If(args(i).StartsWith("@"), File.ReadAllText(args(i).Substring(1)), args(i))
        Next

        If CallByName(ws, args(3), CallType.Method, argumentos) Then
            Console.WriteLine(ws.xmlOut)
            Return 0
        End If
        Console.WriteLine(ws.msgError)
        Return 1
    End Function

End Module
