Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfsehml.sefaz.salvador.ba.gov.br/EnvioLoteRPS/EnvioLoteRPS.svc")>  _
        Public ReadOnly Property InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_EnvioLoteRPS() As String
            Get
                Return CType(Me("InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_EnvioLoteRPS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfsehml.sefaz.salvador.ba.gov.br/VersaoAntiga/ConsultaLoteRPS/ConsultaLoteRPS" & _ 
            ".svc")>  _
        Public ReadOnly Property InteropSigner_br_gov_ba_salvador_sefaz_nfsehml1_ConsultaLoteRPS() As String
            Get
                Return CType(Me("InteropSigner_br_gov_ba_salvador_sefaz_nfsehml1_ConsultaLoteRPS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfsehml.sefaz.salvador.ba.gov.br/ConsultaNfse/ConsultaNfse.svc")>  _
        Public ReadOnly Property InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaNfse_ConsultaNfse() As String
            Get
                Return CType(Me("InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaNfse_ConsultaNfse"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfsehml.sefaz.salvador.ba.gov.br/ConsultaNfseRPS/ConsultaNfseRPS.svc")>  _
        Public ReadOnly Property InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaNfseRPS_ConsultaNfseRPS() As String
            Get
                Return CType(Me("InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaNfseRPS_ConsultaNfseRPS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfsehml.sefaz.salvador.ba.gov.br/ConsultaSituacaoLoteRPS/ConsultaSituacaoLoteRPS" & _ 
            ".svc")>  _
        Public ReadOnly Property InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaSituacaoLoteRPS_ConsultaSituacaoLoteRPS() As String
            Get
                Return CType(Me("InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaSituacaoLoteRPS_ConsultaSituacaoLoteRPS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfsehml.sefaz.salvador.ba.gov.br/ConsultaSituacaoNfse/ConsultaSituacaoNfse.svc")>  _
        Public ReadOnly Property InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaSituacaoNfse_ConsultaSituacaoNfse() As String
            Get
                Return CType(Me("InteropSigner_br_gov_ba_salvador_sefaz_nfsehml_ConsultaSituacaoNfse_ConsultaSituacaoNfse"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://bhissdigital.pbh.gov.br:443/bhiss-ws/nfse")>  _
        Public ReadOnly Property InteropNFSe_br_gov_pbh_bhissdigital_NfseWSService() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_pbh_bhissdigital_NfseWSService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://notacarioca.rio.gov.br/WSNacional/nfse.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_gov_rio_notacarioca_Nfse() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_rio_notacarioca_Nfse"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.issdigitalsod.com.br/WsNFe2/LoteRps.jws")>  _
        Public ReadOnly Property InteropNFSe_br_com_issdigitalsod_www_LoteRpsService() As String
            Get
                Return CType(Me("InteropNFSe_br_com_issdigitalsod_www_LoteRpsService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www3.webiss.com.br/AracajuSE_wsNFSe/NfseServices.svc")>  _
        Public ReadOnly Property InteropNFSe_br_com_webiss_aracaju_NfseServices() As String
            Get
                Return CType(Me("InteropNFSe_br_com_webiss_aracaju_NfseServices"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://homologacao.nfe.sefaz.rs.gov.br/ws/nfeconsulta/nfeconsulta2.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_inf_portafiscal_NfeConsulta2() As String
            Get
                Return CType(Me("InteropNFSe_br_inf_portafiscal_NfeConsulta2"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://homologacao.nfe.sefaz.rs.gov.br/ws/nferecepcao/nferecepcao2.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_inf_portalfiscal_NFeRecepcao2_NfeRecepcao2() As String
            Get
                Return CType(Me("InteropNFSe_br_inf_portalfiscal_NFeRecepcao2_NfeRecepcao2"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://homologacao.nfe.sefaz.rs.gov.br/ws/nferetrecepcao/nferetrecepcao2.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_inf_portalfiscal_NFeRetRecepcao2_NfeRetRecepcao2() As String
            Get
                Return CType(Me("InteropNFSe_br_inf_portalfiscal_NFeRetRecepcao2_NfeRetRecepcao2"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://homologacao.ginfes.com.br//ServiceGinfesImpl")>  _
        Public ReadOnly Property InteropNFSe_br_com_ginfes_homologacao_ServiceGinfesImplService() As String
            Get
                Return CType(Me("InteropNFSe_br_com_ginfes_homologacao_ServiceGinfesImplService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://producao.ginfes.com.br//ServiceGinfesImpl")>  _
        Public ReadOnly Property InteropNFSe_br_com_ginfes_producao_ServiceGinfesImplService() As String
            Get
                Return CType(Me("InteropNFSe_br_com_ginfes_producao_ServiceGinfesImplService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://homologacao.nfe.sefaz.rs.gov.br/ws/NfeInutilizacao/NfeInutilizacao2.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_gov_rs_sefaz_nfe_homologacao_NfeInutilizacao2() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_rs_sefaz_nfe_homologacao_NfeInutilizacao2"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.portalsintese.com.br/SinteseWebService.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_com_portalsintese_www_SinteseWebService() As String
            Get
                Return CType(Me("InteropNFSe_br_com_portalsintese_www_SinteseWebService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://wsnfsev1homologacao.natal.rn.gov.br:8443/axis2/services/NfseWSServiceV1/")>  _
        Public ReadOnly Property InteropNFSe_br_gov_rn_natal_wsnfsev1homologacao_NfseWSServiceV1() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_rn_natal_wsnfsev1homologacao_NfseWSServiceV1"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://wsnfsev1.natal.rn.gov.br:8444/axis2/services/NfseWSServiceV1/")>  _
        Public ReadOnly Property InteropNFSe_br_gov_rn_natal_wsnfsev1_NfseWSServiceV1() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_rn_natal_wsnfsev1_NfseWSServiceV1"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfe.svrs.rs.gov.br/ws/recepcaoevento/recepcaoevento4.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_gov_rs_sefazvirtual_nfe_RecepcaoEvento() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_rs_sefazvirtual_nfe_RecepcaoEvento"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:80/nfse/ws")>  _
        Public ReadOnly Property InteropNFSe_sefazweb_camacari_ba_gov_br_NfseWSService() As String
            Get
                Return CType(Me("InteropNFSe_sefazweb_camacari_ba_gov_br_NfseWSService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://itabunaba.webiss.com.br/ws/nfse.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_com_webiss_www5_NfseServices() As String
            Get
                Return CType(Me("InteropNFSe_br_com_webiss_www5_NfseServices"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nf-ilheus-ba.el.com.br:443/RpsService")>  _
        Public ReadOnly Property InteropNFSe_br_com_el_nfse00_RpsServiceService() As String
            Get
                Return CType(Me("InteropNFSe_br_com_el_nfse00_RpsServiceService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://lfhomologacao.metropolisweb.com.br:9090/webservicenfse/nfse/services")>  _
        Public ReadOnly Property InteropNFSe_sefaz_laurofreitas_Nfse() As String
            Get
                Return CType(Me("InteropNFSe_sefaz_laurofreitas_Nfse"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfe.svrs.rs.gov.br/ws/NfeAutorizacao/NFeAutorizacao4.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_gov_rs_sefazvirtual_nfe_NFeAutorizacao_NfeAutorizacao() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_rs_sefazvirtual_nfe_NFeAutorizacao_NfeAutorizacao"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfe.sefaz.rs.gov.br/ws/NfeRetAutorizacao/NFeRetAutorizacao.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_gov_rs_sefaz_nfe_NfeRetAutorizacao() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_rs_sefaz_nfe_NfeRetAutorizacao"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfe.svrs.rs.gov.br/ws/NfeRetAutorizacao/NFeRetAutorizacao4.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_gov_rs_sefaz_nfe_NFeRetAutorizacao_NfeRetAutorizacao() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_rs_sefaz_nfe_NFeRetAutorizacao_NfeRetAutorizacao"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfe.svrs.rs.gov.br/ws/NfeConsulta/NfeConsulta4.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_gov_rs_sefaz_nfe_NfeConsulta2_NfeConsulta2() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_rs_sefaz_nfe_NfeConsulta2_NfeConsulta2"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://sinop.fisslex.com.br/fiss-lex/servlet/aws_recepcionarloterps")>  _
        Public ReadOnly Property InteropNFSe_br_com_fisslex_sinop_WS_RecepcionarLoteRps() As String
            Get
                Return CType(Me("InteropNFSe_br_com_fisslex_sinop_WS_RecepcionarLoteRps"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://sinop.fisslex.com.br/fiss-lex/servlet/aws_consultaloterps")>  _
        Public ReadOnly Property InteropNFSe_br_com_fisslex_sinop1_WS_ConsultaLoteRps() As String
            Get
                Return CType(Me("InteropNFSe_br_com_fisslex_sinop1_WS_ConsultaLoteRps"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://sinop.fisslex.com.br/fiss-lex/servlet/aws_cancelarnfse")>  _
        Public ReadOnly Property InteropNFSe_br_com_fisslex_sinop_NfseCancelar_WS_CancelarNfse() As String
            Get
                Return CType(Me("InteropNFSe_br_com_fisslex_sinop_NfseCancelar_WS_CancelarNfse"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://sinop.fisslex.com.br/fiss-lex/servlet/aws_consultanfse")>  _
        Public ReadOnly Property InteropNFSe_br_com_fisslex_sinop_NfseConsulta_WS_ConsultaNfse() As String
            Get
                Return CType(Me("InteropNFSe_br_com_fisslex_sinop_NfseConsulta_WS_ConsultaNfse"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://sinop.fisslex.com.br/fiss-lex/servlet/aws_consultarsituacaoloterps")>  _
        Public ReadOnly Property InteropNFSe_br_com_fisslex_sinop_SituacaoLoteRpsConsulta_WS_ConsultarSituacaoLoteRps() As String
            Get
                Return CType(Me("InteropNFSe_br_com_fisslex_sinop_SituacaoLoteRpsConsulta_WS_ConsultarSituacaoLoteRps"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.issnetonline.com.br/webserviceabrasf/cuiaba/servicos.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_com_issnetonline_www_Servicos() As String
            Get
                Return CType(Me("InteropNFSe_br_com_issnetonline_www_Servicos"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfehomologacao.etransparencia.com.br/mg.varginha/webservice/aws_nfe.aspx")>  _
        Public ReadOnly Property InteropNFSe_br_com_etransparencia_nfehomologacao_ws_nfe() As String
            Get
                Return CType(Me("InteropNFSe_br_com_etransparencia_nfehomologacao_ws_nfe"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www3.webiss.com.br/rjniteroi_wsnfse/NfseServices.svc")>  _
        Public ReadOnly Property InteropNFSe_br_com_webiss_www3_NfseServices() As String
            Get
                Return CType(Me("InteropNFSe_br_com_webiss_www3_NfseServices"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfe.fazenda.mg.gov.br/nfe2/services/NfeRetRecepcao2")>  _
        Public ReadOnly Property InteropNFSe_br_gov_mg_fazenda_nfe_NfeRetRecepcao2() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_mg_fazenda_nfe_NfeRetRecepcao2"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfe.etransparencia.com.br/mg.varginha/webservice/aws_nfe.aspx")>  _
        Public ReadOnly Property InteropNFSe_br_com_etransparencia_nfe_ws_nfe() As String
            Get
                Return CType(Me("InteropNFSe_br_com_etransparencia_nfe_ws_nfe"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://200.162.29.193:8080/axis2/services/eISSWService.eISSWServiceHttpSoap11Endpoint/")>  _
        Public ReadOnly Property InteropNFSe_WebReferencePatoDeMinas_eISSWService() As String
            Get
                Return CType(Me("InteropNFSe_WebReferencePatoDeMinas_eISSWService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://sinop.fisslex.com.br/fiss-lex/servlet/aws_consultanfseporrps")>  _
        Public ReadOnly Property InteropNFSe_br_com_fisslex_sinop_ConsultarNfseRps_WS_ConsultaNfsePorRps() As String
            Get
                Return CType(Me("InteropNFSe_br_com_fisslex_sinop_ConsultarNfseRps_WS_ConsultaNfsePorRps"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://nfse.contagem.mg.gov.br/NFSEWS/Services.svc")>  _
        Public ReadOnly Property InteropNFSe_br_gov_mg_contagem_nfse_NFSEServices() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_mg_contagem_nfse_NFSEServices"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www4.webiss.com.br/luiseduardomagalhaesba_wsnfse/NfseServices.svc")>  _
        Public ReadOnly Property InteropNFSe_br_com_webiss_www4_NfseServices() As String
            Get
                Return CType(Me("InteropNFSe_br_com_webiss_www4_NfseServices"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfse.goiania.go.gov.br/ws/nfse.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_gov_go_goiania_nfse_NFSe() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_go_goiania_nfse_NFSe"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfe.svrs.rs.gov.br/ws/nfeinutilizacao/nfeinutilizacao4.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_gov_rs_svrs_nfe_NfeInutilizacao2() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_rs_svrs_nfe_NfeInutilizacao2"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www4.webiss.com.br/vitoriadaconquistaba_wsnfse/NfseServices.svc")>  _
        Public ReadOnly Property InteropNFSe_br_com_webiss_vitoriaconquista_NfseServices() As String
            Get
                Return CType(Me("InteropNFSe_br_com_webiss_vitoriaconquista_NfseServices"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.serrinha.ba.gov.br:8080/el-nfse/RpsService")>  _
        Public ReadOnly Property InteropNFSe_br_gov_ba_serrinha_www_RpsServiceService() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_ba_serrinha_www_RpsServiceService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://issdigital.pmcg.ms.gov.br/WsNFe2/LoteRps.jws")>  _
        Public ReadOnly Property InteropNFSe_br_gov_ms_pmcg_issdigital_LoteRpsService() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_ms_pmcg_issdigital_LoteRpsService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfe.prefeitura.sp.gov.br/ws/lotenfe.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_gov_sp_prefeitura_nfe_LoteNFe() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_sp_prefeitura_nfe_LoteNFe"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfe.osasco.sp.gov.br/EissnfeWebServices/NotaFiscalEletronica.svc")>  _
        Public ReadOnly Property InteropNFSe_br_com_nfeosasco_www_NotaFiscalEletronicaServico() As String
            Get
                Return CType(Me("InteropNFSe_br_com_nfeosasco_www_NotaFiscalEletronicaServico"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://200.162.29.193:8082/axis2/services/eISSWService.eISSWServiceHttpSoap11Endpoint/")>  _
        Public ReadOnly Property InteropNFSe_WebReferencePatosDeMinasHomologacao_eISSWService() As String
            Get
                Return CType(Me("InteropNFSe_WebReferencePatosDeMinasHomologacao_eISSWService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:28085/e-nfs_roo/servlet/arecepcionarloterps")>  _
        Public ReadOnly Property InteropNFSe_WSRondonopolisRecepcionarLoteRPS_RecepcionarLoteRPS() As String
            Get
                Return CType(Me("InteropNFSe_WSRondonopolisRecepcionarLoteRPS_RecepcionarLoteRPS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:28085/e-nfs_roo/servlet/aconsultarsituacaoloterps")>  _
        Public ReadOnly Property InteropNFSe_WSRondonopolisConsultarSituacaoLoteRPS_ConsultarSituacaoLoteRps() As String
            Get
                Return CType(Me("InteropNFSe_WSRondonopolisConsultarSituacaoLoteRPS_ConsultarSituacaoLoteRps"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:28085/e-nfs_roo/servlet/aconsultarnfseporrps")>  _
        Public ReadOnly Property InteropNFSe_WSRondonopolisConsultarNFSeporRPS_ConsultarNfsePorRps() As String
            Get
                Return CType(Me("InteropNFSe_WSRondonopolisConsultarNFSeporRPS_ConsultarNfsePorRps"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:28085/e-nfs_roo/servlet/aconsultarloterps")>  _
        Public ReadOnly Property InteropNFSe_WSRondonopolisConsultarLoteRPS_ConsultarLoteRps() As String
            Get
                Return CType(Me("InteropNFSe_WSRondonopolisConsultarLoteRPS_ConsultarLoteRps"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:28085/e-nfs_roo/servlet/aconsultarnfse")>  _
        Public ReadOnly Property InteropNFSe_WSRondonopolisConsultarNFSe_ConsultarNfse() As String
            Get
                Return CType(Me("InteropNFSe_WSRondonopolisConsultarNFSe_ConsultarNfse"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:28085/e-nfs_roo/servlet/acancelarnfse")>  _
        Public ReadOnly Property InteropNFSe_WSRondonopolisCancelarNFSe_CancelarNfse() As String
            Get
                Return CType(Me("InteropNFSe_WSRondonopolisCancelarNFSe_CancelarNfse"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.webiss.com.br/mgbarbacena_wsnfse/NfseServices.svc")>  _
        Public ReadOnly Property InteropNFSe_MG_Barbacena_NfseServices() As String
            Get
                Return CType(Me("InteropNFSe_MG_Barbacena_NfseServices"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.webiss.com.br/mgbarbacena_wsnfse_homolog/NfseServices.svc")>  _
        Public ReadOnly Property InteropNFSe_WsHomologacaoMG_Barbacena_NfseServices() As String
            Get
                Return CType(Me("InteropNFSe_WsHomologacaoMG_Barbacena_NfseServices"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://201.49.29.18:80/el-nfse0/RpsService")>  _
        Public ReadOnly Property InteropNFSe_WS_NFSeEL_RpsServiceService() As String
            Get
                Return CType(Me("InteropNFSe_WS_NFSeEL_RpsServiceService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://santoantoniodejesusba.webiss.com.br/ws/nfse.asmx")>  _
        Public ReadOnly Property InteropNFSe_WsProducaoBA_SantoAntonioDeJesus_NfseWSService() As String
            Get
                Return CType(Me("InteropNFSe_WsProducaoBA_SantoAntonioDeJesus_NfseWSService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://homologacao.webiss.com.br/ws/nfse.asmx")>  _
        Public ReadOnly Property InteropNFSe_WsHomologacaoWebIss_NfseWSService() As String
            Get
                Return CType(Me("InteropNFSe_WsHomologacaoWebIss_NfseWSService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://webservice.ereceita.net.br/ws/ribeiraodasneves/wsProducao.php")>  _
        Public ReadOnly Property InteropNFSe_WsProducaoMG_RibeiraoDasNeves_NfseWebService() As String
            Get
                Return CType(Me("InteropNFSe_WsProducaoMG_RibeiraoDasNeves_NfseWebService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://webservice.ereceita.net.br/ws/ribeiraodasneves/wsHomologacao.php")>  _
        Public ReadOnly Property InteropNFSe_WsHomologacaoMG_RibeiraoDasNeves_NfseWebService() As String
            Get
                Return CType(Me("InteropNFSe_WsHomologacaoMG_RibeiraoDasNeves_NfseWebService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://186.201.92.45/pridemex.issweb/webservices/wsisseletronico.asmx")>  _
        Public ReadOnly Property InteropNFSe_ws_isseletronico_pridemex_wsISSEletronico() As String
            Get
                Return CType(Me("InteropNFSe_ws_isseletronico_pridemex_wsISSEletronico"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://alagoinhasba.webiss.com.br/ws/nfse.asmx")>  _
        Public ReadOnly Property InteropNFSe_WsProducaoBA_Alagoinhas_NfseWSService() As String
            Get
                Return CType(Me("InteropNFSe_WsProducaoBA_Alagoinhas_NfseWSService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://ws.govdigital.com.br:443/ws/saoRoque")>  _
        Public ReadOnly Property InteropNFSe_WsProducao_SPSaoRoque_NfseServiceImplSaoRoqueService() As String
            Get
                Return CType(Me("InteropNFSe_WsProducao_SPSaoRoque_NfseServiceImplSaoRoqueService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://wsnfse.vitoria.es.gov.br/producao/NotaFiscalService.asmx")>  _
        Public ReadOnly Property InteropNFSe_WsProducao_ESVitoria_NotaFiscalService() As String
            Get
                Return CType(Me("InteropNFSe_WsProducao_ESVitoria_NotaFiscalService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://simoesfilhoba.webiss.com.br/ws/nfse.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_com_webiss_simoesfilhoba_NfseWSService() As String
            Get
                Return CType(Me("InteropNFSe_br_com_webiss_simoesfilhoba_NfseWSService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://itapira.sigiss.com.br:443/itapira/ws/sigiss_ws.php")>  _
        Public ReadOnly Property InteropNFSe_br_com_sigiss_itapira_WebService_SigISS() As String
            Get
                Return CType(Me("InteropNFSe_br_com_sigiss_itapira_WebService_SigISS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8080/notafiscal-ws/NotaFiscalSoap")>  _
        Public ReadOnly Property InteropNFSe_br_gov_sp_sjc_homol_notajoseense_NotaFiscalSoap() As String
            Get
                Return CType(Me("InteropNFSe_br_gov_sp_sjc_homol_notajoseense_NotaFiscalSoap"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://luiseduardomagalhaesba.webiss.com.br/ws/nfse.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_com_ws_nfse_lemagalhaes_NfseWSService() As String
            Get
                Return CType(Me("InteropNFSe_br_com_ws_nfse_lemagalhaes_NfseWSService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://nfse.niteroi.rj.gov.br/nfse/WSNacional2/nfse.asmx")>  _
        Public ReadOnly Property InteropNFSe_WSNiteroiProducao_NfseWSService() As String
            Get
                Return CType(Me("InteropNFSe_WSNiteroiProducao_NfseWSService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://homologacao.webiss.com.br/ws/nfse.asmx")>  _
        Public ReadOnly Property InteropNFSe_br_com_webiss_NfseFeira_NfseWSService() As String
            Get
                Return CType(Me("InteropNFSe_br_com_webiss_NfseFeira_NfseWSService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://feiradesantanaba.webiss.com.br/servicos/wsnfse/NfseServices.svc")>  _
        Public ReadOnly Property InteropNFSe_br_com_webiss_feiradesantanaba_NfseServices() As String
            Get
                Return CType(Me("InteropNFSe_br_com_webiss_feiradesantanaba_NfseServices"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://ibiuna.4rtec.com.br/Abrasf/aconsultarnfseporrps.aspx")>  _
        Public ReadOnly Property InteropNFSe_ws_isscecam_consultar_nfse_rps_ConsultarNfsePorRps() As String
            Get
                Return CType(Me("InteropNFSe_ws_isscecam_consultar_nfse_rps_ConsultarNfsePorRps"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://ibiuna.4rtec.com.br/Abrasf/arecepcionarloterpssincrono.aspx")>  _
        Public ReadOnly Property InteropNFSe_ws_isscecam_enviar_rps_RecepcionarLoteRpsSincrono() As String
            Get
                Return CType(Me("InteropNFSe_ws_isscecam_enviar_rps_RecepcionarLoteRpsSincrono"),String)
            End Get
        End Property
        
        <Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://ibiuna.4rtec.com.br/Abrasf/acancelarnfse.aspx")>  _
        Public ReadOnly Property InteropNFSe_ws_isscecam_cancelar_nfse_CancelarNfse() As String
            Get
                Return CType(Me("InteropNFSe_ws_isscecam_cancelar_nfse_CancelarNfse"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.InteropNFSe.My.MySettings
            Get
                Return Global.InteropNFSe.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
