' A QueueScope member whose body no file of the part holds: it throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module QueueScope

    Public Sub ReduceProject(ByVal ids As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId), ByVal selected As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId), ByVal first As Integer, ByVal second As Integer)
        Throw New NotSupportedException("QueueScope.ReduceProject(ids, selected, first, second): its body is in no file of this part")
    End Sub

End Module
