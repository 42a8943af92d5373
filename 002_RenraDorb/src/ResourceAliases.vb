' The part's resource module (StreamConverter, 004's DriveLoader) under the names the files read it by: the licence dialogs' picture (004's frmRegistration shows Безымянный1 in the same place). The module reads it from the resource RenraDor.StreamConverter, which the build does not hold, so it fails for want of it.

Partial Friend Class SymbolSerializer
    Friend Shared Function NavigateCondition() As System.Drawing.Image
        Return StreamConverter.Безымянный1
    End Function
End Class

Partial Friend Class EmulatorList
    Friend Shared Function NavigateReference() As System.Drawing.Image
        Return StreamConverter.Безымянный1
    End Function
End Class
