' DockingPaneTable's zone check and its text handler, which it calls and no file of any part holds: each throws
' NotSupportedException naming itself.

Partial Public Class DockingPaneTable
    Private Sub ExitCommand(ByRef invalid As Boolean)
        Throw New NotSupportedException("DockingPaneTable.ExitCommand")
    End Sub

    Private Sub ResolveDirectory(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("DockingPaneTable.ResolveDirectory")
    End Sub
End Class
