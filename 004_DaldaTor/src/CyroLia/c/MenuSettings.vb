' Loads and saves a 101-slot settings array held in NetworkToken.cq, and gives drawing helpers for
' the active document. The settings travel through a ResultBuffer that
' DomainLayout.BatchBuildCommand reads and writes under two keys from SolutionStream. Loading
' fills cq once and sets cy so later calls skip the read; yo writes cq back in the same slot
' order. The geometry helpers each open their own transaction on the active database: they read or
' round entity vertices, build a model-space polyline, gather Line entities from a named group,
' and test whether a polyline is closed.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices
Imports DaldaTor

Namespace CyroLia.c
Module MenuSettings

    ''' <summary>
    ''' Line separator placed between the message parts written by the parameterless UncheckAspect.
    ''' </summary>
    Public userData As Object = Environment.NewLine
    ''' <summary>
    ''' Becomes True only after a complete, successful load, so a failed load is retried on the next
    ''' call.
    ''' </summary>
    Public cy As Boolean = False

    Public Function BatchBuildCommand() As Boolean

        ' Makes sure DirectoryList.userData exists even when the load below fails.
        If DirectoryList.userData Is Nothing Then
            DirectoryList.userData = New XmlGalrivanParameter1()
        End If

        If Not cy Then
            ' Any error while reading the buffer jumps to L1 and returns False, leaving cy False.
            On Error GoTo L1

            Dim settingsBuffer As ResultBuffer = DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(16792), SolutionStream.BatchBuildCommand(16807))
            For id As Integer = 0 To 100

                ' Each entry's property, named by a SolutionStream string, is read late-bound and
                ' stored as text in the matching cq slot.
                NetworkToken.cq(id) = CallByName(settingsBuffer(id), SolutionStream.BatchBuildCommand(3404), CallType.Get).ToString

                ' An empty slot fails the whole load, except slots 29, 30, 39, 47, 48, 55, 56 and
                ' every slot from 81 up. For example, an empty cq(5) returns False, while an empty
                ' cq(90) lets the loop continue.
                If (NetworkToken.cq(id) = Nothing Or NetworkToken.cq(id) = "") _
                    And id <> 39 And id <> 47 And id <> 48 And id <> 55 And id <> 56 And id <> 29 And id <> 30 And id < 81 Then
                    GoTo L1
                End If
            Next

            On Error GoTo 0
            cy = True

            ' Rebuilt here, after every cq slot has been filled.
            DirectoryList.userData = New XmlGalrivanParameter1()

            Return True

L1:
            Return False
        Else
            ' Once loaded, the call returns True without reading the buffer again.
            Return cy
        End If

    End Function

    ''' <summary>
    ''' 保存参数
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub yo()

        Dim parentObect As Integer, generator(100) As Integer, layerID(100) As Object, dicChecked As ResultBuffer

        On Error GoTo L0
        On Error GoTo 0

        ' Every one of the 101 slots is added in index order, so buffer positions match the
        ' indexes the load loop reads.
        dicChecked = New ResultBuffer

        For id As Integer = 0 To 100
            ' These fifteen slots are stored with group code 70 and the rest as code 1 text. A
            ' Nothing slot becomes 0 here and an empty string in the text branch.
            If id = 10 Or id = 13 Or id = 14 Or id = 17 _
               Or id = 20 Or id = 21 Or id = 22 Or id = 24 Or id = 33 Or id = 36 Or id = 41 Or id = 42 Or id = 43 Or id = 44 Or id = 45 Then
                If NetworkToken.cq(id) Is Nothing Then
                    dicChecked.Add(New TypedValue(70, 0))
                Else
                    dicChecked.Add(New TypedValue(70, NetworkToken.cq(id)))
                End If
            Else
                If NetworkToken.cq(id) Is Nothing Then
                    dicChecked.Add(New TypedValue(1, ""))
                Else
                    dicChecked.Add(New TypedValue(1, NetworkToken.cq(id).ToString))
                End If
            End If
        Next

        ' The three-argument overload stores the buffer under the same two keys the load reads.
        DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(16792), SolutionStream.BatchBuildCommand(16807), dicChecked)

L0:
    End Sub

    Public Function BatchBuildCommand(ByVal userData As ObjectId, Optional ByVal pathDisposed As String = "", Optional ByVal syncObjectSet As Boolean = False, Optional ByVal pathCache As Integer = 0) As List(Of MyPoint3d)

        ' Errors are skipped, so an entity of another type simply yields an empty list.
        On Error Resume Next

        Dim myPoint3dS As New List(Of MyPoint3d)

        Dim doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        Dim db = doc.Database

        Using tr = db.TransactionManager.StartTransaction

            Dim twoWay As Circle, mySpatial As Database, lwPolyline As Polyline, dimPatch As Entity, vertexSet As Point3dCollection, poly2d As Polyline2d, vertex As Vertex2d, vertexId As ObjectId, poly3d As Polyline3d, vertex3D As PolylineVertex3d, vertex3dId As ObjectId
            vertexSet = New Point3dCollection
            dimPatch = tr.GetObject(userData, OpenMode.ForRead)

            ' Upgrading to write is needed only when coordinates will be rounded in place.
            If syncObjectSet Then
                dimPatch.UpgradeOpen()
            End If

            If TypeOf dimPatch Is Polyline Then
                lwPolyline = dimPatch

                ' Vertex points are captured before any rounding, so the returned points keep
                ' their original values.
                lwPolyline.GetStretchPoints(vertexSet)


                If syncObjectSet Then
                    For id As Integer = 0 To vertexSet.Count - 1

                        ' The stretch-point index is used as the vertex index. With pathCache = 2,
                        ' a vertex at (3.14159, 2.71828) is rewritten as (3.14, 2.72).
                        lwPolyline.SetPointAt(id, New Point2d(Math.Round(vertexSet.Item(id).X, pathCache), Math.Round(vertexSet.Item(id).Y, pathCache)))

                    Next
                End If

            ElseIf TypeOf dimPatch Is Polyline2d Then

                poly2d = dimPatch

                poly2d.GetStretchPoints(vertexSet)

                If syncObjectSet Then

                    ' Heavy 2D and 3D polyline vertices are separate objects, so each one is
                    ' opened for write on its own.
                    For Each vertexId In poly2d

                        vertex = tr.GetObject(vertexId, OpenMode.ForWrite)
                        vertex.Position = New Point3d(Math.Round(vertex.Position.X, pathCache), Math.Round(vertex.Position.Y, pathCache), Math.Round(vertex.Position.Z, pathCache))

                    Next
                End If

            ElseIf TypeOf dimPatch Is Polyline3d Then
                poly3d = dimPatch

                poly3d.GetStretchPoints(vertexSet)

                If syncObjectSet Then

                    For Each vertex3dId In poly3d

                        vertex3D = tr.GetObject(vertex3dId, OpenMode.ForWrite)
                        vertex3D.Position = New Point3d(Math.Round(vertex3D.Position.X, pathCache), Math.Round(vertex3D.Position.Y, pathCache), Math.Round(vertex3D.Position.Z, pathCache))

                    Next
                End If

            ElseIf TypeOf dimPatch Is Circle Then

                twoWay = dimPatch

                ' A circle contributes only its center point.
                vertexSet.Add(twoWay.Center)

                If syncObjectSet Then
                    twoWay.Center = New Point3d(Math.Round(twoWay.Center.X, pathCache), Math.Round(twoWay.Center.Y, pathCache), Math.Round(twoWay.Center.Z, pathCache))
                End If

            End If

            Dim n As Integer, x As Integer, dimAspect As Integer
            n = vertexSet.Count
            x = 0
            dimAspect = 0

            For sync As Integer = 0 To n - 1

                Dim newPoint As New MyPoint3d

                newPoint.x = vertexSet.Item(sync).X
                newPoint.y = vertexSet.Item(sync).Y
                ' Z is always 0, so the result is planar whatever the source elevation.
                newPoint.Z = 0


                ' Points carry the source ObjectId only when pathDisposed equals cq(58); otherwise
                ' ParentObject is ObjectId.Null.
                If pathDisposed = NetworkToken.cq(58) Then

                    newPoint.ParentObject = userData

                Else

                    newPoint.ParentObject = ObjectId.Null

                End If

                myPoint3dS.Add(newPoint)

            Next

            tr.Commit()

        End Using

        Return myPoint3dS

    End Function

    ''' <summary>
    ''' Builds a lightweight polyline in model space from the points. syncObjectSet is the color
    ''' index, pathDisposed the layer and pathCache the closed flag.
    ''' </summary>
    Public Function UncheckAspect(ByVal userData As List(Of MyPoint3d), Optional ByVal pathDisposed As String = "", Optional ByVal syncObjectSet As Integer = 1, Optional ByVal pathCache As Boolean = True) As ObjectId

        Dim id As Integer, doc As Document, js As Database, objId As New ObjectId

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        js = doc.Database

        Using tr = js.TransactionManager.StartTransaction

            Dim bt As BlockTable = tr.GetObject(js.BlockTableId, OpenMode.ForRead)

            Dim btr As BlockTableRecord = tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

            Dim myPolyline As New Polyline()

            myPolyline.SetDatabaseDefaults()

            For id = 0 To userData.Count - 1

                ' Bulge and widths are 0, so every segment is straight with no width.
                myPolyline.AddVertexAt(id, New Teigha.Geometry.Point2d(userData(id).x, userData(id).y), 0, 0, 0)

            Next

            ' A single point is repeated so the polyline gets two coincident vertices.
            Select Case userData.Count

                Case 1
                    myPolyline.AddVertexAt(1, New Point2d(userData(0).x, userData(0).y), 0, 0, 0)

            End Select

            myPolyline.ColorIndex = syncObjectSet


            ' An empty layer name keeps the layer set by SetDatabaseDefaults.
            If pathDisposed <> "" Then
                myPolyline.Layer = pathDisposed
            End If

            myPolyline.Closed = pathCache

            Dim Centerobj As ObjectId = btr.AppendEntity(myPolyline)

            tr.AddNewlyCreatedDBObject(myPolyline, True)

            ' The id is read before Dispose; it still identifies the appended entity after the
            ' commit.
            objId = myPolyline.ObjectId
            myPolyline.Dispose()
            myPolyline = Nothing

            tr.Commit()
        End Using

        Return objId


    End Function

    ''' <summary>
    ''' Returns True when the system variable named by SolutionStream is already 1. Otherwise it
    ''' prints a message framed by line breaks, sets the variable to 1 and returns False.
    ''' </summary>
    Public Function UncheckAspect() As Boolean

        Dim flag As Boolean = True

        ConfigStream.BatchBuildForm(ConfigStream.yx(0, NetworkToken.cp))

        Dim id As Integer = Convert.ToInt32(HostMgd.ApplicationServices.Application.GetSystemVariable(SolutionStream.BatchBuildCommand(16822)))
        If id <> 1 Then
            flag = False
            HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage(userData + SolutionStream.BatchBuildCommand(16839) + userData + SolutionStream.BatchBuildCommand(16938) + userData)
            HostMgd.ApplicationServices.Application.SetSystemVariable(SolutionStream.BatchBuildCommand(16822), 1)
        End If

        Return flag

    End Function

    ''' <summary>
    ''' Appends a MyLine for each Line entity in the group or selection named by cq(27), and returns
    ''' the same list it was given.
    ''' </summary>
    Public Function ChangeMethod(ByVal userData As List(Of MyLine), ByVal pathDisposed As Boolean) As List(Of MyLine)

        Dim readId As List(Of Integer) = New List(Of Integer), aiIdObj As List(Of Object), objIdList As List(Of ObjectId)

        aiIdObj = New List(Of Object)
        objIdList = New List(Of ObjectId)

        Dim bsDS As String = NetworkToken.cq(27), doc As Document, db As Database
        Dim group As Boolean = FuncForGroup.IsGroup(bsDS)

        ' Entities in this set that are not Lines are skipped below.
        objIdList = FuncForGroup.GetGroupSSet(bsDS)

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database

        Using tr = db.TransactionManager.StartTransaction()
            For id As Integer = 0 To objIdList.Count - 1

                Dim ent As Entity = tr.GetObject(objIdList.Item(id), OpenMode.ForRead)

                If TypeOf ent Is Line Then

                    Select Case 1

                        Case Else
                            Dim eachSimple As New MyLine
                            Dim eachLine As Line = ent

                            ' This call fills aiIdObj, which supplies the replacement id used on
                            ' the next line.
                            Dim idObjects As List(Of Object) = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), eachLine.ObjectId, readId, aiIdObj)

                            ' When pathDisposed is True, the stored id is aiIdObj(8) instead of
                            ' the line's own ObjectId.
                            eachSimple.Objec = If(pathDisposed, aiIdObj(8), eachLine.ObjectId)

                            eachSimple.StartPoint.x = eachLine.StartPoint.Coordinate(0)
                            eachSimple.StartPoint.y = eachLine.StartPoint.Coordinate(1)
                            eachSimple.StartPoint.Z = eachLine.StartPoint.Coordinate(2)

                            eachSimple.EndPoint.x = eachLine.EndPoint.Coordinate(0)
                            eachSimple.EndPoint.y = eachLine.EndPoint.Coordinate(1)
                            eachSimple.EndPoint.Z = eachLine.EndPoint.Coordinate(2)

                            userData.Add(eachSimple)

                    End Select


                End If


            Next

            tr.Commit()
        End Using

        Return userData

    End Function

    ''' <summary>
    ''' Reports Closed for a lightweight polyline; any other entity type gives True.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As ObjectId) As Boolean

        Dim doc As Document, db As Database, flag As Boolean = True
        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database

        Using tr = db.TransactionManager.StartTransaction

            Dim ent As Entity = tr.GetObject(userData, OpenMode.ForRead)

            If TypeOf ent Is Polyline Then
                Select Case 1
                    Case Else

                        Dim myPoly As Polyline
                        myPoly = ent
                        flag = myPoly.Closed

                End Select

            End If

            tr.Commit()

        End Using

        Return flag

    End Function

End Module
End Namespace
