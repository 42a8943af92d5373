' Proxies over the part's own types declared in AssistantLayout.vb.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices

Imports Microsoft.VisualBasic.CompilerServices

Partial Class LineSerializer
    Friend Shared Function NavigateCondition() As List(Of AssistantLayout.AssemblyLayout)
        Return New List(Of AssistantLayout.AssemblyLayout)()
    End Function
End Class
