''' <summary>
''' Helpers for hosting a Windows Forms control as an ActiveX control.
''' </summary>
Public Class ActiveXControlHelpers

    ''' <summary>
    ''' Attaches h to the LostFocus of c and of every control inside it, and to controls added to
    ''' any of them later, so focus leaving through any child reaches h.
    ''' </summary>
    Public Shared Sub WireUpHandlers(ByVal c As Control, ByVal h As EventHandler)
        AddHandler c.LostFocus, h
        AddHandler c.ControlAdded, Sub(sender As Object, e As ControlEventArgs) WireUpHandlers(e.Control, h)

        For Each oChild As Control In c.Controls
            WireUpHandlers(oChild, h)
        Next
    End Sub

End Class
