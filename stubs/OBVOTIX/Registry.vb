' Stand-in for the maker's OBVOTIX framework: the settings it keeps in the registry, under
' HKEY_CURRENT_USER\Software\OBVOTIX (Mono keeps that registry in a file).
Public Class Registry
    Private Const Root As String = "Software\OBVOTIX\"

    Friend Shared Function Read(ByVal Section As String, ByVal Name As String, ByVal DefaultValue As Object) As Object
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Root & Section)
            If Key Is Nothing Then Return DefaultValue
            Return Key.GetValue(Name, DefaultValue)
        End Using
    End Function

    Friend Shared Sub Write(ByVal Section As String, ByVal Name As String, ByVal Value As Object)
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Root & Section)
            Key.SetValue(Name, Value)
        End Using
    End Sub

    ''' <summary>Removes every window place and size that SaveScreenPos kept.</summary>
    Public Shared Sub DeleteAllGALFormSettings()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Root & "Forms", False)
    End Sub
End Class
