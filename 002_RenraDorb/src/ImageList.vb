' Reads a resource stream and returns its payload bytes. A header value, once complemented,
' decides whether the payload is DES-decrypted (bit 2) and whether it is inflated with
' DeflateStream (bit 8); with neither, the remaining raw bytes are returned. For example, if the
' first value read is 245 (0xF5), its complement 0xFF0A has both bits set, so both steps run. The
' two shared MemoryStreams are reused as scratch buffers on every call, which is why the whole
' read runs under SyncLock on SyncTicket.
Imports System.IO
Imports System.Drawing
Imports System.Reflection

Friend Class ImageList

    Private Shared ReadOnly SyncTicket As Object
    Private Shared ReadOnly memData As System.IO.MemoryStream = Nothing
    Private Shared ReadOnly memUncompressed As System.IO.MemoryStream = Nothing
    ''' <summary>
    ''' These sentinels mean "size from the stream": the stream length for memData, and twice the
    ''' compressed length for memUncompressed.
    ''' </summary>
    Private Shared ReadOnly StreamContentsPreallocBytes As Integer = Integer.MaxValue
    Private Shared ReadOnly UncompressedPreallocBytes As Integer = Integer.MinValue

    Shared Sub New()
        memData = RegistryService.NavigateCondition(0)
        memUncompressed = RegistryService.NavigateCondition(0)
        SyncTicket = RegistrySerializer.NavigateCondition()
    End Sub

    ''' <summary>
    ''' Keeps the text before the first comma of the full name, so "Foo, Culture=neutral" becomes
    ''' "Foo". A name with no comma is returned whole.
    ''' </summary>
    Private Shared Function ComputeAssemblySimpleName(ByVal asm As Assembly) As String
        Dim strFullName As String
        strFullName = ActivitySerializer.NavigateCondition(asm)

        Dim ichFirstComma As Integer
        ichFirstComma = ClientSerializer.NavigateCondition(strFullName, ","c)
        If ichFirstComma >= 0 Then
            strFullName = DeviceHelper.NavigateCondition(strFullName, 0, ichFirstComma)
        End If

        Return strFullName
    End Function

    ''' <summary>
    ''' Looks up the token in both spellings and returns Nothing if it is absent or its value starts
    ''' with n or N. Otherwise it parses the next 16 characters as hex into a Long and turns them
    ''' into bytes via StoreQueue and IconContext. Any exception also yields Nothing.
    ''' </summary>
    Private Shared Function FetchBytesFromKeyToken(ByVal asm As Assembly) As Byte()

        Try
            Dim displayName As String
            displayName = ActivitySerializer.NavigateCondition(asm)
            Dim ichPKT As Integer
            ichPKT = OptionsList.NavigateCondition(displayName, "PublicKeyToken=")
            If ichPKT < 0 Then
                ichPKT = OptionsList.NavigateCondition(displayName, "publickeytoken=")
            End If
            If ichPKT < 0 Then
                Return Nothing
            End If

            ' Both spellings have the same length (15), so this skips past either one.
            ichPKT += "PublicKeyToken=".Length
            If SolutionProvider.NavigateCondition(displayName, ichPKT) = "n"c OrElse SolutionProvider.NavigateCondition(displayName, ichPKT) = "N"c Then
                Return Nothing
            End If

            Dim strPKT As String
            strPKT = DeviceHelper.NavigateCondition(displayName, ichPKT, 16)

            Dim PKTHi As Long = ReferenceList.NavigateCondition(strPKT, System.Globalization.NumberStyles.HexNumber)
            Dim tok As Byte() = StoreQueue.NavigateCondition(PKTHi)
            IconContext.NavigateCondition(tok)
            Return tok
        Catch
        End Try
        Return Nothing
    End Function


    Friend Shared Function NavigateCondition(ByVal id As SByte, ByVal Stream As System.IO.Stream) As Byte()

        SyncLock SyncTicket
            Dim ss As System.IO.Stream
            Dim ms As System.IO.MemoryStream = Nothing
            Dim streamInfo As UShort
            ss = Stream

            streamInfo = CUShort(TextFileList.NavigateCondition(Stream))
            streamInfo = Not streamInfo

            Dim i As Integer
            ' Two more header values are read and discarded so the stream is positioned at the key
            ' material.
            For i = 1 To 2
                Dim b As Integer
                b = TextFileList.NavigateCondition(Stream)

            Next

            If (streamInfo And 2) <> 0 Then
                Dim crypt0 As System.Security.Cryptography.DESCryptoServiceProvider
                crypt0 = AspectInfo.NavigateCondition()
                Dim SEED As [Byte]()
                ReDim SEED(7)

                ' Each read asks for exactly 8 bytes, matching DES's 8-byte block and key sizes.
                ' The first block goes to SymbolLoader and the second, IDBytes, to
                ' ProcessDictionary.
                i = OutlineLoader.NavigateCondition(Stream, SEED, 0, 8)
                SymbolLoader.NavigateCondition(crypt0, SEED)
                Dim IDBytes As [Byte]()
                ReDim IDBytes(7)

                i = OutlineLoader.NavigateCondition(Stream, IDBytes, 0, 8)

                Dim bFullZeroes As Boolean
                bFullZeroes = True
                For Each b As Byte In IDBytes
                    If b <> 0 Then
                        bFullZeroes = False
                        Exit For
                    End If
                Next
                If bFullZeroes Then
                    IDBytes = FetchBytesFromKeyToken(Icon.NavigateCondition())
                End If

                ProcessDictionary.NavigateCondition(crypt0, IDBytes)

                ' The buffer is allocated only when missing, sized from the stream length while
                ' the sentinel holds.
                If memData Is Nothing Then
                    If StreamContentsPreallocBytes = Integer.MaxValue Then
                        ImageSite.NavigateCondition(memData, CInt(Condition.NavigateCondition(Stream)))
                    Else
                        ImageSite.NavigateCondition(memData, StreamContentsPreallocBytes)
                    End If
                End If

                ' Rewinding to 0 makes each call write its output from the start of the shared
                ' buffer.
                GroupService.NavigateCondition(memData, 0L)

                Dim cstream As System.Security.Cryptography.ICryptoTransform
                cstream = ComponentStream.NavigateCondition(crypt0)

                Dim stride As Integer
                stride = TemplateLayout.NavigateCondition(cstream)
                Dim outputSize As Integer = Bookmark.NavigateCondition(cstream)
                ' OutBytes receives the encrypted input read from the stream and InBytes the
                ' transformed output, so the names run opposite to their roles.
                Dim InBytes(Bookmark.NavigateCondition(cstream) - 1) As [Byte], OutBytes(TemplateLayout.NavigateCondition(cstream) - 1) As [Byte]
                Dim offset As Integer
                offset = CType(LineDesigner.NavigateCondition(Stream), Integer)
                ' Full strides are transformed only while one more stride still fits strictly
                ' before the end, which always leaves a final chunk for the tail transform. For
                ' example, with stride 8, starting offset 3 and length 27, chunks are read at 3
                ' and 11, and the last 8 bytes go to the tail.
                While offset + stride < Condition.NavigateCondition(Stream)
                    i = OutlineLoader.NavigateCondition(Stream, OutBytes, 0, stride)
                    Dim len As Integer
                    len = RegistryStack.NavigateCondition(cstream, OutBytes, 0, stride, InBytes, 0)
                    ToolbarProvider.NavigateCondition(memData, InBytes, 0, len)

                    offset += stride
                End While
                i = OutlineLoader.NavigateCondition(Stream, OutBytes, 0, CType(Condition.NavigateCondition(Stream) - offset, Integer))
                Dim TailOut As [Byte]() = RegistryHelper.NavigateCondition(cstream, OutBytes, 0, CType(Condition.NavigateCondition(Stream) - offset, Integer))
                ToolbarProvider.NavigateCondition(memData, TailOut, 0, TailOut.Length)

                ' ss is switched to the decrypted buffer and rewound, so that decompression reads
                ' plaintext rather than the original stream.
                ss = memData
                GroupService.NavigateCondition(ss, 0L)

                ms = memData
            End If

            'decompress it:
            If (streamInfo And 8) <> 0 Then
                Try
                    If memUncompressed Is Nothing Then
                        If UncompressedPreallocBytes = Integer.MinValue Then
                            ImageSite.NavigateCondition(memUncompressed, CType(Condition.NavigateCondition(ss), Integer) * 2)
                        Else
                            ImageSite.NavigateCondition(memUncompressed, UncompressedPreallocBytes)
                        End If
                    End If

                    GroupService.NavigateCondition(memUncompressed, 0L)

                    Dim temp As System.IO.Compression.DeflateStream
                    temp = StoreDictionary.NavigateCondition(ss, System.IO.Compression.CompressionMode.Decompress)
                    Dim buf(999) As Byte, n As Integer
                    Do
                        ' The loop continues only while a read fills all 1000 bytes; any shorter
                        ' read, including 0 at the end, stops it.
                        n = OutlineLoader.NavigateCondition(temp, buf, 0, 1000)
                        If n > 0 Then
                            ToolbarProvider.NavigateCondition(memUncompressed, buf, 0, n)
                        End If
                    Loop While n >= 1000
                    ' Any exception during inflation is swallowed, and ms keeps its earlier value:
                    ' the decrypted buffer, or Nothing, which leads to the raw path.
                    ms = memUncompressed
                Catch
                End Try
            End If

            ' If we get here, either there is no decompressor support for this
            ' stream, or everything went well and we just want the contents.
            If ms IsNot Nothing Then
                Return ActionEventArgs.NavigateCondition(ms)
            Else
                ' Just get the original stream contents.
                Dim data As Byte()
                ' The upper bound is length minus position minus 1, giving exactly the remaining
                ' bytes; for example, length 100 at position 4 gives 96 bytes.
                ReDim data(CType(Condition.NavigateCondition(Stream) - LineDesigner.NavigateCondition(Stream) - 1, Integer))
                i = OutlineLoader.NavigateCondition(Stream, data, 0, data.Length)
                Return data
            End If
        End SyncLock
    End Function

End Class
