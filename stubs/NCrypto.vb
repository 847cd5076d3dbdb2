' Stand-in for the NCrypto10 COM encryption component, which can't be had here.
' EncryptFile and DecryptFile work on a file in place with the framework's AES: the key comes from
' the password and a random salt, and a check value stored beside the salt tells a wrong password.

Namespace NCrypto10
    Public Interface NCrypto
        Sub EncryptFile(ByVal sPath As String, ByVal sPassword As String)
        Sub DecryptFile(ByVal sPath As String, ByVal sPassword As String)
    End Interface

    Public Class NCryptoClass
        Implements NCrypto

        Private Const SALTSIZE As Integer = 16
        Private Const CHECKSIZE As Integer = 16

        Public Sub EncryptFile(ByVal sPath As String, ByVal sPassword As String) Implements NCrypto.EncryptFile
            Dim salt(SALTSIZE - 1) As Byte
            Using rng As New RNGCryptoServiceProvider
                rng.GetBytes(salt)
            End Using
            Using aes As Aes = funcMakeAes(sPassword, salt, Nothing)
                Using input As FileStream = File.OpenRead(sPath), output As FileStream = File.Create(sPath & ".NEW")
                    output.Write(salt, 0, SALTSIZE)
                    output.Write(aes.IV, 0, aes.IV.Length)
                    output.Write(funcCheck(sPassword, salt), 0, CHECKSIZE)
                    Using cs As New CryptoStream(output, aes.CreateEncryptor(), CryptoStreamMode.Write)
                        input.CopyTo(cs)
                    End Using
                End Using
            End Using
            subReplace(sPath)
        End Sub

        Public Sub DecryptFile(ByVal sPath As String, ByVal sPassword As String) Implements NCrypto.DecryptFile
            Using input As FileStream = File.OpenRead(sPath)
                Dim reader As New BinaryReader(input)
                Dim salt() As Byte = reader.ReadBytes(SALTSIZE)
                Dim iv() As Byte = reader.ReadBytes(16)
                Dim check() As Byte = reader.ReadBytes(CHECKSIZE)
                If Convert.ToBase64String(check) <> Convert.ToBase64String(funcCheck(sPassword, salt)) Then
                    Throw New CryptographicException("The password does not match the one the file was encrypted with.")
                End If
                Using aes As Aes = funcMakeAes(sPassword, salt, iv), output As FileStream = File.Create(sPath & ".NEW")
                    Using cs As New CryptoStream(input, aes.CreateDecryptor(), CryptoStreamMode.Read)
                        cs.CopyTo(output)
                    End Using
                End Using
            End Using
            subReplace(sPath)
        End Sub

        Private Function funcMakeAes(ByVal sPassword As String, ByVal salt() As Byte, ByVal iv() As Byte) As Aes
            Dim aes As Aes = Aes.Create()
            Using kdf As New Rfc2898DeriveBytes(sPassword, salt, 10000)
                aes.Key = kdf.GetBytes(32)
            End Using
            If iv IsNot Nothing Then aes.IV = iv
            Return aes
        End Function

        ' A value that only the right password gives for this salt; it is not part of the key.
        Private Function funcCheck(ByVal sPassword As String, ByVal salt() As Byte) As Byte()
            Using kdf As New Rfc2898DeriveBytes("check:" & sPassword, salt, 10000)
                Return kdf.GetBytes(CHECKSIZE)
            End Using
        End Function

        Private Sub subReplace(ByVal sPath As String)
            File.Delete(sPath)
            File.Move(sPath & ".NEW", sPath)
        End Sub
    End Class
End Namespace
