' Constant tables: each loads, through AssistantProvider, the embedded resource named after its class; the build holds no such resource, so the first read fails as 001's readers do.
Friend Class SolutionSite
    Friend Shared ReadOnly lockInitialized As Byte()
    Shared Sub New()
        If lockInitialized Is Nothing Then
            Dim s As IO.Stream = GetType(SolutionSite).Assembly.GetManifestResourceStream(NameOf(SolutionSite))
            lockInitialized = AssistantProvider.ReduceProject(CType(0, SByte), s)
        End If
    End Sub

    Public Sub New()
    End Sub

    Friend Shared Function ReduceProject(ByVal offset As Int32) As Int32
        Return BitConverter.ToInt32(lockInitialized, offset)
    End Function

    Friend Shared Function zz(ByVal offset As Int32) As Single
        Return BitConverter.ToSingle(lockInitialized, offset)
    End Function

    Friend Shared Function aaa(ByVal offset As Int32) As Double
        Return BitConverter.ToDouble(lockInitialized, offset)
    End Function

    Friend Shared Function ReadDouble(ByVal offset As Int32) As Double
        Return aaa(offset)
    End Function
End Class

Friend Class VectorDesigner
    Friend Shared ReadOnly lockInitialized As Byte()
    Shared Sub New()
        If lockInitialized Is Nothing Then
            Dim s As IO.Stream = GetType(VectorDesigner).Assembly.GetManifestResourceStream(NameOf(VectorDesigner))
            lockInitialized = AssistantProvider.ReduceProject(CType(0, SByte), s)
        End If
    End Sub

    Public Sub New()
    End Sub

    Friend Shared Function ReduceProject(ByVal offset As Int32) As String
        Return TableText.ReadString(lockInitialized, offset)
    End Function
End Class

''' <summary>
''' Reader of another version, called as OptionsInfo: strings and flags of its own table. The second argument that
''' its callers pass has no known role here and is not used.
''' </summary>
Friend Module OptionsInfo
    Private ReadOnly lockInitialized As Byte() = AssistantProvider.ReduceProject(CType(0, SByte), GetType(OptionsInfo).Assembly.GetManifestResourceStream(NameOf(OptionsInfo)))

    Friend Function zr(ByVal offset As Int32, ByVal flag As Boolean) As String
        Return TableText.ReadString(lockInitialized, offset)
    End Function

    Friend Function zs(ByVal offset As Int32, ByVal flag As Boolean) As String
        Return TableText.ReadString(lockInitialized, offset)
    End Function

    Friend Function ReadText(ByVal offset As Int32, ByVal flag As Boolean) As String
        Return TableText.ReadString(lockInitialized, offset)
    End Function

    ''' <summary>Takes the value its callers read and keeps nothing.</summary>
    Friend Sub CloneMemory(ByVal value As Boolean)
    End Sub

    Friend Function zx(ByVal offset As Int32, ByVal flag As Boolean) As Boolean
        Return BitConverter.ToInt32(lockInitialized, offset) <> 0
    End Function

    Friend Function EnableBookmark(ByVal offset As Int32, Optional ByVal flag As Boolean = False) As Boolean
        Return BitConverter.ToInt32(lockInitialized, offset) <> 0
    End Function
End Module

''' <summary>The string layout of the tables, shared by the string readers; it holds no state.</summary>
Friend Module TableText
    ''' <summary>Reads a length-prefixed UTF-8 string at offset, as 001's OutlineProvider does.</summary>
    Friend Function ReadString(ByVal table As Byte(), ByVal offset As Int32) As String
        Dim length As Int32 = 0
        If (table(offset) And 128) = 0 Then
            length = table(offset)
            offset += 1
        ElseIf (table(offset) And 64) = 0 Then
            length = (table(offset) And Not 128) << 8
            length = length Or table(offset + 1)
            offset += 2
        Else
            length = (table(offset) And Not 192) << 24
            length = length Or (CInt(table(offset + 1)) << 16)
            length = length Or (CInt(table(offset + 2)) << 8)
            length = length Or (table(offset + 3))
            offset += 4
        End If

        If length < 1 Then Return String.Empty

        Return String.Intern(Text.Encoding.UTF8.GetString(table, offset, length))
    End Function
End Module
