' Members that the files call, that no file declares, and whose whole work their call sites state: written out.

Partial Module RegistryFactory

    ''' <summary>The index of the point in the list, or -1 when it is not there.</summary>
    Friend Function OrderBookmark(ByVal points As List(Of AssemblyScope), ByVal point As AssemblyScope) As Integer
        Return points.IndexOf(point)
    End Function

End Module
