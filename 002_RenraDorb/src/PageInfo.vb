' Proxies over the part's own types declared in MenuItemDictionary.vb.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices

Imports Microsoft.VisualBasic.CompilerServices

Partial Class PageInfo
    Friend Shared Function NavigateReference() As List(Of MenuItemDictionary)
        Return New List(Of MenuItemDictionary)()
    End Function
End Class
