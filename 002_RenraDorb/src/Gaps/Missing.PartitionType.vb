' PartitionType's category handler, its one-argument ExitCommand (the "all" lookup) and MethodLoader's hand-over
' of the picked ids, which no file of any part holds: each throws NotSupportedException naming itself.

Partial Public Class PartitionType
    Private Sub ResolveDirectory(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("PartitionType.ResolveDirectory")
    End Sub

    Private Function ExitCommand(ByVal settingName As Object) As List(Of Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("PartitionType.ExitCommand(all)")
    End Function
End Class
