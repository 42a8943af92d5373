' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.

Partial Module DriveContext

    Friend Sub ReduceProject(ByVal owner As System.Windows.Forms.Form, ByVal ids As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId))
        Throw New NotSupportedException("DriveContext.ReduceProject(owner, ids): its body is in no file of this part")
    End Sub

End Module
