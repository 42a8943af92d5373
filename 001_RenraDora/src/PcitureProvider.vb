Imports System.Reflection
Imports System.IO
Imports System.Security.Cryptography
Imports System.IO.Compression

' Helper class for decrypting and decompressing data
Friend Class PcitureProvider

  ' Buffers for decrypt and decompress data
  Private Shared ReadOnly gBufForDecrypt As System.IO.MemoryStream = Nothing
  Private Shared ReadOnly gBufForDecompress As System.IO.MemoryStream = Nothing
  Private Shared ReadOnly gDefaultBufferSize As Integer = Integer.MaxValue      ' default buffer size in bytes
  Private Shared ReadOnly logSet As Integer = Integer.MinValue      ' default buffer size in bytes
  Private Shared ReadOnly lockInitialized As Object

  Shared Sub New()
    gBufForDecrypt = PartitionScope.ReduceProject(0)
    gBufForDecompress = PartitionScope.ReduceProject(0)
    lockInitialized = ConnectionOptions.ReduceProject()
  End Sub

  Public Sub New()
  End Sub

  ' Extract assembly name as string
  Private Shared Function ReduceProject(ByVal aglm As [Assembly]) As String
    Dim name As String = PluginLayout.ReduceProject(aglm)
    Dim ds As Integer = CommandList.ReduceProject(name, ","c)
    If ds >= 0 Then
      name = NetworkManager.ReduceProject(name, 0, ds)
    End If

    Return name
  End Function

  ' Extract public key token as bytes
  Private Shared Function GetPublicKeyToken(ByVal aglm As [Assembly]) As Byte()
    Try
      Dim name As String = PluginLayout.ReduceProject(aglm)
      Dim ds As Integer = DatabaseSite.ReduceProject(name, "PublicKeyToken=")

      If ds < 0 Then
        ds = DatabaseSite.ReduceProject(name, "publickeytoken=")
      End If
      If ds < 0 Then
        Return Nothing
      End If

      ds += 15

      If ImageProvider.ReduceProject(name, ds) = "n"c OrElse ImageProvider.ReduceProject(name, ds) = "N"c Then
        Return Nothing
      End If
      Dim igh As String = NetworkManager.ReduceProject(name, ds, 16)
      Dim ahh As Long = GroupType.ReduceProject(igh, System.Globalization.NumberStyles.HexNumber)

      Dim res As Byte() = TemplateInvoker.ReduceProject(ahh)

      StubScope.ReduceProject(res)
      Return res
    Catch
    End Try

    Return Nothing
  End Function

  Friend Shared Function ReduceProject(ByVal kind As SByte, ByVal source As System.IO.Stream) As Byte()

    ' This method decrypt and decompress data if necessary. 
    ' After this, data are returned as result.
    SyncLock lockInitialized ' Buffers synchronization

      Dim si As System.IO.Stream = source
      Dim Result As System.IO.MemoryStream = Nothing

      ' Read file flags
      Dim ag As UInt16 = CUShort(ToolboxSerializer.ReduceProject(source))
      ag = Not ag		' invert bits
      For i As Integer = 1 To 2
        ' Here we just read remained data. We haven't
        ' use it now. The only value is shifting the stream position
        Dim ef As Integer = ToolboxSerializer.ReduceProject(source)
      Next i

      If (ag And 2US) <> 0 Then
        ' Data are encrypted using DES

        Dim desLib As DESCryptoServiceProvider = AssistantList.ReduceProject()

        ' Read IV from stream
        Dim zh As Byte() = New Byte(7) {}
        Dim zzt As Integer = ActivityQueue.ReduceProject(source, zh, 0, 8)

        ContextConverter.ReduceProject(desLib, zh)

        ' Read key from stream
        Dim ze As Byte() = New Byte(7) {}
        Dim zzt0 As Integer = ActivityQueue.ReduceProject(source, ze, 0, 8)

        Dim ead As Boolean = True
        For Each zb As Byte In ze
          If zb <> 0 Then
            ead = False
            Exit For
          End If
        Next
        If ead Then
          ze = GetPublicKeyToken(DirectoryResolver.ReduceProject())
        End If

        DirectorySite.ReduceProject(desLib, ze)

        ' Decrypt data
        If gBufForDecrypt Is Nothing Then
          If gDefaultBufferSize = Integer.MaxValue Then
            DiskDesigner.ReduceProject(gBufForDecrypt, CInt(DirectoryHelper.ReduceProject(source)))
          Else
            DiskDesigner.ReduceProject(gBufForDecrypt, gDefaultBufferSize)
          End If
        End If
        ViewSet.ReduceProject(gBufForDecrypt, 0L)

        Dim cryptor As ICryptoTransform = MenuItemScope.ReduceProject(desLib)

        ' Create some temporary buffers
        Dim bufsize As Integer = ComponentService.ReduceProject(cryptor)
        Dim un0 As Integer = ConnectionCollection.ReduceProject(cryptor)
        Dim decBuf As Byte() = New Byte(ConnectionCollection.ReduceProject(cryptor) - 1) {}
        Dim encBuf As Byte() = New Byte(ComponentService.ReduceProject(cryptor) - 1) {}

        ' Start decryption
        Dim nnnb As Integer = CInt(DialogProvider.ReduceProject(source))

        While nnnb + bufsize < DirectoryHelper.ReduceProject(source)
          Dim readCount As Integer = ActivityQueue.ReduceProject(source, encBuf, 0, bufsize)
          Dim decsize As Integer = PcitureList.ReduceProject(cryptor, encBuf, 0, bufsize, decBuf, 0)
          FunctionToken.ReduceProject(gBufForDecrypt, decBuf, 0, decsize)

          ' Increment processed data
          nnnb += bufsize
        End While

        ' Decrypt the last part of the data
        Dim lastRead As Integer = ActivityQueue.ReduceProject(source, encBuf, 0, CInt(DirectoryHelper.ReduceProject(source) - nnnb))
        Dim decleft As Byte() = MemoryTable.ReduceProject(cryptor, encBuf, 0, CInt(DirectoryHelper.ReduceProject(source) - nnnb))
        FunctionToken.ReduceProject(gBufForDecrypt, decleft, 0, decleft.Length)

        ' Setup data stream with buffer
        si = gBufForDecrypt
        ViewSet.ReduceProject(si, 0L)

        ' Setup resulting stream
        Result = gBufForDecrypt
      End If

      If (ag And 8US) <> 0 Then
        ' Data are compressed
        Try
          If gBufForDecompress Is Nothing Then
            If logSet = Integer.MinValue Then
              DiskDesigner.ReduceProject(gBufForDecompress, CInt(DirectoryHelper.ReduceProject(si)) * 2)
            Else
              DiskDesigner.ReduceProject(gBufForDecompress, logSet)
            End If
          End If
          ViewSet.ReduceProject(gBufForDecompress, 0L)

          Dim zip As DeflateStream = GroupDictionary.ReduceProject(si, CompressionMode.Decompress)
          Dim chunkSize As Integer = 1000
          Dim chunk As Byte() = New Byte(chunkSize - 1) {}
          Dim readCount As Integer
          Do
            readCount = ActivityQueue.ReduceProject(zip, chunk, 0, chunkSize)
            If readCount > 0 Then
              FunctionToken.ReduceProject(gBufForDecompress, chunk, 0, readCount)
            End If
          Loop While readCount >= chunkSize

          Result = gBufForDecompress
        Catch ex As Exception
        End Try
      End If

      If Result IsNot Nothing Then
        ' Decrypted or decompressed stream
        Return MenuDesigner.ReduceProject(Result)

      Else
        Dim data As Byte() = New Byte(CInt(DirectoryHelper.ReduceProject(source) - DialogProvider.ReduceProject(source) - 1)) {}
        Dim res As System.Int32 = ActivityQueue.ReduceProject(source, data, 0, data.Length)
        Return data
      End If
    End SyncLock
  End Function

End Class
