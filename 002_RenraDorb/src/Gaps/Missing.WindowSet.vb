' Members the pick dialog WindowSet calls that no file of any part holds under any name: each throws NotSupportedException naming itself.

Partial Class WindowSet
    Private Sub DisposeEmulator(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("WindowSet.DisposeEmulator")
    End Sub
End Class
