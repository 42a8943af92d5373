' Members that the callers use under other names than the declarations: each hands on to the declared member.

Partial Public Class WindowSite
    Friend Function ReduceProject() As List(Of FormSerializer)
        Return GeneralList
    End Function
End Class
