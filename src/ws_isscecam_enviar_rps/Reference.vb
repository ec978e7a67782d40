Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ws_isscecam_enviar_rps
    
    ''' <summary>
    ''' GeneXus service ARECEPCIONARLOTERPSSINCRONO of the ISSCECAM ABRASF site: document/literal, wrapped, everything
    ''' qualified in the namespace "ISSCECAM". The caller normally sets Url.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RecepcionarLoteRpsSincronoSoapBinding", [Namespace]:="ISSCECAM")>  _
    Public Class RecepcionarLoteRpsSincrono
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor prepares the SOAP client defaults; only the endpoint and the
            ' operation names differ from the other ISSCECAM proxy.
            MyBase.New
            ' This is a default endpoint, read by each Invoke at call time, so setting Url after
            ' construction sends every later Execute elsewhere.
            Me.Url = "https://ibiuna.cidadeonline.inf.br/abrasf/arecepcionarloterpssincrono.aspx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("ISSCECAMaction/ARECEPCIONARLOTERPSSINCRONO.Execute", RequestElementName:="RecepcionarLoteRpsSincrono.Execute", RequestNamespace:="ISSCECAM", ResponseElementName:="RecepcionarLoteRpsSincrono.ExecuteResponse", ResponseNamespace:="ISSCECAM", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Xml As String) As <System.Xml.Serialization.XmlElementAttribute("Outputxml")> String
            ' Invoke serializes Xml as the only child of the RecepcionarLoteRpsSincrono.Execute
            ' wrapper, posts it with the SOAPAction given in the attribute above and waits for the
            ' reply. A SOAP fault surfaces as an exception.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Xml})
            ' Element zero is the deserialized text of the reply wrapper's Outputxml element.
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
