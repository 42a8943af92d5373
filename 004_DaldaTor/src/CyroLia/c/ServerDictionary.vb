' Turns a set of selected polylines that cross each other into the closed rings they enclose, and
' also fetches parcel data from a web service to report on it. The command sub checks registration
' and settings, collects at least two entities, and passes their ids to the list overload of
' BatchBuildCommand. That worker splits every chain at its crossings with every other chain and
' marks crossing vertices with ParentObject 1. It indexes those crossings with the parcels they
' belong to, then repeatedly picks an unvisited start and walks, turning at crossings, until a
' ring closes; each ring goes to MenuSettings.UncheckAspect. A walked vertex is marked -2, and the
' start search reads that mark to decide when the loop is done; the parameterless UncheckAspect
' posts a request, decrypts the reply into parcels and a path, orders the parcels along the path
' and shows a report.
Imports System.IO
Imports System.Windows.Forms
Imports Teigha.DatabaseServices
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices
Imports DaldaTor

Namespace CyroLia.c
Module ServerDictionary
    ''' <summary>
    ''' Runs only when registration holds and MenuSettings.BatchBuildCommand is true, and lets the
    ''' user set parameters on the way. It then prompts for a selection inside a transaction and
    ''' hands the picked ids to the list overload of BatchBuildCommand, which does all the geometry.
    ''' </summary>
    Friend Sub BatchBuildCommand()
        ' Unregistered use shows the registration form modally and ends the command before any
        ' selection.
        If Not NetworkToken.cf.IsRegist Then
            HostMgd.ApplicationServices.Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow)
            Exit Sub
        End If
        If Not MenuSettings.BatchBuildCommand Then
            Try
                Dim m As Integer = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                ' 6 is the value of DialogResult.Yes, so only Yes opens frmParameter and any other
                ' answer ends the command. An exception raised while showing either dialog is
                ' swallowed, and the command carries on to ProcessPending.
                If m = 6 Then
                    HostMgd.ApplicationServices.Application.ShowModalDialog(New frmParameter)
                Else
                    Exit Sub
                End If
            Catch
            End Try
        End If
        NetworkToken.ProcessPending()
        ' The flag is read again after the dialog and ProcessPending; if it is still false, the
        ' command stops before any selection.
        If Not MenuSettings.BatchBuildCommand Then Exit Sub
        Dim selectedIds As New List(Of ObjectId)
        Dim vSelectedObjectsArray() As TypedValue
        Dim acDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        Using Trs As Transaction = acCurDb.TransactionManager.StartTransaction()
            ReDim vSelectedObjectsArray(0)
            ' DxfCode.Start filters by entity type, so only entities of the type named by this
            ' string can be picked; the worker later opens each id as a Polyline.
            vSelectedObjectsArray(0) = New TypedValue(DxfCode.Start, SolutionStream.BatchBuildCommand(26701))
            Dim vSelectedSSDataFilter As New SelectionFilter(vSelectedObjectsArray)
            Dim pPtSL As New PromptSelectionOptions
            pPtSL.MessageForAdding = SolutionStream.BatchBuildCommand(30091)
            Dim acSSPromptStatus As PromptSelectionResult
            ' Repeats until a selection succeeds or the user answers No. Yes (6) on the message
            ' box simply prompts again, so cancelling the prompt never ends the command by itself.
            While True
                acSSPromptStatus = acDoc.Editor.GetSelection(pPtSL, vSelectedSSDataFilter)
                If acSSPromptStatus.Status = PromptStatus.OK Then 'If the status of dialogbox will be ok then will do the upcoming once. Else part contain what we want to do if status of dialogbox is cancel, etc
                    Dim acSSet As SelectionSet = acSSPromptStatus.Value
                    For Each i As SelectedObject In acSSet
                        selectedIds.Add(i.ObjectId)
                    Next
                    Exit While
                Else
                    Dim m As Integer = MessageBox.Show(SolutionStream.BatchBuildCommand(30178) & MenuSettings.userData & SolutionStream.BatchBuildCommand(14252), SolutionStream.BatchBuildCommand(30231), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If m = 6 Then
                    Else
                        Exit Sub
                    End If
                End If
            End While
        End Using
        ' Crossings need at least two chains, so a pick of zero or one entity ends the command
        ' silently.
        If selectedIds.Count < 2 Then Exit Sub
        BatchBuildCommand(selectedIds)
    End Sub
    ''' <summary>
    ''' Returns the index of the first point whose ParentObject equals parentValue, or -1 when none
    ''' does, as List.FindIndex does.
    ''' </summary>
    Private Function FindPointIndexByParent(ByRef points As System.Collections.Generic.List(Of MyPoint3d), ByVal parentValue As Integer) As Integer
        Return points.FindIndex(Function(ByVal x As MyPoint3d) x.ParentObject = parentValue)
    End Function
    ''' <summary>
    ''' Same search as FindPointIndexByParent but from the end, so it gives the last matching index
    ''' or -1.
    ''' </summary>
    Private Function FindLastPointIndexByParent(ByRef points As System.Collections.Generic.List(Of MyPoint3d), ByVal parentValue As Integer) As Integer
        Return points.FindLastIndex(Function(ByVal x As MyPoint3d) x.ParentObject = parentValue)
    End Function
    ''' <summary>
    ''' Builds a new list that starts at startIndex and wraps around, leaving the input list
    ''' untouched. Forward, [A,B,C,D] with start 2 gives [C,D,A,B]. Reversed, it walks down to 0 and
    ''' then from the end back to start+1, giving [C,B,A,D]; reversed with start 0 gives [A,D,C,B],
    ''' which keeps the first point and flips the rest. startIndex must lie inside the list or the
    ''' indexing throws.
    ''' </summary>
    Private Function RotatePoints(ByRef points As System.Collections.Generic.List(Of MyPoint3d), ByVal startIndex As Integer, ByVal reverseOrder As Boolean) As System.Collections.Generic.List(Of MyPoint3d)
        Dim review As System.Collections.Generic.List(Of MyPoint3d)
        review = New System.Collections.Generic.List(Of MyPoint3d)
        If Not reverseOrder Then
            For a As Integer = startIndex To points.Count - 1
                review.Add(points(a))
            Next
            For a As Integer = 0 To startIndex - 1
                review.Add(points(a))
            Next
        Else
            For a As Integer = startIndex To 0 Step -1
                review.Add(points(a))
            Next
            For a As Integer = points.Count - 1 To startIndex + 1 Step -1
                review.Add(points(a))
            Next
        End If
        Return review
    End Function
    ''' <summary>
    ''' Works in two phases on the chains read from the given ids. First each chain is split at
    ''' every crossing with every other chain; then crossings are indexed and rings are traced by
    ''' walking vertices and turning at crossings. Each ring found is passed to
    ''' MenuSettings.UncheckAspect. The walk ends when no unvisited vertex is left, when a ring
    ''' repeats the previous one, when a path exceeds totalPointLimit, or when a walk runs out
    ''' without closing.
    ''' </summary>
    Friend Function BatchBuildCommand(ByVal userData As System.Collections.Generic.List(Of ObjectId)) As System.Collections.Generic.List(Of ObjectId)
        Dim abcdebfg_C As New System.Collections.Generic.List(Of ObjectId)
        ' Coincidence tolerance: coordinates closer than 1e-7 count as the same point when closing
        ' rings, snapping crossings to vertices and merging crossings at equal distance.
        Dim dd As Double = 0.0000001
        Dim abcdefg As New List(Of Parcel)
        Dim ed As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = ed.Database
        Dim abcwdf As New List(Of List(Of MyPoint3d))
        ' Upper bound on the length of one traced path, set in phase two to twice the total vertex
        ' count. A longer path is taken as a runaway walk and stops the command.
        Dim totalPointLimit As Integer = 0
        Using tm As Transaction = db.TransactionManager.StartTransaction
            For Each i As ObjectId In userData
                Dim parcel_k As New Parcel
                ' The vertex list comes from MenuSettings.BatchBuildCommand; the transaction is
                ' only needed to read each entity's Closed flag.
                parcel_k.AllPoints = MenuSettings.BatchBuildCommand(i, "", False, 0)
                Dim pl_ As Polyline = tm.GetObject(i, OpenMode.ForRead)
                parcel_k.Objec = i
                ' w carries the polyline's Closed flag and decides everywhere below whether the
                ' chain is treated as a ring or as an open line.
                parcel_k.w = pl_.Closed
                abcwdf.Add(parcel_k.AllPoints)
                abcdefg.Add(parcel_k)
            Next
        End Using
        ' Phase one splits every chain against each other chain in turn. Crossing points are
        ' inserted with ParentObject 1, and a vertex hit exactly by another chain is marked 1 in
        ' place.
        For h As Integer = 0 To abcdefg.Count - 1
            Dim parcelContent As Parcel = abcdefg(h)
            Dim allP As New List(Of MyPoint3d)(parcelContent.AllPoints)
            ' A ring gets a copy of its first vertex appended when its last vertex differs by more
            ' than dd, so the segment loop also covers the closing edge. Phase two removes that
            ' copy again.
            If parcelContent.w Then
                If Math.Abs(allP(0).x - allP(allP.Count - 1).x) > dd Or Math.Abs(allP(0).y - allP(allP.Count - 1).y) > dd Then
                    allP.Add(allP(0))
                End If
            End If
            For j As Integer = 0 To abcdefg.Count - 1
                If j <> h Then
                    Dim otherParcel As Parcel = abcdefg(j)
                    Dim otherParcelPoints As New List(Of MyPoint3d)(otherParcel.AllPoints)
                    ' The other chain is closed the same way on a copy, so its closing edge is
                    ' tested too; otherParcel itself is not changed.
                    If otherParcel.w Then
                        If Math.Abs(otherParcelPoints(0).x - otherParcelPoints(otherParcelPoints.Count - 1).x) > dd Or Math.Abs(otherParcelPoints(0).y - otherParcelPoints(otherParcelPoints.Count - 1).y) > dd Then
                            otherParcelPoints.Add(otherParcelPoints(0))
                        End If
                    End If
                    Dim zarim_g2j As New List(Of MyPoint3d)
                    Dim akzarim_Single As New List(Of NetworkLayout.PageLoader)
                    Dim zarimGommot As New List(Of MyPoint3d)
                    ' Walks each segment of the current chain and collects, per segment, the
                    ' crossings with every segment of the other chain. Only the start vertex of a
                    ' segment is emitted here, so each vertex is emitted once.
                    For k As Integer = 1 To allP.Count - 1
                        Dim firstP As MyPoint3d = allP(k - 1)
                        If firstP.ParentObject = Nothing Then
                            firstP.ParentObject = 0
                        End If
                        Dim secondP As MyPoint3d = allP(k)

                        akzarim_Single.Clear()
                        For kk As Integer = 1 To otherParcelPoints.Count - 1
                            Dim oldFirstP As MyPoint3d = otherParcelPoints(kk - 1)
                            Dim oldSecondP As MyPoint3d = otherParcelPoints(kk)

                            Dim newPoint As New MyPoint3d
                            ' WindowLayout.BatchBuildCommand reports whether the two segments meet
                            ' and fills newPoint with the meeting point. A hit within dd of a
                            ' segment end marks that end instead of adding a point, so a shared
                            ' vertex is not duplicated.
                            If WindowLayout.BatchBuildCommand(firstP, secondP, oldFirstP, oldSecondP, newPoint) Then
                                If Math.Abs(firstP.x - newPoint.x) < dd And Math.Abs(firstP.y - newPoint.y) < dd Then
                                    firstP.ParentObject = 1
                                    allP(k - 1) = firstP
                                ElseIf Math.Abs(secondP.x - newPoint.x) < dd And Math.Abs(secondP.y - newPoint.y) < dd Then
                                    secondP.ParentObject = 1
                                    ' Storing the marked end back in allP lets the next segment,
                                    ' which starts at allP(k), emit it with mark 1.
                                    allP(k) = secondP
                                Else
                                    Dim onePage_Single As New NetworkLayout.PageLoader
                                    newPoint.ParentObject = 1
                                    onePage_Single.userData = newPoint
                                    ' The distance from the segment start orders the interior
                                    ' crossings along the segment.
                                    onePage_Single.Distance = Math.Sqrt((firstP.x - newPoint.x) ^ 2 + (firstP.y - newPoint.y) ^ 2)
                                    akzarim_Single.Add(onePage_Single)
                                End If
                            End If
                        Next
                        ' Crossings are sorted by distance from firstP and emitted after it, and
                        ' one whose distance is within dd of the previous one is dropped. For
                        ' distances 2.0, 2.00000005 and 5.0 the output is firstP, then the 2.0
                        ' crossing, then the 5.0 crossing.
                        akzarim_Single.Sort(Function(first As NetworkLayout.PageLoader, second As NetworkLayout.PageLoader) first.Distance.CompareTo(second.Distance))
                        zarimGommot.Add(firstP)
                        Dim lastHDip As Double = 0
                        For Each onePage As NetworkLayout.PageLoader In akzarim_Single
                            If Math.Abs(lastHDip - onePage.Distance) > dd Then
                                zarimGommot.Add(onePage.userData)
                            End If
                            lastHDip = onePage.Distance
                        Next
                    Next
                    ' The loop above emits only segment starts, so the chain's final vertex is
                    ' appended here, with its mark set to 0.
                    Dim lastP As MyPoint3d = allP(allP.Count - 1)
                    lastP.ParentObject = 0
                    zarimGommot.Add(lastP)
                    ' allP now holds the split chain, so the split against the next other chain
                    ' starts from it and keeps the crossings already inserted.
                    allP = zarimGommot
                End If
            Next
            ' Only the current parcel's points change here. Other chains are read from their own
            ' AllPoints, which are already split for parcels handled earlier in the outer loop.
            parcelContent.AllPoints = allP
        Next
        DatabaseQueue.BatchBuildCommand(True)
        Dim AllInputPoint As New System.Collections.Generic.List(Of MyPoint3d)
        Dim openLineEnds As New System.Collections.Generic.List(Of MyPoint3d)
        ' Phase two trims, orients and indexes each chain. Open chains lose their dangling ends
        ' and rings lose the closing copy. Every point marked 1 goes into AllInputPoint together
        ' with the indices of the parcels that pass through it.
        For i As Integer = 0 To abcdefg.Count - 1
            Dim x As Parcel = abcdefg(i)
            Dim firstP As MyPoint3d
            Dim LastP As MyPoint3d
            ' The original ends of an open chain are kept before trimming, for the check after
            ' this loop.
            If Not x.w Then
                firstP = x.AllPoints(0)
                LastP = x.AllPoints(x.AllPoints.Count - 1)
            End If
            If Not x.w Then
                ' Drops the leading run of points marked 0, so an open chain starts at its first
                ' crossing. For marks [0,0,1,0,1,0] the front loop removes two points and the back
                ' loop one, leaving [1,0,1]. A chain with no crossing is emptied and skipped
                ' below.
                Dim bufferCounter As Integer = 0
                For j As Integer = 0 To x.AllPoints.Count - 1
                    Dim zarimPacha As MyPoint3d = x.AllPoints(j)
                    If zarimPacha.ParentObject = 0 Then
                        bufferCounter += 1
                    Else
                        Exit For
                    End If
                Next
                x.AllPoints.RemoveRange(0, bufferCounter)
                bufferCounter = 0
                For j As Integer = x.AllPoints.Count - 1 To 0 Step -1
                    Dim zarimPacha As MyPoint3d = x.AllPoints(j)
                    If zarimPacha.ParentObject = 0 Then
                        bufferCounter += 1
                    Else
                        Exit For
                    End If
                Next
                x.AllPoints.RemoveRange(x.AllPoints.Count - bufferCounter, bufferCounter)
            End If
            If x.w Then    'am parcela sgurah
                ' A ring still ends with the closing copy from phase one; it is removed so each
                ' vertex appears once.
                x.AllPoints.RemoveAt(x.AllPoints.Count - 1)
            End If
            If x.AllPoints.Count <> 0 Then
                Dim minimumX As Double = x.AllPoints(0).x
                Dim minimumPCounter As Integer = 0
                ' One pass finds the leftmost point and registers every crossing. On ties the
                ' first point wins, since only a strictly smaller x replaces it.
                For j As Integer = 0 To x.AllPoints.Count - 1
                    Dim zarimPacha As MyPoint3d = x.AllPoints(j)
                    If zarimPacha.x < minimumX Then
                        minimumX = zarimPacha.x
                        minimumPCounter = j
                    End If
                    If zarimPacha.ParentObject = 1 Then
                        ' A crossing already in AllInputPoint gets this parcel's index added to
                        ' its Objec list; a new one starts its list with it. A crossing shared by
                        ' parcels 0 and 2 ends with Objec {0, 2}, which the walk uses to find the
                        ' chains it can turn onto.
                        Dim indexAllInputPoint As Integer = NetworkToken.cf.IndexPoint(AllInputPoint, zarimPacha)
                        If indexAllInputPoint = -1 Then
                            zarimPacha.Objec = New List(Of Integer)
                            zarimPacha.Objec.Add(i)
                            AllInputPoint.Add(zarimPacha)
                        Else
                            zarimPacha = AllInputPoint(indexAllInputPoint)
                            zarimPacha.Objec.Add(i)
                        End If
                    End If
                Next
                If x.w Then
                    ' A ring starts at its leftmost point and runs in reverse stored order, so
                    ' [A,B,C,D] with C leftmost becomes [C,B,A,D].
                    x.AllPoints = RotatePoints(x.AllPoints, minimumPCounter, True)
                    ' Rings start at their leftmost point. When PolygonArea is negative, the order is
                    ' flipped while the first point stays in place: [A,B,C,D] becomes [A,D,C,B].
                    If ViewStack.PolygonArea(x.AllPoints) < 0 Then
                        x.AllPoints.Add(x.AllPoints(0))
                        x.AllPoints.Reverse()
                        x.AllPoints.RemoveAt(x.AllPoints.Count - 1)
                    End If
                Else
                    ' Open chains are turned so they run from left to right, judged by the x
                    ' values of their two ends.
                    If x.AllPoints(0).x > x.AllPoints(x.AllPoints.Count - 1).x Then
                        x.AllPoints.Reverse()
                    End If
                End If
                ' abcdefg(i) is x, so this adds twice the trimmed point count of the chain; chains
                ' of 5 and 8 points give a limit of 26.
                totalPointLimit += abcdefg(i).AllPoints.Count * 2
                If Not x.w Then
                    ' Only chains that survived trimming contribute ends to the check below.
                    openLineEnds.Add(firstP)
                    openLineEnds.Add(LastP)
                End If
            End If
        Next
        ' openLineEnds hold the open lines' ends from before trimming. If any end is a crossing
        ' node of any line, the whole command stops with a message.
        For Each endP As MyPoint3d In openLineEnds
            For ops As Integer = 0 To AllInputPoint.Count - 1
                If endP = AllInputPoint(ops) Then
                    MessageBox.Show(SolutionStream.BatchBuildCommand(30262))
                    Exit Function
                End If
            Next
        Next
        ' Holds the last ring emitted. A new ring matching it at its second and third points, or
        ' matching them shifted by one place, ends the search instead of being emitted again.
        Dim LastParcel As New List(Of MyPoint3d)
