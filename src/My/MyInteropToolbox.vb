' Exposes one shared InteropToolbox as My.InteropToolbox; HideModuleName lets callers leave out
' the module name.
Namespace My
<Global.Microsoft.VisualBasic.HideModuleName()> _
Friend Module MyInteropToolbox
    ''' <summary>
    ''' Module fields are shared, so this instance is created once and the property always returns
    ''' this same object.
    ''' </summary>
    Private _toolbox As New Microsoft.InteropFormTools.InteropToolbox
    Public ReadOnly Property InteropToolbox() As Microsoft.InteropFormTools.InteropToolbox
        Get
            Return _toolbox
        End Get
    End Property
End Module
End Namespace
