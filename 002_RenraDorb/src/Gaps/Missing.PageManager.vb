' PageManager's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Friend Class PageManager
    Friend Shared Sub NavigateReference(ByVal db As Teigha.DatabaseServices.Database, ByVal spaceId As Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("PageManager.NavigateReference")
    End Sub
End Class
