Imports Microsoft.Win32
Imports System.Reflection
Imports System.Runtime.InteropServices

''' <summary>
''' The ActiveX control keys that UCNFSe's ComRegisterFunction and ComUnregisterFunction add to and
''' remove from the class's HKEY_CLASSES_ROOT\CLSID\{guid} key, next to what regasm writes there.
''' </summary>
Public Class ComRegistration

    ''' <summary>
    ''' Marks the class as a control: the Control key, MiscStatus 131457 (OLEMISC_RECOMPOSEONRESIZE,
    ''' INSIDEOUT, ACTIVATEWHENVISIBLE, SETCLIENTSITEFIRST), the assembly's type library (see
    ''' TypeLibGuid) and its major.minor version. Any failure is thrown as ComRegistrationException.
    ''' </summary>
    Public Shared Sub RegisterControl(ByVal t As Type)
        Try
            Using oKey As RegistryKey = Registry.ClassesRoot.CreateSubKey(ClsidKeyName(t))

                oKey.CreateSubKey("Control").Close()

                Using oMiscStatus As RegistryKey = oKey.CreateSubKey("MiscStatus")
                    oMiscStatus.SetValue("", "131457")
                End Using

                Dim oTypeLibGuid As Guid = TypeLibGuid(t.Assembly)
                If oTypeLibGuid <> Guid.Empty Then
                    Using oTypeLib As RegistryKey = oKey.CreateSubKey("TypeLib")
                        oTypeLib.SetValue("", oTypeLibGuid.ToString("B").ToUpper())
                    End Using
                End If

                Using oVersion As RegistryKey = oKey.CreateSubKey("Version")
                    Dim v As Version = t.Assembly.GetName().Version
                    oVersion.SetValue("", v.Major.ToString() & "." & v.Minor.ToString())
                End Using

            End Using
        Catch ex As Exception
            Throw New ComRegistrationException("Falha ao registrar o controle " & t.FullName & ": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the keys RegisterControl wrote. The CLSID key itself is left to regasm. Keys that
    ''' are already gone are skipped.
    ''' </summary>
    Public Shared Sub UnregisterControl(ByVal t As Type)
        Try
            Using oKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(ClsidKeyName(t), True)
                If oKey Is Nothing Then
                    Return
                End If

                For Each sName As String In New String() {"Control", "MiscStatus", "TypeLib", "Version"}
                    oKey.DeleteSubKeyTree(sName, False)
                Next
            End Using
        Catch ex As Exception
            Throw New ComRegistrationException("Falha ao remover o registro do controle " & t.FullName & ": " & ex.Message, ex)
        End Try
    End Sub

    Private Shared Function ClsidKeyName(ByVal t As Type) As String
        Return "CLSID\" & t.GUID.ToString("B").ToUpper()
    End Function

    ''' <summary>
    ''' The assembly's GuidAttribute when it has one, else the GUID COM derives for its type
    ''' library. Guid.Empty where the runtime cannot derive it (Mono does not implement
    ''' GetTypeLibGuidForAssembly), and then RegisterControl writes no TypeLib key.
    ''' </summary>
    Private Shared Function TypeLibGuid(ByVal a As [Assembly]) As Guid
        Dim oAttr As GuidAttribute = CType(Attribute.GetCustomAttribute(a, GetType(GuidAttribute)), GuidAttribute)
        If oAttr IsNot Nothing Then
            Return New Guid(oAttr.Value)
        End If
        Try
            Return Marshal.GetTypeLibGuidForAssembly(a)
        Catch ex As NotImplementedException
            Return Guid.Empty
        End Try
    End Function

End Class
