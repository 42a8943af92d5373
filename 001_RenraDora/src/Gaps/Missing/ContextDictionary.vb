' Members that the files call and that no file of this part declares, under the name called or any other: each stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ContextDictionary

    Public Sub ReduceProject(ByVal vertex As AssemblyScope, ByRef points As List(Of AssemblyScope), ByVal flag As Boolean)
        Throw New NotSupportedException("ContextDictionary.ReduceProject(vertex, points, flag): its body is in no file of this part")
    End Sub

    Public Sub OrderBookmark(ByRef points As List(Of AssemblyScope), ByVal flag As Boolean)
        Throw New NotSupportedException("ContextDictionary.OrderBookmark(points, flag): its body is in no file of this part")
    End Sub

    Public Function ReduceProject(ByVal startPoint As AssemblyScope, ByVal endPoint As AssemblyScope, ByVal pointMode As Integer, ByVal data As Object, ByVal lineItems As List(Of MethodProvider), ByVal layerName As String, ByVal token As SolutionToken) As ObjectId
        Throw New NotSupportedException("ContextDictionary.ReduceProject(startPoint, endPoint, ...): its body is in no file of this part")
    End Function

    Public Function ReduceProject(ByVal items As List(Of MenuItemSerializer), ByVal item As MenuItemSerializer) As MenuItemSerializer
        Throw New NotSupportedException("ContextDictionary.ReduceProject(items, item): its body is in no file of this part")
    End Function

End Module
