' A DeploymentSerializer member whose body no file of the part holds: it throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module DeploymentSerializer

    Public Sub ReduceProject(ByVal points As List(Of AssemblyScope), ByVal id As ObjectId)
        Throw New NotSupportedException("DeploymentSerializer.ReduceProject(points, id): its body is in no file of this part")
    End Sub

End Module
