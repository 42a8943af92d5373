' Members that the callers use under other names than the declarations: each hands on to the declared member.

Partial Public Class WindowSite
    Friend Function ReduceProject() As List(Of FormSerializer)
        Return GeneralList
    End Function

    Friend Sub ReduceProject(ByVal value As List(Of FormSerializer))
        GeneralList = value
    End Sub
End Class
