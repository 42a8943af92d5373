Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Reflection
Imports System.Diagnostics
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.Linq
Imports System.Globalization
''' <summary>
''' Decrypts and decompresses embedded resources. The two shared streams are reused on every call,
''' which is why ReadResource holds syncRoot.
''' </summary>
Friend Class MemoryAttribute

    Private Shared ReadOnly syncRoot As Object
    Private Shared ReadOnly decryptCapacity As Integer
    Private Shared ReadOnly decompressCapacity As Integer
    Private Shared ReadOnly dtor_mstream As System.IO.MemoryStream
    Private Shared ReadOnly decomp_mstream As System.IO.MemoryStream

    Shared Sub New()
        dtor_mstream = Nothing
        decomp_mstream = Nothing
        ' MaxValue and MinValue are sentinels meaning no fixed capacity was configured;
        ' ReadResource compares against them.
        decryptCapacity = Int32.MaxValue
        decompressCapacity = Int32.MinValue
        dtor_mstream = FormFactory.CreateStream(0)
        decomp_mstream = FormFactory.CreateStream(0)
        syncRoot = ComponentStack.CreateLock()
    End Sub


    ''' <summary>
    ''' Returns the full name up to the first comma, so "Name, Version=..." gives "Name". A name
    ''' with no comma is returned whole.
    ''' </summary>
    Private Shared Function GetAssemblyFileName(ByVal _assembly As Assembly) As String
        Dim name As String = ConfigSet.FullName(_assembly)
        Dim commaposition As Integer = NodeContext.IndexOf(name, ","c)

        If commaposition >= 0 Then
            name = ActionList.Substring(name, 0, commaposition)
        End If

        Return name
    End Function


    ''' <summary>
    ''' Parses the 16 hex digits after "PublicKeyToken=" into 8 bytes. Returns Nothing when the
    ''' token is missing, is "null", or any step throws.
    ''' </summary>
    Private Shared Function GetPublicKeyToken(ByVal _assembly As Assembly) As Byte()
        Try
            Dim name As String = ConfigSet.FullName(_assembly)
            Dim pkeyindex As Integer = DialogAttribute.IndexOf(name, "PublicKeyToken=")

            If pkeyindex < 0 Then
                pkeyindex = DialogAttribute.IndexOf(name, "publickeytoken=")
            End If

            If pkeyindex < 0 Then
                Return Nothing
            End If

            pkeyindex += "PublicKeyToken=".Length

            ' An unsigned assembly shows "PublicKeyToken=null", so a leading n or N means there is
            ' no token.
            If ToolbarSerializer.CharAt(name, pkeyindex) = "n"c OrElse ToolbarSerializer.CharAt(name, pkeyindex) = "N"c Then
                Return Nothing
            End If

            Dim pkey As String = ActionList.Substring(name, pkeyindex, 16)
            Dim key As Long = StreamTable.Parse(pkey, NumberStyles.HexNumber)
            Dim ret As Byte() = PluginType.GetBytes(key)
            ' Reverses the byte order produced by GetBytes.
            AssemblyManager.Reverse(ret)

            Return ret
        Catch
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Resource layout: a flags value, two version values, then the payload. The lock covers the
    ''' whole call because both work streams are shared.
    ''' </summary>
    Friend Shared Function ReadResource(ByVal unused As SByte, ByVal assembly_stream As System.IO.Stream) As Byte()
        Dim lockObject As Object = syncRoot
        ReferenceQueue.Enter(lockObject)

        Try
            Dim source As System.IO.Stream = assembly_stream
            Dim m2_mstream As System.IO.MemoryStream = Nothing
            ' Flags are stored inverted. After the Not, bit 2 means encrypted and bit 8 means
            ' compressed; for example, stored 0xFFF5 becomes 0x000A, which sets both.
            Dim flags As UShort = CUShort(OutlineTable.ReadValue(assembly_stream) And &HFFFF)

            ' Now reverse the bits.
            flags = Not flags
            ' Read the version.
            For i As Integer = 1 To 2
                ' The version values are read only to move past them in the stream.
                Dim version As Integer = OutlineTable.ReadValue(assembly_stream)
            Next

            ' An encrypted payload starts with an 8-byte IV and an 8-byte key, followed by the DES
            ' ciphertext.
            If (flags And 2) <> 0 Then
                Dim des As DESCryptoServiceProvider = FormService.CreateDes()

                Dim ivBuffer As Byte() = New Byte(7) {}
                Dim ivRead As Integer = SolutionContext.Read(assembly_stream, ivBuffer, 0, 8)
                RegistrySet.SetIV(des, ivBuffer)

                Dim decryption_key As Byte() = New Byte(7) {}
                Dim keyRead As Integer = SolutionContext.Read(assembly_stream, decryption_key, 0, 8)

                Dim all_zero As Boolean = True

                For Each value As Byte In decryption_key
                    If value <> 0 Then
                        all_zero = False
                        Exit For
                    End If
                Next value

                ' When the stored key is all zeros, the key comes from the executing assembly's
                ' public key token instead.
                If all_zero Then
                    decryption_key = MemoryAttribute.GetPublicKeyToken(ProcessLayout.GetAssembly())
                End If

                DatabaseLayout.SetKey(des, decryption_key)


                If MemoryAttribute.dtor_mstream Is Nothing Then
                    If MemoryAttribute.decryptCapacity = Integer.MaxValue Then
                        PackageInvoker.SetCapacity(MemoryAttribute.dtor_mstream, CInt(WindowHelper.GetLength(assembly_stream)))
                    Else
                        PackageInvoker.SetCapacity(MemoryAttribute.dtor_mstream, MemoryAttribute.decryptCapacity)
                    End If
                End If
                ' Writing starts again at offset 0 of the shared buffer on every call.
                StubOptions.SetPosition(MemoryAttribute.dtor_mstream, 0L)

                Dim transform As ICryptoTransform = PathContext.CreateDecryptor(des)
                Dim block_len As Integer = RegistryProvider.GetInputBlockSize(transform)
                Dim outputSize As Integer = LineList.GetOutputBlockSize(transform)

                ' For DES, input and output blocks are both 8 bytes.
                Dim sourceBuffer As Byte() = New Byte(LineList.GetOutputBlockSize(transform) - 1) {}
                Dim encryptedBuffer As Byte() = New Byte(RegistryProvider.GetInputBlockSize(transform) - 1) {}

                ' Loop through the input, block by block.
                Dim position As Integer = CInt(MemoryStack.GetPosition(assembly_stream))

                ' The strict less-than always leaves the last block, full or partial, for
                ' TransformFinalBlock. For example, 40 remaining bytes are handled as 32 in the
                ' loop and 8 in the final block.
                Do While position + block_len < WindowHelper.GetLength(assembly_stream)
                    Dim bytesRead As Integer = SolutionContext.Read(assembly_stream, encryptedBuffer, 0, block_len)
                    Dim decryptedCount As Integer = BitmapType.TransformBlock(transform, encryptedBuffer, 0, block_len, sourceBuffer, 0)
                    TextFileStack.Write(MemoryAttribute.dtor_mstream, sourceBuffer, 0, decryptedCount)
                    position += block_len
                Loop

                ' Read the last (possibly incomplete) block.
                Dim lastRead As Integer = SolutionContext.Read(assembly_stream, encryptedBuffer, 0, CInt(WindowHelper.GetLength(assembly_stream) - position))
                Dim decryptedBuffer As Byte() = ContextSerializer.TransformFinalBlock(transform, encryptedBuffer, 0, CInt(WindowHelper.GetLength(assembly_stream) - position))
                ' And process it.
                TextFileStack.Write(MemoryAttribute.dtor_mstream, decryptedBuffer, 0, decryptedBuffer.Length)

                ' Replace the stream.
                source = MemoryAttribute.dtor_mstream
                ' The decrypted buffer becomes the source, so decompression reads plaintext rather
                ' than ciphertext.
                StubOptions.SetPosition(source, 0L)
                m2_mstream = MemoryAttribute.dtor_mstream
            End If

            ' Create the decompressed stream if we have a compressed file.
            If (flags And 8) <> 0 Then
                ' A decompression error is swallowed. m2_mstream then keeps the decrypted stream,
                ' or stays Nothing if the resource was not encrypted.
                Try
                    ' Decompress the file.
                    If MemoryAttribute.decomp_mstream Is Nothing Then
                        If MemoryAttribute.decompressCapacity = Int32.MinValue Then
                            ' With no configured capacity, the buffer is sized at twice the source
                            ' length.
                            PackageInvoker.SetCapacity(MemoryAttribute.decomp_mstream, CInt(WindowHelper.GetLength(source)) * 2)
                        Else
                            PackageInvoker.SetCapacity(MemoryAttribute.decomp_mstream, MemoryAttribute.decompressCapacity)
                        End If
                    End If

                    StubOptions.SetPosition(MemoryAttribute.decomp_mstream, 0L)

                    ' Create a deflate stream.
                    Dim deflate As DeflateStream = ProcessType.CreateDeflate(source, CompressionMode.Decompress)

                    ' Read in the decompressed data.
                    Dim buf2 As Integer = 1000
                    Dim decompressed As Byte() = New Byte(buf2 - 1) {}
                    Dim len2 As Integer

                    ' The loop ends on the first read shorter than the 1000-byte buffer, not only
                    ' on a read of 0.
                    Do
                        len2 = SolutionContext.Read(deflate, decompressed, 0, buf2)
                        If (len2 > 0) Then
                            TextFileStack.Write(MemoryAttribute.decomp_mstream, decompressed, 0, len2)
                        End If
                    Loop While len2 >= buf2

                    ' Store the decompressed stream.
                    m2_mstream = MemoryAttribute.decomp_mstream
                Catch
                    ' Nothing we can do...
                End Try
            End If

            ' Return the stream as a buffer.
            If Not (m2_mstream Is Nothing) Then
                ' Returns a copy of the shared stream's contents.
                Return TemplateHelper.ToArray(m2_mstream)
            Else
                ' With neither flag handled, the rest of the resource after the header is returned
                ' as it is.
                Dim remaining As Byte() = New Byte(CInt(WindowHelper.GetLength(assembly_stream) - MemoryStack.GetPosition(assembly_stream)) - 1) {}
                Dim __ As Integer = SolutionContext.Read(assembly_stream, remaining, 0, remaining.Length)

                Return remaining
            End If

        Finally
            ' The lock is released even when an exception escapes.
            PluginSettings.Exit(lockObject)

        End Try
    End Function

End Class
