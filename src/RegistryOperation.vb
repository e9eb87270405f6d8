Imports Microsoft.Win32

''' <summary>
''' Reads and writes the program's settings in the registry.
''' </summary>
Public Class RegistryOperation

    Public ReadOnly Property HKeyCurrentUser() As RegistryKey
        Get
            Return Registry.CurrentUser
        End Get
    End Property

    ''' <summary>
    ''' The value as text, or "" when the key or the value is missing.
    ''' </summary>
    Public Function ReadValue(ByVal Hive As RegistryKey, ByVal SubKey As String, ByVal ValueName As String) As String
        Using key As RegistryKey = Hive.OpenSubKey(SubKey)
            If key Is Nothing Then Return ""
            Return CStr(key.GetValue(ValueName, ""))
        End Using
    End Function

    Public Sub WriteValue(ByVal Hive As RegistryKey, ByVal SubKey As String, ByVal ValueName As String, ByVal Value As String)
        Using key As RegistryKey = Hive.CreateSubKey(SubKey)
            key.SetValue(ValueName, Value)
        End Using
    End Sub

    Public Sub CreateSubKey(ByVal Hive As RegistryKey, ByVal SubKey As String)
        Hive.CreateSubKey(SubKey).Close()
    End Sub

End Class
