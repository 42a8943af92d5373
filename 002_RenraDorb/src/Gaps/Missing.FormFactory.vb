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

' NodeFactory's lookups of a category's numbers and of the blocks for one number or name.
Partial Friend Class FormFactory
    Friend Shared Function NavigateCondition(ByVal blockName As String, ByVal layerName As String) As List(Of Object)
        Throw New NotSupportedException("FormFactory.NavigateCondition(category)")
    End Function

    Friend Shared Function NavigateCondition(ByVal blockName As String, ByVal layerName As String, ByVal flag As Boolean) As List(Of Object)
        Throw New NotSupportedException("FormFactory.NavigateCondition(category, flag)")
    End Function

    Friend Shared Function NavigateCondition(ByVal blockName As String, ByVal layerName As String, ByVal number As Integer) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("FormFactory.NavigateCondition(blocks by number)")
    End Function

    Friend Shared Function NavigateCondition(ByVal blockName As String, ByVal layerName As String, ByVal byName As Boolean, ByVal name As String) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("FormFactory.NavigateCondition(blocks by name)")
    End Function
End Class
