' WindowSite's point list (GeneralList) under the name ReduceProject() that its callers use.

Partial Public Class WindowSite
    Friend Function ReduceProject() As List(Of FormSerializer)
        Return GeneralList
    End Function
End Class
