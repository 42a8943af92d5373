' The part's own host helpers that no file holds, written from their callers and their readable twins in 004 (MenuSettings, DatabaseQueue, FuncForGroup, frmSelObjTable).
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput

Partial Module DatabaseStack
    ''' <summary>
    ''' Returns the vertices of a polyline, or the center of a circle, with the Z left at 0. Any
    ''' other entity type gives an empty list. When flag is set, the drawing is rounded to mode
    ''' decimals, but the returned points hold the values from before rounding. The source id is
    ''' kept in l only when layerName is the setting in slot 58.
    ''' </summary>
    Public Function NavigateReference(ByVal id As Object, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of ConfigStream)
        Dim points As New List(Of ConfigStream)
        Dim db As Teigha.DatabaseServices.Database = Application.DocumentManager.MdiActiveDocument.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim vertexSet As New Point3dCollection
            Dim ent As Entity = CType(tr.GetObject(CType(id, ObjectId), OpenMode.ForRead), Entity)
            If flag Then ent.UpgradeOpen()
            If TypeOf ent Is Polyline Then
                Dim pl As Polyline = CType(ent, Polyline)
                pl.GetStretchPoints(vertexSet)
                If flag Then
                    For k As Integer = 0 To vertexSet.Count - 1
                        pl.SetPointAt(k, New Point2d(Math.Round(vertexSet(k).X, mode), Math.Round(vertexSet(k).Y, mode)))
                    Next
                End If
            ElseIf TypeOf ent Is Polyline2d Then
                Dim pl2 As Polyline2d = CType(ent, Polyline2d)
                pl2.GetStretchPoints(vertexSet)
                If flag Then
                    For Each vertexId As ObjectId In pl2
                        Dim v As Vertex2d = CType(tr.GetObject(vertexId, OpenMode.ForWrite), Vertex2d)
                        v.Position = New Point3d(Math.Round(v.Position.X, mode), Math.Round(v.Position.Y, mode), Math.Round(v.Position.Z, mode))
                    Next
                End If
            ElseIf TypeOf ent Is Polyline3d Then
                Dim pl3 As Polyline3d = CType(ent, Polyline3d)
                pl3.GetStretchPoints(vertexSet)
                If flag Then
                    For Each vertexId As ObjectId In pl3
                        Dim v As PolylineVertex3d = CType(tr.GetObject(vertexId, OpenMode.ForWrite), PolylineVertex3d)
                        v.Position = New Point3d(Math.Round(v.Position.X, mode), Math.Round(v.Position.Y, mode), Math.Round(v.Position.Z, mode))
                    Next
                End If
            ElseIf TypeOf ent Is Circle Then
                Dim c As Circle = CType(ent, Circle)
                vertexSet.Add(c.Center)
                If flag Then c.Center = New Point3d(Math.Round(c.Center.X, mode), Math.Round(c.Center.Y, mode), Math.Round(c.Center.Z, mode))
            End If
            For k As Integer = 0 To vertexSet.Count - 1
                Dim p As New ConfigStream
                p.pathPosition = vertexSet(k).X
                p.uriCache = vertexSet(k).Y
                If AddinManager.ep IsNot Nothing AndAlso AddinManager.ep.Length > 58 AndAlso layerName = AddinManager.ep(58) Then
                    p.l = CType(id, ObjectId)
                Else
                    p.l = ObjectId.Null
                End If
                points.Add(p)
            Next
            tr.Commit()
        End Using
        Return points
    End Function
End Module

Partial Friend Class PageLayout
    ''' <summary>AssemblySet's and ToolboxEditor's spelling of DatabaseStack's vertex reader, with the points as AspectContext.</summary>
    Friend Shared Function NavigateCondition(ByVal id As Object, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of AspectContext)
        Return DatabaseStack.NavigateReference(id, layerName, flag, mode).Select(Function(p) New AspectContext With {.pathHeader = p.pathPosition, .messageEnabled = p.uriCache, .l = p.l}).ToList()
    End Function

    ''' <summary>DatabaseStack.DrawPolyline for AspectContext points.</summary>
    Friend Shared Function SearchServer(ByVal points As List(Of AspectContext), ByVal layerName As String, ByVal constantWidth As Integer, ByVal close As Boolean) As ObjectId
        Return DatabaseStack.DrawPolyline(points.Select(Function(p) New ConfigStream With {.pathPosition = p.pathHeader, .uriCache = p.messageEnabled}).ToList(), layerName, constantWidth, close)
    End Function
End Class

Partial Class frmSelectContourAreaUpdate
    Private Function HandleClassType(ByVal id As Teigha.DatabaseServices.ObjectId, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of ConfigStream)
        Return DatabaseStack.NavigateReference(id, layerName, flag, mode)
    End Function
End Class

