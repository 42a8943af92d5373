' Dialog and module members the files call that no file of any part holds: each throws NotSupportedException naming itself.

Partial Module MenuItemConverter
    Private Sub LineStyleInvoker(ByVal record As Teigha.DatabaseServices.LayerTableRecord)
        Throw New NotSupportedException("MenuItemConverter.LineStyleInvoker")
    End Sub
End Module

Partial Module MenuItemConverter
    Friend Sub acq(ByVal textStyle As String)
        Throw New NotSupportedException("MenuItemConverter.acq")
    End Sub
End Module
