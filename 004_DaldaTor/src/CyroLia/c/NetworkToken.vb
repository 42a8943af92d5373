' Numbers parcel contours in the active drawing and draws their boundary lines. The main run moves
' the selected polylines into a group picked from the form's mode, reads the existing point blocks
' and lines from their groups, and orders each parcel's vertices. It then assigns old or prefixed
' new numbers, either creating blocks at once or planning entries that become blocks afterwards,
' and builds shared boundary lines. Module fields carry state between calls, and entries of cq are
' read by index as group names, layer names and settings. Sub-parcels in IntroParcels are reached
' by recursion, and ConnectionDictionary.UserExited is checked between steps so a cancel ends the
' run.
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports DaldaTor
Imports Application = HostMgd.ApplicationServices.Application

Namespace CyroLia.c
    Module NetworkToken
        ''' <summary>
        ''' 14 is the Windows LOCALE_SDECIMAL item code, the value GetLocaleInfo takes to return a
        ''' locale's decimal separator.
        ''' </summary>
        Private Const LocaleSDecimal As Integer = 14
        ''' <summary>
        ''' Unqualified references inside this module resolve to these module constants.
        ''' RegistryInfo below declares several of the same names with other values, so a qualified
        ''' name can yield a different number.
        ''' </summary>
        Public Const pathDisposed As Integer = 1
        Public Const syncObjectSet As Integer = 2
        Public Const pathCache As Integer = 3
        Public Const idPosition As Integer = 6
        Public Const categoryCount As Integer = 0
        Public Const variableSet As Integer = 5
        ''' <summary>
        ''' The helper objects are created once, when the module is first touched. Every routine
        ''' here shares the same instances, so any state they hold carries over from one run to the
        ''' next.
        ''' </summary>
        Public cf As New ClassMyFunc
        Public cg As New ClassFuncOpen
        Public coordTransform As New ClassConvSK42
        Public ci As New ClassOtherRumbFunc
        Public cj As New ClassFuncExcel
        Public ck As New ClassFuncExcel1
        Public Const managerHandle As Integer = 0
        Public cl As Boolean
        Public cm As String
        Public cn As String
        Public co As DateTime
        Public idAvailable As Integer
        Public cp As Boolean
        ''' <summary>
        ''' Declared As Object but holding a 101-element Object array (indexes 0 to 100), so every
        ''' cq(n) read is late-bound and returns whatever was stored there. In this module entries
        ''' are passed as group names (25, 27, 52, 57, 58, 71, 76, 77 and 0) and as layer names (1,
        ''' 12, 28). Entries 23 and 49 are converted to integers where they are used.
        ''' </summary>
        Public cq As Object = New Object(100) {}
        ''' <summary>
        ''' Read by the ordering function for closed parcels. With 1 numbering starts at the vertex
        ''' with the smallest X, with 2 at the vertex with the largest Y, and with 3 at the index
        ''' cf.GetNumPointMinX1 returns for the top-left corner of the extents. With 4 it starts at
        ''' a vertex the user picks, and any other value leaves the vertex order unchanged.
        ''' </summary>
        Public reasonSet As Integer
        Public CurrentGroupName As String
        ''' <summary>
        ''' Passed to cf.SortingParcel when the parcels are ordered. ExitDialog sets it from the
        ''' result of the sorting dialog.
        ''' </summary>
        Public fontCount As Integer
        Friend cs As ObjectId
        ''' <summary>
        ''' Reset to False at the start of each main run, then set from the chosen mode. While it is
        ''' True the numbering routines give unnumbered vertices prefixed new numbers, and the
        ''' deferred path also renumbers the points of neighbouring parcels.
        ''' </summary>
        Public ct As Boolean
        Public SelectedSet As List(Of ObjectId)
        Public Const syncObjectList As Integer = -100

        Private Declare Function GetUserDefaultLCID Lib "kernel32" Alias "GetUserDefaultLCID" () As Long
        Private Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal locale As Long, ByVal lcType As Long, ByVal lcData As String, ByVal dataLength As Long) As Long
        Private Declare Function GetThreadLocale Lib "KERNEL32" Alias "GetThreadLocale" () As Long
        ''' <summary>
        ''' Declared under the name BatchBuildCommand but bound to the user32 SetFocus entry point.
        ''' SetFocus gives keyboard focus to the window handle passed in and returns the handle that
        ''' held focus before.
        ''' </summary>
        Public Declare Function BatchBuildCommand Lib "user32" Alias "SetFocus" (ByVal hWnd As IntPtr) As IntPtr
        Private Declare Function ShowOpen Lib "RumbFunc" Alias "ShowOpen" () As String
        Private Declare Function GetSystemDefaultLCID Lib "KERNEL32" Alias "GetSystemDefaultLCID" () As Long
        Private Declare Function UpdateWindow Lib "user32" Alias "UpdateWindow" (ByVal hWnd As Long) As Long

        ''' <summary>
        ''' Moves the members of six groups onto their paired layers, then turns off group selection
        ''' for five of those groups. The group in cq(70) gets a layer here, but its selectability
        ''' is not changed by this routine.
        ''' </summary>
        Sub yf()
            SetGroupLayer(cq(25), cq(18))
            SetGroupLayer(cq(52), cq(18))
            SetGroupLayer(cq(71), cq(72))
            SetGroupLayer(cq(57), cq(66))
            SetGroupLayer(cq(58), cq(67))
            SetGroupLayer(cq(70), cq(68))
            FuncForGroup.GroupSelectable(cq(25), False)
            FuncForGroup.GroupSelectable(cq(57), False)
            FuncForGroup.GroupSelectable(cq(58), False)
            FuncForGroup.GroupSelectable(cq(52), False)
            FuncForGroup.GroupSelectable(cq(71), False)
        End Sub

        ''' <summary>
        ''' Moves every entity of the named group onto layerName inside one transaction. A missing
        ''' group changes nothing, though the transaction is still committed. An empty layerName
        ''' also leaves every entity where it is.
        ''' </summary>
        Private Sub SetGroupLayer(ByVal groupName As String, ByVal layerName As String)
            Dim db As Database
            Dim doc As Document = Application.DocumentManager.MdiActiveDocument
            db = doc.Database

            Using trans As Transaction = db.TransactionManager.StartTransaction
                Dim groupDict As DBDictionary = trans.GetObject(db.GroupDictionaryId, OpenMode.ForRead)

                If groupDict.Contains(groupName) Then
                    Dim grp As Group = trans.GetObject(groupDict.Item(groupName), OpenMode.ForWrite)
                    Dim entityIds As ObjectId()
                    entityIds = grp.GetAllEntityIds
                    For Each id As ObjectId In entityIds
                        Dim ent As Entity = trans.GetObject(id, OpenMode.ForWrite)
                        ' Entities already on the target layer are skipped, so they are not
                        ' rewritten. The And operator evaluates both sides, which is harmless here
                        ' because both sides are plain string comparisons.
                        If layerName <> "" And ent.Layer <> layerName Then
                            ' AssemblyQueue.BatchBuildCommand runs for the layer name before each
                            ' assignment. Its Boolean result is stored in a local but never read.
                            Dim layerReady As Boolean = AssemblyQueue.BatchBuildCommand(layerName)
                            ent.Layer = layerName
                        End If
                    Next
                End If
                trans.Commit()
            End Using
        End Sub

        ''' <summary>
        ''' Lets Windows Forms handle pending messages during long loops. The numbering loops call
        ''' it before checking ConnectionDictionary.UserExited, so the progress window can repaint
        ''' and a cancel click can register.
        ''' </summary>
        Sub ProcessPending()
            System.Windows.Forms.Application.DoEvents()
        End Sub

        ''' <summary>
        ''' The value 1 is replaced at once by the result of cf.frmSortingXYShow; it stays only if
        ''' that call throws. The stored fontCount is later handed to cf.SortingParcel.
        ''' </summary>
        Public Sub ExitDialog()
            fontCount = 1
            fontCount = cf.frmSortingXYShow()
        End Sub

        ''' <summary>
        ''' Compares the current culture's decimal separator with the 3101 text. CStr formats 0.5
        ''' with the current culture, so under a culture that uses a point the string is "0.5" and
        ''' the separator is the character at index 1.
        ''' </summary>
        Private Function SeparatorMatches() As Boolean
            Dim separator As String
            separator = CStr(0.5)
            ' Index 1 is the character right after the leading zero. If a culture's separator were
            ' longer than one character, only its first character would be compared.
            separator = separator.Substring(1, 1)
            If separator = SolutionStream.BatchBuildCommand(3101) Then
                SeparatorMatches = True
            Else
                SeparatorMatches = False
            End If
        End Function

        ''' <summary>
        ''' Swaps one separator text for the other, choosing the direction from SeparatorMatches.
        ''' When the culture separator equals the 3101 text, every 8275 text becomes 3101; otherwise
        ''' every 3101 text becomes 8275. VB Replace swaps all occurrences, not just the first.
        ''' </summary>
        Public Function ChangeMethod(ByVal text As String) As String
            If SeparatorMatches() Then
                ChangeMethod = Replace(text, SolutionStream.BatchBuildCommand(8275), SolutionStream.BatchBuildCommand(3101))
            Else
                ChangeMethod = Replace(text, SolutionStream.BatchBuildCommand(3101), SolutionStream.BatchBuildCommand(8275))
            End If
        End Function

        Public Function ExitDialog(ByVal text As String) As String
            If SeparatorMatches() Then
                Return Convert.ToDouble(text.Replace(SolutionStream.BatchBuildCommand(8275), SolutionStream.BatchBuildCommand(3101)))
            End If
            Return Convert.ToDouble(text.Replace(SolutionStream.BatchBuildCommand(3101), SolutionStream.BatchBuildCommand(8275)))
        End Function

        ''' <summary>
        ''' Collects the Line entities of the named group as MyLine records. Each record holds the
        ''' entity's ObjectId and both endpoints, including Z. The main run uses the list so the
        ''' line-drawing step can find segments that already exist.
        ''' </summary>
        Friend Function BatchBuildCommand(ByVal groupName As String) As List(Of MyLine)
            ' The Boolean from FuncForGroup.IsGroup is stored but never read; only the call itself
            ' matters here.
            Dim isGroupReady As Boolean = FuncForGroup.IsGroup(groupName)
            Dim lines As List(Of MyLine)
            Dim lineItem As MyLine
            Dim db As Database
            Dim doc As Document
            Dim ent As Entity
            Dim lineEnt As Line
            ' new List(Of ObjectId)(…) copies the group's ids before the transaction opens, so the
            ' loop walks the membership as it stood at this moment.
            Dim ids As New List(Of ObjectId)(FuncForGroup.GetGroupSSet(groupName))

            doc = Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            lines = New List(Of MyLine)
            lineItem = New MyLine
            Using trans As Transaction = db.TransactionManager.StartTransaction()
                For Each id As ObjectId In ids
                    ent = CType(trans.GetObject(id, OpenMode.ForRead), Entity)
                    ' Entities of any other type in the group are skipped, so the result holds
                    ' only straight Line segments.
                    If TypeOf ent Is Line Then
                        lineEnt = CType(ent, Line)
                        ' A new MyLine for each line starts the record from default field values
                        ' before its id and points are filled in.
                        lineItem = New MyLine
                        lineItem.Objec = id
                        lineItem.StartPoint.x = lineEnt.StartPoint.X
                        lineItem.StartPoint.y = lineEnt.StartPoint.Y
                        lineItem.StartPoint.Z = lineEnt.StartPoint.Z
                        lineItem.EndPoint.x = lineEnt.EndPoint.X
                        lineItem.EndPoint.y = lineEnt.EndPoint.Y
                        lineItem.EndPoint.Z = lineEnt.EndPoint.Z
                        lines.Add(lineItem)
                    End If
                Next

                ' Nothing is modified here, so the commit only closes the read transaction.
                trans.Commit()
            End Using
            Return lines
        End Function

        ''' <summary>
        ''' Main numbering run for the selected objects. It picks the target group from the selected
        ''' mode and moves the selection into it. It then builds parcels, erases old point blocks on
        ''' request, orders and numbers the vertices, draws boundary lines, groups the results and
        ''' shows a summary window. Several steps return early when ConnectionDictionary.UserExited is True.
        ''' </summary>
        Public Sub BatchBuildCommand(ByVal objectIds As List(Of ObjectId), ByVal tabForm As frmTabOrder)
            Dim nullId As ObjectId
            Dim foundId As ObjectId
            Dim centerCount As Long
            Dim insideCount As Long
            Dim lines As List(Of MyLine)
            Dim parcels As List(Of Parcel)
            Dim points As List(Of MyPoint3d)
            Dim area As Double
            Dim groupName As String
            Dim parcelGroup As String
            Dim progress As Long
            Dim xdataCodes As New List(Of Integer)
            Dim xdataValues As New List(Of Object)
            Dim db As Database
            Dim doc As Document
            Dim k As Integer
            Dim ent As Entity
            Dim frmInfo As frmInfoParcel
            Dim m As Integer
            Dim colorIndex As Object
            Dim styleIndex As Integer
            Dim pointCounter As Integer
            Dim j As Long
            Dim message As String
            Dim countCur As Long
            Dim countPrev As Long
            Dim layerName As String
            Dim lineLayer As String
            Dim values As List(Of Object)
            Dim codes As List(Of Integer)
            Dim parcelPoints As List(Of MyPoint3d)
            Dim newPointIds As List(Of ObjectId)
            Dim vertex As MyPoint3d
            Dim pairIndex As Integer
            Dim pointData As Dictionary(Of String, Object)
            Dim pairPoint As MyPoint3d
            Dim groupForCenters As String
            Dim conditionGo As String
            Dim pStartPoint() As Double
            Dim labelText As String
            Dim centers As List(Of MyPoint3d)
            Dim background As Integer
            Dim areaCount As Long

            ' The style name follows cq(51). Each of three texts maps to its own style text, and
            ' any other value leaves styleName empty. The same styleName is later stored with
            ' every point the run numbers.
            Dim styleName As String = ""
            If cq(51) = SolutionStream.BatchBuildCommand(8406) Then
                styleName = SolutionStream.BatchBuildCommand(8381)
            End If
            If cq(51) = SolutionStream.BatchBuildCommand(8486) Then
                styleName = SolutionStream.BatchBuildCommand(8461)
            End If
            If cq(51) = SolutionStream.BatchBuildCommand(8556) Then
                styleName = SolutionStream.BatchBuildCommand(8531)
            End If
            ' When ConfigStream.OrderFunction returns False the run stops before any group, entity
            ' or point is touched.
            If ConfigStream.OrderFunction(ConditionSite.userData) = False Then
                Exit Sub
            End If
            groupName = ""
            parcelGroup = ""

            countPrev = 0
            countCur = 0

            ' Point blocks found by FreeSymbol are added to the cq(0) point group first, so the
            ' point list read later includes them.
            FreeSymbol()

            parcels = New List(Of Parcel)

            ' ct is cleared on every run, so a mode that never sets it gets the plain numbering
            ' branches even if an earlier run had set it.
            ct = False

            ' The mode index selects the target group and the ct flag. Indexes 0 and 1 pick
            ' cq(25), while 3 and 4 pick cq(71); for all four, ct is True unless FormatSelection
            ' is both checked and enabled. Index 2 picks cq(52) with ct False, 7 picks cq(77) with
            ' ct True, 5 picks cq(58) and 6 picks cq(57). Any other index leaves parcelGroup
            ' empty, and the whole run below is skipped.
            If tabForm.UncheckAspect.SelectedIndex = 0 Or tabForm.UncheckAspect.SelectedIndex = 1 Or tabForm.UncheckAspect.SelectedIndex = 3 Or tabForm.UncheckAspect.SelectedIndex = 4 Then
                ct = True
                If tabForm.FormatSelection.Checked = True And tabForm.FormatSelection.Enabled = True Then
                    ct = False
                End If
                parcelGroup = cq(25)
                If tabForm.UncheckAspect.SelectedIndex = 3 Or tabForm.UncheckAspect.SelectedIndex = 4 Then
                    parcelGroup = cq(71)
                End If
            ElseIf tabForm.UncheckAspect.SelectedIndex = 2 Then
                parcelGroup = cq(52)
            ElseIf tabForm.UncheckAspect.SelectedIndex = 7 Then
                ct = True
                parcelGroup = cq(77)
            ElseIf tabForm.UncheckAspect.SelectedIndex = 5 Then
                parcelGroup = cq(58)
            ElseIf tabForm.UncheckAspect.SelectedIndex = 6 Then
                parcelGroup = cq(57)
            End If

            ' Sets the colour given to each selected object and whether point blocks on the
            ' contour are erased later. cq(58) gives colour 2 and cq(57) gives colour 3; both
            ' force DeleteBlockFromContour on. cq(52) gives colour 0, and every other group gets
            ' 1.
            Select Case parcelGroup
                Case cq(58)
                    colorIndex = 2
                    tabForm.DeleteBlockFromContour = True
                Case cq(57)
                    tabForm.DeleteBlockFromContour = True
                    colorIndex = 3
                Case cq(52)
                    colorIndex = 0
                Case Else
                    colorIndex = 1
            End Select

            ' countPrev keeps the number of selected objects for the final info window. The group
            ' is made unselectable before members change.
            If parcelGroup <> "" Then
                Dim groupCmdCheck As Boolean = FuncForGroup.IsGroup(parcelGroup)
                FuncForGroup.GroupSelectable(parcelGroup, False)
                countPrev = objectIds.Count
                ' Removing the objects and then adding them again leaves each selected object in
                ' the group exactly once, whether or not it was already a member.
                FuncForGroup.RemoveObjsFromGrp(parcelGroup, objectIds)
                FuncForGroup.AddObjsToGrp(parcelGroup, objectIds, nullId)

                ' Convert.ToInt32 on cq(23) throws if that entry holds text that is not a number.
                styleIndex = Convert.ToInt32(cq(23))

                doc = Application.DocumentManager.MdiActiveDocument
                db = doc.Database

                points = New List(Of MyPoint3d)

                groupName = cq(27)
                ' Existing boundary lines from cq(27) and point records from cq(0) are read before
                ' numbering. Both lists are passed on, so matching lines and points are reused
                ' rather than drawn again.
                lines = New List(Of MyLine)(BatchBuildCommand(groupName))

                groupName = cq(0)
                FuncForGroup.IsGroup(groupName)

                points = DatabaseQueue.BatchBuildCommand(groupName, False)

                message = SolutionStream.BatchBuildCommand(9006)

                ' The progress range runs from 0 to the last object index; the per-object loop
                ' below counts through it.
                ConnectionDictionary.BatchBuildCommand(message, 0, (objectIds.Count - 1))
                ServerService.BatchBuildCommand(objectIds, styleIndex, points, lines, message)
                ' Each object is handled in its own transaction. That transaction recolours the
                ' object and records the object's vertex list in a new Parcel.
                For k = 0 To (objectIds.Count - 1)
                    Dim trans As Transaction = db.TransactionManager.StartTransaction()
                    Using trans
                        ent = CType(trans.GetObject(objectIds(k), OpenMode.ForWrite), Entity)
                        ent.ColorIndex = colorIndex

                        ' The Parcel is appended at position k, so parcels(k) always matches
                        ' objectIds(k) inside this loop.
                        parcels.Add(New Parcel())
                        parcels(k).Objec = objectIds(k)

                        parcelPoints = New List(Of MyPoint3d)

                        Dim isGroupParcel As Boolean = FuncForGroup.IsGroup(parcelGroup)
                        parcelPoints = MenuSettings.BatchBuildCommand(objectIds(k), parcelGroup, False, 0)

                        parcels(k).AllPoints = parcelPoints
                        ' countCur adds the vertex count less one for each parcel. Parcels of 5
                        ' and 4 vertices give 4 + 3 = 7. The sum becomes the progress total for
                        ' numbering and line drawing.
                        countCur = countCur + (parcelPoints.Count - 1)
                        ' The same two lists go first to StreamSet.UncheckAspect and then to
                        ' StreamSet.BatchBuildCommand for the object. The summary step below reads
                        ' values straight after the first call.
                        StreamSet.UncheckAspect(objectIds(k), xdataCodes, xdataValues)
                        StreamSet.BatchBuildCommand(objectIds(k), xdataCodes, xdataValues)
                        trans.Commit()
                    End Using
                Next
                ' Points and lines are read again after the loop, so the erase, order and number
                ' steps see the drawing as it is after ServerService and the per-object updates.
                groupName = cq(0)
                points = DatabaseQueue.BatchBuildCommand(groupName, False)
                groupName = cq(27)
                lines = BatchBuildCommand(groupName)

                ' With checkNumber False every point block in the list that has an object is
                ' erased. With checkNumber True only those whose number cf.Val reads as 0 go. Both
                ' flags can be set, in which case both passes run.
                If tabForm.DeleteOldBlockFromContour = True Then
                    BatchBuildCommand(points, False)
                End If
                If tabForm.DeleteBlockFromContour = True Then
                    BatchBuildCommand(points, True)
                End If

                ' Area structuring of nested parcels is skipped for the cq(58) and cq(52) groups.
                ' Those groups keep the flat parcel list built above.
                If parcelGroup <> cq(58) And parcelGroup <> cq(52) Then
                    areaCount = 0
                    parcels = cf.StructedObjectForArea(parcels, areaCount)
                End If

                ' Orders the parcels and rotates each closed parcel's vertices to its start vertex
                ' before any number is assigned. The numbering routines below depend on that
                ' order.
                parcels = BatchBuildCommand(parcels, tabForm)
                layerName = cq(12)
                ' The point layer cq(12) and the line layer cq(1) go through AssemblyQueue before
                ' anything is drawn on them. The Boolean results are not read.
                Dim layerReady As Boolean = AssemblyQueue.BatchBuildCommand(layerName)
                lineLayer = cq(1).ToString
                Dim lineLayerReady As Boolean = AssemblyQueue.BatchBuildCommand(lineLayer)
                AssemblyQueue.yn(lineLayer)

                pointCounter = 0
                message = SolutionStream.BatchBuildCommand(9053)

                ' A cancel in the earlier steps ends the run here. The groups, colours and
                ' erasures already committed stay in the drawing.
                If ConnectionDictionary.UserExited = True Then Exit Sub

                ConnectionDictionary.BatchBuildCommand(message, 0, countCur)

                progress = 0

                Try
                    ' With SearchCommand checked, numbering first records planned numbers and
                    ' block data in the point list, and the loop below turns them into drawing
                    ' changes. Otherwise UncheckAspect creates the blocks at once while it
                    ' numbers.
                    If tabForm.SearchCommand.Checked = True Then
                        BatchBuildCommand(parcels, styleName, pointCounter, message, countCur, progress, points, tabForm)
                        newPointIds = New List(Of ObjectId)
                        For m = 0 To points.Count - 1
                            ProcessPending()
                            vertex = points(m)

                            ConnectionDictionary.BatchBuildCommand(message, 0, points.Count, m)

                            If ConnectionDictionary.UserExited = True Then Exit Sub

                            ' Only renamed points whose number differs from oldNumber are written.
                            ' Points the plan left unchanged keep their blocks as they are.
                            If vertex.isRenamed = True And vertex.number <> vertex.oldNumber Then
                                ' A planned point without an object gets a new block. The layer,
                                ' type, style and other values for it come from the dictForUpdate
                                ' entries the planner stored, and the new id is collected for the
                                ' point group.
                                If CType(vertex.Objec, ObjectId) = ObjectId.Null Then
                                    pointData = CType(vertex.dictForUpdate, Dictionary(Of String, Object))
                                    vertex.Objec = DatabaseQueue.BatchBuildCommand(vertex, CStr(pointData(SolutionStream.BatchBuildCommand(9100))), CInt(pointData(SolutionStream.BatchBuildCommand(9119))), vertex.number, vertex.x.ToString(), vertex.y.ToString(), "", "", CStr(pointData(SolutionStream.BatchBuildCommand(9138))), "", "", CStr(pointData(SolutionStream.BatchBuildCommand(9161))), CStr(pointData(SolutionStream.BatchBuildCommand(9170))), pointData(SolutionStream.BatchBuildCommand(9119)).ToString(), "", "", "")
                                    newPointIds.Add(CType(vertex.Objec, ObjectId))
                                Else
                                    DiskScope.WritePointNumber(vertex)
                                End If

                                ' DiskScope.FindPointByOrigin returns -1 when there is no paired
                                ' point. Otherwise the paired point takes the same number and its
                                ' block is rewritten to match.
                                pairIndex = CInt(DiskScope.FindPointByOrigin(points, vertex))

                                If pairIndex <> -1 Then
                                    pairPoint = points(pairIndex)
                                    pairPoint.number = vertex.number
                                    DiskScope.WritePointNumber(pairPoint)
                                    points(pairIndex) = pairPoint
                                End If
                            End If
                            ' The updated vertex, with its new object id, is stored back into the
                            ' list so later steps read it.
                            points(m) = vertex
                        Next
                        ' Blocks created in this loop join the cq(0) point group in one call after
                        ' the loop.
                        FuncForGroup.AddObjsToGrp(cq(0), newPointIds, nullId)
                    Else
                        UncheckAspect(parcels, styleName, pointCounter, message, countCur, progress, points, tabForm)
                    End If

                Catch ex As Exception
                    ConnectionDictionary.BatchBuildCommand()
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try

                progress = 0

                message = SolutionStream.BatchBuildCommand(9185)

                progress = 0
                ' Parcels in cq(25) or cq(71) get the ImageService step unless BatchBuildForm is
                ' checked. They then either place labels at centre points or draw boundary lines
                ' parcel by parcel.
                If parcelGroup = cq(25) Or parcelGroup = cq(71) Then
                    If tabForm.BatchBuildForm.Checked = False Then
                        ImageService.BatchBuildCommand(parcels, progress, "", tabForm)
                    End If

                    If tabForm.DisableAspect.Checked Then
                        labelText = ""
                        ReDim pStartPoint(2)

                        centers = New List(Of MyPoint3d)
                        groupForCenters = cq(0)
                        FuncForGroup.IsGroup(groupForCenters)

                        ImageService.BatchBuildCommand(objectIds, centers, centerCount)

                        Dim blockReady As Boolean = DatabaseQueue.BatchBuildCommand(True)
                        conditionGo = SolutionStream.BatchBuildCommand(9232)
                        ImageService.BatchBuildCommand(objectIds, centers, centerCount)
                        ' Each centre point is passed as a three-element array with Z set to 0,
                        ' together with the point list, to GroupOptions. The result feeds
                        ' insideCount only when the call reports True.
                        For m = 0 To CInt(centerCount - 1)
                            pStartPoint(0) = centers(m).x
                            pStartPoint(1) = centers(m).y
                            pStartPoint(2) = 0
                            background = 0
                            If GroupOptions.BatchBuildCommand(pStartPoint, points, foundId, labelText, background) = True Then
                                insideCount = insideCount + GroupOptions.BatchBuildCommand(pStartPoint, points, foundId, labelText, background)
                            End If
                        Next
                        If tabForm.UncheckAspect.SelectedIndex <> 5 Then

                            If ConnectionDictionary.UserExited = True Then Exit Sub
                            ConnectionDictionary.BatchBuildCommand(message, 0, countCur)

                            areaCount = 0
                            ' DialogResult.No makes the line drawer pick each segment's colour
                            ' from cf.IsNewPointLine, instead of fixing every segment to mode 1.
                            BatchBuildCommand(parcels, lines, points, message, progress, countCur, DialogResult.No, areaCount, parcelGroup, tabForm)
                        End If
                    ElseIf tabForm.UncheckAspect.SelectedIndex <> 5 Then
                        ' With ToggleEmulator checked, segment colours are chosen per segment
                        ' (No). Otherwise every segment of these parcels is drawn in mode 1 (Yes).
                        If tabForm.ToggleEmulator.Checked = True Or tabForm.UncheckAspect.SelectedIndex = 6 Then

                            If ConnectionDictionary.UserExited = True Then Exit Sub
                            ConnectionDictionary.BatchBuildCommand(message, 0, countCur)

                            areaCount = 0
                            BatchBuildCommand(parcels, lines, points, message, progress, countCur, DialogResult.No, areaCount, parcelGroup, tabForm)
                        Else
                            If ConnectionDictionary.UserExited = True Then Exit Sub
                            ConnectionDictionary.BatchBuildCommand(message, 0, countCur)
                            areaCount = 0
                            BatchBuildCommand(parcels, lines, points, message, progress, countCur, DialogResult.Yes, areaCount, parcelGroup, tabForm)
                        End If
                    End If
                Else
                    ' Other groups draw all selected objects' lines in a single call with mode 0,
                    ' without the per-parcel neighbour search used above.
                    If tabForm.UncheckAspect.SelectedIndex = 6 Or tabForm.UncheckAspect.SelectedIndex = 5 Or tabForm.UncheckAspect.SelectedIndex = 2 Or tabForm.UncheckAspect.SelectedIndex = 7 Then
                        If tabForm.BatchBuildForm.Checked = False Then
                            ImageService.BatchBuildCommand(parcels, progress, "", tabForm)
                        End If
                    End If

                    If ConnectionDictionary.UserExited = True Then Exit Sub
                    ConnectionDictionary.BatchBuildCommand(message, 0, countCur)

                    BatchBuildCommand(objectIds, 0, lines, points, message, countCur, progress, parcelGroup, tabForm)

                End If

                ' With ListBuilder checked and old blocks kept, contour parcels that touch the
                ' selection are grouped in cq(76). Point blocks that belong only to other contours
                ' are then erased.
                If tabForm.ListBuilder.Checked = True And tabForm.DeleteOldBlockFromContour = False Then
                    Dim neighbours As List(Of Parcel1) = CollectNeighbourParcels(points, objectIds)
                    EraseOrphanPoints(points)
                End If
                ' Only mode 5, the cq(58) group, rewrites the table labels afterwards.
                If tabForm.UncheckAspect.SelectedIndex = 5 Then
                    DisableAspect()
                End If

                message = ""

                values = New List(Of Object)()
                codes = New List(Of Integer)()
                area = 0
                ' Several objects outside mode 0 are bound into one anonymous group. In mode 0
                ' each outer parcel is grouped with its own sub-parcels instead. A single selected
                ' object is not grouped here.
                ImageService.BatchBuildCommand(parcels, tabForm)
                If objectIds.Count > 1 And Not tabForm.UncheckAspect.SelectedIndex = 0 Then
                    FuncForGroup.CleanAnonymousGroup(objectIds)
                    FuncForGroup.CreateAnonymousGroup(objectIds)
                ElseIf objectIds.Count > 1 And tabForm.UncheckAspect.SelectedIndex = 0 Then
                    Dim groupedIds As List(Of ObjectId) = BatchBuildCommand(parcels)
                End If

                ' Builds the summary text from xdata read for each parcel and its direct
                ' sub-parcels. A non-empty values(21) adds a line, with the values(12) figure when
                ' that is not 0.
                For k = 0 To parcels.Count - 1

                    StreamSet.UncheckAspect(parcels(k).Objec, codes, values)

                    If values(21) <> "" Then
                        If values(12) <> 0 Then
                            message = message + values(21) + SolutionStream.BatchBuildCommand(5897) + values(12).ToString + SolutionStream.BatchBuildCommand(9251) + ChrW(178) + SolutionStream.BatchBuildCommand(9256) + SolutionStream.BatchBuildCommand(9259)
                        Else
                            message = message + values(21) + SolutionStream.BatchBuildCommand(9259)
                        End If
                    End If

                    ' The first non-zero values(20) found in modes 1 and 4 is put at the front of
                    ' the message; area then blocks any later one.
                    If values(20) <> 0 And area = 0 And (tabForm.UncheckAspect.SelectedIndex = 1 Or tabForm.UncheckAspect.SelectedIndex = 4) Then
                        area = values(20)
                        ' InStr is 1-based, so Left keeps values(7) up to and including the first
                        ' 5897 text. For example, with that text at position 4, the first 4
                        ' characters are kept. When the text is absent InStr gives 0 and nothing
                        ' is kept. Math.Round rounds halves to even, so 2.5 becomes 2.
                        message = Left(CStr(values(7)), InStr(CStr(values(7)), SolutionStream.BatchBuildCommand(5897))) + Math.Round(Convert.ToDouble(values(20))).ToString + SolutionStream.BatchBuildCommand(9251) + SolutionStream.BatchBuildCommand(9264) + SolutionStream.BatchBuildCommand(9256) + SolutionStream.BatchBuildCommand(9259) + MenuSettings.userData + message
                    End If

                    ' Only the first level of IntroParcels is listed; deeper sub-parcels do not
                    ' appear in the summary.
                    For j = 0 To (parcels(k).IntroParcels.Count - 1)
                        StreamSet.UncheckAspect(parcels(k).IntroParcels(j).Objec, codes, values)

                        If values(21) <> "" Then
                            If values(12) <> 0 Then
                                message = message + values(21) + SolutionStream.BatchBuildCommand(5897) + CStr(values(12)) + SolutionStream.BatchBuildCommand(9251) + ChrW(178) + SolutionStream.BatchBuildCommand(9256) + SolutionStream.BatchBuildCommand(9259)
                            Else
                                message = message + values(21) + SolutionStream.BatchBuildCommand(9259)
                            End If
                        End If
                        If values(20) <> 0 And area = 0 And (tabForm.UncheckAspect.SelectedIndex = 1 Or tabForm.UncheckAspect.SelectedIndex = 4) Then
                            area = values(20)
                            message = Left(CStr(values(7)), InStr(CStr(values(7)), SolutionStream.BatchBuildCommand(5897))) + Math.Round(Convert.ToDouble(values(20))).ToString + SolutionStream.BatchBuildCommand(9267) + message
                        End If
                    Next
                    message = message + MenuSettings.userData
                Next
                ConnectionDictionary.BatchBuildCommand()
                ' The info window is shown modeless, so the user can keep working in the drawing
                ' while it is open. Its label shows the group name, countPrev and pointCounter.
                frmInfo = New frmInfoParcel
                frmInfo.ChangeMethod.Text = message
                frmInfo.Text = SolutionStream.BatchBuildCommand(9280)
                message = SolutionStream.BatchBuildCommand(9339) + parcelGroup + SolutionStream.BatchBuildCommand(9360)
                message = message & countPrev

                message = message & MenuSettings.userData & SolutionStream.BatchBuildCommand(9405) & pointCounter

                frmInfo.Label1.Text = message
                Application.ShowModelessDialog(frmInfo)
            End If
        End Sub

        ''' <summary>
        ''' Regenerates the active document's display so changed entities are redrawn.
        ''' </summary>
        Sub BatchBuildForm()
            Application.DocumentManager.MdiActiveDocument.Editor.Regen()
        End Sub

        ''' <summary>
        ''' For each parcel with sub-parcels, clears any anonymous group on the outer and inner ids
        ''' and creates a new group for them. Only one level of nesting is included. The list
        ''' returned is the one built for the last parcel in the loop, which is empty when that
        ''' parcel has no sub-parcels.
        ''' </summary>
        Public Function BatchBuildCommand(ByVal parcels As List(Of Parcel)) As List(Of ObjectId)
            Dim ids As New List(Of ObjectId)
            For Each outerParcel As Parcel In parcels
                ids = New List(Of ObjectId)
                If outerParcel.IntroParcels.Count > 0 Then
                    ids.Add(outerParcel.Objec)
                    For Each innerParcel As Parcel In outerParcel.IntroParcels
                        ids.Add(innerParcel.Objec)
                    Next
                    FuncForGroup.CleanAnonymousGroup(ids)
                    FuncForGroup.CreateAnonymousGroup(ids)
                End If

            Next
            Return ids
        End Function

        ''' <summary>
        ''' Rewrites the label in values(21) for each member of the cq(58) group whose values(7)
        ''' contains the 8752 text. The label joins a prefix, the table number less one, the 3774
        ''' text and the group's total member count.
        ''' </summary>
        Sub DisableAspect()
            Dim ids As List(Of ObjectId)
            Dim groupName As String
            Dim values As List(Of Object)
            Dim codes As New List(Of Integer)()
            values = New List(Of Object)()
            ids = New List(Of ObjectId)()
            Dim tableName As String
            Dim tableNumber As Long
            Dim i As Long
            Dim prefix As String
            Dim symbol As String

            groupName = cq(58)
            Dim isGroupReady As Boolean = FuncForGroup.IsGroup(groupName)
            ids = FuncForGroup.GetGroupSSet(groupName)
            tableName = SolutionStream.BatchBuildCommand(8752)

            For Each id As ObjectId In ids
                StreamSet.UncheckAspect(id, codes, values)
                If InStr(CStr(values(7)), tableName) <> 0 Then

                    prefix = ""

                    ' Scans values(7) from the end, so prefix ends at the last 3768 character. For
                    ' example, in a 10-character value whose last such character is at position 4,
                    ' prefix is the first 4 characters.
                    For i = Len(values(7)) To 1 Step -1
                        symbol = Mid(CStr(values(7)), CInt(i), 1)
                        If symbol = SolutionStream.BatchBuildCommand(3768) Then
                            prefix = Left(CStr(values(7)), CInt(i))
                            Exit For
                        End If
                    Next

                    ' A prefix of one character is only the separator itself, so it is dropped.
                    If prefix.Length = 1 Then
                        prefix = ""
                    End If

                    tableNumber = cf.GetNumbTable(CStr(values(7)), tableName) - 1

                    ' ids.Count counts every member of the group, including members whose
                    ' values(7) does not contain the table text.
                    values(21) = prefix & tableNumber & SolutionStream.BatchBuildCommand(3774) & ids.Count
                    StreamSet.BatchBuildCommand(id, codes, values)
                End If

            Next

        End Sub

        ''' <summary>
        ''' Makes sure the point group is available, then adds every block reference named by the
        ''' 9232 text to it.
        ''' </summary>
        Sub FreeSymbol()
            Dim isGroupReady As Boolean = FuncForGroup.IsGroup(cq(0).ToString)
            AddBlocksToGroup(cq(0).ToString, SolutionStream.BatchBuildCommand(9232))
        End Sub

        ''' <summary>
        ''' Selects every entity that matches the type text and block name, appends each one not yet
        ''' in the group, and writes the block's X and Y position into the attributes with the two
        ''' matching tags. The group id comes from FuncForGroup.GetGroupId, so the group must exist
        ''' before this runs.
        ''' </summary>
        Private Sub AddBlocksToGroup(ByVal groupName As String, ByVal blockName As String)

            Dim db As Database

            Dim doc As Document = Application.DocumentManager.MdiActiveDocument

            db = doc.Database
            Dim trans As Transaction = db.TransactionManager.StartTransaction()

            Using trans
                Dim grp As Group
                Dim filter As SelectionFilter
                Dim selectResult As PromptSelectionResult
                Dim attributeId As ObjectId
                Dim filterValues As TypedValue()
                Dim selection As SelectionSet
                Dim selected As SelectedObject

                grp = CType(trans.GetObject(FuncForGroup.GetGroupId(groupName), OpenMode.ForWrite), Group)

                ReDim filterValues(1)

                ' DxfCode.Start filters by entity type and DxfCode.BlockName by block name; a
                ' selection filter joins its entries with AND.
                filterValues.SetValue(New TypedValue(DxfCode.Start, SolutionStream.BatchBuildCommand(9472)), 0)
                filterValues.SetValue(New TypedValue(DxfCode.BlockName, blockName), 1)

                filter = New SelectionFilter(filterValues)
                selectResult = doc.Editor.SelectAll(filter)
                ' When nothing matches, SelectAll does not return OK, and the transaction commits
                ' with no change.
                If selectResult.Status = PromptStatus.OK Then
                    selection = selectResult.Value

                    For Each selected In selection
                        Dim blockRef As BlockReference = trans.GetObject(selected.ObjectId, OpenMode.ForWrite)
                        ' Errors from the membership test or the append are ignored, so the
                        ' attribute update still runs for that block.
                        Try
                            If grp.Has(blockRef) = False Then
                                grp.Append(selected.ObjectId)
                            End If
                        Catch
                        End Try
                        Dim attributes As AttributeCollection = blockRef.AttributeCollection

                        For Each attributeId In attributes
                            Dim attRef As AttributeReference = trans.GetObject(attributeId, OpenMode.ForWrite)
                            If attRef.Tag = SolutionStream.BatchBuildCommand(9485) Then
                                ' ToString formats the coordinate with the current culture, so the
                                ' attribute text uses that culture's decimal separator.
                                CType(attRef, DBText).TextString = blockRef.Position.X.ToString
                            End If
                            If attRef.Tag = SolutionStream.BatchBuildCommand(9488) Then
                                CType(attRef, DBText).TextString = blockRef.Position.Y.ToString
                            End If
                        Next
                    Next
                End If
                trans.Commit()
            End Using
        End Sub

        ''' <summary>
        ''' Draws boundary lines for each parcel, then finds the cq(52) contours that share a vertex
        ''' with it. Those contours join the cq(76) group and get their lines drawn in mode 0. The
        ''' lines list is passed ByRef down the chain, so a segment drawn for one parcel is reused
        ''' when a neighbour has the same edge.
        ''' </summary>
        Public Sub BatchBuildCommand(ByVal parcels As List(Of Parcel), ByRef lines As List(Of MyLine), ByVal points As List(Of MyPoint3d), ByVal progressText As String, ByRef progressValue As Long, ByVal progressTotal As Long, ByVal answer As DialogResult, ByRef level As Long, ByVal groupKind As String, ByVal tabForm As frmTabOrder)
            Dim ids As List(Of ObjectId)
            Dim contourIds As List(Of ObjectId)
            Dim contourGroup As String
            Dim k As Long
            Dim n As Long
            Dim vertex As MyPoint3d
            Dim lastIndex As Long
            Dim s As Long
            Dim contourPoints As List(Of MyPoint3d)
            Dim curParcel As New Parcel()
            contourPoints = New List(Of MyPoint3d)()
            ids = New List(Of ObjectId)()
            Dim nextPoint As MyPoint3d
            Dim db As Database
            Dim doc As Document
            Dim trans As Transaction
            Dim ent As Entity
            Dim pline As Polyline
            Dim nullId As ObjectId

            contourGroup = cq(52)

            Dim isGroupReady As Boolean = FuncForGroup.IsGroup(contourGroup)

            contourIds = FuncForGroup.GetGroupSSet(contourGroup)

            For k = 0 To parcels.Count - 1
                curParcel = parcels(k)
                ids.Add(curParcel.Objec)
                ' The Yes answer draws the parcel's own segments in fixed mode 1. Any other answer
                ' lets the line drawer choose mode per segment.
                If answer = DialogResult.Yes Then
                    BatchBuildCommand(ids, 1, lines, points, progressText, progressTotal, progressValue, groupKind, tabForm)
                Else
                    BatchBuildCommand(ids, 0, lines, points, progressText, progressTotal, progressValue, groupKind, tabForm)
                End If
                ' The list is cleared after the parcel's own draw and then reused to collect the
                ' touching contours.
                ids.Clear()

                doc = Application.DocumentManager.MdiActiveDocument
                db = doc.Database
                trans = db.TransactionManager.StartTransaction()
                Using trans

                    For n = 0 To (contourIds.Count - 1)
                        contourPoints = MenuSettings.BatchBuildCommand(contourIds(n), "", False, 0)

                        ent = CType(trans.GetObject(contourIds(n), OpenMode.ForRead), Entity)
                        If TypeOf ent Is Polyline Then
                            pline = CType(ent, Polyline)
                            If pline.Closed = True Then
                                ' A closed polyline has as many segments as vertices, because the
                                ' last segment returns to vertex 0; an open one has one fewer. A
                                ' closed square of 4 vertices gives 4 segments, while an open
                                ' 4-vertex line gives 3.
                                lastIndex = contourPoints.Count
                            End If
                            If pline.Closed = False Then
                                lastIndex = contourPoints.Count - 1
                            End If
                            For s = 0 To (lastIndex - 1)
                                vertex = New MyPoint3d()

                                If s <> lastIndex - 1 Or pline.Closed = False Then
                                    nextPoint.x = contourPoints(s + 1).x
                                    nextPoint.y = contourPoints(s + 1).y
                                Else
                                    nextPoint.x = contourPoints(0).x
                                    nextPoint.y = contourPoints(0).y
                                End If

                                vertex.x = contourPoints(s).x
                                vertex.y = contourPoints(s).y

                                ' A contour counts as touching as soon as one of its vertices is
                                ' found among the parcel's points by cf.IndexPoint. Its id is then
                                ' recorded once.
                                If cf.IndexPoint(curParcel.AllPoints, vertex) <> -1 Then

                                    ids.Add(pline.ObjectId)
                                    Exit For

                                End If
                            Next
                        End If
                    Next
                    trans.Commit()
                End Using

                FuncForGroup.AddObjsToGrp(cq(76), ids, nullId)
                If curParcel.IntroParcels.Count > 0 Then
                    ' level is passed ByRef and grows by one for each parcel with sub-parcels. The
                    ' sub-parcels are handled by the same routine before the neighbours are drawn.
                    level = level + 1
                    BatchBuildCommand(curParcel.IntroParcels, lines, points, progressText, progressValue, progressTotal, answer, level, groupKind, tabForm)
                End If

                BatchBuildCommand(ids, 0, lines, points, progressText, progressTotal, progressValue, groupKind, tabForm)
            Next
        End Sub

        ''' <summary>
        ''' Draws or reuses a Line for every segment of each polyline in objectIds, gives those
        ''' lines the polyline's xdata, brings them to the top of the draw order and adds them to
        ''' the cq(27) group. A circle only gets colour 0. Every other object must be a Polyline, or
        ''' the cast throws.
        ''' </summary>
        Public Sub BatchBuildCommand(ByVal objectIds As List(Of ObjectId), ByVal mode As Integer, ByRef lines As List(Of MyLine), ByVal points As List(Of MyPoint3d), ByVal progressText As String, ByRef progressTotal As Long, ByVal progressValue As Long, ByVal groupKind As String, ByVal tabForm As frmTabOrder)
            Dim lineGroup As String
            Dim values As List(Of Object)
            Dim codes As List(Of Integer)
            Dim db As Database
            Dim doc As Document
            Dim k As Long
            Dim vertex As MyPoint3d
            Dim lastIndex As Long
            Dim s As Long
            Dim lineIds As List(Of ObjectId)
            Dim contourPoints As New List(Of MyPoint3d)()
            codes = New List(Of Integer)()
            values = New List(Of Object)()
            doc = Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            lineIds = New List(Of ObjectId)
            Dim nextPoint As MyPoint3d
            Dim lineMode As Integer
            Dim trans As Transaction
            Dim ent As Entity
            Dim pline As Polyline
            Dim lineId As ObjectId

            lineGroup = cq(27)

            Dim isGroupReady As Boolean = FuncForGroup.IsGroup(lineGroup)

            ' The line creator starts its own transactions while this one is still open, so they
            ' run nested inside it.
            trans = db.TransactionManager.StartTransaction()
            Using trans
                For k = 0 To objectIds.Count - 1

                    ent = CType(trans.GetObject(objectIds(k), OpenMode.ForWrite), Entity)

                    If TypeOf ent Is Circle Then
                        ent.ColorIndex = 0
                    Else

                        pline = CType(ent, Polyline)

                        contourPoints = MenuSettings.BatchBuildCommand(pline.ObjectId, "", False, 0)

                        If pline.Closed = True Then
                            lastIndex = contourPoints.Count
                        End If

                        If pline.Closed = False Then
                            lastIndex = contourPoints.Count - 1
                        End If

                        StreamSet.UncheckAspect(pline.ObjectId, codes, values)

                        ' In mode 1, the values(7) text copied to the lines is blanked when the
                        ' xdata list has more than two entries.
                        If mode = 1 Then
                            If values.Count > 2 Then
                                values(7) = ""
                            End If
                        End If

                        For s = 0 To (lastIndex - 1)
                            vertex = New MyPoint3d()
                            nextPoint = New MyPoint3d()

                            ' The last segment of a closed polyline wraps back to vertex 0. Every
                            ' other segment ends at the next vertex.
                            If s <> lastIndex - 1 Or pline.Closed = False Then
                                nextPoint.x = contourPoints(s + 1).x
                                nextPoint.y = contourPoints(s + 1).y
                            Else
                                nextPoint.x = contourPoints(0).x
                                nextPoint.y = contourPoints(0).y
                            End If
                            vertex.x = contourPoints(s).x
                            vertex.y = contourPoints(s).y

                            ' Mode 1 fixes every segment to line mode 1. Otherwise a segment that
                            ' cf.IsNewPointLine accepts gets 0 and the rest get 1. The line
                            ' creator uses that value as the colour index.
                            lineMode = mode
                            If lineMode <> 1 Then
                                If cf.IsNewPointLine(vertex, nextPoint, points, groupKind) = True Then
                                    lineMode = 0
                                Else
                                    lineMode = 1
                                End If
                            End If

                            lineId = BatchBuildCommand(vertex, nextPoint, lineMode, values, lines, groupKind, tabForm)
                            ' A shared edge returns the same line id, so each line is listed once
                            ' for the draw-order and group steps.
                            If lineIds.Contains(lineId) = False Then
                                lineIds.Add(lineId)
                            End If

                            ConnectionDictionary.BatchBuildCommand(progressText, 0, progressTotal, progressValue)
                            ' Leaving on cancel disposes this transaction without Commit, which
                            ' aborts it.
                            If ConnectionDictionary.UserExited = True Then Exit Sub

                            progressValue = progressValue + 1
                        Next

                    End If
                Next

                trans.Commit()
            End Using
            Dim emptyId As ObjectId
            ' Moves the collected lines above other model-space objects; the empty extra id adds
            ' nothing to that list.
            BatchBuildCommand(lineIds, emptyId)

            FuncForGroup.AddObjsToGrp(lineGroup, lineIds, emptyId)

        End Sub

        ''' <summary>
        ''' Builds Parcel1 records for the cq(52) contours and for the selected objects, then
        ''' collects every contour that touches a selected parcel. All of those contours are added
        ''' to the cq(76) group. On each pass, every id in the accumulated neighbour list is
        ''' appended to neighbourIds.
        ''' </summary>
        Private Function CollectNeighbourParcels(ByVal points As List(Of MyPoint3d), ByVal objectIds As List(Of ObjectId)) As List(Of Parcel1)
            Dim parcelPoints As List(Of MyPoint3d)
            Dim neighbourIds As List(Of ObjectId)
            Dim neighbours As List(Of Parcel1)
            Dim selectedParcels As List(Of Parcel1)
            Dim contourParcels As List(Of Parcel1)
            Dim neighbourGroup As String
            Dim curParcel As Parcel1
            Dim k As Integer
            Dim m As Integer
            Dim nullId As ObjectId

            neighbourGroup = cq(76)

            contourParcels = New List(Of Parcel1)()
            selectedParcels = New List(Of Parcel1)()
            contourParcels = FunctionResolver.BatchBuildCommand(FuncForGroup.GetGroupSSet(cq(52)), points)
            selectedParcels = FunctionResolver.BatchBuildCommand(objectIds, points)
            parcelPoints = New List(Of MyPoint3d)()
            neighbourIds = New List(Of ObjectId)()
            neighbours = New List(Of Parcel1)()
            For k = 0 To selectedParcels.Count - 1
                curParcel = selectedParcels(k)
                parcelPoints = curParcel.AllPoints
                neighbours.AddRange(FindTouchingParcels(contourParcels, curParcel))
                For m = 0 To neighbours.Count - 1
                    neighbourIds.Add(neighbours(m).Objec)
                Next
            Next
            FuncForGroup.AddObjsToGrp(neighbourGroup, neighbourIds, nullId)
            Return neighbours
        End Function

        ''' <summary>
        ''' Passes each neighbour's points through MenuHelper, then stores the record back so the
        ''' list holds the updated points. It then looks up, for each parcel, its adjacent parcels
        ''' and each vertex's index in the point list.
        ''' </summary>
        Private Sub ProcessNeighbourPoints(ByVal neighbours As List(Of Parcel1), ByVal parcels As List(Of Parcel), ByVal points As List(Of MyPoint3d), ByVal tabForm As frmTabOrder, Optional ByRef mode As Integer = 1)
            Dim k As Integer
            Dim parcelPoints As List(Of MyPoint3d)
            Dim neighbour As Parcel1
            Dim m As Integer
            Dim curParcel As Parcel
            Dim touching As List(Of Parcel1)
            Dim n As Integer
            Dim index As Integer
            Dim vertex As MyPoint3d

            For k = 0 To neighbours.Count - 1
                neighbour = neighbours(k)
                parcelPoints = neighbour.AllPoints
                MenuHelper.BatchBuildCommand(parcelPoints, neighbour.Objec)
                neighbour.AllPoints = parcelPoints
                neighbours(k) = neighbour
            Next
            For m = 0 To parcels.Count - 1
                curParcel = parcels(m)
                touching = DiskScope.GetAdjacentParcels(neighbours, curParcel)
                For n = 0 To curParcel.AllPoints.Count - 1
                    vertex = curParcel.Point(n)
                    index = CInt(cf.IndexPointWithParent(points, vertex))
                Next
            Next
        End Sub

        ''' <summary>
        ''' Returns the parcels that have a vertex within 0.05 in both X and Y of one of curParcel's
        ''' x0 and y0 points. cp is read before and again after Connection.BatchBuildCommand. When
        ''' it is still False, the registration form is shown and Nothing is returned.
        ''' </summary>
        Private Function FindTouchingParcels(ByVal parcels As List(Of Parcel1), ByVal curParcel As Parcel1) As List(Of Parcel1)
            If cp = False Then
                Connection.BatchBuildCommand()
            End If
            Dim tolerance As Double
            Dim k As Long
            Dim found As List(Of Parcel1)
            Dim m As Integer
            Dim vertex As MyPoint3d
            Dim candidate As Parcel1
            Dim candidatePoint As MyPoint3d
            Dim n As Integer
            Dim answer As DialogResult
            If cp = True Then
                found = New List(Of Parcel1)()
                tolerance = 0.05

                ' From here any runtime error skips to the next statement instead of leaving the
                ' function.
                On Error Resume Next
                If parcels.Count <> 0 Then

                    For m = 0 To curParcel.AllPoints.Count - 1
                        vertex = curParcel.AllPoints(m)
                        For k = 0 To parcels.Count - 1
                            candidate = parcels(k)
                            For n = 0 To candidate.AllPoints.Count - 1

                                candidatePoint = candidate.AllPoints(n)

                                ' A candidate is added when FunctionResolver.yj returns False for
                                ' it. Either way, the scan of that candidate's points stops at its
                                ' first match.
                                If Math.Abs(vertex.x0 - candidatePoint.x) < tolerance And Math.Abs(vertex.y0 - candidatePoint.y) < tolerance Then
                                    If FunctionResolver.yj(found, candidate) = False Then
                                        found.Add(candidate)
                                        Exit For
                                    Else
                                        Exit For
                                    End If
                                End If

                            Next

                        Next
                    Next
                End If

                FindTouchingParcels = found
                Exit Function
            Else
                Dim registrationForm As New frmRegistration
                answer = registrationForm.ShowDialog
                FindTouchingParcels = Nothing
            End If

        End Function

        ''' <summary>
        ''' Erases point blocks that lie only on cq(52) contours outside the cq(76) neighbour group.
        ''' First it collects the point ids used by neighbour contours. Then it erases the points at
        ''' other contours' vertices that are not in that set, removing them from the list as well.
        ''' </summary>
        Private Sub EraseOrphanPoints(ByVal points As List(Of MyPoint3d))
            Dim parcelPoints As List(Of MyPoint3d)
            Dim db As Database
            Dim doc As Document
            Dim id As ObjectId
            Dim index As Integer
            Dim usedIds As List(Of ObjectId)
            Dim contourIds As List(Of ObjectId)
            Dim contourGroup As String
            Dim vertex As MyPoint3d
            Dim neighbourGroup As String
            Dim neighbourIds As List(Of ObjectId)
            Dim k As Integer
            Dim m As Integer
            Dim ent As Entity

            contourGroup = cq(52)
            neighbourGroup = cq(76)
            contourIds = FuncForGroup.GetGroupSSet(contourGroup)
            neighbourIds = FuncForGroup.GetGroupSSet(neighbourGroup)
            usedIds = New List(Of ObjectId)
            doc = Application.DocumentManager.MdiActiveDocument
            db = doc.Database

            For k = 0 To neighbourIds.Count - 1
                id = neighbourIds(k)
                ' This transaction only wraps reads and is never committed; disposing it aborts
                ' nothing of value.
                Dim readTrans As Transaction = db.TransactionManager.StartTransaction()
                Using readTrans
                    parcelPoints = MenuSettings.BatchBuildCommand(id, "", False, 0)
                    For m = 0 To parcelPoints.Count - 1
                        index = CInt(cf.IndexPointWithParent(points, parcelPoints(m)))
                        If index <> -1 Then
                            vertex = points(index)
                            usedIds.Add(vertex.Objec)
                        End If
                    Next
                End Using
            Next
            ' Distinct drops repeats, since a point on several neighbour contours is collected
            ' once for each.
            usedIds = usedIds.Distinct.ToList

            Dim eraseTrans As Transaction = db.TransactionManager.StartTransaction()
            Using eraseTrans

                For k = 0 To contourIds.Count - 1
                    id = contourIds(k)
                    ' Contours in the neighbour group are skipped, so their points are never
                    ' erased here. For example, if contour A is a neighbour and contour B is not,
                    ' a vertex they share keeps its block, while B's other vertices lose theirs.
                    If neighbourIds.Contains(id) = False Then
                        parcelPoints = MenuSettings.BatchBuildCommand(id, "", False, 0)
                        For m = 0 To parcelPoints.Count - 1

                            index = CInt(cf.IndexPointWithParent(points, parcelPoints(m)))
                            If index <> -1 Then
                                vertex = points(index)
                                If usedIds.Contains(vertex.Objec) = False Then
                                    ' Opening with openErased True lets a point that was already
                                    ' erased be read, and the IsErased check then skips it.
                                    ent = CType(eraseTrans.GetObject(vertex.Objec, OpenMode.ForWrite, True), Entity)
                                    If ent.IsErased = False Then
                                        ent.Erase()
                                        ' RemoveAt shifts the later entries down; each lookup
                                        ' searches by coordinates again rather than reusing an old
                                        ' index.
                                        points.RemoveAt(index)
                                    End If
                                End If
                            End If
                        Next

                    End If
                Next

                eraseTrans.Commit()
            End Using

        End Sub

        ''' <summary>
        ''' Returns the id of a Line for the segment. It reuses a matching line from the lines list,
        ''' or creates one on the cq(28) layer and adds it to the list. Either way the line gets
        ''' nine xdata items built from the mode and from values.
        ''' </summary>
        Public Function BatchBuildCommand(ByVal startPoint As MyPoint3d, ByVal endPoint As MyPoint3d, ByVal colorNumber As Integer, ByVal values As Object, ByRef lines As List(Of MyLine), ByVal groupKind As String, ByVal tabForm As frmTabOrder) As ObjectId
            Dim newLine As MyLine
            Dim existing As MyLine
            Dim xdataValues() As Object
            Dim xdataCodes() As Integer
            Dim db As Database
            Dim doc As Document
            Dim k As Long
            Dim tolerance As Double
            Dim isFirst As Boolean
            Dim layerName As String
            Dim trans As Transaction
            Dim lineEnt As Line
            Dim newTrans As Transaction
            Dim bt As BlockTable
            Dim btr As BlockTableRecord
            Dim createdLine As Line

            ' Lines for the cq(58) and cq(57) groups take colour 0 whatever mode was passed.
            Select Case groupKind
                Case cq(58)
                    colorNumber = 0
                Case cq(57)
                    colorNumber = 0
            End Select

            ReDim xdataCodes(8)
            ReDim xdataValues(8)

            newLine.StartPoint = startPoint
            newLine.EndPoint = endPoint

            isFirst = True
            tolerance = 0.00001

            ' Code 1001 marks the registered application name, 1070 a 16-bit integer and 1000 a
            ' string. That gives one name, one integer and seven strings.
            xdataCodes(0) = 1001
            xdataValues(0) = SolutionStream.BatchBuildCommand(5611)

            ' The integer item is 3 for modes 3, 4 and 5, 4 for mode 6, and 2 otherwise.
            If tabForm.UncheckAspect.SelectedIndex = 4 Or tabForm.UncheckAspect.SelectedIndex = 3 Or tabForm.UncheckAspect.SelectedIndex = 5 Then
                xdataValues(1) = 3
            ElseIf tabForm.UncheckAspect.SelectedIndex = 6 Then
                xdataValues(1) = 4
            Else
                xdataValues(1) = 2
            End If

            xdataCodes(1) = 1070
            xdataCodes(2) = 1000
            xdataCodes(3) = 1000
            xdataCodes(4) = 1000
            xdataCodes(5) = 1000
            xdataCodes(6) = 1000
            xdataCodes(7) = 1000
            xdataCodes(8) = 1000

            ' Reads, through late binding, the property of values named by the 9491 text. When it
            ' is above 2, items 2 to 7 are copied and item 8 is left empty. Otherwise all seven
            ' strings are empty.
            If CallByName(values, SolutionStream.BatchBuildCommand(9491), CallType.Get) > 2 Then
                xdataValues(2) = values(2)
                xdataValues(3) = values(3)
                xdataValues(4) = values(4)
                xdataValues(5) = values(5)
                xdataValues(6) = values(6)
                xdataValues(7) = values(7)
                xdataValues(8) = ""
            Else
                xdataValues(2) = ""
                xdataValues(3) = ""
                xdataValues(4) = ""
                xdataValues(5) = ""
                xdataValues(6) = ""
                xdataValues(7) = ""
                xdataValues(8) = ""
            End If

            ' values(5) counts as empty when nothing is left after every occurrence of the 4436
            ' text is removed; it is then replaced by the 9502 text.
            If xdataValues(5).ToString.Replace(SolutionStream.BatchBuildCommand(4436), "") = "" Then
                xdataValues(5) = SolutionStream.BatchBuildCommand(9502)
            End If

            doc = Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            ' From here a runtime error moves on to the next statement, so a stored id that cannot
            ' be opened as a Line does not stop the search.
            On Error Resume Next
            If lines.Count <> 0 Then
                For k = 0 To lines.Count - 1

                    existing = lines(k)
                    ' VB's And binds tighter than Or, so this is (all four forward tests) Or (all
                    ' four reversed tests). A new segment from (0,0) to (10,0) therefore matches a
                    ' stored line from (10,0) to (0,0), each coordinate within 0.00001.
                    If Math.Abs(existing.StartPoint.x - newLine.StartPoint.x) < tolerance And Math.Abs(existing.StartPoint.y - newLine.StartPoint.y) < tolerance And Math.Abs(existing.EndPoint.x - newLine.EndPoint.x) < tolerance And Math.Abs(existing.EndPoint.y - newLine.EndPoint.y) < tolerance Or Math.Abs(existing.StartPoint.x - newLine.EndPoint.x) < tolerance And Math.Abs(existing.StartPoint.y - newLine.EndPoint.y) < tolerance And Math.Abs(existing.EndPoint.x - newLine.StartPoint.x) < tolerance And Math.Abs(existing.EndPoint.y - newLine.StartPoint.y) < tolerance Then

                        trans = db.TransactionManager.StartTransaction()
                        Using trans
                            lineEnt = CType(trans.GetObject(CType(lines(k).Objec, ObjectId), OpenMode.ForWrite), Line)

                            If lineEnt IsNot Nothing Then
                                ' The first matching line is recoloured, gets the new xdata and
                                ' becomes the result. Any later match for the same segment is
                                ' erased, leaving one line per edge.
                                If isFirst = True Then
                                    lineEnt.ColorIndex = colorNumber

                                    StreamSet.BatchBuildCommand(lineEnt.ObjectId, xdataCodes.ToList, xdataValues.ToList)
                                    isFirst = False
                                    BatchBuildCommand = lineEnt.ObjectId
                                Else
                                    lineEnt.Erase()
                                End If
                            End If

                            trans.Commit()
                        End Using
                    End If
                Next
            End If

            ' A reused line ends the call here, so no second line is drawn for a shared edge.
            If isFirst = False Then
                Return BatchBuildCommand
            End If

            layerName = cq(28).ToString
            AssemblyQueue.BatchBuildCommand(layerName)

            newTrans = db.TransactionManager.StartTransaction()
            Using newTrans

                bt = CType(newTrans.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                btr = CType(newTrans.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)

                ' Z is set to 0 for both ends whatever the source points hold.
                Dim firstPoint As New Point3d(startPoint.x, startPoint.y, 0)
                Dim secondPoint As New Point3d(endPoint.x, endPoint.y, 0)
                createdLine = New Line(firstPoint, secondPoint)
                createdLine.SetDatabaseDefaults()
                createdLine.ColorIndex = colorNumber
                createdLine.Layer = layerName

                btr.AppendEntity(createdLine)
                newTrans.AddNewlyCreatedDBObject(createdLine, True)

                StreamSet.BatchBuildCommand(createdLine.ObjectId, xdataCodes.ToList, xdataValues.ToList)

                ' The new line goes into the ByRef lines list, so the next segment with the same
                ' ends, in either direction, reuses it.
                newLine.Objec = createdLine.ObjectId
                lines.Add(newLine)

                BatchBuildCommand = createdLine.ObjectId
                newTrans.Commit()

            End Using

            Return BatchBuildCommand
        End Function

        ''' <summary>
        ''' Moves the listed objects, plus extraId when it is set, to the top of the model-space
        ''' draw order. An empty combined list changes nothing.
        ''' </summary>
        Public Sub BatchBuildCommand(Optional ByVal objectIds As List(Of ObjectId) = Nothing, Optional ByVal extraId As ObjectId = Nothing)
            Dim db As Database
            Dim doc As Document
            Dim ids As New List(Of ObjectId)
            If Not objectIds Is Nothing Then
                ids.AddRange(objectIds)
            End If

            Dim trans As Transaction
            Dim bt As BlockTable
            Dim btr As BlockTableRecord
            Dim drawOrder As DrawOrderTable

            ' ObjectId's default value is ObjectId.Null, so an unset extraId adds nothing to the
            ' list.
            If extraId <> ObjectId.Null And extraId <> Nothing Then
                ids.Add(extraId)
            End If

            doc = Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            trans = db.TransactionManager.StartTransaction()

            Using trans
                bt = CType(trans.GetObject(doc.Database.BlockTableId, OpenMode.ForRead), BlockTable)
                btr = CType(trans.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)

                drawOrder = CType(trans.GetObject(btr.DrawOrderTableId, OpenMode.ForWrite), DrawOrderTable)

                If ids.Count > 0 Then

                    'Применяем к объектам
                    drawOrder.MoveToTop(New ObjectIdCollection(ids.ToArray))

                End If
                trans.Commit()

            End Using
        End Sub

        ''' <summary>
        ''' Sorts the parcels with cf.SortingParcel, then handles each in its own write transaction.
        ''' A closed polyline gets a start vertex chosen by reasonSet, stored as xdata, and its
        ''' vertex list rotated to begin there. Any other entity stores start index 0. Sub-parcels
        ''' are ordered by recursion.
        ''' </summary>
        Function BatchBuildCommand(ByVal parcels As List(Of Parcel), ByVal tabForm As frmTabOrder) As List(Of Parcel)
            Dim k As Integer
            Dim startIndex As Integer
            Dim m As Integer
            Dim lastParcel As Integer
            Dim lastPoint As Integer
            Dim sorted As List(Of Parcel)
            Dim curParcel As New Parcel()
            Dim bestPoint As MyPoint3d
            bestPoint = New MyPoint3d()
            Dim vertex As MyPoint3d
            vertex = New MyPoint3d()
            sorted = cf.SortingParcel(parcels, fontCount)
            lastParcel = sorted.Count - 1

            Dim values As List(Of Object)
            Dim codes As List(Of Integer)
            Dim db As Database
            Dim doc As Document
            Dim ed As Editor
            Dim trans As Transaction
            Dim ent As Entity
            Dim pline As Polyline
            Dim area As Double
            Dim promptResult As PromptPointResult
            Dim boundaryPoints As List(Of MyPoint3d)
            Dim lastBoundary As Integer
            Dim pickedIndex As Integer
            Dim px As Double
            Dim py As Double
            Dim dy As Double
            Dim dx As Double
            Dim minXY() As Double
            Dim maxXY() As Double
            Dim n As Integer
            Dim picked As Point3d
            Dim pickedPoint As MyPoint3d
            Dim answer As DialogResult
            Dim boundaryPoint As MyPoint3d

            For k = 0 To lastParcel
                values = New List(Of Object)
                codes = New List(Of Integer)
                doc = Application.DocumentManager.MdiActiveDocument
                db = doc.Database
                ed = doc.Editor

                trans = db.TransactionManager.StartTransaction()

                Using trans
                    curParcel = sorted(k)
                    ent = trans.GetObject(curParcel.Objec, OpenMode.ForWrite)

                    If TypeOf ent Is Polyline Then
                        pline = CType(ent, Polyline)

                        If pline.Closed = True Then
                            area = cf.PolygonAreaForNumeration(curParcel.AllPoints)
                            ' When cf.PolygonAreaForNumeration returns a negative area, the vertex
                            ' list is reversed before the start vertex is chosen.
                            If area < 0 Then
                                curParcel.AllPoints.Reverse()
                            End If

                            lastPoint = curParcel.AllPoints.Count - 1

                            If reasonSet = 1 Then

                                ' The strict comparison keeps the earlier vertex on ties. With X
                                ' values 5, 2, 2 and 7, startIndex ends as 1.
                                For m = 0 To lastPoint
                                    vertex = curParcel.Point(m)
                                    If m = 0 Then
                                        bestPoint = vertex
                                        startIndex = 0
                                    ElseIf bestPoint.x > vertex.x Then
                                        bestPoint = vertex
                                        startIndex = m
                                    End If
                                Next
                                ' The start index is saved under the 9551 application name, so the
                                ' chosen vertex is kept with the polyline.
                                codes.Add(1001)
                                values.Add(SolutionStream.BatchBuildCommand(9551))
                                codes.Add(1070)
                                values.Add(startIndex)

                                StreamSet.BatchBuildCommand(pline.ObjectId, codes, values)

                                curParcel.AllPoints = cf.SortingPointArray(curParcel.AllPoints, startIndex)

                            ElseIf reasonSet = 2 Then
                                ' The largest Y wins, with ties kept at the earlier vertex. With Y
                                ' values 3, 8, 8 and 1, startIndex is 1.
                                For m = 0 To lastPoint
                                    vertex = curParcel.Point(m)
                                    If m = 0 Then
                                        bestPoint = vertex
                                        startIndex = 0
                                    ElseIf bestPoint.y < vertex.y Then
                                        bestPoint = vertex
                                        startIndex = m
                                    End If
                                Next
                                codes.Add(1001)
                                values.Add(SolutionStream.BatchBuildCommand(9551))
                                codes.Add(1070)
                                values.Add(startIndex)

                                StreamSet.BatchBuildCommand(pline.ObjectId, codes, values)

                                curParcel.AllPoints = cf.SortingPointArray(curParcel.AllPoints, startIndex)

                            ElseIf reasonSet = 3 Then
                                ' The corner given is the minimum X and maximum Y of the
                                ' polyline's extents, the top-left of its bounding box.
                                bestPoint.x = pline.GeometricExtents.MinPoint.X
                                bestPoint.y = pline.GeometricExtents.MaxPoint.Y
                                startIndex = cf.GetNumPointMinX1(bestPoint, curParcel.AllPoints)

                                codes.Add(1001)
                                values.Add(SolutionStream.BatchBuildCommand(9551))
                                codes.Add(1070)
                                values.Add(startIndex)

                                StreamSet.BatchBuildCommand(pline.ObjectId, codes, values)
                                curParcel.AllPoints = cf.SortingPointArray(curParcel.AllPoints, startIndex)

                            ElseIf reasonSet = 4 Then
                                ' reasonSet 4 asks the user to pick a vertex. The loop repeats
                                ' until the pick lands on a parcel vertex, the message box
                                ' returns something other than OK, or the prompt is cancelled.
                                Do
                                    pline.Highlight()
                                    ReDim minXY(2)
                                    ReDim maxXY(2)
                                    minXY(0) = 0
                                    minXY(1) = 0
                                    minXY(2) = 0
                                    maxXY(0) = 0
                                    maxXY(1) = 0
                                    maxXY(2) = 0

                                    boundaryPoints = MenuSettings.BatchBuildCommand(pline.ObjectId, "", False, 0)

                                    lastBoundary = boundaryPoints.Count - 1
                                    For n = 0 To lastBoundary
                                        boundaryPoint = boundaryPoints(n)
                                        px = boundaryPoint.x
                                        boundaryPoint = boundaryPoints(n)
                                        py = boundaryPoint.y
                                        BitmapList.UncheckAspect(minXY, maxXY, px, py)

                                        If n = 0 Then
                                            minXY(0) = px
                                            maxXY(0) = px

                                            minXY(1) = py
                                            maxXY(1) = py
                                        Else
                                            If px < minXY(0) Then
                                                minXY(0) = px
                                            End If
                                            If py < minXY(1) Then
                                                minXY(1) = py
                                            End If
                                            If px > maxXY(0) Then
                                                maxXY(0) = px
                                            End If
                                            If py > maxXY(1) Then
                                                maxXY(1) = py
                                            End If
                                        End If
                                    Next

                                    ' The box grows by 1 percent on each side, then by a further
                                    ' twentieth of the grown size for the view. A width of 100
                                    ' from 0 to 100 becomes -1 to 101. With dx = 102 / 20 = 5.1,
                                    ' the view spans -6.1 to 106.1.
                                    px = (maxXY(0) - minXY(0)) / 100
                                    py = (maxXY(1) - minXY(1)) / 100
                                    maxXY(0) = maxXY(0) + px
                                    maxXY(1) = maxXY(1) + py
                                    minXY(0) = minXY(0) - px
                                    minXY(1) = minXY(1) - py
                                    dy = Math.Abs(maxXY(1) - minXY(1)) / 20
                                    dx = Math.Abs(maxXY(0) - minXY(0)) / 20
                                    DeviceEditor.BatchBuildCommand(maxXY(1) + dy, minXY(1) - dy, maxXY(0) + dx, minXY(0) - dx)
                                    MessageBox.Show(SolutionStream.BatchBuildCommand(9582), SolutionStream.BatchBuildCommand(9653), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    ' The editor method named by the 9680 text is called through
                                    ' late binding, and its result is treated as a
                                    ' PromptPointResult.
                                    promptResult = CType(CallByName(ed, SolutionStream.BatchBuildCommand(9680), CallType.Method, SolutionStream.BatchBuildCommand(9582) + MenuSettings.userData), PromptPointResult)
                                    If promptResult.Status = PromptStatus.OK Then
                                        picked = promptResult.Value
                                        pickedPoint = New MyPoint3d
                                        pickedPoint.x = picked.X
                                        pickedPoint.y = picked.Y
                                        pickedIndex = CInt(cf.IndexPoint(curParcel.AllPoints, pickedPoint))

                                        ' Only a pick that cf.IndexPoint finds among the parcel's
                                        ' vertices ends the loop with a valid index.
                                        If pickedIndex <> -1 Then
                                            Exit Do
                                        End If
                                        answer = MessageBox.Show(SolutionStream.BatchBuildCommand(9697) & MenuSettings.userData + SolutionStream.BatchBuildCommand(9780), SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.OK, MessageBoxIcon.Question)
                                        If answer <> DialogResult.OK Then
                                            Exit Do
                                        End If
                                    Else
                                        ' When the prompt is cancelled, -1 is what gets stored in
                                        ' the xdata and passed to cf.SortingPointArray.
                                        pickedIndex = -1
                                        Exit Do
                                    End If
                                Loop
                                codes.Add(1001)
                                values.Add(SolutionStream.BatchBuildCommand(9551))
                                codes.Add(1070)
                                values.Add(pickedIndex)

                                StreamSet.BatchBuildCommand(pline.ObjectId, codes, values)

                                curParcel.AllPoints = cf.SortingPointArray(curParcel.AllPoints, pickedIndex)

                                pline.Unhighlight()
                            End If

                            If curParcel.IntroParcels.Count > 0 Then
                                curParcel.IntroParcels = BatchBuildCommand(curParcel.IntroParcels, tabForm)
                            End If

                            ' The updated parcel is written back into the sorted list so the
                            ' caller sees the rotated vertices.
                            sorted(k) = curParcel
                        End If

                        ' Reverses the vertex order. For a closed parcel, appending the first
                        ' vertex, reversing and then dropping the last vertex keeps the same
                        ' start: A,B,C,D becomes A,D,C,B. An open polyline is reversed completely
                        ' and its vertices are written back to the entity.
                        If tabForm.LoadDrive.Checked = True And tabForm.LoadDrive.Enabled = True Then
                            If pline.Closed = True Then
                                sorted(k).AllPoints.Add(sorted(k).AllPoints.Item(0))
                            End If
                            sorted(k).AllPoints.Reverse()
                            If pline.Closed = True Then
                                sorted(k).AllPoints.RemoveAt(sorted(k).AllPoints.Count - 1)
                            End If

                            If pline.Closed = False Then
                                For m = 0 To sorted(k).AllPoints.Count - 1
                                    pline.SetPointAt(m, New Point2d(sorted(k).AllPoints(m).x, sorted(k).AllPoints(m).y))
                                Next
                            End If
                        End If
                    Else
                        codes.Add(1001)
                        values.Add(SolutionStream.BatchBuildCommand(9551))
                        codes.Add(1070)
                        values.Add(0)

                        StreamSet.BatchBuildCommand(ent.ObjectId, codes, values)

                    End If
                    trans.Commit()

                End Using
            Next
            BatchBuildCommand = sorted
        End Function

        ''' <summary>
        ''' Runs the coordinate-matched erase once for each vertex of the parcel, letting the UI
        ''' process messages between vertices.
        ''' </summary>
        Sub BatchBuildCommand(ByVal curParcel As Parcel, ByRef points As List(Of MyPoint3d), ByVal checkNumber As Boolean)
            Dim k As Integer
            Dim vertex As MyPoint3d

            For k = 0 To curParcel.AllPoints.Count - 1
                ProcessPending()
                vertex = curParcel.Point(k)
                BatchBuildCommand(vertex, points, checkNumber)
            Next
        End Sub

        Sub BatchBuildCommand(ByRef points As List(Of MyPoint3d), ByVal checkNumber As Boolean)
            UncheckAspect(points, checkNumber)
        End Sub

        ''' <summary>
        ''' Erases the blocks of points whose number is treated as 0. When checkNumber is False
        ''' every point with an object qualifies. When it is True only those that cf.Val reads as 0
        ''' qualify.
        ''' </summary>
        Sub UncheckAspect(ByRef points As List(Of MyPoint3d), ByVal checkNumber As Boolean)
            ' Errors are skipped statement by statement, and an empty list returns before any
            ' transaction starts.
            On Error Resume Next
            If points.Count = 0 Then Exit Sub
            Dim k As Long
            Dim vertex As MyPoint3d
            Dim db As Database
            Dim doc As Document = Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            Dim trans As Transaction = db.TransactionManager.StartTransaction()
            Dim numberValue As Object
            Dim ent As Entity

            Using trans
                For k = 0 To points.Count - 1
                    vertex = points(k)
                    If checkNumber Then
                        numberValue = cf.Val(vertex.number)
                    Else
                        numberValue = 0
                    End If

                    If numberValue = 0 Then
                        If CType(vertex.Objec, ObjectId) <> ObjectId.Null Then
                            ent = trans.GetObject(vertex.Objec, OpenMode.ForWrite, True)
                            If ent.IsErased = False Then
                                ent.Erase()
                                ' An erased point keeps its slot but takes the 8726 text and
                                ' coordinates of -10000. Later coordinate searches with small
                                ' tolerances then no longer match it.
                                vertex.number = SolutionStream.BatchBuildCommand(8726)
                                vertex.x = -10000
                                vertex.y = -10000

                                points(k) = vertex
                            End If
                        End If
                    End If
                Next

                trans.Commit()
            End Using
        End Sub

        ''' <summary>
        ''' Same as the list-wide erase, but only for points within 0.00001 of target in both X and
        ''' Y.
        ''' </summary>
        Sub BatchBuildCommand(ByVal target As MyPoint3d, ByRef points As List(Of MyPoint3d), ByVal checkNumber As Boolean)
            On Error Resume Next
            If points.Count = 0 Then Exit Sub
            Dim k As Long
            Dim vertex As MyPoint3d
            Dim db As Database
            Dim doc As Document = Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            Dim trans As Transaction = db.TransactionManager.StartTransaction()
            Dim numberValue As Object
            Dim ent As Entity

            Using trans

                For k = 0 To points.Count - 1
                    vertex = points(k)
                    If checkNumber Then
                        numberValue = cf.Val(vertex.number)
                    Else
                        numberValue = 0
                    End If
                    If Math.Abs(vertex.x - target.x) < 0.00001 And Math.Abs(vertex.y - target.y) < 0.00001 And numberValue = 0 Then
                        If CType(vertex.Objec, ObjectId) <> ObjectId.Null Then
                            ent = trans.GetObject(vertex.Objec, OpenMode.ForWrite, True)
                            If ent.IsErased = False Then
                                ent.Erase()
                                vertex.number = SolutionStream.BatchBuildCommand(8726)
                                vertex.x = -10000
                                vertex.y = -10000

                                points(k) = vertex
                            End If
                        End If
                    End If
                Next

                trans.Commit()

            End Using
        End Sub

        ''' <summary>
        ''' Returns the lowest candidate number among the points found at the parcels' vertices,
        ''' sub-parcels included; -1 means none was found. startNumber is ByRef and shared through
        ''' the recursion. Candidates 7, 3 and 9 leave it at 3.
        ''' </summary>
        Private Function FindStartNumber(ByVal parcels As List(Of Parcel), ByVal points As List(Of MyPoint3d), ByVal newPoints As Boolean, ByVal pointType As Integer, ByRef startNumber As Integer) As Integer
            For Each curParcel As Parcel In parcels
                For Each vertex As MyPoint3d In curParcel.AllPoints
                    Dim index As Integer
                    Dim existing As MyPoint3d
                    index = CInt(cf.IndexPointWithParent(points, vertex))
                    If index <> -1 Then
                        ' Once startNumber has reached 1, the search returns at the next matched
                        ' vertex.
                        If startNumber = 1 Then
                            Return startNumber
                        End If

                        existing = points(index)

                        If existing.number IsNot Nothing Then
                            Dim numberValue As Double
                            Dim candidate As Integer
                            numberValue = cf.Val(existing.number)
                            candidate = -1

                            ' With newPoints, only points that cf.Val reads as 0 and whose number
                            ' is not the erased-point 8726 text are candidates. Otherwise a
                            ' candidate needs a positive parsed number and a Type equal to
                            ' pointType.
                            If newPoints = True Then
                                If numberValue = 0 And existing.number <> SolutionStream.BatchBuildCommand(8726) Then
                                    candidate = ViewStack.BatchBuildCommand(existing.number)
                                End If
                            ElseIf ViewStack.ParseNumber(existing.number) > 0 And existing.Type = pointType Then
                                candidate = CInt(ViewStack.ParseNumber(existing.number))
                            End If

                            If (startNumber > candidate Or startNumber < 0) And candidate <> -1 Then
                                startNumber = candidate
                            End If
                        End If
                    End If
                Next
                If curParcel.IntroParcels.Count > 0 Then
                    Dim innerNumber As Integer = -1
                    innerNumber = FindStartNumber(curParcel.IntroParcels, points, newPoints, pointType, startNumber)
                    If (startNumber > innerNumber Or startNumber < 0) And innerNumber <> -1 Then
                        startNumber = innerNumber
                    End If
                End If
            Next

            Return startNumber
        End Function

        ''' <summary>
        ''' Plans numbers without creating blocks. It gives every parcel vertex an old or prefixed
        ''' new number, marks changed points isRenamed and isModified, and stores the block data for
        ''' new points in dictForUpdate. The main run then writes those changes. The two ByRef
        ''' counters carry the sequence into the sub-parcel recursion.
        ''' </summary>
        Sub BatchBuildCommand(ByRef parcels As List(Of Parcel), ByVal styleName As String, ByRef pointCounter As Integer, ByVal progressText As String, ByVal progressTotal As Long, ByRef progressValue As Long, ByRef points As List(Of MyPoint3d), ByVal tabForm As frmTabOrder, Optional ByRef nextOldNumber As Integer = -1, Optional ByRef nextNewNumber As Integer = -1)
            Dim allParcels As List(Of Parcel1)
            Dim parcelNeighbours As List(Of Parcel1)
            Dim groupName As String
            Dim parcelIndex As Integer
            Dim vertexIndex As Integer
            Dim pointType As Integer
            Dim numberType As Integer
            Dim foundNew As Boolean
            Dim curParcel As New Parcel()
            Dim vertex As MyPoint3d
            Dim pointLayer As String
            Dim startNumber As Integer
            Dim firstNew As Integer
            Dim firstOld As Integer
            Dim firstPoint As Boolean
            Dim index As Integer
            Dim renumber As Boolean
            Dim modifiedPoint As MyPoint3d
            Dim touching As List(Of Parcel1)
            Dim neighbourNo As Integer
            Dim neighbour As Parcel1
            Dim neighbourPoint As MyPoint3d
            Dim neighbourIndex As Integer
            Dim existingPoint As MyPoint3d
            Dim newData As Dictionary(Of String, Object)
            Dim foundPoint As MyPoint3d
            Dim pointData As Dictionary(Of String, Object)
            Dim renamedPoint As MyPoint3d
            Dim data As Dictionary(Of String, Object)

            groupName = cq(0)

            foundNew = False

            Dim isGroupReady As Boolean = FuncForGroup.IsGroup(groupName)
            ' The later checks override earlier ones. Mode 5 gives type 2, mode 6 gives 3, and
            ' mode 2 or an enabled, checked FormatSelection gives 0.
            pointType = cq(49)
            If tabForm.UncheckAspect.SelectedIndex = 5 Then
                pointType = 2
            End If
            If tabForm.UncheckAspect.SelectedIndex = 6 Then
                pointType = 3
            End If
            If tabForm.UncheckAspect.SelectedIndex = 2 Then
                pointType = 0
            End If
            If tabForm.FormatSelection.Enabled = True And tabForm.FormatSelection.Checked = True Then
                pointType = 0
            End If

            pointLayer = cq(12)
            Dim layerReady As Boolean = AssemblyQueue.BatchBuildCommand(pointLayer)

            Dim blockReady As Boolean = DatabaseQueue.BatchBuildCommand(True)

            startNumber = 1

            Try
                ' A CleanSymbol text that is not a whole number is ignored, and startNumber stays
                ' 1.
                startNumber = Convert.ToInt32(tabForm.CleanSymbol.Text)
            Catch ex As Exception

            End Try

            If ct = True Then
                allParcels = DiskScope.GetGroupParcels()
                numberType = 0
            Else
                numberType = pointType
            End If

            ' Only the outermost call picks the start numbers. It uses the lowest number already
            ' found on these parcels, or the helper's start number when none is found.
            If nextNewNumber = -1 Then
                nextNewNumber = FindStartNumber(parcels, points, True, pointType, -1)
                If nextNewNumber = -1 Then
                    nextNewNumber = Convert.ToInt32(cf.NewPointStartNumb(points))
                End If
            End If

            ' A filled, enabled CleanSymbol sets the first old number directly. Otherwise the
            ' lowest existing old number of numberType is used, falling back to
            ' cf.OldPointStartNumb.
            If tabForm.CleanSymbol.Enabled = True And tabForm.CleanSymbol.Text <> "" Then
                If nextOldNumber = -1 Then
                    nextOldNumber = startNumber
                End If
            ElseIf nextOldNumber = -1 Then
                nextOldNumber = FindStartNumber(parcels, points, False, numberType, -1)
                If nextOldNumber = -1 Then
                    nextOldNumber = Convert.ToInt32(cf.OldPointStartNumb(points, numberType, foundNew, 1, False))
                End If
            End If

            For parcelIndex = 0 To parcels.Count - 1

                curParcel = parcels(parcelIndex)

                If ct = True Then
                    parcelNeighbours = DiskScope.GetAdjacentParcels(allParcels, curParcel)
                End If

                firstPoint = True
                firstOld = -1
                firstNew = -1
                For vertexIndex = 0 To curParcel.AllPoints.Count - 1
                    ProcessPending()

                    vertex = curParcel.Point(vertexIndex)
                    index = CInt(cf.IndexPointWithParent(points, vertex))

                    ConnectionDictionary.BatchBuildCommand(progressText, 0, progressTotal, progressValue)
                    If ConnectionDictionary.UserExited = True Then Exit Sub
                    progressValue = progressValue + 1

                    If ct = True Then

                        ' Neighbour renumbering runs only when this vertex's point has not already
                        ' been modified in this run.
                        renumber = True
                        If index <> -1 Then
                            modifiedPoint = points(index)
                            If modifiedPoint.isModified = True Then
                                renumber = False
                            End If
                        End If

                        If renumber = True Then
                            touching = DiskScope.GetParcelsAtPoint(parcelNeighbours, vertex)
                            For neighbourNo = 0 To touching.Count - 1
                                neighbour = touching(neighbourNo)

                                For neighbourPointNo As Integer = 0 To neighbour.AllPoints.Count - 1
                                    neighbourPoint = neighbour.AllPoints(neighbourPointNo)
                                    neighbourIndex = CInt(cf.IndexPointWithParent(points, neighbourPoint))

                                    If neighbourIndex <> -1 Then
                                        existingPoint = points(neighbourIndex)

                                        If existingPoint.isModified = True Then
                                            Continue For
                                        End If

                                        If cf.Val(existingPoint.number) = 0 Then
                                            ' When the next new number is already taken,
                                            ' DiskScope.ShiftIntroNumbers runs before it is
                                            ' assigned. The number is the 3104 text followed by
                                            ' the counter.
                                            If cf.IsExistNewBlock(points, nextNewNumber) Then
                                                DiskScope.ShiftIntroNumbers(points, nextNewNumber, pointType)
                                            End If

                                            existingPoint.number = SolutionStream.BatchBuildCommand(3104) + nextNewNumber.ToString
                                            nextNewNumber = nextNewNumber + 1
                                        Else
                                            If ViewStack.BatchBuildCommand(points, nextOldNumber, numberType) Then
                                                DiskScope.ShiftPointNumbers(points, nextOldNumber, numberType)
                                            End If

                                            existingPoint.number = nextOldNumber.ToString
                                            nextOldNumber = nextOldNumber + 1
                                        End If

                                        existingPoint.isRenamed = True
                                        existingPoint.isModified = True

                                        points(neighbourIndex) = existingPoint
                                    Else
                                        ' A neighbour vertex with no point record gets a planned
                                        ' point: the next old number, type "0", and a
                                        ' dictForUpdate the main run uses to create its block.
                                        If ViewStack.BatchBuildCommand(points, nextOldNumber, numberType) Then
                                            DiskScope.ShiftPointNumbers(points, nextOldNumber, numberType)
                                        End If
                                        newData = New Dictionary(Of String, Object)
                                        neighbourPoint.number = nextOldNumber.ToString
                                        neighbourPoint.Type = (0).ToString
                                        newData.Add(SolutionStream.BatchBuildCommand(9161), SolutionStream.BatchBuildCommand(5885))

                                        neighbourPoint.isRenamed = True
                                        neighbourPoint.isModified = True
                                        newData.Add(SolutionStream.BatchBuildCommand(9100), pointLayer)
                                        newData.Add(SolutionStream.BatchBuildCommand(9119), 0)
                                        newData.Add(SolutionStream.BatchBuildCommand(9138), cq(4).ToString)
                                        newData.Add(SolutionStream.BatchBuildCommand(9170), styleName)
                                        neighbourPoint.dictForUpdate = newData

                                        points.Add(neighbourPoint)

                                        nextOldNumber = nextOldNumber + 1
                                    End If
                                Next
                            Next
                        End If
                    End If

                    ' The index is looked up again because the neighbour step may have added
                    ' points to the list.
                    index = CInt(cf.IndexPointWithParent(points, vertex))

                    If index <> -1 Then

                        foundPoint = points(index)
                        ' The parcel's point string is filled from the first point found. It uses
                        ' the planned data when the point has no object, and the block's data
                        ' otherwise.
                        If curParcel.XdataParcelPointString = "" Then
                            If foundPoint.Objec Is Nothing Then
                                pointData = CType(foundPoint.dictForUpdate, Dictionary(Of String, Object))
                                curParcel.XdataParcelPointString = pointData(SolutionStream.BatchBuildCommand(9100)).ToString + SolutionStream.BatchBuildCommand(1142) + pointData(SolutionStream.BatchBuildCommand(9119)).ToString + SolutionStream.BatchBuildCommand(1142) + pointData(SolutionStream.BatchBuildCommand(9138)).ToString + SolutionStream.BatchBuildCommand(1142) + pointData(SolutionStream.BatchBuildCommand(9161)).ToString + SolutionStream.BatchBuildCommand(1142) + pointData(SolutionStream.BatchBuildCommand(9170)).ToString
                            Else
                                curParcel.XdataParcelPointString = pointLayer + SolutionStream.BatchBuildCommand(1142) + DatabaseQueue.BatchBuildCommand(CType(foundPoint.Objec, ObjectId))
                            End If
                        End If

                        ' The first number that parses as non-zero becomes firstOld, and the first
                        ' that parses as zero becomes firstNew without its prefix.
                        If firstOld = -1 And ViewStack.ParseNumber(foundPoint.number) <> 0 Then
                            firstOld = Convert.ToInt32(foundPoint.number)
                        End If

                        If firstNew = -1 And ViewStack.ParseNumber(foundPoint.number) = 0 Then
                            firstNew = cf.GetNumberWithoutPref(foundPoint.number)
                        End If

                        If ct = True Then

                            renamedPoint = points(index)
                            ' Points already modified in this run keep their number, so a vertex
                            ' shared with an earlier parcel is numbered only once.
                            If renamedPoint.isModified = True Then
                                Continue For
                            End If

                            If ViewStack.ParseNumber(renamedPoint.number) = 0 Then
                                If cf.IsExistNewBlock(points, nextNewNumber) Then
                                    DiskScope.ShiftIntroNumbers(points, nextNewNumber, pointType)
                                End If

                                renamedPoint.number = SolutionStream.BatchBuildCommand(3104) + nextNewNumber.ToString
                                nextNewNumber = nextNewNumber + 1
                                renamedPoint.isModified = True
                                renamedPoint.isRenamed = True
                                points(index) = renamedPoint
                            ElseIf pointType <> 0 And pointType <> 1 Then
                                If ViewStack.BatchBuildCommand(points, nextOldNumber, pointType) Then
                                    DiskScope.ShiftPointNumbers(points, nextOldNumber, pointType)
                                End If

                                renamedPoint.number = nextOldNumber.ToString
                                nextOldNumber = nextOldNumber + 1
                                renamedPoint.isRenamed = True
                                renamedPoint.isModified = True
                                points(index) = renamedPoint
                            End If
                        End If

                    Else

                        data = New Dictionary(Of String, Object)

                        ' In renumbering mode a new vertex gets a prefixed new number; its
                        ' dictionary type is pointType and the 9161 entry is the 5882 text.
                        If ct = True Then
                            If cf.IsExistNewBlock(points, nextNewNumber) Then
                                DiskScope.ShiftIntroNumbers(points, nextNewNumber, pointType)
                            End If
                            vertex.number = SolutionStream.BatchBuildCommand(3104) + nextNewNumber.ToString
                            data.Add(SolutionStream.BatchBuildCommand(9119), pointType)
                            data.Add(SolutionStream.BatchBuildCommand(9161), SolutionStream.BatchBuildCommand(5882))
                            If curParcel.XdataParcelPointString = "" Then
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + pointLayer + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + pointType.ToString + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + cq(4).ToString + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + SolutionStream.BatchBuildCommand(9815)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + styleName
                            End If

                            If firstNew = -1 Then
                                firstNew = nextNewNumber
                            End If

                            nextNewNumber = nextNewNumber + 1
                        Else

                            If numberType <> 0 And numberType <> 1 Then
                                If ViewStack.BatchBuildCommand(points, nextOldNumber, numberType) Then
                                    DiskScope.ShiftPointNumbers(points, nextOldNumber, numberType)
                                End If
                            ElseIf numberType = 0 Or numberType = 1 Then
                                ' For types 0 and 1 the old counter jumps to
                                ' DiskScope.GetFirstFreeNumber, so gaps in the existing numbers
                                ' are filled first.
                                nextOldNumber = DiskScope.GetFirstFreeNumber(points)
                            End If

                            vertex.number = nextOldNumber.ToString
                            vertex.Type = numberType.ToString
                            data.Add(SolutionStream.BatchBuildCommand(9161), SolutionStream.BatchBuildCommand(5885))
                            data.Add(SolutionStream.BatchBuildCommand(9119), numberType)
                            If curParcel.XdataParcelPointString = "" Then
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + pointLayer + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + numberType.ToString + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + cq(4).ToString + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + SolutionStream.BatchBuildCommand(9820)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + styleName
                            End If

                            If firstOld = -1 Then
                                firstOld = nextOldNumber
                            End If

                            nextOldNumber = nextOldNumber + 1
                        End If

                        vertex.isRenamed = True
                        vertex.isModified = True
                        data.Add(SolutionStream.BatchBuildCommand(9100), pointLayer)
                        data.Add(SolutionStream.BatchBuildCommand(9138), cq(4).ToString)
                        data.Add(SolutionStream.BatchBuildCommand(9170), styleName)
                        vertex.dictForUpdate = data
                        pointCounter = pointCounter + 1
                        ' Adding the planned point to the list lets a later parcel that shares
                        ' this vertex find it instead of numbering it again.
                        points.Add(vertex)
                    End If
                Next

                ' The tail appends firstOld, firstNew and the FormatSelection flag, each after the
                ' 1142 text. A parcel with only old points starting at 12 ends in 12, then -1,
                ' then False.
                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + SolutionStream.BatchBuildCommand(1142) + firstOld.ToString + SolutionStream.BatchBuildCommand(1142) + firstNew.ToString

                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + SolutionStream.BatchBuildCommand(1142) + (tabForm.FormatSelection.Checked = True And tabForm.FormatSelection.Enabled = True).ToString

                ProcessPending()

                ' Sub-parcels continue with the same ByRef counters, so their numbers follow on
                ' from the parent's.
                If curParcel.IntroParcels.Count > 0 Then
                    BatchBuildCommand(curParcel.IntroParcels, styleName, pointCounter, progressText, progressTotal, progressValue, points, tabForm, nextOldNumber, nextNewNumber)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Numbering that creates point blocks straight away and keeps existing points. The first
        ''' existing old and new numbers set firstOld and firstNew. Blocks made for each parcel are added
        ''' to the cq(0) group when that parcel is done.
        ''' </summary>
        Sub UncheckAspect(ByRef parcels As List(Of Parcel), ByVal styleName As String, ByRef pointCounter As Integer, ByVal progressText As String, ByVal progressTotal As Long, ByRef progressValue As Long, ByRef points As List(Of MyPoint3d), ByVal tabForm As frmTabOrder)
            Dim groupName As String
            Dim parcelIndex As Integer
            Dim vertexIndex As Integer
            Dim pointType As Integer
            Dim foundNew As Boolean
            Dim curParcel As New Parcel()
            Dim vertex As MyPoint3d
            Dim newNumber As Long
            Dim oldNumber As Long
            Dim pointLayer As String
            Dim startNumber As Integer
            Dim newIds As List(Of ObjectId)
            Dim firstNew As Integer
            Dim firstOld As Integer
            Dim firstPoint As Boolean
            Dim index As Integer
            Dim existing As MyPoint3d
            Dim firstFound As MyPoint3d
            Dim nullId As ObjectId

            groupName = cq(0)

            foundNew = False

            Dim isGroupReady As Boolean = FuncForGroup.IsGroup(groupName)
            pointType = cq(49)
            If tabForm.UncheckAspect.SelectedIndex = 5 Then
                pointType = 2
            End If
            If tabForm.UncheckAspect.SelectedIndex = 6 Then
                pointType = 3
            End If

            If tabForm.UncheckAspect.SelectedIndex = 2 Then
                pointType = 0
            End If

            If tabForm.FormatSelection.Enabled = True And tabForm.FormatSelection.Checked = True Then
                pointType = 0
            End If

            pointLayer = cq(12)
            AssemblyQueue.BatchBuildCommand(pointLayer)
            DatabaseQueue.BatchBuildCommand(True)
            startNumber = 1
            Try
                startNumber = Convert.ToInt32(tabForm.CleanSymbol.Text)
            Catch ex As Exception

            End Try
            ' Blocks created for a parcel are collected in newIds and join the point group once
            ' that parcel is done.
            For parcelIndex = 0 To parcels.Count - 1
                newIds = New List(Of ObjectId)
                curParcel = parcels(parcelIndex)
                firstPoint = True
                firstOld = -1
                firstNew = -1
                For vertexIndex = 0 To curParcel.AllPoints.Count - 1
                    ProcessPending()
                    vertex = curParcel.Point(vertexIndex)
                    index = CInt(cf.IndexPointWithParent(points, vertex))
                    ConnectionDictionary.BatchBuildCommand(progressText, 0, progressTotal, progressValue)
                    If ConnectionDictionary.UserExited = True Then Exit Sub

                    progressValue = progressValue + 1

                    ' An existing point at the vertex is kept; it only feeds the parcel's point
                    ' string and the first old and new numbers.
                    If index <> -1 Then
                        If curParcel.XdataParcelPointString = "" Then
                            existing = points(index)
                            curParcel.XdataParcelPointString = pointLayer + SolutionStream.BatchBuildCommand(1142) + DatabaseQueue.BatchBuildCommand(CType(existing.Objec, ObjectId))
                        End If
                        If firstOld = -1 Or firstNew = -1 Then

                            firstFound = points(index)

                            If firstOld = -1 And ViewStack.ParseNumber(firstFound.number) <> 0 Then
                                firstOld = Convert.ToInt32(firstFound.number)
                            End If

                            If firstNew = -1 And ViewStack.ParseNumber(firstFound.number) = 0 Then
                                firstNew = cf.GetNumberWithoutPref(firstFound.number)
                            End If
                        End If
                    Else
                        If ct = True Then
                            ' The first new vertex of each parcel asks cf.NewPointStartNumb again.
                            ' Later ones count up and first shift any block that already holds the
                            ' number.
                            If firstPoint = True Then

                                newNumber = Convert.ToInt32(cf.NewPointStartNumb(points))

                                firstPoint = False
                            Else

                                newNumber = newNumber + 1

                                If cf.IsExistNewBlock(points, newNumber) Then
                                    DatabaseQueue.BatchBuildCommand(points, newNumber)
                                End If
                            End If

                            vertex.Objec = DatabaseQueue.BatchBuildCommand(vertex, pointLayer, pointType, SolutionStream.BatchBuildCommand(3104) + newNumber.ToString, vertex.x.ToString, vertex.y.ToString, "", "", cq(4).ToString, "", "", SolutionStream.BatchBuildCommand(5882), styleName, pointType.ToString, "", "", "")

                            If curParcel.XdataParcelPointString = "" Then
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + pointLayer + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + pointType.ToString + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + cq(4).ToString + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + SolutionStream.BatchBuildCommand(9815)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + styleName
                            End If

                            If firstNew = -1 Then
                                firstNew = CInt(newNumber)
                            End If

                            vertex.number = SolutionStream.BatchBuildCommand(3104) + newNumber.ToString
                            newIds.Add(CType(vertex.Objec, ObjectId))

                            pointCounter = pointCounter + 1
                        Else
                            ' With a filled, enabled CleanSymbol the requested start goes to
                            ' cf.OldPointStartNumb and then advances by one for each old point.
                            ' Each recursive call reads the box again, so sub-parcels restart from
                            ' its value.
                            If tabForm.CleanSymbol.Enabled = True And tabForm.CleanSymbol.Text <> "" Then

                                oldNumber = Convert.ToInt32(cf.OldPointStartNumb(points, pointType, foundNew, startNumber, tabForm.GenerateClient.Checked))

                                startNumber = startNumber + 1
                            Else
                                oldNumber = Convert.ToInt32(cf.OldPointStartNumb(points, pointType, foundNew, 1, False))
                            End If

                            ' Old-style blocks also receive the vertex's ParentObject text as the
                            ' last argument; new-style blocks get an empty string there.
                            vertex.Objec = DatabaseQueue.BatchBuildCommand(vertex, pointLayer, pointType, oldNumber.ToString, vertex.x.ToString, vertex.y.ToString, "", "", cq(4).ToString, "", "", SolutionStream.BatchBuildCommand(5885), styleName, pointType.ToString, "", "", vertex.ParentObject.ToString)

                            vertex.number = oldNumber.ToString
                            If curParcel.XdataParcelPointString = "" Then
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + pointLayer + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + pointType.ToString + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + cq(4).ToString + SolutionStream.BatchBuildCommand(1142)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + SolutionStream.BatchBuildCommand(9820)
                                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + styleName
                            End If

                            If firstOld = -1 Then
                                firstOld = CInt(oldNumber)
                            End If

                            vertex.Type = pointType.ToString

                            newIds.Add(CType(vertex.Objec, ObjectId))

                            pointCounter = pointCounter + 1
                        End If
                        ' The vertex is appended with its new object and number, so a shared
                        ' vertex in a later parcel finds it and is not drawn twice.
                        points.Add(vertex)
                    End If
                Next

                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + SolutionStream.BatchBuildCommand(1142) + firstOld.ToString + SolutionStream.BatchBuildCommand(1142) + firstNew.ToString

                curParcel.XdataParcelPointString = curParcel.XdataParcelPointString + SolutionStream.BatchBuildCommand(1142) + (tabForm.FormatSelection.Checked = True And tabForm.FormatSelection.Enabled = True).ToString

                ProcessPending()

                FuncForGroup.AddObjsToGrp(groupName, newIds, nullId)

                If curParcel.IntroParcels.Count > 0 Then
                    UncheckAspect(curParcel.IntroParcels, styleName, pointCounter, progressText, progressTotal, progressValue, points, tabForm)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Named constants 0 to 7, each value used once. idPosition, categoryCount, variableSet and
        ''' managerHandle have different values here than the module constants of the same names.
        ''' </summary>
        Public Class RegistryInfo
            Public Const userData As Integer = 0
            Public Const pathDisposed As Integer = 1
            Public Const syncObjectSet As Integer = 2
            Public Const pathCache As Integer = 3
            Public Const idPosition As Integer = 5
            Public Const categoryCount As Integer = 6
            Public Const variableSet As Integer = 7
            Public Const managerHandle As Integer = 4
        End Class
    End Module
End Namespace
