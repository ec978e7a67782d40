Namespace WsBA_Jacobina
    
    ''' <summary>
    ''' The Saatri ABRASF 2.01 service (servicos/nfse.svc). Jacobina, Fentadex and Eunápolis run the
    ''' same service, so WsBAFentadex and WSBA_Eunapolis reuse this contract through their own
    ''' InfseClient. Each operation sends the wrapper element named after its request class, with
    ''' the unqualified children nfseCabecMsg and nfseDadosMsg, and reads outputXML back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://nfse.abrasf.org.br", ConfigurationName:="WsBA_Jacobina.Infse")>  _
    Public Interface Infse
        
        ''' <summary>
        ''' A fault whose detail is ExcecaoDetalhes arrives as FaultException(Of ExcecaoDetalhes).
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://nfse.abrasf.org.br/ConsultarLoteRps", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WsBA_Jacobina.ExcecaoDetalhes), Name:="ExcecaoDetalhes")>  _
        Function ConsultarLoteRps(ByVal request As WsBA_Jacobina.ConsultarLoteRpsRequest) As WsBA_Jacobina.ConsultarLoteRpsResponse
        
        ''' <summary>
        ''' As with ConsultarLoteRps, ReplyAction star accepts a reply with any action. A fault with
        ''' ExcecaoDetalhes detail surfaces as FaultException(Of ExcecaoDetalhes), and other faults
        ''' surface as plain FaultException. Neither is caught anywhere in this client.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://nfse.abrasf.org.br/ConsultarNfsePorRps", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WsBA_Jacobina.ExcecaoDetalhes), Name:="ExcecaoDetalhes")>  _
        Function ConsultarNfsePorRps(ByVal request As WsBA_Jacobina.ConsultarNfsePorRpsRequest) As WsBA_Jacobina.ConsultarNfsePorRpsResponse
        
        ''' <summary>
        ''' The Action value is sent as the SOAP action, so it must match what the service
        ''' dispatches on. A changed value breaks the call even when the body is right.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://nfse.abrasf.org.br/RecepcionarLoteRps", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WsBA_Jacobina.ExcecaoDetalhes), Name:="ExcecaoDetalhes")>  _
        Function RecepcionarLoteRps(ByVal request As WsBA_Jacobina.RecepcionarLoteRpsRequest) As WsBA_Jacobina.RecepcionarLoteRpsResponse
        
        ''' <summary>
        ''' CancelarNfse follows the same pattern as the other three operations: a two-string
        ''' request and a one-string reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://nfse.abrasf.org.br/CancelarNfse", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WsBA_Jacobina.ExcecaoDetalhes), Name:="ExcecaoDetalhes")>  _
        Function CancelarNfse(ByVal request As WsBA_Jacobina.CancelarNfseRequest) As WsBA_Jacobina.CancelarNfseResponse
    End Interface
    
    ''' <summary>
    ''' IsWrapped with this WrapperName puts both body members inside one ConsultarLoteRpsRequest
    ''' element in the contract's namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ConsultarLoteRpsRequest", WrapperNamespace:="http://nfse.abrasf.org.br", IsWrapped:=true)>  _
    Public Class ConsultarLoteRpsRequest
        
        ''' <summary>
        ''' An empty Namespace makes the child unqualified, and Order 0 places the header first.
        ''' Swapping the Order values swaps the elements on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0)>  _
        Public nfseCabecMsg As String
        
        ''' <summary>
        ''' The document travels as string text, so its markup is escaped. For example, a value
        ''' &lt;a/&gt; is sent as &amp;lt;a/&amp;gt; inside nfseDadosMsg.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=1)>  _
        Public nfseDadosMsg As String
        
        ''' <summary>
        ''' A parameterless constructor, so the request can be created before its two fields are
        ''' set.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply is read from a ConsultarLoteRpsResponse wrapper in the contract namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ConsultarLoteRpsResponse", WrapperNamespace:="http://nfse.abrasf.org.br", IsWrapped:=true)>  _
    Public Class ConsultarLoteRpsResponse
        
        ''' <summary>
        ''' The service's answer document arrives as one string, and this class does not parse it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0)>  _
        Public outputXML As String
        
        ''' <summary>
        ''' Lets the serializer create the instance before filling outputXML.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Same wrapped layout as ConsultarLoteRpsRequest, under the ConsultarNfsePorRpsRequest wrapper
    ''' name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ConsultarNfsePorRpsRequest", WrapperNamespace:="http://nfse.abrasf.org.br", IsWrapped:=true)>  _
    Public Class ConsultarNfsePorRpsRequest
        
        ''' <summary>
        ''' The header goes first with Order 0 and is unqualified.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0)>  _
        Public nfseCabecMsg As String
        
        ''' <summary>
        ''' The data goes second with Order 1, escaped as text like the header.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=1)>  _
        Public nfseDadosMsg As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ConsultarNfsePorRpsResponse", WrapperNamespace:="http://nfse.abrasf.org.br", IsWrapped:=true)>  _
    Public Class ConsultarNfsePorRpsResponse
        
        ''' <summary>
        ''' The reply document is returned as text for the caller to parse.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0)>  _
        Public outputXML As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Same wrapped layout, under the RecepcionarLoteRpsRequest wrapper.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="RecepcionarLoteRpsRequest", WrapperNamespace:="http://nfse.abrasf.org.br", IsWrapped:=true)>  _
    Public Class RecepcionarLoteRpsRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0)>  _
        Public nfseCabecMsg As String
        
        ''' <summary>
        ''' Carries the lot document as escaped text after the header.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=1)>  _
        Public nfseDadosMsg As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="RecepcionarLoteRpsResponse", WrapperNamespace:="http://nfse.abrasf.org.br", IsWrapped:=true)>  _
    Public Class RecepcionarLoteRpsResponse
        
        ''' <summary>
        ''' The service's reply to the lot is returned as unparsed text.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0)>  _
        Public outputXML As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Same wrapped layout, under the CancelarNfseRequest wrapper.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CancelarNfseRequest", WrapperNamespace:="http://nfse.abrasf.org.br", IsWrapped:=true)>  _
    Public Class CancelarNfseRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0)>  _
        Public nfseCabecMsg As String
        
        ''' <summary>
        ''' Carries the cancellation document after the header.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=1)>  _
        Public nfseDadosMsg As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CancelarNfseResponse", WrapperNamespace:="http://nfse.abrasf.org.br", IsWrapped:=true)>  _
    Public Class CancelarNfseResponse
        
        ''' <summary>
        ''' The cancellation reply is returned as unparsed text.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0)>  _
        Public outputXML As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Callers reach the string forms of the operations by name; the request/response forms are
    ''' the contract's own and go through the channel.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class InfseClient
        Inherits System.ServiceModel.ClientBase(Of WsBA_Jacobina.Infse)
        Implements WsBA_Jacobina.Infse
        
        ''' <summary>
        ''' The binding and address come from the caller, because this class has no other
        ''' constructor. WsBAFentadex.InfseClient passes its own pair through here.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Named apart from the public string form so that both can exist together. It only
        ''' forwards the request object to the channel, which ClientBase creates on first use.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function WsBA_Jacobina_Infse_ConsultarLoteRps(ByVal request As WsBA_Jacobina.ConsultarLoteRpsRequest) As WsBA_Jacobina.ConsultarLoteRpsResponse Implements WsBA_Jacobina.Infse.ConsultarLoteRps
            ' Blocks until a reply or a fault arrives. A communication failure or a timeout is
            ' thrown from here as a CommunicationException or a TimeoutException.
            Return MyBase.Channel.ConsultarLoteRps(request)
        End Function
        
        ''' <summary>
        ''' String form: it wraps the two strings in a request, calls the contract and unwraps
        ''' outputXML. For example, ConsultarLoteRps(cabec, dados) sends cabec as nfseCabecMsg, then
        ''' dados as nfseDadosMsg, and returns the reply's outputXML text.
        ''' </summary>
        Public Function ConsultarLoteRps(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As String
            Dim inValue As WsBA_Jacobina.ConsultarLoteRpsRequest = New WsBA_Jacobina.ConsultarLoteRpsRequest()
            inValue.nfseCabecMsg = nfseCabecMsg
            inValue.nfseDadosMsg = nfseDadosMsg
            ' The cast is needed because the interface member is implemented under another name.
            ' Me.ConsultarLoteRps would resolve to this string overload, which takes different
            ' arguments.
            Dim retVal As WsBA_Jacobina.ConsultarLoteRpsResponse = CType(Me,WsBA_Jacobina.Infse).ConsultarLoteRps(inValue)
            ' retVal is not checked. A fault would already have thrown, so reaching this line
            ' means a reply object exists.
            Return retVal.outputXML
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function WsBA_Jacobina_Infse_ConsultarNfsePorRps(ByVal request As WsBA_Jacobina.ConsultarNfsePorRpsRequest) As WsBA_Jacobina.ConsultarNfsePorRpsResponse Implements WsBA_Jacobina.Infse.ConsultarNfsePorRps
            ' Forwards unchanged to the channel, with the same fault behaviour as the other
            ' operations.
            Return MyBase.Channel.ConsultarNfsePorRps(request)
        End Function
        
        Public Function ConsultarNfsePorRps(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As String
            Dim inValue As WsBA_Jacobina.ConsultarNfsePorRpsRequest = New WsBA_Jacobina.ConsultarNfsePorRpsRequest()
            inValue.nfseCabecMsg = nfseCabecMsg
            inValue.nfseDadosMsg = nfseDadosMsg
            ' The call goes through the interface cast for the same reason as in ConsultarLoteRps.
            Dim retVal As WsBA_Jacobina.ConsultarNfsePorRpsResponse = CType(Me,WsBA_Jacobina.Infse).ConsultarNfsePorRps(inValue)
            Return retVal.outputXML
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function WsBA_Jacobina_Infse_RecepcionarLoteRps(ByVal request As WsBA_Jacobina.RecepcionarLoteRpsRequest) As WsBA_Jacobina.RecepcionarLoteRpsResponse Implements WsBA_Jacobina.Infse.RecepcionarLoteRps
            ' Forwards the lot request to the channel.
            Return MyBase.Channel.RecepcionarLoteRps(request)
        End Function
        
        Public Function RecepcionarLoteRps(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As String
            Dim inValue As WsBA_Jacobina.RecepcionarLoteRpsRequest = New WsBA_Jacobina.RecepcionarLoteRpsRequest()
            inValue.nfseCabecMsg = nfseCabecMsg
            inValue.nfseDadosMsg = nfseDadosMsg
            ' Sends the header and the lot data in that order and waits for the reply.
            Dim retVal As WsBA_Jacobina.RecepcionarLoteRpsResponse = CType(Me,WsBA_Jacobina.Infse).RecepcionarLoteRps(inValue)
            Return retVal.outputXML
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function WsBA_Jacobina_Infse_CancelarNfse(ByVal request As WsBA_Jacobina.CancelarNfseRequest) As WsBA_Jacobina.CancelarNfseResponse Implements WsBA_Jacobina.Infse.CancelarNfse
            ' Forwards the cancellation request to the channel.
            Return MyBase.Channel.CancelarNfse(request)
        End Function
        
        Public Function CancelarNfse(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String) As String
            Dim inValue As WsBA_Jacobina.CancelarNfseRequest = New WsBA_Jacobina.CancelarNfseRequest()
            inValue.nfseCabecMsg = nfseCabecMsg
            inValue.nfseDadosMsg = nfseDadosMsg
            ' Faults from the cancellation propagate from this call to the caller unchanged.
            Dim retVal As WsBA_Jacobina.CancelarNfseResponse = CType(Me,WsBA_Jacobina.Infse).CancelarNfse(inValue)
            Return retVal.outputXML
        End Function
    End Class
End Namespace
