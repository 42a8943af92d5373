' Adds five commands to the MenuHelper module. One labels the vertices of picked entities with
' looked-up numbers, optional coordinate texts with leader and pointer lines, and circles. One
' places an MText per picked shape from its extended data. One covers a selection with a 10 by 10
' grid of named cells, and two only open dialogs. All five check registration first; the first
' three then check MenuSettings.BatchBuildCommand() and write through transactions on the active
' document's model space. The BatchBuildCommand overloads below hold their shared steps:
' coordinate lookup, vertex flattening, number lookup, a marker, and a label point found from
' vertical segment crossings.
Imports DaldaTor
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput

Namespace CyroLia.c
Partial Module MenuHelper
#Region "批量放码"

    ''' <summary>
    ''' Runs in phases: gate checks, then parameter reads and two yes/no prompts, then loading the
    ''' numbered points from group cq(0), then indexing what group cq(50) already holds, then a pass
    ''' over every vertex of every picked entity. The index lists (codeTexts, coordTexts,
    ''' leaderLines, pointerLines, circlePts) are keyed by the vertex coordinates stored in each
    ''' object's extended data. Running again over the same vertices therefore updates or skips
    ''' existing objects instead of stacking new ones. New ids collect in newIds and are grouped
    ''' only when the whole pass ends without a cancel.
    ''' </summary>
    Public Sub BatchBuildCommand()
        Dim vertexMax As Long
        Dim isClosed As Boolean
        Dim pointType As Integer
        Dim textAttach As AttachmentPoint
        Dim risItemId As ObjectId
        ' Without registration, the form returned by cf.frmRegistrationShow is shown modally and
        ' nothing else runs.
        If Not NetworkToken.cf.IsRegist() Then
            Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            Exit Sub
        End If
        Dim housePoints As List(Of MyPoint3d), housePointsCopy As List(Of MyPoint3d)
        Dim angle As Double
        Dim addLabel As Boolean
        Dim groupIds As List(Of ObjectId)
        Dim groupName As String
        Dim labelPt(2) As Double
        Dim hasParcel As Boolean
        Dim basePt(2) As Double
        Dim db As Database
        Dim boxMargin As Double, offsetDist As Double, labelDist As Double
        Dim doc As Document
        Dim dx1 As Double, dy1 As Double, dx2 As Double, dy2 As Double
        Dim idx As Integer
        Dim selGroupName As String
        Dim leaderLines As List(Of MyPoint3d), pointerLines As List(Of MyPoint3d), coordTexts As List(Of MyPoint3d)
        Dim fillCircle As Boolean
        Dim textHeight As Double
        Dim k As Integer
        Dim xdataValues As List(Of Object)
        Dim xdataTypes As List(Of Integer)
        Dim textPt(2) As Double
        Dim vv As DialogResult, vvDirection As DialogResult
        Dim v As Integer
        Dim minPt As Point3d
        Dim textWidth As Object
        Dim newIds As List(Of ObjectId)
        Dim groupNames As List(Of String)
        Dim extMax As Object, extMin As Object
        Dim Out_msg As String
        Dim circleCount As Integer, codeCount As Integer
        Dim parcelNo As String = Nothing
        Dim coordText As String = ""
        Dim Manager As List(Of Parcel1)
        Dim boxPts(7) As Double
        Dim coords As New List(Of Double)
        ' Up to the house point read, an error jumps to ErrExit, which only closes the progress
        ' display. After the On Error Resume Next further down, a failing statement is skipped and
        ' the loops carry on.
        On Error GoTo ErrExit
        Dim circleRadius As Double
        Dim maxPt As Point3d
        Dim msgGroupName As String
        Dim selectReg As Boolean
        Dim foundId As ObjectId
        Dim layerName As String
        Dim pickSset As New List(Of ObjectId)
        ' MenuSettings.BatchBuildCommand() is asked twice. When it fails, the user may open
        ' frmParameter, and the second call decides whether to continue once that dialog closes.
        ' Answering No, or a second failure, ends the command before anything is read.
        If Not MenuSettings.BatchBuildCommand() Then
            vv = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(11102), MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If vv = DialogResult.Yes Then
                Application.ShowModalDialog(New frmParameter())
            Else
                Exit Sub
            End If
        End If
        If Not MenuSettings.BatchBuildCommand() Then Exit Sub

        Dim circlePts As List(Of MyPoint3d), codeTexts As List(Of MyPoint3d)
        Dim frmThis As frmSelObjProperty
        Dim n As Integer
        Dim ptCopy As MyPoint3d
        Dim ptTemp As MyPoint3d
        Dim ent As Entity
        Dim mtextObj As Object
        Dim zdCircle As Circle
        Dim zdLine As Line
        Dim GPOL As List(Of String)
        Dim psset As List(Of ObjectId)
        Dim parcelPts As List(Of MyPoint3d)
        Dim inParcel As Boolean
        Dim polyPts As List(Of MyPoint3d)
        Dim GPOL_1 As List(Of String)
        Dim ss_cl As List(Of ObjectId)
        Dim UnManagerB As List(Of Parcel1), ManagerB As List(Of Parcel1)
        Dim objOpen As Object
        Dim xdValues() As Object
        Dim xdTypes() As Integer
        Dim piVal As Double
        Dim bltbl As BlockTable
        Dim bltblrec As BlockTableRecord
        Dim coordMText As MText
        Dim coordItem As MyPoint3d
        Dim oldMText As MText
        Dim leaderItem As MyPoint3d
        Dim newLeader As Line, oldLeader As Line
        Dim pointerItem As MyPoint3d
        Dim newPointer As Line, oldPointer As Line
        Dim codeBt As BlockTable
        Dim codeMs As BlockTableRecord
        Dim codeItem As MyPoint3d
        Dim markOutside As Boolean
        Dim codeText As Object
        Dim pointIndex As Integer
        Dim boxLine As Polyline
        Dim circleBt As BlockTable
        Dim circleMs As BlockTableRecord
        Dim pointCircle As Circle
        Dim circleItem As MyPoint3d
        Dim circleHatch As Hatch
        Dim loopIds As ObjectIdCollection

        '获取参数
        groupName = NetworkToken.cq(50)
        ' An empty group name stops the command before any prompt, because both the scan of
        ' existing objects and the final AddObjsToGrp use this group.
        If groupName = "" Then
            MessageBox.Show(SolutionStream.BatchBuildCommand(11552), SolutionStream.BatchBuildCommand(11657), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        groupName = NetworkToken.cq(50)
        FuncForGroup.IsGroup(groupName)
        groupIds = New List(Of ObjectId)
        msgGroupName = NetworkToken.cq(5)
        textHeight = Convert.ToDouble(NetworkToken.ChangeMethod(NetworkToken.cq(8)))
        offsetDist = Convert.ToDouble(NetworkToken.ChangeMethod(NetworkToken.cq(7)))
        labelDist = Convert.ToDouble(NetworkToken.ChangeMethod(NetworkToken.cq(75)))
        circleRadius = Convert.ToDouble(NetworkToken.ChangeMethod(NetworkToken.cq(9)))
        fillCircle = CBool(NetworkToken.cq(10))
        layerName = NetworkToken.cq(6).ToString()
        ' AssemblyQueue.BatchBuildCommand gets the layer name before drawing starts. The
        ' coordinate texts, leader and pointer lines, boxes, circles and hatches below are all
        ' given this layer.
        AssemblyQueue.BatchBuildCommand(layerName)
        selGroupName = ""
        selectReg = False
        vv = MessageBox.Show(SolutionStream.BatchBuildCommand(11694) & MenuSettings.userData & SolutionStream.BatchBuildCommand(11751) & MenuSettings.userData & SolutionStream.BatchBuildCommand(11822) & msgGroupName, SolutionStream.BatchBuildCommand(11863), MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
        ' Only a Yes opens the selection form. Its checkbox sets selectReg, which later enables
        ' the per-entity check against groups cq(76) and cq(52). An empty selection or a No ends
        ' the command.
        If vv = DialogResult.Yes Then
            frmThis = New frmSelObjProperty()
            frmThis.Text = SolutionStream.BatchBuildCommand(9280)
            frmThis.IsClosedFind = False
            frmThis.IsUnClosedFind = False
            frmThis.IsCircle = True
            frmThis.chkLicvid.Visible = True
            Application.ShowModalDialog(frmThis)
            selectReg = frmThis.chkLicvid.Checked
            pickSset = frmThis.sset
            selGroupName = frmThis.ThisBgroupName
            frmThis.Close()
            If pickSset.Count = 0 Then Exit Sub
        Else
            Exit Sub
        End If
        ' vvDirection is read for each vertex. With No, the number text goes on the side that the
        ' offset test keeps inside a closed outline; with Yes, on the side it keeps outside.
        vvDirection = MessageBox.Show(SolutionStream.BatchBuildCommand(11948) & MenuSettings.userData & (SolutionStream.BatchBuildCommand(12055) + MenuSettings.userData + SolutionStream.BatchBuildCommand(12110)), SolutionStream.BatchBuildCommand(11863), MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
        '读入房屋编号点
        housePoints = New List(Of MyPoint3d)
        groupName = NetworkToken.cq(0)
        FuncForGroup.IsGroup(groupName)
        ' housePoints keeps the list as returned, and the per-vertex number lookup searches it.
        ' housePointsCopy holds the same points, with any ParentObject whose text is empty
        ' replaced by ObjectId.Null, and only goes to FunctionResolver.
        housePoints = DatabaseQueue.BatchBuildCommand(groupName, True)
        housePointsCopy = New List(Of MyPoint3d)
        For n = 0 To housePoints.Count - 1
            ptCopy = housePoints(n)
            If ptCopy.ParentObject.ToString() = "" Then
                ptCopy.ParentObject = ObjectId.Null
            End If
            housePointsCopy.Add(ptCopy)
        Next
        ' From here on, a failing statement is skipped instead of aborting. A bad index or a
        ' missing property inside the loops leaves the variable with its earlier value, and
        ' processing continues.
        On Error Resume Next

        ' groupName is set back to cq(50) after the house point read used cq(0). The final
        ' AddObjsToGrp relies on this, so new objects join the same group that is indexed here.
        groupName = NetworkToken.cq(50)
        FuncForGroup.IsGroup(groupName)
        groupIds = FuncForGroup.GetGroupSSet(groupName)
        circlePts = New List(Of MyPoint3d)
        codeTexts = New List(Of MyPoint3d)
        coordTexts = New List(Of MyPoint3d)
        leaderLines = New List(Of MyPoint3d)
        pointerLines = New List(Of MyPoint3d)
        xdataValues = New List(Of Object)
        xdataTypes = New List(Of Integer)
        doc = Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        ' One read pass sorts the group's members by type and extended data into the index lists.
        ' Each entry's x and y come from items 1 and 2 of that data, the vertex coordinates
        ' written by the creation code below, not from where the entity sits. Circles are the
        ' exception and use their centre.
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            For idx = 0 To groupIds.Count - 1
                ptTemp = New MyPoint3d
                ent = CType(trans.GetObject(groupIds(idx), OpenMode.ForRead), Entity)
                If TypeOf ent Is MText Then
                    mtextObj = ent
                    ptTemp.number = CStr(CallByName(mtextObj, SolutionStream.BatchBuildCommand(12165), CallType.Get))
                    ' An MText with data under the 12182 name becomes a number text entry.
                    ' Otherwise, its data under the 12195 name marks it as a coordinate text.
                    ' These are the same names written when the texts are created.
                    StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(12182), ent.ObjectId, xdataTypes, xdataValues)
                    If xdataValues.Count = 0 Then
                        StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(12195), ent.ObjectId, xdataTypes, xdataValues)
                        ptTemp.Objec = ent.ObjectId
                        ptTemp.x = CDbl(xdataValues(1))
                        ptTemp.y = CDbl(xdataValues(2))
                        coordTexts.Add(ptTemp)
                    Else
                        ' Number text entries keep the 12212 string in Objec instead of an id, the
                        ' same as entries added when a number text is created.
                        ptTemp.Objec = SolutionStream.BatchBuildCommand(12212)
                        ptTemp.x = CDbl(xdataValues(1))
                        ptTemp.y = CDbl(xdataValues(2))
                        codeTexts.Add(ptTemp)
                    End If
                ElseIf TypeOf ent Is Circle Then
                    zdCircle = CType(ent, Circle)
                    ' Circle entries likewise keep the 12229 string in Objec, which matches the
                    ' entries added for new circles.
                    ptTemp.Objec = SolutionStream.BatchBuildCommand(12229)
                    ptTemp.x = zdCircle.Center.Coordinate(0)
                    ptTemp.y = zdCircle.Center.Coordinate(1)
                    circlePts.Add(ptTemp)
                ElseIf TypeOf ent Is Line Then
                    zdLine = CType(ent, Line)
                    ptTemp.Objec = ent.ObjectId
                    ' Lines are sorted the same way: data under 12250 makes a leader entry,
                    ' otherwise data under 12279 makes a pointer entry. These match the names
                    ' written on new leader and pointer lines.
                    StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(12250), zdLine.ObjectId, xdataTypes, xdataValues)
                    If xdataValues.Count = 0 Then
                        StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(12279), ent.ObjectId, xdataTypes, xdataValues)
                        ptTemp.x = CDbl(xdataValues(1))
                        ptTemp.y = CDbl(xdataValues(2))
                        pointerLines.Add(ptTemp)
                    Else
                        ptTemp.x = CDbl(xdataValues(1))
                        ptTemp.y = CDbl(xdataValues(2))
                        leaderLines.Add(ptTemp)
                    End If
                End If
            Next
            ' The transaction only read objects; committing it changes nothing in the drawing.
            trans.Commit()
        End Using

        circleCount = 0
        codeCount = 0
        ' If UserExited is already set, the command ends here, before anything is drawn.
        If ConnectionDictionary.UserExited = True Then Exit Sub
        ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(12310) & (idx + 1).ToString() & SolutionStream.BatchBuildCommand(12393) & pickSset.Count.ToString(), 0, vertexMax)
        newIds = New List(Of ObjectId)
        groupNames = New List(Of String)
        groupNames.Add(NetworkToken.cq(76))
        groupNames.Add(NetworkToken.cq(52))
        ' hasParcel is set only when selectReg is on and at least one picked entity belongs to
        ' group cq(76) or cq(52). The search stops at the first such entity.
        hasParcel = False
        If selectReg Then
            For idx = 0 To pickSset.Count - 1
                GPOL = FuncForGroup.GetGroupNameFromId(pickSset(idx), groupNames)
                If GPOL.Count > 0 Then
                    hasParcel = True
                    Exit For
                End If
            Next
        End If
        Manager = New List(Of Parcel1)
        ' Manager is built once from the union of groups cq(25), cq(77) and cq(71). Distinct drops
        ' ids found in more than one group, so the per-entity step can compare a single entity's
        ' result against all of them.
        If hasParcel Then
            psset = New List(Of ObjectId)
            psset.AddRange(FuncForGroup.GetGroupSSet(NetworkToken.cq(25)))
            psset.AddRange(FuncForGroup.GetGroupSSet(NetworkToken.cq(77)))
            psset.AddRange(FuncForGroup.GetGroupSSet(NetworkToken.cq(71)))
            psset = psset.Distinct().ToList()
            Manager = FunctionResolver.BatchBuildCommand(psset, housePointsCopy)
        End If
        For idx = 0 To pickSset.Count - 1
            inParcel = False
            parcelPts = New List(Of MyPoint3d)
            ' For a picked entity in one of those groups, FunctionResolver builds its own Parcel1
            ' list. The first item is passed with Manager to FunctionResolver.UncheckAspect, and
            ' parcelPts is built from what that returns. inParcel then enables the outside test on
            ' each number text.
            If hasParcel Then
                GPOL_1 = FuncForGroup.GetGroupNameFromId(pickSset(idx), groupNames)
                If GPOL_1.Count > 0 Then
                    ManagerB = New List(Of Parcel1)
                    ss_cl = New List(Of ObjectId)
                    ss_cl.Add(pickSset(idx))
                    ManagerB = FunctionResolver.BatchBuildCommand(ss_cl, housePointsCopy)
                    UnManagerB = New List(Of Parcel1)
                    UnManagerB.AddRange(FunctionResolver.UncheckAspect(Manager, ManagerB(0)))
                    parcelPts = FunctionResolver.BatchBuildCommand(UnManagerB)
                    inParcel = True
                End If
            End If
            isClosed = False
            ' The property read by name decides isClosed. coords is cleared first because the
            ' flattening helper appends to it. vertexMax ends as the last index of coords, which
            ' is 2n - 1 for n vertices.
            Using transEnt As Transaction = db.TransactionManager.StartTransaction()
                objOpen = transEnt.GetObject(pickSset(idx), OpenMode.ForRead)
                If CBool(CallByName(objOpen, SolutionStream.BatchBuildCommand(10748), CallType.Get)) Then
                    isClosed = True
                End If
                coords.Clear()
                vertexMax = 0
                BatchBuildCommand(pickSset(idx), coords, vertexMax)
                transEnt.Commit()
            End Using
            polyPts = New List(Of MyPoint3d)
            ' polyPts is the outline that PointInPolygon tests when choosing which side of a
            ' vertex gets the text.
            polyPts = MenuSettings.BatchBuildCommand(pickSset(idx), "", False, 0)
            '循环输出点号，点位坐标
            For k = 0 To CInt(vertexMax) Step 2
                If k = 0 And isClosed Then
                    dx1 = coords(k) - coords(CInt(vertexMax - 1))
                    dy1 = coords(k + 1) - coords(CInt(vertexMax))
                    dx2 = coords(k + 2) - coords(k)
                    dy2 = coords(k + 3) - coords(k + 1)
                    angle = NetworkToken.ci.BisecAngle(dx1, dy1, dx2, dy2)
                    textPt(2) = 0
                ElseIf k = vertexMax - 1 And isClosed Then
                    dx1 = coords(k) - coords(k - 2)
                    dy1 = coords(k + 1) - coords(k - 1)
                    dx2 = coords(0) - coords(k)
                    dy2 = coords(1) - coords(k + 1)
                    angle = NetworkToken.ci.BisecAngle(dx1, dy1, dx2, dy2)
                    textPt(2) = 0
                ElseIf k = 0 And Not isClosed Then
                    dx1 = 0
                    dy1 = 0
                    dx2 = coords(k + 2) - coords(k)
                    dy2 = coords(k + 3) - coords(k + 1)
                    angle = NetworkToken.ci.BisecAngle(dx1, dy1, dx2, dy2)
                    textPt(2) = 0
                ElseIf k = vertexMax - 1 And Not isClosed Then
                    dx1 = coords(k) - coords(k - 2)
                    dy1 = coords(k + 1) - coords(k - 1)
                    dx2 = 0
                    dy2 = 0
                    angle = NetworkToken.ci.BisecAngle(dx1, dy1, dx2, dy2)
                    textPt(2) = 0
                Else
                    dx1 = coords(k) - coords(k - 2)
                    dy1 = coords(k + 1) - coords(k - 1)
                    dx2 = coords(k + 2) - coords(k)
                    dy2 = coords(k + 3) - coords(k + 1)
                    angle = NetworkToken.ci.BisecAngle(dx1, dy1, dx2, dy2)
                    textPt(2) = 0
                End If
                piVal = Math.PI
                ' With No, a trial point one unit back along the angle is tested. If that point
                ' lies outside a closed outline, the angle turns by pi. The number text at
                ' offsetDist and the label point at 2.5 times offsetDist then both fall inside.
                ' Example: angle 0.2 with the trial point outside becomes 0.2 + pi.
                If vvDirection = DialogResult.No Then
                    textPt(0) = coords(k) - Math.Cos(angle)
                    textPt(1) = coords(k + 1) - Math.Sin(angle)
                    If Not NetworkToken.cf.PointInPolygon(polyPts.ToArray(), textPt(0), textPt(1)) And isClosed Then
                        If angle >= Math.PI Then
                            angle -= Math.PI
                        Else
                            angle += Math.PI
                        End If
                    End If
                    textPt(0) = coords(k) - offsetDist * Math.Cos(angle)
                    textPt(1) = coords(k + 1) - offsetDist * Math.Sin(angle)
                    labelPt(0) = coords(k) - 2.5 * offsetDist * Math.Cos(angle)
                    labelPt(1) = coords(k + 1) - 2.5 * offsetDist * Math.Sin(angle)
                    ' The attachment depends on which of eight pi/4 sectors, centred on multiples
                    ' of pi/4, holds the angle. Because the text lies opposite the angle here, the
                    ' side of the text that faces the vertex becomes the anchor. Example: angle
                    ' pi/2 puts the text below the vertex and gives TopCenter.
                    If angle >= 15 * piVal / 8 Or angle < piVal / 8 Then
                        textAttach = AttachmentPoint.MiddleRight
                    ElseIf angle >= piVal / 8 And angle < 3 * piVal / 8 Then
                        textAttach = AttachmentPoint.TopRight
                    ElseIf angle >= 3 * piVal / 8 And angle < 5 * piVal / 8 Then
                        textAttach = AttachmentPoint.TopCenter
                    ElseIf angle >= 5 * piVal / 8 And angle < 7 * piVal / 8 Then
                        textAttach = AttachmentPoint.TopLeft
                    ElseIf angle >= 7 * piVal / 8 And angle < 9 * piVal / 8 Then
                        textAttach = AttachmentPoint.MiddleLeft
                    ElseIf angle >= 9 * piVal / 8 And angle < 11 * piVal / 8 Then
                        textAttach = AttachmentPoint.BottomLeft
                    ElseIf angle >= 11 * piVal / 8 And angle < 13 * piVal / 8 Then
                        textAttach = AttachmentPoint.BottomCenter
                    ElseIf angle >= 13 * piVal / 8 And angle < 15 * piVal / 8 Then
                        textAttach = AttachmentPoint.BottomRight
                    End If
                Else
                    ' With Yes, the trial point lies one unit forward. If it is inside a closed
                    ' outline, the angle turns by pi, so the text at offsetDist and the label
                    ' point at labelDist land outside.
                    textPt(0) = coords(k) + Math.Cos(angle)
                    textPt(1) = coords(k + 1) + Math.Sin(angle)
                    If NetworkToken.cf.PointInPolygon(polyPts.ToArray(), textPt(0), textPt(1)) And isClosed Then
                        If angle >= Math.PI Then
                            angle -= Math.PI
                        Else
                            angle += Math.PI
                        End If
                    End If
                    textPt(0) = coords(k) + offsetDist * Math.Cos(angle)
                    textPt(1) = coords(k + 1) + offsetDist * Math.Sin(angle)
                    labelPt(0) = coords(k) + labelDist * Math.Cos(angle)
                    labelPt(1) = coords(k + 1) + labelDist * Math.Sin(angle)
                    ' Here the text lies along the angle, so each sector takes the mirrored anchor
                    ' of the No case. Angle pi/2 puts the text above the vertex and gives
                    ' BottomCenter. Angles that match none of the listed sectors fall through to
                    ' MiddleLeft.
                    If angle >= 15 * piVal / 8 And angle < piVal / 8 Then
                        textAttach = AttachmentPoint.MiddleLeft
                    ElseIf angle >= piVal / 8 And angle < 3 * piVal / 8 Then
                        textAttach = AttachmentPoint.BottomLeft
                    ElseIf angle >= 3 * piVal / 8 And angle < 5 * piVal / 8 Then
                        textAttach = AttachmentPoint.BottomCenter
                    ElseIf angle >= 5 * piVal / 8 And angle < 7 * piVal / 8 Then
                        textAttach = AttachmentPoint.BottomRight
                    ElseIf angle >= 7 * piVal / 8 And angle < 9 * piVal / 8 Then
                        textAttach = AttachmentPoint.MiddleRight
                    ElseIf angle >= 9 * piVal / 8 And angle < 11 * piVal / 8 Then
                        textAttach = AttachmentPoint.TopRight
                    ElseIf angle >= 11 * piVal / 8 And angle < 13 * piVal / 8 Then
                        textAttach = AttachmentPoint.TopCenter
                    ElseIf angle >= 13 * piVal / 8 And angle < 15 * piVal / 8 Then
                        textAttach = AttachmentPoint.TopLeft
                    Else
                        textAttach = AttachmentPoint.MiddleLeft
                    End If
                End If
                ' The number lookup searches housePoints. When it returns the 1158 string, the
                ' vertex gets no text, label or circle, only the marker drawn inside the lookup.
                BatchBuildCommand(housePoints, coords(k), coords(k + 1), parcelNo, pointType)
                If parcelNo = SolutionStream.BatchBuildCommand(1158) Then
                    Continue For
                End If
                basePt(0) = coords(k)
                basePt(1) = coords(k + 1)
                basePt(2) = 0
                addLabel = True
                ' Each new object gets three extended data items: type 1001 with the application
                ' name in item 0, then two 1040 reals with the vertex x and y. Item 0 is switched
                ' per object kind before each write, which is what lets the scan at the top sort
                ' the objects again.
                xdValues = New Object(2) {}
                xdTypes = New Integer(2) {}
                ' addLabel is always True at this point, so this block runs for every numbered
                ' vertex.
                If addLabel Then
                    ' The coordinate text, leader and pointer are made only when cq(74) is true.
                    If CBool(NetworkToken.cq(74)) Then
                        '坐标文字及引线
                        Using transLabel As Transaction = db.TransactionManager.StartTransaction()
                            bltbl = CType(transLabel.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                            bltblrec = CType(transLabel.GetObject(bltbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                            ' The text holds the y coordinate first and the x coordinate second.
                            ' Each is formatted with the 12407 format string and a character
                            ' replacement, and preceded by the 12402 or 12416 string.
                            coordText = SolutionStream.BatchBuildCommand(12402) & basePt(1).ToString(SolutionStream.BatchBuildCommand(12407)).Replace(SolutionStream.BatchBuildCommand(8275), SolutionStream.BatchBuildCommand(3101)) & SolutionStream.BatchBuildCommand(12416) & basePt(0).ToString(SolutionStream.BatchBuildCommand(12407)).Replace(SolutionStream.BatchBuildCommand(8275), SolutionStream.BatchBuildCommand(3101))
                            ' An existing coordinate text is reused only when its number equals
                            ' this text and its stored vertex lies within 0.001 in both x and y.
                            ' It is not moved; only its extents are read, so that the lines below
                            ' fit it.
                            foundId = BatchBuildCommand(basePt, coordTexts, coordText)
                            xdTypes(0) = 1001
                            xdValues(0) = SolutionStream.BatchBuildCommand(12182)
                            xdTypes(1) = 1040
                            xdValues(1) = basePt(0)
                            xdTypes(2) = 1040
                            xdValues(2) = basePt(1)
                            If foundId = ObjectId.Null Then
                                coordMText = New MText()
                                coordItem = New MyPoint3d
                                ' The new text is first laid out at labelPt with the sector anchor
                                ' and a width equal to its own ActualWidth. Its extents are
                                ' measured before it is appended.
                                coordMText.SetDatabaseDefaults()
                                coordMText.Location = New Point3d(labelPt(0), labelPt(1), 0)
                                coordMText.TextHeight = textHeight
                                coordMText.Contents = coordText
                                textWidth = coordMText.ActualWidth
                                coordMText.Width = CDbl(textWidth)
                                coordMText.Layer = layerName
                                coordMText.Attachment = textAttach
                                minPt = coordMText.GeometricExtents.MinPoint
                                maxPt = coordMText.GeometricExtents.MaxPoint
                                bltblrec.AppendEntity(coordMText)
                                transLabel.AddNewlyCreatedDBObject(coordMText, True)
                                newIds.Add(coordMText.ObjectId)
                                xdValues(0) = SolutionStream.BatchBuildCommand(12195)
                                ' Extended data is written only after the text is appended and has
                                ' a database id, since StreamSet takes the ObjectId.
                                StreamSet.BatchBuildCommand(coordMText.ObjectId, xdTypes.ToList(), xdValues.ToList())
                                coordItem.Objec = coordMText.ObjectId
                                ' Location moves to the left end of the measured box at half its
                                ' height, with a MiddleLeft anchor. The anchor then sits at the
                                ' box edge that was just measured.
                                coordMText.Location = New Point3d(minPt.X, (maxPt.Y - minPt.Y) / 2 + minPt.Y, 0)
                                coordMText.Attachment = AttachmentPoint.MiddleLeft
                                coordItem.number = coordText
                                coordItem.x = basePt(0)
                                coordItem.y = basePt(1)
                                coordTexts.Add(coordItem)
                            Else
                                oldMText = CType(transLabel.GetObject(foundId, OpenMode.ForRead), MText)
                                minPt = oldMText.GeometricExtents.MinPoint
                                maxPt = oldMText.GeometricExtents.MaxPoint
                            End If
                            ' The leader is a horizontal line across the coordinate text's extents
                            ' at half their height, running from min x to max x. An existing
                            ' leader at this vertex is moved onto the same span. Afterwards minPt
                            ' and maxPt hold the leader's two ends for the pointer.
                            foundId = BatchBuildCommand(basePt, leaderLines, "")
                            If foundId = ObjectId.Null Then
                                newLeader = New Line()
                                leaderItem = New MyPoint3d
                                newLeader.SetDatabaseDefaults()
                                newLeader.Layer = layerName
                                newLeader.StartPoint = New Point3d(minPt.X, (maxPt.Y - minPt.Y) / 2 + minPt.Y, 0)
                                newLeader.EndPoint = New Point3d(maxPt.X, (maxPt.Y - minPt.Y) / 2 + minPt.Y, 0)
                                minPt = newLeader.StartPoint
                                maxPt = newLeader.EndPoint
                                bltblrec.AppendEntity(newLeader)
                                transLabel.AddNewlyCreatedDBObject(newLeader, True)
                                newIds.Add(newLeader.ObjectId)
                                xdValues(0) = SolutionStream.BatchBuildCommand(12250)
                                StreamSet.BatchBuildCommand(newLeader.ObjectId, xdTypes.ToList(), xdValues.ToList())
                                leaderItem.Objec = newLeader.ObjectId
                                leaderItem.x = basePt(0)
                                leaderItem.y = basePt(1)
                                leaderLines.Add(leaderItem)
                            Else
                                oldLeader = CType(transLabel.GetObject(foundId, OpenMode.ForWrite), Line)
                                oldLeader.StartPoint = New Point3d(minPt.X, (maxPt.Y - minPt.Y) / 2 + minPt.Y, 0)
                                oldLeader.EndPoint = New Point3d(maxPt.X, (maxPt.Y - minPt.Y) / 2 + minPt.Y, 0)
                                minPt = oldLeader.StartPoint
                                maxPt = oldLeader.EndPoint
                            End If
                            ' The pointer runs from the vertex to whichever leader end faces it.
                            ' When the leader starts to the right of the vertex (min x greater
                            ' than the vertex x), it ends at the left end; otherwise at the right
                            ' end. Example: vertex x 100 and a leader from 104 to 130 give an end
                            ' at 104.
                            foundId = BatchBuildCommand(basePt, pointerLines, "")
                            If foundId = ObjectId.Null Then
                                newPointer = New Line()
                                pointerItem = New MyPoint3d
                                newPointer.SetDatabaseDefaults()
                                newPointer.Layer = layerName
                                newPointer.StartPoint = New Point3d(basePt(0), basePt(1), 0)
                                bltblrec.AppendEntity(newPointer)
                                transLabel.AddNewlyCreatedDBObject(newPointer, True)
                                newIds.Add(newPointer.ObjectId)
                                xdValues(0) = SolutionStream.BatchBuildCommand(12279)
                                StreamSet.BatchBuildCommand(newPointer.ObjectId, xdTypes.ToList(), xdValues.ToList())
                                pointerItem.Objec = newPointer.ObjectId
                                If minPt.X > basePt(0) Then
                                    newPointer.EndPoint = minPt
                                Else
                                    newPointer.EndPoint = maxPt
                                End If
                                pointerItem.x = basePt(0)
                                pointerItem.y = basePt(1)
                                pointerLines.Add(pointerItem)
                            Else
                                oldPointer = CType(transLabel.GetObject(foundId, OpenMode.ForWrite), Line)
                                oldPointer.StartPoint = New Point3d(basePt(0), basePt(1), 0)
                                If minPt.X > basePt(0) Then
                                    oldPointer.EndPoint = minPt
                                Else
                                    oldPointer.EndPoint = maxPt
                                End If
                            End If
                            transLabel.Commit()
                        End Using
                    End If
                    '点号文字
                    If Not NetworkToken.cf.TextCircleExist(basePt, codeTexts, parcelNo) Then
                        xdTypes(0) = 1001
                        xdValues(0) = SolutionStream.BatchBuildCommand(12182)
                        xdTypes(1) = 1040
                        xdValues(1) = basePt(0)
                        xdTypes(2) = 1040
                        xdValues(2) = basePt(1)
                        Using transCode As Transaction = db.TransactionManager.StartTransaction()
                            codeBt = CType(transCode.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                            codeMs = CType(transCode.GetObject(codeBt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                            codeText = New MText()
                            codeItem = New MyPoint3d
                            CallByName(codeText, SolutionStream.BatchBuildCommand(12425), CallType.Method)
                            CallByName(codeText, SolutionStream.BatchBuildCommand(12464), CallType.Let, New Point3d(textPt(0), textPt(1), 0))
                            markOutside = False
                            ' In a grouped shape, a vertex that FunctionResolver.UncheckAspect
                            ' does not find in parcelPts (index -1) gets its number wrapped in the
                            ' 12481 and 12534 strings. Other vertices get the plain number.
                            If inParcel Then
                                Dim vertexPt As MyPoint3d = New MyPoint3d With {.x = coords(k), .y = coords(k + 1)}
                                pointIndex = CInt(FunctionResolver.UncheckAspect(parcelPts, vertexPt))
                                If pointIndex = -1 Then
                                    markOutside = True
                                End If
                            End If
                            If markOutside Then
                                CallByName(codeText, SolutionStream.BatchBuildCommand(12165), CallType.Let, SolutionStream.BatchBuildCommand(12481) & parcelNo & SolutionStream.BatchBuildCommand(12534))
                            Else
                                CallByName(codeText, SolutionStream.BatchBuildCommand(12165), CallType.Let, parcelNo)
                            End If
                            CallByName(codeText, SolutionStream.BatchBuildCommand(12537), CallType.Let, textHeight)
                            CallByName(codeText, SolutionStream.BatchBuildCommand(12558), CallType.Let, NetworkToken.cq(63))
                            textWidth = CallByName(codeText, SolutionStream.BatchBuildCommand(12587), CallType.Get)
                            CallByName(codeText, SolutionStream.BatchBuildCommand(12610), CallType.Let, textWidth)
                            CallByName(codeText, SolutionStream.BatchBuildCommand(12621), CallType.Let, layerName)
                            CallByName(codeText, SolutionStream.BatchBuildCommand(12632), CallType.Let, textAttach)
                            codeMs.AppendEntity(codeText)
                            transCode.AddNewlyCreatedDBObject(codeText, True)
                            ' The id is read back by name after AppendEntity. It is both recorded
                            ' for grouping and used as the target of the extended data write.
                            newIds.Add(CType(CallByName(codeText, SolutionStream.BatchBuildCommand(12653), CallType.Get), ObjectId))
                            StreamSet.BatchBuildCommand(CType(CallByName(codeText, SolutionStream.BatchBuildCommand(12653), CallType.Get), ObjectId), xdTypes.ToList(), xdValues.ToList())
                            codeItem.Objec = SolutionStream.BatchBuildCommand(12212)
                            ' The number kept in codeTexts is read back through one of two
                            ' properties. DeviceEditor.ec and DeviceEditor.ed choose which one.
                            If DeviceEditor.ec = 17 And DeviceEditor.ed = 0 Then
                                codeItem.number = CStr(CallByName(codeText, SolutionStream.BatchBuildCommand(12165), CallType.Get))
                            Else
                                codeItem.number = CStr(CallByName(codeText, SolutionStream.BatchBuildCommand(12670), CallType.Get))
                            End If
                            codeItem.x = basePt(0)
                            codeItem.y = basePt(1)
                            codeTexts.Add(codeItem)
                            ' Only vertices whose lookup gave pointType 0 get a closed four-vertex
                            ' box around the number text. The box is grown by textHeight / 2.5 on
                            ' each side, so textHeight 2.5 gives a margin of 1. The corners run
                            ' min-min, min-max, max-max, max-min.
                            If pointType = 0 Then
                                '点号外框
                                boxMargin = textHeight / 2.5
                                extMin = CallByName(CallByName(codeText, SolutionStream.BatchBuildCommand(12679), CallType.Get), SolutionStream.BatchBuildCommand(12712), CallType.Get)
                                extMax = CallByName(CallByName(codeText, SolutionStream.BatchBuildCommand(12679), CallType.Get), SolutionStream.BatchBuildCommand(12729), CallType.Get)
                                boxPts(0) = CDbl(extMin(0) - boxMargin)
                                boxPts(1) = CDbl(extMin(1) - boxMargin)
                                boxPts(2) = CDbl(extMin(0) - boxMargin)
                                boxPts(3) = CDbl(extMax(1) + boxMargin)
                                boxPts(4) = CDbl(extMax(0) + boxMargin)
                                boxPts(5) = CDbl(extMax(1) + boxMargin)
                                boxPts(6) = CDbl(extMax(0) + boxMargin)
                                boxPts(7) = CDbl(extMin(1) - boxMargin)
                                boxLine = New Polyline()
                                boxLine.SetDatabaseDefaults()
                                For v = 0 To 3
                                    boxLine.AddVertexAt(v, New Point2d(boxPts(2 * v), boxPts(2 * v + 1)), 0, 0, 0)
                                Next
                                boxLine.Layer = layerName
                                boxLine.Closed = True
                                codeMs.AppendEntity(boxLine)
                                transCode.AddNewlyCreatedDBObject(boxLine, True)
                            End If
                            ' codeCount counts only number texts created in this run, not ones
                            ' found already present.
                            codeCount = codeCount + 1
                            transCode.Commit()
                        End Using
                    End If
                    '点位圆圈
                    Using transCircle As Transaction = db.TransactionManager.StartTransaction()
                        circleBt = CType(transCircle.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                        circleMs = CType(transCircle.GetObject(circleBt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                        ' A circle is drawn only when none is indexed at this vertex. It goes into
                        ' circlePts at once, so later checks in the same run see it.
                        If Not NetworkToken.cf.TextCircleExist(basePt, circlePts, "") Then
                            circleItem = New MyPoint3d
                            pointCircle = New Circle()
                            pointCircle.SetDatabaseDefaults()
                            pointCircle.Radius = circleRadius
                            pointCircle.Center = New Point3d(basePt(0), basePt(1), 0)
                            pointCircle.Layer = layerName
                            circleMs.AppendEntity(pointCircle)
                            transCircle.AddNewlyCreatedDBObject(pointCircle, True)
                            newIds.Add(pointCircle.ObjectId)
                            circleItem.Objec = SolutionStream.BatchBuildCommand(12229)
                            circleItem.x = pointCircle.Center.Coordinate(0)
                            circleItem.y = pointCircle.Center.Coordinate(1)
                            circlePts.Add(circleItem)
                            ' Filled circles skip pointType 0, the boxed kind. The hatch is
                            ' appended to model space before its pattern and loop are set. Being
                            ' associative, it needs to be in the database to take the circle's id
                            ' as its outer boundary.
                            If fillCircle And Not (pointType = 0) Then
                                loopIds = New ObjectIdCollection()
                                loopIds.Add(pointCircle.ObjectId)
                                circleHatch = New Hatch()
                                circleMs.AppendEntity(circleHatch)
                                transCircle.AddNewlyCreatedDBObject(circleHatch, True)
                                circleHatch.SetDatabaseDefaults()
                                circleHatch.SetHatchPattern(HatchPatternType.PreDefined, SolutionStream.BatchBuildCommand(11541))
                                circleHatch.Associative = True
                                circleHatch.Layer = layerName
                                circleHatch.AppendLoop(HatchLoopTypes.Outermost, loopIds)
                                circleHatch.EvaluateHatch(True)
                                newIds.Add(circleHatch.ObjectId)
                            End If
                            ' circleCount counts only circles created in this run.
                            circleCount = circleCount + 1
                        End If
                        transCircle.Commit()
                    End Using
                End If
                ' Progress is reported per vertex, with a range of 0 to vertexMax + 1. A cancel
                ' returns at once: objects already committed stay in the drawing but are not added
                ' to the group.
                ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(12310) & CStr(idx + 1) & SolutionStream.BatchBuildCommand(12393) & CStr(pickSset.Count), 0, vertexMax + 1, k)
                If ConnectionDictionary.UserExited = True Then Exit Sub
            Next
        Next
        ' idx equals pickSset.Count after the loop, so the summary reports the number of picked
        ' entities next to the counts of new circles and number texts.
        FuncForGroup.AddObjsToGrp(groupName, newIds, risItemId)
        ConnectionDictionary.BatchBuildCommand()
        Out_msg = SolutionStream.BatchBuildCommand(10847) & CStr(idx) & MenuSettings.userData & SolutionStream.BatchBuildCommand(12746) & circleCount & MenuSettings.userData & SolutionStream.BatchBuildCommand(12785) & codeCount & MenuSettings.userData & SolutionStream.BatchBuildCommand(12844) & msgGroupName
        MessageBox.Show(Out_msg, SolutionStream.BatchBuildCommand(11863), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Exit Sub
' Reached only from errors raised before the On Error Resume Next; it closes the progress display
' and ends.
ErrExit:
        ConnectionDictionary.BatchBuildCommand()
    End Sub

    ''' <summary>
    ''' Returns the Objec of the first item whose x and y both lie within 0.001 of pt. When number
    ''' is not empty, the item's number must also be equal. Returns ObjectId.Null when nothing
    ''' matches. Example: an item at (100.0004, 50) matches pt (100, 50), but one at (100.002, 50)
    ''' does not. If NetworkToken.cp is still false after Connection.BatchBuildCommand, a
    ''' registration form is shown and Null is returned.
    ''' </summary>
    Private Function BatchBuildCommand(pt() As Double, items As List(Of MyPoint3d), number As String) As ObjectId
        If Not NetworkToken.cp Then Connection.BatchBuildCommand()
        Dim n As Long
        Dim found As ObjectId
        Dim item As MyPoint3d
        Dim vv As DialogResult
        If NetworkToken.cp Then
            found = ObjectId.Null
            On Error Resume Next
            If items.Count <> 0 Then
                For n = 0 To items.Count - 1
                    item = items(CInt(n))
                    If number <> "" Then
                        If item.number = number Then
                            If Math.Abs(item.x - pt(0)) < 0.001 Then
                                If Math.Abs(item.y - pt(1)) < 0.001 Then
                                    ' Objec is cast to ObjectId. In the shown calls, only
                                    ' coordinate text, leader and pointer lists are searched, and
                                    ' those store real ids in Objec.
                                    found = CType(item.Objec, ObjectId)
                                    Exit For
                                End If
                            End If
                        End If
                    ElseIf Math.Abs(item.x - pt(0)) < 0.001 Then
                        If Math.Abs(item.y - pt(1)) < 0.001 Then
                            found = CType(item.Objec, ObjectId)
                            Exit For
                        End If
                    End If
                Next
            End If
            BatchBuildCommand = found
            Exit Function
        End If
        Dim frm As New frmRegistration()
        vv = frm.ShowDialog()
        BatchBuildCommand = ObjectId.Null
    End Function

    ''' <summary>
    ''' Flattens an entity's vertices into coords as x, y pairs appended after whatever coords
    ''' already holds, then sets lastIndex to the last index of the whole list. A circle contributes
    ''' only its centre; other entities use the points from MenuSettings.BatchBuildCommand. The list
    ''' passes through the two-argument BatchBuildCommand with the entity id before flattening.
    ''' Example: a four-vertex outline on an empty list gives eight values and lastIndex 7.
    ''' </summary>
    Private Sub BatchBuildCommand(entId As ObjectId, ByRef coords As List(Of Double), ByRef lastIndex As Long)
        Dim cadappdb As Database
        Dim cadappdoc As Document
        Dim i As Integer
        Dim aa As List(Of MyPoint3d) = New List(Of MyPoint3d)
        On Error Resume Next
        cadappdoc = Application.DocumentManager.MdiActiveDocument
        cadappdb = cadappdoc.Database
        Using trans As Transaction = cadappdb.TransactionManager.StartTransaction()
            Dim bltobject As Entity = CType(trans.GetObject(entId, OpenMode.ForRead), Entity)
            Dim zdCircle As Circle
            If TypeOf bltobject Is Circle Then
                zdCircle = CType(bltobject, Circle)
                aa.Add(New MyPoint3d With {.x = zdCircle.Center.Coordinate(0), .y = zdCircle.Center.Coordinate(1)})
            Else
                aa = MenuSettings.BatchBuildCommand(entId, "", False, 0)
            End If
            BatchBuildCommand(aa, entId)
            For i = 0 To aa.Count - 1
                coords.Add(aa(i).x)
                coords.Add(aa(i).y)
            Next
            lastIndex = coords.Count - 1
            trans.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Finds every point in points at (px, py) through FindPointsAt and joins their numbers into
    ''' pointNo. pointType takes the Type of the last match.
    ''' </summary>
    Private Sub BatchBuildCommand(points As List(Of MyPoint3d), px As Double, py As Double, ByRef pointNo As String, ByRef pointType As Integer)
        Dim lastChar As String
        Dim aa(2) As Double
        Dim find As Boolean
        Dim j As Long
        Dim foundType As Integer
        Dim aan As List(Of MyPoint3d)
        Dim G6_r As String = ""
        On Error Resume Next
        MenuSettings.BatchBuildCommand()
        find = False
        aan = FindPointsAt(points, px, py)
        For j = 0 To aan.Count - 1
            Dim ZD_No_temp As MyPoint3d = aan(CInt(j))
            find = True
            aa(0) = ZD_No_temp.x
            aa(1) = ZD_No_temp.y
            ' The first number is followed by the 5897 string and each later one by the 8275
            ' string. After the loop, a trailing 8275 string becomes the 9256 string and a
            ' trailing 5897 string is dropped. One match therefore yields the bare number. Two
            ' matches yield: first number, 5897 string, second number, 9256 string.
            If G6_r = "" Then
                G6_r = ZD_No_temp.number & SolutionStream.BatchBuildCommand(5897)
            Else
                G6_r = G6_r & ZD_No_temp.number & SolutionStream.BatchBuildCommand(8275)
            End If
            foundType = ZD_No_temp.Type
        Next
        If find Then
            lastChar = Right(G6_r, 1)
            If lastChar = SolutionStream.BatchBuildCommand(8275) Then
                G6_r = Left(G6_r, Len(G6_r) - 1) & SolutionStream.BatchBuildCommand(9256)
            ElseIf lastChar = SolutionStream.BatchBuildCommand(5897) Then
                G6_r = Left(G6_r, Len(G6_r) - 1)
            End If
            pointNo = G6_r
            pointType = foundType
            Exit Sub
        End If
        ' With no match, pointNo becomes the 1158 string that the caller skips and pointType
        ' becomes 2. A marker in colour index 6 with the 12879 text is drawn at the vertex.
        pointNo = SolutionStream.BatchBuildCommand(1158)
        pointType = 2
        aa(0) = px
        aa(1) = py
        BatchBuildCommand(aa, 6, SolutionStream.BatchBuildCommand(12879))
    End Sub

    ''' <summary>
    ''' Draws a marker: a circle of radius cq(3) centred on pt, and a DBText of height cq(2) one
    ''' unit to its right, both in colorIndex. They are committed in their own transaction. pt(0) is
    ''' increased in place, so the caller's array ends with x + 1. An error before the commit leaves
    ''' nothing drawn.
    ''' </summary>
    Public Sub BatchBuildCommand(pt() As Double, colorIndex As Object, text As String)
        On Error GoTo Catchexit
        Dim cadappdb As Database
        Dim cadappdoc As Document = Application.DocumentManager.MdiActiveDocument
        cadappdb = cadappdoc.Database
        Using trans As Transaction = cadappdb.TransactionManager.StartTransaction()
            Dim bltblt As BlockTable = CType(trans.GetObject(cadappdb.BlockTableId, OpenMode.ForRead), BlockTable)
            Dim bltblrc As BlockTableRecord = CType(trans.GetObject(bltblt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
            Dim bltciclec As Circle = New Circle()
            bltciclec.SetDatabaseDefaults()
            bltciclec.ColorIndex = CInt(colorIndex)
            Dim b22 As Double
            Dim bltDBTEXT As DBText
            bltciclec.Radius = Convert.ToDouble(NetworkToken.ChangeMethod(NetworkToken.cq(3)))
            bltciclec.Center = New Point3d(pt(0), pt(1), 0)
            bltblrc.AppendEntity(bltciclec)
            trans.AddNewlyCreatedDBObject(bltciclec, True)
            bltDBTEXT = New DBText()
            bltDBTEXT.SetDatabaseDefaults()
            b22 = Convert.ToDouble(NetworkToken.ChangeMethod(NetworkToken.cq(2)))
            pt(0) = pt(0) + 1
            bltDBTEXT.Position = New Point3d(pt(0), pt(1), 0)
            bltDBTEXT.Height = b22
            bltDBTEXT.TextString = text
            bltDBTEXT.ColorIndex = CInt(colorIndex)
            bltblrc.AppendEntity(bltDBTEXT)
            trans.AddNewlyCreatedDBObject(bltDBTEXT, True)
            trans.Commit()
        End Using
Catchexit:
    End Sub

    ''' <summary>
    ''' Places one MiddleCenter MText per picked shape, built from that shape's extended data under
    ''' the 5611 name. Its position comes from the BatchBuildCommand overload that takes atMinX.
    ''' Each new id goes to AddObjsToGrp for group cq(53) as soon as its transaction ends. Shapes
    ''' whose data has fewer than 22 items get no text.
    ''' </summary>
    Public Sub UncheckAspect()
        Dim textId As ObjectId
        If Not NetworkToken.cf.IsRegist() Then
            Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            Exit Sub
        End If
        Dim groupName As String
        Dim atMinX As Boolean
        Dim xdata(25) As Object
        Dim xdataValues As List(Of Object)
        Dim xdataTypes As List(Of Integer)
        Dim db As Database
        Dim doc As Document
        Dim idx As Integer
        Dim frmThis As frmSelObjProperty
        Dim textHeight As Double
        Dim cnt As Integer
        Dim vv As DialogResult
        Dim Out_msg As String, msgGroupName As String, layerName As String, parcelText As String
        Dim pickSset As New List(Of ObjectId)
        xdataTypes = New List(Of Integer)
        xdataValues = New List(Of Object)
        Dim mtext As MText = Nothing
        ' As in the batch command, a failed settings check offers frmParameter, and a second
        ' failure ends the command.
        If Not MenuSettings.BatchBuildCommand() Then
            vv = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(11102), MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If vv <> DialogResult.Yes Then
                Exit Sub
            End If
            Application.ShowModalDialog(New frmParameter())
        End If
        If Not MenuSettings.BatchBuildCommand() Then Exit Sub
        Dim widthChars As Double
        Dim labelPos As MyPoint3d
        Dim bt As BlockTable
        Dim ms As BlockTableRecord
        Dim areaValue As Double
        msgGroupName = NetworkToken.cq(5)
        textHeight = Convert.ToDouble(NetworkToken.ChangeMethod(NetworkToken.cq(46)))
        frmThis = New frmSelObjProperty()
        frmThis.Text = SolutionStream.BatchBuildCommand(12910)
        frmThis.IsClosedFind = True
        frmThis.IsUnClosedFind = True
        frmThis.IsCircle = True
        Application.ShowModalDialog(frmThis)
        pickSset = frmThis.sset
        frmThis.Close()
        If pickSset.Count = 0 Then Exit Sub
        ' Yes sets atMinX to False, which places the text at a point found from the shape's
        ' extents and edges. No places it at the vertex returned through GetNumPointMinX.
        vv = MessageBox.Show(SolutionStream.BatchBuildCommand(12979) & MenuSettings.userData & SolutionStream.BatchBuildCommand(13058) & MenuSettings.userData & SolutionStream.BatchBuildCommand(13147) & MenuSettings.userData & MenuSettings.userData & SolutionStream.BatchBuildCommand(13212) & MenuSettings.userData & SolutionStream.BatchBuildCommand(13279), SolutionStream.BatchBuildCommand(13366), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If vv = DialogResult.Yes Then
            atMinX = False
        Else
            atMinX = True
        End If
        doc = Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        layerName = NetworkToken.cq(64).ToString()
        ' The labels go on layer cq(64), which is handed to AssemblyQueue.BatchBuildCommand before
        ' the loop.
        AssemblyQueue.BatchBuildCommand(layerName)
        If ConnectionDictionary.UserExited = True Then Exit Sub
        ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(13457), 0, pickSset.Count - 1)
        groupName = NetworkToken.cq(53)
        FuncForGroup.IsGroup(groupName)
        For idx = 0 To pickSset.Count - 1
            Try
                labelPos = BatchBuildCommand(pickSset(idx), atMinX)
                StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), pickSset(idx), xdataTypes, xdataValues)
                ' cnt ends equal to xdataTypes.Count, so the cnt >= 22 test means at least 22
                ' items were read.
                For cnt = 0 To xdataTypes.Count - 1
                    xdata(cnt) = xdataValues(cnt)
                Next
                If cnt >= 22 Then
                    ' When item 8 equals 1, item 10 supplies the text; otherwise item 21 does. The
                    ' result then passes through GetParcelString with cq(65).
                    If xdata(8) = 1 Then
                        parcelText = CStr(xdata(10))
                    Else
                        parcelText = CStr(xdata(21))
                    End If
                    parcelText = NetworkToken.cg.GetParcelString(parcelText, CStr(Convert.ToBoolean(NetworkToken.cq(65))))
                    ' widthChars starts at the text length minus one, and the MText width becomes
                    ' widthChars * textHeight. Example: a 5-character text at height 2 gives width
                    ' 8.
                    widthChars = parcelText.Length - 1
                    textId = ObjectId.Null
                    Using trans As Transaction = db.TransactionManager.StartTransaction()
                        Try
                            If parcelText <> "" Then
                                bt = CType(trans.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                                ms = CType(trans.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                                ' The area is item 13, or item 12 when item 13 is zero.
                                areaValue = CDbl(If(xdata(13) = 0.0, xdata(12), xdata(13)))
                                ' When cq(61) is true and either item 20 or the area is non-zero,
                                ' the area is appended. A text containing both the 5897 and 9256
                                ' strings gets item 20, the 5897 string, the rounded area and the
                                ' 9256 string. Math.Round rounds halves to even, so 122.5 shows as
                                ' 122. widthChars grows to cover both numbers: item 20 of 5 and
                                ' area 123.4 give 0 + 2 + 2 = 4.
                                If NetworkToken.cq(61) = True And (xdata(20) <> 0 Or areaValue <> 0) Then
                                    If parcelText.Contains(SolutionStream.BatchBuildCommand(5897)) And parcelText.Contains(SolutionStream.BatchBuildCommand(9256)) Then
                                        parcelText = SolutionStream.BatchBuildCommand(13528) & parcelText & SolutionStream.BatchBuildCommand(13535) & xdata(20).ToString() & SolutionStream.BatchBuildCommand(5897) & Math.Round(areaValue).ToString() & SolutionStream.BatchBuildCommand(9256)
                                        If widthChars < (xdata(20).ToString().Length - 1) + (Math.Round(areaValue).ToString().Length - 1) + 2 Then
                                            widthChars = (xdata(20).ToString().Length - 1) + (Math.Round(areaValue).ToString().Length - 1) + 2
                                        End If
                                    Else
                                        ' Otherwise, the unrounded area follows the text, and
                                        ' widthChars is raised to its length less one when that is
                                        ' larger.
                                        parcelText = SolutionStream.BatchBuildCommand(13528) & parcelText & SolutionStream.BatchBuildCommand(13535) & areaValue.ToString()
                                        If widthChars < areaValue.ToString().Length - 1 Then
                                            widthChars = areaValue.ToString().Length - 1
                                        End If
                                    End If
                                End If
                                mtext = New MText()
                                mtext.SetDatabaseDefaults()
                                mtext.Location = New Point3d(labelPos.x, labelPos.y, 0)
                                mtext.TextHeight = textHeight
                                mtext.Contents = parcelText
                                mtext.BackgroundFill = CBool(NetworkToken.cq(62))
                                mtext.Width = widthChars * textHeight
                                mtext.Layer = layerName
                                mtext.Attachment = AttachmentPoint.MiddleCenter
                                ms.AppendEntity(mtext)
                                trans.AddNewlyCreatedDBObject(mtext, True)
                                textId = mtext.ObjectId
                            End If
                            trans.Commit()
                        Catch ex As Exception
                            ' A failure while building the text leaves textId Null. The
                            ' transaction is disposed uncommitted, so nothing from this shape
                            ' stays in the drawing.
                            textId = ObjectId.Null
                        End Try
                    End Using
                    FuncForGroup.AddObjsToGrp(groupName, Nothing, textId)
                End If
            Catch ex As Teigha.Runtime.Exception
            End Try
            ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(13457), 0, pickSset.Count - 1, idx)
            If ConnectionDictionary.UserExited = True Then Exit Sub
        Next
        ConnectionDictionary.BatchBuildCommand()
        Out_msg = SolutionStream.BatchBuildCommand(10847) & CStr(idx) & MenuSettings.userData & SolutionStream.BatchBuildCommand(12844) & msgGroupName
        MessageBox.Show(Out_msg, SolutionStream.BatchBuildCommand(11863), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ConnectionDictionary.BatchBuildCommand()
    End Sub

    ''' <summary>
    ''' Returns the label point for a shape. When atMinX is set or the outline has fewer than 3
    ''' points, it returns the result of UncheckAspect: the min-x vertex or the extents centre.
    ''' Otherwise it returns a point on the vertical line through the extents centre, found by the
    ''' edge overload below. inside records whether the starting point lies in the outline, and that
    ''' decides which midpoint rule the overload uses.
    ''' </summary>
    Public Function BatchBuildCommand(entId As ObjectId, atMinX As Boolean) As MyPoint3d
        Dim result As MyPoint3d
        Dim edges As List(Of MyLine)
        Dim db As Database
        Dim doc As Document
        Dim inside As Boolean
        Dim polyPts As List(Of MyPoint3d) = New List(Of MyPoint3d)
        edges = New List(Of MyLine)
        polyPts = MenuSettings.BatchBuildCommand(entId, "", False, 0)
        Dim startPt As MyPoint3d = UncheckAspect(entId, atMinX)
        inside = NetworkToken.cf.PointInPolygon(polyPts.ToArray(), startPt.x, startPt.y)
        If atMinX Or polyPts.Count < 3 Then
            Return startPt
        End If
        Dim t As Integer
        Dim minPt As Point3d, maxPt As Point3d
        ' The outline is closed by repeating the first point when the last one differs, so the
        ' edge list includes the closing edge. n distinct points give n edges.
        If polyPts(0).x <> polyPts(polyPts.Count - 1).x Or polyPts(0).y <> polyPts(polyPts.Count - 1).y Then
            polyPts.Add(polyPts(0))
        End If
        For t = 0 To polyPts.Count - 2
            edges.Add(New MyLine With {.StartPoint = polyPts(t), .EndPoint = polyPts(t + 1)})
        Next
        result = New MyPoint3d
        doc = Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            Dim ent As Entity = CType(trans.GetObject(entId, OpenMode.ForRead), Entity)
            minPt = ent.GeometricExtents.MinPoint
            maxPt = ent.GeometricExtents.MaxPoint
            result = New MyPoint3d With {.x = (maxPt.X + minPt.X) / 2, .y = (maxPt.Y + minPt.Y) / 2}
            trans.Commit()
        End Using
        result = BatchBuildCommand(edges, entId, result, inside)
        Return result
    End Function

    ''' <summary>
    ''' Casts a vertical segment from center up to 10 units above the extents, and one from 10 units
    ''' below up to center, and intersects both with every edge. Inside the outline, the result lies
    ''' midway between the nearest hit above and the nearest below: center y 50 with hits at 80 and
    ''' 10 gives y 45. Outside, the nearer of those two hits is taken, then the hit on the same side
    ''' closest to it, and their midpoint is returned. Example: hits above at 60 and 90 give y 75.
    ''' </summary>
    Private Function BatchBuildCommand(edges As List(Of MyLine), entId As ObjectId, center As MyPoint3d, inside As Boolean) As MyPoint3d
        Dim upHits As List(Of MyPoint3d), downHits As List(Of MyPoint3d)
        Dim db As Database
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim upNear As MyPoint3d, downNear As MyPoint3d
        Dim upLine As MyLine = New MyLine
        Dim downLine As MyLine = New MyLine
        Dim minDist As Double
        Dim removeIdx As Integer
        Dim topPt As MyPoint3d, bottomPt As MyPoint3d
        Dim hit As MyPoint3d
        Dim maxPt As Point3d, minPt As Point3d
        Dim k As Integer
        Dim upMin As Double, dist As Double
        Dim nearList As List(Of MyPoint3d)
        Dim basePt As MyPoint3d
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            Dim ent As Entity = CType(trans.GetObject(entId, OpenMode.ForRead), Entity)
            minPt = ent.GeometricExtents.MinPoint
            maxPt = ent.GeometricExtents.MaxPoint
            ' The 10-unit overshoot makes both segments reach past every edge, so crossings right
            ' at the top or bottom of the extents are still found.
            topPt = New MyPoint3d With {.x = center.x, .y = maxPt.Y + 10}
            bottomPt = New MyPoint3d With {.x = center.x, .y = minPt.Y - 10}
            upLine = New MyLine With {.StartPoint = center, .EndPoint = topPt}
            downLine = New MyLine With {.StartPoint = bottomPt, .EndPoint = center}
            trans.Commit()
        End Using
        upHits = New List(Of MyPoint3d)
        downHits = New List(Of MyPoint3d)
        For k = 0 To edges.Count - 1
            hit = BatchBuildCommand(upLine.StartPoint, upLine.EndPoint, edges(k).StartPoint, edges(k).EndPoint)
            ' Z = 1 is the flag the segment intersection function sets on a real crossing. Hits
            ' that IndexPoint already finds in the list are skipped, as happens when a segment
            ' passes exactly through a vertex shared by two edges.
            If hit.Z = 1 Then
                If NetworkToken.cf.IndexPoint(upHits, hit) = -1 Then
                    upHits.Add(hit)
                End If
            End If
            hit = BatchBuildCommand(downLine.StartPoint, downLine.EndPoint, edges(k).StartPoint, edges(k).EndPoint)
            If hit.Z = 1 Then
                If NetworkToken.cf.IndexPoint(downHits, hit) = -1 Then
                    downHits.Add(hit)
                End If
            End If
        Next
        removeIdx = 0
        upNear = New MyPoint3d
        downNear = New MyPoint3d
        ' The nearest hit is removed from its list, so that the outside case can then look for the
        ' next hit beyond it.
        If upHits.Count > 0 Then
            upNear = upHits(0)
            upMin = Math.Abs(center.y - upNear.y)
            For k = 1 To upHits.Count - 1
                dist = Math.Abs(center.y - upHits(k).y)
                If dist < upMin Then
                    upMin = dist
                    upNear = upHits(k)
                    removeIdx = k
                End If
            Next
            upHits.RemoveAt(removeIdx)
        End If
        If downHits.Count > 0 Then
            downNear = downHits(0)
            minDist = Math.Abs(center.y - downNear.y)
            removeIdx = 0
            For k = 1 To downHits.Count - 1
                dist = Math.Abs(center.y - downHits(k).y)
                If dist < minDist Then
                    minDist = dist
                    downNear = downHits(k)
                    removeIdx = k
                End If
            Next
            downHits.RemoveAt(removeIdx)
        End If
        If Not inside Then
            nearList = New List(Of MyPoint3d)
            ' The side whose nearest hit is closer to center supplies both basePt and the
            ' remaining hits searched next.
            If Math.Abs(upNear.y - center.y) < Math.Abs(downNear.y - center.y) Then
                basePt = upNear
                nearList = upHits
            Else
                basePt = downNear
                nearList = downHits
            End If
            downNear = nearList(0)
            minDist = Math.Abs(basePt.y - downNear.y)
            For k = 1 To nearList.Count - 1
                dist = Math.Abs(basePt.y - nearList(k).y)
                If dist < minDist Then
                    minDist = dist
                    downNear = nearList(k)
                End If
            Next
            Return New MyPoint3d With {.x = center.x, .y = (downNear.y + basePt.y) / 2}
        End If
        Return New MyPoint3d With {.x = center.x, .y = (downNear.y + upNear.y) / 2}
    End Function

    ''' <summary>
    ''' Flattens the outline into coords: n points fill indices 0 to 2n - 1, and x holds that last
    ''' index. With atMinX, GetNumPointMinX receives the array, that index and the extents' minimum
    ''' x, and its result o is used as the x index of the returned vertex. Otherwise the extents
    ''' centre is returned. Returning inside the Using disposes the transaction uncommitted; it only
    ''' read, so nothing is lost.
    ''' </summary>
    Private Function UncheckAspect(entId As ObjectId, atMinX As Boolean) As MyPoint3d
        Dim coords() As Double
        Dim db As Database
        Dim doc As Document
        Dim result As MyPoint3d
        Dim n As Long
        Dim o As Integer, r As Integer
        Dim maxPt As Point3d, minPt As Point3d
        Dim x As Integer
        Dim pts As List(Of MyPoint3d) = New List(Of MyPoint3d)
        doc = Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            Dim ent As Entity = CType(trans.GetObject(entId, OpenMode.ForRead), Entity)
            pts = MenuSettings.BatchBuildCommand(entId, "", False, 0)
            n = pts.Count
            x = CInt(n * 2 - 1)
            coords = New Double(x) {}
            For r = 0 To CInt(n - 1)
                coords(2 * r) = pts(r).x
                coords(2 * r + 1) = pts(r).y
            Next
            minPt = ent.GeometricExtents.MinPoint
            maxPt = ent.GeometricExtents.MaxPoint
            If atMinX Then
                o = NetworkToken.ci.GetNumPointMinX(coords, x, Convert.ToDouble(minPt.Coordinate(0)))
                result = New MyPoint3d With {.x = coords(o), .y = coords(o + 1)}
                Return result
            End If
            result = New MyPoint3d With {.x = (minPt.Coordinate(0) + maxPt.Coordinate(0)) / 2, .y = (minPt.Coordinate(1) + maxPt.Coordinate(1)) / 2}
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Intersects segment p1-p2 with segment p3-p4 in parametric form: ua is the position along
    ''' p1-p2 and ub the position along p3-p4, and both must lie in 0 to 1, ends included. A hit
    ''' returns the point with Z set to 1. Parallel or nearly parallel segments (|denom| below
    ''' 1e-6), and misses, return a new MyPoint3d. Example: p1 (0,0), p2 (0,10), p3 (-5,5), p4 (5,5)
    ''' give denom 100, ua and ub of 0.5, and the point (0, 5).
    ''' </summary>
    Public Function BatchBuildCommand(p1 As MyPoint3d, p2 As MyPoint3d, p3 As MyPoint3d, p4 As MyPoint3d) As MyPoint3d
        Dim denom As Double = (p1.x - p2.x) * (p4.y - p3.y) - (p1.y - p2.y) * (p4.x - p3.x)
        Dim numA As Double = (p1.x - p3.x) * (p4.y - p3.y) - (p1.y - p3.y) * (p4.x - p3.x)
        Dim numB As Double = (p1.x - p2.x) * (p1.y - p3.y) - (p1.y - p2.y) * (p1.x - p3.x)
        Dim eps As Double = 0.000001
        If Math.Abs(denom) < eps Then
            Return New MyPoint3d
        End If
        Dim ua As Double = numA / denom
        Dim ub As Double = numB / denom
        If 0 <= ua And ua <= 1 And 0 <= ub And ub <= 1 Then
            Return New MyPoint3d With {.x = p1.x + ua * (p2.x - p1.x), .y = p1.y + ua * (p2.y - p1.y), .Z = 1}
        End If
        Return New MyPoint3d
    End Function

    ''' <summary>
    ''' Tests whether two segments cross strictly. Each segment's line is written as a x + b y + c =
    ''' 0 with normal (-dy, dx), and the other segment's ends are evaluated in it. The answer is
    ''' True only when both pairs of ends have opposite signs, so touching, shared endpoints and
    ''' collinear segments give False. Example: (0,0)-(2,2) against (0,2)-(2,0) gives -4 and 4 on
    ''' each side, hence True.
    ''' </summary>
    Public Function SegmentsCross(p1 As MyPoint3d, p2 As MyPoint3d, p3 As MyPoint3d, p4 As MyPoint3d) As Boolean
        Dim a1 As Double, a2 As Double, b1 As Double, b2 As Double, c1 As Double, c2 As Double
        Dim dir1 As MyPoint3d = New MyPoint3d With {.x = p2.x - p1.x, .y = p2.y - p1.y}
        Dim dir2 As MyPoint3d = New MyPoint3d With {.x = p4.x - p3.x, .y = p4.y - p3.y}
        a1 = -dir1.y
        b1 = dir1.x
        c1 = -(a1 * p1.x + b1 * p1.y)
        a2 = -dir2.y
        b2 = dir2.x
        c2 = -(a2 * p3.x + b2 * p3.y)
        ' Rounding to 10 decimals makes a value that is almost zero count as exactly on the line,
        ' which turns a grazing contact into False.
        Dim d1 As Double = Math.Round(a2 * p1.x + b2 * p1.y + c2, 10)
        Dim d2 As Double = Math.Round(a2 * p2.x + b2 * p2.y + c2, 10)
        Dim d3 As Double = Math.Round(a1 * p3.x + b1 * p3.y + c1, 10)
        Dim d4 As Double = Math.Round(a1 * p4.x + b1 * p4.y + c1, 10)
        If d1 * d2 >= 0 Or d3 * d4 >= 0 Then
            Return False
        End If
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Covers the combined extents of a selection with a 10 by 10 grid of closed rectangles, each
    ''' with a centred DBText naming the cell. Everything goes on layer cq(37) in colour index 3 and
    ''' is grouped in cq(38). Cell 1 is the top-right cell; numbering runs leftward along a row,
    ''' then down to the next row.
    ''' </summary>
    Public Sub ChangeMethod()
        Dim k As Object
        Dim progress As Long
        Dim risItemId As ObjectId
        If Not NetworkToken.cf.IsRegist() Then
            Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            Exit Sub
        End If
        Dim newIds As List(Of ObjectId)
        Dim colNames(9) As String, rowNames(9) As String
        Dim db As Database
        Dim startX As Double, startY As Double, cellX As Double, cellY As Double, textHeight As Double
        Dim doc As Document
        Dim cellWidth As Double, cellHeight As Double
        Dim col As Long
        Dim returnCMD As DialogResult
        Dim row As Long
        Dim colIdx As Integer
        Dim cellNo As Long, colCount As Long, rowCount As Long
        Dim rowIdx As Integer
        Dim maxPt As Point3d, minPt As Point3d
        Dim ext(3) As Double, framePts(7) As Double, centerPt(2) As Double
        Dim sheetName As String, groupName As String, layerName As String
        Dim pickIds As New List(Of ObjectId)
        On Error GoTo ErrExit
        MessageBox.Show(SolutionStream.BatchBuildCommand(13542), SolutionStream.BatchBuildCommand(13651), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        doc = Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim pickResult As PromptSelectionResult
        Dim PickSet As SelectionSet
        Dim bltobject As Entity
        Dim bltbl As BlockTable
        Dim bltblrec As BlockTableRecord
        Dim frame As Polyline
        Dim sheetText As DBText
        ' The selection prompt runs inside a transaction that only collects the ids. An empty or
        ' cancelled selection ends the command before the settings check.
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            pickResult = doc.Editor.GetSelection()
            If pickResult.Status = PromptStatus.OK Then
                PickSet = pickResult.Value
                For Each itm As SelectedObject In PickSet
                    pickIds.Add(itm.ObjectId)
                Next
            End If
            trans.Commit()
        End Using
        If pickIds.Count = 0 Then Exit Sub
        '获取选择集范围
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            For k = 0 To pickIds.Count - 1
                bltobject = CType(trans.GetObject(pickIds(k), OpenMode.ForRead), Entity)
                minPt = bltobject.GeometricExtents.MinPoint
                maxPt = bltobject.GeometricExtents.MaxPoint
                ' The first entity sets ext; later entities only widen it.
                If k = 0 Or ext(0) > minPt.Coordinate(0) Then ext(0) = minPt.Coordinate(0)
                If k = 0 Or ext(1) > minPt.Coordinate(1) Then ext(1) = minPt.Coordinate(1)
                If k = 0 Or ext(2) < maxPt.Coordinate(0) Then ext(2) = maxPt.Coordinate(0)
                If k = 0 Or ext(3) < maxPt.Coordinate(1) Then ext(3) = maxPt.Coordinate(1)
            Next
            trans.Commit()
        End Using
        If Not MenuSettings.BatchBuildCommand() Then
            returnCMD = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(11102), MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If returnCMD = DialogResult.Yes Then
                Application.ShowModalDialog(New frmParameter())
            Else
                Exit Sub
            End If
        End If
        If Not MenuSettings.BatchBuildCommand() Then Exit Sub
        '创建框线
        cellWidth = (ext(2) - ext(0)) / 10
        cellHeight = (ext(3) - ext(1)) / 10
        textHeight = cellHeight / 5
        colCount = 10
        rowCount = 10
        rowIdx = 0
        colIdx = 10
        startX = ext(2)
        startY = ext(3)
        cellNo = 0
        ' rowNames is indexed by row from the top and colNames by column from the left; both are
        ' filled from SolutionStream strings.
        rowNames(0) = SolutionStream.BatchBuildCommand(1158)
        rowNames(1) = SolutionStream.BatchBuildCommand(5882)
        rowNames(2) = SolutionStream.BatchBuildCommand(5885)
        rowNames(3) = SolutionStream.BatchBuildCommand(5888)
        rowNames(4) = SolutionStream.BatchBuildCommand(5891)
        rowNames(5) = SolutionStream.BatchBuildCommand(5894)
        rowNames(6) = SolutionStream.BatchBuildCommand(7997)
        rowNames(7) = SolutionStream.BatchBuildCommand(8025)
        rowNames(8) = SolutionStream.BatchBuildCommand(8053)
        rowNames(9) = SolutionStream.BatchBuildCommand(13740)
        colNames(0) = SolutionStream.BatchBuildCommand(13743)
        colNames(1) = SolutionStream.BatchBuildCommand(13746)
        colNames(2) = SolutionStream.BatchBuildCommand(13749)
        colNames(3) = SolutionStream.BatchBuildCommand(13752)
        colNames(4) = SolutionStream.BatchBuildCommand(13755)
        colNames(5) = SolutionStream.BatchBuildCommand(13758)
        colNames(6) = SolutionStream.BatchBuildCommand(13761)
        colNames(7) = SolutionStream.BatchBuildCommand(13764)
        colNames(8) = SolutionStream.BatchBuildCommand(13767)
        colNames(9) = SolutionStream.BatchBuildCommand(13770)
        groupName = NetworkToken.cq(38).ToString()
        FuncForGroup.IsGroup(groupName)
        layerName = NetworkToken.cq(37).ToString()
        AssemblyQueue.BatchBuildCommand(layerName)
        If ConnectionDictionary.UserExited = True Then Exit Sub
        ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(13773), 0, 100)
        newIds = New List(Of ObjectId)
        ' All 100 cells are drawn in one transaction. A cancel during the loop returns before
        ' Commit, so the disposed transaction leaves none of the cells in the drawing.
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            While cellNo < colCount * rowCount
                bltbl = CType(trans.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                bltblrec = CType(trans.GetObject(bltbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                cellNo = cellNo + 1
                ' col and row come from the 1-based cellNo. col is cellNo mod 10, with 0 read as
                ' 10; row is cellNo \ 10, less one in that case. Example: cellNo 10 gives col 10,
                ' row 0, and cellNo 11 gives col 1, row 1. cellX is the cell's right edge, counted
                ' leftward from ext(2); cellY is its top edge, counted down from ext(3).
                col = cellNo Mod colCount
                If col = 0 Then col = colCount
                row = cellNo \ colCount
                If col = colCount Then row = row - 1
                cellX = startX - (col - 1) * cellWidth
                cellY = startY - row * cellHeight
                ' colIdx counts down from 9 as the cells move left, so the rightmost cell takes
                ' colNames(9) and the leftmost takes colNames(0). After the tenth cell of a row,
                ' colIdx resets and rowIdx moves to the next row name.
                colIdx = colIdx - 1
                sheetName = rowNames(rowIdx) & colNames(colIdx)
                If col = colCount Then
                    colIdx = 10
                    rowIdx = rowIdx + 1
                End If
                framePts(0) = cellX - cellWidth
                framePts(1) = cellY - cellHeight
                framePts(2) = cellX - cellWidth
                framePts(3) = cellY
                framePts(4) = cellX
                framePts(5) = cellY
                framePts(6) = cellX
                framePts(7) = cellY - cellHeight
                centerPt(0) = cellX - cellWidth / 2
                centerPt(1) = cellY - cellHeight / 2
                centerPt(2) = 0
                frame = New Polyline()
                frame.SetDatabaseDefaults()
                ' row is reused here as the vertex index, 0 to 3. It is recomputed from cellNo at
                ' the top of the next pass, so the reuse does not disturb the grid.
                For row = 0 To CLng(framePts.Length / 2 - 1)
                    frame.AddVertexAt(CInt(row), New Point2d(framePts(CInt(2 * row)), framePts(CInt(2 * row + 1))), 0, 0, 0)
                Next
                frame.Layer = layerName
                frame.Closed = True
                frame.ColorIndex = 3
                bltblrec.AppendEntity(frame)
                trans.AddNewlyCreatedDBObject(frame, True)
                sheetText = New DBText()
                sheetText.SetDatabaseDefaults()
                sheetText.TextString = sheetName
                sheetText.Position = New Point3d(centerPt(0), centerPt(1), 0)
                sheetText.Height = textHeight
                ' With centred horizontal and middle vertical modes, the text is placed by
                ' AlignmentPoint, so both AlignmentPoint and Position are set to the cell centre.
                sheetText.VerticalMode = TextVerticalMode.TextVerticalMid
                sheetText.HorizontalMode = TextHorizontalMode.TextCenter
                sheetText.AlignmentPoint = New Point3d(centerPt(0), centerPt(1), 0)
                sheetText.Layer = layerName
                sheetText.ColorIndex = 3
                bltblrec.AppendEntity(sheetText)
                trans.AddNewlyCreatedDBObject(sheetText, True)
                newIds.Add(frame.ObjectId)
                newIds.Add(sheetText.ObjectId)
                progress = progress + 2
                If ConnectionDictionary.UserExited = True Then Exit Sub
                ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(13830), 0, 100, progress)
            End While
            trans.Commit()
        End Using
        ' Grouping happens only after the commit, once every frame and text has a database id.
        FuncForGroup.AddObjsToGrp(groupName, newIds, risItemId)
        ConnectionDictionary.BatchBuildCommand()
        Exit Sub
ErrExit:
        ConnectionDictionary.BatchBuildCommand()
    End Sub

    ''' <summary>
    ''' Opens frmGridRect after the registration check; errors from the dialog end the command
    ''' quietly through ErrExit.
    ''' </summary>
    Public Sub ExitDialog()
        If Not NetworkToken.cf.IsRegist() Then
            Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            Exit Sub
        End If
        On Error GoTo ErrExit
        Application.ShowModalDialog(New frmGridRect())
ErrExit:
    End Sub

#Region "批量面域创建图幅框"

    ''' <summary>
    ''' Opens frmGridGeo after the registration check; errors from the dialog end the command
    ''' quietly through ErrExit.
    ''' </summary>
    Public Sub BatchBuildForm()
        If Not NetworkToken.cf.IsRegist() Then
            Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            Exit Sub
        End If
        On Error GoTo ErrExit
        Application.ShowModalDialog(New frmGridGeo())
ErrExit:
    End Sub

#End Region

End Module
End Namespace
