Namespace IniInterop
    Class IniFileApi
        'API函数声明
        Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

        Public Shared Sub drk(ByVal file As String, ByVal section As String, ByVal key As String, ByVal value As String)
            WritePrivateProfileString(section, key, value, file)
        End Sub

        ''' <summary>
        ''' The value of key in section of the INI file, or defaultValue when it has none.
        ''' </summary>
        Public Shared Function ReflectString(ByVal file As String, ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
            ' GetPrivateProfileString copies the value into this 1024-character buffer, so a value
            ' longer than 1023 characters comes back cut short. The key's value, or defaultValue
            ' when the key is missing, is copied in.
            Dim buffer As String = Space(1024)
            ' The result counts the characters copied, without the terminating null. For a value
            ' "abc" it is 3, and Left trims the unused spaces, giving "abc".
            Dim length As Integer = GetPrivateProfileString(section, key, defaultValue, buffer, buffer.Length, file)
            Return Left(buffer, length)
        End Function
    End Class
End Namespace
