' MenuItemStream's member that the files call and no file of any part holds: moving the block reference to the point (004's ServerService sets Position there).

Partial Friend Class MenuItemStream
    Friend Shared Sub NavigateReference(ByVal reference As Teigha.DatabaseServices.BlockReference, ByVal block As Object)
        reference.Position = CType(block, Teigha.Geometry.Point3d)
    End Sub
End Class
