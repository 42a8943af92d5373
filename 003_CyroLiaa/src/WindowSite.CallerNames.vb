' Members that the callers use under other names than the declarations: each hands on to the declared member.

Partial Public Class WindowSite
    Friend Function ReduceProject() As List(Of FormSerializer)
        Return GeneralList
    End Function

    Friend Sub ReduceProject(ByVal value As List(Of FormSerializer))
        GeneralList = value
    End Sub

    Friend Function ReduceProject(ByVal index As Integer) As FormSerializer
        Return GetPoint(index)
    End Function

    Friend Function OrderBookmark() As WindowSite
        Return Clone()
    End Function

    Friend Function aax() As WindowSite
        Return CopyWithChildren()
    End Function

    Friend Sub aay()
        ClearChildren()
    End Sub
End Class
