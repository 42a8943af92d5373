' ToolbarTable's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Friend Class ToolbarTable
    Friend Shared Function NavigateCondition(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal points As List(Of AspectContext)) As List(Of FunctionSet)
        Throw New NotSupportedException("ToolbarTable.NavigateCondition")
    End Function
End Class
