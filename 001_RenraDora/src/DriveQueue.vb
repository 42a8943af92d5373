Friend Class DriveQueue
    Friend ReadOnly ak As Integer
    Friend Shared ReadOnly lockInitialized As Byte()
    Shared Sub New()
        If lockInitialized Is Nothing Then
            Dim resourceName As String = "UnVtYkZ1bmN0aW9uTmV0My41JQ=="
            Dim bytes As Byte() = DatabaseContext.ReduceProject(resourceName)
            resourceName = SymbolFactory.ReduceProject(ToolbarFactory.ReduceProject(), bytes, 0, bytes.Length)
            Dim s As IO.Stream = PackageStream.ReduceProject(DirectoryResolver.ReduceProject(), resourceName)
            lockInitialized = PcitureProvider.ReduceProject(CType(0, SByte), s)
        End If
    End Sub

    Public Sub New()
    End Sub

    Friend Shared Function ReduceProject(ByVal offset As Int32) As Int32
        Return ViewToken.ReduceProject(lockInitialized, offset)
    End Function

    Friend Shared Function zy(ByVal offset As Int32) As Int64
        Return SolutionCollection.ReduceProject(lockInitialized, offset)
    End Function

    Friend Shared Function zz(ByVal offset As Int32) As Single
        Return ConfigSettings.ReduceProject(lockInitialized, offset)
    End Function

    Friend Shared Function aaa(ByVal offset As Int32) As Double
        Return FileCollection.ReduceProject(lockInitialized, offset)
    End Function

    Friend Shared Sub ReduceProject(ByVal target As [Array], ByVal offset As Int32)
        Dim count As Int32 = 0
        If (lockInitialized(offset) And 128) = 0 Then
            count = lockInitialized(offset)
            offset += 1
        ElseIf (lockInitialized(offset) And 64) = 0 Then
            count = (lockInitialized(offset) And Not 128) << 8
            count = count Or lockInitialized(offset + 1)
            offset += 2
        Else
            count = (lockInitialized(offset) And Not 192) << 24
            count = count Or (CInt(lockInitialized(offset + 1)) << 16)
            count = count Or (CInt(lockInitialized(offset + 2)) << 8)
            count = count Or (lockInitialized(offset + 3))
            offset += 4
        End If

        If count < 1 Then Return

        ToolboxLayout.ReduceProject(lockInitialized, offset, target, 0, count)
    End Sub
End Class
