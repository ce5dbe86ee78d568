Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Namespace Global.AESCore
    Public Module AESUtility
        Public Enum Mode
            Encrypt
            Decrypt
        End Enum

        ''' <summary>
        ''' The salt is fixed, so the same name always derives the same key and IV, and decryption
        ''' can rebuild the encryption key from the name alone.
        ''' </summary>
        Private ReadOnly Salt As Byte() = New Byte(7) {&H47, &H61, &H72, &H62, &H65, &H4E, &H6F, &H72}

        'AES 256 file encryption and decryption, keyed from the name
        Public Function FileProcess(sFullFilePath As String, name As String, processMode As Mode) As Byte()
            Dim content As Byte() = File.ReadAllBytes(sFullFilePath)
            Using aes As Aes = Aes.Create(), keyMaker As New Rfc2898DeriveBytes(name, Salt)
                ' The key and IV come from one derivation stream in this order: first 32 bytes,
                ' then the next 16. Swapping the two calls would change both and leave files
                ' encrypted earlier undecryptable.
                aes.Key = keyMaker.GetBytes(32)
                aes.IV = keyMaker.GetBytes(16)
                Dim transformer As ICryptoTransform = If(processMode = Mode.Encrypt, aes.CreateEncryptor(), aes.CreateDecryptor())
                Return transformer.TransformFinalBlock(content, 0, content.Length)
            End Using
        End Function

        'hex SHA-1: 40 characters that are safe in a file name
        Public Function GetHash(bytes As Byte()) As String
            Using sha As SHA1 = SHA1.Create()
                ' BitConverter writes uppercase byte pairs joined by dashes, so removing the
                ' dashes leaves 40 characters of 0-9 and A-F.
                Return BitConverter.ToString(sha.ComputeHash(bytes)).Replace("-", "")
            End Using
        End Function

        'a 24 character TripleDES key text for the name
        Public Function GetKey(name As String) As String
            Return GetHash(Encoding.UTF8.GetBytes(name)).Substring(0, 24)
        End Function
    End Module
End Namespace
