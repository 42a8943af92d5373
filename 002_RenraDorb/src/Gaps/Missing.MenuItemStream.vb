' MenuItemStream's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Friend Class MenuItemStream
    Friend Shared Sub NavigateReference(ByVal reference As Teigha.DatabaseServices.BlockReference, ByVal block As Object)
        Throw New NotSupportedException("MenuItemStream.NavigateReference")
    End Sub
End Class
