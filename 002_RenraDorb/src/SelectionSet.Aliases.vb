' SelectionSet's members under the names the files call them by: NavigateCondition(list) sets its Points or ChildShapes, as the getters of both are read under that name (callers read them as .Points and .ChildShapes).

Partial Public Class SelectionSet
    Public Sub NavigateCondition(ByVal value As System.Collections.Generic.List(Of AspectContext))
        Points = value
    End Sub

    Public Sub NavigateCondition(ByVal value As System.Collections.Generic.List(Of SelectionSet))
        ChildShapes = value
    End Sub
End Class
