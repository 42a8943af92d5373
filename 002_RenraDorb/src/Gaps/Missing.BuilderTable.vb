' BuilderTable's helpers that no file of any part holds under any name: each throws NotSupportedException naming itself.

Partial Class BuilderTable
    Private Function CheckString(ByVal name As String) As Boolean
        Throw New NotSupportedException("BuilderTable.CheckString")
    End Function

    Private Sub ReorderCircles(ByVal circles As List(Of ConfigStream))
        Throw New NotSupportedException("BuilderTable.ReorderCircles")
    End Sub

    Private Function EraseEntities(ByVal ids As Object, ByVal id As Teigha.DatabaseServices.ObjectId) As Object
        Throw New NotSupportedException("BuilderTable.EraseEntities")
    End Function

    Private Function DrawPreview(ByVal table As BuilderTable, ByVal show As Boolean) As Teigha.DatabaseServices.ObjectId
        Throw New NotSupportedException("BuilderTable.DrawPreview")
    End Function
End Class
