' Proxies over the part's own types declared in AssistantManager.vb.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices

Imports Microsoft.VisualBasic.CompilerServices

Partial Class ServerDictionary
    Friend Shared Function NavigateReference() As List(Of PcitureHelper)
        Return New List(Of PcitureHelper)()
    End Function
End Class
