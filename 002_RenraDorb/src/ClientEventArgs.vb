' ClientEventArgs's members under the names the files call them by.
Imports Teigha.DatabaseServices

Partial Friend Class ClientEventArgs
    ''' <summary>The licence check the dialogs and DeploymentLoader ask: the gate's own check.</summary>
    Friend Shared Function NavigateCondition() As Boolean
        Return Directory.NavigateReference()
    End Function
End Class

Partial Friend Class ClientEventArgs
    ''' <summary>ConditionContext's two licence-file checks, where PartitionAttribute (its twin) calls Directory's.</summary>
    Friend Shared Function HideTreeNode() As Boolean
        Return Directory.PublishBuilder()
    End Function

    Friend Shared Function SearchServer() As Boolean
        Return Directory.CloseToolbox()
    End Function
End Class
