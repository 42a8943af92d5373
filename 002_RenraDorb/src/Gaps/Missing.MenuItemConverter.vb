' Dialog and module members the files call that no file of any part holds: each throws NotSupportedException naming itself.

Partial Module MenuItemConverter
    Private Sub LineStyleInvoker(ByVal record As Teigha.DatabaseServices.LayerTableRecord)
        Throw New NotSupportedException("MenuItemConverter.LineStyleInvoker")
    End Sub
End Module

' AssemblySet's spelling of the module's one Sub on a name: after NavigateCondition has made sure the layer is there, it is made current.
Partial Module MenuItemConverter
    Friend Sub acq(ByVal textStyle As String)
        SetNotOpen(textStyle)
    End Sub
End Module
