Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Namespace DaldaTor
''' <summary>
''' Encrypts text to Base64 and back with a Rijndael cipher in ECB mode, keyed from the first 16
''' characters of a string. The constructor fixes the key, block size and padding once, and both
''' methods share that cipher, so decryption needs an instance built with the same key and is256
''' flag.
''' </summary>
Public NotInheritable Class Simple3Des

    Private cipher As New RijndaelManaged

    Public Sub New(ByVal key As String, Optional ByVal is256 As Boolean = False)
        ' A key shorter than 16 characters throws here.
        Dim str As String = key.Substring(0, 16)
        cipher.KeySize = 256

        If is256 Then
            cipher.BlockSize = 256
            cipher.Padding = PaddingMode.Zeros
        Else
            cipher.BlockSize = 128
        End If

        ' Sixteen ASCII characters give 16 bytes, which leaves a 128-bit key even though KeySize
        ' was set to 256.
        cipher.Key = System.Text.Encoding.UTF8.GetBytes(str)
        ' ECB uses no IV, so the IV passed when decrypting has no effect.
        cipher.Mode = CipherMode.ECB

    End Sub

    Public Function EncryptData(ByVal plaintext As String) As String

        Dim plaintextbytes As Byte() = System.Text.Encoding.UTF8.GetBytes(plaintext)
        Dim ms = New System.IO.MemoryStream()
        Dim encStream = New CryptoStream(ms, cipher.CreateEncryptor(), CryptoStreamMode.Write)
        encStream.Write(plaintextbytes, 0, plaintextbytes.Length)
        ' This writes the final padded block, so the stream holds the whole ciphertext.
        encStream.FlushFinalBlock()

        Return Convert.ToBase64String(ms.ToArray)

    End Function

    Public Function DecryptData(ByVal encryptedtext As String) As String
        ' Bad Base64 throws to the caller, but a decryption failure returns an empty string.
        Dim encryptedbytes As Byte() = Convert.FromBase64String(encryptedtext)
        Dim strReturnValue As String = ""

        Try

            Using ms = New System.IO.MemoryStream(encryptedbytes)
                Using decStream = New CryptoStream(ms, cipher.CreateDecryptor(cipher.Key, cipher.IV), CryptoStreamMode.Read)
                    Using plainStream = New StreamReader(decStream, Encoding.UTF8)
                        strReturnValue = plainStream.ReadToEnd()
                    End Using
                End Using
            End Using

        Catch

        End Try

        Return strReturnValue

    End Function

End Class

''' <summary>
''' This sets the same key, block size and mode as Simple3Des with is256 False.
''' </summary>
Public NotInheritable Class Simple3DesOp

    Private cipher As New RijndaelManaged

    Public Sub New(ByVal key As String)
        Dim str As String = key.Substring(0, 16)
        cipher.KeySize = 256
        cipher.BlockSize = 128
        cipher.Key = System.Text.Encoding.UTF8.GetBytes(str)
        cipher.Mode = CipherMode.ECB

    End Sub


End Class
End Namespace
