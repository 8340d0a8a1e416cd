' Computes MD5 digests of a file's bytes or of a string and returns them as two-digit uppercase
' hex pairs joined by hyphens. The two shared functions are independent, and any exception in
' either yields an empty string.
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Namespace FileHashing

    Class FileHasher
        Public Shared Function HashFile(ByVal e) As String
            Dim w As FileStream
            Try
                ' FileShare.ReadWrite lets the file be opened even while another process holds it
                ' open for writing.
                w = New System.IO.FileStream(e, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                Dim hash() As Byte
                Dim md5Hash As MD5
                ' The upper bound Length - 1 gives exactly Length bytes, so an empty file gives an
                ' empty buffer.
                Dim bytes() As Byte = New Byte(w.Length - 1) {}

                w.Read(bytes, 0, w.Length)
                w.Close()
                w.Dispose()
                md5Hash = New MD5CryptoServiceProvider
                hash = md5Hash.ComputeHash(bytes)
                Dim maHoa As String = System.BitConverter.ToString(hash)

                Return maHoa
            Catch ex As Exception
                Return ""
            End Try
        End Function
        Public Shared Function HashText(ByVal e) As String
            Try
                Dim hash() As Byte
                Dim md5Hash As MD5
                md5Hash = New MD5CryptoServiceProvider

                ' Encoding.Default makes the digest depend on the platform's default encoding.
                hash = md5Hash.ComputeHash(System.Text.Encoding.Default.GetBytes(e))
                Dim maHoa As String = System.BitConverter.ToString(hash)

                Return maHoa

            Catch ex As Exception
                Return ""
            End Try
        End Function


    End Class
End Namespace
