Imports System.IO
Imports System.Windows.Forms
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Read-only table of constants loaded once from an embedded resource. Numbers used elsewhere in
''' the code are byte offsets into this table.
''' </summary>
Public Class DirectorySet

    Friend Shared ReadOnly data As Byte()
    Friend ReadOnly number As Integer

    ''' <summary>
    ''' The shared constructor runs before first use, so every getter sees the loaded table.
    ''' </summary>
    Shared Sub New()
        If data Is Nothing Then
            Dim name As String = "UnVtYkZ1bmN0aW9uTmV0My41TmFubyU="
            Dim bytes As Byte() = DirectoryType.Decode(name)
            name = MenuToken.GetString(AssistantToken.GetEncoding(), bytes, 0, bytes.Length)
            Dim resource As System.IO.Stream = AspectSerializer.GetResourceStream(ProcessLayout.GetAssembly(), name)
            ' ReadResource decrypts and decompresses the bytes according to the flags in the
            ' resource header.
            data = MemoryAttribute.ReadResource(CSByte(0), resource)
        End If
    End Sub

    ''' <summary>
    ''' The index is a byte offset, not an element number, so ints sit at offsets such as 0, 4, 8
    ''' and 12.
    ''' </summary>
    Public Shared Function getIntItem(ByVal index As Integer) As Integer
        Return TextFileDictionary.ToInt32(data, index)
    End Function

    Friend Shared Function getLongItem(ByVal index As Integer) As Long
        Return Dialog.ToInt64(data, index)
    End Function

    Friend Shared Function getSingleItem(ByVal index As Integer) As Single
        Return FileResolver.ToSingle(data, index)
    End Function

    Friend Shared Function getDoubleItem(ByVal index As Integer) As Double
        Return ToolbarResolver.ToDouble(data, index)
    End Function

    ''' <summary>
    ''' Reads a length prefix at index. A first byte below 0x80 is the count itself. 0x81 0x02 is a
    ''' two-byte count: (0x01 &lt;&lt; 8) Or 0x02 = 258. If the top two bits are set, the count has
    ''' 30 bits spread over four bytes.
    ''' </summary>
    Friend Shared Sub AddItem(ByVal target As Array, ByVal index As Integer)
        Dim nItems As Integer = 0

        If (data(index) And &H80) = 0 Then
            nItems = data(index)
            index += 1
        ElseIf (data(index) And &H40) = 0 Then
            nItems = (CInt(data(index)) And &H7F) << 8
            nItems = nItems Or (CInt(data(index + 1)))
            index += 2
        Else
            nItems = (CInt(data(index)) And &H3F) << 24
            nItems = nItems Or (CInt(data(index + 1)) << 16)
            nItems = nItems Or (CInt(data(index + 2)) << 8)
            nItems = nItems Or (CInt(data(index + 3)))
            index += 4
        End If

        ' A zero count leaves target untouched. The advanced index stays local because it is
        ' passed ByVal.
        If nItems < 1 Then
            Return
        End If

        ' Add the new items.
        TreeNodeFactory.BlockCopy(data, index, target, 0, nItems)
    End Sub

End Class
