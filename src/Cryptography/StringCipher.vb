Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Web.Security
Namespace Cryptography
    Class StringCipher
        ''' <summary>
        ''' Shared by Encrypt and Decrypt. The constructor gives it its key and IV, so both methods
        ''' use the same pair for the life of the instance.
        ''' </summary>
        Dim tdes As System.Security.Cryptography.TripleDES
        Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
            Dim hasher As New SHA1CryptoServiceProvider
            Dim keyBytes() As Byte = Encoding.Unicode.GetBytes(key)
            Dim hash() As Byte = hasher.ComputeHash(keyBytes)
            ' SHA-1 gives 20 bytes. ReDim Preserve cuts the array down to length bytes, or pads it
            ' with zero bytes when length is larger, as it is for a 24-byte key.
            ReDim Preserve hash(length - 1)
            Return hash
        End Function
        Public Sub New(ByVal key As String)
            tdes = New TripleDESCryptoServiceProvider()
            ' TripleDES defaults to a 192-bit key, so KeySize \ 8 asks for 24 bytes.
            tdes.Key = TruncateHash(key, tdes.KeySize \ 8)
            tdes.IV = TruncateHash("", tdes.BlockSize \ 8)
        End Sub
        Public Function Encrypt(ByVal qk As String) As String
            Dim ns As String
            Dim connsb As Byte()
            ' This UTF-16 encoding must match the decoding in Decrypt, or the text comes back
            ' garbled.
            connsb = Encoding.Unicode.GetBytes(qk)

            Dim mStream As New IO.MemoryStream
            '指定memoryStream为保存Write入的流的目的地
            Dim cStream As New CryptoStream(mStream, tdes.CreateEncryptor, CryptoStreamMode.Write)
            cStream.Write(connsb, 0, connsb.Length)
            ' FlushFinalBlock pads and writes the last block. Reading mStream before this call
            ' would drop the tail of the cipher text.
            cStream.FlushFinalBlock()
            '将mStream转为数组
            ns = Convert.ToBase64String(mStream.ToArray)
            Return ns
        End Function
        Public Function Decrypt(ByVal qk As String) As String
            Dim ns As String
            Dim connsb As Byte()
            ' Input must be Base64 as Encrypt returns it. Any other text throws FormatException.
            connsb = Convert.FromBase64String(qk)
            Dim mStream As New IO.MemoryStream
            Dim cStream As New CryptoStream(mStream, tdes.CreateDecryptor, CryptoStreamMode.Write)
            cStream.Write(connsb, 0, connsb.Length)
            cStream.FlushFinalBlock()
            ns = Encoding.Unicode.GetString(mStream.ToArray)
            Return ns
        End Function
        ' DES_Encrypt:
        ' 加密函数
        ' Encrypt：要加密的字符串；key:密钥
        Public Function EncryptDes(ByVal qk As String, ByVal key As String) As String
            Dim des As New DESCryptoServiceProvider
            Dim connsb As Byte()
            ' The ANSI code page used here pairs with the decoding in DecryptDes.
            connsb = Encoding.Default.GetBytes(qk)

            ' Left keeps at most the first 8 characters of the hash text, and their ASCII bytes
            ' form the 8-byte DES key.
            des.Key = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, ResourceStore.StringResources.eeh(6024)), 8))
            des.IV = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, ResourceStore.StringResources.eeh(6024)), 8))

            Dim mStream As New IO.MemoryStream
            '指定memoryStream为保存Write入的流的目的地
            Dim a As Byte
            Dim cStream As New CryptoStream(mStream, des.CreateEncryptor, CryptoStreamMode.Write)
            cStream.Write(connsb, 0, connsb.Length)
            cStream.FlushFinalBlock()

            '创建StringBuilder对象
            Dim st As System.Text.StringBuilder = New System.Text.StringBuilder
            Dim ir() As Byte = mStream.ToArray

            Dim saw As Int32 = 0
            While saw < ir.Length
                a = ir(saw)
                ' DecryptDes reads back two hexadecimal characters per byte, so a round trip
                ' relies on this format giving exactly two per byte.
                st.AppendFormat(ResourceStore.StringResources.eeh(6034), a)
                saw += 1
            End While
            Return st.ToString
        End Function

        ' DES_Decrypt:
        ' 解密函数
        ' Decrypt:要解密的字符串；key:密钥
        Public Function DecryptDes(ByVal vp As String, ByVal key As String) As String
            Dim Closer As CryptoStream
            Dim J As New System.Security.Cryptography.DESCryptoServiceProvider
            Dim F As System.IO.MemoryStream
            Dim decryptBytes() As Byte, i As Integer, ebs As Integer
            ' The division is floating point. A 16-character input gives 7, so eight bytes are
            ' read. An empty input gives -1 and an empty array.
            ebs = ((vp.Length / 2) - 1)
            ReDim decryptBytes(ebs)
            For i = 0 To ebs
                Dim builder As String = vp.Substring(i * 2, 2)
                ' Each pair is parsed as base 16, so "FF" gives 255. A pair that is not
                ' hexadecimal throws FormatException.
                decryptBytes(i) = Convert.ToInt32(builder, 16)
            Next

            J.Key = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, ResourceStore.StringResources.eeh(6024)), 8))
            J.IV = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, ResourceStore.StringResources.eeh(6024)), 8))
            F = New System.IO.MemoryStream()
            Closer = New CryptoStream(F, J.CreateDecryptor(), CryptoStreamMode.Write)
            Closer.Write(decryptBytes, 0, decryptBytes.Length)
            ' A wrong key usually fails here with a CryptographicException, when the padding of
            ' the last block does not check out.
            Closer.FlushFinalBlock()
            Return Encoding.Default.GetString(F.ToArray)
        End Function
    End Class
End Namespace
