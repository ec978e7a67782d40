Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WSRondonopolisConsultarSituacaoLoteRPS
    
    ''' <summary>
    ''' SOAP client for the batch status endpoint: Execute posts the header and data strings as
    ''' ConsultarSituacaoLoteRps.Execute and returns the Outputxml text of the response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ConsultarSituacaoLoteRpsSoapBinding", [Namespace]:="http://www.e-nfs.com.br")>  _
    Public Class ConsultarSituacaoLoteRps
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The URL is read once, here, from the application setting of this name; later changes
            ' to the setting do not affect an existing instance unless Url is set again.
            Me.Url = My.MySettings.Default.InteropNFSe_WSRondonopolisConsultarSituacaoLoteRPS_ConsultarSituacaoLoteRps
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.e-nfs.com.br"& _ 
            "action/ACONSULTARSITUACAOLOTERPS.Execute", RequestElementName:="ConsultarSituacaoLoteRps.Execute", RequestNamespace:="http://www.e-nfs.com.br", ResponseElementName:="ConsultarSituacaoLoteRps.ExecuteResponse", ResponseNamespace:="http://www.e-nfs.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Nfsecabecmsg As String, ByVal Nfsedadosmsg As String) As <System.Xml.Serialization.XmlElementAttribute("Outputxml")> String
            ' The array passes the two strings positionally to the SOAP method named "Execute";
            ' swapping them would send the header as data.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Nfsecabecmsg, Nfsedadosmsg})
            ' Only the single Outputxml value is expected back, at index 0; it is cast to String,
            ' and a missing value comes back as Nothing.
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