11:     While True
            ' Start search: among rings, pick the unvisited point (mark other than -2) with the
            ' smallest x, the first found on ties. If every ring point is visited, use the first
            ' unvisited point of the first open chain that has one.
            Dim minimum_indexp As Integer = -1
            Dim minimum_rakP As Double = 0
            Dim minIndex_Datum As Integer = -1
            For c As Integer = 0 To abcdefg.Count - 1
                Dim p As Parcel = abcdefg(c)
                If p.w Then
                    For b As Integer = 0 To p.AllPoints.Count - 1
                        Dim oneP As MyPoint3d = p.AllPoints(b)
                        If oneP.ParentObject <> -2 Then
                            If minimum_indexp = -1 Then
                                minimum_indexp = c
                                minIndex_Datum = b
                                minimum_rakP = oneP.x
                            Else
                                If oneP.x < minimum_rakP Then
                                    minimum_indexp = c
                                    minIndex_Datum = b
                                    minimum_rakP = oneP.x
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            If minimum_indexp = -1 Then
                For c As Integer = 0 To abcdefg.Count - 1
                    Dim p As Parcel = abcdefg(c)
                    If Not p.w Then
                        For b As Integer = 0 To p.AllPoints.Count - 1
                            Dim oneP As MyPoint3d = p.AllPoints(b)
                            If oneP.ParentObject <> -2 Then
                                minIndex_Datum = b
                                minimum_indexp = c
                                Exit For
                            End If
                        Next
                        If minimum_indexp <> -1 Then
                            Exit For
                        End If
                    End If
                Next
            End If
            Dim checkPoint As New List(Of MyPoint3d)
            ' No unvisited point on any chain means every ring has been traced, so the function
            ' ends here.
            If minimum_indexp = -1 Then
                Exit Function
            Else
                ' A ring is rotated forward so the chosen start becomes index 0. Open chains keep
                ' their order, and the walk below begins at index 0 of the chosen chain.
                If minIndex_Datum <> 0 And abcdefg(minimum_indexp).w Then
                    abcdefg(minimum_indexp).AllPoints = RotatePoints(abcdefg(minimum_indexp).AllPoints, minIndex_Datum, False)
                End If
            End If
            Dim parcelOne As Parcel = abcdefg(minimum_indexp)
            ' lastPage is the previous point of the path and gives the incoming direction when
            ' turning. Until the path has two points, it falls back to the chain's second point.
            Dim lastPage As MyPoint3d = parcelOne.AllPoints(1)
            Dim firstPointIndex As Integer = 0
            ' Walks the chosen chain from its start. Each point is marked -2 both in the chain and
            ' in the path, so the start search never picks it again.
            For n As Integer = firstPointIndex To parcelOne.AllPoints.Count - 1
                Dim oneP As MyPoint3d = parcelOne.AllPoints(n)
                oneP.ParentObject = -2
                parcelOne.AllPoints(n) = oneP
                checkPoint.Add(oneP)
