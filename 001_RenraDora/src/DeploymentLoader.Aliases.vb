' Members the other build's callers reach in DeploymentLoader (this build's RegistryFactory) under names its file does not declare: each hands the call on to RegistryFactory's member of the same shape.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module DeploymentLoader

    Friend Function DetachTreeNode(ByVal points As List(Of AssemblyScope), ByVal point As AssemblyScope) As Integer
        Return RegistryFactory.OrderBookmark(points, point)
    End Function

    Friend Function FreeView(ByVal points As List(Of AssemblyScope)) As Integer
        Return RegistryFactory.ReduceProject(points)
    End Function

    Friend Function FreeView(ByVal name As String, ByVal setting As Object, Optional ByVal flag As Object = Nothing, Optional ByVal value As Object = Nothing) As Object
        Return RegistryFactory.ReduceProject(name, setting, flag, value)
    End Function

    Friend Function FreeView(ByVal name As String, ByVal rooms As List(Of StubTable), ByVal search As String) As List(Of StubTable)
        Return RegistryFactory.ReduceProject(name, rooms, search)
    End Function

    Friend Function DetachTreeNode(ByVal name As String, ByVal rooms As List(Of StubTable), ByVal search As Integer) As List(Of StubTable)
        Return RegistryFactory.OrderBookmark(name, rooms, search)
    End Function

    Friend Function FreeView(ByVal segment As AssemblyScope, ByVal nextSegment As AssemblyScope, ByVal drawMode As Integer, ByVal values As List(Of Object), ByVal methods As List(Of MethodProvider), ByVal modeText As String) As ObjectId
        Return RegistryFactory.ReduceProject(segment, nextSegment, drawMode, values, methods, modeText)
    End Function

    Friend Function FreeView(ByVal items As List(Of MenuItemSerializer), ByVal table As StubTable) As List(Of MenuItemSerializer)
        Return RegistryFactory.ReduceProject(items, table)
    End Function

    Friend Function FreeView(ByVal items As List(Of MenuItemSerializer), ByVal vertex As AssemblyScope) As List(Of MenuItemSerializer)
        Return RegistryFactory.ReduceProject(items, vertex)
    End Function

End Module
