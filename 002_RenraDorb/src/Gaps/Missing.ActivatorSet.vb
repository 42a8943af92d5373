' ActivatorSet's members that the files call and no file of any part holds: each throws NotSupportedException naming itself.

Partial Module ActivatorSet
    Friend Sub NavigateCondition()
        Throw New NotSupportedException("ActivatorSet.NavigateCondition")
    End Sub
End Module
