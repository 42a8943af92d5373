' ActivatorSet's close of its progress window: the same hand-over to RegistryDictionary its start makes for an earlier window (DiskFactory, the twin module, closes the same way).

Partial Module ActivatorSet
    Friend Sub NavigateCondition()
        RegistryDictionary.NavigateCondition(viewer)
    End Sub
End Module
