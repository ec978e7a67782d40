Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.com.etransparencia.nfe
    
    ''' <summary>
    ''' Client of the GeneXus service aws_nfe.aspx: document/literal, wrapped, everything in the
    ''' namespace "NFe". Only PROCESSARPS and CONSULTAPROTOCOLO are declared here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ws_nfeSoapBinding", [Namespace]:="NFe")>  _
    Public Class ws_nfe
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen on purpose. The constructor sets it
        ''' False only when it turned default credentials on by itself for a local address. The Url
        ''' setter then undoes that automatic choice when the address moves off the local machine.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' This goes through the shadowed Url setter below. The flag is still False at this
            ' point, but that setter changes credentials only when the previous Url was already a
            ' local address.
            Me.Url = My.MySettings.Default.InteropNFSe_br_com_etransparencia_nfe_ws_nfe
            ' Example: a settings value with a localhost address on port 8080 gives True here, so
            ' the current user's default network credentials are sent and the flag stays False. A
            ' remote host, or localhost on port 80, takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Once the flag is True, nothing in this class sets it back, so later Url changes
                ' leave UseDefaultCredentials as it is.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base Url instead of overriding it, so this logic runs only when the
        ''' proxy is used through a ws_nfe-typed reference. Assigning Url through a
        ''' SoapHttpClientProtocol variable skips it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, default
                ' credentials were turned on automatically, and the new address is not local.
                ' Example: moving from localhost:8080 to a remote host turns them off, while
                ' moving from localhost:8080 to localhost:9090 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written to MyBase so the flag stays False; going through the shadowed
                    ' property would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From here on, the Url setter treats the credential setting as the caller's own
                ' and no longer changes it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Request element ws_nfe.PROCESSARPS holding Sdt_processarpsin; reply element
        ''' ws_nfe.PROCESSARPSResponse holding Sdt_processarpsout; all qualified in "NFe".
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("NFeaction/AWS_NFE.PROCESSARPS", RequestElementName:="ws_nfe.PROCESSARPS", RequestNamespace:="NFe", ResponseElementName:="ws_nfe.PROCESSARPSResponse", ResponseNamespace:="NFe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PROCESSARPS(ByVal Sdt_processarpsin As Sdt_ProcessarpsIn) As <System.Xml.Serialization.XmlElementAttribute("Sdt_processarpsout")> Sdt_ProcessarpsOut
            ' Invoke serializes the argument inside the wrapped request element, posts it with the
            ' SOAP action from the attribute, and blocks until the reply arrives. A SOAP fault
            ' surfaces as a SoapException and a transport error as a WebException, so nothing is
            ' returned in those cases. The name passed must match this method's name, because
            ' Invoke looks up the method's metadata by it.
            Dim results() As Object = Me.Invoke("PROCESSARPS", New Object() {Sdt_processarpsin})
            ' The single out element Sdt_processarpsout is the first and only entry of the results
            ' array.
            Return CType(results(0),Sdt_ProcessarpsOut)
        End Function
        
        ''' <summary>
        ''' Request element ws_nfe.CONSULTAPROTOCOLO holding Sdt_consultaprotocoloin; reply element
        ''' ws_nfe.CONSULTAPROTOCOLOResponse holding Sdt_consultaprotocoloout; all qualified in "NFe".
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("NFeaction/AWS_NFE.CONSULTAPROTOCOLO", RequestElementName:="ws_nfe.CONSULTAPROTOCOLO", RequestNamespace:="NFe", ResponseElementName:="ws_nfe.CONSULTAPROTOCOLOResponse", ResponseNamespace:="NFe", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CONSULTAPROTOCOLO(ByVal Sdt_consultaprotocoloin As SDT_ConsultaProtocoloIn) As <System.Xml.Serialization.XmlElementAttribute("Sdt_consultaprotocoloout")> SDT_ConsultaProtocoloOut
            ' Follows the same request/response pattern as PROCESSARPS, with the protocol text as
            ' the only input; the name string again has to match the method.
            Dim results() As Object = Me.Invoke("CONSULTAPROTOCOLO", New Object() {Sdt_consultaprotocoloin})
            Return CType(results(0),SDT_ConsultaProtocoloOut)
        End Function
        
        ''' <summary>
        ''' Returns True only for an absolute address whose host is literally localhost, compared
        ''' without regard to case, on a port of 1024 or higher. Nothing gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes this constructor throw
            ' UriFormatException, which propagates out of the Url setter or the proxy constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="Sdt_ProcessarpsIn", [Namespace]:="NFe")>  _
    Public Class Sdt_ProcessarpsIn
        
        ''' <summary>
        ''' The property has no XmlElementAttribute, so the element takes the property's name SDTRPS
        ''' and, with the default form, is qualified in the NFe namespace.
        ''' </summary>
        Private sDTRPSField As Sdt_ProcessarpsInSDTRPS
        
        '''<remarks/>
        Public Property SDTRPS() As Sdt_ProcessarpsInSDTRPS
            Get
                Return Me.sDTRPSField
            End Get
            Set
                Me.sDTRPSField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of SDTRPS.Reg20. No member is filled by the project's callers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="Sdt_ProcessarpsIn.SDTRPS.Reg20Item", [Namespace]:="NFe")>  _
    Public Class Sdt_ProcessarpsInSDTRPSReg20Item
    End Class
    
    ''' <summary>
    ''' SDTRPS.Reg90. No member is filled by the project's callers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="Sdt_ProcessarpsIn.SDTRPS.Reg90", [Namespace]:="NFe")>  _
    Public Class Sdt_ProcessarpsInSDTRPSReg90
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="Sdt_ProcessarpsOut", [Namespace]:="NFe")>  _
    Public Class Sdt_ProcessarpsOut
        
        ''' <summary>
        ''' The protocol text returned for the submitted batch, kept as String so its exact
        ''' characters are preserved.
        ''' </summary>
        Private protocoloField As String
        
        ''' <summary>
        ''' XmlArrayItemAttribute makes this a wrapped list: one Messages element holding a Message
        ''' child for each string. With IsNullable:=false, a Nothing entry is left out when writing
        ''' instead of being sent as a nil element.
        ''' </summary>
        Private messagesField() As String
        
        '''<remarks/>
        Public Property Protocolo() As String
            Get
                Return Me.protocoloField
            End Get
            Set
                Me.protocoloField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Message", IsNullable:=false)>  _
        Public Property Messages() As String()
            Get
                Return Me.messagesField
            End Get
            Set
                Me.messagesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="SDT_ConsultaProtocoloIn", [Namespace]:="NFe")>  _
    Public Class SDT_ConsultaProtocoloIn
        
        ''' <summary>
        ''' The protocol to query, sent as the Protocolo child of the request's
        ''' Sdt_consultaprotocoloin element.
        ''' </summary>
        Private protocoloField As String
        
        '''<remarks/>
        Public Property Protocolo() As String
            Get
                Return Me.protocoloField
            End Get
            Set
                Me.protocoloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="SDT_ConsultaProtocoloOut", [Namespace]:="NFe")>  _
    Public Class SDT_ConsultaProtocoloOut
        
        Private protocoloField As String
        
        ''' <summary>
        ''' Uses the same wrapped Messages/Message layout as in Sdt_ProcessarpsOut.
        ''' </summary>
        Private messagesField() As String
        
        '''<remarks/>
        Public Property Protocolo() As String
            Get
                Return Me.protocoloField
            End Get
            Set
                Me.protocoloField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Message", IsNullable:=false)>  _
        Public Property Messages() As String()
            Get
                Return Me.messagesField
            End Get
            Set
                Me.messagesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply type of CONSULTANOTASPROTOCOLO, which this proxy does not declare; only
    ''' CONSULTANOTASPROTOCOLOCompletedEventArgs names it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="SDT_ConsultaNotasProtocoloOut", [Namespace]:="NFe")>  _
    Public Class SDT_ConsultaNotasProtocoloOut
    End Class
    
    ''' <summary>
    ''' Reply type of CANCELANOTAELETRONICA, which this proxy does not declare; only
    ''' CANCELANOTAELETRONICACompletedEventArgs names it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="Sdt_RetornoCancelaNFE", [Namespace]:="NFe")>  _
    Public Class Sdt_RetornoCancelaNFE
    End Class
End Namespace
