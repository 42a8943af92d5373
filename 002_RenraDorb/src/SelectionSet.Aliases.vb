' SelectionSet's members under the names the files call them by: ax is its running distance; NavigateCondition(list) sets its Points or ChildShapes, as the getters of both are read under that name (callers read them as .Points and .ChildShapes).

Partial Public Class SelectionSet
    Friend Property ax As Double
        Get
            Return dVal
        End Get
        Set(ByVal value As Double)
            dVal = value
        End Set
    End Property

    Public Sub NavigateCondition(ByVal value As System.Collections.Generic.List(Of AspectContext))
        Points = value
    End Sub

    Public Sub NavigateCondition(ByVal value As System.Collections.Generic.List(Of SelectionSet))
        ChildShapes = value
    End Sub
End Class
