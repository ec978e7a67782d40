Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.gov.rs.sefaz.nfe.NfeConsulta2
    
    ''' <summary>
    ''' NF-e 4.00 service (SOAP 1.1, document/literal, bare). The request body is the element
    ''' nfeDadosMsg and the reply body the element nfeResultMsg, both in the binding's
    ''' namespace; each wraps the NF-e document.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NFeConsultaProtocolo4Soap", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NFeConsultaProtocolo4")>  _
    Public Class NFeConsultaProtocolo4
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = Global.InteropNFSe.My.MySettings.Default.InteropNFSe_br_gov_rs_sefaz_nfe_NfeConsulta2_NfeConsulta2
        End Sub
        
        ''' <summary>
        ''' An XmlDocument passed in is sent as its document element inside nfeDadosMsg. The node
        ''' returned is the document inside nfeResultMsg.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.portalfiscal.inf.br/nfe/wsdl/NFeConsultaProtocolo4/nfeConsultaNF", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function nfeConsultaNF(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NFeConsultaProtocolo4")> ByVal nfeDadosMsg As System.Xml.XmlNode) As <System.Xml.Serialization.XmlElementAttribute("nfeResultMsg", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NFeConsultaProtocolo4")> System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("nfeConsultaNF", New Object() {nfeDadosMsg})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
    End Class
End Namespace