Partial Friend Class DriveLayout
    ''' <summary>Zooms the current view to the window from (left, bottom) to (right, top).</summary>
    Friend Shared Sub ZoomWindow(ByVal right As Double, ByVal left As Double, ByVal top As Double, ByVal bottom As Double)
        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        Using view As ViewTableRecord = ed.GetCurrentView()
            view.CenterPoint = New Point2d((right + left) / 2, (top + bottom) / 2)
            view.Width = right - left
            view.Height = top - bottom
            ed.SetCurrentView(view)
        End Using
    End Sub
End Class

Partial Friend Class DriveCollection
    Friend Shared Sub NavigateCondition(ByVal right As Double, ByVal left As Double, ByVal top As Double, ByVal bottom As Double)
        DriveLayout.ZoomWindow(right, left, top, bottom)
    End Sub
End Class

Partial Friend Class PageManager
    ''' <summary>Makes the layer current; the callers pass the layer they draw on, then the one they saved before.</summary>
    Friend Shared Sub NavigateReference(ByVal db As Teigha.DatabaseServices.Database, ByVal spaceId As Teigha.DatabaseServices.ObjectId)
        db.Clayer = spaceId
    End Sub
End Class

Partial Public Module BitmapTable
    ''' <summary>True when the drawing has a layer of this name.</summary>
    Friend Function CheckLayer(ByVal layerName As String) As Boolean
        Dim db As Teigha.DatabaseServices.Database = Application.DocumentManager.MdiActiveDocument.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim lt As LayerTable = CType(tr.GetObject(db.LayerTableId, OpenMode.ForRead), LayerTable)
            CheckLayer = lt.Has(layerName)
            tr.Commit()
        End Using
    End Function

    ''' <summary>The entities on the layer, found by a selection filtered on group code 8; empty when there are none.</summary>
    Friend Function GetLayerObjects(ByVal layerName As String) As List(Of ObjectId)
        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        Dim res As PromptSelectionResult = ed.SelectAll(New SelectionFilter(New TypedValue() {New TypedValue(8, layerName)}))
        If res.Status <> PromptStatus.OK Then Return New List(Of ObjectId)
        Return res.Value.GetObjectIds().ToList()
    End Function

    Friend Function SelectOnLayer(ByVal layerName As String) As List(Of ObjectId)
        Return GetLayerObjects(layerName)
    End Function
End Module

Partial Module WindowFactory
    ''' <summary>The polylines and circles of the group (frmSelObjTable's GetGroupObjectIds); erased members are left out.</summary>
    Public Function SelectAll(ByVal color As String) As List(Of Teigha.DatabaseServices.ObjectId)
        Dim ids As New List(Of ObjectId)
        For Each id As ObjectId In BitmapTable.acn(color)
            Dim db As Teigha.DatabaseServices.Database = Application.DocumentManager.MdiActiveDocument.Database
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim ent As Entity = CType(tr.GetObject(id, OpenMode.ForRead, True), Entity)
                If Not ent.IsErased AndAlso (TypeOf ent Is Polyline Or TypeOf ent Is Circle) Then ids.Add(id)
                tr.Commit()
            End Using
        Next
        Return ids
    End Function
End Module

Partial Module DirectoryInvoker
    ''' <summary>Erases every block definition named by string 9232 (the mark block EmulatorLoader builds); always True (DatabaseQueue's twin).</summary>
    Public Function Refresh() As Boolean
        Dim db As Teigha.DatabaseServices.Database = Application.DocumentManager.MdiActiveDocument.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim bt As BlockTable = CType(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
            For Each btrId As ObjectId In bt
                Dim btr As BlockTableRecord = CType(tr.GetObject(btrId, OpenMode.ForRead, True), BlockTableRecord)
                If btr.Name = TreeNodeSerializer.NavigateCondition(9232) Then
                    btr.UpgradeOpen()
                    btr.Erase()
                End If
            Next
            tr.Commit()
        End Using
        Return True
    End Function
End Module

Partial Module WindowFactory
    ''' <summary>
    ''' Erases the listed entities and the one given in extra (004's FuncForGroup.RemoveObjects):
    ''' null and already erased ids are passed over; the result is always Nothing.
    ''' </summary>
    Public Function NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal extra As Object) As Object
        Dim db As Teigha.DatabaseServices.Database = Application.DocumentManager.MdiActiveDocument.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            If ids Is Nothing Then ids = New List(Of ObjectId)
            If extra IsNot Nothing AndAlso Not CType(extra, ObjectId).IsNull Then ids.Add(CType(extra, ObjectId))
            For Each id As ObjectId In ids
                If id.IsNull Then Continue For
                Dim ent As Entity = TryCast(tr.GetObject(id, OpenMode.ForWrite, True), Entity)
                If ent IsNot Nothing AndAlso Not ent.IsErased Then ent.Erase()
            Next
            tr.Commit()
        End Using
        Return Nothing
    End Function
End Module

Partial Class frmSelectContourAreaUpdate
    Private Function EraseEntities(ByVal ids As Object, ByVal id As Teigha.DatabaseServices.ObjectId) As Object
        Return WindowFactory.NavigateReference(CType(ids, List(Of ObjectId)), id)
    End Function
End Class
