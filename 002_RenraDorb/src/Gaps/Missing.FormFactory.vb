' FormFactory's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Friend Class FormFactory
    Friend Shared Function NavigateCondition(ByVal funcSets As List(Of FunctionSet), ByVal item As Object) As List(Of FunctionSet)
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Function

    Friend Shared Function NavigateCondition(ByVal points As List(Of AspectContext)) As Integer
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Function

    Friend Shared Sub NavigateCondition(ByVal item As AspectContext)
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Sub

    Friend Shared Function NavigateCondition() As List(Of FunctionSet)
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Function

    Friend Shared Sub NavigateCondition(ByVal points As List(Of AspectContext), ByVal tag As String, ByVal mode As Long)
        Throw New NotSupportedException("FormFactory.NavigateCondition")
    End Sub

    Friend Shared Function SearchServer(ByVal points As List(Of AspectContext), ByVal item As AspectContext) As Long
        Throw New NotSupportedException("FormFactory.SearchServer")
    End Function

    Friend Shared Sub SearchServer(ByVal points As List(Of AspectContext), ByVal number As Long, ByVal mode As Integer)
        Throw New NotSupportedException("FormFactory.SearchServer")
    End Sub
End Class

