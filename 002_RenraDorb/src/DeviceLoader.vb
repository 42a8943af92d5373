' Proxies over the part's own types declared in ConfigStream.vb.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices

Imports Microsoft.VisualBasic.CompilerServices

Partial Class DeviceLoader
    Friend Shared Function NavigateReference() As List(Of ConfigStream)
        Return New List(Of ConfigStream)()
    End Function
End Class
