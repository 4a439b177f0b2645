Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace ISH_Backup_Crypto
    ''' <summary>
    ''' AES-256 in CBC mode with PKCS7 padding; key and IV are derived from a text.
    ''' </summary>
    Public Class ISH_Backup_Crypto
        Public Enum EnOrDeCrypt
            Encrypt
            Decrypt
        End Enum

        ''' <summary>
        ''' SHA-256 of the UTF-8 text: 32 bytes, an AES-256 key.
        ''' </summary>
        Public Function CreateKey(Text As String) As Byte()
            Using sha As SHA256 = SHA256.Create()
                Return sha.ComputeHash(Encoding.UTF8.GetBytes(Text))
            End Using
        End Function

        ''' <summary>
        ''' MD5 of the UTF-8 text: 16 bytes, one AES block.
        ''' </summary>
        Public Function CreateIV(Text As String) As Byte()
            Using md As MD5 = MD5.Create()
                Return md.ComputeHash(Encoding.UTF8.GetBytes(Text))
            End Using
        End Function

        ''' <summary>
        ''' Transforms the whole array; without a key the data comes back unchanged.
        ''' </summary>
        Public Function EncryptBytes(Data As Byte(), Key As Byte(), IV As Byte(), Mode As EnOrDeCrypt) As Byte()
            If Key Is Nothing Then
                Return Data
            End If
            Using aes As Aes = Aes.Create()
                aes.Mode = CipherMode.CBC
                aes.Padding = PaddingMode.PKCS7
                Using transform As ICryptoTransform = If(Mode = EnOrDeCrypt.Encrypt, aes.CreateEncryptor(Key, IV), aes.CreateDecryptor(Key, IV))
                    Return transform.TransformFinalBlock(Data, 0, Data.Length)
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Writes the transformed InFile to OutFile, replacing it.
        ''' </summary>
        Public Sub EncryptOrDecryptFile(InFile As String, OutFile As String, Key As Byte(), IV As Byte(), Mode As EnOrDeCrypt)
            File.WriteAllBytes(OutFile, EncryptBytes(File.ReadAllBytes(InFile), Key, IV, Mode))
        End Sub
    End Class
End Namespace
