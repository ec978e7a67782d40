Imports System
Imports System.Xml
Imports System.Net
Imports System.Reflection

''' <summary>
''' Client for one web service's six operations: each creates a generated proxy, configures it in
''' SetupWS, then sets Timeout and calls Execute through reflection with the header XML and the
''' request XML. The returned string goes to xmlOut; any exception becomes False with its message in
''' msgError.
''' </summary>
Public Class WsRondonopolis : Inherits WS

    ''' <summary>
    ''' Separate from the base class's private field of the same name; this is the one the
    ''' constructor fills and SetupWS reads.
    ''' </summary>
    Private oCertificateSelector As CertificateSelector
    ''' <summary>
    ''' Rebuilt by every SetupWS call and sent as Execute's first argument, so SetupWS must run
    ''' before Execute.
    ''' </summary>
    Private xmlMsgCabecalho As String

    ''' <summary>
    ''' Typed as Object so the proxy is late-bound; each operation replaces it with a fresh proxy of
    ''' its own type.
    ''' </summary>
    Dim methods = New Object

    ''' <summary>
    ''' Chooses the endpoint from metodo and isHomologacao (test host over http, production over
    ''' https) and the header version, V2010 for every listed name. An unlisted metodo leaves Me.url
    ''' as it was and the version empty, so the header becomes
    ''' &lt;versaoDados&gt;&lt;/versaoDados&gt;.
    ''' </summary>
    Private Sub SetupWS(ByVal ws As Object, ByVal metodo As String)
        Dim versaoDoCabecalho As String = ""

        If isHomologacao Then
            ' The names here must match the strings the operations pass exactly, e.g.
            ' ConsultaLoteRPS but ConsultarNfse.
            Select Case metodo
                Case "ConsultaLoteRPS"
                    Me.url = "http://homologa.e-nfs.com.br/rondonopolis/servlet/aconsultarloterps?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
                Case "ConsultarNfse"
                    Me.url = "http://homologa.e-nfs.com.br/rondonopolis/servlet/aconsultarnfse?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
                Case "ConsultarNfsePorRps"
                    Me.url = "http://homologa.e-nfs.com.br/rondonopolis/servlet/aconsultarnfseporrps?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
                Case "ConsultarSituacaoLoteRps"
                    Me.url = "http://homologa.e-nfs.com.br/rondonopolis/servlet/aconsultarsituacaoloterps?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
                Case "RecepcionarLoteRPS"
                    Me.url = "http://homologa.e-nfs.com.br/rondonopolis/servlet/arecepcionarloterps?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
                Case "CancelarNfse"
                    Me.url = "http://homologa.e-nfs.com.br/rondonopolis/servlet/acancelarnfse?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
            End Select
        Else
            Select Case metodo
                Case "ConsultaLoteRPS"
                    Me.url = "https://www.e-nfs.com.br/e-nfs_roo/servlet/aconsultarloterps?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
                Case "ConsultarNfse"
                    Me.url = "https://www.e-nfs.com.br/e-nfs_roo/servlet/aconsultarnfse?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
                Case "ConsultarNfsePorRps"
                    Me.url = "https://www.e-nfs.com.br/e-nfs_roo/servlet/aconsultarnfseporrps?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
                Case "ConsultarSituacaoLoteRps"
                    Me.url = "https://www.e-nfs.com.br/e-nfs_roo/servlet/aconsultarsituacaoloterps?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
                Case "RecepcionarLoteRPS"
                    Me.url = "https://www.e-nfs.com.br/e-nfs_roo/servlet/arecepcionarloterps?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
                Case "CancelarNfse"
                    Me.url = "https://www.e-nfs.com.br/e-nfs_roo/servlet/acancelarnfse?wsdl"
                    versaoDoCabecalho = "V2010" ' V2010
            End Select
        End If

        'Cabeçalho a ser enviado:
        xmlMsgCabecalho = GeraCabecalho(versaoDoCabecalho)

        ' Clear before Add leaves exactly one client certificate, taken fresh from the selector on
        ' every call.
        ws.ClientCertificates.Clear()

        ws.ClientCertificates.Add(Me.oCertificateSelector.GetCertificate)
        ws.PreAuthenticate = True
        ws.Url = Me.url
        ws.Proxy = WebProxy.GetDefaultProxy
        ' Proxy credentials are set only when proxyUser is non-empty; an empty proxyPassword is
        ' then sent as is.
        If (Me.proxyUser.Length > 0) Then
            ws.Proxy.Credentials = New NetworkCredential(Me.proxyUser, Me.proxyPassword)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the selector SetupWS reads and starts in test mode; set Homologacao to False for
    ''' production.
    ''' </summary>
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        isHomologacao = True
    End Sub

    ''' <summary>
    ''' Pattern shared by all operations. InvokeMember wraps errors thrown by Execute in
    ''' TargetInvocationException, which RetornaMensagemExcecao unwraps; errors from SetupWS, such
    ''' as a failing certificate lookup, arrive unwrapped.
    ''' </summary>
    Overrides Function ConsultaLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            methods = New WSRondonopolisConsultarLoteRPS.ConsultarLoteRps

            SetupWS(methods, "ConsultaLoteRPS")

            With methods.GetType
                ' 300000 ms gives the proxy call the same five-minute limit the base class uses
                ' for its own requests.
                .InvokeMember("Timeout", BindingFlags.SetProperty, Nothing, methods, {300000})
                xmlOut = DirectCast(.InvokeMember("Execute", BindingFlags.InvokeMethod, Nothing, methods, {xmlMsgCabecalho, xmlIn}), String)
            End With

            Return True
        Catch e As Exception
            msgError = RetornaMensagemExcecao(e)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow as ConsultaLoteRPS, using the ConsultarNfse proxy and endpoint.
    ''' </summary>
    Overrides Function ConsultaNfse(ByVal xmlIn As String) As Boolean
        Try
            methods = New WSRondonopolisConsultarNFSe.ConsultarNfse

            SetupWS(methods, "ConsultarNfse")

            With methods.GetType
                .InvokeMember("Timeout", BindingFlags.SetProperty, Nothing, methods, {300000})
                xmlOut = DirectCast(.InvokeMember("Execute", BindingFlags.InvokeMethod, Nothing, methods, {xmlMsgCabecalho, xmlIn}), String)
            End With

            Return True
        Catch e As Exception
            msgError = RetornaMensagemExcecao(e)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow, through the ConsultarNfsePorRps proxy and endpoint.
    ''' </summary>
    Overrides Function ConsultaNfseRPS(ByVal xmlIn As String) As Boolean
        Try
            methods = New WSRondonopolisConsultarNFSeporRPS.ConsultarNfsePorRps

            SetupWS(methods, "ConsultarNfsePorRps")

            With methods.GetType
                .InvokeMember("Timeout", BindingFlags.SetProperty, Nothing, methods, {300000})
                xmlOut = DirectCast(.InvokeMember("Execute", BindingFlags.InvokeMethod, Nothing, methods, {xmlMsgCabecalho, xmlIn}), String)
            End With

            Return True
        Catch e As Exception
            msgError = RetornaMensagemExcecao(e)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow, through the ConsultarSituacaoLoteRps proxy and endpoint.
    ''' </summary>
    Overrides Function ConsultaSituacaoLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            methods = New WSRondonopolisConsultarSituacaoLoteRPS.ConsultarSituacaoLoteRps

            SetupWS(methods, "ConsultarSituacaoLoteRps")

            With methods.GetType
                .InvokeMember("Timeout", BindingFlags.SetProperty, Nothing, methods, {300000})
                xmlOut = DirectCast(.InvokeMember("Execute", BindingFlags.InvokeMethod, Nothing, methods, {xmlMsgCabecalho, xmlIn}), String)
            End With

            Return True
        Catch e As Exception
            msgError = RetornaMensagemExcecao(e)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow; the RecepcionarLoteRPS endpoint receives the batch in xmlIn.
    ''' </summary>
    Overrides Function EnviarLoteRPS(ByVal xmlIn As String) As Boolean
        Try
            methods = New WSRondonopolisRecepcionarLoteRPS.RecepcionarLoteRPS

            SetupWS(methods, "RecepcionarLoteRPS")

            With methods.GetType
                .InvokeMember("Timeout", BindingFlags.SetProperty, Nothing, methods, {300000})
                xmlOut = DirectCast(.InvokeMember("Execute", BindingFlags.InvokeMethod, Nothing, methods, {xmlMsgCabecalho, xmlIn}), String)
            End With

            Return True
        Catch e As Exception
            msgError = RetornaMensagemExcecao(e)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Overrides the base default that reported the operation as missing; uses the CancelarNfse
    ''' proxy and endpoint.
    ''' </summary>
    Overrides Function Cancelar(ByVal xmlIn As String) As Boolean
        Try
            methods = New WSRondonopolisCancelarNFSe.CancelarNfse

            SetupWS(methods, "CancelarNfse")

            With methods.GetType
                .InvokeMember("Timeout", BindingFlags.SetProperty, Nothing, methods, {300000})
                xmlOut = DirectCast(.InvokeMember("Execute", BindingFlags.InvokeMethod, Nothing, methods, {xmlMsgCabecalho, xmlIn}), String)
            End With

            Return True
        Catch e As Exception
            msgError = RetornaMensagemExcecao(e)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the header as plain text: the versao attribute is fixed at 201001 while versaoDados
    ''' comes from the argument, so "V2010" yields &lt;versaoDados&gt;V2010&lt;/versaoDados&gt;.
    ''' </summary>
    Private Function GeraCabecalho(ByVal a_VersaoCabecalho As String) As String
        Dim cabecalho As String

        cabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?>" & _
                    "<cabecalho xmlns=""http://www.e-nfs.com.br"" versao=""201001"">" & _
                        "<versaoDados>" & a_VersaoCabecalho & "</versaoDados>" & _
                    "</cabecalho>"
        Return cabecalho
    End Function
End Class
