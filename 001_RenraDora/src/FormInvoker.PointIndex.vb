' Members that the files call, that no file declares, and whose whole work their call sites state: written out.

Partial Module FormInvoker

    ''' <summary>The index of the point in the outline, or -1 when it is not there.</summary>
    Private Function abg(ByVal outline As List(Of AssemblyScope), ByVal point As AssemblyScope) As Integer
        Return outline.IndexOf(point)
    End Function

End Module
