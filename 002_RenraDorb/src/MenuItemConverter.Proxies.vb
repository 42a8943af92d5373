' Proxies the obfuscator placed on the part's own modules (Directory, TreeNodeStream): one framework member each.

Partial Module MenuItemConverter
    Private Sub StreamHeader(ByVal table As Teigha.DatabaseServices.LayerTable)
        table.UpgradeOpen()
    End Sub

    Private Sub ScannerRegisterSettings(ByVal db As Teigha.DatabaseServices.Database, ByVal layerId As Teigha.DatabaseServices.ObjectId)
        db.Clayer = layerId
    End Sub
End Module
