' Proxies over the part's own types declared in SelectionSet.vb.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices

Imports Microsoft.VisualBasic.CompilerServices

Partial Class CommandSettings
    Friend Shared Function NavigateReference(ByVal result As PromptSelectionResult) As HostMgd.EditorInput.SelectionSet
        Return result.Value
    End Function
End Class

Partial Class PartitionStack
    Friend Shared Function NavigateCondition() As List(Of SelectionSet)
        Return New List(Of SelectionSet)()
    End Function
End Class

Partial Class NetworkConverter
    Friend Shared Function NavigateCondition(ByVal result As PromptSelectionResult) As HostMgd.EditorInput.SelectionSet
        Return result.Value
    End Function
End Class
