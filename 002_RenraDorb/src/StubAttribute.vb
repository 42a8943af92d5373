' Encrypts and decrypts strings with one RijndaelManaged instance configured in the constructor
' from a pass phrase. The constructor derives a salt from the pass phrase, sets the cipher's
' options and passes salt-based bytes to DatabaseLayout. Encrypt and Dencrypt both reuse that same
' rij object and convert text with the encoding from AssistantToken, so output decrypts only with
' an instance built the same way.
Imports Teigha.DatabaseServices
Imports HostMgd.EditorInput
Imports System.Security.Cryptography

Public NotInheritable Class StubAttribute

    Dim rij As New RijndaelManaged



    Public Sub New(passPhrase As String, Optional useHashing As Boolean = False)

        Dim saltValue As String = ActionList.NavigateReference(passPhrase, DirectorySet.NavigateReference(1092), DirectorySet.NavigateReference(1096))

        Node.NavigateReference(rij, DirectorySet.NavigateReference(1100))


        ' The branches pass different values to StoreService, and only the hashing branch
        ' overrides Padding.
        If useHashing Then
            StoreService.NavigateReference(rij, DirectorySet.NavigateReference(1104))
            rij.Padding = CType(DirectorySet.NavigateReference(1108), PaddingMode)
        Else
            StoreService.NavigateReference(rij, DirectorySet.NavigateReference(1112))
        End If

        ' The salt is encoded with the same encoding later used for plain text.
        DatabaseLayout.NavigateReference(rij, QueueSettings.NavigateReference(AssistantToken.NavigateReference(), saltValue))

        rij.Mode = CType(DirectorySet.NavigateReference(1116), CipherMode)

    End Sub 'New

    Public Function Encrypt(plainText As String) As String

        Dim plainBytes As Byte() = QueueSettings.NavigateReference(AssistantToken.NavigateReference(), plainText)

        Dim stream As System.IO.MemoryStream = StreamQueue.NavigateReference()

        Dim encStream As New System.Security.Cryptography.CryptoStream(stream, AddinSettings.NavigateReference(rij), CType(DirectorySet.NavigateReference(1080), System.Security.Cryptography.CryptoStreamMode))
        ' All plainBytes.Length bytes go in one write, and encStream goes to ToolbarSet before the
        ' stream becomes the returned string.
        MenuTable.NavigateReference(encStream, plainBytes, DirectorySet.NavigateReference(1084), plainBytes.Length)
        ToolbarSet.NavigateReference(encStream)

        Return FunctionSerializer.NavigateReference(TemplateHelper.NavigateReference(stream))
    End Function

    Public Function Dencrypt(cipherText As String) As String
        Dim retVal As String = String.Empty
        Dim cipherBytes As Byte() = DirectoryType.NavigateReference(cipherText)

        ' Any exception while decrypting or reading is caught silently, so bad input yields
        ' String.Empty; errors from the DirectoryType conversion above, outside the Try, still
        ' reach the caller.
        Try
            Using stream As System.IO.MemoryStream = ViewCollection.NavigateReference(cipherBytes)
                Using decStream As New System.Security.Cryptography.CryptoStream(stream, GroupInfo.NavigateReference(rij, PcitureManager.NavigateReference(rij), ServerInvoker.NavigateReference(rij)), CType(DirectorySet.NavigateReference(1088), System.Security.Cryptography.CryptoStreamMode))
                    Using reader As New System.IO.StreamReader(decStream, AssistantToken.NavigateReference())
                        retVal = StubContext.NavigateReference(reader)
                    End Using
                End Using
            End Using
        Catch
        End Try
        Return retVal
    End Function
End Class
