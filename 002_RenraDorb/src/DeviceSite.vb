Imports System.IO
Imports System.Security.Cryptography
Imports System.IO.Compression

''' <summary>
''' String table loaded from a second embedded resource, by the same decode and ReadResource path as
''' DirectorySet.
''' </summary>
Public Class DeviceSite

    Friend Shared ReadOnly data As Byte()

    Shared Sub New()
        If data Is Nothing Then
            Dim name As String = "UnVtYkZ1bmN0aW9uTmV0My41TmFubyQ="
            Dim bytes As Byte() = DirectoryType.Decode(name)
            name = MenuToken.GetString(AssistantToken.GetEncoding(), bytes, 0, bytes.Length)
            Dim resource As System.IO.Stream = AspectSerializer.GetResourceStream(ProcessLayout.GetAssembly(), name)
            data = MemoryAttribute.ReadResource(CSByte(0), resource)
        End If
    End Sub

    ''' <summary>
    ''' The index is the byte offset of a length prefix, encoded as in DirectorySet.AddItem. The
    ''' length counts bytes, not characters.
    ''' </summary>
    Public Shared Function ConnectResourceString(ByVal index As Integer) As String

        Dim len As Integer = 0

        If (data(index) And &H80) = 0 Then
            len = data(index)
            index += 1
        ElseIf (data(index) And &H40) = 0 Then
            len = (CInt(data(index)) And &H7F) << 8
            len = len Or (CInt(data(index + 1)))
            index += 2
        Else
            len = (CInt(data(index)) And &H3F) << 24
            len = len Or (CInt(data(index + 1)) << 16)
            len = len Or (CInt(data(index + 2)) << 8)
            len = len Or (CInt(data(index + 3)))
            index += 4
        End If

        ' A zero-length entry returns String.Empty without decoding anything.
        If len < 1 Then
            Return String.Empty
        End If

        Dim value As String = MenuToken.GetString(PcitureType.GetEncoding(), data, index, len)

        Return DockingPaneEventArgs.Intern(value)
    End Function
End Class
