' MethodLoader's hand pick for WindowSet and PartitionType, written from 004's FileHelper, to which frmSelObjTable hands its ids at the same place.
Imports Teigha.DatabaseServices
Imports HostMgd.EditorInput

Partial Module MethodLoader
    ''' <summary>
    ''' With the dialog stepped aside, the layer named in settings slot 28 is turned off, the user
    ''' selects objects of the types string 26701 and 26722 name, and those carrying the part's XData
    ''' (application string 5611) are put in ids; the layer is turned on again. A cancelled prompt
    ''' leaves ids empty.
    ''' </summary>
    Friend Sub PickEntities(ByVal dialog As System.Windows.Forms.Form, ByVal ids As List(Of Teigha.DatabaseServices.ObjectId))
        Dim typeCode As Integer = 0
        Dim typeNames As String = DeviceSite.NavigateReference(26701)
        typeNames += DeviceSite.NavigateReference(26722)
        Dim layerName As String = AddinManager.ep(28).ToString()
        On Error Resume Next
        Using ui As EditorUserInteraction = DriveLayout.StartUserInteraction(dialog)
            ids.Clear()
            Dim doc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim db As Teigha.DatabaseServices.Database = doc.Database
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim layerId As ObjectId = MenuItemConverter.GetObject(layerName)
                Dim rec As LayerTableRecord = Nothing
                If layerId <> ObjectId.Null Then
                    rec = CType(tr.GetObject(layerId, OpenMode.ForWrite), LayerTableRecord)
                    rec.IsOff = True
                End If
                Dim rs As PromptSelectionResult = doc.Editor.GetSelection(New SelectionFilter(New TypedValue() {New TypedValue(typeCode, typeNames)}))
                If rs.Status = PromptStatus.OK Then
                    For Each sobj As SelectedObject In rs.Value
                        Dim ent As Entity = CType(tr.GetObject(sobj.ObjectId, OpenMode.ForRead), Entity)
                        If ent.GetXDataForApplication(DeviceSite.NavigateReference(5611)) IsNot Nothing Then ids.Add(sobj.ObjectId)
                    Next
                End If
                If layerId <> ObjectId.Null Then rec.IsOff = False
                tr.Commit()
            End Using
        End Using
    End Sub
End Module
