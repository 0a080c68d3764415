' Stand-in for the maker's QUARITIX.Crypto library (QUARITIXStringAndFileCrypto), which can't be had.
' Written from its callers only: AES-256 (CBC) with a key derived from the password by
' Rfc2898DeriveBytes, which also gives a check value for the password; the Base64 output carries
' salt, check value, IV and cipher. A wrong password or a text that is no such cipher throws
' (FormatException or CryptographicException).
Namespace QUARITIX.Crypto
    Public Class QUARITIXStringAndFileCrypto
        Private Const Iterations As Integer = 10000
        Private Const Head As Integer = 48 ' salt, password check, IV: 16 bytes each

        Public Shared Function Encrypt(ByVal text As String, ByVal password As String) As String
            Dim salt(15) As Byte
            Using rng As New RNGCryptoServiceProvider()
                rng.GetBytes(salt)
            End Using
            Dim check As Byte() = Nothing
            Using algo As Aes = CreateAes(password, salt, check)
                algo.GenerateIV()
                Dim plain As Byte() = Encoding.UTF8.GetBytes(If(text, ""))
                Dim cipher As Byte()
                Using enc As ICryptoTransform = algo.CreateEncryptor()
                    cipher = enc.TransformFinalBlock(plain, 0, plain.Length)
                End Using
                Dim all(Head + cipher.Length - 1) As Byte
                Buffer.BlockCopy(salt, 0, all, 0, 16)
                Buffer.BlockCopy(check, 0, all, 16, 16)
                Buffer.BlockCopy(algo.IV, 0, all, 32, 16)
                Buffer.BlockCopy(cipher, 0, all, Head, cipher.Length)
                Return Convert.ToBase64String(all)
            End Using
        End Function

        Public Shared Function Decrypt(ByVal text As String, ByVal password As String) As String
            Dim all As Byte() = Convert.FromBase64String(text)
            If all.Length < Head + 16 OrElse all.Length Mod 16 <> 0 Then
                Throw New CryptographicException("The text is no cipher of this library.")
            End If
            Dim salt(15) As Byte, iv(15) As Byte, check As Byte() = Nothing
            Buffer.BlockCopy(all, 0, salt, 0, 16)
            Buffer.BlockCopy(all, 32, iv, 0, 16)
            Using algo As Aes = CreateAes(password, salt, check)
                For i As Integer = 0 To 15
                    If all(16 + i) <> check(i) Then Throw New CryptographicException("Wrong password.")
                Next
                algo.IV = iv
                Using dec As ICryptoTransform = algo.CreateDecryptor()
                    Dim plain As Byte() = dec.TransformFinalBlock(all, Head, all.Length - Head)
                    Return Encoding.UTF8.GetString(plain)
                End Using
            End Using
        End Function

        Private Shared Function CreateAes(ByVal password As String, ByVal salt As Byte(), ByRef check As Byte()) As Aes
            Dim algo As Aes = Aes.Create()
            algo.Mode = CipherMode.CBC
            algo.Padding = PaddingMode.PKCS7
            Using kdf As New Rfc2898DeriveBytes(If(password, ""), salt, Iterations)
                algo.Key = kdf.GetBytes(32)
                check = kdf.GetBytes(16)
            End Using
            Return algo
        End Function
    End Class
End Namespace
