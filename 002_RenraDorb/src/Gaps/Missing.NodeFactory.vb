' NodeFactory's category handler: the constructor hands ExitMethod to TypeParcel's SelectedIndexChanged, but the
' files hold only the string comparison of that name. The handler throws NotSupportedException naming itself.

Partial Class NodeFactory
    Private Sub ExitMethod(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("NodeFactory.ExitMethod(handler)")
    End Sub
End Class
