Imports IO = System.IO
Imports System.Security.Cryptography
Imports System.Text

Public NotInheritable Class AspectDictionary
    'Created to be a dedicated class to encrpt and decrypt information
    'Easy way to pass information to application.

    Private RM As New System.Security.Cryptography.RijndaelManaged
    Public Sub New(ByVal Pass As String, Optional ByVal IsPassORKEY As Boolean = False)


        'Code to use a pass or Key in rijndale Encrpytion
        'Both  pass and key do the same

        Dim KeyText As String = Pass.Substring(0, 32)

        RM.BlockSize = 128

        If IsPassORKEY Then
            RM.KeySize = 128
            RM.Padding = PaddingMode.ISO10126 'Copied these from elsewhere, havent really messed with them...
        Else
            RM.KeySize = 256
        End If

        RM.Key = System.Text.Encoding.UTF8.GetBytes(KeyText)

        RM.Mode = CipherMode.CBC
    End Sub

    Public Function Encrypt(ByVal StringTo As String) As String
        Dim CS As CryptoStream
        Dim MS As IO.MemoryStream

        Dim StringBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(StringTo)
        'Encrypt from Byte Eachy time.

        MS = New IO.MemoryStream
        CS = New CryptoStream(MS, RM.CreateEncryptor, CryptoStreamMode.Write)

        CS.Write(StringBytes, 0, StringBytes.Length)
        CS.FlushFinalBlock()

        Return Convert.ToBase64String(MS.ToArray)
        'Return it as you expect it to be, a simple String
    End Function

    Public Function Decrypt(ByVal StringTo As String) As String
        Dim StringBytes As Byte()
        Dim OUTSTR As String = ""

        StringBytes = Convert.FromBase64String(StringTo)

        Try
            Using StringMS As New IO.MemoryStream(StringBytes)
                Using C As New CryptoStream(StringMS, RM.CreateDecryptor(RM.Key, RM.IV), CryptoStreamMode.Read)
                    Using SR As New IO.StreamReader(C, System.Text.Encoding.UTF8)
                        OUTSTR = SR.ReadToEnd
                    End Using
                End Using
            End Using
        Catch ex As Exception
            'if you choose to do some writing, thats where you can do it.
        End Try

        Return OUTSTR
    End Function

End Class
