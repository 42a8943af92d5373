' Proxies over the part's own types declared in AspectContext.vb.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices

Imports Microsoft.VisualBasic.CompilerServices

Partial Class ClientList
    Friend Shared Function NavigateCondition() As List(Of AspectContext)
        Return New List(Of AspectContext)()
    End Function
End Class
