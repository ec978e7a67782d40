' Keeps separate generated proxies for production and homologation. SetupWS configures only the
' proxy that matches the current isHomologacao value. Each override then checks the same flag to
' call the matching V3 operation, passing cabecalho and the caller's XML and storing the raw reply
' in xmlOut. Both checks must see the same flag value, so isHomologacao must not change between
' SetupWS and the call. Failures set msgError and return False.
Imports InteropNFSe.br.com.ginfes.producao
Imports InteropNFSe.br.com.ginfes.homologacao
Imports System.ServiceModel
Imports System.ServiceModel.Description

Public Class WsGinfes
    Inherits WS
    Dim oCertificateSelector As CertificateSelector

    ''' <summary>
    ''' Production proxy, called only when isHomologacao is False.
    ''' </summary>
    Dim methods As br.com.ginfes.producao.ServiceGinfesImplService = New br.com.ginfes.producao.ServiceGinfesImplService()
    ''' <summary>
    ''' Homologation proxy. It is configured and called while isHomologacao is True, which is the
    ''' default.
    ''' </summary>
    Dim methodsHomologacao As br.com.ginfes.homologacao.ServiceGinfesImplService = New br.com.ginfes.homologacao.ServiceGinfesImplService()

#Region "Métodos privados"

    ''' <summary>
    ''' Both proxies are passed in, but only one is touched per call; the other keeps whatever
    ''' settings it last received. GetDefaultProxy supplies the network proxy, and proxyUser must
    ''' not be Nothing because its Length is read.
    ''' </summary>
    Private Sub SetupWS(ByVal ws As br.com.ginfes.producao.ServiceGinfesImplService, ByVal wsHomologacao As br.com.ginfes.homologacao.ServiceGinfesImplService)

        If Me.isHomologacao Then

            url = "https://homologacao.ginfes.com.br/ServiceGinfesImpl"
            'certificadoDigital
            wsHomologacao.ClientCertificates.Clear()
            wsHomologacao.ClientCertificates.Add(oCertificateSelector.GetCertificate())
            wsHomologacao.PreAuthenticate = True
            wsHomologacao.Url = url
            wsHomologacao.Proxy = System.Net.WebProxy.GetDefaultProxy()
            If (proxyUser.Length > 0) Then
                wsHomologacao.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
            End If

        Else

            url = "https://producao.ginfes.com.br/ServiceGinfesImpl"
            'certificadoDigital
            ws.ClientCertificates.Clear()
            ws.ClientCertificates.Add(oCertificateSelector.GetCertificate())
            ws.PreAuthenticate = True
            ws.Url = url
            ws.Proxy = System.Net.WebProxy.GetDefaultProxy()
            If (proxyUser.Length > 0) Then
                ws.Proxy.Credentials = New System.Net.NetworkCredential(proxyUser, proxyPassword)
            End If

        End If
    End Sub

#End Region

#Region "Construtores"

    ''' <summary>
    ''' Homologation is the default, so methodsHomologacao handles every call until isHomologacao is
    ''' set to False.
    ''' </summary>
    Public Sub New(ByVal oCertificateSelector As CertificateSelector)
        Me.oCertificateSelector = oCertificateSelector
        Me.isHomologacao = True

    End Sub


#End Region


#Region "Métodos NFSe"

    Public Overrides Function ConsultaNfseRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods, methodsHomologacao)
            If isHomologacao Then
                ' Every V3 call sends cabecalho as the header argument; this class never assigns
                ' it.
                xmlOut = methodsHomologacao.ConsultarNfsePorRpsV3(cabecalho, xmlIn)
            Else
                xmlOut = methods.ConsultarNfsePorRpsV3(cabecalho, xmlIn)
            End If

            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try

    End Function

    Public Overrides Function ConsultaSituacaoLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods, methodsHomologacao)
            If isHomologacao Then
                xmlOut = methodsHomologacao.ConsultarSituacaoLoteRpsV3(cabecalho, xmlIn)
            Else
                xmlOut = methods.ConsultarSituacaoLoteRpsV3(cabecalho, xmlIn)
            End If

            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function EnviarLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods, methodsHomologacao)
            If isHomologacao Then
                xmlOut = methodsHomologacao.RecepcionarLoteRpsV3(cabecalho, xmlIn)
            Else
                xmlOut = methods.RecepcionarLoteRpsV3(cabecalho, xmlIn)
            End If

            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' No remote call. It always returns False with a not-implemented message.
    ''' </summary>
    Public Overrides Function ConsultaNfse(xmlIn As String) As Boolean
        msgError = "Método 'ConsultaNfse' não desenvolvido para seu município."
        Return False
    End Function

    Public Overrides Function ConsultaLoteRPS(xmlIn As String) As Boolean
        Try
            SetupWS(methods, methodsHomologacao)
            If isHomologacao Then
                xmlOut = methodsHomologacao.ConsultarLoteRpsV3(cabecalho, xmlIn)
            Else
                xmlOut = methods.ConsultarLoteRpsV3(cabecalho, xmlIn)
            End If

            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function Cancelar(xmlIn As String) As Boolean
        Try
            SetupWS(methods, methodsHomologacao)

            If isHomologacao Then
                xmlOut = methodsHomologacao.CancelarNfseV3(cabecalho, xmlIn)
            Else
                xmlOut = methods.CancelarNfseV3(cabecalho, xmlIn)
            End If

            Return True

        Catch ex As Exception
            msgError = ex.Message
            Return False
        End Try
    End Function

#End Region

End Class
