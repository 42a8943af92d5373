' The other build's constant tables, read as this build's DriveQueue and OutlineProvider read
' theirs: from an embedded resource named after the class, through PcitureProvider. The build
' holds no such resource, so the first read fails as DriveQueue's does.

''' <summary>Numeric table of the other build.</summary>
Friend Class PackageScope
    Friend Shared ReadOnly lockInitialized As Byte()
    Shared Sub New()
        If lockInitialized Is Nothing Then
            Dim s As IO.Stream = PackageStream.ReduceProject(DirectoryResolver.ReduceProject(), "PackageScope")
            lockInitialized = PcitureProvider.ReduceProject(CType(0, SByte), s)
        End If
    End Sub

    Friend Shared Function FreeView(ByVal offset As Int32) As Int32
        Return ViewToken.ReduceProject(lockInitialized, offset)
    End Function

    Friend Shared Function zz(ByVal offset As Int32) As Single
        Return ConfigSettings.ReduceProject(lockInitialized, offset)
    End Function

    Friend Shared Function aaa(ByVal offset As Int32) As Double
        Return FileCollection.ReduceProject(lockInitialized, offset)
    End Function
End Class

''' <summary>String table of the other build.</summary>
Friend Class NodeEventArgs
    Friend Shared ReadOnly lockInitialized As Byte()
    Shared Sub New()
        If lockInitialized Is Nothing Then
            Dim s As IO.Stream = PackageStream.ReduceProject(DirectoryResolver.ReduceProject(), "NodeEventArgs")
            lockInitialized = PcitureProvider.ReduceProject(CType(0, SByte), s)
        End If
    End Sub

    Friend Shared Function FreeView(ByVal offset As Int32) As String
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
