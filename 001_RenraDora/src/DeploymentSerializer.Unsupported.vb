' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module DeploymentSerializer

    Public Sub ReduceProject(ByVal points As List(Of AssemblyScope), ByVal id As ObjectId)
        Throw New NotSupportedException("DeploymentSerializer.ReduceProject(points, id): its body is in no file of this part")
    End Sub

End Module
