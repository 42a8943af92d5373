' Proxies over the part's own types declared in FunctionLayout.vb.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices

Imports Microsoft.VisualBasic.CompilerServices

Partial Class DomainStream
    Friend Shared Sub NavigateCondition(ByVal id As ObjectId, ByVal codes As List(Of Integer), ByVal values As List(Of Object))
        FunctionLayout.SetTableLayout(id, codes, values)
    End Sub
    Friend Shared Function NavigateCondition(ByVal tableName As String, ByVal id As ObjectId, ByRef codes As List(Of Integer), ByRef values As List(Of Object)) As List(Of Object)
        Return FunctionLayout.GetTableLayout(tableName, id, codes, values)
    End Function
End Class

Partial Class OutlineToken
    Friend Shared Function DeleteStub(ByVal tableName As String, ByVal id As ObjectId, ByRef codes As List(Of Integer), ByRef values As List(Of Object)) As List(Of Object)
        Return FunctionLayout.GetTableLayout(tableName, id, codes, values)
    End Function
End Class
