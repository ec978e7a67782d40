Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WSRondonopolisRecepcionarLoteRPS
    
    ''' <summary>
    ''' SOAP client for the batch submission endpoint: Execute sends header and data strings as
    ''' RecepcionarLoteRPS.Execute and hands back the Outputxml reply text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RecepcionarLoteRPSSoapBinding", [Namespace]:="http://www.e-nfs.com.br")>  _
    Public Class RecepcionarLoteRPS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint is taken from the application setting of this name at construction; to
            ' target another server, assign Url on the instance before calling Execute.
            Me.Url = My.MySettings.Default.InteropNFSe_WSRondonopolisRecepcionarLoteRPS_RecepcionarLoteRPS
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.e-nfs.com.br"& _ 
            "action/ARECEPCIONARLOTERPS.Execute", RequestElementName:="RecepcionarLoteRPS.Execute", RequestNamespace:="http://www.e-nfs.com.br", ResponseElementName:="RecepcionarLoteRPS.ExecuteResponse", ResponseNamespace:="http://www.e-nfs.com.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Nfsecabecmsg As String, ByVal Nfsedadosmsg As String) As <System.Xml.Serialization.XmlElementAttribute("Outputxml")> String
            ' The name given to Invoke must be this method's name, because Invoke finds the
            ' request element and action through that method's attributes; the arguments go in
            ' declared order.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Nfsecabecmsg, Nfsedadosmsg})
            ' The first and only returned value is the Outputxml element, cast to String.
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
