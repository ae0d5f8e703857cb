Imports Microsoft.Win32

''' <summary>
''' Reads and writes single named values under a subkey of a chosen registry hive. Each call opens
''' and disposes its own key handle, so no state is kept between calls.
''' </summary>
Module mdlRegistry

    Public Sub WriteToRegistry(ByVal Hive As RegistryHive, ByVal StrKey As String, ByVal StrName As String, ByVal ObjValue As Object)
        ' CreateSubKey opens the key if it exists, or creates every missing level of the path.
        Using Key As RegistryKey = RegistryKey.OpenBaseKey(Hive, RegistryView.Default).CreateSubKey(StrKey)
            Key.SetValue(StrName, ObjValue)
        End Using
    End Sub

    'The stored value, or ObjDefault when the key or the value is absent
    Public Function RegValue(ByVal Hive As RegistryHive, ByVal StrKey As String, ByVal StrName As String, ByVal ObjDefault As Object) As Object
        Using Key As RegistryKey = RegistryKey.OpenBaseKey(Hive, RegistryView.Default).OpenSubKey(StrKey)
            ' OpenSubKey gives Nothing when the path is absent, so ObjDefault covers a missing key
            ' as well as a missing value.
            If Key Is Nothing Then Return ObjDefault
            Return Key.GetValue(StrName, ObjDefault)
        End Using
    End Function

End Module
