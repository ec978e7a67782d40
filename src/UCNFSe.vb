' A Windows Forms user control that is registered with COM as an ActiveX control and serves as the
' entry point for clients. It holds one certificate selector, which it shares with an XML signer
' created on first use and with the web service object that SetCidade picks from a city code.
' Proxy only stores credentials, and SetCidade copies them onto the service it creates, so Proxy
' must be called before SetCidade. Homologacao and other calls on Ws need SetCidade to have run
' first. WndProc and ValidationHandler turn raw window messages and child-control notifications
' into Enter, Leave and validation events for the ActiveX host.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Security.Permissions

''' <summary>
''' The three GUID constants below give COM the class identity, its interface and its event
''' interface.
''' </summary>
<ComClass(UCNFSe.ClassId, UCNFSe.InterfaceId, UCNFSe.EventsId)> _
Public Class UCNFSe

    Public Const ClassId As String = "356060fd-b074-45b0-b118-79cdc77257ca"
    Public Const InterfaceId As String = "6a05f8e4-4626-401a-8be0-fb65b91e9aec"
    Public Const EventsId As String = "d07654e9-1ae5-451d-931a-bf9b018ce217"

    'Adds ComRegisterFunction for Control category
    <EditorBrowsable(EditorBrowsableState.Never), ComRegisterFunction()> Private Shared Sub Register(ByVal t As Type)
        ComRegistration.RegisterControl(t)
    End Sub

    'Adds ComUnregisterFunction for Control category
    <EditorBrowsable(EditorBrowsableState.Never), ComUnregisterFunction()> Private Shared Sub Unregister(ByVal t As Type)
        ComRegistration.UnregisterControl(t)
    End Sub


    ''' <summary>
    ''' Shadows hides the inherited Click, so COM clients see a Click event with no parameters,
    ''' raised from the base control's Click.
    ''' </summary>
    Public Shadows Event Click()
    Public Event DblClick()

    ''' <summary>
    ''' Trap the Control's Click event
    ''' </summary>
    Private Sub InteropUserControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        RaiseEvent Click()
    End Sub
    ''' <summary>
    ''' Turns the control's DoubleClick into the parameterless DblClick event seen by COM clients.
    ''' </summary>
    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        RaiseEvent DblClick()
    End Sub


    Sub New()

        InitializeComponent()

        ' OnCreateControl is called directly from the constructor, so its handling runs during
        ' construction.
        OnCreateControl()

    End Sub


