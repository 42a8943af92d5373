' Turns an array of segments, each with a begin and an end point, into a string table Data(column,
' row), then hands it to the module's two-argument BatchBuildCommand overload. The layout depends
' on the mode in pathDisposed. Mode 6 instead builds one table per parcel, passes each to the
' three-argument overload, and then starts an external process. Rows are the last dimension
' because ReDim Preserve can only resize that one. Label and header cells come from
' SolutionStream.BatchBuildCommand by number, and numeric cells are formatted by ConditionDesigner
' using pathCache.
Imports AcApp = HostMgd.ApplicationServices

Namespace CyroLia.c
Partial Module DeploymentAttribute

    ''' <summary>
    ''' userData is ByRef, and mode 6 reassigns it, so the caller's variable is changed too.
    ''' syncObjectSet is read as syncObjectSet(row, sIncludNum), using rows 2, 4 to 9, 21 and 23.
    ''' pathCache is a late-bound Object read at indexes 16, 17 and 78, and it is passed whole to
    ''' the formatters. idPosition is read only in mode 6, categoryCount only in mode 4, and
    ''' variableSet only to preselect the mode 6 combo box.
    ''' </summary>
    Sub BatchBuildCommand(ByRef userData() As DaldaTor.TSegment, ByVal pathDisposed As Integer, ByRef syncObjectSet As String(,), ByRef pathCache As Object, ByVal idPosition() As DaldaTor.ParcelCad, ByVal categoryCount As List(Of DaldaTor.MyLine), ByVal variableSet As Integer)
        ' Assigned only by the mode 6 prompt below and read only inside Case 6. In every other
        ' mode it keeps its default value and has no effect.
        Dim flag_text_without_spaces As DialogResult
        ' The whole table build is gated on this call. When it returns false, the Else branch only
        ' shows the registration form and no table is built or output.
        If Connection.BatchBuildCommand Then
            ' Cells are addressed as Data(column, row). Column 0 and row 0 are never written. Row
            ' numbers are computed per mode from the segment index g plus the running offsets i,
            ' ii or r.
            Dim Data(,) As String
            Dim userDataName As String
            Dim lineCount As Long
            ' i is the running row offset that header blocks add. It grows by 9 per block and
            ' drops back by 7 when a block has only one label/value pair. In mode 2 it also grows
            ' by 1 for each extra row after a typeLn 1 closing point.
            Dim i As Integer
            ' ii is the base row. It is either the header row of a block or the row just before a
            ' segment's first row; the segment then writes rows ii+1 onward.
            Dim ii As Integer

            ' Data starts as Nothing. A pathDisposed value with no matching Case, or an empty
            ' userData in modes 1 to 5 and 10, leaves it Nothing when it reaches the output call.
            Data = Nothing
            ' This text replaces a formatted y or x coordinate that equals -100 exactly, in modes
            ' 10 and 6.
            userDataName = pathCache(78)
            ' From here on, any runtime error jumps to Errcheck_ok_console and skips the output
            ' call. That includes late-bound failures on pathCache, failed CDbl conversions and
            ' index errors.
            On Error GoTo Errcheck_ok_console
            If pathDisposed = 6 Then
                Dim frmQuestTechn1 As New DaldaTor.frmQuestTechn
                ' The dialog opens with variableSet preselected. The flag is decided by the combo
                ' box's final SelectedIndex, not by any result of ShowModalDialog.
                frmQuestTechn1.Combo1.SelectedIndex = variableSet
                AcApp.Application.ShowModalDialog(frmQuestTechn1)
                ' Index 0 gives Yes, which means the ten-column table in Case 6. Index 1 gives No,
                ' the twelve-column table. Any other index gives Cancel, which is the
                ' twelve-column table plus the Geopoint_Opred remapping.
                If frmQuestTechn1.Combo1.SelectedIndex = 0 Then
                    flag_text_without_spaces = DialogResult.Yes
                ElseIf frmQuestTechn1.Combo1.SelectedIndex = 1 Then
                    flag_text_without_spaces = DialogResult.No
                Else
                    flag_text_without_spaces = DialogResult.Cancel
                End If
                frmQuestTechn1.Close()
                ' Runs after the form is closed and passes the host main window handle to
                ' NetworkToken.BatchBuildCommand.
                NetworkToken.BatchBuildCommand(AcApp.Application.MainWindow.Handle)
            End If

            ' g indexes segments, s is their upper bound and p indexes parcels in mode 6. With an
            ' empty userData, s is -1 and the loops in modes 1 to 5 and 10 never run. A Nothing
            ' userData fails on Length and goes to the error label.
            Dim g, L, s, p As Long
            L = 0
            s = userData.Length - 1

            ' Each Case fixes the column count through the first bound of its first ReDim. Later
            ' ReDim Preserve calls in that Case must repeat the same first bound, because only the
            ' last dimension may change.
            Select Case pathDisposed
                ' Mode 1 uses three columns and two rows per segment. The first row holds the
                ' begin point id in column 1. The second holds formatted angleD in column 2 and
                ' dlina in column 3. A closing segment adds a third row with the end point id.
                Case 1
                    For g = 0 To s
                        ' A header block goes before segment g when
                        ' ConditionDesigner.BatchBuildCommand(userData, g) holds and pathCache(17)
                        ' equals 1. VB And evaluates both sides, so pathCache(17) is read for
                        ' every segment.
                        If ConditionDesigner.BatchBuildCommand(userData, g) And (pathCache(17) = 1) Then
                            ' A full block reserves nine rows. Rows ii-8 to ii-1 hold eight
                            ' label/value pairs and row ii holds the column headers.
                            i = i + 9
                            ' When no block or extra row has come before, i is exactly 9 here.
                            ' Data is then created with a plain ReDim covering rows 0 to 9, and
                            ' later blocks grow it with Preserve.
                            If i = 9 Then
                                ii = 9
                                ReDim Data(3, ii)
                            Else
                                ' A later block ends on the same row that the segment base formula
                                ' below gives, because both use the same terms and the same i.
                                ' That makes the header row sit right before the segment's first
                                ' row. Example: g = 3, sIncludNum 1, i = 18 gives ii = 6 + 1 + 18
                                ' = 25, with labels on rows 17 to 24.
                                ii = g * 2 + Convert.ToInt32(userData(g).sIncludNum) + i
                                ReDim Preserve Data(3, ii)
                            End If

                            ' typeLn 1 gets all eight pairs, with labels in column 1 and values in
                            ' column 3. The values come from syncObjectSet rows 2, 23, 4, 5, 6 and
                            ' 7 as stored, and from rows 8 and 9 formatted as numbers, all at
                            ' column sIncludNum.
                            If userData(g).typeLn = 1 Then
                                Data(1, ii - 8) = SolutionStream.BatchBuildCommand(1174)
                                Data(3, ii - 8) = syncObjectSet(2, userData(g).sIncludNum)
                                Data(1, ii - 7) = SolutionStream.BatchBuildCommand(1189)
                                Data(3, ii - 7) = syncObjectSet(23, userData(g).sIncludNum)
                                Data(1, ii - 6) = SolutionStream.BatchBuildCommand(1222)
                                Data(3, ii - 6) = syncObjectSet(4, userData(g).sIncludNum)
                                Data(1, ii - 5) = SolutionStream.BatchBuildCommand(1255)
                                Data(3, ii - 5) = syncObjectSet(5, userData(g).sIncludNum)
                                Data(1, ii - 4) = SolutionStream.BatchBuildCommand(1284)
                                Data(3, ii - 4) = syncObjectSet(6, userData(g).sIncludNum)
                                Data(1, ii - 3) = SolutionStream.BatchBuildCommand(1327)
                                Data(3, ii - 3) = syncObjectSet(7, userData(g).sIncludNum)
                                Data(1, ii - 2) = SolutionStream.BatchBuildCommand(1366)
                                ' Rows 8 and 9 of syncObjectSet hold numbers as text. CDbl
                                ' converts them before ConditionDesigner formats them, and a cell
                                ' that cannot convert raises an error handled at the label.
                                Data(3, ii - 2) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(8, userData(g).sIncludNum)), pathCache, False)
                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1417)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)
                            Else
                                ' Other line types keep only one pair, so the block shrinks from
                                ' nine rows to two. ii and i both drop by 7 to keep the later base
                                ' formula in step. Example for a first block: ii goes from 9 to 2,
                                ' the pair sits on row 1, the header on row 2, and Data is trimmed
                                ' to rows 0 to 2.
                                ii = ii - 7
                                ReDim Preserve Data(3, ii)
                                i = i - 7
                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1446)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)
                            End If
                            ' Header row of the block. Column 2 picks one of two texts depending
                            ' on whether pathCache(16) equals string 1500.
                            Data(1, ii) = SolutionStream.BatchBuildCommand(1485)
                            If pathCache(16) = SolutionStream.BatchBuildCommand(1500) Then
                                Data(2, ii) = SolutionStream.BatchBuildCommand(1500)
                            Else
                                Data(2, ii) = SolutionStream.BatchBuildCommand(1525)
                            End If
                            Data(3, ii) = SolutionStream.BatchBuildCommand(1544)
                        End If
                        ' Base row for segment g is two rows per segment index, plus one per unit
                        ' of sIncludNum, plus the header offset i. Example without blocks: g = 1
                        ' gives rows 3 and 4, plus end row 5 when closing. g = 2 with the same
                        ' sIncludNum gives rows 5 and 6, so that end row survives only if
                        ' sIncludNum rises by one.
                        ii = g * 2 + Convert.ToInt32(userData(g).sIncludNum) + i
                        ' The extra end point row is written only when
                        ' ConditionDesigner.UncheckAspect(userData, g) is true and
                        ' ConditionDesigner.BatchBuildCommand(EndPoint) is false. Either way,
                        ' ReDim Preserve grows Data exactly to the last row written.
                        If ConditionDesigner.UncheckAspect(userData, g) And Not ConditionDesigner.BatchBuildCommand(userData(g).EndPoint) Then
                            ReDim Preserve Data(3, ii + 3)
                            Data(1, ii + 1) = userData(g).BeginPoint.sIdNum
                            ' Angle and length share the row between two point rows, in columns 2
                            ' and 3. Column 1 of that row stays empty.
                            Data(2, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).angleD, pathCache)
                            Data(3, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).dlina, pathCache, False)
                            Data(1, ii + 3) = userData(g).EndPoint.sIdNum
                        Else
                            ReDim Preserve Data(3, ii + 2)
                            Data(1, ii + 1) = userData(g).BeginPoint.sIdNum
                            Data(2, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).angleD, pathCache)
                            Data(3, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).dlina, pathCache, False)
                        End If
                    Next

                ' Mode 2 uses six columns and the same block logic as mode 1, with six header
                ' cells. Point rows carry the id, y in column 2, x in column 3 and angleP in
                ' column 6. The row between them carries angleD in column 4 and dlina in column 5.
                Case 2
                    For g = 0 To s
                        If ConditionDesigner.BatchBuildCommand(userData, g) And (pathCache(17) = 1) Then
                            i = i + 9
                            If i = 9 Then
                                ii = 9
                                ReDim Data(6, ii)
                            Else
                                ii = g * 2 + Convert.ToInt32(userData(g).sIncludNum) + i
                                ReDim Preserve Data(6, ii)

                            End If
                            If userData(g).typeLn = 1 Then
                                Data(1, ii - 8) = SolutionStream.BatchBuildCommand(1174)
                                Data(3, ii - 8) = syncObjectSet(2, userData(g).sIncludNum)
                                Data(1, ii - 7) = SolutionStream.BatchBuildCommand(1189)
                                Data(3, ii - 7) = syncObjectSet(23, userData(g).sIncludNum)
                                Data(1, ii - 6) = SolutionStream.BatchBuildCommand(1222)
                                Data(3, ii - 6) = syncObjectSet(4, userData(g).sIncludNum)
                                Data(1, ii - 5) = SolutionStream.BatchBuildCommand(1255)
                                Data(3, ii - 5) = syncObjectSet(5, userData(g).sIncludNum)
                                Data(1, ii - 4) = SolutionStream.BatchBuildCommand(1284)
                                Data(3, ii - 4) = syncObjectSet(6, userData(g).sIncludNum)
                                Data(1, ii - 3) = SolutionStream.BatchBuildCommand(1327)
                                Data(3, ii - 3) = syncObjectSet(7, userData(g).sIncludNum)
                                Data(1, ii - 2) = SolutionStream.BatchBuildCommand(1366)
                                Data(3, ii - 2) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(8, userData(g).sIncludNum)), pathCache, False)
                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1417)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)
                            Else
                                ii = ii - 7
                                ReDim Preserve Data(6, ii)
                                i = i - 7

                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1446)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)
                            End If
                            Data(1, ii) = SolutionStream.BatchBuildCommand(1485)
                            Data(2, ii) = SolutionStream.BatchBuildCommand(1573)
                            Data(3, ii) = SolutionStream.BatchBuildCommand(1592)
                            If pathCache(16) = SolutionStream.BatchBuildCommand(1500) Then
                                Data(4, ii) = SolutionStream.BatchBuildCommand(1500)
                            Else
                                Data(4, ii) = SolutionStream.BatchBuildCommand(1525)
                            End If
                            Data(5, ii) = SolutionStream.BatchBuildCommand(1613)
                            Data(6, ii) = SolutionStream.BatchBuildCommand(1644)
                        End If
                        ' Same base formula as mode 1, so each segment again takes two rows plus
                        ' an optional closing row. In this mode the offset i can also carry the
                        ' one-row shifts added below.
                        ii = g * 2 + Convert.ToInt32(userData(g).sIncludNum) + i
                        If ConditionDesigner.UncheckAspect(userData, g) And Not ConditionDesigner.BatchBuildCommand(userData(g).EndPoint) Then
                            ReDim Preserve Data(6, ii + 3)
                            Data(1, ii + 1) = userData(g).BeginPoint.sIdNum
                            Data(2, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                            Data(3, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                            ' angleP is formatted by ConditionDesigner.UncheckAspect, which is a
                            ' different routine from the BatchBuildCommand overload used for
                            ' angleD.
                            Data(6, ii + 1) = ConditionDesigner.UncheckAspect(userData(g).BeginPoint.angleP, pathCache)
                            Data(4, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).angleD, pathCache)
                            Data(5, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).dlina, pathCache, False)
                            Data(1, ii + 3) = userData(g).EndPoint.sIdNum
                            Data(2, ii + 3) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.y, pathCache, False)
                            Data(3, ii + 3) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.x, pathCache, False)
                            Data(6, ii + 3) = ConditionDesigner.UncheckAspect(userData(g).EndPoint.angleP, pathCache)
                            ' After a typeLn 1 closing point, one more row holds a formatted zero
                            ' angle in column 4. i grows by 1 so every later base row moves past
                            ' that row. Example: ii = 10 writes rows 11 to 14, and the next
                            ' segment's base then includes the extra 1.
                            If userData(g).typeLn = 1 Then
                                ReDim Preserve Data(6, ii + 4)
                                Data(4, ii + 4) = ConditionDesigner.BatchBuildCommand(0.0, pathCache)
                                i = i + 1
                            End If
                        Else
                            ReDim Preserve Data(6, ii + 2)
                            Data(1, ii + 1) = userData(g).BeginPoint.sIdNum
                            Data(2, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                            Data(3, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                            Data(6, ii + 1) = ConditionDesigner.UncheckAspect(userData(g).BeginPoint.angleP, pathCache)
                            Data(4, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).angleD, pathCache)
                            Data(5, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).dlina, pathCache, False)
                        End If
                    Next
                ' Mode 3 uses five columns and one row per point, with no measure row, so the base
                ' uses g instead of g * 2. Each point row holds the id, y, x, s as stored, and
                ' sMark formatted by ConditionDesigner.
                Case 3
                    For g = 0 To s
                        If ConditionDesigner.BatchBuildCommand(userData, g) And (pathCache(17) = 1) Then
                            i = i + 9
                            If i = 9 Then
                                ii = 9
                                ReDim Data(5, ii)
                            Else
                                ' Block header position with one row per segment. Example: g = 4,
                                ' sIncludNum 1, i = 9 gives ii = 14, so the labels sit on rows 6
                                ' to 13.
                                ii = g + Convert.ToInt32(userData(g).sIncludNum) + i
                                ReDim Preserve Data(5, ii)
                            End If
                            If userData(g).typeLn = 1 Then
                                Data(1, ii - 8) = SolutionStream.BatchBuildCommand(1174)
                                Data(3, ii - 8) = syncObjectSet(2, userData(g).sIncludNum)
                                Data(1, ii - 7) = SolutionStream.BatchBuildCommand(1189)
                                Data(3, ii - 7) = syncObjectSet(23, userData(g).sIncludNum)
                                Data(1, ii - 6) = SolutionStream.BatchBuildCommand(1222)
                                Data(3, ii - 6) = syncObjectSet(4, userData(g).sIncludNum)
                                Data(1, ii - 5) = SolutionStream.BatchBuildCommand(1255)
                                Data(3, ii - 5) = syncObjectSet(5, userData(g).sIncludNum)
                                Data(1, ii - 4) = SolutionStream.BatchBuildCommand(1284)
                                Data(3, ii - 4) = syncObjectSet(6, userData(g).sIncludNum)
                                Data(1, ii - 3) = SolutionStream.BatchBuildCommand(1327)
                                Data(3, ii - 3) = syncObjectSet(7, userData(g).sIncludNum)
                                Data(1, ii - 2) = SolutionStream.BatchBuildCommand(1366)
                                Data(3, ii - 2) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(8, userData(g).sIncludNum)), pathCache, False)
                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1417)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)
                            Else
                                ii = ii - 7
                                ReDim Preserve Data(5, ii)
                                i = i - 7

                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1446)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)
                            End If
                            Data(1, ii) = SolutionStream.BatchBuildCommand(1485)
                            Data(2, ii) = SolutionStream.BatchBuildCommand(1573)
                            Data(3, ii) = SolutionStream.BatchBuildCommand(1592)
                            Data(4, ii) = SolutionStream.BatchBuildCommand(1671)
                            Data(5, ii) = SolutionStream.BatchBuildCommand(1682)
                        End If
                        ' Example without blocks and with sIncludNum 0: g = 0 writes row 1 and, if
                        ' closing, end row 2. g = 1 then writes row 2 again, unless sIncludNum has
                        ' risen to 1, which moves it to row 3.
                        ii = g + Convert.ToInt32(userData(g).sIncludNum) + i
                        If ConditionDesigner.UncheckAspect(userData, g) And Not ConditionDesigner.BatchBuildCommand(userData(g).EndPoint) Then
                            ReDim Preserve Data(5, ii + 2)
                            Data(1, ii + 1) = userData(g).BeginPoint.sIdNum
                            Data(2, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                            Data(3, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                            Data(4, ii + 1) = userData(g).BeginPoint.s
                            Data(5, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.sMark)
                            Data(1, ii + 2) = userData(g).EndPoint.sIdNum
                            Data(2, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.y, pathCache, False)
                            Data(3, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.x, pathCache, False)
                            Data(4, ii + 2) = userData(g).EndPoint.s
                            Data(5, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.sMark)
                        Else
                            ReDim Preserve Data(5, ii + 1)
                            Data(1, ii + 1) = userData(g).BeginPoint.sIdNum
                            Data(2, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                            Data(3, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                            Data(4, ii + 1) = userData(g).BeginPoint.s
                            Data(5, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.sMark)
                        End If
                    Next
                ' Mode 10 uses seven columns and one row per point: id, y0, x0, y, x, s and
                ' formatted sMark. Its last two header cells reuse the same SolutionStream texts
                ' as mode 3's columns 4 and 5.
                Case 10
                    For g = 0 To s
                        If ConditionDesigner.BatchBuildCommand(userData, g) And (pathCache(17) = 1) Then
                            i = i + 9
                            If i = 9 Then
                                ii = 9
                                ReDim Data(7, ii)
                            Else
                                ii = g + Convert.ToInt32(userData(g).sIncludNum) + i
                                ReDim Preserve Data(7, ii)
                            End If
                            If userData(g).typeLn = 1 Then
                                Data(1, ii - 8) = SolutionStream.BatchBuildCommand(1174)
                                Data(3, ii - 8) = syncObjectSet(2, userData(g).sIncludNum)
                                Data(1, ii - 7) = SolutionStream.BatchBuildCommand(1189)
                                Data(3, ii - 7) = syncObjectSet(23, userData(g).sIncludNum)
                                Data(1, ii - 6) = SolutionStream.BatchBuildCommand(1222)
                                Data(3, ii - 6) = syncObjectSet(4, userData(g).sIncludNum)
                                Data(1, ii - 5) = SolutionStream.BatchBuildCommand(1255)
                                Data(3, ii - 5) = syncObjectSet(5, userData(g).sIncludNum)
                                Data(1, ii - 4) = SolutionStream.BatchBuildCommand(1284)
                                Data(3, ii - 4) = syncObjectSet(6, userData(g).sIncludNum)
                                Data(1, ii - 3) = SolutionStream.BatchBuildCommand(1327)
                                Data(3, ii - 3) = syncObjectSet(7, userData(g).sIncludNum)
                                Data(1, ii - 2) = SolutionStream.BatchBuildCommand(1366)
                                Data(3, ii - 2) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(8, userData(g).sIncludNum)), pathCache, False)
                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1417)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)
                            Else
                                ii = ii - 7
                                ReDim Preserve Data(7, ii)
                                i = i - 7
                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1446)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)
                            End If
                            Data(1, ii) = SolutionStream.BatchBuildCommand(1485)
                            Data(2, ii) = SolutionStream.BatchBuildCommand(1723)
                            Data(3, ii) = SolutionStream.BatchBuildCommand(1752)
                            Data(4, ii) = SolutionStream.BatchBuildCommand(1783)
                            Data(5, ii) = SolutionStream.BatchBuildCommand(1812)
                            Data(6, ii) = SolutionStream.BatchBuildCommand(1671)
                            Data(7, ii) = SolutionStream.BatchBuildCommand(1682)
                        End If
                        ii = g + Convert.ToInt32(userData(g).sIncludNum) + i
                        If ConditionDesigner.UncheckAspect(userData, g) And Not ConditionDesigner.BatchBuildCommand(userData(g).EndPoint) Then
                            ReDim Preserve Data(7, ii + 2)
                            Data(1, ii + 1) = userData(g).BeginPoint.sIdNum
                            ' y and x are formatted into columns 4 and 5 first. Each is then
                            ' overwritten by userDataName when the raw value equals -100 exactly.
                            Data(4, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                            Data(5, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                            If userData(g).BeginPoint.x = -100 Then
                                Data(5, ii + 1) = userDataName
                            End If
                            If userData(g).BeginPoint.y = -100 Then
                                Data(4, ii + 1) = userDataName
                            End If
                            ' A zero x0 or y0 shows string 1843 instead of a formatted zero. x0
                            ' goes to column 3 and y0 to column 2.
                            If userData(g).BeginPoint.x0 = 0 Then
                                Data(3, ii + 1) = SolutionStream.BatchBuildCommand(1843)
                            Else
                                Data(3, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x0, pathCache, False)
                            End If

                            If userData(g).BeginPoint.y0 = 0 Then
                                Data(2, ii + 1) = SolutionStream.BatchBuildCommand(1843)
                            Else
                                Data(2, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y0, pathCache, False)
                            End If
                            ' s is copied as stored, while sMark is passed through
                            ' ConditionDesigner.
                            Data(6, ii + 1) = userData(g).BeginPoint.s
                            Data(7, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.sMark)
                            Data(1, ii + 2) = userData(g).EndPoint.sIdNum
                            Data(4, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.y, pathCache, False)

                            Data(5, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.x, pathCache, False)
                            ' The end point gets the same -100 overrides and zero tests as the
                            ' begin point. Only the order of the y and x checks differs, and that
                            ' does not matter because they write different columns.
                            If userData(g).EndPoint.y = -100 Then
                                Data(4, ii + 2) = userDataName
                            End If
                            If userData(g).EndPoint.x = -100 Then
                                Data(5, ii + 2) = userDataName
                            End If
                            If userData(g).EndPoint.x0 = 0 Then
                                Data(3, ii + 2) = SolutionStream.BatchBuildCommand(1843)
                            Else
                                Data(3, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.x0, pathCache, False)
                            End If
                            If userData(g).EndPoint.y0 = 0 Then
                                Data(2, ii + 2) = SolutionStream.BatchBuildCommand(1843)
                            Else
                                Data(2, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.y0, pathCache, False)
                            End If
                            Data(6, ii + 2) = userData(g).EndPoint.s

                            Data(7, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.sMark)
                        Else
                            ' A non-closing segment writes only its begin point row with the same
                            ' rules, and Data grows by one row.
                            ReDim Preserve Data(7, ii + 1)
                            Data(1, ii + 1) = userData(g).BeginPoint.sIdNum
                            Data(4, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                            Data(5, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                            If userData(g).BeginPoint.y = -100 Then
                                Data(4, ii + 1) = userDataName
                            End If
                            If userData(g).BeginPoint.x = -100 Then
                                Data(5, ii + 1) = userDataName
                            End If
                            If userData(g).BeginPoint.x0 = 0 Then
                                Data(3, ii + 1) = SolutionStream.BatchBuildCommand(1843)
                            Else
                                Data(3, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x0, pathCache, False)
                            End If
                            If userData(g).BeginPoint.y0 = 0 Then
                                Data(2, ii + 1) = SolutionStream.BatchBuildCommand(1843)
                            Else
                                Data(2, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y0, pathCache, False)
                            End If
                            Data(6, ii + 1) = userData(g).BeginPoint.s
                            Data(7, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.sMark)
                        End If
                    Next

                ' Mode 4 uses four columns and exactly one row per segment: begin id, end id,
                ' formatted dlina, and the text of a matching line object. The base is g + i with
                ' no sIncludNum term, because no segment ever takes a second row here.
                Case 4
                    For g = 0 To s
                        If ConditionDesigner.BatchBuildCommand(userData, g) And (pathCache(17) = 1) Then
                            i = i + 9
                            If i = 9 Then
                                ii = 9
                                ReDim Data(4, ii)
                            Else
                                ii = g + i
                                ReDim Preserve Data(4, ii)
                            End If
                            If userData(g).typeLn = 1 Then
                                Data(1, ii - 8) = SolutionStream.BatchBuildCommand(1174)
                                Data(3, ii - 8) = syncObjectSet(2, userData(g).sIncludNum)
                                Data(1, ii - 7) = SolutionStream.BatchBuildCommand(1189)
                                Data(3, ii - 7) = syncObjectSet(23, userData(g).sIncludNum)
                                Data(1, ii - 6) = SolutionStream.BatchBuildCommand(1222)
                                Data(3, ii - 6) = syncObjectSet(4, userData(g).sIncludNum)
                                Data(1, ii - 5) = SolutionStream.BatchBuildCommand(1255)
                                Data(3, ii - 5) = syncObjectSet(5, userData(g).sIncludNum)
                                Data(1, ii - 4) = SolutionStream.BatchBuildCommand(1284)
                                Data(3, ii - 4) = syncObjectSet(6, userData(g).sIncludNum)
                                Data(1, ii - 3) = SolutionStream.BatchBuildCommand(1327)
                                Data(3, ii - 3) = syncObjectSet(7, userData(g).sIncludNum)
                                Data(1, ii - 2) = SolutionStream.BatchBuildCommand(1366)
                                Data(3, ii - 2) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(8, userData(g).sIncludNum)), pathCache, False)
                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1417)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)

                            Else
                                ii = ii - 7
                                ReDim Preserve Data(4, ii)
                                i = i - 7
                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1446)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)
                            End If
                            Data(1, ii) = SolutionStream.BatchBuildCommand(1485)
                            ' In the header row, column 2 uses the same SolutionStream text as
                            ' column 1.
                            Data(2, ii) = SolutionStream.BatchBuildCommand(1485)
                            Data(3, ii) = SolutionStream.BatchBuildCommand(1846)
                            Data(4, ii) = SolutionStream.BatchBuildCommand(1897)
                        End If
                        ' Every segment, closing or not, fills only row ii+1. Example: a typeLn 1
                        ' block at g = 0 puts the labels on rows 1 to 8, the header on row 9, and
                        ' the segment on row 10.
                        ii = g + i
                        ReDim Preserve Data(4, ii + 1)
                        Dim line As DaldaTor.MyLine
                        ' The module's five-argument overload is given categoryCount and the
                        ' segment's begin and end coordinates. The returned line's Objec text
                        ' fills column 4, or an empty string when Objec is Nothing.
                        line = BatchBuildCommand(categoryCount, userData(g).BeginPoint.x, userData(g).BeginPoint.y, userData(g).EndPoint.x, userData(g).EndPoint.y)
                        Data(1, ii + 1) = userData(g).BeginPoint.sIdNum
                        Data(2, ii + 1) = userData(g).EndPoint.sIdNum
                        Data(3, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).dlina, pathCache, False)
                        If Not line.Objec Is Nothing Then
                            Data(4, ii + 1) = line.Objec.ToString
                        Else
                            Data(4, ii + 1) = ""
                        End If
                    Next
                ' Mode 5 uses five columns and one row per point: id, y, x, then b and l. b and l
                ' are formatted by the two-argument ConditionDesigner overload with pathCache cast
                ' to Object(), so a pathCache that is not an object array raises an error.
                Case 5
                    For g = 0 To s
                        If ConditionDesigner.BatchBuildCommand(userData, g) And (pathCache(17) = 1) Then
                            i = i + 9
                            If i = 9 Then
                                ii = 9
                                ReDim Data(5, ii)
                            Else
                                ii = g + Convert.ToInt32(userData(g).sIncludNum) + i
                                ReDim Preserve Data(5, ii)
                            End If


                            If userData(g).typeLn = 1 Then
                                Data(1, ii - 8) = SolutionStream.BatchBuildCommand(1174)
                                Data(3, ii - 8) = syncObjectSet(2, userData(g).sIncludNum)
                                Data(1, ii - 7) = SolutionStream.BatchBuildCommand(1189)
                                Data(3, ii - 7) = syncObjectSet(23, userData(g).sIncludNum)
                                Data(1, ii - 6) = SolutionStream.BatchBuildCommand(1222)
                                Data(3, ii - 6) = syncObjectSet(4, userData(g).sIncludNum)
                                Data(1, ii - 5) = SolutionStream.BatchBuildCommand(1255)
                                Data(3, ii - 5) = syncObjectSet(5, userData(g).sIncludNum)
                                Data(1, ii - 4) = SolutionStream.BatchBuildCommand(1284)
                                Data(3, ii - 4) = syncObjectSet(6, userData(g).sIncludNum)
                                Data(1, ii - 3) = SolutionStream.BatchBuildCommand(1327)
                                Data(3, ii - 3) = syncObjectSet(7, userData(g).sIncludNum)
                                Data(1, ii - 2) = SolutionStream.BatchBuildCommand(1366)
                                Data(3, ii - 2) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(8, userData(g).sIncludNum)), pathCache, False)
                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1417)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)
                                ' Row ii-1 carries a second label/value pair in columns 4 and 5,
                                ' next to the syncObjectSet row 9 value. The short block below
                                ' adds the same pair.
                                Data(4, ii - 1) = SolutionStream.BatchBuildCommand(1966)
                                ' This label/value pair takes s from segment g, the segment
                                ' that starts the block.
                                Data(5, ii - 1) = userData(g).BeginPoint.s



                            Else
                                ii = ii - 7
                                ReDim Preserve Data(5, ii)
                                i = i - 7
                                Data(1, ii - 1) = SolutionStream.BatchBuildCommand(1446)
                                Data(3, ii - 1) = ConditionDesigner.BatchBuildCommand(CDbl(syncObjectSet(9, userData(g).sIncludNum)), pathCache, False)

                                Data(4, ii - 1) = SolutionStream.BatchBuildCommand(1966)
                                Data(5, ii - 1) = userData(g).BeginPoint.s
                            End If
                            Data(1, ii) = SolutionStream.BatchBuildCommand(1485)

                            Data(2, ii) = SolutionStream.BatchBuildCommand(1573)
                            Data(3, ii) = SolutionStream.BatchBuildCommand(1592)
                            Data(4, ii) = SolutionStream.BatchBuildCommand(2003)
                            Data(5, ii) = SolutionStream.BatchBuildCommand(2024)
                        End If
                        ' One row per point, using the same base formula as mode 3. A closing end
                        ' row at ii+2 survives only if sIncludNum rises for the next segment.
                        ii = g + Convert.ToInt32(userData(g).sIncludNum) + i
                        If ConditionDesigner.UncheckAspect(userData, g) And Not ConditionDesigner.BatchBuildCommand(userData(g).EndPoint) Then
                            ReDim Preserve Data(5, ii + 2)
                            Data(1, ii + 1) = userData(g).BeginPoint.sIdNum
                            Data(2, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                            Data(3, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                            ' b and l go through CDbl before formatting, and a value that cannot
                            ' convert raises an error handled at the label.
                            Data(4, ii + 1) = ConditionDesigner.BatchBuildCommand(CDbl(userData(g).BeginPoint.b), CType(pathCache, Object()))
                            Data(5, ii + 1) = ConditionDesigner.BatchBuildCommand(CDbl(userData(g).BeginPoint.l), CType(pathCache, Object()))
                            Data(1, ii + 2) = userData(g).EndPoint.sIdNum
                            Data(2, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.y, pathCache, False)
                            Data(3, ii + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.x, pathCache, False)
                            Data(4, ii + 2) = ConditionDesigner.BatchBuildCommand(CDbl(userData(g).EndPoint.b), CType(pathCache, Object()))
                            Data(5, ii + 2) = ConditionDesigner.BatchBuildCommand(CDbl(userData(g).EndPoint.l), CType(pathCache, Object()))
                        Else
                            ReDim Preserve Data(5, ii + 1)
                            Data(1, ii + 1) = userData(g).BeginPoint.sIdNum
                            Data(2, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                            Data(3, ii + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                            Data(4, ii + 1) = ConditionDesigner.BatchBuildCommand(CDbl(userData(g).BeginPoint.b), CType(pathCache, Object()))
                            Data(5, ii + 1) = ConditionDesigner.BatchBuildCommand(CDbl(userData(g).BeginPoint.l), CType(pathCache, Object()))
                        End If

                    Next
                ' Mode 11 has no header blocks: row 1 holds eight column headers and rows are
                ' counted by r. Column 1 of every point row wraps the segment's syncObjectSet row
                ' 21 value between string 2607 and string 2612.
                Case 11
                    ii = 1
                    Dim Dline As Integer = 9
                    ' Dline gives columns 0 to 9. ReDim Preserve on a Nothing array simply creates
                    ' it.
                    ReDim Preserve Data(Dline, 1)
                    Data(1, 1) = SolutionStream.BatchBuildCommand(2047)
                    Data(2, 1) = SolutionStream.BatchBuildCommand(2074)
                    Data(3, 1) = SolutionStream.BatchBuildCommand(2139)
                    Data(4, 1) = SolutionStream.BatchBuildCommand(2142)
                    Data(5, 1) = SolutionStream.BatchBuildCommand(2145)
                    Data(6, 1) = SolutionStream.BatchBuildCommand(2152)
                    Data(7, 1) = SolutionStream.BatchBuildCommand(2316)
                    Data(8, 1) = SolutionStream.BatchBuildCommand(2371)
                    L = 0
                    s = UBound(userData, 1)
                    Dim r As Integer
                    r = 0
                    ' r is the last row used. When ConditionDesigner.BatchBuildCommand(userData,
                    ' g) holds at g = 0, r becomes ii, which is 2, leaving row 2 blank. Later such
                    ' segments add 3, skipping a possible end row and one blank row, and other
                    ' segments add 1. Example: g = 0 starts on row 3, g = 1 on row 4 (end on row
                    ' 5), g = 2 starting anew on row 7.
                    For g = 0 To s
                        If ConditionDesigner.BatchBuildCommand(userData, g) Then
                            ii = ii + 1
                            If g = 0 Then
                                r = r + g + ii
                            Else
                                r = r + 3
                            End If
                        Else
                            r = r + 1
                        End If


                        ' A closing segment allocates rows r+1 and r+2. It fills r+2 with the end
                        ' point only when that point's x or y differs from the begin point;
                        ' otherwise r+2 stays empty.
                        If (ConditionDesigner.UncheckAspect(userData, g) And Not ConditionDesigner.BatchBuildCommand(userData(g).EndPoint)) Then
                            ReDim Preserve Data(Dline, r + 2)
                            Data(1, r + 1) = SolutionStream.BatchBuildCommand(2607) & syncObjectSet(21, userData(g).sIncludNum) & SolutionStream.BatchBuildCommand(2612)
                            Data(2, r + 1) = userData(g).BeginPoint.sIdNum
                            Data(3, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                            Data(4, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                            Data(5, r + 1) = userData(g).BeginPoint.R
                            Data(6, r + 1) = userData(g).BeginPoint.s
                            Data(7, r + 1) = userData(g).BeginPoint.Geopoint_Opred
                            Data(8, r + 1) = userData(g).BeginPoint.Formula
                            If userData(g).BeginPoint.x <> userData(g).EndPoint.x Or userData(g).BeginPoint.y <> userData(g).EndPoint.y Then
                                Data(1, r + 2) = SolutionStream.BatchBuildCommand(2607) & syncObjectSet(21, userData(g).sIncludNum) & SolutionStream.BatchBuildCommand(2612)
                                Data(2, r + 2) = userData(g).EndPoint.sIdNum
                                Data(3, r + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.y, pathCache, False)
                                Data(4, r + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.x, pathCache, False)
                                Data(5, r + 2) = userData(g).EndPoint.R
                                Data(6, r + 2) = userData(g).EndPoint.s
                                Data(7, r + 2) = userData(g).EndPoint.Geopoint_Opred
                                Data(8, r + 2) = userData(g).EndPoint.Formula
                            End If
                        Else

                            ReDim Preserve Data(Dline, r + 1)
                            Data(1, r + 1) = SolutionStream.BatchBuildCommand(2607) & syncObjectSet(21, userData(g).sIncludNum) & SolutionStream.BatchBuildCommand(2612)
                            Data(2, r + 1) = userData(g).BeginPoint.sIdNum
                            Data(3, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                            Data(4, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                            Data(5, r + 1) = userData(g).BeginPoint.R
                            Data(6, r + 1) = userData(g).BeginPoint.s
                            Data(7, r + 1) = userData(g).BeginPoint.Geopoint_Opred
                            Data(8, r + 1) = userData(g).BeginPoint.Formula
                        End If
                    Next
                ' Mode 6 builds one table per parcel in a folder chosen by the user and never
                ' reaches the common output call below.
                Case 6
                    ' idPosition is ByVal, so replacing it with ConditionDesigner.UncheckAspect's
                    ' result affects only this call.
                    idPosition = ConditionDesigner.UncheckAspect(idPosition)
                    ' These counters are declared outside the parcel loop, so numbering continues
                    ' across parcels rather than restarting for each one.
                    Dim k_Krug, n_krug As Integer
                    k_Krug = 0
                    n_krug = 0
                    Dim s1 As String

                    ' DeploymentAttribute.userData is a module member, not the segment parameter
                    ' of the same name. Its SelectedPath gives the folder, and nothing is built
                    ' unless ShowDialog returns OK.
                    With DeploymentAttribute.userData
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            Dim path As String = .SelectedPath
                            For p = 0 To idPosition.Length - 1
                                ii = 1
                                Dim Dline As Integer = 12
                                If flag_text_without_spaces = DialogResult.Yes Then
                                    Dline = Dline - 2
                                End If

                                ' For the second and later parcels, this ReDim Preserve trims Data
                                ' back to rows 0 and 1, dropping the previous parcel's rows. The
                                ' column bound stays the same because the flag does not change
                                ' inside the loop.
                                ReDim Preserve Data(Dline, 1)
                                Data(1, 1) = SolutionStream.BatchBuildCommand(2615)
                                Data(2, 1) = SolutionStream.BatchBuildCommand(2628)
                                Data(3, 1) = SolutionStream.BatchBuildCommand(2657)
                                Data(4, 1) = SolutionStream.BatchBuildCommand(2668)
                                Data(5, 1) = SolutionStream.BatchBuildCommand(2685)
                                Data(6, 1) = SolutionStream.BatchBuildCommand(2702)
                                Data(7, 1) = SolutionStream.BatchBuildCommand(2717)
                                ' Yes gives ten columns whose point data ends with s and sMark. No
                                ' and Cancel give twelve columns holding Geopoint_Opred, Formula,
                                ' R, s and sMark.
                                If flag_text_without_spaces = DialogResult.Yes Then
                                    Data(8, 1) = SolutionStream.BatchBuildCommand(2732)
                                    Data(9, 1) = SolutionStream.BatchBuildCommand(1682)
                                    Data(10, 1) = SolutionStream.BatchBuildCommand(2755)
                                Else

                                    Data(8, 1) = SolutionStream.BatchBuildCommand(2776)
                                    Data(9, 1) = SolutionStream.BatchBuildCommand(2811)
                                    Data(10, 1) = SolutionStream.BatchBuildCommand(2826)
                                    Data(11, 1) = SolutionStream.BatchBuildCommand(2732)
                                    Data(12, 1) = SolutionStream.BatchBuildCommand(1682)
                                End If

                                L = 0
                                ' userData is ByRef, so this also repoints the caller's variable.
                                ' After the loop it holds the last parcel's Segments.
                                userData = idPosition(p).Segments
                                s = UBound(userData, 1)

                                ' Cancel rewrites Geopoint_Opred on both points before any rows
                                ' are built. Three exact values each get their own replacement,
                                ' any other non-empty value becomes string 3076, and an empty
                                ' value stays empty. The non-empty test must stay last so the
                                ' exact matches keep their own replacements.
                                If flag_text_without_spaces = DialogResult.Cancel Then
                                    For g = 0 To s
                                        If userData(g).BeginPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(2839) Then
                                            userData(g).BeginPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(2878)
                                        ElseIf userData(g).BeginPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(2903) Then
                                            userData(g).BeginPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(2954)
                                        ElseIf userData(g).BeginPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(2979) Then
                                            userData(g).BeginPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(3024)
                                        ElseIf userData(g).BeginPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(3049) Or userData(g).BeginPoint.Geopoint_Opred <> "" Then
                                            userData(g).BeginPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(3076)
                                        End If
                                        If userData(g).EndPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(2839) Then
                                            userData(g).EndPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(2878)
                                        ElseIf userData(g).EndPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(2903) Then
                                            userData(g).EndPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(2954)
                                        ElseIf userData(g).EndPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(2979) Then
                                            userData(g).EndPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(3024)
                                        ElseIf userData(g).EndPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(3049) Or userData(g).EndPoint.Geopoint_Opred <> "" Then
                                            userData(g).EndPoint.Geopoint_Opred = SolutionStream.BatchBuildCommand(3076)
                                        End If

                                    Next
                                End If
                                Dim r As Integer
                                r = 0
                                ' Row counting with r and ii works as in mode 11. Segments that
                                ' start a group also update the label counters: Num 1 starts a new
                                ' k_Krug and resets n_krug, and Num 1.1 adds to n_krug.
                                For g = 0 To s
                                    If ConditionDesigner.BatchBuildCommand(userData, g) Then
                                        If userData(g).Num = 1 Then
                                            k_Krug = k_Krug + 1
                                            n_krug = 0
                                        ElseIf userData(g).Num = 1.1 Then
                                            n_krug = n_krug + 1
                                        End If
                                        ii = ii + 1
                                        If g = 0 Then
                                            r = r + g + ii
                                        Else
                                            r = r + 3
                                        End If
                                    Else
                                        r = r + 1
                                    End If

                                    If (ConditionDesigner.UncheckAspect(userData, g) And Not ConditionDesigner.BatchBuildCommand(userData(g).EndPoint)) Then

                                        ReDim Preserve Data(Dline, r + 2)


                                        ' The column 1 label is k_Krug placed between strings 1161
                                        ' and 1164. Once n_krug is above 0, string 3101 and n_krug
                                        ' are inserted before string 1164.
                                        If n_krug = 0 Then
                                            Data(1, r + 1) = SolutionStream.BatchBuildCommand(1161) & k_Krug & SolutionStream.BatchBuildCommand(1164)
                                        Else
                                            Data(1, r + 1) = SolutionStream.BatchBuildCommand(1161) & k_Krug & SolutionStream.BatchBuildCommand(3101) & n_krug & SolutionStream.BatchBuildCommand(1164)
                                        End If
                                        ' iType 1 puts string 3104 in column 2 and drops the first
                                        ' character of sIdNum in column 3. Right with Len - 1
                                        ' keeps all but the first character, so a five-character
                                        ' id keeps its last four. Other types leave column 2 empty
                                        ' and copy the id whole.
                                        Data(2, r + 1) = If(userData(g).BeginPoint.iType = 1, SolutionStream.BatchBuildCommand(3104), "")
                                        Data(3, r + 1) = If(userData(g).BeginPoint.iType = 1, Right(userData(g).BeginPoint.sIdNum,
                                                                                          Len(userData(g).BeginPoint.sIdNum) - 1), userData(g).BeginPoint.sIdNum)



                                        ' A zero y0 or x0 shows string 1843 instead of a formatted
                                        ' zero.
                                        If userData(g).BeginPoint.y0 = 0 Then
                                            Data(4, r + 1) = SolutionStream.BatchBuildCommand(1843)
                                        Else
                                            Data(4, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y0, pathCache, False)
                                        End If

                                        If userData(g).BeginPoint.x0 = 0 Then
                                            Data(5, r + 1) = SolutionStream.BatchBuildCommand(1843)
                                        Else
                                            Data(5, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x0, pathCache, False)
                                        End If

                                        Data(6, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                                        Data(7, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                                        ' A raw y or x of exactly -100 replaces the formatted
                                        ' value with userDataName.
                                        If userData(g).BeginPoint.y = -100 Then
                                            Data(6, r + 1) = userDataName
                                        End If
                                        If userData(g).BeginPoint.x = -100 Then
                                            Data(7, r + 1) = userDataName
                                        End If

                                        ' The flag picks the trailing columns. Yes writes s and
                                        ' sMark into 8 and 9, and the other results fill columns 8
                                        ' to 12.
                                        If flag_text_without_spaces = DialogResult.Yes Then
                                            Data(8, r + 1) = userData(g).BeginPoint.s
                                            Data(9, r + 1) = userData(g).BeginPoint.sMark
                                        Else
                                            Data(8, r + 1) = userData(g).BeginPoint.Geopoint_Opred
                                            Data(9, r + 1) = userData(g).BeginPoint.Formula
                                            Data(10, r + 1) = userData(g).BeginPoint.R
                                            Data(11, r + 1) = userData(g).BeginPoint.s
                                            Data(12, r + 1) = userData(g).BeginPoint.sMark
                                        End If

                                        ' The end point row is filled only when its x or y differs
                                        ' from the begin point; otherwise row r+2 is allocated but
                                        ' stays empty.
                                        If userData(g).BeginPoint.x <> userData(g).EndPoint.x Or userData(g).BeginPoint.y <> userData(g).EndPoint.y Then
                                            If n_krug = 0 Then
                                                Data(1, r + 2) = SolutionStream.BatchBuildCommand(1161) & k_Krug & SolutionStream.BatchBuildCommand(1164)
                                            Else
                                                Data(1, r + 2) = SolutionStream.BatchBuildCommand(1161) & k_Krug & SolutionStream.BatchBuildCommand(3101) & n_krug & SolutionStream.BatchBuildCommand(1164)
                                            End If
                                            Data(2, r + 2) = If(userData(g).EndPoint.iType = 1, SolutionStream.BatchBuildCommand(3104), "")
                                            Data(3, r + 2) = If(userData(g).EndPoint.iType = 1, Right(userData(g).EndPoint.sIdNum, Len(userData(g).EndPoint.sIdNum) - 1), userData(g).EndPoint.sIdNum)

                                            If userData(g).EndPoint.y0 = 0 Then
                                                Data(4, r + 2) = SolutionStream.BatchBuildCommand(1843)
                                            Else
                                                Data(4, r + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.y0, pathCache, False)
                                            End If

                                            If userData(g).EndPoint.x0 = 0 Then
                                                Data(5, r + 2) = SolutionStream.BatchBuildCommand(1843)
                                            Else
                                                Data(5, r + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.x0, pathCache, False)
                                            End If

                                            Data(6, r + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.y, pathCache, False)
                                            Data(7, r + 2) = ConditionDesigner.BatchBuildCommand(userData(g).EndPoint.x, pathCache, False)
                                            If userData(g).EndPoint.y = -100 Then
                                                Data(6, r + 2) = userDataName
                                            End If
                                            If userData(g).EndPoint.x = -100 Then
                                                Data(7, r + 2) = userDataName
                                            End If

                                            If flag_text_without_spaces = DialogResult.Yes Then
                                                Data(8, r + 2) = userData(g).EndPoint.s
                                                Data(9, r + 2) = userData(g).EndPoint.sMark
                                            Else
                                                Data(8, r + 2) = userData(g).EndPoint.Geopoint_Opred
                                                Data(9, r + 2) = userData(g).EndPoint.Formula
                                                Data(10, r + 2) = userData(g).EndPoint.R
                                                Data(11, r + 2) = userData(g).EndPoint.s
                                                Data(12, r + 2) = userData(g).EndPoint.sMark

                                            End If

                                        End If


                                    Else

                                        ' A non-closing segment writes only its begin point row,
                                        ' using the same column rules.
                                        ReDim Preserve Data(Dline, r + 1)
                                        If n_krug = 0 Then
                                            Data(1, r + 1) = SolutionStream.BatchBuildCommand(1161) & k_Krug & SolutionStream.BatchBuildCommand(1164)
                                        Else
                                            Data(1, r + 1) = SolutionStream.BatchBuildCommand(1161) & k_Krug & SolutionStream.BatchBuildCommand(3101) & n_krug & SolutionStream.BatchBuildCommand(1164)
                                        End If

                                        Data(2, r + 1) = If(userData(g).BeginPoint.iType = 1, SolutionStream.BatchBuildCommand(3104), "")
                                        Data(3, r + 1) = If(userData(g).BeginPoint.iType = 1, Right(userData(g).BeginPoint.sIdNum, Len(userData(g).BeginPoint.sIdNum) - 1), userData(g).BeginPoint.sIdNum)


                                        If userData(g).BeginPoint.y0 = 0 Then
                                            Data(4, r + 1) = SolutionStream.BatchBuildCommand(1843)
                                        Else
                                            Data(4, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y0, pathCache, False)
                                        End If

                                        If userData(g).BeginPoint.x0 = 0 Then
                                            Data(5, r + 1) = SolutionStream.BatchBuildCommand(1843)
                                        Else
                                            Data(5, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x0, pathCache, False)
                                        End If

                                        Data(6, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.y, pathCache, False)
                                        Data(7, r + 1) = ConditionDesigner.BatchBuildCommand(userData(g).BeginPoint.x, pathCache, False)
                                        If userData(g).BeginPoint.y = -100 Then
                                            Data(6, r + 1) = userDataName
                                        End If
                                        If userData(g).BeginPoint.x = -100 Then
                                            Data(7, r + 1) = userDataName
                                        End If

                                        If flag_text_without_spaces = DialogResult.Yes Then
                                            Data(8, r + 1) = userData(g).BeginPoint.s
                                            Data(9, r + 1) = userData(g).BeginPoint.sMark
                                        Else
                                            Data(8, r + 1) = userData(g).BeginPoint.Geopoint_Opred
                                            Data(9, r + 1) = userData(g).BeginPoint.Formula
                                            Data(10, r + 1) = userData(g).BeginPoint.R
                                            Data(11, r + 1) = userData(g).BeginPoint.s
                                            Data(12, r + 1) = userData(g).BeginPoint.sMark
                                        End If

                                    End If
                                Next


                                ' Each parcel's table goes to the module's three-argument overload
                                ' with the folder joined to string 3107 and the parcel's CadNumb.
                                ' The returned text is checked only after the last parcel.
                                s1 = BatchBuildCommand(path & SolutionStream.BatchBuildCommand(3107), Data, idPosition(p).CadNumb)
                                ' The external process starts only after the last parcel, and only
                                ' when that parcel's call returned non-empty text.
                                If p = idPosition.Length - 1 And s1 <> "" Then

                                    ' From here on errors are skipped instead of jumping to the
                                    ' label, so a failure to start the process does not end the
                                    ' method there.
                                    On Error Resume Next
                                    Dim deBug As New Process
                                    ' The program is string 3110. Its single argument is the full
                                    ' path built from s1, wrapped on both sides by string 2612,
                                    ' the same text that closes the mode 11 column 1 value.
                                    deBug.StartInfo = New System.Diagnostics.ProcessStartInfo(SolutionStream.BatchBuildCommand(3110), SolutionStream.BatchBuildCommand(2612) &
                                                 (New System.IO.DirectoryInfo(s1)).FullName & SolutionStream.BatchBuildCommand(2612))
                                    deBug.Start()

                                End If
                            Next
                        End If
                    End With
            End Select
            ' Every mode except 6 hands the finished table to the module's two-argument overload
            ' once here. Mode 6 has already passed each parcel's table on inside its loop.
            If Not pathDisposed = 6 Then

                BatchBuildCommand(lineCount, Data)
            End If
' Both the normal path and any trapped runtime error arrive here. After an error the output call
' is skipped and nothing reports it.
Errcheck_ok_console:

        Else
            ' Reached only when Connection.BatchBuildCommand is false. The registration form is
            ' shown modally and no table is built.
            Dim J As New DaldaTor.frmRegistration

            Dim q As DialogResult = J.ShowDialog()


        End If
    End Sub

End Module
End Namespace
