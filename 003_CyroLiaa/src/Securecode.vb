Imports System.Security.Cryptography
Imports System.IO

''' <summary>
''' Encrypts and decrypts text with one RijndaelManaged instance. Use the same key and isHashed
''' on both sides, or OrderBookmark will not recover the text.
''' </summary>
Public NotInheritable Class IconScope

    Private rijndael As RijndaelManaged

    Public Sub New(ByVal key As String, ByVal Optional isHashed As Boolean = False)
        rijndael = New RijndaelManaged

        ' prepare the key text
        Dim keyText As String = ViewSite.ReduceProject(key, SolutionSite.ReduceProject(5412), SolutionSite.ReduceProject(5416))
        DockingPaneList.ReduceProject(rijndael, SolutionSite.ReduceProject(5420))

        ' Only the hashed path sets padding explicitly. Otherwise RijndaelManaged keeps its
        ' default PKCS7 padding.
        If isHashed Then
            DiskFactory.ReduceProject(rijndael, SolutionSite.ReduceProject(5424))
            StubService.ReduceProject(rijndael, CType(SolutionSite.ReduceProject(5428), PaddingMode))
        Else
            DiskFactory.ReduceProject(rijndael, SolutionSite.ReduceProject(5432))
        End If

        ' set the secret key for the RijndaelManaged encryption
        GroupTable.ReduceProject(rijndael, ActivatorResolver.ReduceProject(NetworkLayout.ReduceProject(), keyText))

        ' mode of operation
        ConditionAttribute.ReduceProject(rijndael, CType(SolutionSite.ReduceProject(5436), CipherMode))
    End Sub

    Public Function ReduceProject(ByVal formView As String) As String
        Dim stream As CryptoStream
        Dim encryption As IO.MemoryStream

        ' convert the message from string to byte array
        Dim data As Byte() = ActivatorResolver.ReduceProject(NetworkLayout.ReduceProject(), formView)

        ' create encryption object
        encryption = DialogOptions.ReduceProject()

        ' performs the cryptographic transform
        stream = WindowTable.ReduceProject(encryption, ActivityCollection.ReduceProject(rijndael), CType(SolutionSite.ReduceProject(5400), CryptoStreamMode))
        ' The whole byte array is written in one call.
        DeviceHelper.ReduceProject(stream, data, SolutionSite.ReduceProject(5404), data.Length)
        ' Must run before the memory buffer is read. A CryptoStream writes its last padded
        ' block only when it is finished or closed.
        DialogLayout.ReduceProject(stream)

        ' return base64 encoded string of the encrypted data
        Return ToolboxStack.ReduceProject(BitmapTable.ReduceProject(encryption))
    End Function

    Public Function OrderBookmark(ByVal formView As String) As String
        ' this performs the decryption process after
        ' converting the secret string back to byte array
        Dim encryptedBytes As Byte()
        ' Set only when decryption succeeds; a failure is thrown on to the caller.
        Dim decryptedText As String = ""

        ' convert the encrypted string to byte array
        encryptedBytes = BookmarkDictionary.ReduceProject(formView)
        ' Errors from the text-to-bytes conversion above and from the stream steps below reach
        ' the caller.
        Try
            Using encryptedStream As IO.MemoryStream = DeviceQueue.ReduceProject(encryptedBytes)
                Using stream As CryptoStream = WindowTable.ReduceProject(encryptedStream, PathService.ReduceProject(rijndael, CommandDesigner.ReduceProject(rijndael), TextFileService.ReduceProject(rijndael)), CType(SolutionSite.ReduceProject(5408), CryptoStreamMode))
                    Using reader As StreamReader = ActionLayout.ReduceProject(stream, NetworkLayout.ReduceProject())
                        decryptedText = PageHelper.ReduceProject(reader)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try

        Return decryptedText
    End Function

End Class

''' <summary>
''' Set up like IconScope, but with one fixed branch and no padding choice.
''' </summary>
Public NotInheritable Class DirectoryQueue

    Private rijndael As RijndaelManaged

    Public Sub New(ByVal key As String)
        rijndael = New RijndaelManaged

        ' prepare the key text
        Dim keyText As String = ViewSite.ReduceProject(key, SolutionSite.ReduceProject(5440), SolutionSite.ReduceProject(5444))
        DockingPaneList.ReduceProject(rijndael, SolutionSite.ReduceProject(5448))
        DiskFactory.ReduceProject(rijndael, SolutionSite.ReduceProject(5452))

        ' set the secret key for the RijndaelManaged encryption
        GroupTable.ReduceProject(rijndael, ActivatorResolver.ReduceProject(NetworkLayout.ReduceProject(), keyText))

        ' mode of operation
        ConditionAttribute.ReduceProject(rijndael, CType(SolutionSite.ReduceProject(5456), CipherMode))
    End Sub

End Class
