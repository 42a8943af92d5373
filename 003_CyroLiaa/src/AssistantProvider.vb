Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Reflection
' Extracts resource data from a stream; the data may be DES encrypted and deflate compressed.
Class AssistantProvider

    ''' <summary>
    ''' lockInitialized is the SyncLock object for ReduceProject. decryptBuffer and inflateBuffer
    ''' are shared across calls, so two readers must not fill them at once.
    ''' </summary>
    Private Shared ReadOnly lockInitialized As Object
    Private Shared ReadOnly decryptCapacity As Integer
    Private Shared ReadOnly logSet As Integer
    Private Shared ReadOnly decryptBuffer As IO.MemoryStream
    Private Shared ReadOnly inflateBuffer As IO.MemoryStream

    ''' <summary>
    ''' decryptCapacity at MaxValue and logSet at MinValue mean "size the buffer from the stream
    ''' length". Both are set only here.
    ''' </summary>
    Shared Sub New()
        decryptBuffer = Nothing
        inflateBuffer = Nothing
        decryptCapacity = Integer.MaxValue
        logSet = Integer.MinValue
        ' The Is Nothing checks in ReduceProject size a buffer only if these calls returned
        ' Nothing.
        decryptBuffer = FunctionSiteDatabaseLayout.ReduceProject(0)
        inflateBuffer = FunctionSiteDatabaseLayout.ReduceProject(0)

        lockInitialized = ActionTable.ReduceProject()
    End Sub


    ''' <summary>
    ''' Returns the assembly name up to its first comma, or the whole name when there is no comma.
    ''' </summary>
    Private Shared Function ReduceProject(ByVal asm As Assembly) As String
        Dim name As String = AssemblyProviderDatabaseLayout.ReduceProject(asm)
        Dim pos As Integer = ConnectionDictionary.ReduceProject(name, ","c)
        If pos >= 0 Then
            name = ViewSite.ReduceProject(name, 0, pos)
        End If
        Return name
    End Function

    ''' <summary>
    ''' Returns Nothing when the full name has no token, when the token is "null", or on any parse
    ''' error.
    ''' </summary>
    Private Shared Function GetPublicKeyToken(ByVal asm As Assembly) As Byte()
        Try
            Dim fullName As String = AssemblyProviderDatabaseLayout.ReduceProject(asm)
            Dim pos As Integer = RegistryDesigner.ReduceProject(fullName, "PublicKeyToken=")
            If pos < 0 Then
                pos = RegistryDesigner.ReduceProject(fullName, "publickeytoken=")
            End If
            If pos < 0 Then Return Nothing
            ' 15 is the length of "PublicKeyToken=", so pos now points at the first hex digit.
            pos += 15
            If BookmarkLoader.ReduceProject(fullName, pos) = "n"c OrElse BookmarkLoader.ReduceProject(fullName, pos) = "N"c Then Return Nothing
            Dim tokenHex As String = ViewSite.ReduceProject(fullName, pos, 16)
            Dim token As Long = IconDictionaryDatabaseLayout.ReduceProject(tokenHex, Globalization.NumberStyles.HexNumber)
            Dim tokenBytes As Byte() = IconInfoDatabaseLayout.ReduceProject(token)
            AspectListDatabaseLayout.ReduceProject(tokenBytes)

            Return tokenBytes
        Catch
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Header layout: one flag value stored inverted, then two values that are read and ignored.
    ''' Bit &amp;H2 means decrypt and &amp;H8 means decompress. With neither bit set, the rest of
    ''' the stream is returned unchanged.
    ''' </summary>
    Friend Shared Function ReduceProject(ByVal isNeedDecrypt As SByte, ByVal ss As Stream) As Byte()
        SyncLock lockInitialized
            Dim output As Stream = ss
            Dim tmms As IO.MemoryStream = Nothing
            Dim pass As UInt16 = CUShort(ComponentEventArgsDatabaseLayout.ReduceProject(ss))
            ' For example, a stored &HFFF5 inverts to &H000A, which sets both &H2 and &H8.
            pass = Not pass
            ' Read pass flags
            For i As Integer = 1 To 2
                ' Unused, but these reads must stay so the stream reaches the IV.
                Dim val As Integer = ComponentEventArgsDatabaseLayout.ReduceProject(ss)
            Next
            ' Decrypt if password flag is non-zero
            If (pass And &H2) <> 0 Then
                Dim des As DESCryptoServiceProvider = SymbolLoaderDatabaseLayout.ReduceProject()
                ' The IV and then the key, 8 bytes each, follow the header in that order.
                Dim iv As Byte() = New Byte(7) {}
                Dim events As Integer = PackageConverterDatabaseLayout.ReduceProject(ss, iv, 0, 8)
                ReferenceScopeDatabaseLayout.ReduceProject(des, iv)

                Dim key As Byte() = New Byte(7) {}
                Dim fn As Integer = PackageConverterDatabaseLayout.ReduceProject(ss, key, 0, 8)
                Dim isZero As Boolean = True
                For Each b As Byte In key
                    If b <> 0 Then
                        isZero = False
                        Exit For
                    End If
                Next
                ' When the stored key is all zeros, the ActionService assembly's public key token
                ' is used instead. That token is Nothing if the assembly has no token.
                If isZero Then
                    key = GetPublicKeyToken(ActionService.ReduceProject())
                End If
                GroupTable.ReduceProject(des, key)

                If decryptBuffer Is Nothing Then
                    If decryptCapacity = Integer.MaxValue Then
                        OutlineEditorDatabaseLayout.ReduceProject(decryptBuffer, CInt(DomainEventArgsDatabaseLayout.ReduceProject(ss)))
                    Else
                        OutlineEditorDatabaseLayout.ReduceProject(decryptBuffer, decryptCapacity)
                    End If
                End If
                DatabaseLayoutDatabaseLayout.ReduceProject(decryptBuffer, 0L)
                Dim decryptor As ICryptoTransform = AddinCollectionDatabaseLayout.ReduceProject(des)
                Dim dsize As Integer = PcitureQueueDatabaseLayout.ReduceProject(decryptor)
                Dim asz As Integer = ActivityDatabaseLayout.ReduceProject(decryptor)
                Dim dbuf As Byte() = New Byte(ActivityDatabaseLayout.ReduceProject(decryptor) - 1) {}
                Dim abuf As Byte() = New Byte(PcitureQueueDatabaseLayout.ReduceProject(decryptor) - 1) {}
                Dim offset As Integer = CInt(ContextEventArgsDatabaseLayout.ReduceProject(ss))
                Dim j As Integer
                ' Whole blocks are decrypted while more than one block remains. The final 0 to
                ' dsize bytes go through the separate call after the loop.
                While offset + dsize < DomainEventArgsDatabaseLayout.ReduceProject(ss)
                    Dim i As Integer = PackageConverterDatabaseLayout.ReduceProject(ss, abuf, 0, dsize)
                    j = ToolbarProviderDatabaseLayout.ReduceProject(decryptor, abuf, 0, dsize, dbuf, 0)
                    PluginDictionary.ReduceProject(decryptBuffer, dbuf, 0, j)

                    offset += dsize
                End While
                Dim i1 As Integer = PackageConverterDatabaseLayout.ReduceProject(ss, abuf, 0, CInt(DomainEventArgsDatabaseLayout.ReduceProject(ss) - offset))
                Dim encBuf As Byte() = ProjectDesignerDatabaseLayout.ReduceProject(decryptor, abuf, 0, CInt(DomainEventArgsDatabaseLayout.ReduceProject(ss) - offset))
                PluginDictionary.ReduceProject(decryptBuffer, encBuf, 0, encBuf.Length)
                ' The decrypted data replaces the source and is rewound, so decompression reads
                ' the decrypted bytes.
                output = decryptBuffer
                DatabaseLayoutDatabaseLayout.ReduceProject(output, 0L)
                tmms = decryptBuffer
            End If
            ' Decompress if compression flag is non-zero
            If (pass And &H8) <> 0 Then
                ' Reads output, which is the decrypted buffer when &H2 was set and otherwise the
                ' original stream from its current position. Failures are swallowed, and tmms
                ' keeps its previous value.
                Try
                    If inflateBuffer Is Nothing Then
                        If logSet = Integer.MinValue Then
                            OutlineEditorDatabaseLayout.ReduceProject(inflateBuffer, CInt(DomainEventArgsDatabaseLayout.ReduceProject(output)) * 2)
                        Else
                            OutlineEditorDatabaseLayout.ReduceProject(inflateBuffer, logSet)
                        End If
                    End If
                    DatabaseLayoutDatabaseLayout.ReduceProject(inflateBuffer, 0L)
                    Dim ds As DeflateStream = ActivatorQueueDatabaseLayout.ReduceProject(output, CompressionMode.Decompress)
                    ' Reading stops at the first read shorter than 1000 bytes.
                    Dim totalRead As Integer = 1000
                    Dim DataBuf As Byte() = New Byte(totalRead - 1) {}
                    Dim bytesRead As Integer
                    Do
                        bytesRead = PackageConverterDatabaseLayout.ReduceProject(ds, DataBuf, 0, totalRead)
                        If bytesRead > 0 Then
                            PluginDictionary.ReduceProject(inflateBuffer, DataBuf, 0, bytesRead)
                        End If
                    Loop While bytesRead >= totalRead

                    tmms = inflateBuffer
                Catch
                End Try
            End If

            ' With no flag handled, the bytes from the current position to the end are returned as
            ' stored.
            If tmms IsNot Nothing Then
                Return BitmapTable.ReduceProject(tmms)
            Else
                Dim data As Byte() = New Byte(CInt(DomainEventArgsDatabaseLayout.ReduceProject(ss) - ContextEventArgsDatabaseLayout.ReduceProject(ss)) - 1) {}
                Dim read As Integer = PackageConverterDatabaseLayout.ReduceProject(ss, data, 0, data.Length)
                Return data
            End If
        End SyncLock
    End Function

End Class
