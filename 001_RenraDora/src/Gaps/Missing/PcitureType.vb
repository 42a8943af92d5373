' Members that the files call and that no file of this part declares, under the name called or any other: each stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Class PcitureType

    ''' <summary>Fills ids with the picked outlines (ActivatorDictionary; AssistantManager's SelectBorders in this build, also in no file).</summary>
    Friend Shared Sub DetachTreeNode(ByVal ids As List(Of ObjectId))
        Throw New NotSupportedException("PcitureType.DetachTreeNode(ids): it is in no file of this part")
    End Sub

End Class
