' frmSelectContourAreaUpdate's helpers that no file of any part holds under any name: each throws NotSupportedException naming itself.

Partial Class frmSelectContourAreaUpdate

    Private Sub ReorderCircles(ByVal circles As List(Of ConfigStream))
        Throw New NotSupportedException("frmSelectContourAreaUpdate.ReorderCircles")
    End Sub

    Private Function DrawPreview(ByVal table As frmSelectContourAreaUpdate, ByVal show As Boolean) As Teigha.DatabaseServices.ObjectId
        Throw New NotSupportedException("frmSelectContourAreaUpdate.DrawPreview")
    End Function
End Class
