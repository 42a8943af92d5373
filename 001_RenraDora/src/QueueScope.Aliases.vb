' QueueScope is in no file of this part, but the other build holds two of its members in its
' MethodHelper: the point test (MethodHelper.FreeView, Boolean) and the attribute writer
' (MethodHelper.DetachTreeNode, Integer). This build calls both as QueueScope.ReduceProject with
' the same arguments, two methods that differ only in their return type, which Visual Basic cannot
' declare; the writer is therefore called as OrderBookmark (ContextDictionary). Each hands the call
' on to the other build's declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module QueueScope

    Public Function ReduceProject(ByRef coords As Double(), ByRef points As List(Of AssemblyScope), ByRef foundId As ObjectId, ByRef foundText As String, ByVal mode As Integer) As Boolean
        Return MethodHelper.FreeView(coords, points, foundId, foundText, mode)
    End Function

    Public Function OrderBookmark(ByRef coords As Double(), ByRef points As List(Of AssemblyScope), ByRef foundId As ObjectId, ByRef foundText As String, ByVal mode As Integer) As Integer
        Return MethodHelper.DetachTreeNode(coords, points, foundId, foundText, mode)
    End Function

End Module
