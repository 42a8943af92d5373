' BuilderTable's helpers that no file of any part holds under any name: each throws NotSupportedException naming itself.

Partial Class BuilderTable

    Private Sub ReorderCircles(ByVal circles As List(Of ConfigStream))
        Throw New NotSupportedException("BuilderTable.ReorderCircles")
    End Sub

    Private Function DrawPreview(ByVal table As BuilderTable, ByVal show As Boolean) As Teigha.DatabaseServices.ObjectId
        Throw New NotSupportedException("BuilderTable.DrawPreview")
    End Function
End Class
