Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices

Module DatabaseStack

    ''' <summary>
    ''' Separates the message lines written by RegisterDocument.
    ''' </summary>
    Public pathPosition As Object = Environment.NewLine
    Public IsActive As Boolean = False

#Region "Polyline"

    ''' <summary>
    ''' Draws a polyline through the vertices and closes it if asked.
    ''' </summary>
    ''' <param name="vertices">The vertices of the polyline.</param>
    ''' <param name="layerName">The layer to put the polyline on.</param>
    ''' <param name="constantWidth">The width of the polyline.</param>
    ''' <param name="close">True To close it.</param>
    ''' <remarks></remarks>
    Public Function DrawPolyline(ByVal vertices As List(Of ConfigStream),
                         Optional ByVal layerName As String = "",
                         Optional ByVal constantWidth As Integer = 1,
                         Optional ByVal close As Boolean = True) As ObjectId
        Dim polylineId As ObjectId = Nothing

        'Add the polyline to objectSpace.
        Dim acDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim database As Teigha.DatabaseServices.Database = acDocument.Database
        Using tr As Transaction = database.TransactionManager.StartTransaction()
            'Find the model space.
            Dim bt As BlockTable = CType(tr.GetObject(database.BlockTableId, OpenMode.ForRead), BlockTable)
            ' Model space is opened for write because the polyline is appended to it.
            Dim btr As BlockTableRecord = CType(tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)

            Dim pl As New Polyline()
            Dim vertexPoint As Point2d
            With pl
                ' Defaults are applied first so the width, layer and closed flag set below
                ' override them.
                .SetDatabaseDefaults()
                'Handle our vertices.
                For j As Integer = 0 To vertices.Count - 1
                    'Create the point of our 2d.
                    vertexPoint = New Point2d(vertices(j).pathPosition, vertices(j).uriCache)
                    ' Vertices keep list order. Bulge 0 gives straight segments; the 0 widths are
                    ' overridden by ConstantWidth.
                    .AddVertexAt(j, vertexPoint, 0, 0, 0)
                Next

                'Check to see if we need to close our parallelogram.
                If vertices.Count = 3 Then
                    'We need just one more vertex.
                    'Create the point of our 2d.
                    vertexPoint = New Point2d(vertices(0).pathPosition, vertices(0).uriCache)

                    ' Only a 3-point list gets its first point repeated as a fourth vertex; other
                    ' counts are drawn as given.
                    .AddVertexAt(3, vertexPoint, 0, 0, 0)
                End If

                ' The width is an Integer, so fractional widths cannot be passed; the default is
                ' 1.
                .ConstantWidth = constantWidth

                'Check if we have a layer and use it.
                If layerName <> "" Then
                    ' An empty name keeps the default layer. A given name must be an existing
                    ' layer.
                    .Layer = layerName
                End If

                'Check if we close it as a polygon.
                .Closed = close

            End With

            'Add the new object to the block table record and the transaction
            btr.AppendEntity(pl)
            tr.AddNewlyCreatedDBObject(pl, True)

            ' The id is read before Dispose and is returned after the commit.
            polylineId = pl.ObjectId

            'Close the transaction.
            pl.Dispose()
            pl = Nothing
            tr.Commit()

        End Using ' tr
        Return polylineId
    End Function
    ''' <summary>
    ''' Turns a system variable off and tells the user when it was on.
    ''' </summary>
    ''' <returns>True if the variable was on.</returns>
    Public Function RegisterDocument() As Boolean
        Dim returnValue As Boolean = False
        ImageResolver.ReduceSelection(ImageResolver.acz(0, AddinManager.eo))

        ' Any nonzero value counts as on.
        Dim countVariable As Integer = CInt(Application.GetSystemVariable(DeviceSite.NavigateReference(16822)))
        If countVariable <> 0 Then
            returnValue = True
            Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage(CStr(pathPosition & DeviceSite.NavigateReference(16839) & pathPosition & DeviceSite.NavigateReference(16938) & pathPosition))
            ' Set to 0 only after the notice and only when it was nonzero; the True result tells
            ' the caller it changed.
            Application.SetSystemVariable(DeviceSite.NavigateReference(16822), 0)
        End If
        Return returnValue
    End Function
#End Region

#Region "Regapp"
    ''' <summary>
    ''' Collects the lines on the configured layer into the given list.
    ''' </summary>
    ''' <param name="returnHeader"></param>
    ''' <param name="cleanObjects">True to use the stored name instead of the object id.</param>
    ''' <returns></returns>
    Public Function CollectLines(ByVal returnHeader As List(Of MenuItemDictionary), ByVal cleanObjects As Boolean) As List(Of MenuItemDictionary)
        Dim returnIndex As New List(Of Integer)
        Dim getXdataHeaders As New List(Of Object)
        Dim objectIDs As New List(Of ObjectId)
        Dim layerName As String = CStr(AddinManager.ep(0))

        WindowFactory.AddGroup(layerName)
        objectIDs = WindowFactory.GetGroupMembers(layerName)

        Dim acDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim database As Teigha.DatabaseServices.Database = acDocument.Database
        Using transact As Transaction = database.TransactionManager.StartTransaction()
            ' Only Line entities are collected; every other entity on the layer is skipped.
            For i As Integer = 0 To objectIDs.Count - 1
                Dim item = CType(transact.GetObject(objectIDs(i), OpenMode.ForRead), Entity)
                If TypeOf item Is Line Then
                    Dim temp As New MenuItemDictionary()

                    Dim myLine = CType(item, Line)

                    'Grab the layout for our xData.
                    FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), myLine.ObjectId, returnIndex, getXdataHeaders)
                    ' Index 6 always exists because the layout overload fills 26 values either
                    ' way. In the blank layout it is "".
                    temp.r = If(cleanObjects, getXdataHeaders(6), myLine.ObjectId)
                    ' StartPoint and EndPoint indices 0, 1 and 2 are X, Y and Z.
                    temp.pathPosition.pathPosition = myLine.StartPoint(0)
                    temp.pathPosition.uriCache = myLine.StartPoint(1)
                    temp.pathPosition.syncObjectHeader = myLine.StartPoint(2)
                    temp.containerSet.pathPosition = myLine.EndPoint(0)
                    temp.containerSet.uriCache = myLine.EndPoint(1)
                    temp.containerSet.syncObjectHeader = myLine.EndPoint(2)

                    ' Adds to the caller's list in place; the same list is returned.
                    returnHeader.Add(temp)

                End If
            Next

            transact.Commit()
        End Using 'transact

        'Return the information.
        Return returnHeader
    End Function
    ''' <summary>
    ''' Checks to see if the object is a closed polyline.
    ''' </summary>
    ''' <returns></returns>
    Public Function IsPolylineClosed(ByVal objectId As ObjectId) As Boolean
        Dim returnValue As Boolean = False

        Dim acDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim database As Teigha.DatabaseServices.Database = acDocument.Database
        Using tr As Transaction = database.TransactionManager.StartTransaction()

            Dim item = CType(tr.GetObject(objectId, OpenMode.ForRead), Entity)
            ' Only the Polyline class is checked; any other entity type returns False.
            If TypeOf item Is Polyline Then
                Dim myPolyline As Polyline = CType(item, Polyline)

                returnValue = myPolyline.Closed

            End If

            'Close the transaction.
            tr.Commit()

        End Using ' tr
        'Now return our results.
        Return returnValue
    End Function

#End Region

End Module
