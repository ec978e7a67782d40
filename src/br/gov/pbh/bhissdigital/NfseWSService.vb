' Wraps a remote SOAP web service in a client proxy with seven operations, each taking a header
' XML string and a data XML string and returning the service's outputXML string. Each operation
' comes in three forms: a blocking function that calls the base Invoke, two async overloads that
' start InvokeAsync with a lazily created callback, and a private completion handler that turns
' the base class result into an operation-specific Completed event. The constructor reads the
' endpoint URL from application settings. The Url and UseDefaultCredentials properties share a
' flag, so default credentials given automatically to a localhost endpoint are dropped when the
' URL moves off localhost, unless a caller set them explicitly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace br.gov.pbh.bhissdigital
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="nfseSOAP", [Namespace]:="http://ws.bhiss.pbh.gov.br")>  _
    Partial Public Class NfseWSService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks, one per operation. Each stays Nothing until the first async call
        ''' of its operation and is then reused for every later call.
        ''' </summary>
        Private CancelarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarNfsePorRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConsultarSituacaoLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecepcionarLoteRpsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GerarNfseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials or the endpoint is not on
        ''' localhost. While it is False, moving Url off localhost also switches default credentials
        ''' off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Sets up the endpoint and the credential flag. The order of the assignments matters
        ''' because the shadowing properties below react to each other.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url setter. The flag is still False at this point, but
            ' the credential reset only fires if the base URL already pointed at localhost.
            Me.Url = My.MySettings.Default.InteropNFSe_br_gov_pbh_bhissdigital_NfseWSService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the previous line, because the UseDefaultCredentials setter always
                ' marks the flag True. Clearing it here records that the credentials were chosen
                ' automatically and may be undone by a later Url change.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the flag is fixed at True, so later Url changes never
                ' alter UseDefaultCredentials from this class.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that changing the endpoint can also undo automatically granted
        ''' credentials.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False; the shadowing
                    ' setter would mark it True.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored only after the check, because the check reads the old
                ' value from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment by a caller is remembered. After that,
        ''' Url changes leave credentials alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Even assigning False counts as an explicit choice and blocks the automatic reset
                ' in the Url setter.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when CancelarNfseAsync finishes. Its event arguments are built from the results
        ''' array, any error, the cancelled flag and the user state given to the async call.
        ''' </summary>
        Public Event CancelarNfseCompleted As CancelarNfseCompletedEventHandler
        
        Public Event ConsultarLoteRpsCompleted As ConsultarLoteRpsCompletedEventHandler
        
        Public Event ConsultarNfseCompleted As ConsultarNfseCompletedEventHandler
        
        Public Event ConsultarNfsePorRpsCompleted As ConsultarNfsePorRpsCompletedEventHandler
        
        Public Event ConsultarSituacaoLoteRpsCompleted As ConsultarSituacaoLoteRpsCompletedEventHandler
        
        Public Event RecepcionarLoteRpsCompleted As RecepcionarLoteRpsCompletedEventHandler
        
        Public Event GerarNfseCompleted As GerarNfseCompletedEventHandler
        
        ''' <summary>
        ''' The attribute sends both strings as unqualified child elements of a wrapped
        ''' CancelarNfseRequest element in literal document style. It reads the reply from an
        ''' unqualified outputXML element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ws.bhiss.pbh.gov.br/CancelarNfse", RequestElementName:="CancelarNfseRequest", RequestNamespace:="http://ws.bhiss.pbh.gov.br", ResponseNamespace:="http://ws.bhiss.pbh.gov.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CancelarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke blocks until the reply arrives and throws on a SOAP fault or transport
            ' failure. The name string must match this method's name because the base class looks
            ' up the method's SOAP metadata by it, and the array order must match the parameter
            ' order.
            Dim results() As Object = Me.Invoke("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            ' The single return value sits in slot 0. If the reply carries no value, the method
            ' returns Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, so calls started through this overload cannot be told
        ''' apart by their state in the Completed event.
        ''' </summary>
        Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.CancelarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub CancelarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            ' Binds the callback only once; every later call reuses the same delegate.
            If (Me.CancelarNfseOperationCompleted Is Nothing) Then
                Me.CancelarNfseOperationCompleted = AddressOf Me.OnCancelarNfseOperationCompleted
            End If
            ' Returns at once. When the call ends, the base class invokes the callback with an
            ' InvokeCompletedEventArgs that carries either the results or the error, instead of
            ' throwing.
            Me.InvokeAsync("CancelarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.CancelarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelarNfseOperationCompleted(ByVal arg As Object)
            ' CancelarNfseCompletedEvent is the hidden backing field VB creates for the event. If
            ' no handler is attached, no event arguments are built and the result or error is
            ' silently dropped.
            If (Not (Me.CancelarNfseCompletedEvent) Is Nothing) Then
                ' The cast holds because callbacks given to InvokeAsync receive
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed whole, which is the same array the blocking call reads slot 0
                ' from.
                RaiseEvent CancelarNfseCompleted(Me, New CancelarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped literal shape as CancelarNfse, with ConsultarLoteRpsRequest as the request
        ''' element and the same outputXML reply element. Only the action and element names differ
        ''' between operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ws.bhiss.pbh.gov.br/ConsultarLoteRps", RequestElementName:="ConsultarLoteRpsRequest", RequestNamespace:="http://ws.bhiss.pbh.gov.br", ResponseNamespace:="http://ws.bhiss.pbh.gov.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            ' Slot 0 holds the outputXML reply, as in every blocking operation here.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy binding as CancelarNfseAsync. The separate callback field ensures that
        ''' completions of different operations reach different events.
        ''' </summary>
        Public Overloads Sub ConsultarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarLoteRpsOperationCompleted = AddressOf Me.OnConsultarLoteRpsOperationCompleted
            End If
            Me.InvokeAsync("ConsultarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarLoteRpsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' No event arguments are built unless ConsultarLoteRpsCompleted has a handler; errors then
        ''' go unreported.
        ''' </summary>
        Private Sub OnConsultarLoteRpsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ConsultarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarLoteRpsCompleted(Me, New ConsultarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the service's outputXML for a ConsultarNfseRequest, or throws on failure, like
        ''' the other blocking operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ws.bhiss.pbh.gov.br/ConsultarNfse", RequestElementName:="ConsultarNfseRequest", RequestNamespace:="http://ws.bhiss.pbh.gov.br", ResponseNamespace:="http://ws.bhiss.pbh.gov.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarNfseOperationCompleted Is Nothing) Then
                Me.ConsultarNfseOperationCompleted = AddressOf Me.OnConsultarNfseOperationCompleted
            End If
            ' The operation name must be identical to the blocking call's, since both routes look
            ' up the same SOAP metadata by that name.
            Me.InvokeAsync("ConsultarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfseOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing field so a completion without listeners costs nothing.
            If (Not (Me.ConsultarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfseCompleted(Me, New ConsultarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request and reply shape as the other operations, under the ConsultarNfsePorRps
        ''' action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ws.bhiss.pbh.gov.br/ConsultarNfsePorRps", RequestElementName:="ConsultarNfsePorRpsRequest", RequestNamespace:="http://ws.bhiss.pbh.gov.br", ResponseNamespace:="http://ws.bhiss.pbh.gov.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarNfsePorRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarNfsePorRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarNfsePorRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarNfsePorRpsOperationCompleted Is Nothing) Then
                Me.ConsultarNfsePorRpsOperationCompleted = AddressOf Me.OnConsultarNfsePorRpsOperationCompleted
            End If
            ' userState travels unchanged to the Completed event, letting a handler match replies
            ' to calls when several are pending.
            Me.InvokeAsync("ConsultarNfsePorRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarNfsePorRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarNfsePorRpsOperationCompleted(ByVal arg As Object)
            ' Skips raising when ConsultarNfsePorRpsCompleted has no handler.
            If (Not (Me.ConsultarNfsePorRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarNfsePorRpsCompleted(Me, New ConsultarNfsePorRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking form of ConsultarSituacaoLoteRps; a fault or network failure surfaces here as
        ''' an exception rather than an outputXML string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ws.bhiss.pbh.gov.br/ConsultarSituacaoLoteRps", RequestElementName:="ConsultarSituacaoLoteRpsRequest", RequestNamespace:="http://ws.bhiss.pbh.gov.br", ResponseNamespace:="http://ws.bhiss.pbh.gov.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConsultarSituacaoLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("ConsultarSituacaoLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.ConsultarSituacaoLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub ConsultarSituacaoLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.ConsultarSituacaoLoteRpsOperationCompleted Is Nothing) Then
                Me.ConsultarSituacaoLoteRpsOperationCompleted = AddressOf Me.OnConsultarSituacaoLoteRpsOperationCompleted
            End If
            ' Starts the call and returns immediately; the result arrives only through
            ' ConsultarSituacaoLoteRpsCompleted.
            Me.InvokeAsync("ConsultarSituacaoLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.ConsultarSituacaoLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnConsultarSituacaoLoteRpsOperationCompleted(ByVal arg As Object)
            ' Skips raising when ConsultarSituacaoLoteRpsCompleted has no handler.
            If (Not (Me.ConsultarSituacaoLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConsultarSituacaoLoteRpsCompleted(Me, New ConsultarSituacaoLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped literal shape again, with RecepcionarLoteRpsRequest as the request element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ws.bhiss.pbh.gov.br/RecepcionarLoteRps", RequestElementName:="RecepcionarLoteRpsRequest", RequestNamespace:="http://ws.bhiss.pbh.gov.br", ResponseNamespace:="http://ws.bhiss.pbh.gov.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecepcionarLoteRps(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.RecepcionarLoteRpsAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub RecepcionarLoteRpsAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.RecepcionarLoteRpsOperationCompleted Is Nothing) Then
                Me.RecepcionarLoteRpsOperationCompleted = AddressOf Me.OnRecepcionarLoteRpsOperationCompleted
            End If
            ' The two strings are passed in the same order as in the blocking RecepcionarLoteRps,
            ' which the serializer relies on.
            Me.InvokeAsync("RecepcionarLoteRps", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.RecepcionarLoteRpsOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecepcionarLoteRpsOperationCompleted(ByVal arg As Object)
            ' Skips raising when RecepcionarLoteRpsCompleted has no handler.
            If (Not (Me.RecepcionarLoteRpsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecepcionarLoteRpsCompleted(Me, New RecepcionarLoteRpsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking GerarNfse call that returns the outputXML reply as a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ws.bhiss.pbh.gov.br/GerarNfse", RequestElementName:="GerarNfseRequest", RequestNamespace:="http://ws.bhiss.pbh.gov.br", ResponseNamespace:="http://ws.bhiss.pbh.gov.br", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GerarNfse(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseCabecMsg As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal nfseDadosMsg As String) As <System.Xml.Serialization.XmlElementAttribute("outputXML", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String)
            Me.GerarNfseAsync(nfseCabecMsg, nfseDadosMsg, Nothing)
        End Sub
        
        Public Overloads Sub GerarNfseAsync(ByVal nfseCabecMsg As String, ByVal nfseDadosMsg As String, ByVal userState As Object)
            If (Me.GerarNfseOperationCompleted Is Nothing) Then
                Me.GerarNfseOperationCompleted = AddressOf Me.OnGerarNfseOperationCompleted
            End If
            ' Shares the base class async machinery with the other six operations; only the
            ' callback and event differ.
            Me.InvokeAsync("GerarNfse", New Object() {nfseCabecMsg, nfseDadosMsg}, Me.GerarNfseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGerarNfseOperationCompleted(ByVal arg As Object)
            ' Skips raising when GerarNfseCompleted has no handler.
            If (Not (Me.GerarNfseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GerarNfseCompleted(Me, New GerarNfseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call that was started with the same userState object. Shadowing adds
        ''' no behaviour beyond the base call.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only when the host name is localhost, compared without regard to case, and the port
        ''' is 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null URL counts as not local and never reaches the Uri constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw UriFormatException.
            ' In the Url setter this happens only when that value is actually checked, and it
            ' happens before the base URL changes.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
