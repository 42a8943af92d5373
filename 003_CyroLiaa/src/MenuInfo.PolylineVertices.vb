' MenuInfo's polyline vertex reader, also used by frmSelectContourAreaUpdate's GetPolylinePoints.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module MenuInfo
    ''' <summary>
    ''' The vertices of the polyline with the given id, in order, as points (x, y). The text, flag and number that the
    ''' callers pass have no role that the project shows; they are taken and not used.
    ''' </summary>
    Public Function ReduceProject(ByVal entityId As ObjectId, ByVal text As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of FormSerializer)
        Dim points As List(Of FormSerializer) = SelectionToken.ReduceProject()
        Dim db As Database = DeviceCollection.ReduceProject(EmulatorAttribute.ReduceProject(AspectType.ReduceProject()))
        Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
            Dim pline As Polyline = TryCast(MethodHelper.ReduceProject(tr, entityId, OpenMode.ForRead), Polyline)
            If pline IsNot Nothing Then
                For index As Integer = 0 To pline.NumberOfVertices - 1
                    Dim vertex As New FormSerializer With {.lockInitialized = pline.GetPoint2dAt(index).X, .windowCollection = pline.GetPoint2dAt(index).Y}
                    QueueContext.ReduceProject(points, vertex)
                Next
            End If
            ComponentHelper.ReduceProject(tr)
        End Using
        Return points
    End Function
End Module
