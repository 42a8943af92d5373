' TemplateScope's vertex reader, and members whose body no file of the part holds: each of those throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module TemplateScope

    Function ReduceProject() As Boolean
        Throw New NotSupportedException("TemplateScope.ReduceProject(): its body is in no file of this part")
    End Function

    ''' <summary>
    ''' Returns the vertices of a polyline, or the center of a circle, with Z left at 0 (004's
    ''' MenuSettings twin). Any other entity gives an empty list. When flag is set the drawing is
    ''' rounded to mode decimals; the points keep the values from before rounding. The entity id is
    ''' kept in ar only when layerName is the setting in slot 58.
    ''' </summary>
    Function GetVertices(ByVal polylineId As ObjectId, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of AssemblyScope)
        Dim points As New List(Of AssemblyScope)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim vertexSet As New Autodesk.AutoCAD.Geometry.Point3dCollection
            Dim ent As Entity = CType(tr.GetObject(polylineId, OpenMode.ForRead), Entity)
            If flag Then ent.UpgradeOpen()
            If TypeOf ent Is Polyline Then
                Dim pl As Polyline = CType(ent, Polyline)
                pl.GetStretchPoints(vertexSet)
                If flag Then
                    For k As Integer = 0 To vertexSet.Count - 1
                        pl.SetPointAt(k, New Autodesk.AutoCAD.Geometry.Point2d(Math.Round(vertexSet(k).X, mode), Math.Round(vertexSet(k).Y, mode)))
                    Next
                End If
            ElseIf TypeOf ent Is Polyline2d Then
                Dim pl2 As Polyline2d = CType(ent, Polyline2d)
                pl2.GetStretchPoints(vertexSet)
                If flag Then
                    For Each vertexId As ObjectId In pl2
                        Dim v As Vertex2d = CType(tr.GetObject(vertexId, OpenMode.ForWrite), Vertex2d)
                        v.Position = New Autodesk.AutoCAD.Geometry.Point3d(Math.Round(v.Position.X, mode), Math.Round(v.Position.Y, mode), Math.Round(v.Position.Z, mode))
                    Next
                End If
            ElseIf TypeOf ent Is Polyline3d Then
                Dim pl3 As Polyline3d = CType(ent, Polyline3d)
                pl3.GetStretchPoints(vertexSet)
                If flag Then
                    For Each vertexId As ObjectId In pl3
                        Dim v As PolylineVertex3d = CType(tr.GetObject(vertexId, OpenMode.ForWrite), PolylineVertex3d)
                        v.Position = New Autodesk.AutoCAD.Geometry.Point3d(Math.Round(v.Position.X, mode), Math.Round(v.Position.Y, mode), Math.Round(v.Position.Z, mode))
                    Next
                End If
            ElseIf TypeOf ent Is Circle Then
                Dim c As Circle = CType(ent, Circle)
                vertexSet.Add(c.Center)
                If flag Then c.Center = New Autodesk.AutoCAD.Geometry.Point3d(Math.Round(c.Center.X, mode), Math.Round(c.Center.Y, mode), Math.Round(c.Center.Z, mode))
            End If
            For k As Integer = 0 To vertexSet.Count - 1
                Dim p As New AssemblyScope
                p.lockInitialized = vertexSet(k).X
                p.windowCollection = vertexSet(k).Y
                If layerName = CStr(ContextDictionary.fp(58)) Then
                    p.ar = polylineId
                Else
                    p.ar = ObjectId.Null
                End If
                points.Add(p)
            Next
            tr.Commit()
        End Using
        Return points
    End Function

End Module

Partial Module TemplateScope

    Sub CloseAll()
        Throw New NotSupportedException("TemplateScope.CloseAll: its body is in no file of this part")
    End Sub

End Module
