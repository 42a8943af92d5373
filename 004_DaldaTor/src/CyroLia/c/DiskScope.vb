Imports DaldaTor
Imports Teigha.Geometry
Imports Teigha.DatabaseServices


Namespace CyroLia.c
Module DiskScope

    ''' <summary>
    ''' Stampa le etichette nei terreni
    ''' </summary>
    Friend Sub NumberParcels(ByVal digitForm As frmDeclareDigitLn)
        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        Dim parcelLayer As String = ""
        Dim listIndice As New List(Of Integer)
        Dim tmpList As New List(Of Object)
        Dim listParcels As New List(Of Parcel)
        Dim listPointForConnection As List(Of MyPoint3d)
        Dim myLines As List(Of MyLine)
        Dim areaMain As Double
        Dim progressCount As Long
        Dim idVertex As Long
        Dim objParcel As Entity
        Dim colorIndex As Integer
        Dim completeIntNo As Integer
        Dim countMaxP As Integer
        Dim idonnexionDictGroup As String
        Dim pathShapePreviusParcel As String
        Dim lenghtListObjId As Integer
        Dim fieldEditPath1 As String
        Dim myObjtr As Teigha.DatabaseServices.Transaction
        Dim frmNote As frmInfoParcel
        Dim messageResult As System.Windows.Forms.DialogResult

        ' groupName selects the parcel colour below (2 for the value cq(58), 3 for cq(57), 1 for
        ' any other), whether borders are drawn per parcel (cq(25)) or in one batch, and whether
        ' areas are computed (skipped for cq(52)). An empty name skips everything inside the If,
        ' so only FreeSymbol and the id rebuild run.
        Dim groupName As String = digitForm.SelectedLy
        NetworkToken.FreeSymbol()

        Dim listIdsForGrp As New List(Of ObjectId)
        ' The form's Lns list is replaced by whatever ResourceDictionary.BatchBuildCommand returns
        ' for it; every later step, including the selection count in the summary, works on that
        ' returned list.
        listIdsForGrp = digitForm.Lns
        listIdsForGrp = ResourceDictionary.BatchBuildCommand(listIdsForGrp)

        If groupName = NetworkToken.cq(58) Then
            colorIndex = 2
        ElseIf groupName = NetworkToken.cq(57) Then
            colorIndex = 3
        Else
            colorIndex = 1
        End If

        If groupName <> "" Then

            Dim boolIsGroup As Boolean = FuncForGroup.IsGroup(groupName)
            ' Taken from the rebuilt list before any parcel is processed; this is the selection
            ' count printed in the summary label.
            lenghtListObjId = listIdsForGrp.Count
            FuncForGroup.RemoveObjsFromGrp(groupName, listIdsForGrp)
            FuncForGroup.AddObjsToGrp(groupName, listIdsForGrp, Nothing)

            ' Convert.ToInt32 throws on text that is not an integer, and since this sits outside
            ' any Try the command ends here, before the parcels are opened.
            completeIntNo = Convert.ToInt32(NetworkToken.cq(23))

            doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database

            ' idVertex grows by Count - 1 for each parcel read below and later serves as the
            ' maximum of the numbering and border progress bars.
            idVertex = 0
            listPointForConnection = New List(Of MyPoint3d)
            parcelLayer = NetworkToken.cq(27)

            'ESTRAGGO TUTTE LE MIE LINEE
            myLines = New List(Of MyLine)(NetworkToken.BatchBuildCommand(parcelLayer))

            ' Progress window for the parcel-reading loop; its maximum is Count - 1, the last loop
            ' index, so a selection of one parcel gives a maximum of 0.
            idonnexionDictGroup = SolutionStream.BatchBuildCommand(9006)
            ConnectionDictionary.BatchBuildCommand(idonnexionDictGroup, 0, listIdsForGrp.Count - 1)

            ' parcelLayer is reused: it held cq(27) for the line list above and now holds cq(0),
            ' the group whose points become listPointForConnection.
            parcelLayer = NetworkToken.cq(0)
            FuncForGroup.IsGroup(parcelLayer)
            listPointForConnection = DatabaseQueue.BatchBuildCommand(parcelLayer, False)

            ' ServerService receives the ids, the integer parsed from cq(23), and the point and
            ' line lists as loaded at this moment.
            ServerService.BatchBuildCommand(listIdsForGrp, completeIntNo, listPointForConnection, myLines, idonnexionDictGroup)

            '*************PER OGNI PARTICELLA*********************
            For nParcel As Integer = 0 To listIdsForGrp.Count - 1
                ' One transaction per parcel, committed at the end of the iteration. If an
                ' iteration throws, the Using block disposes the transaction uncommitted and the
                ' exception leaves NumberParcels, since this loop has no Try; parcels committed in
                ' earlier iterations keep their changes.
                myObjtr = db.TransactionManager.StartTransaction
                Using myObjtr
                    Dim listMyPnt2 As List(Of MyPoint3d)
                    objParcel = myObjtr.GetObject(listIdsForGrp(nParcel), OpenMode.ForWrite)
                    objParcel.ColorIndex = colorIndex
                    ' listParcels must be empty before this loop, so the new Parcel sits at index
                    ' nParcel and can be addressed with the loop counter. Parcel is a reference
                    ' type (its Objec is assigned through the list indexer), so later changes made
                    ' through listParcels(nParcel) stay in the list.
                    listParcels.Add(New Parcel)
                    listParcels(nParcel).Objec = listIdsForGrp(nParcel)

                    FuncForGroup.IsGroup(groupName)

                    'ESTRAGGO I PUNTI DELLA PARTICELLA
                    listMyPnt2 = MenuSettings.BatchBuildCommand(listIdsForGrp(nParcel), groupName, False, 0)
                    ' Drops a closing vertex that repeats the first one with exactly equal x and
                    ' y, with no tolerance. Example: A, B, C, A becomes A, B, C, while A, B, C, A'
                    ' with A' 0.001 away keeps all four. The Count > 1 guard leaves a single-point
                    ' list intact.
                    If listMyPnt2.Count > 1 Then
                        If listMyPnt2(0).x = listMyPnt2(listMyPnt2.Count - 1).x And listMyPnt2(0).y = listMyPnt2(listMyPnt2.Count - 1).y Then
                            listMyPnt2.RemoveAt(listMyPnt2.Count - 1)
                        End If
                    End If

                    listParcels(nParcel).AllPoints = listMyPnt2
                    ' Adds one less than the vertex count: parcels of 3 and 4 vertices give 2 + 3
                    ' = 5. A parcel whose list is empty subtracts 1.
                    idVertex += listMyPnt2.Count - 1

                    ' The xdata read into listIndice and tmpList for this parcel is handed
                    ' straight back to StreamSet.BatchBuildCommand for the same id; both lists are
                    ' shared across iterations and with the later border step.
                    StreamSet.UncheckAspect(listIdsForGrp(nParcel), listIndice, tmpList)
                    StreamSet.BatchBuildCommand(listIdsForGrp(nParcel), listIndice, tmpList)
                    myObjtr.Commit()
                End Using
            Next

            ' Points and lines are read again after the per-parcel commits, so numbering and
            ' border drawing work on lists loaded after those writes, not on the ones loaded
            ' before the loop.
            parcelLayer = NetworkToken.cq(0)
            listPointForConnection = DatabaseQueue.BatchBuildCommand(parcelLayer, False)
            parcelLayer = NetworkToken.cq(27)
            myLines = NetworkToken.BatchBuildCommand(parcelLayer)
            Try
                ' SetParcelStartPoints chooses each parcel's start vertex and may ask the user to
                ' pick one. Any exception from it shows an information message and ends the
                ' command before numbering, with start-point xdata already committed for the
                ' parcels handled before the failure.
                listParcels = SetParcelStartPoints(listParcels, digitForm.TypeParcel.SelectedIndex)
            Catch ex As Exception
                messageResult = System.Windows.Forms.MessageBox.Show(SolutionStream.BatchBuildCommand(36376) + System.Environment.NewLine + SolutionStream.BatchBuildCommand(36443), SolutionStream.BatchBuildCommand(36482), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                Exit Sub
            End Try

            fieldEditPath1 = NetworkToken.cq(12)
            Dim pathShapeExist As Boolean = AssemblyQueue.BatchBuildCommand(fieldEditPath1)

            pathShapePreviusParcel = NetworkToken.cq(1).ToString
            Dim verifiedFilePreviousParcel As Boolean = AssemblyQueue.BatchBuildCommand(pathShapePreviusParcel)

            AssemblyQueue.yn(pathShapePreviusParcel)
            ' countMaxP is the pointCounter that RenumberPoints raises once per newly created
            ' vertex point; the summary prints it.
            countMaxP = 0

            idonnexionDictGroup = SolutionStream.BatchBuildCommand(9053)
            ' Checked before the numbering window opens, so a cancel in the reading window ends
            ' the command here.
            If ConnectionDictionary.UserExited = True Then
                Exit Sub
            End If
            ' Progress for RenumberPoints: maximum idVertex, and progressCount, passed ByRef,
            ' advances once per vertex visited, intro parcels included.
            ConnectionDictionary.BatchBuildCommand(idonnexionDictGroup, 0, idVertex)
            progressCount = 0

            '*****************NUMERAZIONE***************************************
            Try
                ' keepNumbers is the negation of the chkNotRename check box. countMaxP comes back
                ' through pointCounter and is printed in the summary. Any exception from here to
                ' the end of the loop below closes the progress window, is shown in a message box
                ' and ends the command.
                RenumberPoints(listParcels, countMaxP, idonnexionDictGroup, idVertex, progressCount, listPointForConnection, digitForm.isUCS, Not digitForm.chkNotRename.Checked)

                ' Second pass: pushes the numbers decided by RenumberPoints into the drawing. Its
                ' bar runs to the list Count, which now includes the points RenumberPoints
                ' appended.
                idonnexionDictGroup = SolutionStream.BatchBuildCommand(9185)
                ConnectionDictionary.BatchBuildCommand(idonnexionDictGroup, 0, listPointForConnection.Count)
                Dim listNewIds As New List(Of ObjectId)
                ' Each entry is copied into myPoint, changed, and stored back at the end of the
                ' iteration; a change made only to myPoint would otherwise not reach the list.
                For nPoint As Integer = 0 To listPointForConnection.Count - 1
                    NetworkToken.ProcessPending()
                    Dim myPoint As MyPoint3d = listPointForConnection(nPoint)
                    ConnectionDictionary.BatchBuildCommand(idonnexionDictGroup, 0, listPointForConnection.Count, nPoint)
                    ' Leaving here skips the group add after the loop, so ids collected in
                    ' listNewIds so far are not added to the cq(0) group.
                    If ConnectionDictionary.UserExited = True Then
                        Exit Sub
                    End If
                    ' Only points flagged isRenamed whose number differs from oldNumber are
                    ' written; a point renamed to the number it already had is left alone in the
                    ' drawing but still stored back.
                    If myPoint.isRenamed And Not (myPoint.number = myPoint.oldNumber) Then
                        ' A Null Objec marks a point that RenumberPoints appended with a
                        ' dictForUpdate and no block yet. The creation call reads the values under
                        ' five SolutionStream keys; both places in RenumberPoints that append
                        ' points set all five, and a missing key would throw KeyNotFoundException,
                        ' caught below.
                        If CType(myPoint.Objec, ObjectId) = ObjectId.Null Then
                            Dim dictUpdate As Dictionary(Of String, Object) = myPoint.dictForUpdate
                            myPoint.Objec = DatabaseQueue.BatchBuildCommand(myPoint, CStr(dictUpdate(SolutionStream.BatchBuildCommand(9100))), CInt(dictUpdate(SolutionStream.BatchBuildCommand(9119))), myPoint.number, myPoint.x.ToString, myPoint.y.ToString, "", "", CStr(dictUpdate(SolutionStream.BatchBuildCommand(9138))), "", "", CStr(dictUpdate(SolutionStream.BatchBuildCommand(9161))), CStr(dictUpdate(SolutionStream.BatchBuildCommand(9170))), dictUpdate(SolutionStream.BatchBuildCommand(9119)).ToString, "", "", "")
                            listNewIds.Add(CType(myPoint.Objec, ObjectId))
                        Else
                            ' An existing point block gets the attribute with the matching tag
                            ' rewritten; WritePointNumber takes myPoint ByRef and clears its
                            ' isRenamed before it is stored back.
                            WritePointNumber(myPoint)
                        End If

                        ' FindPointByOrigin looks for a point whose x and y lie within 0.05 of
                        ' myPoint's x0 and y0; when one is found, that point takes myPoint's
                        ' number, its block is rewritten and its list entry replaced. Example:
                        ' myPoint with x0 = 10, y0 = 20 and another point at (10.03, 19.98) end
                        ' with the same number.
                        Dim positionUpdate As Integer = CInt(FindPointByOrigin(listPointForConnection, myPoint))
                        If positionUpdate <> -1 Then
                            Dim myPointInner As MyPoint3d = listPointForConnection(positionUpdate)
                            myPointInner.number = myPoint.number
                            WritePointNumber(myPointInner)
                            listPointForConnection(positionUpdate) = myPointInner
                        End If
                    End If
                    listPointForConnection(nPoint) = myPoint
                Next
                ' New point ids join the cq(0) group in one call after the loop; with no new
                ' points the list passed is empty.
                FuncForGroup.AddObjsToGrp(CStr(NetworkToken.cq(0)), listNewIds, Nothing)
            Catch ex As Exception
                ConnectionDictionary.BatchBuildCommand()
                System.Windows.Forms.MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            ' Label for the border pass. progressCount is reset, but DrawBorderLines takes its
            ' progress value ByVal, so each call below starts its bar from the value passed in
            ' rather than from where the previous call stopped.
            idonnexionDictGroup = SolutionStream.BatchBuildCommand(36501)
            progressCount = 0

            '*********************CONFINI**********************************
            If groupName = NetworkToken.cq(25) Then
                ConnectionDictionary.BatchBuildCommand(idonnexionDictGroup, 0, idVertex)
                For Each k As Parcel In listParcels
                    Dim listPcl As New List(Of Parcel)
                    listPcl.Add(k)
                    StreamSet.UncheckAspect(CType(k.Objec, ObjectId), listIndice, tmpList)
                    ' Entry 24 is split on a SolutionStream separator; part 0 is the start-point
                    ' rule read by SetParcelStartPoints, and parts 1 and 2 are parsed with
                    ' Convert.ToBoolean here, so an entry with fewer than three parts or a
                    ' non-boolean part throws and, outside any Try, ends the command. Example:
                    ' parts {"1", "False", "True"} take the second branch.
                    Dim distSplit() As String = tmpList(24).ToString.Split(New String() {SolutionStream.BatchBuildCommand(1142)}, StringSplitOptions.None)
                    If Convert.ToBoolean(distSplit(1)) Then
                        If ConnectionDictionary.UserExited = True Then
                            Exit Sub
                        End If
                        ' DialogResult.No becomes line type 0 inside DrawParcelBorders, so the
                        ' type of each segment of the parcel is decided by IsNewPointLine.
                        DrawParcelBorders(listPcl, myLines, listPointForConnection, idonnexionDictGroup, progressCount, idVertex, System.Windows.Forms.DialogResult.No, 0, groupName)

                    ElseIf Convert.ToBoolean(distSplit(2)) Then
                        If ConnectionDictionary.UserExited = True Then
                            Exit Sub
                        End If
                        DrawParcelBorders(listPcl, myLines, listPointForConnection, idonnexionDictGroup, progressCount, idVertex, System.Windows.Forms.DialogResult.No, 0, groupName)

                    Else
                        If ConnectionDictionary.UserExited = True Then
                            Exit Sub
                        End If
                        ' DialogResult.Yes is used only when parts 1 and 2 are both False; it
                        ' becomes type 1 for every segment of the parcel's own outline.
                        DrawParcelBorders(listPcl, myLines, listPointForConnection, idonnexionDictGroup, progressCount, idVertex, System.Windows.Forms.DialogResult.Yes, 0, groupName)
                    End If
                Next
            Else
                If ConnectionDictionary.UserExited = True Then
                    Exit Sub
                End If
                ConnectionDictionary.BatchBuildCommand(idonnexionDictGroup, 0, idVertex)
                ' All selected ids go in one call with type 0; the bar maximum is idVertex.
                DrawBorderLines(listIdsForGrp, 0, myLines, listPointForConnection, idonnexionDictGroup, idVertex, progressCount, groupName)
            End If

            ' Areas are computed for every group except cq(52). For cq(25) this also reorders
            ' listParcels, because ComputeAreasByIndex removes each matched set from the list it
            ' receives and appends what StructedObjectForArea returns.
            If Not groupName = NetworkToken.cq(52) Then
                ComputeAreasByIndex(listParcels, groupName)
            End If

            ' postionParcel collects the summary text, one block per top-level parcel followed by
            ' its intro parcels; tmpListInner and listInnerRenumerate are refilled for each entity
            ' read.
            Dim tmpListInner As New List(Of Object)
            Dim listInnerRenumerate As New List(Of Integer)
            Dim postionParcel As String = ""

            For nparcelfg As Integer = 0 To listParcels.Count - 1
                StreamSet.UncheckAspect(CType(listParcels(nparcelfg).Objec, ObjectId), listInnerRenumerate, tmpListInner)
                ' Entry 21 is the text shown for the parcel; an empty entry adds nothing. Entry 12
                ' is the parcel area written by UpdateParcelAreas, rounded to an integer for a
                ' parcel alone in its set or to two decimals otherwise; when it is 0 the line
                ' shows the text without an area.
                If tmpListInner(21) <> "" Then
                    If tmpListInner(12) <> 0 Then
                        postionParcel = postionParcel + tmpListInner(21) + SolutionStream.BatchBuildCommand(5897) + tmpListInner(12).ToString + SolutionStream.BatchBuildCommand(9251) + "²"c + SolutionStream.BatchBuildCommand(9256) + SolutionStream.BatchBuildCommand(9259)
                    Else
                        postionParcel = postionParcel + tmpListInner(21) + SolutionStream.BatchBuildCommand(9259)
                    End If
                End If

                ' The heading is built once: areaMain becomes non-zero with the first entity whose
                ' entry 20, the set total from UpdateParcelAreas, is non-zero and whose entry 7
                ' passes the late-bound test through CallByName, a member named by a
                ' SolutionStream string given another such string as argument. The heading goes in
                ' front of all text collected so far.
                If tmpListInner(20) <> 0 And areaMain = 0 And CallByName(tmpListInner(7), SolutionStream.BatchBuildCommand(30074), CallType.Get, SolutionStream.BatchBuildCommand(5897)) Then
                    areaMain = CDbl(tmpListInner(20))
                    ' Left with InStr keeps entry 7 up to and including the first occurrence of
                    ' the separator, or nothing when InStr returns 0. Math.Round rounds halves to
                    ' even: a total of 1234.5 prints as 1234 and 1235.5 as 1236.
                    postionParcel = Left(CStr(tmpListInner(7)), InStr(CStr(tmpListInner(7)), SolutionStream.BatchBuildCommand(5897))) + Math.Round(Convert.ToDouble(tmpListInner(20))).ToString + SolutionStream.BatchBuildCommand(9251) + SolutionStream.BatchBuildCommand(9264) + SolutionStream.BatchBuildCommand(9256) + SolutionStream.BatchBuildCommand(9259) + MenuSettings.userData + postionParcel
                End If

                'Stampo gli introdotti
                For n1parcelin As Integer = 0 To listParcels(nparcelfg).IntroParcels.Count - 1
                    ' Intro parcels one level down are listed with the same rules; their own
                    ' IntroParcels are not visited here. If one of them supplies the first
                    ' non-zero total, its heading uses a different tail string.
                    StreamSet.UncheckAspect(CType(listParcels(nparcelfg).IntroParcels(n1parcelin).Objec, ObjectId), listInnerRenumerate, tmpListInner)
                    If tmpListInner(21) <> "" Then
                        If tmpListInner(12) <> 0 Then
                            postionParcel = postionParcel + tmpListInner(21) + SolutionStream.BatchBuildCommand(5897) + CStr(tmpListInner(12)) + SolutionStream.BatchBuildCommand(9251) + "²"c + SolutionStream.BatchBuildCommand(9256) + SolutionStream.BatchBuildCommand(9259)
                        Else
                            postionParcel = postionParcel + tmpListInner(21) + SolutionStream.BatchBuildCommand(9259)
                        End If
                    End If

                    If tmpListInner(20) <> 0 And areaMain = 0 And CallByName(tmpListInner(7), SolutionStream.BatchBuildCommand(30074), CallType.Get, SolutionStream.BatchBuildCommand(5897)) Then
                        areaMain = CDbl(tmpListInner(20))
                        postionParcel = Left(CStr(tmpListInner(7)), InStr(CStr(tmpListInner(7)), SolutionStream.BatchBuildCommand(5897))) + Math.Round(Convert.ToDouble(tmpListInner(20))).ToString + SolutionStream.BatchBuildCommand(9267) + postionParcel
                    End If
                Next
                ' MenuSettings.userData follows each top-level parcel's block of text.
                postionParcel += MenuSettings.userData

            Next

            ' Closes the progress window with the same no-argument call the numbering error
            ' handler makes.
            ConnectionDictionary.BatchBuildCommand()

            ' frmInfoParcel gets the per-parcel text in ChangeMethod; postionParcel is then reused
            ' for the label line with the group name, the selection count and countMaxP.
            frmNote = New frmInfoParcel
            frmNote.ChangeMethod.Text = postionParcel
            frmNote.Text = SolutionStream.BatchBuildCommand(9280)
            postionParcel = SolutionStream.BatchBuildCommand(9339) + groupName + SolutionStream.BatchBuildCommand(9360)

            postionParcel &= lenghtListObjId
            postionParcel = postionParcel & MenuSettings.userData & SolutionStream.BatchBuildCommand(9405) & countMaxP
            frmNote.Label1.Text = postionParcel

            ' Shown modeless, so the command finishes while the summary stays open.
            HostMgd.ApplicationServices.Application.ShowModelessDialog(frmNote)
            NetworkToken.BatchBuildForm()
        End If

    End Sub


    ''' <summary>
    ''' Fills area xdata for the given parcels grouped by table number or, for cq(25) drawings
    ''' without table numbers, by base name. GetTableNumbers or GetParcelNames lists the distinct
    ''' keys found in the whole group, FilterParcelsByTable or FilterParcelsByName picks the given
    ''' parcels with each key, and UpdateParcelAreas writes areas for that set, with isMultiple set
    ''' when the set holds more than one parcel. A groupName matching none of the four values leaves
    ''' tmpList empty and nothing happens.
    ''' </summary>
    Friend Sub ComputeAreasByIndex(ByVal parcels As List(Of Parcel), ByVal groupName As String)
        Dim numParcelArr As Boolean
        Dim tmpList As New List(Of Object)
        Dim nomeIndice As String = ""
        Dim ParcelPass As New List(Of Parcel)
        Dim numParcel As Object

        numParcelArr = False

        ' Each group uses its own index string from SolutionStream as the text looked for in entry
        ' 7.
        If groupName = NetworkToken.cq(25) Then
            nomeIndice = SolutionStream.BatchBuildCommand(8761)
            tmpList = GetTableNumbers(nomeIndice, NetworkToken.cq(25).ToString)
            ' No table numbers in the cq(25) group: the keys become names, and numParcelArr makes
            ' the loop filter by name instead of by number.
            If tmpList.Count = 0 Then
                tmpList = GetParcelNames(nomeIndice, NetworkToken.cq(25).ToString, False)
                numParcelArr = True
            End If
        ElseIf groupName = NetworkToken.cq(58) Then
            nomeIndice = SolutionStream.BatchBuildCommand(8752)
            tmpList = GetTableNumbers(nomeIndice, NetworkToken.cq(58).ToString)
        ElseIf groupName = NetworkToken.cq(57) Then
            nomeIndice = SolutionStream.BatchBuildCommand(8777)
            tmpList = GetTableNumbers(nomeIndice, NetworkToken.cq(57).ToString)
        ElseIf groupName = NetworkToken.cq(71) Then
            nomeIndice = SolutionStream.BatchBuildCommand(8768)
            tmpList = GetTableNumbers(nomeIndice, NetworkToken.cq(71).ToString)
        End If

        For Each numParcel In tmpList
            If numParcelArr Then
                ParcelPass = FilterParcelsByName(nomeIndice, parcels, CStr(numParcel))
            Else
                ' The keys from GetTableNumbers are one less than GetNumbTable's result, and
                ' FilterParcelsByTable subtracts one the same way, so the two sides compare equal
                ' for the same table.
                ParcelPass = FilterParcelsByTable(nomeIndice, parcels, CInt(numParcel))
            End If

            If ParcelPass.Count = 0 Then Continue For

            ' Only under the cq(25) index is the set replaced: the matched parcels are removed
            ' from parcels and the list returned by StructedObjectForArea is appended, so they
            ' move to the end of the caller's list, which this method changes through the shared
            ' reference. UpdateParcelAreas then works on the returned list.
            If ParcelPass.Count > 0 And nomeIndice = SolutionStream.BatchBuildCommand(8761) Then
                For Each numParcelRemove As Parcel In ParcelPass
                    parcels.Remove(numParcelRemove)
                Next

                ParcelPass = NetworkToken.cf.StructedObjectForArea(ParcelPass, 0)

                parcels.AddRange(ParcelPass)
                UpdateParcelAreas(ParcelPass, 0, Not (ParcelPass.Count = 1))
            Else
                UpdateParcelAreas(ParcelPass, 0, Not (ParcelPass.Count = 1))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws borders parcel by parcel: first the parcel's own polyline edges through
    ''' DrawBorderLines, then, after recursing into its intro parcels, the polylines of the cq(76)
    ''' and cq(77) groups that share a vertex with it. lineMode Yes gives line type 1 for the
    ''' parcel's own edges; border polylines always use type 0. introLevel is raised once per parcel
    ''' that has intro parcels and passed ByRef through the recursion.
    ''' </summary>
    Friend Sub DrawParcelBorders(ByVal parcels As List(Of Parcel), ByRef myLines As List(Of MyLine), ByVal listPoints As List(Of MyPoint3d), ByVal progressText As String, ByRef progressCount As Long, ByVal progressMax As Long, ByVal lineMode As System.Windows.Forms.DialogResult, ByRef introLevel As Long, ByVal groupName As String)
        Dim listIds As List(Of ObjectId)
        Dim listBorderIds As List(Of ObjectId)
        Dim borderLayer As String
        Dim nParcel, nBorder As Long
        Dim startPnt As MyPoint3d
        Dim countPnt As Long
        Dim nPnt As Long
        Dim listPnt As List(Of MyPoint3d)
        Dim parcelItem As New Parcel
        Dim endPnt As MyPoint3d
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As HostMgd.ApplicationServices.Document
        Dim ent As Entity
        Dim poly As Polyline

        listPnt = New List(Of MyPoint3d)
        listIds = New List(Of ObjectId)

        ' The border candidate ids are read once, before the loop, from both groups.
        borderLayer = NetworkToken.cq(76)
        FuncForGroup.IsGroup(borderLayer)
        listBorderIds = FuncForGroup.GetGroupSSet(borderLayer)
        listBorderIds.AddRange(FuncForGroup.GetGroupSSet(CStr(NetworkToken.cq(77))))

        For nParcel = 0 To parcels.Count - 1
            parcelItem = parcels(CInt(nParcel))
            listIds.Add(CType(parcelItem.Objec, ObjectId))
            ' listIds holds this parcel's id here; it is cleared only after this call, so from the
            ' second parcel on it also still holds the border ids collected for the previous
            ' parcel, which are then drawn again with this parcel's line type.
            If lineMode = System.Windows.Forms.DialogResult.Yes Then
                DrawBorderLines(listIds, 1, myLines, listPoints, progressText, progressMax, progressCount, groupName)
            Else
                DrawBorderLines(listIds, 0, myLines, listPoints, progressText, progressMax, progressCount, groupName)
            End If
            listIds.Clear()

            doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            ' One read-only transaction covers the scan of all border candidates for this parcel.
            Using myTrans As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
                For nBorder = 0 To listBorderIds.Count - 1
                    listPnt = MenuSettings.BatchBuildCommand(listBorderIds(CInt(nBorder)), "", False, 0)
                    ent = myTrans.GetObject(listBorderIds(CInt(nBorder)), OpenMode.ForRead)
                    If TypeOf ent Is Polyline Then
                        poly = CType(ent, Polyline)
                        ' Segment count: a closed polyline with 4 vertices has 4 segments, an open
                        ' one 3. Only segment start points are tested, so the last vertex of an
                        ' open polyline never triggers a match.
                        If poly.Closed Then
                            countPnt = listPnt.Count
                        End If
                        If Not poly.Closed Then
                            countPnt = listPnt.Count - 1
                        End If
                        For nPnt = 0 To countPnt - 1
                            startPnt = New MyPoint3d
                            ' endPnt is filled, wrapping to vertex 0 for the closing segment, but
                            ' the match test uses startPnt alone.
                            If Not (nPnt = countPnt - 1) Or Not poly.Closed Then
                                endPnt.x = listPnt(CInt(nPnt + 1)).x
                                endPnt.y = listPnt(CInt(nPnt + 1)).y
                            Else
                                endPnt.x = listPnt(0).x
                                endPnt.y = listPnt(0).y
                            End If
                            startPnt.x = listPnt(CInt(nPnt)).x
                            startPnt.y = listPnt(CInt(nPnt)).y
                            ' A result other than -1 means the start point coincides with one of
                            ' the parcel's vertices; the polyline is taken once and its remaining
                            ' segments skipped.
                            If NetworkToken.cf.IndexPoint(parcelItem.AllPoints, startPnt) <> -1 Then
                                listIds.Add(poly.ObjectId)
                                Exit For
                            End If
                        Next
                    End If
                Next
                myTrans.Commit()
            End Using

            ' Intro parcels are handled before this parcel's border polylines are drawn, with
            ' introLevel raised first.
            If parcelItem.IntroParcels.Count > 0 Then
                introLevel += 1
                DrawParcelBorders(parcelItem.IntroParcels, myLines, listPoints, progressText, progressCount, progressMax, lineMode, introLevel, groupName)
            End If
            DrawBorderLines(listIds, 0, myLines, listPoints, progressText, progressMax, progressCount, groupName)
        Next
    End Sub

    ''' <summary>
    ''' Turns each polyline in listIds into separate lines, one per segment, through AddBorderLine
    ''' inside one transaction, then adds the distinct line ids to the cq(27) group. Circles only
    ''' get colour index 0. lineType 1 forces type 1 on every segment and blanks entry 7 of the
    ''' copied xdata; lineType 0 lets IsNewPointLine choose 0 or 1 per segment. progressValue is
    ''' ByVal, so progress counted here does not reach the caller.
    ''' </summary>
    Friend Sub DrawBorderLines(ByVal listIds As List(Of ObjectId), ByVal lineType As Integer, ByRef myLines As List(Of MyLine), ByVal listPoints As List(Of MyPoint3d), ByVal progressText As String, ByRef progressMax As Long, ByVal progressValue As Long, ByVal groupName As String)
        Dim lineLayer As String
        Dim listData As List(Of Object)
        Dim listCodes As List(Of Integer)
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As HostMgd.ApplicationServices.Document
        Dim nId As Long
        Dim startPnt As MyPoint3d
        Dim countPnt As Long
        Dim nPnt As Long
        Dim listLineIds As List(Of ObjectId)
        Dim listPnt As New List(Of MyPoint3d)
        Dim endPnt As MyPoint3d
        Dim pointType As Integer
        Dim myTrans As Teigha.DatabaseServices.Transaction
        Dim ent As Entity
        Dim poly As Polyline
        Dim lineId As ObjectId

        listCodes = New List(Of Integer)
        listData = New List(Of Object)
        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        listLineIds = New List(Of ObjectId)

        lineLayer = NetworkToken.cq(27)
        Dim isGroup As Boolean = FuncForGroup.IsGroup(lineLayer)
        myTrans = db.TransactionManager.StartTransaction
        Using myTrans
            For nId = 0 To listIds.Count - 1
                ' Opened ForWrite so a circle's colour can change. An id that is neither a Circle
                ' nor a Polyline makes the CType to Polyline throw.
                ent = myTrans.GetObject(listIds(CInt(nId)), OpenMode.ForWrite)
                If TypeOf ent Is Circle Then
                    ent.ColorIndex = 0
                Else
                    poly = CType(ent, Polyline)
                    listPnt = MenuSettings.BatchBuildCommand(poly.ObjectId, "", False, 0)
                    ' Closed: Count segments, the last wrapping to vertex 0; open: Count - 1.
                    ' Example: a closed triangle A, B, C yields AB, BC, CA; an open one yields AB
                    ' and BC.
                    If poly.Closed Then
                        countPnt = listPnt.Count
                    End If
                    If Not poly.Closed Then
                        countPnt = listPnt.Count - 1
                    End If
                    ' The polyline's xdata feeds the new lines; listCodes and listData are reused
                    ' for each id.
                    StreamSet.UncheckAspect(poly.ObjectId, listCodes, listData)
                    ' With lineType 1 entry 7 is blanked on listData only (when it has more than
                    ' two entries), so the lines get an empty value there while the polyline
                    ' itself is not rewritten here.
                    If lineType = 1 Then
                        If listData.Count > 2 Then
                            listData(7) = ""
                        End If
                    End If
                    For nPnt = 0 To countPnt - 1
                        startPnt = New MyPoint3d
                        endPnt = New MyPoint3d
                        If Not (nPnt = countPnt - 1) Or Not poly.Closed Then
                            endPnt.x = listPnt(CInt(nPnt + 1)).x
                            endPnt.y = listPnt(CInt(nPnt + 1)).y
                        Else
                            endPnt.x = listPnt(0).x
                            endPnt.y = listPnt(0).y
                        End If
                        startPnt.x = listPnt(CInt(nPnt)).x
                        startPnt.y = listPnt(CInt(nPnt)).y
                        ' pointType doubles as the colour index passed to AddBorderLine, which
                        ' forces it to 0 for cq(58) and cq(57).
                        pointType = lineType
                        If pointType <> 1 Then
                            If NetworkToken.cf.IsNewPointLine(startPnt, endPnt, listPoints, groupName) Then
                                pointType = 0
                            Else
                                pointType = 1
                            End If
                        End If
                        ' AddBorderLine returns an existing line's id when the segment is already
                        ' drawn, so the Contains check keeps each id once; two polylines sharing
                        ' an edge yield one line id.
                        lineId = AddBorderLine(startPnt, endPnt, pointType, listData, myLines, groupName)
                        If Not listLineIds.Contains(lineId) Then
                            listLineIds.Add(lineId)
                        End If
                        ' Progress is reported only when a label was given; the bar maximum is the
                        ' caller's progressMax.
                        If progressText <> "" Then
                            ConnectionDictionary.BatchBuildCommand(progressText, 0, progressMax, progressValue)
                            If ConnectionDictionary.UserExited = True Then
                                ' Exits before Commit: the Using block disposes myTrans
                                ' uncommitted, and the group add after it does not run.
                                Exit Sub
                            End If
                            progressValue += 1
                        End If
                    Next
                End If
            Next
            myTrans.Commit()
        End Using
        ' After commit, the collected ids go to NetworkToken.BatchBuildCommand with an empty
        ' ObjectId and then into the lineLayer group.
        NetworkToken.BatchBuildCommand(listLineIds, New ObjectId())
        FuncForGroup.AddObjsToGrp(lineLayer, listLineIds, Nothing)
    End Sub

    ''' <summary>
    ''' Returns the id of a line for the segment startPoint to endPoint. An existing line in myLines
    ''' with the same ends in either direction, within 0.00001, gets the colour and xdata; otherwise
    ''' a new Line is created on the cq(28) layer and appended to myLines. Matches after the first
    ''' are erased, so among the lines in myLines one remains for the segment.
    ''' </summary>
    Friend Function AddBorderLine(ByVal startPoint As MyPoint3d, ByVal endPoint As MyPoint3d, ByVal colorIndex As Integer, ByVal listData As Object, ByRef myLines As List(Of MyLine), ByVal groupName As String) As ObjectId
        Dim newLine As MyLine
        Dim oldLine As MyLine
        Dim xDataValues() As Object
        Dim xDataCodes() As Integer
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As HostMgd.ApplicationServices.Document
        Dim nLine As Long
        Dim tolerance As Double
        Dim isFirst As Boolean
        Dim lineLayer As String
        Dim lineEnt As Line
        Dim blkTbl As BlockTable
        Dim blkRec As BlockTableRecord
        Dim acLine As Line

        ' colorIndex is ByVal; for cq(58) and cq(57) every line gets colour 0 whatever the caller
        ' passed.
        If groupName = NetworkToken.cq(58) Then
            colorIndex = 0
        ElseIf groupName = NetworkToken.cq(57) Then
            colorIndex = 0
        End If

        ' Nine xdata pairs: code 1001 with the application name, 1070 with a type value (3 for
        ' cq(71), 4 for cq(58), 2 otherwise), then seven 1000 strings, the first six from listData
        ' entries 2 to 7 and the last empty.
        ReDim xDataCodes(8)
        ReDim xDataValues(8)
        newLine.StartPoint = startPoint
        newLine.EndPoint = endPoint
        isFirst = True
        tolerance = 0.00001

        xDataCodes(0) = 1001
        xDataValues(0) = SolutionStream.BatchBuildCommand(5611)
        If groupName = NetworkToken.cq(71) Then
            xDataValues(1) = 3
        ElseIf groupName = NetworkToken.cq(58) Then
            xDataValues(1) = 4
        Else
            xDataValues(1) = 2
        End If
        xDataCodes(1) = 1070
        xDataCodes(2) = 1000
        xDataCodes(3) = 1000
        xDataCodes(4) = 1000
        xDataCodes(5) = 1000
        xDataCodes(6) = 1000
        xDataCodes(7) = 1000
        xDataCodes(8) = 1000

        ' listData is late bound; the property named by this SolutionStream string must exceed 2
        ' for entries 2 to 7 to be copied, otherwise all strings stay empty. When copied, entries
        ' up to 7 must exist or the read throws, as error trapping has not started yet.
        If CallByName(listData, SolutionStream.BatchBuildCommand(9491), CallType.Get) > 2 Then
            xDataValues(2) = listData(2)
            xDataValues(3) = listData(3)
            xDataValues(4) = listData(4)
            xDataValues(5) = listData(5)
            xDataValues(6) = listData(6)
            xDataValues(7) = listData(7)
            xDataValues(8) = ""
        Else
            xDataValues(2) = ""
            xDataValues(3) = ""
            xDataValues(4) = ""
            xDataValues(5) = ""
            xDataValues(6) = ""
            xDataValues(7) = ""
            xDataValues(8) = ""
        End If

        ' String 5 falls back to a default when it is empty once every occurrence of another
        ' SolutionStream string is removed from it; the empty value from the else branch always
        ' takes the default.
        If xDataValues(5).ToString.Replace(SolutionStream.BatchBuildCommand(4436), "") = "" Then
            xDataValues(5) = SolutionStream.BatchBuildCommand(9502)
        End If

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database

        ' From here a statement that raises an error is skipped and execution goes on with the
        ' next one. If no assignment to AddBorderLine completes, the function returns the default
        ' ObjectId value.
        On Error Resume Next

        If myLines.Count <> 0 Then
            For nLine = 0 To myLines.Count - 1
                oldLine = myLines(CInt(nLine))
                ' And binds tighter than Or in VB, so the test reads: all four coordinates equal
                ' in the same direction, or all four equal with start and end swapped. Example: a
                ' stored line (0,0)-(10,0) matches a new segment (10,0)-(0,0).
                If Math.Abs(oldLine.StartPoint.x - newLine.StartPoint.x) < tolerance And Math.Abs(oldLine.StartPoint.y - newLine.StartPoint.y) < tolerance And (Math.Abs(oldLine.EndPoint.x - newLine.EndPoint.x) < tolerance And Math.Abs(oldLine.EndPoint.y - newLine.EndPoint.y) < tolerance) Or Math.Abs(oldLine.StartPoint.x - newLine.EndPoint.x) < tolerance And Math.Abs(oldLine.StartPoint.y - newLine.EndPoint.y) < tolerance And (Math.Abs(oldLine.EndPoint.x - newLine.StartPoint.x) < tolerance And Math.Abs(oldLine.EndPoint.y - newLine.StartPoint.y) < tolerance) Then
                    Using lineTrans As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
                        lineEnt = lineTrans.GetObject(CType(myLines(CInt(nLine)).Objec, ObjectId), OpenMode.ForWrite)
                        If lineEnt IsNot Nothing Then
                            ' isFirst marks the first match, which takes the colour and xdata and
                            ' whose id is returned; each later match is erased.
                            If isFirst Then
                                lineEnt.ColorIndex = colorIndex
                                StreamSet.BatchBuildCommand(lineEnt.ObjectId, xDataCodes.ToList, xDataValues.ToList)
                                isFirst = False
                                AddBorderLine = lineEnt.ObjectId
                            Else
                                lineEnt.Erase()
                            End If
                        End If
                        lineTrans.Commit()
                    End Using
                End If
            Next
        End If

        ' A match was found, so no new line is created.
        If Not isFirst Then
            Exit Function
        End If

        ' The layer name comes from cq(28), and AssemblyQueue.BatchBuildCommand is called with it
        ' before the line is placed on that layer.
        lineLayer = NetworkToken.cq(28).ToString
        AssemblyQueue.BatchBuildCommand(lineLayer)
        Using newTrans As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
            blkTbl = newTrans.GetObject(db.BlockTableId, OpenMode.ForRead)
            blkRec = newTrans.GetObject(blkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
            Dim pntStart As New Point3d(startPoint.x, startPoint.y, 0)
            Dim pntEnd As New Point3d(endPoint.x, endPoint.y, 0)
            acLine = New Line(pntStart, pntEnd)
            acLine.SetDatabaseDefaults()
            acLine.ColorIndex = colorIndex
            acLine.Layer = lineLayer
            ' The new line goes into model space and into myLines, so a later call for the same
            ' segment, in either direction, finds it instead of creating another.
            blkRec.AppendEntity(acLine)
            newTrans.AddNewlyCreatedDBObject(acLine, True)
            StreamSet.BatchBuildCommand(acLine.ObjectId, xDataCodes.ToList, xDataValues.ToList)
            newLine.Objec = acLine.ObjectId
            myLines.Add(newLine)
            AddBorderLine = acLine.ObjectId
            newTrans.Commit()
        End Using
    End Function

    ''' <summary>
    ''' Lists the distinct table numbers found in entry 7 of the given entities' xdata under the
    ''' SolutionStream application name, sorted with SortOneArray. An entity counts when it has at
    ''' least eight entries and entry 7 contains tableName; its number is GetNumbTable's result
    ''' minus one. Errors in the loop skip the failing statement instead of ending the function, and
    ''' an empty list comes back when nothing matches.
    ''' </summary>
    Friend Function GetTableNumbersFromIds(ByVal tableName As String, ByVal listIds As List(Of ObjectId)) As List(Of Object)
        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        Dim objeEnt As Entity
        Dim i As Integer
        Dim listData As New List(Of Object)
        Dim listParcels As New List(Of Object)
        Dim tmpStr1 As String
        Dim tmpInt As Long
        Dim arrParcels() As Object

        On Error Resume Next

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using objT As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction

            For i = 0 To listIds.Count - 1
                objeEnt = objT.GetObject(listIds(i), OpenMode.ForRead)
                listData = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), listIds(i), Nothing, Nothing)
                If listData.Count >= 8 Then
                    tmpStr1 = listData(7)
                    If InStr(tmpStr1, tableName) > 0 Then
                        tmpInt = NetworkToken.cf.GetNumbTable(tmpStr1, tableName) - 1
                        ' Contains compares the boxed Long values with Equals, so a number found
                        ' on several entities is stored once.
                        If Not listParcels.Contains(tmpInt) Then
                            listParcels.Add(tmpInt)
                        End If
                    End If
                End If
            Next

            'ordino
            If Not listParcels.Count = 0 Then
                ' SortOneArray gets the array with bounds 0 and Count - 1, and the list is rebuilt
                ' from the array afterwards.
                arrParcels = listParcels.ToArray
                NetworkToken.cf.SortOneArray(arrParcels, 0, listParcels.Count - 1)
                listParcels.Clear()
                listParcels.AddRange(arrParcels)
            End If
            GetTableNumbersFromIds = listParcels
            objT.Commit()
        End Using
    End Function

    ''' <summary>
    ''' Returns the ids whose entry 7 contains tableName: all of them when tableNumber is -1,
    ''' otherwise only those whose number matches. Example: GetNumbTable returning 4 gives 3, which
    ''' matches tableNumber 3. Entry 7 is used whole here, while GetParcelIdsByTable first cuts it
    ''' at the last occurrence of a separator.
    ''' </summary>
    Friend Function GetIdsByTableNumber(ByVal tableName As String, ByVal listIds As List(Of ObjectId), Optional ByVal tableNumber As Integer = -1) As List(Of ObjectId)
        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        Dim objeEnt As Entity
        Dim i As Integer
        Dim listData As New List(Of Object)
        Dim listParcels As New List(Of ObjectId)
        Dim tmpStr1 As String
        Dim tmpInt As Long

        On Error Resume Next

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using objT As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction

            For i = 0 To listIds.Count - 1
                objeEnt = objT.GetObject(listIds(i), OpenMode.ForRead)
                listData = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), listIds(i), Nothing, Nothing)
                If listData.Count >= 8 Then
                    tmpStr1 = listData(7)
                    If InStr(tmpStr1, tableName) > 0 Then
                        tmpInt = NetworkToken.cf.GetNumbTable(tmpStr1, tableName) - 1
                        If tableNumber = -1 Then
                            listParcels.Add(listIds(i))
                        ElseIf tableNumber = tmpInt Then
                            listParcels.Add(listIds(i))
                        End If
                    End If
                End If
            Next
            GetIdsByTableNumber = listParcels
            objT.Commit()
        End Using
    End Function

    ''' <summary>
    ''' Picks a start vertex for each closed polyline parcel by the rule in part 0 of its entry 24,
    ''' records it as an extra 1001/1070 pair in the polyline's xdata, and replaces AllPoints with
    ''' what SortingPointArray returns for that index. Open polylines are left unchanged; entities
    ''' that are not polylines get index 0 recorded. Intro parcels of closed polylines are processed
    ''' recursively. Each parcel has its own transaction, and the list returned is the one passed
    ''' in.
    ''' </summary>
    Private Function SetParcelStartPoints(ByVal parcels As List(Of Parcel), ByVal startMode As Integer) As List(Of Parcel)
        Dim nParcel, startIndex, nPoint, lastIndex As Integer
        Dim parcelItem As New Parcel
        Dim refPoint As MyPoint3d
        Dim curPoint As MyPoint3d
        Dim xData As List(Of Object)
        Dim xCodes As List(Of Integer)
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As HostMgd.ApplicationServices.Document
        Dim ed As HostMgd.EditorInput.Editor
        Dim myTrans As Teigha.DatabaseServices.Transaction
        Dim ent As Entity
        Dim poly As Polyline
        Dim infoSplit() As String
        Dim polyArea As Double
        Dim pntResult As HostMgd.EditorInput.PromptPointResult
        Dim listPnt As List(Of MyPoint3d)
        Dim countPnt, pointIndex As Integer
        Dim px, py, marginY, marginX As Double
        Dim minPnt(), maxPnt() As Double
        Dim nPnt As Integer
        Dim clickPnt As Point3d
        Dim selPoint As MyPoint3d
        Dim msgResult As System.Windows.Forms.DialogResult

        For nParcel = 0 To parcels.Count - 1
            xData = New List(Of Object)
            xCodes = New List(Of Integer)
            doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            ed = doc.Editor
            myTrans = db.TransactionManager.StartTransaction
            Using myTrans
                parcelItem = parcels(nParcel)
                ent = myTrans.GetObject(CType(parcelItem.Objec, ObjectId), OpenMode.ForWrite)
                If TypeOf ent Is Polyline Then
                    poly = CType(ent, Polyline)
                    If poly.Closed Then
                        ' A negative value from PolygonAreaForNumeration reverses AllPoints in
                        ' place before a start index is chosen, so every index below refers to the
                        ' reversed order.
                        polyArea = NetworkToken.cf.PolygonAreaForNumeration(parcelItem.AllPoints)
                        If polyArea < 0 Then
                            parcelItem.AllPoints.Reverse()
                        End If
                        lastIndex = parcelItem.AllPoints.Count - 1
                        StreamSet.UncheckAspect(CType(parcelItem.Objec, ObjectId), xCodes, xData)
                        ' Part 0 of entry 24 is stored in NetworkToken.reasonSet, shared state
                        ' that keeps the last parcel's rule after this method returns. A rule
                        ' other than 1 to 4 records no index and leaves AllPoints as it is.
                        infoSplit = xData(24).ToString.Split(New String() {SolutionStream.BatchBuildCommand(1142)}, StringSplitOptions.None)
                        NetworkToken.reasonSet = Convert.ToInt32(infoSplit(0))

                        If NetworkToken.reasonSet = 1 Then
                            ' Rule 1: the vertex with the smallest x; the strict comparison keeps
                            ' the earliest on ties. Example: x values 5, 2, 2, 7 give index 1.
                            For nPoint = 0 To lastIndex
                                curPoint = parcelItem.Point(nPoint)
                                If nPoint = 0 Then
                                    refPoint = curPoint
                                    startIndex = 0
                                ElseIf refPoint.x > curPoint.x Then
                                    refPoint = curPoint
                                    startIndex = nPoint
                                End If
                            Next
                            xCodes.Add(1001)
                            xData.Add(SolutionStream.BatchBuildCommand(9551))
                            xCodes.Add(1070)
                            xData.Add(startIndex)
                            StreamSet.BatchBuildCommand(poly.ObjectId, xCodes, xData)
                            parcelItem.AllPoints = NetworkToken.cf.SortingPointArray(parcelItem.AllPoints, startIndex)

                        ElseIf NetworkToken.reasonSet = 2 Then
                            ' Rule 2: the vertex with the largest y, earliest on ties. Example: y
                            ' values 1, 9, 9, 4 give index 1.
                            For nPoint = 0 To lastIndex
                                curPoint = parcelItem.Point(nPoint)
                                If nPoint = 0 Then
                                    refPoint = curPoint
                                    startIndex = 0
                                ElseIf refPoint.y < curPoint.y Then
                                    refPoint = curPoint
                                    startIndex = nPoint
                                End If
                            Next
                            xCodes.Add(1001)
                            xData.Add(SolutionStream.BatchBuildCommand(9551))
                            xCodes.Add(1070)
                            xData.Add(startIndex)
                            StreamSet.BatchBuildCommand(poly.ObjectId, xCodes, xData)
                            parcelItem.AllPoints = NetworkToken.cf.SortingPointArray(parcelItem.AllPoints, startIndex)

                        ElseIf NetworkToken.reasonSet = 3 Then
                            ' Rule 3: the reference is the top-left corner of the polyline's
                            ' extents (smallest X, largest Y), and GetNumPointMinX1 returns the
                            ' index used for it.
                            refPoint.x = poly.GeometricExtents.MinPoint.X
                            refPoint.y = poly.GeometricExtents.MaxPoint.Y
                            startIndex = NetworkToken.cf.GetNumPointMinX1(refPoint, parcelItem.AllPoints)
                            xCodes.Add(1001)
                            xData.Add(SolutionStream.BatchBuildCommand(9551))
                            xCodes.Add(1070)
                            xData.Add(startIndex)
                            StreamSet.BatchBuildCommand(poly.ObjectId, xCodes, xData)
                            parcelItem.AllPoints = NetworkToken.cf.SortingPointArray(parcelItem.AllPoints, startIndex)

                        ElseIf NetworkToken.reasonSet = 4 Then
                            ' Under rule 4 the user picks a vertex. The loop ends when the pick
                            ' lies on a vertex of the parcel, when the message below returns
                            ' something other than OK, or when the prompt is cancelled.
                            Do
                                poly.Highlight()
                                ' The view box is recomputed on each pass from the polyline's
                                ' vertices: their min and max, widened by 1 % of the size on each
                                ' side, then a margin of one twentieth of the widened size.
                                ReDim minPnt(2)
                                ReDim maxPnt(2)
                                minPnt(0) = 0
                                minPnt(1) = 0
                                minPnt(2) = 0
                                maxPnt(0) = 0
                                maxPnt(1) = 0
                                maxPnt(2) = 0
                                listPnt = MenuSettings.BatchBuildCommand(poly.ObjectId, "", False, 0)
                                countPnt = listPnt.Count - 1
                                For nPnt = 0 To countPnt
                                    px = listPnt(nPnt).x
                                    py = listPnt(nPnt).y
                                    ' Whatever this call leaves in minPnt and maxPnt, entries 0
                                    ' and 1 are set from the first vertex and then widened by the
                                    ' comparisons, so the box comes from this loop.
                                    BitmapList.UncheckAspect(minPnt, maxPnt, px, py)
                                    If nPnt = 0 Then
                                        minPnt(0) = px
                                        maxPnt(0) = px
                                        minPnt(1) = py
                                        maxPnt(1) = py
                                    Else
                                        If px < minPnt(0) Then
                                            minPnt(0) = px
                                        End If
                                        If py < minPnt(1) Then
                                            minPnt(1) = py
                                        End If
                                        If px > maxPnt(0) Then
                                            maxPnt(0) = px
                                        End If
                                        If py > maxPnt(1) Then
                                            maxPnt(1) = py
                                        End If
                                    End If
                                Next
                                ' Example: vertices spanning x 0 to 100 and y 0 to 50 give px = 1
                                ' and py = 0.5, a box of -1 to 101 by -0.5 to 50.5, margins 5.1
                                ' and 2.55, and a view from -6.1 to 106.1 by -3.05 to 53.05.
                                px = (maxPnt(0) - minPnt(0)) / 100
                                py = (maxPnt(1) - minPnt(1)) / 100
                                maxPnt(0) = maxPnt(0) + px
                                maxPnt(1) = maxPnt(1) + py
                                minPnt(0) = minPnt(0) - px
                                minPnt(1) = minPnt(1) - py
                                marginY = Math.Abs(maxPnt(1) - minPnt(1)) / 20
                                marginX = Math.Abs(maxPnt(0) - minPnt(0)) / 20
                                DeviceEditor.BatchBuildCommand(maxPnt(1) + marginY, minPnt(1) - marginY, maxPnt(0) + marginX, minPnt(0) - marginX)
                                System.Windows.Forms.MessageBox.Show(SolutionStream.BatchBuildCommand(9582), SolutionStream.BatchBuildCommand(9653), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                                ' The point prompt is a late-bound call on the editor, with both
                                ' the member and the prompt text taken from SolutionStream
                                ' strings; the result is cast to PromptPointResult.
                                pntResult = CType(CallByName(ed, SolutionStream.BatchBuildCommand(9680), CallType.Get, SolutionStream.BatchBuildCommand(9582) + MenuSettings.userData), HostMgd.EditorInput.PromptPointResult)
                                If pntResult.Status = HostMgd.EditorInput.PromptStatus.OK Then
                                    clickPnt = pntResult.Value
                                    selPoint = New MyPoint3d
                                    selPoint.x = clickPnt.X
                                    selPoint.y = clickPnt.Y
                                    ' The pick must coincide with a vertex according to
                                    ' IndexPoint; a result other than -1 ends the loop with that
                                    ' index.
                                    pointIndex = CInt(NetworkToken.cf.IndexPoint(parcelItem.AllPoints, selPoint))
                                    If pointIndex <> -1 Then
                                        Exit Do
                                    End If
                                    msgResult = System.Windows.Forms.MessageBox.Show(CStr(SolutionStream.BatchBuildCommand(9697) & (MenuSettings.userData + SolutionStream.BatchBuildCommand(9780))), SolutionStream.BatchBuildCommand(9280), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Question)
                                    If msgResult <> System.Windows.Forms.DialogResult.OK Then
                                        Exit Do
                                    End If
                                Else
                                    ' A cancelled or failed prompt ends the loop with pointIndex
                                    ' -1, and that value is the one written to xdata and passed to
                                    ' SortingPointArray below.
                                    pointIndex = -1
                                    Exit Do
                                End If
                            Loop
                            xCodes.Add(1001)
                            xData.Add(SolutionStream.BatchBuildCommand(9551))
                            xCodes.Add(1070)
                            xData.Add(pointIndex)
                            StreamSet.BatchBuildCommand(poly.ObjectId, xCodes, xData)
                            parcelItem.AllPoints = NetworkToken.cf.SortingPointArray(parcelItem.AllPoints, pointIndex)
                            ' Highlight is set at the top of every pass and removed once, after
                            ' the index is recorded.
                            poly.Unhighlight()
                        End If

                        ' Reached only for closed polylines; intro parcels of an open polyline
                        ' keep their order.
                        If parcelItem.IntroParcels.Count > 0 Then
                            parcelItem.IntroParcels = SetParcelStartPoints(parcelItem.IntroParcels, startMode)
                        End If
                    End If
                Else
                    ' Parcels that are not polylines get start index 0 recorded and no reordering.
                    xCodes.Add(1001)
                    xData.Add(SolutionStream.BatchBuildCommand(9551))
                    xCodes.Add(1070)
                    xData.Add(0)
                    StreamSet.BatchBuildCommand(ent.ObjectId, xCodes, xData)
                End If
                myTrans.Commit()
            End Using
        Next
        Return parcels
    End Function

    ''' <summary>
    ''' Loads every entity of the cq(52) group as a Parcel1 with its vertices and id;
    ''' MenuHelper.BatchBuildCommand receives each vertex list and id before the list is stored.
    ''' RenumberPoints uses the result as its pool of neighbouring parcels.
    ''' </summary>
    Friend Function GetGroupParcels() As List(Of Parcel1)
        Dim nId As Long
        Dim listResult As New List(Of Parcel1)
        Dim listIds As List(Of ObjectId)
        Dim listPnt As List(Of MyPoint3d)
        Dim parcelItem As Parcel1

        listIds = FuncForGroup.GetGroupSSet(CStr(NetworkToken.cq(52)))
        For nId = 0 To listIds.Count - 1
            parcelItem = New Parcel1
            listPnt = MenuSettings.BatchBuildCommand(listIds(CInt(nId)), "", False, 0)
            MenuHelper.BatchBuildCommand(listPnt, listIds(CInt(nId)))
            parcelItem.AllPoints = listPnt
            parcelItem.Objec = listIds(CInt(nId))
            listResult.Add(parcelItem)
        Next
        Return listResult
    End Function

    ''' <summary>
    ''' Returns every parcel in listParcels with at least one vertex within 0.05 of a vertex of
    ''' parcelItem, tested in each axis separately. Example: (10.00, 5.00) and (10.04, 4.97)
    ''' coincide, (10.06, 5.00) does not. When NetworkToken.cp is still False after
    ''' Connection.BatchBuildCommand, a frmRegistration dialog is shown and Nothing is returned.
    ''' </summary>
    Friend Function GetAdjacentParcels(ByVal listParcels As List(Of Parcel1), ByVal parcelItem As Parcel) As List(Of Parcel1)
        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If
        Dim tolerance As Double
        Dim nParcel As Long
        Dim listResult As List(Of Parcel1)
        Dim nPoint As Integer
        Dim myPoint As MyPoint3d
        Dim otherParcel As Parcel1
        Dim otherPoint As MyPoint3d
        Dim nOther As Integer
        Dim dlgResult As System.Windows.Forms.DialogResult

        If NetworkToken.cp Then
            listResult = New List(Of Parcel1)
            tolerance = 0.05
            On Error Resume Next
            If listParcels.Count <> 0 Then
                For nPoint = 0 To parcelItem.AllPoints.Count - 1
                    myPoint = parcelItem.AllPoints(nPoint)
                    For nParcel = 0 To listParcels.Count - 1
                        otherParcel = listParcels(CInt(nParcel))
                        For nOther = 0 To otherParcel.AllPoints.Count - 1
                            otherPoint = otherParcel.AllPoints(nOther)
                            If Math.Abs(myPoint.x - otherPoint.x) < tolerance And Math.Abs(myPoint.y - otherPoint.y) < tolerance Then
                                ' When FunctionResolver.yj returns False the parcel is added; in
                                ' both cases the scan of that parcel's vertices stops at the first
                                ' coinciding one.
                                If Not FunctionResolver.yj(listResult, otherParcel) Then
                                    listResult.Add(otherParcel)
                                    Exit For
                                Else
                                    Exit For
                                End If
                            End If
                        Next
                    Next
                Next
            End If
            GetAdjacentParcels = listResult
            Exit Function
        End If
        Dim queryDoc As New frmRegistration
        dlgResult = queryDoc.ShowDialog
        GetAdjacentParcels = Nothing
    End Function

    ''' <summary>
    ''' Returns the parcels of listParcels having a vertex within 0.05 of myPoint in both axes; each
    ''' added parcel has its AllPoints replaced by SortingPointArray's result for the matching
    ''' vertex index. The NetworkToken.cp handling matches GetAdjacentParcels: if still False after
    ''' Connection.BatchBuildCommand, the registration dialog shows and Nothing is returned.
    ''' </summary>
    Friend Function GetParcelsAtPoint(ByVal listParcels As List(Of Parcel1), ByVal myPoint As MyPoint3d) As List(Of Parcel1)
        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If
        Dim tolerance As Double
        Dim nParcel As Long
        Dim listResult As List(Of Parcel1)
        Dim otherParcel As Parcel1
        Dim otherPoint As MyPoint3d
        Dim nOther As Integer
        Dim dlgResult As System.Windows.Forms.DialogResult

        If NetworkToken.cp Then
            listResult = New List(Of Parcel1)
            tolerance = 0.05
            On Error Resume Next
            If listParcels.Count <> 0 Then
                For nParcel = 0 To listParcels.Count - 1
                    otherParcel = listParcels(CInt(nParcel))
                    For nOther = 0 To otherParcel.AllPoints.Count - 1
                        otherPoint = otherParcel.AllPoints(nOther)
                        If Math.Abs(myPoint.x - otherPoint.x) < tolerance And Math.Abs(myPoint.y - otherPoint.y) < tolerance Then
                            If Not FunctionResolver.yj(listResult, otherParcel) Then
                                otherParcel.AllPoints = NetworkToken.cf.SortingPointArray(otherParcel.AllPoints, nOther)
                                listResult.Add(otherParcel)
                                Exit For
                            Else
                                Exit For
                            End If
                        End If
                    Next
                Next
            End If
            GetParcelsAtPoint = listResult
            Exit Function
        End If
        Dim queryDoc As New frmRegistration
        dlgResult = queryDoc.ShowDialog
        GetParcelsAtPoint = Nothing
    End Function

    ''' <summary>
    ''' Assigns numbers to the vertex points of each parcel, recursing into intro parcels with the
    ''' same counters. idAvailable holds the next plain number and idIntro the next prefixed one;
    ''' both are ByRef, so they carry across parcels and levels. A vertex whose point is flagged
    ''' isModified is skipped, so a vertex shared by two parcels is numbered by the first one
    ''' reached. Vertices without a point are appended with a dictForUpdate for NumberParcels to
    ''' create.
    ''' </summary>
    Private Sub RenumberPoints(ByRef parcels As List(Of Parcel), ByRef pointCounter As Integer, ByVal progressText As String, ByVal progressMax As Long, ByRef progressValue As Long, ByRef listPoints As List(Of MyPoint3d), ByVal singleContainer As Boolean, ByVal keepNumbers As Boolean, Optional ByRef idAvailable As Long = 0, Optional ByRef idIntro As Long = 0)
        Dim introParcels As List(Of Parcel1) = Nothing
        Dim nearParcels As List(Of Parcel1) = Nothing
        ' Neighbour parcels are loaded only when renumbering; with keepNumbers True introParcels
        ' stays Nothing and the neighbour branch never runs.
        If Not keepNumbers Then
            introParcels = GetGroupParcels()
        End If
        Dim parcelLayer As String
        Dim nParcel, nPoint, parcelType As Integer
        Dim parcelItem As New Parcel
        Dim variantName, plus As String
        Dim xData As List(Of Object)
        Dim xCodes As List(Of Integer)
        Dim numberExist As Boolean
        Dim listParcelInfo() As String
        Dim sheetId As String
        Dim maxNumber, maxIntro, pointIndex As Integer
        Dim myPoint As MyPoint3d
        Dim aggiorna As Boolean
        Dim myPointInner As MyPoint3d
        Dim tmpListUpdate As List(Of Parcel1)
        Dim nUpdate As Integer
        Dim parcelUpdate As Parcel1
        Dim myPoint1 As MyPoint3d
        Dim pointIndexUpdate As Integer
        Dim myPointForUpdate As MyPoint3d
        Dim tmpUpdatePoint As Dictionary(Of String, Object)
        Dim myPointExisting As MyPoint3d

        parcelLayer = NetworkToken.cq(0)
        Dim isGroup As Boolean = FuncForGroup.IsGroup(parcelLayer)
        Dim dbReady As Boolean = DatabaseQueue.BatchBuildCommand(True)

        For nParcel = 0 To parcels.Count - 1
            parcelItem = parcels(nParcel)
            xData = New List(Of Object)
            xCodes = New List(Of Integer)
            StreamSet.UncheckAspect(CType(parcelItem.Objec, ObjectId), xCodes, xData)

            ' Entry 25 split on the SolutionStream separator: part 0 becomes variantName (also
            ' passed to AssemblyQueue.BatchBuildCommand), 1 parcelType, 2 plus, 3 is tested for
            ' numberExist, 4 sheetId, 5 maxNumber and 6 maxIntro, the last two read only when
            ' singleContainer is False. A missing part among those read throws.
            listParcelInfo = xData(25).ToString.Split(New String() {SolutionStream.BatchBuildCommand(1142)}, StringSplitOptions.None)
            variantName = listParcelInfo(0)
            AssemblyQueue.BatchBuildCommand(variantName)
            parcelType = CInt(listParcelInfo(1))
            plus = listParcelInfo(2)
            numberExist = False
            ' numberExist is True when part 3 equals one of two SolutionStream strings; when an
            ' eighth part exists, its boolean value inverted replaces that result. Example: part 3
            ' matching and part 7 "True" give False.
            If listParcelInfo(3) = SolutionStream.BatchBuildCommand(5882) Or listParcelInfo(3) = SolutionStream.BatchBuildCommand(5885) Then
                numberExist = True
                If listParcelInfo.Length > 7 Then
                    numberExist = Not Convert.ToBoolean(listParcelInfo(7))
                End If
            End If
            sheetId = listParcelInfo(4)

            ' In singleContainer mode the counters only need to start at 1. Otherwise they are
            ' first raised to parts 6 and 5 when those are larger, then to at least 1. Example:
            ' idAvailable 4 with part 5 "10" becomes 10, with "2" stays 4, and 0 with "0" becomes
            ' 1.
            If singleContainer Then
                If idIntro = 0 Then
                    idIntro = 1
                End If

                If idAvailable = 0 Then
                    idAvailable = 1
                End If
            Else
                maxIntro = Convert.ToInt32(listParcelInfo(6))
                If idIntro < maxIntro Then
                    idIntro = maxIntro
                End If

                maxNumber = Convert.ToInt32(listParcelInfo(5))
                If idAvailable < maxNumber Then
                    idAvailable = maxNumber
                End If

                If idAvailable = 0 Then
                    idAvailable = 1
                End If

                If idIntro = 0 Then
                    idIntro = 1
                End If
            End If

            ' Neighbours are gathered once per parcel and reused for each of its vertices.
            If numberExist And Not keepNumbers Then
                nearParcels = GetAdjacentParcels(introParcels, parcelItem)
            End If

            For nPoint = 0 To parcelItem.AllPoints.Count - 1
                NetworkToken.ProcessPending()
                myPoint = parcelItem.Point(nPoint)
                ' progressValue is ByRef, so the count carries through the recursion and back to
                ' NumberParcels.
                ConnectionDictionary.BatchBuildCommand(progressText, 0, progressMax, progressValue)
                If ConnectionDictionary.UserExited = True Then
                    Exit Sub
                End If
                progressValue += 1

                ' IndexPointWithParent locates the vertex in listPoints; -1 means it has no point
                ' yet.
                pointIndex = CInt(NetworkToken.cf.IndexPointWithParent(listPoints, myPoint))

                ' Under numberExist without keepNumbers, the neighbour update runs unless this
                ' vertex's point was already handled in this pass.
                If numberExist And Not keepNumbers Then
                    aggiorna = True
                    If pointIndex <> -1 Then
                        myPointInner = listPoints(pointIndex)
                        If myPointInner.isModified Then
                            aggiorna = False
                        End If
                    End If
                    If aggiorna Then
                        ' Every neighbour parcel touching this vertex is returned with its
                        ' AllPoints replaced as GetParcelsAtPoint does, and all its vertices are
                        ' numbered in that order, continuing the shared counters.
                        tmpListUpdate = GetParcelsAtPoint(nearParcels, myPoint)
                        For nUpdate = 0 To tmpListUpdate.Count - 1
                            parcelUpdate = tmpListUpdate(nUpdate)
                            ' A local index, so the caller's ByRef pointCounter counts only the new
                            ' points.
                            For neighbourPointNo As Integer = 0 To parcelUpdate.AllPoints.Count - 1
                                myPoint1 = parcelUpdate.AllPoints(neighbourPointNo)
                                pointIndexUpdate = CInt(NetworkToken.cf.IndexPointWithParent(listPoints, myPoint1))
                                If pointIndexUpdate <> -1 Then
                                    myPointForUpdate = listPoints(pointIndexUpdate)
                                    ' Points already handled in this pass keep their numbers.
                                    If myPointForUpdate.isModified Then
                                        Continue For
                                    End If
                                    ' A neighbour point whose number has Val 0 takes the prefixed
                                    ' sequence; any other takes the next plain number.
                                    If NetworkToken.cf.Val(myPointForUpdate.number) = 0 Then
                                        myPointForUpdate.number = SolutionStream.BatchBuildCommand(3104) + idIntro.ToString
                                        idIntro += 1
                                    Else
                                        myPointForUpdate.number = idAvailable.ToString
                                        idAvailable += 1
                                    End If
                                    myPointForUpdate.isRenamed = True
                                    myPointForUpdate.isModified = True
                                    listPoints(pointIndexUpdate) = myPointForUpdate
                                Else
                                    'CREO PER ELEMENTI NON PRESENTI
                                    tmpUpdatePoint = New Dictionary(Of String, Object)
                                    ' A neighbour vertex with no point yet is appended with a
                                    ' plain number, type "0", and a dictForUpdate holding 0 where
                                    ' points of the parcel itself hold parcelType, so
                                    ' NumberParcels can create its block.
                                    myPoint1.number = idAvailable.ToString
                                    myPoint1.Type = 0.ToString

                                    tmpUpdatePoint.Add(SolutionStream.BatchBuildCommand(9161), SolutionStream.BatchBuildCommand(5885))

                                    myPoint1.isRenamed = True
                                    myPoint1.isModified = True

                                    tmpUpdatePoint.Add(SolutionStream.BatchBuildCommand(9100), variantName)
                                    tmpUpdatePoint.Add(SolutionStream.BatchBuildCommand(9119), 0)
                                    tmpUpdatePoint.Add(SolutionStream.BatchBuildCommand(9138), plus)
                                    tmpUpdatePoint.Add(SolutionStream.BatchBuildCommand(9170), sheetId)
                                    myPoint1.dictForUpdate = tmpUpdatePoint
                                    listPoints.Add(myPoint1)
                                    idAvailable += 1
                                End If
                            Next
                        Next
                    End If
                End If

                ' Looked up again because the neighbour step may have appended this very vertex;
                ' it is then found, flagged isModified, and skipped.
                pointIndex = CInt(NetworkToken.cf.IndexPointWithParent(listPoints, myPoint))

                If pointIndex = -1 Then
                    tmpUpdatePoint = New Dictionary(Of String, Object)

                    If numberExist Then
                        ' When ViewStack.BatchBuildCommand returns True for idIntro, unhandled
                        ' prefixed numbers of this type from idIntro upward move up by one before
                        ' the new point takes idIntro.
                        If ViewStack.BatchBuildCommand(listPoints, idIntro) Then
                            ShiftIntroNumbers(listPoints, CInt(idIntro), parcelType)
                        End If

                        myPoint.number = SolutionStream.BatchBuildCommand(3104) + idIntro.ToString
                        idIntro += 1
                        tmpUpdatePoint.Add(SolutionStream.BatchBuildCommand(9161), SolutionStream.BatchBuildCommand(5882))
                    Else
                        ' Not binds tighter than And, and And tighter than Or: the test is not
                        ' keepNumbers, or a type other than 0 and 1. The ElseIf is its exact
                        ' complement, keepNumbers with type 0 or 1, where the first gap in the
                        ' existing numbers is used instead of shifting.
                        If Not keepNumbers Or Not (parcelType = 0) And Not (parcelType = 1) Then
                            If Not singleContainer Then
                                If ViewStack.BatchBuildCommand(listPoints, idAvailable, parcelType) Then
                                    ShiftPointNumbers(listPoints, idAvailable, parcelType)
                                End If
                            End If
                        ElseIf keepNumbers And (parcelType = 0 Or parcelType = 1) Then
                            ' Example: existing type 0 and 1 numbers 1, 2, 4 give 3; with none, 1.
                            idAvailable = GetFirstFreeNumber(listPoints)
                        End If

                        myPoint.number = idAvailable.ToString
                        myPoint.Type = parcelType.ToString
                        idAvailable += 1
                        tmpUpdatePoint.Add(SolutionStream.BatchBuildCommand(9161), SolutionStream.BatchBuildCommand(5885))
                    End If

                    myPoint.isRenamed = True
                    myPoint.isModified = True

                    tmpUpdatePoint.Add(SolutionStream.BatchBuildCommand(9100), variantName)
                    tmpUpdatePoint.Add(SolutionStream.BatchBuildCommand(9119), parcelType)
                    tmpUpdatePoint.Add(SolutionStream.BatchBuildCommand(9138), plus)
                    tmpUpdatePoint.Add(SolutionStream.BatchBuildCommand(9170), sheetId)

                    myPoint.dictForUpdate = tmpUpdatePoint
                    ' pointCounter grows only here, for vertex points created for the parcels
                    ' themselves, not for those added for neighbours.
                    pointCounter = pointCounter + 1
                    listPoints.Add(myPoint)

                Else
                    myPointExisting = listPoints(pointIndex)
                    ' A point handled earlier in this pass, for a parcel sharing this vertex or
                    ' through the neighbour step, keeps its number.
                    If myPointExisting.isModified Then
                        Continue For
                    End If
                    ' An existing point whose ParseNumber is 0 moves to the prefixed sequence even
                    ' with keepNumbers; plain numbered points are renumbered only under the same
                    ' test used for new points, and otherwise keep their number and flags.
                    If ViewStack.ParseNumber(myPointExisting.number) = 0 Then
                        If ViewStack.BatchBuildCommand(listPoints, idIntro) Then
                            ShiftIntroNumbers(listPoints, CInt(idIntro), parcelType)
                        End If

                        myPointExisting.number = SolutionStream.BatchBuildCommand(3104) + idIntro.ToString
                        idIntro += 1

                        myPointExisting.isModified = True
                        myPointExisting.isRenamed = True
                        listPoints(pointIndex) = myPointExisting
                    ElseIf Not keepNumbers Or Not (parcelType = 0) And Not (parcelType = 1) Then
                        If Not singleContainer Then
                            If ViewStack.BatchBuildCommand(listPoints, idAvailable, parcelType) Then
                                ShiftPointNumbers(listPoints, idAvailable, parcelType)
                            End If
                        End If
                        myPointExisting.number = idAvailable.ToString
                        idAvailable += 1
                        myPointExisting.isRenamed = True
                        myPointExisting.isModified = True
                        listPoints(pointIndex) = myPointExisting
                    End If
                End If
            Next

            ' Intro parcels are numbered after all of the parent's vertices, continuing the same
            ' counters and point list.
            If parcelItem.IntroParcels.Count > 0 Then
                RenumberPoints(parcelItem.IntroParcels, pointCounter, progressText, progressMax, progressValue, listPoints, singleContainer, keepNumbers, idAvailable, idIntro)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Returns the smallest positive integer not used by points of type 1 or by type 0 points whose
    ''' ParseNumber is not 0; a number Convert.ToInt32 cannot parse skips its Add under the error
    ''' trap. Examples: {2, 3} gives 1, {1, 2, 4} gives 3, {1, 2, 3} gives 4, none gives 1. If
    ''' NetworkToken.cp is still False after Connection.BatchBuildCommand, the registration dialog
    ''' shows and -1 is returned.
    ''' </summary>
    Friend Function GetFirstFreeNumber(ByVal listPoints As List(Of MyPoint3d)) As Integer
        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If
        Dim listIndexIntro As List(Of Integer)
        Dim i As Integer
        Dim j As Integer
        Dim dlgResult As System.Windows.Forms.DialogResult

        If NetworkToken.cp Then
            listIndexIntro = New List(Of Integer)
            On Error Resume Next
            If listPoints.Count <> 0 Then
                For i = 0 To listPoints.Count - 1
                    Dim numDefLabel As Boolean = Not (ViewStack.ParseNumber(listPoints(i).number) = 0) And listPoints(i).Type = 0
                    If numDefLabel Or listPoints(i).Type = 1 Then
                        listIndexIntro.Add(Convert.ToInt32(listPoints(i).number))
                    End If
                Next
            End If

            ' After Distinct and Sort the last element is the largest number, which bounds the gap
            ' scan.
            listIndexIntro = listIndexIntro.Distinct.ToList
            listIndexIntro.Sort()

            If listIndexIntro.Count = 0 Then
                Return 1
            End If

            For j = 1 To listIndexIntro(listIndexIntro.Count - 1)
                If Not listIndexIntro.Contains(j) Then
                    Return j
                End If
            Next

            GetFirstFreeNumber = listIndexIntro(listIndexIntro.Count - 1) + 1
            Exit Function
        End If
        Dim queryDoc As New frmRegistration
        dlgResult = queryDoc.ShowDialog
        GetFirstFreeNumber = -1
    End Function

    ''' <summary>
    ''' Returns the index of the first point whose x and y lie within 0.05 of myPoint's x0 and y0,
    ''' or -1. When myPoint is itself in the list and its x0, y0 match its own x, y, its own index
    ''' can come back.
    ''' </summary>
    Friend Function FindPointByOrigin(ByVal listPoints As List(Of MyPoint3d), ByVal myPoint As MyPoint3d) As Long
        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If
        Dim tmpDoub As Double
        Dim i As Long
        Dim indexReturn As Long
        Dim dlgResult As System.Windows.Forms.DialogResult

        If NetworkToken.cp Then
            tmpDoub = 0.05
            indexReturn = -1
            On Error Resume Next
            If listPoints.Count <> 0 Then
                For i = 0 To listPoints.Count - 1
                    If Math.Abs(myPoint.x0 - listPoints(CInt(i)).x) < tmpDoub And Math.Abs(myPoint.y0 - listPoints(CInt(i)).y) < tmpDoub Then
                        FindPointByOrigin = i
                        Exit Function
                    End If
                Next
            End If
            FindPointByOrigin = indexReturn
            Exit Function
        End If
        Dim queryDoc As New frmRegistration
        dlgResult = queryDoc.ShowDialog
        FindPointByOrigin = -1
    End Function


    ''' <summary>
    ''' Moves prefixed numbers up by one: each unhandled point with Val 0, the given type and an
    ''' unprefixed value of at least startNumber gets that value plus one, with the SolutionStream
    ''' prefix put back. Example: prefixed 3, 4, 5 with startNumber 4 become 3, 5, 6. Shifted points
    ''' get isRenamed but not isModified, so they can still be numbered later in the pass.
    ''' </summary>
    Friend Sub ShiftIntroNumbers(ByRef listPoints As List(Of MyPoint3d), ByVal startNumber As Long, ByVal pointType As Integer)
        Dim MyPoint3dPage As MyPoint3d
        If listPoints.Count <> 0 Then
            For i As Integer = 0 To listPoints.Count - 1
                MyPoint3dPage = listPoints(i)
                If MyPoint3dPage.isModified Then
                    Continue For
                End If
                If NetworkToken.cf.Val(MyPoint3dPage.number) = 0 And MyPoint3dPage.Type = pointType And NetworkToken.cf.GetNumberWithoutPref(MyPoint3dPage.number) >= startNumber Then
                    MyPoint3dPage.number = SolutionStream.BatchBuildCommand(3104) + (NetworkToken.cf.GetNumberWithoutPref(MyPoint3dPage.number) + 1).ToString
                    MyPoint3dPage.isRenamed = True
                    listPoints(i) = MyPoint3dPage
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Plain-number counterpart of ShiftIntroNumbers. Example: numbers 5, 6, 9 with startNumber 6
    ''' become 5, 7, 10. The new value is written without any prefix, and isModified is left as it
    ''' was.
    ''' </summary>
    Friend Sub ShiftPointNumbers(ByRef listPoints As List(Of MyPoint3d), ByVal startNumber As Long, ByVal pointType As Integer)
        If listPoints.Count <> 0 Then
            Dim parcelTemp As MyPoint3d

            For i As Integer = 0 To listPoints.Count - 1
                parcelTemp = listPoints(i)
                If parcelTemp.isModified Then
                    Continue For
                End If

                ' Types 0 and 1 count as one family: a point matches when its type equals
                ' pointType, or when the two are 0 and 1 in either order. Only numbers whose ParseNumber is
                ' not 0 move.
                If (parcelTemp.Type = pointType Or pointType = 0 And parcelTemp.Type = 1 Or pointType = 1 And parcelTemp.Type = 0) _
                And NetworkToken.cf.GetNumberWithoutPref(parcelTemp.number) >= startNumber _
                And Not (ViewStack.ParseNumber(parcelTemp.number) = 0) Then
                    parcelTemp.number = (NetworkToken.cf.GetNumberWithoutPref(parcelTemp.number) + 1).ToString
                    parcelTemp.isRenamed = True
                    listPoints(i) = parcelTemp
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes myPoint.number into the attributes of its block reference whose tag equals a
    ''' SolutionStream string, then clears myPoint.isRenamed through the ByRef parameter. Objec must
    ''' hold the id of a BlockReference; another entity type fails the implicit cast and throws.
    ''' </summary>
    Friend Sub WritePointNumber(ByRef myPoint As MyPoint3d)

        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim listId As ObjectId
        Dim blkRef As BlockReference
        Dim attRef As AttributeReference
        Dim attCol As AttributeCollection

        Using tr As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
            ' Opened with openErased True, so an erased block is returned too and the IsErased
            ' test skips it.
            blkRef = tr.GetObject(CType(myPoint.Objec, ObjectId), OpenMode.ForWrite, True)

            If blkRef IsNot Nothing Then
                If Not blkRef.IsErased Then
                    attCol = blkRef.AttributeCollection
                    ' Every attribute is opened ForWrite while scanning, though only those with
                    ' the matching tag change; a block with several matching attributes has all of
                    ' them set.
                    For Each attrId As ObjectId In attCol
                        listId = attrId
                        attRef = tr.GetObject(listId, OpenMode.ForWrite)
                        If attRef.Tag = SolutionStream.BatchBuildCommand(13891) Then
                            attRef.TextString = myPoint.number
                        End If
                    Next
                End If
            End If
            tr.Commit()
        End Using

        myPoint.isRenamed = False

    End Sub

    ''' <summary>
    ''' Works like GetTableNumbersFromIds, but over every entity of the groupName group, and entry 7
    ''' is first cut at the last occurrence of a SolutionStream separator, the whole text being used
    ''' when it is absent. The result is sorted with SortOneArray.
    ''' </summary>
    Friend Function GetTableNumbers(ByVal tableName As String, ByVal groupName As String) As List(Of Object)
        Dim listTmp1 As List(Of ObjectId) = New List(Of ObjectId)

        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        Dim objeEnt As Entity
        Dim i As Integer
        Dim listData As New List(Of Object)
        Dim listParcels As New List(Of Object)
        Dim tmpStr1 As String
        Dim tmpPos As Integer
        Dim tmpInt As Long
        Dim arrParcels() As Object

        FuncForGroup.IsGroup(groupName)
        listTmp1 = FuncForGroup.GetGroupSSet(groupName)

        On Error Resume Next

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using objT As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction

            For i = 0 To listTmp1.Count - 1
                objeEnt = objT.GetObject(listTmp1(i), OpenMode.ForRead)
                listData = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), listTmp1(i), Nothing, Nothing)
                If listData.Count >= 8 Then
                    tmpStr1 = listData(7)
                    If InStr(tmpStr1, tableName) > 0 Then
                        tmpPos = tmpStr1.LastIndexOf(SolutionStream.BatchBuildCommand(3101))
                        If tmpPos = -1 Then
                            tmpPos = tmpStr1.Length
                        End If
                        Dim tmpStr2 As String = tmpStr1.Substring(0, tmpPos)
                        tmpStr1 = tmpStr2
                        tmpInt = NetworkToken.cf.GetNumbTable(tmpStr1, tableName) - 1
                        If Not listParcels.Contains(tmpInt) Then
                            listParcels.Add(tmpInt)
                        End If
                    End If
                End If
            Next


            'ordino
            If Not listParcels.Count = 0 Then
                arrParcels = listParcels.ToArray
                NetworkToken.cf.SortOneArray(arrParcels, 0, listParcels.Count - 1)
                listParcels.Clear()
                listParcels.AddRange(arrParcels)
            End If
            GetTableNumbers = listParcels
            objT.Commit()
        End Using
    End Function


    ''' <summary>
    ''' Group version of GetIdsByTableNumber with the same cut of entry 7 as GetTableNumbers;
    ''' tableNumber -1 returns every id whose entry 7 contains tableName.
    ''' </summary>
    Friend Function GetParcelIdsByTable(ByVal tableName As String, ByVal groupName As String, Optional ByVal tableNumber As Integer = -1) As List(Of ObjectId)
        Dim listTmp1 As List(Of ObjectId) = New List(Of ObjectId)

        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        Dim objeEnt As Entity
        Dim i As Integer
        Dim listData As New List(Of Object)
        Dim listParcels As New List(Of ObjectId)
        Dim tmpStr1 As String
        Dim tmpPos As Integer
        Dim tmpInt As Long

        FuncForGroup.IsGroup(groupName)
        listTmp1 = FuncForGroup.GetGroupSSet(groupName)

        On Error Resume Next

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using objT As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction

            For i = 0 To listTmp1.Count - 1
                objeEnt = objT.GetObject(listTmp1(i), OpenMode.ForRead)
                listData = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), listTmp1(i), Nothing, Nothing)
                If listData.Count >= 8 Then
                    tmpStr1 = listData(7)
                    If InStr(tmpStr1, tableName) > 0 Then
                        tmpPos = tmpStr1.LastIndexOf(SolutionStream.BatchBuildCommand(3101))
                        If tmpPos = -1 Then
                            tmpPos = tmpStr1.Length
                        End If
                        Dim tmpStr2 As String = tmpStr1.Substring(0, tmpPos)
                        tmpStr1 = tmpStr2
                        tmpInt = NetworkToken.cf.GetNumbTable(tmpStr1, tableName) - 1

                        If tableNumber = -1 Then
                            listParcels.Add(listTmp1(i))
                        ElseIf tableNumber = tmpInt Then
                            listParcels.Add(listTmp1(i))
                        End If

                    End If
                End If
            Next
            GetParcelIdsByTable = listParcels
            objT.Commit()
        End Using
    End Function

    ''' <summary>
    ''' Applies the GetParcelIdsByTable test to the given Parcel list and returns the Parcel
    ''' objects. Objec is converted to ObjectId implicitly, and errors skip the failing statement.
    ''' </summary>
    Friend Function FilterParcelsByTable(ByVal tableName As String, ByVal parcels As List(Of Parcel), ByVal tableNumber As Integer) As List(Of Parcel)

        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        Dim ObjIdEnt As Teigha.DatabaseServices.ObjectId
        Dim objeEnt As Entity
        Dim i As Integer
        Dim listParcels As New List(Of Parcel)
        Dim tmpStr1 As String
        Dim tmpPos As Integer
        Dim tmpInt As Long
        Dim listData As New List(Of Object)

        On Error Resume Next

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using objT As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
            For i = 0 To parcels.Count - 1

                Dim myObj As Object = parcels(i).Objec
                ObjIdEnt = myObj
                objeEnt = objT.GetObject(ObjIdEnt, OpenMode.ForRead)
                listData = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), ObjIdEnt, Nothing, Nothing)

                If listData.Count >= 8 Then
                    tmpStr1 = listData(7)
                    If InStr(tmpStr1, tableName) > 0 Then
                        tmpPos = tmpStr1.LastIndexOf(SolutionStream.BatchBuildCommand(3101))
                        If tmpPos = -1 Then
                            tmpPos = tmpStr1.Length
                        End If
                        Dim tmpStr2 As String = tmpStr1.Substring(0, tmpPos)
                        tmpInt = NetworkToken.cf.GetNumbTable(tmpStr2, tableName) - 1

                        If tableNumber = -1 Then
                            listParcels.Add(parcels(i))
                        ElseIf tableNumber = tmpInt Then
                            listParcels.Add(parcels(i))
                        End If
                    End If
                End If
            Next
            FilterParcelsByTable = listParcels
            objT.Commit()
        End Using
    End Function

    ''' <summary>
    ''' Keeps parcels whose entry 7 does not contain tableName; with a parcelName, only those whose
    ''' base name equals it exactly. The base name ends before the first of three SolutionStream
    ''' separators tried in fixed order, the first one found winning even if another appears earlier
    ''' in the text; with none, the whole text is the name. GetParcelNames and GetParcelIdsByName
    ''' cut names the same way, so their names match here.
    ''' </summary>
    Private Function FilterParcelsByName(ByVal tableName As String, ByVal parcels As List(Of Parcel), Optional ByVal parcelName As String = "") As List(Of Parcel)

        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        Dim ObjIdEnt As Teigha.DatabaseServices.ObjectId
        Dim objeEnt As Entity
        Dim i As Integer
        Dim listParcels As New List(Of Parcel)
        Dim tmpStr1 As String
        Dim listData As New List(Of Object)

        On Error Resume Next

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using objT As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
            For i = 0 To parcels.Count - 1

                Dim myObj As Object = parcels(i).Objec
                ObjIdEnt = myObj
                objeEnt = objT.GetObject(ObjIdEnt, OpenMode.ForRead)
                listData = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), ObjIdEnt, Nothing, Nothing)

                If listData.Count >= 8 Then

                    tmpStr1 = listData(7)

                    If InStr(tmpStr1, tableName) <= 0 Then
                        If parcelName = "" Then
                            listParcels.Add(parcels(i))
                        Else
                            Dim tmpInt As Integer = tmpStr1.IndexOf(SolutionStream.BatchBuildCommand(3774))
                            If tmpInt = -1 Then
                                tmpInt = tmpStr1.IndexOf(SolutionStream.BatchBuildCommand(5897))
                            End If
                            If tmpInt = -1 Then
                                tmpInt = tmpStr1.IndexOf(SolutionStream.BatchBuildCommand(3101))
                            End If
                            If tmpInt = -1 Then
                                tmpInt = tmpStr1.Length
                            End If
                            tmpStr1 = tmpStr1.Substring(0, tmpInt)

                            If parcelName = tmpStr1 Then
                                listParcels.Add(parcels(i))
                            End If
                        End If
                    End If
                End If
            Next
            FilterParcelsByName = listParcels
            objT.Commit()
        End Using

    End Function

    ''' <summary>
    ''' Writes area values into each parcel's xdata: TmpSurf in entries 12 and 13, notDistr in 9,
    ''' AreaOnly in 19 and mySurface in 20, plus mySurface as text in entry 3 of the
    ''' DirectoryList.userData data. With isMultiple the totals come from ImageService over the
    ''' whole set; otherwise they equal the parcel's own values. Only areaMode 0 computes anything;
    ''' other values write the xdata back unchanged. The xdata must have at least 21 entries.
    ''' </summary>
    Private Sub UpdateParcelAreas(ByRef parcels As List(Of Parcel), ByVal areaMode As Long, ByVal isMultiple As Boolean)
        Dim mySurface As Double
        Dim AreaOnly As Double
        Dim TmpSurf As Double
        Dim notDistr As Double
        Dim listXD As List(Of Object)
        Dim xData As List(Of Integer)
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As HostMgd.ApplicationServices.Document
        Dim parcelItem As Parcel
        Dim objEnt As Entity
        Dim i As Integer

        Dim wPoly(0) As Parcel
        wPoly(0) = New Parcel
        ' Set totals, computed once from all parcels of the set.
        If isMultiple Then
            mySurface = ImageService.BatchBuildCommand(parcels)
            AreaOnly = ImageService.UncheckAspect(parcels)
        End If

        For i = 0 To parcels.Count - 1
            xData = New List(Of Integer)
            listXD = New List(Of Object)
            parcelItem = parcels(i)

            StreamSet.UncheckAspect(CType(parcelItem.Objec, ObjectId), xData, listXD)
            TmpSurf = 0.0
            notDistr = 0.0
            doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database

            Using objT As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
                If areaMode = 0 Then
                    ' wPoly is a one-element array, so PolygonArea and ImageService.UncheckAspect
                    ' see this parcel alone.
                    wPoly(0) = parcels(i)

                    objEnt = objT.GetObject(CType(wPoly(0).Objec, ObjectId), OpenMode.ForRead)

                    ' Circles use late-bound members named by SolutionStream strings; which calls
                    ' give notDistr depends on DeviceEditor.ec and DeviceEditor.ed.
                    If TypeOf objEnt Is Circle Then
                        Dim c1 As Object = objEnt
                        TmpSurf = CallByName(c1, SolutionStream.BatchBuildCommand(9838), CallType.Get)

                        If DeviceEditor.ec = 17 And DeviceEditor.ed = 0 Then
                            notDistr = CallByName(c1, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(c1, SolutionStream.BatchBuildCommand(9892), CallType.Get)) - CallByName(c1, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(c1, SolutionStream.BatchBuildCommand(9909), CallType.Get))
                        Else
                            notDistr = CallByName(c1, SolutionStream.BatchBuildCommand(9930), CallType.Get)
                        End If

                    ElseIf TypeOf objEnt Is Polyline Then
                        Dim poly1 As Polyline = objEnt

                        ' An open polyline keeps TmpSurf at 0 but still gets notDistr; entities
                        ' other than circles and polylines keep both at 0.
                        If poly1.Closed Then
                            TmpSurf = NetworkToken.cf.PolygonArea(wPoly)
                        End If
                        notDistr = ImageService.UncheckAspect(wPoly.ToList)

                    End If
                    If Not isMultiple Then
                        mySurface = TmpSurf
                        AreaOnly = notDistr
                    End If
                End If

                objT.Commit()
            End Using

            ' In a set the parcel area is rounded to two decimals and the total to an integer;
            ' alone, both to integers. Math.Round rounds halves to even. Example: alone, 123.5
            ' gives 124 and 122.5 gives 122; in a set, 123.456 gives 123.46 with a total of 300.5
            ' shown as 300.
            If isMultiple Then
                TmpSurf = Math.Round(TmpSurf, 2)
                mySurface = Math.Round(mySurface)
            Else
                TmpSurf = Math.Round(TmpSurf)
                mySurface = Math.Round(mySurface)
            End If

            notDistr = Math.Round(notDistr, 2)
            AreaOnly = Math.Round(AreaOnly, 2)

            If areaMode = 0 Then
                ' Entry 3 of the list from DirectoryList.userData gets the rounded total as text;
                ' an empty list is not written back.
                Dim listInfoParcel As List(Of Object) = DirectoryList.userData.GetXData(CType(parcelItem.Objec, ObjectId))
                If listInfoParcel.Count > 0 Then
                    listInfoParcel(3) = mySurface.ToString
                    DirectoryList.userData.SetXData(CType(parcelItem.Objec, ObjectId), listInfoParcel)
                End If
            End If

            If areaMode = 0 Then
                listXD(12) = TmpSurf
                listXD(13) = TmpSurf
                listXD(9) = notDistr
                listXD(19) = AreaOnly
                listXD(20) = mySurface
            End If
            StreamSet.BatchBuildCommand(CType(parcelItem.Objec, ObjectId), xData, listXD)
        Next

    End Sub

    ''' <summary>
    ''' Returns the distinct base names, cut as in FilterParcelsByName, of the groupName entities
    ''' whose entry 7 is non-empty and does not contain tableName. Unless includeAll is set,
    ''' entities with entry 17 equal to 1 are left out. The list is sorted by SortOneArray and then
    ''' by GetSortKey, the second sort deciding the final order.
    ''' </summary>
    Friend Function GetParcelNames(ByVal tableName As String, ByVal groupName As String, ByVal includeAll As Boolean) As List(Of Object)
        Dim listTmp1 As List(Of ObjectId) = New List(Of ObjectId)

        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        Dim objeEnt As Entity
        Dim i As Integer
        Dim listData As New List(Of Object)
        Dim listParcels As New List(Of Object)
        Dim tmpStr1 As String
        Dim tmpInt As Integer
        Dim arrParcels() As Object

        FuncForGroup.IsGroup(groupName)
        listTmp1 = FuncForGroup.GetGroupSSet(groupName)

        On Error Resume Next

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using objT As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction

            For i = 0 To listTmp1.Count - 1
                objeEnt = objT.GetObject(listTmp1(i), OpenMode.ForRead)
                listData = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), listTmp1(i), Nothing, Nothing)
                If listData.Count >= 8 Then
                    If Not includeAll Then
                        If listData(17) = 1 Then
                            Continue For
                        End If
                    End If
                    tmpStr1 = listData(7)
                    If Not tmpStr1 = "" Then
                        If InStr(tmpStr1, tableName) <= 0 Then
                            'Estrapolo il nome senza il progressivo
                            tmpInt = tmpStr1.IndexOf(SolutionStream.BatchBuildCommand(3774))
                            If tmpInt = -1 Then
                                tmpInt = tmpStr1.IndexOf(SolutionStream.BatchBuildCommand(5897))
                            End If
                            If tmpInt = -1 Then
                                tmpInt = tmpStr1.IndexOf(SolutionStream.BatchBuildCommand(3101))
                            End If
                            If tmpInt = -1 Then
                                tmpInt = tmpStr1.Length
                            End If

                            tmpStr1 = tmpStr1.Substring(0, tmpInt)


                            If Not listParcels.Contains(tmpStr1) Then
                                listParcels.Add(tmpStr1)
                            End If
                        End If
                    End If
                End If
            Next

            If Not listParcels.Count = 0 Then
                arrParcels = listParcels.ToArray
                NetworkToken.cf.SortOneArray(arrParcels, 0, listParcels.Count - 1)
                listParcels.Clear()
                listParcels.AddRange(arrParcels)
            End If
            listParcels.Sort(Function(first As String, second As String) GetSortKey(first).CompareTo(GetSortKey(second)))

            GetParcelNames = listParcels
            objT.Commit()
        End Using

    End Function

    ''' <summary>
    ''' Returns the distinct sheet prefixes of the given entities whose entry 7 lacks tableName,
    ''' keeping a prefix only when BitmapList.BatchBuildCommand with ':' gives at least 3; the order
    ''' follows the same two sorts as GetParcelNames.
    ''' </summary>
    Friend Function GetSheetNames(ByVal tableName As String, ByVal listIds As List(Of ObjectId)) As List(Of Object)

        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        Dim objeEnt As Entity
        Dim i As Integer
        Dim listData As New List(Of Object)
        Dim listParcels As New List(Of Object)
        Dim tmpStr1 As String
        Dim arrParcels() As Object

        On Error Resume Next

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using objT As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
            For i = 0 To listIds.Count - 1

                objeEnt = objT.GetObject(listIds(i), OpenMode.ForRead)
                listData = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), listIds(i), Nothing, Nothing)

                If listData.Count >= 8 Then
                    tmpStr1 = listData(7)
                    If InStr(tmpStr1, tableName) <= 0 Then
                        'Estrapolo il nome senza il progressivo
                        tmpStr1 = GetSheetPrefix(tmpStr1)
                        If Not listParcels.Contains(tmpStr1) Then
                            If CDbl(BitmapList.BatchBuildCommand(tmpStr1, ":"c)) >= 3 Then
                                listParcels.Add(tmpStr1)
                            End If
                        End If
                    End If
                End If
            Next
            If Not listParcels.Count = 0 Then
                arrParcels = listParcels.ToArray
                NetworkToken.cf.SortOneArray(arrParcels, 0, listParcels.Count - 1)
                listParcels.Clear()
                listParcels.AddRange(arrParcels)
            End If
            listParcels.Sort(Function(first As String, second As String) GetSortKey(first).CompareTo(GetSortKey(second)))

            GetSheetNames = listParcels
            objT.Commit()
        End Using

    End Function

    ''' <summary>
    ''' Builds a key that sorts parcel names part by part: the name is split on the characters of a
    ''' SolutionStream string with empty pieces dropped, and parts are zero-padded to fixed widths
    ''' so string order follows numeric order. Example: "9" padded to "0000009" sorts before
    ''' "0000012", while "9" sorts after "12". A part longer than its width is kept whole. One to
    ''' three parts get a prefix per count, four get none, and any other count gives an empty key,
    ''' which sorts before any non-empty one.
    ''' </summary>
    Friend Function GetSortKey(ByVal parcelName As String) As String

        Dim param1 As String() = parcelName.Split(SolutionStream.BatchBuildCommand(3768).ToCharArray(), StringSplitOptions.RemoveEmptyEntries)

        Select Case param1.Length
            Case 1
                param1(0) = GetNumberSortKey(param1(0))
                Return SolutionStream.BatchBuildCommand(36548) + param1(0)
            Case 2
                param1(0) = param1(0).PadLeft(7, "0"c)
                param1(1) = GetNumberSortKey(param1(1))
                Return SolutionStream.BatchBuildCommand(36577) + param1(0) + SolutionStream.BatchBuildCommand(3768) + param1(1)
            Case 3
                param1(0) = param1(0).PadLeft(2, "0"c)
                param1(1) = param1(1).PadLeft(7, "0"c)
                param1(2) = GetNumberSortKey(param1(2))
                Return SolutionStream.BatchBuildCommand(36590) + param1(0) + SolutionStream.BatchBuildCommand(3768) + param1(1) + SolutionStream.BatchBuildCommand(3768) + param1(2)
            Case 4
                param1(0) = param1(0).PadLeft(2, "0"c)
                param1(1) = param1(1).PadLeft(2, "0"c)
                param1(2) = param1(2).PadLeft(7, "0"c)
                param1(3) = GetNumberSortKey(param1(3))
                Return param1(0) + SolutionStream.BatchBuildCommand(3768) + param1(1) + SolutionStream.BatchBuildCommand(3768) + param1(2) + SolutionStream.BatchBuildCommand(3768) + param1(3)
            Case Else
                Return ""
        End Select

    End Function


    ''' <summary>
    ''' Key for the last part of a name. With the first separator searched present, the text before
    ''' it is padded to seven, a second separator may add another padded piece, and a third adds a
    ''' padded tail or a fixed suffix when absent. Without the first, the text before the third
    ''' separator is padded, then the suffix and padded tail follow; with neither, the whole part is
    ''' padded and a different suffix added. Each cut skips one character past the match.
    ''' </summary>
    Private Function GetNumberSortKey(ByVal parcelNumber As String) As String
        Dim tmpInt As Integer
        Dim sortKey As String = ""
        tmpInt = parcelNumber.IndexOf(SolutionStream.BatchBuildCommand(5897))

        If Not tmpInt = -1 Then
            sortKey += parcelNumber.Substring(0, tmpInt).PadLeft(7, "0"c)
            parcelNumber = parcelNumber.Substring(tmpInt + 1, parcelNumber.Length - tmpInt - 1)
            tmpInt = parcelNumber.IndexOf(SolutionStream.BatchBuildCommand(9256))
            If Not tmpInt = -1 Then
                sortKey += SolutionStream.BatchBuildCommand(3101) + parcelNumber.Substring(0, tmpInt).PadLeft(7, "0"c)
                parcelNumber = parcelNumber.Substring(tmpInt + 1, parcelNumber.Length - tmpInt - 1)
            End If


            tmpInt = parcelNumber.IndexOf(SolutionStream.BatchBuildCommand(3101))
            If Not tmpInt = -1 Then
                sortKey += SolutionStream.BatchBuildCommand(3101) + parcelNumber.Substring(tmpInt + 1, parcelNumber.Length - tmpInt - 1).PadLeft(7, "0"c)
                parcelNumber = parcelNumber.Substring(tmpInt + 2, parcelNumber.Length - tmpInt - 2)
            Else
                sortKey += SolutionStream.BatchBuildCommand(36597)
            End If
        Else
            tmpInt = parcelNumber.IndexOf(SolutionStream.BatchBuildCommand(3101))
            If Not tmpInt = -1 Then
                sortKey += parcelNumber.Substring(0, tmpInt).PadLeft(7, "0"c)
                sortKey += SolutionStream.BatchBuildCommand(36597)
                sortKey += SolutionStream.BatchBuildCommand(3101) + parcelNumber.Substring(tmpInt + 1, parcelNumber.Length - tmpInt - 1).PadLeft(7, "0"c)
                parcelNumber = parcelNumber.Substring(tmpInt + 2, parcelNumber.Length - tmpInt - 2)
            Else
                sortKey = parcelNumber.PadLeft(7, "0"c)
                sortKey += SolutionStream.BatchBuildCommand(36614)
            End If
        End If
        Return sortKey
    End Function


    ''' <summary>
    ''' Returns the ids of groupName entities whose entry 7 is non-empty and lacks tableName,
    ''' optionally only those with a given base name, using the same includeAll and entry 17 rule as
    ''' GetParcelNames. The group is walked from the end, so ids come back in reverse group order.
    ''' </summary>
    Friend Function GetParcelIdsByName(ByVal tableName As String, _
                                      ByVal groupName As String, _
                                      ByVal includeAll As Boolean, Optional ByVal parcelName As String = "") As List(Of ObjectId)
        Dim listTmp1 As List(Of ObjectId) = New List(Of ObjectId)

        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        Dim objeEnt As Entity
        Dim i As Integer
        Dim listData As New List(Of Object)
        Dim listParcels As New List(Of ObjectId)
        Dim tmpStr1 As String
        Dim tmpInt As Integer

        FuncForGroup.IsGroup(groupName)
        listTmp1 = FuncForGroup.GetGroupSSet(groupName)

        On Error Resume Next
        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using objT As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
            For i = listTmp1.Count - 1 To 0 Step -1
                objeEnt = objT.GetObject(listTmp1(i), OpenMode.ForRead)
                listData = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), listTmp1(i), Nothing, Nothing)
                If listData.Count >= 8 Then
                    If Not includeAll Then
                        If listData(17) = 1 Then
                            Continue For
                        End If
                    End If
                    tmpStr1 = listData(7)
                    If listData(7) <> "" Then
                        If InStr(tmpStr1, tableName) <= 0 Then
                            If parcelName = "" Then
                                listParcels.Add(listTmp1(i))
                            Else
                                tmpInt = tmpStr1.IndexOf(SolutionStream.BatchBuildCommand(3774))
                                If tmpInt = -1 Then
                                    tmpInt = tmpStr1.IndexOf(SolutionStream.BatchBuildCommand(5897))
                                End If
                                If tmpInt = -1 Then
                                    tmpInt = tmpStr1.IndexOf(SolutionStream.BatchBuildCommand(3101))
                                End If
                                If tmpInt = -1 Then
                                    tmpInt = tmpStr1.Length
                                End If

                                tmpStr1 = tmpStr1.Substring(0, tmpInt)

                                If parcelName = tmpStr1 Then
                                    listParcels.Add(listTmp1(i))
                                End If
                            End If

                        End If
                    End If
                End If
            Next
            GetParcelIdsByName = listParcels
            objT.Commit()
        End Using

    End Function

    ''' <summary>
    ''' Filters the given ids to those whose entry 7 lacks tableName and, when sheetName is not
    ''' empty, whose GetSheetPrefix equals it exactly.
    ''' </summary>
    Friend Function FilterIdsBySheet(ByVal tableName As String, ByVal listIds As List(Of ObjectId), Optional ByVal sheetName As String = "") As List(Of ObjectId)

        Dim doc As HostMgd.ApplicationServices.Document
        Dim db As Teigha.DatabaseServices.Database
        Dim objeEnt As Entity
        Dim i As Integer
        Dim listData As New List(Of Object)
        Dim listParcels As New List(Of ObjectId)
        Dim tmpStr1 As String

        On Error Resume Next

        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Using objT As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
            For i = 0 To listIds.Count - 1
                objeEnt = objT.GetObject(listIds(i), OpenMode.ForRead)
                listData = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), listIds(i), Nothing, Nothing)

                If listData.Count >= 8 Then
                    tmpStr1 = listData(7)
                    If InStr(tmpStr1, tableName) <= 0 Then
                        If sheetName = "" Then
                            listParcels.Add(listIds(i))
                        Else
                            If GetSheetPrefix(tmpStr1) = sheetName Then
                                listParcels.Add(listIds(i))
                            End If
                        End If
                    End If
                End If
            Next
            FilterIdsBySheet = listParcels
            objT.Commit()
        End Using

    End Function

    ''' <summary>
    ''' Returns the leading run of characters that are numbers by Char.IsNumber or equal a
    ''' SolutionStream string, stopping at the first other character. Char.IsNumber also accepts
    ''' Unicode numerals such as '½' or '²'. An empty name, or one starting with any other
    ''' character, gives an empty prefix.
    ''' </summary>
    Friend Function GetSheetPrefix(ByVal parcelName As String) As String
        Dim tmpStr As String = ""
        Dim frstChr As String = ""
        Dim tmpLBo As Integer

        For tmpLBo = 1 To Len(parcelName)
            frstChr = Mid(parcelName, tmpLBo, 1)
            If frstChr = SolutionStream.BatchBuildCommand(3768) Or Char.IsNumber(CChar(frstChr)) Then
                tmpStr = tmpStr + frstChr
            Else
                Exit For
            End If
        Next tmpLBo
        Return tmpStr
    End Function

End Module
End Namespace
