' A DriveContext member whose body no file of the part holds: it throws NotSupportedException naming itself.

Partial Module DriveContext

    Friend Sub ReduceProject(ByVal owner As System.Windows.Forms.Form, ByVal ids As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId))
        Throw New NotSupportedException("DriveContext.ReduceProject(owner, ids): its body is in no file of this part")
    End Sub

End Module
