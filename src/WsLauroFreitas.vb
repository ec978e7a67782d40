' Wraps the same NFS-e operations for a municipal service whose generated client takes one input
' object and returns one output object, not two strings. Each operation runs SetupWS to select the
' host and attach the certificate and proxy. It then builds a fresh input holding the version 1.00
' header and the caller's XML, calls the matching remote method, and copies outputXML into xmlOut.
' Failures return False with the exception message in msgError. The request and response objects
' live in fields, so concurrent calls on one instance share them.
Imports InteropNFSe.sefaz.laurofreitas

Public Class WsLauroFreitas
    Inherits WS

    Dim temp As Boolean = False

    Private oCertificateSelector As CertificateSelector

    ''' <summary>
    ''' These hold the last request and response. Each operation overwrites them, so after a
    ''' successful call oRetorno holds the latest reply.
    ''' </summary>
    Dim oEnvio As input
    Dim oRetorno As output
    Dim methods As sefaz.laurofreitas.Nfse = New sefaz.laurofreitas.Nfse
    Dim xmlMsgCabecalho As String

    ''' <summary>
    ''' Called at the start of every operation, so the endpoint always follows the current
    ''' isHomologacao value. The chosen address, including its query part, becomes the proxy's Url.
    ''' </summary>
    Private Sub SetupWS(ws As sefaz.laurofreitas.Nfse)
        If isHomologacao Then
            url = "http://lfhomologacao.metropolisweb.com.br:9090/webservicenfse/nfse/services?wsdl"
        Else
            url = "http://lftributos.metropolisweb.com.br:9090/webservicenfse/nfse/services?wsdl"
        End If

        With ws
            .ClientCertificates.Clear()
            .ClientCertificates.Add(oCertificateSelector.GetCertificate)
            .PreAuthenticate = True
            .Url = url
            .Proxy = System.Net.WebProxy.GetDefaultProxy()

            ' An empty proxyUser leaves the default proxy's own credentials untouched.
            If proxyUser.Length > 0 Then
                .Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
            End If
        End With
    End Sub

    Sub New(oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        'Default
        Me.isHomologacao = True
        ' This header goes into nfseCabecMsg of every request and declares version 1.00 in both
        ' the attribute and versaoDados.
        Me.xmlMsgCabecalho = "<?xml version=""1.0"" encoding=""UTF-8"" ?>" &
                             "<cabecalho xmlns=""http://www.abrasf.org.br/nfse.xsd"" " &
                             "versao=""1.00"">" &
                                "<versaoDados>1.00</versaoDados>" &
                             "</cabecalho>"
    End Sub

    Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            ' A new input object per call keeps an earlier request's values out of this one. The
            ' header goes in nfseCabecMsg and the caller's payload in nfseDadosMsg.
            oEnvio = New input()
            oEnvio.nfseCabecMsg = Me.xmlMsgCabecalho
            oEnvio.nfseDadosMsg = xmlIn
            oRetorno = methods.ConsultarLoteRps(oEnvio)
            ' Only outputXML is kept. If the service hands back Nothing, this member access throws
            ' and the operation returns False.
            Me.xmlOut = oRetorno.outputXML
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
    End Function

    Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            oEnvio = New input()
            oEnvio.nfseCabecMsg = Me.xmlMsgCabecalho
            oEnvio.nfseDadosMsg = xmlIn
            oRetorno = methods.ConsultarNfse(oEnvio)
            Me.xmlOut = oRetorno.outputXML
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
    End Function

    Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            oEnvio = New input()
            oEnvio.nfseCabecMsg = Me.xmlMsgCabecalho
            oEnvio.nfseDadosMsg = xmlIn
            oRetorno = methods.ConsultarNfsePorRps(oEnvio)
            Me.xmlOut = oRetorno.outputXML
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
    End Function

    Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            oEnvio = New input()
            oEnvio.nfseCabecMsg = Me.xmlMsgCabecalho
            oEnvio.nfseDadosMsg = xmlIn
            ' Same envelope as the other operations; only the remote method differs.
            oRetorno = methods.ConsultarSituacaoLoteRps(oEnvio)
            Me.xmlOut = oRetorno.outputXML
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
    End Function

    Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            oEnvio = New input()
            oEnvio.nfseCabecMsg = Me.xmlMsgCabecalho
            oEnvio.nfseDadosMsg = xmlIn
            oRetorno = methods.RecepcionarLoteRps(oEnvio)
            Me.xmlOut = oRetorno.outputXML
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
    End Function

    Overrides Function Cancelar(xmlIn As String) As Boolean
        Try
            SetupWS(methods)
            oEnvio = New input()
            oEnvio.nfseCabecMsg = Me.xmlMsgCabecalho
            oEnvio.nfseDadosMsg = xmlIn
            ' True means only that the call finished without an exception. Whether the
            ' cancellation was accepted must be read from the returned XML.
            oRetorno = methods.CancelarNfse(oEnvio)
            Me.xmlOut = oRetorno.outputXML
            Return True
        Catch ex As Exception
            Me.msgError = ex.Message
            Return False
        End Try
    End Function
End Class
