' MenuItemConverter is 004's AssemblyQueue (find or make a layer): the step on an existing layer unlocks it, as the twin does; acq is the module's one Sub on a name, which makes the layer current once NavigateCondition has made sure it is there.

Partial Module MenuItemConverter
    Private Sub LineStyleInvoker(ByVal record As Teigha.DatabaseServices.LayerTableRecord)
        record.UpgradeOpen()
        record.IsLocked = False
    End Sub

    Friend Sub acq(ByVal textStyle As String)
        SetNotOpen(textStyle)
    End Sub
End Module
