''' <summary>
''' Reads values from the system registry.
''' </summary>
Public Class Registry
    ''' <summary>
    ''' Returns the raw value (String, String() or Byte()) of ValueName under SubKey in Hive, or Nothing when the key is absent.
    ''' </summary>
    Public Shared Function GetRegKey(ByVal Hive As Microsoft.Win32.RegistryHive, ByVal SubKey As String, ByVal ValueName As String) As Object
        Using baseKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Hive, Microsoft.Win32.RegistryView.Default)
            Using key As Microsoft.Win32.RegistryKey = baseKey.OpenSubKey(SubKey)
                If key Is Nothing Then Return Nothing
                Return key.GetValue(ValueName)
            End Using
        End Using
    End Function
End Class
