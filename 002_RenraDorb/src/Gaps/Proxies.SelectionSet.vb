' Proxies over the part's own types declared in SelectionSet.vb (they join the build with that file).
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
