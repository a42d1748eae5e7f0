Imports System.IO
Imports System.Linq
Imports System.Security.Cryptography

Namespace Passwordstate

    Public Class Crypto

        ''' <summary>
        ''' Reverses the page links' encoding of a value: two hexadecimal digits a character, each
        ''' character XORed with the key's characters in turn.
        ''' </summary>
        Public Shared Function XORDecryption(ByVal Key As String, ByVal EncryptedText As String) As String
            Dim result As New Text.StringBuilder
            For i As Integer = 0 To EncryptedText.Length \ 2 - 1
                result.Append(ChrW(Convert.ToInt32(EncryptedText.Substring(i * 2, 2), 16) Xor AscW(Key(i Mod Key.Length))))
            Next
            Return result.ToString()
        End Function

        ''' <summary>AES with the installation's key from the settings; the random IV leads the result.</summary>
        Public Shared Function AES_Encrypt(ByVal PlainText As String) As Byte()
            Dim keyHex As String = QueryTable("SELECT EncryptionKey FROM [Settings]").Rows(0)("EncryptionKey").ToString()
            Using objAes As Aes = Aes.Create(), stream As New MemoryStream
                objAes.Key = Enumerable.Range(0, keyHex.Length \ 2).Select(Function(i) Convert.ToByte(keyHex.Substring(i * 2, 2), 16)).ToArray()
                stream.Write(objAes.IV, 0, objAes.IV.Length)
                Using cryptoStream As New CryptoStream(stream, objAes.CreateEncryptor(), CryptoStreamMode.Write)
                    Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(PlainText)
                    cryptoStream.Write(bytes, 0, bytes.Length)
                End Using
                Return stream.ToArray()
            End Using
        End Function

        Public Shared Function ToHexString(ByVal Bytes As Byte()) As String
            Return BitConverter.ToString(Bytes).Replace("-", "")
        End Function

    End Class

End Namespace
