Imports Microsoft.Win32
''' <summary>
''' Keys and values under a predefined root key, given by its number as in the Windows API
''' (&amp;H80000001 is the current user's).
''' </summary>
Module registry
    Private Function Root(ByVal lPredefinedKey As Integer) As RegistryKey
        Select Case lPredefinedKey
            Case &H80000000 : Return Microsoft.Win32.Registry.ClassesRoot
            Case &H80000001 : Return Microsoft.Win32.Registry.CurrentUser
            Case &H80000002 : Return Microsoft.Win32.Registry.LocalMachine
            Case &H80000003 : Return Microsoft.Win32.Registry.Users
            Case Else : Throw New ArgumentException("Unknown root key " & Hex(lPredefinedKey))
        End Select
    End Function

    Public Sub CreateNewKey(ByVal lPredefinedKey As Integer, ByVal sNewKeyName As String)
        Root(lPredefinedKey).CreateSubKey(sNewKeyName).Close()
    End Sub

    ''' <summary>lValueType 1 stores a string, 4 a number.</summary>
    Public Sub SetKeyValue(ByVal lPredefinedKey As Integer, ByVal sKeyName As String, ByVal sValueName As String, ByVal vValueSetting As Object, ByVal lValueType As Integer)
        Using key As RegistryKey = Root(lPredefinedKey).CreateSubKey(sKeyName)
            key.SetValue(sValueName, vValueSetting, If(lValueType = 4, RegistryValueKind.DWord, RegistryValueKind.String))
        End Using
    End Sub

    ''' <summary>The value's text, or "" where the key or value is missing.</summary>
    Public Function QueryValue(ByVal lPredefinedKey As Integer, ByVal sKeyName As String, ByVal sValueName As String) As String
        Using key As RegistryKey = Root(lPredefinedKey).OpenSubKey(sKeyName)
            If key Is Nothing Then Return ""
            Return CStr(key.GetValue(sValueName, ""))
        End Using
    End Function
End Module