1111:
                ' More path points than totalPointLimit means the walk is going round without
                ' closing, so the command shows a message and stops.
                If checkPoint.Count > totalPointLimit Then
                    MessageBox.Show(SolutionStream.BatchBuildCommand(30420))
                    Exit Function
                End If
                Dim IndexAllInputPoint As Integer = NetworkToken.cf.IndexPoint(AllInputPoint, oneP)
                If checkPoint.Count > 1 Then
                    lastPage = checkPoint(checkPoint.Count - 2)
                End If
                ' At a crossing the walk may leave the current chain. For each parcel through this
                ' node, the neighbour of the node in that parcel is compared with the incoming
                ' direction, and the parcel with the smallest turn value is chosen.
                If IndexAllInputPoint <> -1 Then
                    Dim firstI As MyPoint3d = AllInputPoint(IndexAllInputPoint)
                    Dim datum_F_Angel As Double = Math.PI * 2
                    Dim minimum_indexc As Integer = 0
                    Dim minimum_indexcP As Integer = 0
                    Dim indexColor As Boolean = False
                    Dim minimumAngle As Double
                    On Error Resume Next
                    For h As Integer = 0 To firstI.Objec.Count - 1
                        Dim erechThawiHeitarSavi As Boolean = False
                        Dim eachPArcel_L As Parcel = abcdefg(firstI.Objec(h))
                        Dim parcelPointIndex_31 As Integer = NetworkToken.cf.IndexPoint(eachPArcel_L.AllPoints, firstI)
                        Dim towerFromParcelPointIndex As Double
                        ' The neighbour tested is the vertex before the node when there is one,
                        ' otherwise the vertex after it; erechThawiHeitarSavi records that it was
                        ' the one before.
                        If parcelPointIndex_31 - 1 >= 0 Then
                            If eachPArcel_L.AllPoints.Count = 0 Then
                                Continue For
                            End If
                            ' ViewStack.BatchBuildCommand takes the previous point, the node and
                            ' the candidate neighbour. Its result is compared by absolute value
                            ' against a bound that starts at 2π, and the sign of the winner is
                            ' kept in minimumAngle.
                            towerFromParcelPointIndex = ViewStack.BatchBuildCommand(lastPage.x, lastPage.y, checkPoint(checkPoint.Count - 1).x, checkPoint(checkPoint.Count - 1).y, eachPArcel_L.AllPoints(parcelPointIndex_31 - 1).x, eachPArcel_L.AllPoints(parcelPointIndex_31 - 1).y)
                            erechThawiHeitarSavi = True
                        Else
                            If eachPArcel_L.AllPoints.Count = 1 And parcelPointIndex_31 >= 0 Then
                                Continue For
                            End If
                            towerFromParcelPointIndex = ViewStack.BatchBuildCommand(lastPage.x, lastPage.y, checkPoint(checkPoint.Count - 1).x, checkPoint(checkPoint.Count - 1).y, eachPArcel_L.AllPoints(parcelPointIndex_31 + 1).x, eachPArcel_L.AllPoints(parcelPointIndex_31 + 1).y)
                            erechThawiHeitarSavi = False
                        End If
                        ' A result within 1e-7 of zero never wins the choice.
                        If Math.Abs(towerFromParcelPointIndex) < 0.0000001 Then
                            Continue For
                        End If
                        If Math.Abs(towerFromParcelPointIndex) < datum_F_Angel Then
                            datum_F_Angel = Math.Abs(towerFromParcelPointIndex)
                            minimumAngle = towerFromParcelPointIndex
                            minimum_indexc = firstI.Objec(h)
                            minimum_indexcP = parcelPointIndex_31
                            ' For an open chain, the direction follows the neighbour that was
                            ' tested: True, meaning a backward walk, when it was the vertex before
                            ' the node. For a ring candidate the flag is left unchanged here and
                            ' is settled by the rules below.
                            If Not eachPArcel_L.w Then
                                indexColor = erechThawiHeitarSavi
                            End If
                        End If
                    Next

                    Dim StartPoint As Parcel = abcdefg(minimum_indexc)
                    Dim startPointIndex As Integer = minimum_indexcP
                    Dim startLastpage As Integer = checkPoint.Count
                    ' The chosen chain is the ring being walked and the node is its last vertex,
                    ' so the walk has gone all the way round that ring. The path is emitted as a
                    ' ring and the start search runs again.
                    If minimum_indexp = minimum_indexc And startPointIndex + 1 = StartPoint.AllPoints.Count And StartPoint.w Then
                        MenuSettings.UncheckAspect(checkPoint, "", 1, True)
                        GoTo 11
                    End If
                    ' A path whose last point equals its first is a closed ring, so the repeated
                    ' point is dropped before the path is compared and emitted.
                    If checkPoint.Count > 2 Then
                        If checkPoint(0) = checkPoint(checkPoint.Count - 1) Then
                            checkPoint.RemoveAt(checkPoint.Count - 1)
                            If LastParcel.Count > 3 And checkPoint.Count > 3 Then
                                ' Equal second and third points, or the new ring's first two
                                ' points matching the old ring's second and third, are taken as
                                ' the same ring found again, and the whole function ends.
                                If (LastParcel(1) = checkPoint(1) And LastParcel(2) = checkPoint(2)) Or (LastParcel(1) = checkPoint(0) And LastParcel(2) = checkPoint(1)) Then
                                    Exit Function
                                End If
                            End If
                            LastParcel = checkPoint
                            MenuSettings.UncheckAspect(checkPoint, "", 1, True)
                            GoTo 11
                        End If
                    End If
                    ' These direction rules apply in order, so later ones win. A positive turn
                    ' onto a ring walks it backward, and staying on the ring being walked always
                    ' goes forward. Between two different rings, the walk goes backward when
                    ' ViewStack.BatchBuildCommand reports true for the target ring and the point
                    ' before the node.
                    If StartPoint.w Then
                        If minimumAngle > 0 Then
                            indexColor = True
                        End If
                    End If
                    If minimum_indexc = minimum_indexp And parcelOne.w Then
                        indexColor = False
                    End If
                    If StartPoint.w And parcelOne.w And minimum_indexc <> minimum_indexp And (checkPoint.Count - 2 >= 0) Then
                        If ViewStack.BatchBuildCommand(StartPoint.AllPoints, checkPoint(checkPoint.Count - 2)) Then
                            indexColor = True
                        End If
                    End If
                    ' From a ring onto an open chain, WindowLayout.UncheckAspect is called on the
                    ' previous path point, the node and a chain neighbour. It uses the next vertex
                    ' when there is one, where true means forward, and otherwise the previous
                    ' vertex, where true means backward.
                    If Not StartPoint.w And parcelOne.w And checkPoint.Count - 2 >= 0 Then
                        Dim startPointAllPointCount As Integer = StartPoint.AllPoints.Count
                        If startPointIndex + 1 < StartPoint.AllPoints.Count Then
                            If StartPoint.AllPoints.Count = 1 And startPointIndex >= 0 Then
                                ' A one-point chain offers no edge to test, so the walk leaves
                                ' this node and moves to the next point of the current chain.
                                Continue For
                            End If
                            If WindowLayout.UncheckAspect(checkPoint(checkPoint.Count - 2), StartPoint.AllPoints(startPointIndex), StartPoint.AllPoints(startPointIndex + 1)) Then
                                indexColor = False
                            End If
                        Else
                            If StartPoint.AllPoints.Count = 1 And startPointIndex = 0 Then
                                Continue For
                            End If
                            If WindowLayout.UncheckAspect(checkPoint(checkPoint.Count - 2), StartPoint.AllPoints(startPointIndex), StartPoint.AllPoints(startPointIndex - 1)) Then
                                indexColor = True
                            End If
                        End If
                    End If
                    ' The node on an open target chain is marked visited so the start search will
                    ' not begin there.
                    If Not StartPoint.w Then
                        Dim pt As MyPoint3d = StartPoint.AllPoints(startPointIndex)
                        pt.ParentObject = -2
                        StartPoint.AllPoints(startPointIndex) = pt
                    End If
                    ' Forward walk along the target chain from the node.
                    If Not indexColor Then
                        Dim StartP_39 As New List(Of MyPoint3d)(StartPoint.AllPoints)
                        ' Moving onto another ring, the copy is rotated to start just after the
                        ' node, so the node comes last and the walk covers the whole ring. For
                        ' [A,B,C,D] with the node at B this gives [C,D,A,B], walked from index 0.
                        If StartPoint.w And minimum_indexc <> minimum_indexp Then
                            StartP_39 = RotatePoints(StartP_39, startPointIndex + 1, False)
                            startPointIndex = -1
                        End If
                        For index As Integer = startPointIndex + 1 To StartP_39.Count - 1
                            Dim p As MyPoint3d = StartP_39(index)
                            ' Points of another parcel are marked in that parcel's own list, since
                            ' StartP_39 is a separate list. On the parcel being walked, the mark
                            ' is set on p and copied back to parcelOne when the ring closes.
                            If minimum_indexc <> minimum_indexp Then
                                Dim existPoint As Integer = NetworkToken.cf.IndexPoint(StartPoint.AllPoints, p)
                                If existPoint <> -1 Then
                                    Dim pt_ As MyPoint3d = StartPoint.AllPoints(existPoint)
                                    pt_.ParentObject = -2
                                    StartPoint.AllPoints(existPoint) = pt_
                                End If
                            End If
                            If minimum_indexc = minimum_indexp Then
                                p.ParentObject = -2
                            End If
                            checkPoint.Add(p)
                            ' On the parcel being walked, reaching the end of the list or the
                            ' path's first point closes the ring. Visited marks are copied back to
                            ' parcelOne, the repeat check runs, and the ring is emitted before the
                            ' start search restarts; a repeat jumps to Exit_For and ends the
                            ' function.
                            If minimum_indexc = minimum_indexp And (index = StartP_39.Count - 1 Or StartP_39(index) = checkPoint(0)) Then
                                For Each i As MyPoint3d In checkPoint
                                    If i.ParentObject = -2 Then
                                        Dim theIndex As Integer = NetworkToken.cf.IndexPoint(parcelOne.AllPoints, i)
                                        If theIndex <> -1 Then
                                            Dim oldPoint As MyPoint3d = parcelOne.AllPoints(theIndex)
                                            oldPoint.ParentObject = -2
                                            parcelOne.AllPoints(theIndex) = oldPoint
                                        End If
                                    End If
                                Next
                                If LastParcel.Count > 3 And checkPoint.Count > 3 Then
                                    If (LastParcel(1) = checkPoint(1) And LastParcel(2) = checkPoint(2)) Or (LastParcel(1) = checkPoint(0) And LastParcel(2) = checkPoint(1)) Then
                                        GoTo Exit_For
                                    End If
                                End If
                                LastParcel = checkPoint
                                MenuSettings.UncheckAspect(checkPoint, "", 1, True)
                                GoTo 11
                            End If
                            ' Meeting another crossing hands control back to the turn selection.
                            ' The appended point is marked visited and becomes oneP, and the jump
                            ' to 1111 skips the append at the top of the loop so the point is not
                            ' added twice.
                            If NetworkToken.cf.IndexPoint(AllInputPoint, StartP_39(index)) <> -1 Then
                                Dim oldPoint As MyPoint3d = checkPoint(checkPoint.Count - 1)
                                oldPoint.ParentObject = -2
                                checkPoint(checkPoint.Count - 1) = oldPoint
                                oneP = StartP_39(index)
                                GoTo 1111
                            End If
                        Next
                    Else
                        ' Backward walk: a ring gets its first vertex appended so the reversed
                        ' copy includes the closing edge.
                        Dim StartP_48 As New List(Of MyPoint3d)(StartPoint.AllPoints)
                        If StartPoint.w Then
                            StartP_48.Add(StartP_48(0))
                        End If
                        If StartPoint.w And minimum_indexc <> minimum_indexp Then
                            ' Moving onto another ring, the copy is rotated in reverse from just
                            ' after the node; the startPointIndex set here is replaced by the
                            ' lookup below.
                            StartP_48 = RotatePoints(StartP_48, startPointIndex + 1, True)
                            startPointIndex = 0
                        Else
                            StartP_48.Reverse()
                        End If
                        ' The walk starts after the node's position in the reversed copy. For an
                        ' open chain [P,Q,R,S] entered at R, the copy is [S,R,Q,P], R is found at
                        ' 1, and the walk adds Q then P.
                        startPointIndex = NetworkToken.cf.IndexPoint(StartP_48, firstI)
                        For inde As Integer = startPointIndex + 1 To StartP_48.Count - 1
                            Dim p As MyPoint3d = StartP_48(inde)
                            If minimum_indexc <> minimum_indexp Then
                                Dim existPoint As Integer = NetworkToken.cf.IndexPoint(StartPoint.AllPoints, p)
                                If existPoint <> -1 Then
                                    Dim pt_ As MyPoint3d = StartPoint.AllPoints(existPoint)
                                    pt_.ParentObject = -2
                                    StartPoint.AllPoints(existPoint) = pt_
                                End If
                            End If
                            If minimum_indexc = minimum_indexp Then
                                p.ParentObject = -2
                            End If
                            checkPoint.Add(p)
                            ' Same closing and hand-over rules as the forward walk, applied to the
                            ' reversed copy.
                            If minimum_indexc = minimum_indexp And (inde = StartP_48.Count - 1 Or StartP_48(inde) = checkPoint(0)) Then
                                For Each o As MyPoint3d In checkPoint
                                    If o.ParentObject = -2 Then
                                        Dim thel As Integer = NetworkToken.cf.IndexPoint(parcelOne.AllPoints, o)
                                        If thel <> -1 Then
                                            Dim oldOPoint As MyPoint3d = parcelOne.AllPoints(thel)
                                            oldOPoint.ParentObject = -2
                                            parcelOne.AllPoints(thel) = oldOPoint
                                        End If
                                    End If
                                Next
                                If LastParcel.Count > 3 And checkPoint.Count > 3 Then
                                    If (LastParcel(1) = checkPoint(1) And LastParcel(2) = checkPoint(2)) Or (LastParcel(1) = checkPoint(0) And LastParcel(2) = checkPoint(1)) Then
                                        GoTo Exit_For
                                    End If
                                End If
                                LastParcel = checkPoint
                                MenuSettings.UncheckAspect(checkPoint, "", 1, True)
                                GoTo 11
                            End If
                            If NetworkToken.cf.IndexPoint(AllInputPoint, StartP_48(inde)) <> -1 Then
                                Dim oldPoint As MyPoint3d = checkPoint(checkPoint.Count - 1)
                                oldPoint.ParentObject = -2
                                checkPoint(checkPoint.Count - 1) = oldPoint
                                oneP = StartP_48(inde)
                                GoTo 1111
                            End If
                        Next
                    End If
                End If
            Next
