' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Class PcitureType

    ''' <summary>Fills ids with the picked outlines (ActivatorDictionary; frmContourParcelCut calls DriveContext.OrderBookmark at the same place).</summary>
    Friend Shared Sub DetachTreeNode(ByVal ids As List(Of ObjectId))
        DriveContext.OrderBookmark(ids)
    End Sub

End Class
