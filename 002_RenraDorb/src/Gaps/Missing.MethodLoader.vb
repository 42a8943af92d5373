' MethodLoader's member that WindowSet calls and no file of any part holds: it throws NotSupportedException naming itself.

Partial Module MethodLoader
    Friend Sub PickEntities(ByVal dialog As System.Windows.Forms.Form, ByVal ids As List(Of Teigha.DatabaseServices.ObjectId))
        Throw New NotSupportedException("MethodLoader.PickEntities")
    End Sub
End Module

Partial Module MethodLoader
    ' PartitionType's spelling of the same hand-over of a dialog and its picked ids.
    Friend Sub NavigateReference(ByVal form As System.Windows.Forms.Form, ByVal ids As List(Of Teigha.DatabaseServices.ObjectId))
        PickEntities(form, ids)
    End Sub
End Module
