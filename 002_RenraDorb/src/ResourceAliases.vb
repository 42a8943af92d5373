' The part's resource module (StreamConverter, 004's DriveLoader) under the names the files read it by: the licence dialogs' picture (004's frmRegistration shows Безымянный1 in the same place) and the XML export's template (004's frmSaveXml parses XmlCreate). The module reads them from the resource RenraDor.StreamConverter, which the build does not hold, so they fail for want of it.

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

Partial Friend Class PluginInfo
    Friend Shared Function NavigateReference() As String
        Return StreamConverter.XmlCreate
    End Function
End Class
