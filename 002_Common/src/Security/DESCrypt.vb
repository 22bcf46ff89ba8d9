Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Security.Cryptography

    ''' <summary>
    ''' 文字列のDES暗号化・復号（鍵はパスワードから作成）
    ''' </summary>
    Public Class DESCrypt

        Public Shared Function EncryptString(plain As String, password As String) As String
            ' Both directions derive key and IV through SetKey, so decryption needs the exact
            ' password used to encrypt.
            Using des As New DESCryptoServiceProvider()
                SetKey(des, password)
                Dim data As Byte() = Encoding.UTF8.GetBytes(plain)
                Using ms As New MemoryStream()
                    ' Disposing the CryptoStream at End Using writes the final padded block, so ms
                    ' is read only after it closes.
                    Using cs As New CryptoStream(ms, des.CreateEncryptor(), CryptoStreamMode.Write)
                        cs.Write(data, 0, data.Length)
                    End Using
                    ' The cipher bytes are returned as Base64 so they can be stored as text.
                    Return Convert.ToBase64String(ms.ToArray())
                End Using
            End Using
        End Function

        ''' <summary>
        ''' 暗号文かパスワードが合わない場合は例外
        ''' </summary>
        Public Shared Function DecryptString(cipher As String, password As String) As String
            Using des As New DESCryptoServiceProvider()
                SetKey(des, password)
                ' Throws FormatException when the input is not valid Base64.
                Dim data As Byte() = Convert.FromBase64String(cipher)
                Using ms As New MemoryStream()
                    ' A wrong password or damaged data usually fails when padding is checked as
                    ' this stream closes, which throws CryptographicException.
                    Using cs As New CryptoStream(ms, des.CreateDecryptor(), CryptoStreamMode.Write)
                        cs.Write(data, 0, data.Length)
                    End Using
                    ' The encoding throws on invalid byte sequences, so a bad decryption fails
                    ' instead of returning garbled text.
                    Return New UTF8Encoding(False, True).GetString(ms.ToArray())
                End Using
            End Using
        End Function

        ' パスワードのハッシュから鍵と初期化ベクタを作成
        Private Shared Sub SetKey(des As DES, password As String)
            ' The 32-byte SHA-256 hash of the UTF-8 password supplies both values.
            Using sha As New SHA256Managed()
                Dim hash As Byte() = sha.ComputeHash(Encoding.UTF8.GetBytes(password))
                ' Bytes 0 to 7 become the 8-byte DES key.
                des.Key = hash.Take(8).ToArray()
                ' Bytes 8 to 15 become the IV, so the same password always gives the same key and
                ' IV.
                des.IV = hash.Skip(8).Take(8).ToArray()
            End Using
        End Sub

    End Class

End Namespace
