' The global module's clean-up after the numbering dialogs (004's NetworkToken.ClearUserCmd, called at the same places after the dialog is closed): the members of six groups go to the layers the settings name, and five of the groups are made non-selectable.
Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices

Partial Module AssemblySet
    Public Sub acb()
        SetGroupLayer(ep(25), ep(18))
        SetGroupLayer(ep(52), ep(18))
        SetGroupLayer(ep(71), ep(72))
        SetGroupLayer(ep(57), ep(66))
        SetGroupLayer(ep(58), ep(67))
        SetGroupLayer(ep(70), ep(68))
        WindowFactory.SetGroupSelectable(ep(25), False)
        WindowFactory.SetGroupSelectable(ep(57), False)
        WindowFactory.SetGroupSelectable(ep(58), False)
        WindowFactory.SetGroupSelectable(ep(52), False)
        WindowFactory.SetGroupSelectable(ep(71), False)
    End Sub

    ''' <summary>
    ''' Puts every member of the group on layerName (made or unlocked first); a group not in the
    ''' dictionary, or an empty layerName, changes nothing.
    ''' </summary>
    Private Sub SetGroupLayer(ByVal groupName As String, ByVal layerName As String)
        Dim db As Teigha.DatabaseServices.Database = Application.DocumentManager.MdiActiveDocument.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            Dim groupDict As DBDictionary = CType(trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            If groupDict.Contains(groupName) Then
                Dim grp As Teigha.DatabaseServices.Group = CType(trans.GetObject(groupDict.GetAt(groupName), OpenMode.ForWrite), Teigha.DatabaseServices.Group)
                For Each id As ObjectId In grp.GetAllEntityIds()
                    Dim ent As Entity = CType(trans.GetObject(id, OpenMode.ForWrite), Entity)
                    If layerName <> "" And ent.Layer <> layerName Then
                        Dim layerReady As Boolean = MenuItemConverter.NavigateCondition(layerName)
                        ent.Layer = layerName
                    End If
                Next
            End If
            trans.Commit()
        End Using
    End Sub
End Module
