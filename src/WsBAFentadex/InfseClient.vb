Namespace WsBAFentadex
    
    ''' <summary>
    ''' The same Saatri service as Jacobina's, at this city's address: the contract and the
    ''' operations are WsBA_Jacobina's.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class InfseClient
        Inherits WsBA_Jacobina.InfseClient
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
    End Class
End Namespace
