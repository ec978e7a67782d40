' Stand-in for the Interop Forms Toolkit's InteropToolbox (Microsoft.InteropFormTools), which no
' package registry serves. It has only New(), the one member the project uses (My.InteropToolbox
' in src/My/MyInteropToolbox.vb). Replace it with a reference to the toolkit's assembly where the
' toolkit is installed.
Namespace Global.Microsoft.InteropFormTools

    Public Class InteropToolbox

        Public Sub New()
        End Sub

    End Class

End Namespace
