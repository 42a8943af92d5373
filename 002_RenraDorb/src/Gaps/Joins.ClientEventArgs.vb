' ClientEventArgs's members under the names the files call them by.
Imports Teigha.DatabaseServices

Partial Friend Class ClientEventArgs
    ''' <summary>The licence check the dialogs and DeploymentLoader ask: the gate's own check.</summary>
    Friend Shared Function NavigateCondition() As Boolean
        Return Directory.NavigateReference()
    End Function
End Class
