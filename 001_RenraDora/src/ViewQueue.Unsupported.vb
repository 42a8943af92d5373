' A ViewQueue member whose body no file of the part holds: it throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ViewQueue

    Private Function ReduceProject(ByVal ids As List(Of ObjectId)) As List(Of ObjectId)
        Throw New NotSupportedException("ViewQueue.ReduceProject(ids): its body is in no file of this part")
    End Function

End Module