#Region "Activator events"

    ''' <summary>
    ''' Make sure events are delivered properly. Can be removed when
    ''' OnActivate and desktop alpha blending issue is fixed in Windows Forms.
    ''' </summary>
    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As Message)
        Const WM_SETFOCUS As Integer = &H7
        Const WM_PARENTNOTIFY As Integer = &H210
        Const WM_LBUTTONDOWN As Integer = &H201
        Const WM_RBUTTONDOWN As Integer = &H204
        Const WM_DESTROY As Integer = &H2

        ' Gaining window focus raises Enter.
        If (m.Msg = WM_SETFOCUS) Then
            Me.OnEnter(New System.EventArgs())

        ElseIf ((m.Msg = WM_PARENTNOTIFY) AndAlso ((m.WParam.ToInt32() = WM_LBUTTONDOWN) OrElse (m.WParam.ToInt32() = WM_RBUTTONDOWN))) Then

            ' A left or right click on a child raises Enter only when focus is not already inside
            ' the control, so a click within the control does not fire Enter twice.
            If (Me.ContainsFocus = False) Then
                Me.OnEnter(New System.EventArgs())
            End If

        ElseIf (((m.Msg = WM_DESTROY) AndAlso (Me.IsDisposed = False)) AndAlso (Me.Disposing = False)) Then
            ' Disposes the control when its window is destroyed. The IsDisposed and Disposing
            ' checks make sure Dispose runs only once.
            Me.Dispose()

        End If

        ' Every message, including those handled above, still gets default processing after the
        ' events are raised.
        MyBase.WndProc(m)

    End Sub


    Private Sub InteropUserControl_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs) Handles Me.ControlAdded
        ' Passes each newly added child control, with ValidationHandler, to
        ' ActiveXControlHelpers.WireUpHandlers.
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub

    ''' <summary>
    ''' Fires only when focus has left the whole control. It raises Leave and then, if
    ''' CausesValidation is set, Validating. If a handler cancels and a child is active, focus goes
    ''' back to that child and Validated is not raised.
    ''' </summary>
    Friend Sub ValidationHandler(ByVal sender As Object, ByVal e As EventArgs)

        If (Me.ContainsFocus) Then
            Return
        End If

        Me.OnLeave(e)

        If (Me.CausesValidation) Then

            Dim vevent As CancelEventArgs = New CancelEventArgs()
            Me.OnValidating(vevent)

            If (vevent.Cancel AndAlso (Not (Me.ActiveControl) Is Nothing)) Then
                Me.ActiveControl.Focus()
            Else
                Me.OnValidated(e)
            End If

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Both values start empty and reach a service only when SetCidade copies them.
    ''' </summary>
    Private proxyUser As String = ""
    Private proxyPassword As String = ""


    ''' <summary>
    ''' This single selector is passed to the signer and to the service built by each SetCidade
    ''' call, so a certificate chosen once carries over when the city changes.
    ''' </summary>
    Private oCertificateSelector As CertificateSelector = New CertificateSelector
    Public ReadOnly Property CertificateSelector As CertificateSelector
        Get
            Return Me.oCertificateSelector
        End Get
    End Property

    Private oXmlSigner As XmlSigner
    Public ReadOnly Property XmlSigner() As XmlSigner
        Get
            ' Created on first access and tied to the shared certificate selector.
            If Me.oXmlSigner Is Nothing Then
                Me.oXmlSigner = New XmlSigner(Me.oCertificateSelector)
            End If
            Return Me.oXmlSigner
        End Get
    End Property

    ''' <summary>
    ''' Stays Nothing until SetCidade matches one of its city codes.
    ''' </summary>
    Private oWs As WS
    Public ReadOnly Property Ws() As WS
        Get
            Return Me.oWs
        End Get
    End Property


    Public Sub SetCidade(ByVal cidade As String)
        Debug.Print("Cidade:" & cidade)
        Try
            ' A code not listed matches no case. oWs then keeps its previous value, which is
            ' Nothing on a first call.
            Select Case cidade

                Case "SSA"
                    oWs = New WsSSA(Me.oCertificateSelector)
                Case "BH"
                    oWs = New WsBH(Me.oCertificateSelector)
                Case "RJ"
                    oWs = New WsRJ(Me.oCertificateSelector)
                Case "SP"
                    oWs = New WsSP(Me.oCertificateSelector)
                Case "ARACAJU"
                    oWs = New WsARACAJU(Me.oCertificateSelector)
                Case "ITABUNA"
                    oWs = New WsItabuna(Me.oCertificateSelector)
                Case "ILHEUS"
                    oWs = New WSIlheus(Me.oCertificateSelector)
                Case "SINOP"
                    oWs = New WSSINOP(Me.oCertificateSelector)
                Case "FEIRA"
                    oWs = New WsFeiraSantana(Me.oCertificateSelector)
                Case "DF"
                    oWs = New WSDF(Me.oCertificateSelector)
                Case "TERESINA"
                    oWs = New WsTeresina(Me.oCertificateSelector)
                ' These codes all use the same service class.
                Case "AL", "POUSOALEGRE", "GUARUJA", "SP_GUARULHOS", "GINFES"
                    oWs = New WsGinfes(Me.oCertificateSelector)
                Case "SAOJOSECAMPOS"
                    oWs = New WsSJoseCampos(Me.oCertificateSelector)
                Case "NATAL"
                    Me.oWs = New WsNatal(Me.oCertificateSelector)
                Case "LFREITAS"
                    Me.oWs = New WsLauroFreitas(Me.oCertificateSelector)
                Case "CAMACARI"
                    Me.oWs = New WsCamacari(Me.oCertificateSelector)
                Case "NITEROI"
                    Me.oWs = New WsNiteroi(Me.oCertificateSelector)
                Case "PATOSDEMINAS"
                    ' This service is the only one built without the certificate selector.
                    Me.oWs = New WsPatos()
                Case "CUIABA"
                    Me.oWs = New WsCuiaba(Me.oCertificateSelector)
                Case "CONTAGEM"
                    Me.oWs = New WSContagem(Me.oCertificateSelector)
                Case "LEMAGALHAES"
                    Me.oWs = New WsLemagalhaes(Me.oCertificateSelector)
                Case "GOIANIA"
                    Me.oWs = New WsGoiania(Me.CertificateSelector)
                Case "CONQUISTA"
                    Me.oWs = New WsConquista(Me.CertificateSelector)
                Case "MSCAMPOGRANDE"
                    Me.oWs = New WsCampoGrande(Me.CertificateSelector)
                Case "SAOPAULO"
                    Me.oWs = New WsSaoPaulo(Me.CertificateSelector)
                Case "SPOSASCO"
                    Me.oWs = New WsOsasco(Me.CertificateSelector)
                Case "FENTADEX", "BAJACOBINA", "BAEUNAPOLIS"
                    ' The city code is passed on, so one service class handles several codes.
                    Me.oWs = New WSSaatri(Me.CertificateSelector, cidade)
                Case "SCRIODOSUL"
                    Me.oWs = New WsIPM(Me.CertificateSelector)
                Case "RODONOPOLIS"
                    Me.oWs = New WsRondonopolis(Me.CertificateSelector)
                Case "MGBARBACENA", "BAALAGOINHAS", "BASIMOESFILHO"
                    Me.oWs = New WsWebiss(Me.CertificateSelector, cidade)
                Case "BASAJ"
                    Me.oWs = New WsWebiss(Me.CertificateSelector, cidade)
                Case "SERRINHA"
                    Me.oWs = New WsSerrinha(Me.CertificateSelector)
                Case "MG_RIBEIRAODASNEVES"
                    Me.oWs = New WsRibeiraoDasNeves(Me.CertificateSelector)
                Case "SPIBIUNA"
                    Me.oWs = New WsPridemex(Me.CertificateSelector)
                Case "SAOROQUE"
                    Me.oWs = New WsSaoRoque(Me.CertificateSelector)
                Case "ESVITORIA"
                    Me.oWs = New WsESVitoria(Me.CertificateSelector)
            End Select
        Catch ex As Exception
            ' A constructor failure is logged and passed on to the caller, and oWs keeps its previous value.
            Debug.Print("WS is null?=" & IsNothing(oWs))
            Debug.Print("Error=" & Err.Description)
            Throw
        End Try

        Try
            ' The credentials are copied only here, so a later Proxy call does not reach the
            ' current service until SetCidade runs again. The empty Catch hides any failure,
            ' including oWs being Nothing after an unmatched code.
            oWs.proxyUser = proxyUser
            oWs.proxyPassword = proxyPassword
        Catch ex As Exception

        End Try
        Debug.Print("Cidade definida como = " & cidade)
        ' Reading XmlSigner here creates the signer if needed, then gives it the same city code.
        Me.XmlSigner.cidade = cidade
    End Sub
    Public Function ObterValorTagXml(ByVal a_Xml As String, _
        ByVal a_ParentTag As String, _
        ByVal a_Tag As String) As String

        ' A new XmlUtil is created for each call.
        Dim oXmlUtil As XmlUtil = New XmlUtil
        Return oXmlUtil.ObterValorTagXml(a_Xml, a_ParentTag, a_Tag)

    End Function

    Public Function GetVersio() As String
        ' The version comes straight from the label text set on the form.
        Return LbVersion.Text
    End Function

    Public Sub Proxy(ByVal user As String, ByVal password As String)
        Try
            Debug.Print("Proxy user " & user)
            ' The password itself is never printed. The output shows only whether it is empty.
            Debug.Print("Proxy password " & If(String.IsNullOrEmpty(password), "", "****"))
            Me.proxyUser = user
            Me.proxyPassword = password
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Homologacao(ByVal Homol As Boolean)
        Debug.Print("Homologacao " & Homol)
        ' Needs SetCidade first, because otherwise oWs is Nothing and this line throws. Each
        ' SetCidade call creates a new service object, so the flag applies only to the current
        ' one.
        Me.oWs.isHomologacao = Homol
    End Sub

    Public Function GetBuild() As Integer
        ' Integer.Parse throws a FormatException if the label text is not a whole number.
        Return Integer.Parse(Me.LbBuild.Text)
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub UCNFSe_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub LbVersion_Click(sender As Object, e As EventArgs) Handles LbVersion.Click

    End Sub

    Private Sub LbBuild_Click(sender As Object, e As EventArgs) Handles LbBuild.Click

    End Sub

End Class
