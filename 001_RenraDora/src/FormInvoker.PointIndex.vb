' FormInvoker's index of a point in an outline.

Partial Module FormInvoker

    ''' <summary>The index of the point in the outline, or -1 when it is not there.</summary>
    Private Function abg(ByVal outline As List(Of AssemblyScope), ByVal point As AssemblyScope) As Integer
        Return outline.IndexOf(point)
    End Function

End Module
