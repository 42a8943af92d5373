' PcitureType's outline picker.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Class PcitureType

    ''' <summary>Fills ids with the picked outlines (ActivatorDictionary; frmContourParcelCut calls DriveContext.OrderBookmark at the same place).</summary>
    Friend Shared Sub DetachTreeNode(ByVal ids As List(Of ObjectId))
        DriveContext.OrderBookmark(ids)
    End Sub

End Class
