Friend Class OutlineProvider
    Friend Shared ReadOnly lockInitialized As Byte()
    Shared Sub New()
        If lockInitialized Is Nothing Then
            Dim resourceName As String = "UnVtYkZ1bmN0aW9uTmV0My41JA=="
            Dim bytes As Byte() = DatabaseContext.ReduceProject(resourceName)
            resourceName = SymbolFactory.ReduceProject(ToolbarFactory.ReduceProject(), bytes, 0, bytes.Length)
            Dim s As IO.Stream = PackageStream.ReduceProject(DirectoryResolver.ReduceProject(), resourceName)
            lockInitialized = PcitureProvider.ReduceProject(CType(0, SByte), s)
        End If
    End Sub

    Public Sub New()

    End Sub

    Friend Shared Function ReduceProject(ByVal offset As Int32) As String
        Dim length As Int32 = 0
        If (lockInitialized(offset) And 128) = 0 Then
            length = lockInitialized(offset)
            offset += 1
        ElseIf (lockInitialized(offset) And 64) = 0 Then
            length = (lockInitialized(offset) And Not 128) << 8
            length = length Or lockInitialized(offset + 1)
            offset += 2
        Else
            length = (lockInitialized(offset) And Not 192) << 24
            length = length Or (CInt(lockInitialized(offset + 1)) << 16)
            length = length Or (CInt(lockInitialized(offset + 2)) << 8)
            length = length Or (lockInitialized(offset + 3))
            offset += 4
        End If

        If length < 1 Then Return String.Empty

        Dim text As String = SymbolFactory.ReduceProject(DirectoryDictionary.ReduceProject(), lockInitialized, offset, length)
        Return FormProvider.ReduceProject(text)
    End Function
End Class
