' Keeps one value under a subkey of the current user's registry hive, with the subkey and value
' names taken from the string resource table, and derives a registration code by encrypting a code
' with a key. Both registry methods open the subkey writable and create it if it is missing, so
' either may be called first.
Imports Microsoft.Win32

Namespace RegistryAccess
    Friend Module RegistryHelper
        Public _initialized As Boolean = False

        Public Sub SaveRegistryValue(ByVal value As Object)
            Dim rgs, rgs3 As RegistryKey
            rgs = My.Computer.Registry.CurrentUser
            ' True opens the key writable, which SetValue needs; OpenSubKey returns Nothing when
            ' the subkey does not exist.
            rgs3 = rgs.OpenSubKey(CStr(ResourceStore.StringResources.eeh(6050)), True)
            Dim ER As Boolean
            ER = (rgs3 Is Nothing)
            If ER Then
                rgs3 = rgs.CreateSubKey(CStr(ResourceStore.StringResources.eeh(6050)))
            End If
            ' Whether or not a value is already stored, the same name is written, and SetValue
            ' replaces any earlier value.
            ER = (rgs3.GetValue(CStr(ResourceStore.StringResources.eeh(6066))) Is Nothing)
            If ER Then
                rgs3.SetValue(CStr(ResourceStore.StringResources.eeh(6066)), value)
            Else
                rgs3.SetValue(CStr(ResourceStore.StringResources.eeh(6066)), value)
            End If
        End Sub

        ''' <summary>
        ''' Returns the stored value as a string, or an empty string if no value has been saved yet.
        ''' </summary>
        Public Function ReadRegistryValue() As String
            Dim rgs, rgs3 As RegistryKey
            Dim tmpID As String
            Dim dfx As Boolean
            Dim R As New Random
            tmpID = ""
            rgs = My.Computer.Registry.CurrentUser
            rgs3 = rgs.OpenSubKey(CStr(ResourceStore.StringResources.eeh(6050)), True)
            dfx = (rgs3 Is Nothing)
            If dfx Then
                rgs3 = rgs.CreateSubKey(CStr(ResourceStore.StringResources.eeh(6050)))
            End If
            dfx = (rgs3.GetValue(CStr(ResourceStore.StringResources.eeh(6066))) Is Nothing)
            ' A missing value gives an empty string rather than Nothing, so callers can compare
            ' with an empty string without a null check.
            If dfx Then
                tmpID = ""
            Else
                tmpID = CStr(rgs3.GetValue(CStr(ResourceStore.StringResources.eeh(6066))))
            End If
            Return tmpID
        End Function

        ''' <summary>
        ''' The registration code of a machine code under a key: the code encrypted with the key.
        ''' Callers keep the first 10 characters.
        ''' </summary>
        Public Function dti(ByVal code As String, ByVal key As String) As String
            Return New Cryptography.StringCipher(key).Encrypt(code)
        End Function
    End Module
End Namespace
