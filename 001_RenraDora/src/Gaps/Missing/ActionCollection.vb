' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ActionCollection

    Public Sub OrderBookmark(ByVal stubs As List(Of StubTable), ByVal token As SolutionToken)
        Throw New NotSupportedException("ActionCollection.OrderBookmark(stubs, token): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByVal count As Integer, ByVal number As Long, ByVal label As String, ByVal token As SolutionToken)
        Throw New NotSupportedException("ActionCollection.ReduceProject(count, number, label, token): its body is in no file of this part")
    End Sub

End Module
