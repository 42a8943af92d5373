' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module QueueScope

    Public Sub ReduceProject(ByVal ids As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId), ByVal selected As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId), ByVal first As Integer, ByVal second As Integer)
        Throw New NotSupportedException("QueueScope.ReduceProject(ids, selected, first, second): its body is in no file of this part")
    End Sub

End Module
