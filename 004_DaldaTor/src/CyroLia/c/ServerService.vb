' Provides CAD commands that clean up, reorder and re-link polylines, lines and circles in the
' active drawing, and keeps attached point blocks and line entities in step with their vertices.
' Each command checks registration and the MenuSettings.BatchBuildCommand condition, offering
' frmParameter when it fails. It then gathers objects through a form or a group and edits them
' inside transactions. ChangeMethod thins and optionally snaps geometry and drops duplicates, then
' calls the group-sync overloads, which round vertices and move the matching lines and point
' blocks. Settings come from NetworkToken.ssetCache, and ConnectionDictionary drives progress and
' the UserExited cancel flag that is checked between objects.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports Teigha.Runtime
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices
Imports System.Math
Imports DaldaTor
Imports AcAp = HostMgd.ApplicationServices.Application

Namespace CyroLia.c
Module ServerService
    ''' <summary>动态命令：批量加工</summary>
    ''' <remarks></remarks>
    Sub BatchBuildCommand()
        ' Unregistered users only see the registration dialog, and the command ends whatever that
        ' dialog returns.
        If Not NetworkToken.CommonFunc.IsRegist() Then
            Dim regResult As DialogResult = AcAp.ShowModalDialog(NetworkToken.CommonFunc.frmRegistrationShow())
            Exit Sub
        End If
        Dim poliOb As ObjectId, arr(2) As Double, curDb As Database, doc As Document, edt As Editor
        Dim mainLn As DaldaTor.frmDeclareDigitLn, intDesc(1) As Integer, arrStr(1)
        Dim index As Integer
        doc = AcAp.DocumentManager.MdiActiveDocument
        curDb = doc.Database : edt = doc.Editor
        ' The current layer id is captured before any work so that the closing transaction can
        ' make it the current layer again once numbering is done.
        Using trans As Transaction = curDb.TransactionManager.StartTransaction
            poliOb = curDb.Clayer : trans.Commit()
        End Using
        ' When the MenuSettings.BatchBuildCommand check fails, a Yes answer (DialogResult.Yes is
        ' 6) opens frmParameter and any other answer ends the command. Exceptions from these
        ' dialogs are swallowed, so the check below still runs.
        If Not MenuSettings.BatchBuildCommand() Then
            Try
                index = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If 6 = index Then
                    Dim rest As DialogResult = AcAp.ShowModalDialog(New DaldaTor.frmParameter)
                Else
                    Exit Sub
                End If
            Catch
            End Try
        End If

        ' The condition is tested again after pending work is processed, so a frmParameter session
        ' that did not satisfy it still stops the command here.
        Call NetworkToken.ProcessPending()
        If Not MenuSettings.BatchBuildCommand() Then Exit Sub
        mainLn = New DaldaTor.frmDeclareDigitLn
        Dim dresult As DialogResult = AcAp.ShowModalDialog(mainLn)
        ' Continue1 decides whether the form's choices are acted on; otherwise the form is closed
        ' and the command ends without touching the layer.
        If mainLn.Continue1 Then
            Call DiskScope.NumberParcels(mainLn)
        Else
            mainLn.Close() : Exit Sub
        End If
        ' User command state is cleared only on the success path, after the form is closed.
        mainLn.Close() : Call NetworkToken.ClearUserCmd()
        Using trans As Transaction = curDb.TransactionManager.StartTransaction
            curDb.Clayer = poliOb
            trans.Commit()
        End Using
    End Sub
    ''' <summary>动态命令：取消属性</summary>
    ''' <remarks></remarks>
    Sub UncheckAspect()
        ' Uses the same registration, setting and parameter prelude as BatchBuildCommand above,
        ' including saving the current layer so it can be put back at the end.
        If Not NetworkToken.CommonFunc.IsRegist() Then
            Dim regResult As DialogResult = AcAp.ShowModalDialog(NetworkToken.CommonFunc.frmRegistrationShow())
            Exit Sub
        End If
        Dim poliOb As ObjectId, arr(2) As Double, curDb As Database, doc As Document, edt As Editor
        Dim mainLn As DaldaTor.frmTabOrder, intDesc(1) As Integer, arrStr(1)
        Dim index As Integer
        doc = AcAp.DocumentManager.MdiActiveDocument
        curDb = doc.Database : edt = doc.Editor
        Using trans As Transaction = curDb.TransactionManager.StartTransaction
            poliOb = curDb.Clayer : trans.Commit()
        End Using
        If Not MenuSettings.BatchBuildCommand() Then
            Try
                index = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If 6 = index Then
                    Dim rest As DialogResult = AcAp.ShowModalDialog(New DaldaTor.frmParameter)
                Else
                    Exit Sub
                End If
            Catch
            End Try
        End If

        Call NetworkToken.ProcessPending()
        If Not MenuSettings.BatchBuildCommand() Then Exit Sub
        ' The selection form is set to accept closed objects, open objects and circles. After it
        ' closes, its chosen group name and id list are read back.
        Dim pForm As DaldaTor.frmSelObjProperty = New DaldaTor.frmSelObjProperty
        pForm.Text = SolutionStream.BatchBuildCommand(9280)
        pForm.IsClosedFind = True
        pForm.IsUnClosedFind = True
        pForm.IsCircle = True
        AcAp.ShowModalDialog(pForm)
        NetworkToken.CurrentGroupName = pForm.ThisBgroupName
        Dim sset As List(Of ObjectId) = pForm.sset : pForm.Close()
        ' An empty selection ends the command before anything is changed. A selection of more than
        ' one object first goes through NetworkToken.ExitDialog.
        If sset.Count = 0 Then Exit Sub
        If sset.Count > 1 Then
            Call NetworkToken.ExitDialog()
        End If
        ' The selection is published on NetworkToken.SelectedSet before frmTabOrder is shown. The
        ' same list goes to NetworkToken.BatchBuildCommand only when the form returns with
        ' Continue1 set.
        NetworkToken.SelectedSet = sset
        mainLn = New DaldaTor.frmTabOrder
        Dim dresult As DialogResult = AcAp.ShowModalDialog(mainLn)
        If mainLn.Continue1 Then
            Call NetworkToken.BatchBuildCommand(sset, mainLn)
        Else
            mainLn.Close() : Exit Sub
        End If
        mainLn.Close() : Call NetworkToken.ClearUserCmd()
        Using trans As Transaction = curDb.TransactionManager.StartTransaction
            curDb.Clayer = poliOb
            trans.Commit()
        End Using
    End Sub
    ''' <summary>动态命令：推画方式</summary>
    ''' <remarks></remarks>
    Sub ChangeMethod()
        ' These counters are reported in the closing message: doneCount counts processed objects,
        ' fastAdd counts points snapped to targets, sumRemoved counts points dropped by thinning,
        ' and mlStr counts results erased as duplicates.
        Dim entpline As ObjectId, doneCount As Long, newCir As Boolean
        Dim fastAdd As Long, cirV As Long, circlc As Long, mlStr As Long, sumRemoved As Long, removedCount As Long
        Dim emptyId As ObjectId
        If Not NetworkToken.CommonFunc.IsRegist() Then
            AcAp.ShowModalDialog(NetworkToken.CommonFunc.frmRegistrationShow())
            Exit Sub
        End If
        Dim doc As Document, curDb As Database, mainPline As ObjectId, lstDatabasebj As List(Of MyLine)
        Dim linksl As List(Of MyPoint3d), dmlayer As List(Of ObjectId)
        Dim Ascend As Boolean, linkStype As Boolean, calcIndex As Boolean
        Dim sset As String
        Dim hlStyle As Boolean, hasAscend As Boolean
        Dim bg1 As Integer
        Dim arrSport() As Double
        Dim disList As List(Of MyPoint3d)
        Dim arrFs() As Double = Nothing
        disList = New List(Of MyPoint3d)
        Dim listDbRes As List(Of Object), intdsc As List(Of Integer)
        Dim spbj As Boolean, refLen As Double, actFrm As DaldaTor.frmSelPredObr
        Dim fsCache As Double, nos As Double
        Dim overvr As Boolean, k As Long, msgResult As Integer
        Dim hh As Long, k1 As Long, calcID As Long
        Dim msg As String, checkChange As List(Of ObjectId)
        Dim cy As String, cx As String, operDefault As String, checkList As List(Of ObjectId)
        Dim groupName As String, lnColor As String
        Dim newLine As New List(Of MyPoint3d), safeLine As New List(Of MyPoint3d)
        intdsc = New List(Of Integer)
        listDbRes = New List(Of Object)
        cy = ""
        checkChange = New List(Of ObjectId)
        ' Until the On Error Resume Next further down, any runtime error jumps to L1, which only
        ' makes the parameterless ConnectionDictionary call that also ends a normal run.
        On Error GoTo L1
        ' This is the tolerance for the duplicate check: two points match when both their X and
        ' their Y differ by less than 0.01.
        refLen = 0.01
        If Not MenuSettings.BatchBuildCommand() Then
            msgResult = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If msgResult = 6 Then
                AcAp.ShowModalDialog(New DaldaTor.frmParameter)
            Else
                Exit Sub
            End If
        End If
        spbj = False
        ' frmSelPredObr supplies the target group name and the chosen ids. BatchBuildForm.Checked
        ' selects replace mode, where new entities are made and the sources erased.
        ' DisableAspect.Checked turns on self-touch and repeated-point cleanup for polylines.
        actFrm = New DaldaTor.frmSelPredObr
        AcAp.ShowModalDialog(actFrm)
        operDefault = actFrm.GroupName
        '===========获取选择的图层===========
        checkList = New List(Of ObjectId)
        checkList = actFrm.sset
        linkStype = actFrm.BatchBuildForm.Checked
        spbj = actFrm.DisableAspect.Checked
        actFrm.Close()
        ' With no group name chosen, nothing is changed.
        If operDefault = "" Then Exit Sub
        Dim listLayer As List(Of ObjectId), ent As Entity, i As Integer, pl As MyPoint3d
        Dim tb As BlockTable, btRec As BlockTableRecord
        Dim mlVals As List(Of Object), mlsw As List(Of Integer), ent1 As Entity, curId As ObjectId
        Dim realAndCheck As Boolean, derectMark As Boolean, polyObj As Object, mp1 As MyPoint3d, mP2 As MyPoint3d
        Dim mlObj As Object, vertDiff As Double, rv As Integer, cmpId As ObjectId
        ' The colour index for results depends on which configured group was chosen: 0, 2 or 3 for
        ' the groups named in ssetCache entries 52, 58 and 57, and 1 for any other. Lines and
        ' polylines take it only when hlStyle is set, but circles always take it.
        Select Case operDefault
            Case NetworkToken.ssetCache(52)
                bg1 = 0
            Case NetworkToken.ssetCache(58)
                bg1 = 2
            Case NetworkToken.ssetCache(57)
                bg1 = 3
            Case Else
                bg1 = 1
        End Select
        cx = NetworkToken.ssetCache(28).ToString
        ' From here on, errors are skipped statement by statement instead of jumping to L1, so a
        ' failing statement leaves its variables as they were and the loop carries on.
        On Error Resume Next
        Call AssemblyQueue.BatchBuildCommand(cx)
        doc = AcAp.DocumentManager.MdiActiveDocument
        curDb = doc.Database
        If checkList.Count = 0 Then Exit Sub
        Call NetworkToken.FreeSymbol()
        ' The single-list overload runs on the untouched selection first, so the configured groups
        ' get their inserted vertices before any selected geometry is thinned or replaced.
        Call BatchBuildCommand(checkList)
        ' When entities are edited in place, they are taken out of the chosen group.
        If Not linkStype Then
            Call DaldaTor.FuncForGroup.RemoveObjsFromGrp(operDefault, checkList)
        End If
        If Not MenuSettings.BatchBuildCommand() Then Exit Sub

        ' With hlStyle set, every result goes to the layer named by ssetCache(18), which is first
        ' passed to AssemblyQueue.BatchBuildCommand. Otherwise each result keeps its source layer.
        hlStyle = Convert.ToInt32(NetworkToken.ssetCache(21)) <> 0
        If hlStyle Then
            cy = NetworkToken.ssetCache(18).ToString
            AssemblyQueue.BatchBuildCommand(cy)
        End If

        ' fsCache is the minimum spacing used for thinning and nos is the snap radius. Ascend
        ' decides whether results are added to the chosen group, hasAscend turns snapping on, and
        ' hh is the number of decimals used to round vertices during group sync.
        fsCache = Convert.ToDouble(NetworkToken.ChangeMethod(NetworkToken.ssetCache(19)))
        Ascend = Convert.ToInt32(NetworkToken.ssetCache(24)) <> 0
        Call DaldaTor.FuncForGroup.IsGroup(operDefault)
        hasAscend = Convert.ToInt32(NetworkToken.ssetCache(22)) <> 0
        nos = Convert.ToDouble(NetworkToken.ChangeMethod(NetworkToken.ssetCache(26)))
        hh = Convert.ToInt32(NetworkToken.ssetCache(23))

        lnColor = NetworkToken.ssetCache(52).ToString

        ' Snap targets are flattened as x, y pairs from every polyline in the ssetCache(52) group,
        ' unless that group name is empty or is the group being processed. Example: a first
        ' polyline with 3 points grows arrFs from Nothing to 6 slots (indices 0 to 5), and a
        ' second with 2 points extends it to 10 slots, filled from index 6.
        If Not lnColor = "" And Not lnColor = operDefault Then
            Call DaldaTor.FuncForGroup.IsGroup(lnColor)
            listLayer = DaldaTor.FuncForGroup.GetGroupSSet(lnColor)
            Using trans As Transaction = curDb.TransactionManager.StartTransaction
                For Each mainPline In listLayer
                    ent = trans.GetObject(mainPline, OpenMode.ForRead)
                    If TypeOf ent Is Polyline Then
                        newLine = MenuSettings.BatchBuildCommand(ent.ObjectId, "", False, 0)
                        i = 0
                        If arrFs Is Nothing Then
                            i = -1
                        Else
                            i = arrFs.Length - 1
                        End If
                        ReDim Preserve arrFs(i + newLine.Count * 2)
                        For Each pl In newLine
                            arrFs(i + 1) = pl.x
                            arrFs(i + 2) = pl.y : i = i + 2
                        Next
                    End If
                Next
            End Using
        End If
        ' linksl and lstDatabasebj are loaded once here and reused by both group-sync calls after
        ' the main loop.
        linksl = New List(Of MyPoint3d)
        sset = NetworkToken.ssetCache(0)
        Call DaldaTor.FuncForGroup.IsGroup(sset)
        linksl = DatabaseQueue.BatchBuildCommand(sset, False)
        lstDatabasebj = New List(Of MyLine)
        lstDatabasebj = MenuSettings.ChangeMethod(lstDatabasebj, False)
        overvr = False
        ' Progress runs from 0 to the selection count minus one, and the user can cancel between
        ' objects.
        If ConnectionDictionary.UserExited = True Then Exit Sub
        Call ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(10679), 0, checkList.Count - 1)
        dmlayer = New List(Of ObjectId)
        ' All selected objects are changed in one transaction that commits only after the last
        ' one. Cancelling exits inside the Using block, so the transaction is disposed uncommitted
        ' and its edits are discarded.
        Using trans As Transaction = curDb.TransactionManager.StartTransaction
            For Each curId In checkList
                ent1 = trans.GetObject(curId, OpenMode.ForWrite)
                ' Data read from the source here is copied onto the replacement entity near the
                ' end of the iteration, and only in replace mode.
                Call StreamSet.UncheckAspect(curId, intdsc, listDbRes)
                mlVals = New List(Of Object)
                mlsw = New List(Of Integer)
                ' mlsw and mlVals are rebuilt for each object and hold group codes with their
                ' values, read under the application name from
                ' SolutionStream.BatchBuildCommand(9551).
                Call StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(9551), curId, mlsw, mlVals)
                tb = trans.GetObject(curDb.BlockTableId, OpenMode.ForRead)
                ' Model space is opened for write on every object, because lines and replacement
                ' polylines are appended to it.
                btRec = trans.GetObject(tb(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
                If Not hlStyle Then cy = ent1.Layer
                ' A line always becomes a two-vertex polyline. newLine and circlc keep its
                ' original endpoints for the duplicate check.
                If TypeOf ent1 Is Line Then
                    Dim ln1 As Line = ent1
                    ReDim arrSport(3)
                    Dim li As Point3d = ln1.StartPoint
                    arrSport(0) = li.X : arrSport(1) = li.Y
                    li = ln1.EndPoint
                    arrSport(2) = li.X : arrSport(3) = li.Y
                    newLine = New List(Of MyPoint3d) From {New MyPoint3d With {.x = arrSport(0), .y = arrSport(1)}, New MyPoint3d With {.x = arrSport(2), .y = arrSport(3)}}
                    circlc = 2
                    ' Thinning keeps a line only when its ends are at least fsCache apart. For
                    ' example, a line from (0,0) to (0.005,0) with fsCache 0.01 fails, so no
                    ' polyline is made and newCir is False.
                    If BatchBuildCommand(arrSport, fsCache, removedCount) Then
                        If hasAscend Then
                            ' With snapping on, each endpoint moves to the first earlier target
                            ' within nos, or is added as a new target itself.
                            Call BatchBuildCommand(arrFs, arrSport, nos, fastAdd)
                        End If
                        Dim newpline As New Polyline
                        newpline.SetDatabaseDefaults()

                        newpline.AddVertexAt(0, New Point2d(arrSport(0), arrSport(1)), 0, 0, 0)
                        newpline.AddVertexAt(1, New Point2d(arrSport(2), arrSport(3)), 0, 0, 0)
                        ' hlStyle forces the chosen colour index; otherwise colour, linetype,
                        ' linetype scale and lineweight are copied from the source.
                        If hlStyle Then
                            newpline.ColorIndex = bg1
                        Else
                            newpline.ColorIndex = ent1.ColorIndex
                            newpline.Linetype = ent1.Linetype
                            newpline.LinetypeScale = ent1.LinetypeScale
                            newpline.LineWeight = ent1.LineWeight
                        End If

                        newpline.Layer = cy
                        btRec.AppendEntity(newpline) : trans.AddNewlyCreatedDBObject(newpline, True)
                        dmlayer.Add(newpline.ObjectId)
                        ' The new id goes into dmlayer for the optional group add, and entpline
                        ' marks it as the candidate for the duplicate check.
                        entpline = newpline.ObjectId : newCir = True
                    Else
                        newCir = False
                    End If
                    If linkStype Then ent1.Erase()
                ElseIf TypeOf ent1 Is Circle Then
                    ' Circles are neither thinned nor checked for duplicates: they are recoloured,
                    ' moved to layer cy in place and counted in cirV. newCir stays False, so the
                    ' duplicate check and the data copy below skip them.
                    Dim cir As Circle = ent1, centerP As Point3d = cir.Center
                    cir.ColorIndex = bg1 : cir.Layer = cy
                    cir.Center = centerP
                    cirV = cirV + 1
                    If listDbRes.Count = 22 Then listDbRes(12) = Math.Round(cir.Area, 0)
                    dmlayer.Add(ent1.ObjectId) : entpline = ent1.ObjectId
                ElseIf TypeOf ent1 Is Polyline Or TypeOf ent1 Is Polyline2d Or TypeOf ent1 Is Polyline3d Then
                    ' The source's point list is the working copy: cleanup, thinning and snapping
                    ' all act on it before the result is written.
                    newLine = MenuSettings.BatchBuildCommand(ent1.ObjectId, "", False, 0)
                    ' realAndCheck is set when the first point reappears later in the list, or the
                    ' last point reappears earlier. Comparison is by exact coordinate equality,
                    ' with no tolerance.
                    If spbj Then
                        realAndCheck = False
                        For k = 1 To newLine.Count - 1
                            If newLine(0).x = newLine(k).x And newLine(0).y = newLine(k).y Then
                                realAndCheck = True : Exit For
                            End If
                        Next
                        If Not realAndCheck Then
                            For k = 0 To (newLine.Count - 2)
                                If newLine(newLine.Count - 1).x = newLine(k).x And newLine(newLine.Count - 1).y = newLine(k).y Then
                                    realAndCheck = True : Exit For
                                End If
                            Next
                        End If
' Removes exact repeated points. For each point the list is searched from the end back to the next
' point, the later copy is removed, and the scan restarts from the first point. Example: A, B, A,
' C loses the second A and becomes A, B, C.
flg1:
                        For k = 0 To (newLine.Count - 1)
                            derectMark = False
                            mp1 = newLine(k)
                            For k1 = newLine.Count - 1 To k + 1 Step -1
                                mP2 = newLine(k1)
                                If mp1.x = mP2.x And mp1.y = mP2.y Then
                                    derectMark = True : Exit For
                                End If
                            Next
                            If derectMark Then
                                newLine.RemoveAt(k1) : GoTo flg1
                            End If
                        Next

                        polyObj = ent1
                        ' A polyline that returned to one of its end points is closed when, after
                        ' cleanup, its first and last points differ and it is not yet closed.
                        ' polyObj is late bound, so Closed is read and set on any of the three
                        ' polyline types. Example: A, B, C, A becomes A, B, C and is then marked
                        ' closed.
                        If realAndCheck And (newLine(0).x <> newLine(newLine.Count - 1).x Or newLine(0).y <> newLine(newLine.Count - 1).y) And Not polyObj.Closed Then
                            polyObj.Closed = True
                        End If
                    End If


                    ' arrSport holds the points flattened as x0, y0, x1, y1, ..., so they can be
                    ' thinned and snapped as plain doubles.
                    circlc = newLine.Count()
                    ReDim arrSport(2 * circlc - 1)
                    For k = 0 To (newLine.Count - 1)
                        arrSport(2 * k) = newLine(k).x : arrSport(2 * k + 1) = newLine(k).y
                    Next
                    If BatchBuildCommand(arrSport, fsCache, removedCount) Then

                        mlObj = ent1
                        If hasAscend Then
                            Call BatchBuildCommand(arrFs, arrSport, nos, fastAdd)
                        End If
                        Dim newpline As New Polyline
                        ' In place mode, the source polyline is reused. Vertices are removed from
                        ' the start until the count equals the thinned count, then every vertex is
                        ' overwritten. Example: 10 vertices thinned to 7 removes vertex 0 three
                        ' times and rewrites indices 0 to 6.
                        If Not linkStype Then
                            newpline = ent1
                            vertDiff = newpline.NumberOfVertices - arrSport.Length / 2
                            For rv = 0 To vertDiff - 1
                                newpline.RemoveVertexAt(0)
                            Next
                        Else
                            newpline.SetDatabaseDefaults()
                        End If
                        For k = 0 To (arrSport.Length / 2 - 1)
                            If Not linkStype Then
                                newpline.SetPointAt(k, New Point2d(arrSport(2 * k), arrSport(2 * k + 1)))
                            Else
                                newpline.AddVertexAt(k, New Point2d(arrSport(2 * k), arrSport(2 * k + 1)), 0, 0, 0)
                            End If
                        Next
                        If hlStyle Then
                            newpline.ColorIndex = bg1
                        Else
                            newpline.ColorIndex = mlObj.colorindex
                            newpline.Linetype = mlObj.Linetype
                            newpline.LinetypeScale = mlObj.LinetypeScale
                            newpline.LineWeight = mlObj.LineWeight
                        End If
                        newpline.Layer = cy
                        ' Index 12 of listDbRes receives the rounded area when the list has 26
                        ' entries; circles use the same slot when the list has 22.
                        If listDbRes.Count = 26 Then listDbRes(12) = Math.Round(newpline.Area, 0)
                        ' A new polyline copies the source's Closed flag. When it is open, the
                        ' data to be written is reset to the application name (code 1001) followed
                        ' by the integer 0 (code 1070).
                        If linkStype Then
                            newpline.Closed = mlObj.Closed
                            btRec.AppendEntity(newpline) : trans.AddNewlyCreatedDBObject(newpline, True)
                            If Not newpline.Closed Then
                                mlsw.Clear()
                                mlVals.Clear()
                                mlsw.Add(1001)
                                mlVals.Add(SolutionStream.BatchBuildCommand(9551))
                                mlsw.Add(1070)
                                mlVals.Add(0)
                            End If
                        End If
                        entpline = newpline.ObjectId
                        dmlayer.Add(newpline.ObjectId)
                        newCir = True
                    Else
                        newCir = False
                    End If
                    ' With linkStype the source is erased whether or not a replacement was created.
                    If linkStype Then ent1.Erase()
                End If
                ' Each new result is compared with every result kept earlier in this run. It
                ' counts as a duplicate when the point counts are equal and each of its points
                ' lies within refLen of some point of the earlier result, in any order. The new
                ' entity is then erased and mlStr is increased. Example: (0,0),(1,0),(1,1),(0,1)
                ' matches an earlier (1,0),(1,1),(0,1),(0,0.005).
                If Not overvr And newCir Then
                    For Each cmpId In checkChange
                        disList = MenuSettings.BatchBuildCommand(cmpId, "", False, 0)
                        calcID = disList.Count
                        If circlc = calcID Then
                            calcIndex = True
                            For k = 0 To circlc - 1
                                ' calcIndex stays True only while every point so far has found a
                                ' match. One miss sets it False, and the remaining points are then
                                ' skipped.
                                If calcIndex Then
                                    For k1 = 0 To circlc - 1
                                        If Math.Abs(newLine(k).x - disList(k1).x) < refLen And Math.Abs(newLine(k).y - disList(k1).y) < refLen Then
                                            calcIndex = True : Exit For
                                        End If
                                        calcIndex = False
                                    Next
                                End If

                            Next
                            If calcIndex Then
                                ent = trans.GetObject(entpline, OpenMode.ForWrite)
                                ent.Erase()
                                newCir = False : calcIndex = False : mlStr = mlStr + 1
                            End If
                        End If
                    Next
                End If
                ' Surviving results become comparison targets for later objects, and in replace
                ' mode they receive the data read from their source.
                If newCir Then
                    checkChange.Add(entpline)
                    ent1 = trans.GetObject(entpline, OpenMode.ForWrite)
                    If linkStype Then
                        Call StreamSet.BatchBuildCommand(entpline, intdsc, listDbRes)
                        Call StreamSet.BatchBuildCommand(entpline, mlsw, mlVals)
                    End If
                    cirV = cirV + 1
                End If
                ' removedCount is passed ByRef to the thinning function, which sets it only when
                ' it returns True.
                sumRemoved = sumRemoved + removedCount
                newCir = False
                doneCount = doneCount + 1
                Call ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(10679), 0, checkList.Count - 1, doneCount)
                ' Cancelling here skips the commit, the group updates and the summary message.
                If ConnectionDictionary.UserExited = True Then
                    Exit Sub
                End If
            Next
            trans.Commit()
        End Using
        groupName = operDefault
        Call DaldaTor.FuncForGroup.IsGroup(groupName)
        ' Results collected in dmlayer are added to the chosen group only when Ascend is set.
        If Ascend Then
            Call DaldaTor.FuncForGroup.AddObjsToGrp(groupName, dmlayer, emptyId)
        End If
        ' Group sync runs for the ssetCache(52) group and then for the chosen group if it is a
        ' different one. Both runs round to hh decimals against the point records and lines loaded
        ' before the loop.
        groupName = NetworkToken.ssetCache(52).ToString
        If groupName <> "" Then
            Call DaldaTor.FuncForGroup.IsGroup(groupName)
            Call BatchBuildCommand(DaldaTor.FuncForGroup.GetGroupSSet(groupName), CInt(hh), linksl, lstDatabasebj)
        End If
        groupName = operDefault
        If Not groupName = "" And Not groupName = NetworkToken.ssetCache(52).ToString Then
            Call DaldaTor.FuncForGroup.IsGroup(groupName)
            Call BatchBuildCommand(DaldaTor.FuncForGroup.GetGroupSSet(groupName), CInt(hh), linksl, lstDatabasebj)
        End If
        Call NetworkToken.ClearUserCmd()
        Call ConnectionDictionary.BatchBuildCommand()
        ' The summary lists objects processed, points snapped, points removed by thinning and
        ' duplicates erased, with MenuSettings.userData between items.
        msg = SolutionStream.BatchBuildCommand(10847) & doneCount & MenuSettings.userData & SolutionStream.BatchBuildCommand(10890) & fastAdd & MenuSettings.userData & SolutionStream.BatchBuildCommand(10925) & sumRemoved & MenuSettings.userData & SolutionStream.BatchBuildCommand(10998) & mlStr
        MessageBox.Show(msg, SolutionStream.BatchBuildCommand(11053), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
' Reached only by errors raised before the switch to On Error Resume Next; it makes the same
' parameterless ConnectionDictionary call as the normal ending.
L1:
        Call ConnectionDictionary.BatchBuildCommand()
    End Sub

    ''' <summary>
    ''' Group sync for each polyline or circle in userData. Every vertex is rounded to pathDisposed
    ''' decimals, and the line found in pathCache for the segment from that vertex to the next is
    ''' rewritten, with the last vertex pairing with the first. The matching point block from
    ''' syncObjectSet is moved when its recorded position differs from the rounded vertex. A circle
    ''' contributes its centre as a single point, and the centre itself is rounded.
    ''' </summary>
    Sub BatchBuildCommand(userData As List(Of ObjectId), pathDisposed As Integer, syncObjectSet As List(Of MyPoint3d), pathCache As List(Of MyLine))
        Dim intList As New List(Of Integer), lstDatabasebj As New List(Of Object), ln As MyLine
        Dim curDb As Database, doc As Document, sk As Long, collectValue As Long
        Dim iconnect As Long, dbind As MyPoint3d, startPoint As MyPoint3d
        Dim y3() As Double, myObjArr As List(Of MyPoint3d) = New List(Of MyPoint3d), mydata As MyPoint3d
        doc = AcAp.DocumentManager.MdiActiveDocument : curDb = doc.Database
        Dim Trans As Transaction = curDb.TransactionManager.StartTransaction()
        Using Trans
            dbind = New MyPoint3d : startPoint = New MyPoint3d
            For Each mainPline As ObjectId In userData
                Dim obj As Entity = Trans.GetObject(mainPline, OpenMode.ForRead)
                If TypeOf obj Is Polyline Or TypeOf obj Is Circle Then
                    ' When entry 7 of the object's data under
                    ' SolutionStream.BatchBuildCommand(5611) contains the string from code 598,
                    ' the lookup point carries this object's id as ParentObject. Otherwise it
                    ' carries ObjectId.Null.
                    Call StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), mainPline, intList, lstDatabasebj)
                    If TypeOf obj Is Polyline Then
                        myObjArr = MenuSettings.BatchBuildCommand(mainPline, "", True, pathDisposed)
                    Else
                        Dim cir As Circle = obj : cir.UpgradeOpen()
                        myObjArr = New List(Of MyPoint3d)
                        Dim v As MyPoint3d = New MyPoint3d()
                        v.x = cir.Center.X : v.y = cir.Center.Y : v.z = cir.Center.Z
                        myObjArr.Add(v)
                        ReDim y3(3)
                        y3(0) = Math.Round(v.x, pathDisposed) : y3(1) = Math.Round(v.y, pathDisposed) : y3(2) = Math.Round(v.z, pathDisposed)
                        cir.Center = New Point3d(y3)
                    End If
                    ' Each point is handled in turn, with NetworkToken.ProcessPending called
                    ' before every one.
                    iconnect = myObjArr.Count - 1
                    For sk = 0 To iconnect
                        Call NetworkToken.ProcessPending()
                        dbind = New MyPoint3d : mydata = New MyPoint3d
                        If lstDatabasebj.Count > 2 Then
                            If lstDatabasebj(7).ToString().Contains(SolutionStream.BatchBuildCommand(598)) Then
                                dbind.ParentObject = mainPline
                            Else
                                dbind.ParentObject = ObjectId.Null
                            End If
                        Else
                            dbind.ParentObject = ObjectId.Null
                        End If
                        dbind.x = myObjArr(sk).x : dbind.y = myObjArr(sk).y
                        ' startPoint is stored at index 0, so the last vertex's segment closes
                        ' back to the first. Example: with 4 vertices the segments searched are
                        ' 0-1, 1-2, 2-3 and 3-0.
                        If sk + 1 <= myObjArr.Count - 1 Then
                            If sk = 0 Then startPoint = myObjArr(sk)
                            mydata = myObjArr(sk + 1)
                            ln = NetworkToken.LineSearch.SearchLine(pathCache, dbind.x, dbind.y, mydata.x, mydata.y)
                        Else
                            mydata = startPoint : ln = NetworkToken.LineSearch.SearchLine(pathCache, dbind.x, dbind.y, startPoint.x, startPoint.y)
                        End If
                        ' When a point record matches, dbind becomes that record. The line start
                        ' below then uses the record's coordinates, and its Objec names the point
                        ' block to move.
                        collectValue = NetworkToken.CommonFunc.IndexPointWithParent(syncObjectSet, dbind)
                        If collectValue <> -1 Then dbind = syncObjectSet(collectValue)
                        ' The vertex itself is rounded; with 2 decimals, (10.1234, 5.5) becomes
                        ' (10.12, 5.5).
                        myObjArr(sk) = New MyPoint3d With {.x = Math.Round(myObjArr(sk).x, pathDisposed), .y = Math.Round(myObjArr(sk).y, pathDisposed)}
                        ' Both ends of the found line are rounded: the start comes from the
                        ' matched record, the end from the unrounded next vertex.
                        If ln.Objec <> Nothing Then
                            Dim lineData As Line = Trans.GetObject(ln.Objec, OpenMode.ForWrite)
                            ReDim y3(2)
                            y3(0) = Math.Round(dbind.x, pathDisposed) : y3(1) = Math.Round(dbind.y, pathDisposed)
                            lineData.StartPoint = New Point3d(y3)
                            y3(0) = Math.Round(mydata.x, pathDisposed) : y3(1) = Math.Round(mydata.y, pathDisposed)
                            lineData.EndPoint = New Point3d(y3)
                        End If
                        ' A point block is moved only when its record differs from the rounded
                        ' vertex. Its two tagged attributes get the new X and Y as text, and its
                        ' Position is set. Example: a record at (10.1234, 5.5) with rounded vertex
                        ' (10.12, 5.5) moves the block and writes 10.12 and 5.5.
                        If dbind.Objec <> ObjectId.Null And dbind.Objec IsNot Nothing Then
                            If dbind.x <> myObjArr(sk).x Or dbind.y <> myObjArr(sk).y Then
                                Dim blartColor As BlockReference = Trans.GetObject(dbind.Objec, OpenMode.ForWrite), sa
                                sa = New Point3d(myObjArr(sk).x, myObjArr(sk).y, 0)
                                For Each findValue As ObjectId In blartColor.AttributeCollection
                                    Dim dbObj As AttributeReference = Trans.GetObject(findValue, OpenMode.ForWrite)
                                    If dbObj.Tag = SolutionStream.BatchBuildCommand(9485) Then
                                        dbObj.TextString = sa.X.ToString()
                                    End If
                                    If dbObj.Tag = SolutionStream.BatchBuildCommand(9488) Then
                                        dbObj.TextString = sa.Y.ToString()
                                    End If
                                Next
                                blartColor.Position = sa
                            End If
                        End If
                        ' The rounded vertex is written back to the polyline. A failure on one
                        ' vertex is ignored so the remaining vertices are still handled.
                        If TypeOf obj Is Polyline Then
                            Try
                                Dim pline As Polyline = Trans.GetObject(obj.ObjectId, OpenMode.ForWrite)
                                pline.SetPointAt(sk, New Point2d(myObjArr(sk).x, myObjArr(sk).y))
                            Catch
                            End Try
                        End If
                    Next
                End If
            Next : Trans.Commit()
        End Using
    End Sub
    ''' <summary>
    ''' Performs the same group sync as the overload above, but with a progress display labelled
    ''' idPosition that advances once per object and lets the user cancel.
    ''' </summary>
    Sub BatchBuildCommand(userData As List(Of ObjectId), pathDisposed As Integer, syncObjectSet As List(Of MyPoint3d), pathCache As List(Of MyLine), idPosition As String)
        Dim intList As New List(Of Integer), lstDatabasebj As New List(Of Object), ln As MyLine
        Dim curDb As Database, doc As Document, sk As Long, collectValue As Long
        Dim iconnect As Long, dbind As MyPoint3d, startPoint As MyPoint3d
        Dim y3() As Double, myObjArr As List(Of MyPoint3d) = New List(Of MyPoint3d), mydata As MyPoint3d
        Dim rcb As Integer
        doc = AcAp.DocumentManager.MdiActiveDocument : curDb = doc.Database
        rcb = 0
        Dim Trans As Transaction = curDb.TransactionManager.StartTransaction()

        Using Trans
            dbind = New MyPoint3d : startPoint = New MyPoint3d
            For Each mainPline As ObjectId In userData
                Dim obj As Entity = Trans.GetObject(mainPline, OpenMode.ForRead)
                Call ConnectionDictionary.BatchBuildCommand(idPosition, 0, userData.Count - 1, rcb) : rcb = rcb + 1
                ' Cancelling exits inside the Using block without Commit, so objects synced
                ' earlier in this call are not kept.
                If ConnectionDictionary.UserExited = True Then
                    Exit Sub
                End If
                If TypeOf obj Is Polyline Or TypeOf obj Is Circle Then
                    Dim xdataRes As List(Of Object) = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), mainPline, intList, lstDatabasebj)
                    If TypeOf obj Is Polyline Then
                        myObjArr = MenuSettings.BatchBuildCommand(mainPline, "", True, pathDisposed)
                    Else
                        Dim cir As Circle = obj : cir.UpgradeOpen()
                        myObjArr = New List(Of MyPoint3d)
                        Dim v As MyPoint3d = New MyPoint3d()
                        v.x = cir.Center.X : v.y = cir.Center.Y : v.z = cir.Center.Z
                        myObjArr.Add(v)
                        ReDim y3(3)
                        y3(0) = Math.Round(v.x, pathDisposed) : y3(1) = Math.Round(v.y, pathDisposed) : y3(2) = Math.Round(v.z, pathDisposed)
                        cir.Center = New Point3d(y3)
                    End If
                    iconnect = myObjArr.Count - 1
                    For sk = 0 To iconnect
                        Call NetworkToken.ProcessPending()
                        dbind = New MyPoint3d : mydata = New MyPoint3d
                        If lstDatabasebj.Count > 2 Then
                            If lstDatabasebj(7).ToString().Contains(SolutionStream.BatchBuildCommand(598)) Then
                                dbind.ParentObject = mainPline
                            Else
                                dbind.ParentObject = ObjectId.Null
                            End If
                        Else
                            dbind.ParentObject = ObjectId.Null
                        End If
                        dbind.x = myObjArr(sk).x : dbind.y = myObjArr(sk).y
                        If sk + 1 <= myObjArr.Count - 1 Then
                            If sk = 0 Then startPoint = myObjArr(sk)
                            mydata = myObjArr(sk + 1)
                            ln = NetworkToken.LineSearch.SearchLine(pathCache, dbind.x, dbind.y, mydata.x, mydata.y)
                        Else
                            mydata = startPoint : ln = NetworkToken.LineSearch.SearchLine(pathCache, dbind.x, dbind.y, startPoint.x, startPoint.y)
                        End If
                        collectValue = NetworkToken.CommonFunc.IndexPointWithParent(syncObjectSet, dbind)
                        If collectValue <> -1 Then dbind = syncObjectSet(collectValue)
                        myObjArr(sk) = New MyPoint3d With {.x = Math.Round(myObjArr(sk).x, pathDisposed), .y = Math.Round(myObjArr(sk).y, pathDisposed)}
                        If ln.Objec <> Nothing Then
                            Dim lineData As Line = Trans.GetObject(ln.Objec, OpenMode.ForWrite)
                            ReDim y3(2)
                            y3(0) = Math.Round(dbind.x, pathDisposed) : y3(1) = Math.Round(dbind.y, pathDisposed)
                            lineData.StartPoint = New Point3d(y3)
                            y3(0) = Math.Round(mydata.x, pathDisposed) : y3(1) = Math.Round(mydata.y, pathDisposed)
                            lineData.EndPoint = New Point3d(y3)
                        End If
                        If dbind.Objec <> ObjectId.Null And dbind.Objec IsNot Nothing Then
                            If dbind.x <> myObjArr(sk).x Or dbind.y <> myObjArr(sk).y Then
                                Dim blartColor As BlockReference = Trans.GetObject(dbind.Objec, OpenMode.ForWrite), sa
                                sa = New Point3d(myObjArr(sk).x, myObjArr(sk).y, 0)
                                For Each findValue As ObjectId In blartColor.AttributeCollection
                                    Dim dbObj As AttributeReference = Trans.GetObject(findValue, OpenMode.ForWrite)
                                    If dbObj.Tag = SolutionStream.BatchBuildCommand(9485) Then
                                        dbObj.TextString = sa.X.ToString()
                                    End If
                                    If dbObj.Tag = SolutionStream.BatchBuildCommand(9488) Then
                                        dbObj.TextString = sa.Y.ToString()
                                    End If
                                Next
                                blartColor.Position = sa
                            End If
                        End If
                        If TypeOf obj Is Polyline Then
                            Try
                                Dim pline As Polyline = Trans.GetObject(obj.ObjectId, OpenMode.ForWrite)
                                pline.SetPointAt(sk, New Point2d(myObjArr(sk).x, myObjArr(sk).y))
                            Catch
                            End Try
                        End If
                    Next
                End If
            Next : Trans.Commit()
        End Using
    End Sub
    ''' <summary>
    ''' Each x, y pair in pathDisposed moves to the first pair in userData lying strictly closer
    ''' than syncObjectSet, and pathCache counts these moves. A pair with no close target is
    ''' appended to userData, so later pairs can snap to it. Example: target (0,0), radius 0.5,
    ''' points (0.3,0.1), (5,5), (5.2,5.1): the first snaps to (0,0), (5,5) is added as a target,
    ''' and the third snaps to it, giving a count of 2.
    ''' </summary>
    Private Sub BatchBuildCommand(ByRef userData As Double(), ByRef pathDisposed As Double(), syncObjectSet As Double, ByRef pathCache As Long)
        Dim y3 As Boolean, hj As Long
        Dim redundantPointLength As Long = pathDisposed.Length - 1
        On Error Resume Next
        Dim k As Long, sk As Long, preservePointLength As Long
        If userData.Length = 0 Then
            preservePointLength = -1
        Else
            preservePointLength = userData.Length - 1
        End If
        ' Distances are compared squared against the squared radius, so no square root is needed.
        For hj = 0 To redundantPointLength Step 2
            For k = 0 To preservePointLength Step 2
                If (userData(k) - pathDisposed(hj)) ^ 2 + (userData(k + 1) - pathDisposed(hj + 1)) ^ 2 < syncObjectSet ^ 2 Then
                    y3 = True : Exit For
                Else
                    y3 = False
                End If

            Next
            ' k still holds the index where the inner loop stopped on a match, which selects the
            ' target pair to copy.
            If y3 Then
                pathDisposed(hj) = userData(k) : pathDisposed(hj + 1) = userData(k + 1)
                pathCache = pathCache + 1
            Else
                If userData.Length = 0 Then
                    sk = -1
                Else
                    sk = userData.Length - 1
                End If
                ' userData grows by one pair: from length n the last index becomes n + 1, so the
                ' new pair sits at indices n and n + 1.
                ReDim Preserve userData(sk + 2)
                userData(sk + 1) = pathDisposed(hj) : userData(sk + 2) = pathDisposed(hj + 1)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Keeps the first point, then each point at least pathDisposed away from the last kept point,
    ''' and drops the rest; the final point can be dropped too. When two or more points remain, it
    ''' returns True, replaces userData and sets syncObjectSet to the number dropped; otherwise it
    ''' returns False and leaves userData alone. Example: (0,0), (0.004,0), (1,0), (1.003,0) with
    ''' 0.01 keeps (0,0) and (1,0) and reports 2 dropped.
    ''' </summary>
    Private Function BatchBuildCommand(ByRef userData As Double(), ByRef pathDisposed As Double, ByRef syncObjectSet As Long) As Boolean
        Dim k As Integer, y3() As Double
        Dim num As Integer : num = userData.Length - 1
        Dim sk As Boolean, flg As Integer, numKeyLast As Integer
        Dim reclimit1 As Integer
        ' y3 starts with the first point, and reclimit1 is the next free slot in it.
        reclimit1 = 2 : numKeyLast = 0 : ReDim y3(1) : y3(0) = userData(0) : y3(1) = userData(1)
        flg = 2
        For k = flg To num Step 2
            If ((userData(numKeyLast) - userData(k)) ^ 2 + (userData(numKeyLast + 1) - userData(k + 1)) ^ 2) < pathDisposed ^ 2 Then '距离小于容差则不处理,大于则处理
                sk = False
            Else
                ' numKeyLast moves to each kept point, so spacing is measured from the last kept
                ' point rather than from the previous input point.
                sk = True : numKeyLast = k
            End If
            If sk Then
                ReDim Preserve y3(reclimit1 + 1) : y3(reclimit1) = userData(k) : y3(reclimit1 + 1) = userData(k + 1)
                reclimit1 = reclimit1 + 2
            End If
            If k >= num - 1 Then Exit For
        Next
        ' More than two doubles means at least a second point survived; a single point cannot form
        ' a segment.
        If y3.Length > 2 Then
            ReDim userData(y3.Length - 1) : userData = y3
            BatchBuildCommand = True
            ' The dropped count is input points minus kept points; for example, 8 doubles in and 4
            ' kept gives 4 - 2 = 2.
            syncObjectSet = (num + 1) / 2 - y3.Length / 2
        Else
            BatchBuildCommand = False
        End If
    End Function
    ''' <summary>
    ''' Inserts vertices on one group's members. Each segment is passed, together with the flat
    ''' coordinate list syncObjectSet, to NetworkToken.CommonFunc.CreatePointoNPolyline1. The points
    ''' it returns are sorted and inserted as new vertices unless they are already present. A member
    ''' is skipped when its data has more than 16 entries and entry 17 equals 1.
    ''' </summary>
    Private Sub BatchBuildCommand(userData As String, pathDisposed As List(Of MyPoint3d), syncObjectSet As List(Of Double))
        Dim obj1 As List(Of MyPoint3d), arrList As List(Of ObjectId), doc As Document, curDb As Database, mc As MyPoint3d
        Dim x As Long, i1() As Double, countMaxindex As Integer, addTol As Double
        Dim ky As Long, cir As Long, lstObjects As List(Of Object), arr As Long, intList As List(Of Integer), sk As Long
        Dim arr1 As MyPoint3d() = Nothing, arr2() As Double = Nothing
        obj1 = New List(Of MyPoint3d) : ReDim i1(1)
        ' Inserted coordinates are rounded to the ssetCache(23) decimal count, and addTol from
        ' ssetCache(54) is passed on to the point search.
        countMaxindex = Convert.ToInt32(NetworkToken.ssetCache(23))
        addTol = Convert.ToDouble(NetworkToken.ChangeMethod(NetworkToken.ssetCache(54)))
        arrList = New List(Of ObjectId) : arrList = DaldaTor.FuncForGroup.GetGroupSSet(userData)
        doc = AcAp.DocumentManager.MdiActiveDocument : curDb = doc.Database
        Dim Trans As Transaction = curDb.TransactionManager.StartTransaction()
        Using Trans
            For ky = 0 To arrList.Count - 1
                lstObjects = New List(Of Object) : intList = New List(Of Integer)
                Dim xdataRes As List(Of Object) = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), arrList(ky), intList, lstObjects)
                If lstObjects.Count > 16 Then
                    If lstObjects(17) = 1 Then Continue For
                End If
                Dim obj As Entity = Trans.GetObject(arrList(ky), OpenMode.ForRead)
                ' The incoming value of pathDisposed is never read; it is replaced by this
                ' member's points.
                pathDisposed = MenuSettings.BatchBuildCommand(arrList(ky), "", False, 0)
                obj1 = New List(Of MyPoint3d)(pathDisposed)
                Dim boolClose As Boolean = True
                If TypeOf obj Is Polyline Then
                    Dim pline As Polyline = obj
                    ' For a polyline, the first point is appended to obj1, so a candidate equal to
                    ' the start point is treated as existing.
                    boolClose = pline.Closed : obj1.Add(obj1(0))
                End If
                ' A closed path has as many segments as points, including the closing one back to
                ' the first; an open path has one fewer.
                If boolClose Then
                    arr = pathDisposed.Count()
                Else
                    arr = pathDisposed.Count() - 1
                End If


                ' cir is the insertion index: it becomes the segment start index + 1 plus the
                ' vertices inserted so far. Example: for open (0,0),(10,0),(10,10), two points
                ' inserted on the first segment go to 1 and 2, so the second segment starts at cir
                ' 4, after the shifted (10,0).
                cir = 0
                For x = 0 To arr - 1
                    If (x <> arr - 1) Or (Not boolClose) Then
                        mc = pathDisposed(x + 1)
                    Else
                        mc = pathDisposed(0)
                    End If
                    Dim pdl As MyPoint3d = pathDisposed(x)
                    cir = 1 + cir
                    Call NetworkToken.CommonFunc.CreatePointoNPolyline1(syncObjectSet, arr1, arr2, addTol, pdl, mc)
                    If arr1 IsNot Nothing Then
                        If arr1.Length <> 0 Then
                            ' Candidates are ordered by their arr2 values before insertion, so
                            ' they enter the polyline in that order.
                            Call NetworkToken.CommonFunc.SortArray(arr2, arr1, 0, arr1.Length - 1)
                            For sk = 0 To arr1.Length - 1
                                mc = arr1(sk) : i1(0) = Math.Round(mc.x, countMaxindex) : i1(1) = Math.Round(mc.y, countMaxindex)
                                Try
                                    ' obj1 holds only the member's original points. An object that
                                    ' is not a Polyline fails the cast inside the Try, so nothing
                                    ' is inserted for it.
                                    If NetworkToken.CommonFunc.IndexPoint(obj1, mc) = -1 Then
                                        Dim pline As Polyline = obj : obj.UpgradeOpen()
                                        pline.AddVertexAt(cir, New Point2d(i1), 0, 0, 0) : cir = cir + 1
                                    End If
                                Catch
                                End Try
                            Next
                        End If
                        ' The arrays are cleared so the next segment starts with fresh results.
                        arr1 = Nothing : arr2 = Nothing
                    End If
                Next
            Next : Trans.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Collects the x, y pairs of all selected polylines into one flat list. It then runs vertex
    ''' insertion on five configured groups in turn, those named by ssetCache entries 52, 25, 77, 58
    ''' and 57. Any error ends the routine silently at L0.
    ''' </summary>
    Sub BatchBuildCommand(userData As List(Of ObjectId))
        On Error GoTo L0
        Dim y5 As List(Of Double), y6 As List(Of MyPoint3d), sset As String, doc1 As Document, curDb As Database, arr As Long, pline1 As Long
        y5 = New List(Of Double)
        sset = NetworkToken.ssetCache(52)
        Call DaldaTor.FuncForGroup.IsGroup(sset)
        y6 = New List(Of MyPoint3d)
        doc1 = AcAp.DocumentManager.MdiActiveDocument : curDb = doc1.Database
        Using trans As Transaction = curDb.TransactionManager.StartTransaction
            For Each mainPline As ObjectId In userData
                Dim polyidLast As Entity = trans.GetObject(mainPline, OpenMode.ForRead)
                If TypeOf polyidLast Is Polyline Then
                    ' y6 is replaced for each polyline, so only the last one's points reach the
                    ' callee.
                    y6 = MenuSettings.BatchBuildCommand(mainPline, "", False, 0)
                    arr = 2 * (y6.Count - 1)
                    For pline1 = 0 To y6.Count - 1
                        y5.Add(y6(pline1).x) : y5.Add(y6(pline1).y)
                    Next
                End If
            Next : trans.Commit()
        End Using

        Call BatchBuildCommand(sset, y6, y5)
        sset = NetworkToken.ssetCache(25)
        Call DaldaTor.FuncForGroup.IsGroup(sset)

        Call BatchBuildCommand(sset, y6, y5)
        sset = NetworkToken.ssetCache(77)
        Call DaldaTor.FuncForGroup.IsGroup(sset)

        Call BatchBuildCommand(sset, y6, y5)
        sset = NetworkToken.ssetCache(58)
        Call DaldaTor.FuncForGroup.IsGroup(sset)

        Call BatchBuildCommand(sset, y6, y5)
        sset = NetworkToken.ssetCache(57)
        Call DaldaTor.FuncForGroup.IsGroup(sset)

        Call BatchBuildCommand(sset, y6, y5)

L0:
    End Sub

    ''' <summary>
    ''' Reverses the direction of the polylines collected by FileHelper.BatchBuildCommand and swaps
    ''' the point blocks at mirrored vertex positions, updating their coordinate attributes. Each
    ''' block swap and each polyline rewrite commits in its own transaction.
    ''' </summary>
    Sub ExitDialog()
        Dim j As Integer
        If Not NetworkToken.CommonFunc.IsRegist() Then
            AcAp.ShowModalDialog(NetworkToken.CommonFunc.frmRegistrationShow())
            Exit Sub
        End If
        Dim pointList As List(Of MyPoint3d), groupName As String, hlStyle As Boolean, basePt As MyPoint3d
        Dim coords() As Double, xdVals As List(Of Object), xdCodes As List(Of Integer)
        Dim curDb As Database, doc As Document, x As Long
        Dim idx As Integer, msgResult As Integer, stepLen As Integer
        Dim msg As String, parentId As ObjectId, layerName As String
        Dim selIds As New List(Of ObjectId)
        xdCodes = New List(Of Integer)
        xdVals = New List(Of Object)
        layerName = ""
        Dim plPoints As New List(Of MyPoint3d)
        On Error GoTo L0
        MenuSettings.UncheckAspect()
        If Not MenuSettings.BatchBuildCommand() Then
            msgResult = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(11102), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If msgResult = 6 Then
                AcAp.ShowModalDialog(New DaldaTor.frmParameter)
            Else
                Exit Sub
            End If
        End If
        If Not MenuSettings.BatchBuildCommand() Then Exit Sub
        doc = AcAp.DocumentManager.MdiActiveDocument
        curDb = doc.Database
        ' A second Yes/No confirmation must be answered Yes before objects are collected, and an
        ' empty collection ends the command.
        msgResult = MessageBox.Show(SolutionStream.BatchBuildCommand(11163) & MenuSettings.userData & SolutionStream.BatchBuildCommand(11222), SolutionStream.BatchBuildCommand(11273), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If msgResult = 6 Then
            FileHelper.BatchBuildCommand(selIds)
            If selIds.Count = 0 Then Exit Sub
        Else
            Exit Sub
        End If
        Dim idx1 As Long, idx2 As Long
        Dim startPt As MyPoint3d, endPt As MyPoint3d
        Dim attrs As AttributeCollection, blkRef As BlockReference, newPos As Point3d, disp As Matrix3d
        Dim attRef As AttributeReference, attRef2 As AttributeReference
        Dim pline As Polyline
        ' With hlStyle set, each reversed polyline is moved to the layer named by ssetCache(18).
        hlStyle = Convert.ToInt32(NetworkToken.ssetCache(21)) <> 0
        If hlStyle Then
            layerName = NetworkToken.ssetCache(18).ToString
            AssemblyQueue.BatchBuildCommand(layerName)
        End If
        stepLen = 2
        If ConnectionDictionary.UserExited = True Then Exit Sub
        Call ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(11328), 0, selIds.Count - 1)
        pointList = New List(Of MyPoint3d)
        basePt = New MyPoint3d
        groupName = NetworkToken.ssetCache(0)
        Call DaldaTor.FuncForGroup.IsGroup(groupName)
        ' Point records come from the ssetCache(0) group and are not reloaded, so later lookups
        ' still see the coordinates they had before any block was moved.
        pointList = DatabaseQueue.BatchBuildCommand(groupName, False)
        For x = 0 To selIds.Count - 1
            plPoints = MenuSettings.BatchBuildCommand(selIds(x), "", False, 0)
            Call StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), selIds(x), xdCodes, xdVals)
            If xdVals.Count > 5 Then
                If xdVals(7).ToString().Contains(SolutionStream.BatchBuildCommand(598)) Then
                    parentId = selIds(x)
                Else
                    parentId = ObjectId.Null
                End If
            Else
                parentId = ObjectId.Null
            End If
            ' coords holds the point list reversed and flattened: points P0, P1, P2 give P2.x,
            ' P2.y, P1.x, P1.y, P0.x, P0.y.
            ReDim coords(2 * plPoints.Count - 1)
            idx = 0
            For j = plPoints.Count - 1 To 0 Step -1
                coords(idx + 1) = plPoints(j).y
                coords(idx) = plPoints(j).x
                idx = idx + stepLen
            Next
            startPt = New MyPoint3d
            endPt = New MyPoint3d
            ' Pair j joins vertex j counted from the end with vertex j counted from the start. For
            ' three points the pairs are (P2,P0), (P1,P1) and (P0,P2). The outer pair is visited
            ' twice, but the second visit moves each block to where the first already put it,
            ' because the records keep their old coordinates; the middle block stays where it is.
            For j = 0 To (coords.Length - 1) \ 2
                startPt.x = coords(2 * j)
                startPt.y = coords(2 * j + 1)
                startPt.ParentObject = parentId
                endPt.ParentObject = parentId
                endPt.x = coords(coords.Length - 2 * j - 2)
                endPt.y = coords(coords.Length - 2 * j - 1)
                idx1 = NetworkToken.CommonFunc.IndexPointWithParent(pointList, startPt)
                idx2 = NetworkToken.CommonFunc.IndexPointWithParent(pointList, endPt)
                ' A vertex without a record stops the pairing for this polyline, but the polyline
                ' is still reversed below.
                If idx1 = -1 Or idx2 = -1 Then Exit For
                startPt = pointList(idx1)
                endPt = pointList(idx2)
                ' If either record has Type 2, both points are looked up again with the polyline's
                ' id as owner, and a miss then also stops the pairing.
                If startPt.Type = 2 Or endPt.Type = 2 Then
                    startPt.ParentObject = selIds(x)
                    idx1 = NetworkToken.CommonFunc.IndexPointWithParent(pointList, startPt)
                    endPt.ParentObject = selIds(x)
                    idx2 = NetworkToken.CommonFunc.IndexPointWithParent(pointList, endPt)
                End If
                If idx1 = -1 Or idx2 = -1 Then Exit For
                Using trans As Transaction = curDb.TransactionManager.StartTransaction
                    newPos = New Point3d(endPt.x, endPt.y, 0)
                    blkRef = trans.GetObject(startPt.Objec, OpenMode.ForWrite)
                    attrs = blkRef.AttributeCollection
                    For Each attId As ObjectId In attrs
                        attRef = trans.GetObject(attId, OpenMode.ForWrite)
                        If attRef.Tag = SolutionStream.BatchBuildCommand(9485) Then
                            attRef.TextString = newPos.X.ToString()
                        ElseIf attRef.Tag = SolutionStream.BatchBuildCommand(9488) Then
                            attRef.TextString = newPos.Y.ToString()
                        End If
                    Next
                    ' Each block is moved by the displacement from its current Position to the
                    ' other point's recorded coordinates, after its X and Y attributes have been
                    ' set to that position as text.
                    disp = Matrix3d.Displacement(newPos - blkRef.Position)
                    blkRef.TransformBy(disp)
                    blkRef = trans.GetObject(endPt.Objec, OpenMode.ForWrite)
                    newPos = New Point3d(startPt.x, startPt.y, 0)
                    attrs = blkRef.AttributeCollection
                    For Each attId2 As ObjectId In attrs
                        attRef2 = trans.GetObject(attId2, OpenMode.ForWrite)
                        If attRef2.Tag = SolutionStream.BatchBuildCommand(9485) Then
                            attRef2.TextString = newPos.X.ToString()
                        ElseIf attRef2.Tag = SolutionStream.BatchBuildCommand(9488) Then
                            attRef2.TextString = newPos.Y.ToString()
                        End If
                    Next
                    disp = Matrix3d.Displacement(newPos - blkRef.Position)
                    blkRef.TransformBy(disp)
                    trans.Commit()
                End Using
            Next
            ' The reversed list is written back vertex by vertex; the count is unchanged, so every
            ' index exists.
            plPoints.Reverse()
            Using trans As Transaction = curDb.TransactionManager.StartTransaction
                pline = trans.GetObject(selIds(x), OpenMode.ForWrite)
                For j = 0 To plPoints.Count - 1
                    pline.SetPointAt(j, New Point2d(plPoints(j).x, plPoints(j).y))
                Next
                If hlStyle Then
                    pline.Layer = layerName
                End If
                trans.Commit()
            End Using
            ' Cancelling keeps the pairs and polylines already handled, since each was committed
            ' separately.
            Call ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(11361), 0, selIds.Count - 1, x)
            If ConnectionDictionary.UserExited = True Then
                Exit Sub
            End If
        Next
        Call ConnectionDictionary.BatchBuildCommand()
        ' After a completed loop, x equals the selection count; for example, 3 for three
        ' polylines.
        msg = SolutionStream.BatchBuildCommand(11396) & x
        MessageBox.Show(msg, SolutionStream.BatchBuildCommand(11273), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
L0:
        Call ConnectionDictionary.BatchBuildCommand()
    End Sub

    ''' <summary>
    ''' Records, on each selected object, references to the point records at its vertices. After the
    ''' application name (code 1001), each vertex adds the matching record's object (code 1005), its
    ''' number (code 1000) and its position (code 1010). The list is then written with
    ''' StreamSet.BatchBuildCommand.
    ''' </summary>
    Sub BatchBuildForm()
        If Not NetworkToken.CommonFunc.IsRegist() Then
            Dim regResult As DialogResult = AcAp.ShowModalDialog(NetworkToken.CommonFunc.frmRegistrationShow())
            Exit Sub
        End If
        Dim poliOb As ObjectId, pointList As List(Of MyPoint3d), arr(2) As Double, curDb As Database, doc As Document, edt As Editor
        Dim intDesc(1) As Integer, arrStr(1)
        doc = AcAp.DocumentManager.MdiActiveDocument
        curDb = doc.Database : edt = doc.Editor
        Dim pForm As DaldaTor.frmSelObjProperty
        Dim index As Integer
        Dim sset As List(Of ObjectId)
        Using trans As Transaction = curDb.TransactionManager.StartTransaction
            poliOb = curDb.Clayer : trans.Commit()
        End Using
        If Not MenuSettings.BatchBuildCommand() Then
            Try
                index = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If 6 = index Then
                    Dim rest As DialogResult = AcAp.ShowModalDialog(New DaldaTor.frmParameter)
                Else
                    Exit Sub
                End If
            Catch
            End Try
        End If

        Call NetworkToken.ProcessPending()
        If Not MenuSettings.BatchBuildCommand() Then Exit Sub
        pForm = New DaldaTor.frmSelObjProperty
        pForm.Text = SolutionStream.BatchBuildCommand(9280)
        pForm.IsClosedFind = True
        pForm.IsUnClosedFind = True
        pForm.IsCircle = True
        Dim rst1 As DialogResult = AcAp.ShowModalDialog(pForm)
        NetworkToken.CurrentGroupName = pForm.ThisBgroupName
        sset = pForm.sset
        pForm.Close()
        If sset.Count = 0 Then Exit Sub
        Dim objPoints As List(Of MyPoint3d), xdVals As List(Of Object), xdCodes As List(Of Integer)
        Dim i As Integer, idx As Integer, k As Integer
        Dim curPt As MyPoint3d, foundPt As MyPoint3d
        ' Records are looked up in the list that DatabaseQueue.UncheckAspect returns for the
        ' ssetCache(0) group.
        pointList = DatabaseQueue.UncheckAspect(NetworkToken.ssetCache(0), False)
        Using trans As Transaction = curDb.TransactionManager.StartTransaction
            For i = 0 To sset.Count - 1
                xdVals = New List(Of Object)
                xdCodes = New List(Of Integer)
                xdCodes.Add(1001)
                xdVals.Add(SolutionStream.BatchBuildCommand(11441))
                objPoints = MenuSettings.BatchBuildCommand(sset(i), "", False, 0)
                For k = 0 To objPoints.Count - 1
                    curPt = objPoints(k)
                    idx = NetworkToken.CommonFunc.IndexPointWithParent(pointList, curPt)
                    ' A vertex with no matching record shows a message, aborts the transaction and
                    ' ends the command, so objects after it get nothing.
                    If idx = -1 Then
                        MessageBox.Show(SolutionStream.BatchBuildCommand(11458))
                        trans.Abort()
                        Exit Sub
                    End If
                    foundPt = pointList(idx)
                    xdCodes.Add(1005)
                    xdVals.Add(foundPt.Objec)
                    xdCodes.Add(1000)
                    xdVals.Add(foundPt.number)
                    xdCodes.Add(1010)
                    ' Z is written as 0, whatever the record holds.
                    xdVals.Add(New Point3d(foundPt.x, foundPt.y, 0))
                Next
                Call StreamSet.BatchBuildCommand(sset(i), xdCodes, xdVals)
            Next
            trans.Commit()
        End Using
    End Sub

End Module
End Namespace