' Reached by a repeated ring or by a walk that finishes its chain without closing a ring. Either
' way the search loop ends and the function returns.
Exit_For:
            Exit While
        End While
    End Function
    ''' <summary>
    ''' Labels each point with its ParentObject mark followed by every entry of its Objec list, and
    ''' passes the point and its label to DatabaseQueue.BatchBuildCommand.
    ''' </summary>
    Private Sub DrawPointMarkers(ByVal points As System.Collections.Generic.List(Of MyPoint3d))
        For Each i As MyPoint3d In points
            Dim stringBuilderF As String = i.ParentObject.ToString + SolutionStream.BatchBuildCommand(4436)
            If i.Objec IsNot Nothing Then
                For Each p As Object In i.Objec
                    stringBuilderF &= p.ToString + SolutionStream.BatchBuildCommand(1142)
                Next
            End If
            Dim pl As ObjectId = DatabaseQueue.BatchBuildCommand(i, SolutionStream.BatchBuildCommand(1158), 1, stringBuilderF, "", "", "", "", "", "", "", "", "", "", "", "", "")
        Next
    End Sub
    ''' <summary>
    ''' Fetches parcel outlines and a path from a web service and orders the parcels along the path.
    ''' It then shows a text report with each parcel's areas and IntroParcels count in a modeless
    ''' frmInfoParcel.
    ''' </summary>
    Friend Sub UncheckAspect()
        Dim info As New System.Web.Script.Serialization.JavaScriptSerializer
        ' MaxJsonLength is raised to Integer.MaxValue so a large reply does not exceed the
        ' serializer's default limit.
        info.MaxJsonLength = Integer.MaxValue
        Dim dic As New System.Collections.Generic.Dictionary(Of String, String)
        ' The request body is a prefix string followed by a JSON object holding two URL-encoded
        ' values.
        dic.Add(SolutionStream.BatchBuildCommand(30502), System.Web.HttpUtility.UrlEncode(SolutionStream.BatchBuildCommand(30513)))
        dic.Add(SolutionStream.BatchBuildCommand(30524), System.Web.HttpUtility.UrlEncode(SolutionStream.BatchBuildCommand(30533)))
        Dim str As String = SolutionStream.BatchBuildCommand(30544) & info.Serialize(dic)
        Dim wb As System.Net.HttpWebRequest = System.Net.WebRequest.Create(SolutionStream.BatchBuildCommand(30555))
        wb.ContentType = SolutionStream.BatchBuildCommand(26190)
        wb.Headers.Add(SolutionStream.BatchBuildCommand(30626), SolutionStream.BatchBuildCommand(30659))
        wb.Method = SolutionStream.BatchBuildCommand(26257)
        ' The body is written and the writer closed before GetResponse sends the request. Nothing
        ' here catches a failed request or an unreadable reply, so either throws out of this sub.
        Using sw As New System.IO.StreamWriter(wb.GetRequestStream)
            sw.Write(str)
        End Using
        Dim sendSTR As String = ""
        Using tr As System.Net.WebResponse = wb.GetResponse
            Using st As System.IO.Stream = tr.GetResponseStream
                Using sr As System.IO.StreamReader = New StreamReader(st)
                    sendSTR = sr.ReadToEnd
                End Using
            End Using
        End Using
        ' One field of the JSON reply is decrypted with Simple3Des into a second JSON object,
        ' which carries the parcel outlines and the path.
        Dim result As System.Collections.Generic.Dictionary(Of String, Object) = info.Deserialize(Of System.Collections.Generic.Dictionary(Of String, Object))(sendSTR)
        sendSTR = result(SolutionStream.BatchBuildCommand(30688))
        Dim tripleDec As New Simple3Des(SolutionStream.BatchBuildCommand(30697), False)
        Dim decryptSTR As String = tripleDec.DecryptData(sendSTR)
        Dim result_2 As System.Collections.Generic.Dictionary(Of String, Object) = info.Deserialize(Of System.Collections.Generic.Dictionary(Of String, Object))(decryptSTR)
        ' Each outline arrives as an array of point arrays, and only the first two entries of each
        ' point are read, as x and y.
        Dim sourceData As System.Collections.ArrayList = result_2(SolutionStream.BatchBuildCommand(10748))
        Dim wp As System.Collections.ArrayList = result_2(SolutionStream.BatchBuildCommand(30730))
        Dim parcelList As New System.Collections.Generic.List(Of Parcel)
        Dim Parcela As New Parcel
        ' wp supplies the path vertices that later order the parcels.
        For Each i As System.Collections.ArrayList In wp
            Parcela.AllPoints.Add(New MyPoint3d With {.x = Convert.ToDouble(i(0)), .y = Convert.ToDouble(i(1))})
        Next
        For Each i As System.Collections.ArrayList In sourceData
            Dim p As New Parcel
            For Each i_ As System.Collections.ArrayList In i
                p.AllPoints.Add(New MyPoint3d With {.x = Convert.ToDouble(i_(0)), .y = Convert.ToDouble(i_(1))})
            Next
            parcelList.Add(p)
        Next
        parcelList = NetworkToken.cf.StructedObjectForArea(parcelList, 0)
        Dim sortedParcels As List(Of Parcel) = SortParcelsAlongPath(parcelList, Parcela.AllPoints)
        Dim str_Get_Information As String = ""
        Dim Ps(0) As Parcel

        ' The report starts with the parcel count. Each parcel then adds its number from 1, the
        ' area from NetworkToken.cf.PolygonArea, the absolute area from ViewStack.PolygonArea and
        ' its IntroParcels count, with each line ended by MenuSettings.userData and one more after
        ' each parcel.
        str_Get_Information = SolutionStream.BatchBuildCommand(30739) + sortedParcels.Count.ToString + MenuSettings.userData
        Dim do_F As Integer = 1
        For Each i As Parcel In sortedParcels
            Ps(0) = i
            Dim Partsot_30 As Double = NetworkToken.cf.PolygonArea(Ps)
            str_Get_Information += SolutionStream.BatchBuildCommand(30786) + do_F.ToString + SolutionStream.BatchBuildCommand(30801) + Partsot_30.ToString + MenuSettings.userData
            str_Get_Information += SolutionStream.BatchBuildCommand(30834) + Math.Abs(ViewStack.PolygonArea(i.AllPoints)).ToString + MenuSettings.userData
            str_Get_Information += SolutionStream.BatchBuildCommand(30905) + i.IntroParcels.Count.ToString + MenuSettings.userData
            do_F += 1
            str_Get_Information += MenuSettings.userData
        Next
        Dim CantoAdding As New frmInfoParcel
        CantoAdding.ChangeMethod.Text = str_Get_Information
        CantoAdding.Text = SolutionStream.BatchBuildCommand(9280)
        HostMgd.ApplicationServices.Application.ShowModelessDialog(CantoAdding)
    End Sub
    ''' <summary>
    ''' Orders parcels by where the path first meets them. Path segments are taken in order, the
    ''' parcels a segment crosses are appended nearest first by distance from the segment start, and
    ''' parcels never crossed follow in their old order. A parcel hit at distances 7 and 3 along a
    ''' segment gets v = 3 and comes before one hit at 5.
    ''' </summary>
    Private Function SortParcelsAlongPath(ByVal parcels As System.Collections.Generic.List(Of Parcel), ByVal path As System.Collections.Generic.List(Of MyPoint3d)) As System.Collections.Generic.List(Of Parcel)
        Dim coler_Polyline_ As New System.Collections.Generic.List(Of Parcel)
        For i As Integer = 1 To path.Count - 1
            Dim pt1Line As MyPoint3d = path(i - 1)
            Dim pt2Line As MyPoint3d = path(i)
            Dim hitParcels As New List(Of Parcel)
            For j As Integer = 0 To parcels.Count - 1
                Dim Parcela As Parcel = parcels(j)
                Dim AllPoints As New List(Of MyPoint3d)(Parcela.AllPoints)
                Dim firstP As MyPoint3d = AllPoints(0)
                Dim lastP As MyPoint3d = AllPoints(AllPoints.Count - 1)
                ' Each outline is closed on a copy so its last edge is tested too.
                If firstP.x <> lastP.x Or firstP.y <> lastP.y Then
                    AllPoints.Add(AllPoints(0))
                End If
                For k As Integer = 1 To AllPoints.Count - 1
                    Dim pt1Ray As MyPoint3d = AllPoints(k - 1)
                    Dim pt2Ray As MyPoint3d = AllPoints(k)
                    Dim pt As MyPoint3d
                    If WindowLayout.BatchBuildCommand(pt1Line, pt2Line, pt1Ray, pt2Ray, pt) Then
                        Dim length As Double = Math.Sqrt((pt1Line.x - pt.x) ^ 2 + (pt1Line.y - pt.y) ^ 2)
                        ' v = -1 is taken as not yet crossed; otherwise v keeps the smallest
                        ' distance found over the outline's edges.
                        If Parcela.v = -1 Or Parcela.v > length Then
                            Parcela.v = length
                        End If
                    End If
                Next
                If Parcela.v <> -1 Then hitParcels.Add(Parcela)
            Next
            hitParcels = (From x In hitParcels Order By x.v Ascending).ToList
            For Each parcelItem As Parcel In hitParcels
                ' Crossed parcels leave the pool so a later segment cannot add them again. Because
                ' List is a reference type, this also removes them from the caller's list.
                parcels.Remove(parcelItem)
            Next
            coler_Polyline_.AddRange(hitParcels)
        Next
        ' Parcels the path never crosses are appended last, in the order they had in the input.
        coler_Polyline_.AddRange(parcels)
        Return coler_Polyline_
    End Function
End Module
End Namespace
