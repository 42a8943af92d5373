' Divides a parcel polygon into lots of a target area by cutting it with straight lines at a
' user-given angle, and draws each lot through MenuSettings.UncheckAspect. The parameterless
' command checks registration and settings, opens the parcel dialog and passes it to the
' dialog-reading function. That function reads the selected vertex indices, angle, target area,
' mode and optional lot cap, and may clip the ring with lines through the first and last selected
' vertices. It then runs up to four sweeps in a fixed order, two moving the cut line in X and two
' in Y. Each sweep bisects the line's position until a piece matches the target, draws it and
' hands the smaller ring back ByRef, while one lot counter passed ByRef through all sweeps lets a
' single cap cover them. The module keeps no fields, the ring left at the end is drawn with a code
' chosen from its area, and the small comparers order crossing records by distance.
Imports DaldaTor
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices

Namespace CyroLia.c
    Module NetworkLayout
#Region "Method-Network"

        ''' <summary>
        ''' Network
        ''' </summary>
        Friend Sub BatchBuildCommand()
            ' An unregistered copy stops here. The registration form is shown modally and the
            ' command ends whatever that form returns, so the user has to run the command again
            ' afterwards.
            If NetworkToken.cf.IsRegist = False Then
                Dim ii As DialogResult = Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow)
                Exit Sub
            End If
            ' When MenuSettings.BatchBuildCommand is False, the user is first asked whether to
            ' open the parameter form, and answering No ends the command.
            If MenuSettings.BatchBuildCommand = False Then
                ' Any exception raised by the prompt or by the parameter form is swallowed by the
                ' empty Catch, and execution carries on to ProcessPending.
                Try
                    ' The prompt text is put together from SolutionStream lookups around
                    ' MenuSettings.userData. The DialogResult is held as an Integer and compared
                    ' with Yes.
                    Dim Reg As Integer = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If Reg = Windows.Forms.DialogResult.Yes Then
                        Dim ib As DialogResult = Application.ShowModalDialog(New frmParameter)
                    Else
                        Exit Sub
                    End If
                Catch
                End Try
            End If
            ' ProcessPending runs on every path that gets this far, before the settings flag is
            ' read a second time.
            NetworkToken.ProcessPending()
            ' The flag is read again instead of relying on the earlier branch, so the parcel
            ' dialog opens only when the flag is True at this moment.
            If MenuSettings.BatchBuildCommand Then
                Dim FrmLine As New frmContourParcelUpdate
                ' Lots are computed only when the dialog closes with OK. The returned ObjectIds
                ' stay in a local and are not used further.
                If Application.ShowModalDialog(FrmLine) = DialogResult.OK Then
                    Dim resultIds As List(Of ObjectId) = BatchBuildCommand(FrmLine)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Network
        ''' </summary>
        Friend Function BatchBuildCommand(ByVal userData As frmContourParcelUpdate) As List(Of ObjectId)
            ' Reads the dialog, cuts the parcel into lots and returns the ObjectIds of the drawn
            ' lots in drawing order. When the clipped ring is no larger than one target area, it
            ' returns an empty list and draws nothing.
            Dim Ids As New List(Of ObjectId)
            ' indexes must hold at least two indices, because aa(0) and aa(1) are read below.
            Dim aa As New List(Of Integer)(userData.indexes)
            ' ir is a new list built from AllPoints, and the Pref marks below are written back
            ' into ir. AllPoints.Count is still used to tell a partial selection from the whole
            ' ring.
            Dim fParcelData As Parcel = userData.tmp_mpolygon
            ' _Qi is the ComboBox1 index and acts as the division mode. Mode 1 leaves a remainder
            ' under two targets as one lot, mode 2 first rescales the target to equal shares, and
            ' other values apply neither rule.
            Dim _Qi As Integer = userData.ComboBox1.SelectedIndex
            Dim FvalN As Integer
            Dim FvalP As Double
            Dim Angle As Decimal
            Dim Fval_Cos As Decimal
            Dim Fval_Sin As Decimal
            Dim FMAX As Integer
            Dim ir As New List(Of MyPoint3d)(fParcelData.AllPoints)
            Dim ij As New List(Of MyPoint3d)
            ' jj caps the number of lots, and -1 means no cap. It takes a positive number from
            ' TextBox1 only when CheckBox1 is checked and ViewStack accepts the text.
            Dim jj As Integer = -1
            If userData.CheckBox1.Checked Then
                If ViewStack.BatchBuildCommand(userData.TextBox1.Text) Then
                    Dim i As Integer = NetworkToken.ExitDialog(userData.TextBox1.Text)
                    If i > 0 Then
                        jj = i
                    End If
                End If
            End If
            ' txtAngle is read in degrees and turned into radians. For example, 30 gives π·30/180
            ' ≈ 0.5236, so each direction line below steps by about (0.866, 0.5) per unit. The
            ' cosine and sine are held as Decimal.
            Angle = (Math.PI * Convert.ToDouble(NetworkToken.ChangeMethod(userData.txtAngle.Text))) / 180
            Fval_Cos = Math.Cos(Angle)
            Fval_Sin = Math.Sin(Angle)
            ' How aa ends up depends on its first two indices. For [2,3,4] the pair ascends, so aa
            ' is reversed to [4,3,2] and aId is flipped back to False. For [4,3,2], or for [0,5]
            ' in a six-vertex ring, aa stays as given and aId is cleared.
            Dim aId As Boolean = True
            If aa(0) - aa(1) > 0 Then
                aId = False
            End If
            If aa(0) = 0 And aa(1) = ir.Count - 1 Then
                aId = False
            End If
            If aId Then
                aa.Reverse()
                aId = Not aId
            End If
            ' This block runs only when the count of selected indices differs from the ring's
            ' vertex count, that is, for a partial run of edges. It keeps the stretch of aa
            ' between the selected vertices with the smallest and the largest key.
            If aa.Count <> fParcelData.AllPoints.Count Then
                Dim p0 As New List(Of PageLoader)
                Dim kkp As MyPoint3d = ir(0)
                Dim _min_Y As Double = kkp.Y
                kkp = ir(0)
                Dim _min_X As Double = kkp.X
                ' The smallest X and the smallest Y are found separately and can come from
                ' different vertices. min_p is therefore the bounding-box corner moved 10 units
                ' further down and to the left, which puts it outside the ring.
                For ip As Integer = 0 To ir.Count - 1
                    kkp = ir(ip)
                    If kkp.Y < _min_Y Then
                        Dim kx As MyPoint3d = ir(ip)
                        _min_Y = kx.Y
                    End If
                    Dim kz As MyPoint3d = ir(ip)
                    If kz.X < _min_X Then
                        kkp = ir(ip)
                        _min_X = kkp.X
                    End If
                Next
                Dim min_p As New MyPoint3d
                min_p.X = _min_X - 10
                min_p.Y = _min_Y - 10
                ' For each selected vertex, a direction line is built through it along the angle.
                ' WindowLayout.BatchBuildCommand of min_p and that line becomes the vertex's key,
                ' stored in a PageLoader whose IndexN is the ring index.
                For Each pg As Integer In aa
                    Dim pt As MyPoint3d = ir(pg)
                    Dim center As MyPoint3d = pt
                    Dim ptax2 As New MyPoint3d
                    ' The second point lies 20 units along the angle from the vertex. It only
                    ' fixes the line's direction through the vertex.
                    ptax2.X = center.X + Fval_Cos * 20
                    ptax2.Y = center.Y + Fval_Sin * 20
                    Dim dis As Double = WindowLayout.BatchBuildCommand(min_p, center, ptax2)
                    Dim ppd As New PageLoader
                    ppd.IndexN = pg
                    ppd.Distance = dis
                    p0.Add(ppd)
                Next
                ' CB orders by Distance, so p0(0) holds the smallest key.
                p0.Sort(AddressOf CB)
                ' After the ascending sort, the first record holds the smallest key and the last
                ' record the largest. Their ring indices mark the two ends of the stretch of aa
                ' that is kept.
                Dim _min_index As Integer = p0(0).IndexN
                Dim max_index As Integer = p0(p0.Count - 1).IndexN
                Dim min_Count As Integer = aa.IndexOf(_min_index)
                Dim max_Count As Integer = aa.IndexOf(max_index) + 1
                ' Whichever of the two indices comes first in aa starts the kept stretch, and the
                ' other ends it. Example: aa = [5,4,3,2] with keys 7,3,9,1 puts the smallest key
                ' at index 2 and the largest at 3. IndexOf(2)=3 is not below IndexOf(3)+1=3, so
                ' the Else branch drops aa(0..1), leaving [3,2].
                If min_Count < max_Count Then
                    min_Count = aa.IndexOf(_min_index)
                    aa.RemoveRange(0, min_Count)
                    max_Count = aa.IndexOf(max_index) + 1
                    Dim ag As Integer = aa.Count
                    aa.RemoveRange(max_Count, aa.Count - max_Count)
                Else
                    min_Count = aa.IndexOf(max_index)
                    aa.RemoveRange(0, min_Count)
                    max_Count = aa.IndexOf(_min_index) + 1
                    Dim ag As Integer = aa.Count
                    aa.RemoveRange(max_Count, aa.Count - max_Count)
                End If
                ' Only the vertices left in aa get Pref = 1. The clipping passes below keep any
                ' Pref vertex whichever side of a cut line it lies on. Each point is read, changed
                ' and stored back into ir.
                For Each ID As Integer In aa
                    Dim pt As MyPoint3d = ir(ID)
                    pt.Pref = 1
                    ir(ID) = pt
                Next
            End If
            ' txtXmlArea gives the target lot area FvalP. Like the angle, it is converted through
            ' NetworkToken.ChangeMethod.
            FvalP = Convert.ToDouble(NetworkToken.ChangeMethod(userData.txtXmlArea.Text))
            If Not aId Then
                ' ij is ir rotated to start at aa(0) and run forward. With six vertices and aa(0)
                ' = 4, it holds vertices 4,5,0,1,2,3.
                For g As Integer = aa(0) To ir.Count - 1
                    ij.Add(ir(g))
                Next
                For g As Integer = 0 To aa(0) - 1
                    ij.Add(ir(g))
                Next
            Else
                For g As Integer = aa(0) To 0 Step -1
                    ij.Add(ir(g))
                Next
                For g As Integer = ir.Count - 1 To aa(0) + 1 Step -1
                    ij.Add(ir(g))
                Next
            End If
            If aa.Count <> fParcelData.AllPoints.Count Then
                ' ij is closed by repeating its first vertex, so the edge loops below also test
                ' the closing edge.
                ij.Add(ij(0))
                ' ppl and pre are the first and last kept selected vertices. ptp and ptm each add
                ' a second point 20 units along the angle, which gives one cut line through each
                ' of them.
                Dim ppl As MyPoint3d = ir(aa(0))
                Dim pre As MyPoint3d = ir(aa(aa.Count - 1))
                Dim ptp As New MyPoint3d
                ptp.X = ppl.X + Fval_Cos * 20
                ptp.Y = ppl.Y + Fval_Sin * 20
                Dim ptm As New MyPoint3d
                ptm.X = pre.X + Fval_Cos * 20
                ptm.Y = pre.Y + Fval_Sin * 20
                ' FvalD is the tolerance for a crossing that is really the line's own start
                ' vertex. A crossing within 1e-7 of that vertex in both X and Y does not toggle Zo
                ' and is not added.
                Dim FvalD As Double = 0.0000001
                Dim pa3d As New List(Of MyPoint3d)
                ppl.Type = -1
                Dim Zo As Boolean = False
                ' Edge walk for the line through ppl. Zo flips at each real crossing, and a vertex
                ' is kept when Zo is True or when it carries Pref = 1. Crossing points are added
                ' with Type = -1. Zo starts False, so vertices before the first crossing survive
                ' only if they were selected.
                For i As Integer = 1 To ij.Count - 1
                    Dim pt_th As New MyPoint3d
                    Dim fir As MyPoint3d = ij(i - 1)
                    If Zo Or fir.Pref = 1 Then
                        pa3d.Add(fir)
                    End If
                    Dim sec As MyPoint3d = ij(i)
                    If WindowLayout.UncheckAspect(fir, sec, ppl, ptp, pt_th) Then
                        If Math.Abs(ppl.X - pt_th.X) > FvalD Or Math.Abs(ppl.Y - pt_th.Y) > FvalD Then
                            pt_th.Type = -1
                            Zo = Not Zo
                            pa3d.Add(pt_th)
                        End If
                    End If
                Next
                ' When the pass kept exactly as many points as there are selected vertices, it is
                ' treated as having cut nothing, and the full closed ij is used. Otherwise the
                ' clipped points become the new ring, closed again for the second pass.
                If pa3d.Count = aa.Count Then
                    pa3d = ij
                Else
                    ij = pa3d
                    ij.Add(ij(0))
                End If
                pa3d = New List(Of MyPoint3d)
                ' The second pass clips with the line through pre and starts with Zo True, so
                ' leading vertices are kept until its first real crossing. Its output replaces ij
                ' and is not closed again.
                Zo = True
                For i As Integer = 1 To ij.Count - 1
                    Dim pt_th As New MyPoint3d
                    Dim fir As MyPoint3d = ij(i - 1)
                    If Zo Or fir.Pref = 1 Then
                        pa3d.Add(fir)
                    End If
                    Dim sec As MyPoint3d = ij(i)
                    If WindowLayout.UncheckAspect(fir, sec, pre, ptm, pt_th) Then
                        If Math.Abs(pre.X - pt_th.X) > FvalD Or Math.Abs(pre.Y - pt_th.Y) > FvalD Then
                            pt_th.Type = -1
                            Zo = Not Zo
                            pa3d.Add(pt_th)
                        End If
                    End If
                Next
                ij = pa3d
            End If
            ' Area is the absolute value that WindowLayout.UncheckAspect returns for the clipped
            ' ring. Every later comparison with FvalP uses this same measure.
            Dim Area As Decimal = Math.Abs(WindowLayout.UncheckAspect(ij))
            ' Mode 2 gives equal lots. The lot count is the whole number of rounded targets that
            ' fit, and the target becomes an exact share: area 1050 with target 200 gives 5 lots
            ' of 210. An area below the rounded target makes FvalN 0; the target then stays as it
            ' is, and nothing is drawn. A target that rounds to 0 also stays as it is.
            If _Qi = 2 And Math.Round(FvalP) <> 0 Then
                FvalN = Area \ Math.Round(FvalP)
                If FvalN > 0 Then FvalP = Area / FvalN
            End If
            ' The ring holds more than one lot, so up to four sweeps run in a fixed order, each
            ' cutting lots off ij through ByRef. They are the X sweep from the leftmost vertex,
            ' the X sweep from the rightmost, the Y sweep from the lowest and the Y sweep from the
            ' highest. FMAX starts at 0 and each sweep raises it per lot, so the cap jj counts
            ' lots from all four.
            If Convert.ToDouble(Area) > FvalP Then
                FMAX = 0
                Ids.AddRange(BatchBuildCommand(ij, FvalP, Angle, True, _Qi, FMAX, jj))
                Area = Math.Abs(WindowLayout.UncheckAspect(ij))
                ' In mode 1, a remainder under two targets ends the sweeps: the empty branch falls
                ' through to KT1, and the remainder later becomes one oversized lot.
                If _Qi = 1 And Area < FvalP * 2 Then
                ElseIf Convert.ToDouble(Area) > FvalP Then
                    ' The cap is checked before each further sweep. Reaching it jumps straight to
                    ' KT1 with the rest of the ring still uncut.
                    If jj <> -1 And FMAX >= jj Then
                        GoTo KT1
                    End If
                    Ids.AddRange(BatchBuildCommand(ij, FvalP, Angle, False, _Qi, FMAX, jj))
                    Area = Math.Abs(WindowLayout.UncheckAspect(ij))
                    If _Qi = 1 And Area < FvalP * 2 Then
                        GoTo KT1
                    End If
                    ' The area is measured again instead of reusing Area, so the Y sweeps run only
                    ' when the X sweeps left more than one lot.
                    If Math.Abs(WindowLayout.UncheckAspect(ij)) > FvalP Then
                        If jj <> -1 And FMAX >= jj Then
                            GoTo KT1
                        End If
                        Ids.AddRange(UncheckAspect(ij, FvalP, Angle, True, _Qi, FMAX, jj))
                        Area = Math.Abs(WindowLayout.UncheckAspect(ij))
                        If _Qi = 1 And Area < FvalP * 2 Then
                            GoTo KT1
                        End If
                        If Math.Abs(WindowLayout.UncheckAspect(ij)) > FvalP Then
                            If jj <> -1 And FMAX >= jj Then
                                GoTo KT1
                            End If
                            Ids.AddRange(UncheckAspect(ij, FvalP, Angle, False, _Qi, FMAX, jj))
                        End If
                    End If
                End If
            Else
                Return Ids
            End If
' KT1 draws what is left of ij. The branches below choose the third argument of
' MenuSettings.UncheckAspect, and the first match wins.
KT1:
            Area = Math.Abs(WindowLayout.UncheckAspect(ij))
            ' Code 1 goes to a mode-1 remainder under two targets, or to one within 0.001 of the
            ' target, in both cases only with no cap. Code 6 goes to a remainder still above one
            ' lot when the count differs from the cap, and code 0 to any other remainder above
            ' 0.005. Example: mode 1, target 200, remainder 350 and no cap gives 350 < 400, so
            ' code 1.
            If _Qi = 1 And Area < FvalP * 2 And jj = -1 Then
                Ids.Add(MenuSettings.UncheckAspect(ij, "", 1, True))
            ElseIf Math.Abs(Convert.ToDouble(Area) - FvalP) < 0.001 And jj = -1 Then
                Ids.Add(MenuSettings.UncheckAspect(ij, "", 1, True))
            ElseIf Convert.ToDouble(Area) > FvalP And Not (jj = FMAX) Then
                Ids.Add(MenuSettings.UncheckAspect(ij, "", 6, True))
            ElseIf Convert.ToDouble(Math.Abs(Area)) > 0.005 Then
                Ids.Add(MenuSettings.UncheckAspect(ij, "", 0, True))
            End If
            Return Ids
        End Function

        ''' <summary>
        ''' Cuts one lot from userData by scanning lines through vertices rather than bisecting,
        ''' then recurses on the remainder until it is smaller than pathDisposed. The list object is
        ''' shared with the caller even though it is passed ByVal, so it loses the lot's vertices
        ''' and gains two end points. Lots are drawn with code 1, and their ids are not returned.
        ''' </summary>
        Private Sub BatchBuildCommand(ByVal userData As List(Of MyPoint3d), ByVal pathDisposed As Double, ByVal syncObjectSet As Decimal)
            Dim Fval_Cos As Decimal = Math.Cos(syncObjectSet)
            Dim Fval_Sin As Decimal = Math.Sin(syncObjectSet)
            ' ba is a closed copy walked backwards and bb a plain copy walked forwards. Each
            ' candidate joins a run of ba from its start with a run of bb, closed by a crossing
            ' point.
            Dim ba As New List(Of MyPoint3d)(userData)
            Dim bb As New List(Of MyPoint3d)(userData)
            ba.Add(ba(0))
            ba.Reverse()
            Dim MinValue As Double = 0.0000001
            Dim Categories As Integer = 1
            Dim kq As Integer = 1
            Dim pa3d As New List(Of MyPoint3d)
            Dim _dis0 As Double = Double.MaxValue
            Dim _dis1 As Double = Double.MaxValue
            Dim InCountedStart As Boolean = False
            Dim InCountedEnd As Boolean = False
            Dim ptax2 As MyPoint3d
            Dim center As MyPoint3d
            Dim sec As MyPoint3d
            ' Forward scan: for each interior vertex of bb, the line through it along the angle is
            ' tested against ba's edges. The first real crossing forms the candidate ba(1..i-1)
            ' reversed, then bb(0..Categories), then the crossing.
            While Categories < bb.Count - 1
                center = bb(Categories)
                ptax2 = New MyPoint3d
                ptax2.X = center.X + Fval_Cos * 20
                ptax2.Y = center.Y + Fval_Sin * 20
                Dim fir As New MyPoint3d
                Dim sec_th As MyPoint3d
                For i As Integer = 1 To ba.Count - 1
                    sec_th = ba(i - 1)
                    sec = ba(i)
                    If WindowLayout.UncheckAspect(sec_th, sec, center, ptax2, fir) Then
                        If Math.Abs(center.X - fir.X) > MinValue Or Math.Abs(center.Y - fir.Y) > MinValue Then
                            pa3d.Clear()
                            pa3d.AddRange(ba.GetRange(1, i - 1))
                            pa3d.Reverse()
                            pa3d.AddRange(bb.GetRange(0, Categories + 1))
                            pa3d.Add(fir)
                            Dim _dis As Double = Math.Abs(WindowLayout.UncheckAspect(pa3d))
                            ' An area above pathDisposed stops the scan at KT4 with that
                            ' candidate. A smaller non-zero area is remembered in _dis0, and the
                            ' scan moves on to the next vertex.
                            If _dis > pathDisposed Then
                                _dis0 = _dis
                                InCountedStart = True
                                GoTo KT4
                            ElseIf _dis <> 0 Then
                                _dis0 = _dis
                            End If

                            ' The list is rebuilt with one more bb vertex before the edge loop is
                            ' left. If the scan ends without exceeding the target, pa3d holds this
                            ' extended list, not the one whose area is in _dis0.
                            pa3d.Clear()
                            pa3d.AddRange(ba.GetRange(1, i - 1))
                            pa3d.Reverse()
                            pa3d.AddRange(bb.GetRange(0, Categories + 2))
                            pa3d.Add(fir)
                            Exit For
                        End If
                    End If
                Next
                Categories += 1
            End While
KT4:
            Dim _pac As New List(Of MyPoint3d)
            ' Mirror scan: lines through ba's vertices are tested against bb's edges, building
            ' _pac the same way with the two lists swapped, and its area goes into _dis1.
            While kq < ba.Count - 1
                Dim gf As New MyPoint3d
                Dim sv As MyPoint3d = ba(kq)
                Dim cmp As New MyPoint3d
                cmp.X = sv.X + Fval_Cos * 20
                cmp.Y = sv.Y + Fval_Sin * 20
                For i As Integer = 1 To bb.Count - 1
                    Dim sec_th As MyPoint3d = bb(i - 1)
                    Dim sec_th1 As MyPoint3d = bb(i)
                    If WindowLayout.UncheckAspect(sec_th, sec_th1, sv, cmp, gf) Then
                        If Math.Abs(sv.X - gf.X) > MinValue Or Math.Abs(sv.Y - gf.Y) > MinValue Then
                            _pac.Clear()
                            _pac.AddRange(bb.GetRange(1, i - 1))
                            _pac.Reverse()
                            _pac.AddRange(ba.GetRange(0, kq + 1))
                            _pac.Add(gf)
                            Dim _dis As Double = Math.Abs(WindowLayout.UncheckAspect(_pac))
                            If _dis > pathDisposed Then
                                _dis1 = _dis
                                InCountedStart = True
                                GoTo KT5
                            ElseIf _dis <> 0 Then
                                _dis1 = _dis
                            End If
                            _pac.Clear()
                            _pac.AddRange(bb.GetRange(1, i - 1))
                            _pac.Reverse()
                            _pac.AddRange(ba.GetRange(0, kq + 2))
                            _pac.Add(gf)
                            Exit For
                        End If
                    End If
                Next
                kq += 1
            End While
KT5:
            ' The candidate whose area is nearer the target wins, and ties go to the forward scan.
            ' Example: target 200, _dis0 = 230 and _dis1 = 190 give 10 < 30, so _pac is used and
            ' InCountedEnd is set. A scan that never found a crossing keeps Double.MaxValue and so
            ' loses.
            If Math.Abs(pathDisposed - _dis1) < Math.Abs(pathDisposed - _dis0) Then
                pa3d = _pac
                _dis0 = _dis1
                InCountedEnd = True
            End If
            ' _Area is the signed result of PolygonAreaForNumeration. Only its sign is used, to
            ' decide how pa3d's last two points are rewritten.
            Dim _Area As Double = NetworkToken.cf.PolygonAreaForNumeration(pa3d)
            Dim pRangeList As New List(Of MyPoint3d)
            ' pRangeList holds pa3d's first, last, second-last and third-last points. A negative
            ' area reverses it to third-last, second-last, last, first.
            pRangeList.Add(pa3d(0))
            pRangeList.Add(pa3d(pa3d.Count - 1))
            pRangeList.Add(pa3d(pa3d.Count - 2))
            pRangeList.Add(pa3d(pa3d.Count - 3))
            If _Area < 0 Then
                pRangeList.Reverse()
            End If
            ' Each point of pa3d except the last two is removed from userData once, matching X and
            ' Y within MinValue and stopping at the first match. Repeated coordinates therefore
            ' lose one copy per lot point.
            For i As Integer = 0 To pa3d.Count - 3
                Dim s As MyPoint3d = pa3d(i)
                For kzi As Integer = 0 To userData.Count - 1
                    Dim sv As MyPoint3d = userData(kzi)
                    If Math.Abs(sv.X - s.X) < MinValue And Math.Abs(userData(kzi).Y - s.Y) < MinValue Then
                        userData.RemoveAt(kzi)
                        Exit For
                    End If
                Next
            Next
            ' For a positive area, the last point becomes pa3d(0) and the second-last becomes the
            ' old last point. For a negative area, the last becomes the old second-last and the
            ' second-last becomes the old third-last.
            If _Area < 0 Then
                pa3d(pa3d.Count - 1) = pRangeList(1)
                pa3d(pa3d.Count - 2) = pRangeList(0)
            Else
                pa3d(pa3d.Count - 1) = pRangeList(0)
                pa3d(pa3d.Count - 2) = pRangeList(1)
            End If
            ' The two rewritten points become the new ends of the remaining ring. They are placed
            ' at the front and back of userData, in an order set by which scan won.
            If InCountedEnd Then
                userData.Insert(0, pa3d(pa3d.Count - 1))
                userData.Add(pa3d(pa3d.Count - 2))
            Else
                userData.Insert(0, pa3d(pa3d.Count - 2))
                userData.Add(pa3d(pa3d.Count - 1))
            End If
            ' The lot is drawn with code 1, and its id stays in a local.
            Dim id As ObjectId = MenuSettings.UncheckAspect(pa3d, "", 1, True)
            Dim _ar As Double = Math.Abs(WindowLayout.UncheckAspect(userData))
            ' Recursion stops once the remainder is smaller than one lot. Otherwise the same scans
            ' run again on the smaller list.
            If _ar < pathDisposed Then
                Exit Sub
            End If
            BatchBuildCommand(userData, pathDisposed, syncObjectSet)
        End Sub

        ''' <summary>
        ''' Bisection sweep along X. It moves a line at the angle across the ring until the piece
        ''' cut off is within 1e-5 of pathDisposed, draws that piece, splices its two crossings into
        ''' userData and restarts at KT2. pathCache True starts the ring at the leftmost vertex,
        ''' False at the rightmost. It leaves only after 100 passes without a match or with zero
        ''' width, and does not draw the remainder.
        ''' </summary>
        Private Sub BatchBuildCommand(ByRef userData As List(Of MyPoint3d), ByVal pathDisposed As Double, ByVal syncObjectSet As Decimal, ByVal pathCache As Boolean)
            Dim _p0, _p1 As PageLoader
            Dim co As MyPoint3d
            Dim MinValue As Double = 0.0000001
            Dim Fval_Cos As Decimal = Math.Cos(syncObjectSet)
            Dim Fval_Sin As Decimal = Math.Sin(syncObjectSet)
            Dim bound_Right, bound_Left, bound_Top, bound_Bottom As Double
            Dim aft As Double
' Everything from here on is recomputed after each accepted cut, because userData has lost a piece
' and gained two crossing points. kz also restarts at 0.
KT2:
            Dim count_Max As Integer = 0
            bound_Bottom = userData(0).Y
            bound_Top = userData(0).Y
            bound_Left = userData(0).X
            bound_Right = userData(0).X
            Dim _DX = userData(0).Y
            ' count_Max picks the start vertex: the smallest X when pathCache is True, the largest
            ' X otherwise, with ties going to the lower Y. The same pass also collects the
            ' bounding box.
            For i = 0 To userData.Count - 1
                If pathCache Then
                    If userData(i).X < bound_Left Or (userData(i).X = bound_Left And userData(i).Y < _DX) Then
                        bound_Left = userData(i).X
                        _DX = userData(i).Y
                        count_Max = i
                    End If
                    If userData(i).X > bound_Right Then
                        bound_Right = userData(i).X
                    End If
                Else
                    If userData(i).X > bound_Right Or (userData(i).X = bound_Right And userData(i).Y < _DX) Then
                        bound_Right = userData(i).X
                        _DX = userData(i).Y
                        count_Max = i
                    End If
                    If userData(i).X < bound_Left Then
                        bound_Left = userData(i).X
                    End If
                End If
                If userData(i).Y > bound_Top Then
                    bound_Top = userData(i).Y
                End If
                If userData(i).Y < bound_Bottom Then
                    bound_Bottom = userData(i).Y
                End If
            Next
            Dim pa3d As New List(Of MyPoint3d)
            Dim valueStart, valueEnd As Integer
            ' valueStart and valueEnd are the start vertex's ring neighbours and wrap at both
            ' ends. For count_Max = 0 in six points, they are 5 and 1.
            If count_Max = 0 Then
                valueStart = userData.Count - 1
            Else
                valueStart = count_Max - 1
            End If
            If count_Max = userData.Count - 1 Then
                valueEnd = 0
            Else
                valueEnd = count_Max + 1
            End If
            ' The sign of ViewStack.BatchBuildCommand over previous, start and next vertex chooses
            ' the walking direction, and the test is inverted for pathCache False. Either way the
            ' ring is rebuilt from count_Max, forward when bbl is True and backward otherwise.
            aft = ViewStack.BatchBuildCommand(userData(valueStart).X, userData(valueStart).Y, userData(count_Max).X, userData(count_Max).Y, userData(valueEnd).X, userData(valueEnd).Y)
            Dim bbl As Boolean = aft < 0
            If Not pathCache Then
                bbl = aft > 0
            End If
            If bbl Then
                For i As Integer = count_Max To userData.Count - 1
                    pa3d.Add(userData(i))
                Next
                For i As Integer = 0 To count_Max - 1
                    pa3d.Add(userData(i))
                Next
            Else
                For i As Integer = count_Max To 0 Step -1
                    pa3d.Add(userData(i))
                Next
                For i As Integer = userData.Count - 1 To count_Max + 1 Step -1
                    pa3d.Add(userData(i))
                Next
            End If

            ' The ByRef parameter is replaced by the reordered ring, so the caller sees the new
            ' start and direction as well. Only pa3d is closed for the edge tests.
            userData = New List(Of MyPoint3d)(pa3d)
            pa3d.Add(pa3d(0))

            bound_Right = bound_Right
            bound_Top = bound_Top

            Dim i_cos As Integer = 1
            ' The cut line starts through the box centre, offset by 1 in X and Y, and the step
            ' Fval_R starts at the box width. Both are held as Decimal.
            Dim center_X As Decimal = (bound_Right - bound_Left) / 2 + bound_Left
            Dim center_Y As Decimal = (bound_Top - bound_Bottom) / 2 + bound_Bottom
            Dim Fval_R As Decimal = bound_Right - bound_Left
            Dim sign_Area = NetworkToken.cf.PolygonAreaForNumeration(pa3d)
            ' i_cos sets which way a too-large piece moves the line: toward smaller X for
            ' pathCache True and toward larger X for False.
            If pathCache = False Then
                i_cos = -1
            End If
            Dim kz As Integer = 0
            ' These four points give a horizontal line at bound_Bottom and a vertical line at X =
            ' bound_Left. The first of them that WindowLayout.ChangeMethod finds the cut line
            ' meeting supplies co, the point from which crossings are ordered.
            Dim ptleftbt As New MyPoint3d
            ptleftbt.X = 0
            ptleftbt.Y = bound_Bottom
            Dim ptrightbt As New MyPoint3d
            ptrightbt.X = bound_Left
            ptrightbt.Y = bound_Bottom
            Dim ptrightbm As New MyPoint3d
            ptrightbm.X = bound_Left
            ptrightbm.Y = 0
            Dim ptleftbm As New MyPoint3d
            ptleftbm.X = bound_Left
            ptleftbm.Y = bound_Bottom
            Dim im As Integer = 1
            Do
                kz += 1
                Dim valueFirString As Integer = -1
                Dim valueSecString As Integer = -1
                Dim Point3d As New MyPoint3d
                Point3d.X = center_X + 1
                Point3d.Y = center_Y + 1
                Dim ptax3 As New MyPoint3d
                ptax3.X = Point3d.X + Fval_Cos * 20
                ptax3.Y = Point3d.Y + Fval_Sin * 20
                Dim obj As New List(Of PageLoader)
                If WindowLayout.ChangeMethod(Point3d, ptax3, ptleftbt, ptrightbt, co) Then


                ElseIf WindowLayout.ChangeMethod(Point3d, ptax3, ptrightbm, ptleftbm, co) Then

                End If
                Dim pa3d_temp5 As New List(Of MyPoint3d)
                ' Each real crossing of the line with a ring edge becomes a PageLoader. It holds
                ' the point with Type -1, IndexN as the index in pa3d of the edge's end vertex,
                ' and its distance from co as the sort key.
                For i As Integer = 1 To pa3d.Count - 1
                    Dim fstPoint As New MyPoint3d
                    Dim sec = pa3d(i - 1)
                    Dim sec1 = pa3d(i)
                    If WindowLayout.UncheckAspect(sec, sec1, Point3d, ptax3, fstPoint) Then
                        If Math.Abs(Point3d.X - fstPoint.X) > MinValue Or Math.Abs(Point3d.Y - fstPoint.Y) > MinValue Then
                            Dim _pl As New PageLoader
                            fstPoint.Type = -1
                            _pl.userData = fstPoint
                            _pl.IndexN = i
                            _pl.Distance = Math.Sqrt((co.X - fstPoint.X) ^ 2 + (co.Y - fstPoint.Y) ^ 2)
                            obj.Add(_pl)
                        End If
                    End If
                Next
                Dim pa3d_temp4 As New List(Of MyPoint3d)
#Region "Sort Intersect"
                obj.Sort(AddressOf UncheckAspect)
                If obj.Count > 0 Then
                    ' The sorted crossings are taken in pairs (0,1), (2,3) and so on, and each
                    ' pair cuts one piece. The integer division leaves any odd final crossing out
                    ' of every pair.
                    Dim _Num As Integer = obj.Count \ 2
                    Dim _I As Integer = 0
                    For i = 0 To _Num - 1
                        Dim _pa0 As New List(Of MyPoint3d)
                        Dim _pa1 As New List(Of MyPoint3d)
                        Dim _paF As New List(Of MyPoint3d)

                        _p0 = obj(2 * i)
                        _p1 = obj(2 * i + 1)
                        ' When the first crossing's IndexN is the higher, the piece is the
                        ' vertices between the two crossings plus both crossings. Otherwise it
                        ' wraps through the ring's start: pa3d up to the first crossing, both
                        ' crossings, then pa3d from the second crossing's edge to the end.
                        If _p0.IndexN > _p1.IndexN Then
                            _pa0.AddRange(pa3d.GetRange(_p1.IndexN, _p0.IndexN - _p1.IndexN))
                            _pa0.Add(_p0.userData)
                            _pa1.Add(_p1.userData)
                        Else
                            _pa0.AddRange(pa3d.GetRange(0, _p0.IndexN))
                            _pa0.Add(_p0.userData)
                            _pa1.Add(_p1.userData)
                            _pa1.AddRange(pa3d.GetRange(_p1.IndexN, pa3d.Count - _p1.IndexN))
                        End If
                        _paF.AddRange(_pa0)
                        _paF.AddRange(_pa1)

                        Dim _dis As Double = Math.Abs(WindowLayout.UncheckAspect(_paF))

                        ' The first piece that reaches the target is kept; if none does, the last
                        ' pair's piece is kept.
                        If _dis >= pathDisposed Or i = _Num - 1 Then
                            pa3d_temp4 = _pa1
                            pa3d_temp5 = _pa0
                            Exit For
                        End If
                    Next
                End If
#End Region
                ' _dis1 is the area of the kept piece. It is 0 when no pair was found, because
                ' both parts stay empty.
                Dim pa3d_Result As New List(Of MyPoint3d)
                pa3d_Result.AddRange(pa3d_temp5)
                pa3d_Result.AddRange(pa3d_temp4)
                Dim _dis1 As Double = Math.Abs(WindowLayout.UncheckAspect(pa3d_Result))
                ' A piece within 1e-5 of pathDisposed is drawn with code 1 and cut out. The
                ' vertices it covers are removed from userData, the two crossings take their
                ' place, and the sweep restarts at KT2 on the smaller ring.
                If Math.Abs(_dis1 - pathDisposed) < 0.00001 Then
                    Dim id As ObjectId = MenuSettings.UncheckAspect(pa3d_Result, "", 1, True)
                    Dim countD As Integer = userData.Count
                    If _p0.IndexN > _p1.IndexN Then
                        userData.RemoveRange(_p1.IndexN, _p0.IndexN - _p1.IndexN)
                        userData.Insert(_p1.IndexN, pa3d_temp4(0))
                        userData.Insert(_p1.IndexN + 1, pa3d_temp5(pa3d_temp5.Count - 1))
                        GoTo KT2
                    Else
                        userData.RemoveRange(_p1.IndexN, userData.Count - _p1.IndexN)
                        userData.RemoveRange(0, _p0.IndexN)
                        userData.Insert(0, pa3d_temp5(pa3d_temp5.Count - 1))
                        userData.Add(pa3d_temp4(0))
                        GoTo KT2
                    End If
                Else
                    ' With no match, the sweep stops when the step width is zero or after 100
                    ' passes.
                    If Fval_R = 0 Or kz > 100 Then
                        Exit Do
                    End If
                End If
                ' Bisection step: Fval_R halves first, then the line moves by it. With no piece
                ' and the centre outside the box, it steps back in. A piece too large moves it by
                ' -i_cos·Fval_R, a non-zero piece too small by +i_cos·Fval_R, and an empty piece
                ' repeats the last direction im. Example: width 100 from X = 0 with pathCache True
                ' starts the centre at 50; a too-large piece moves it to 0, then a too-small one
                ' to 25.
                Fval_R = Fval_R / 2
                If center_X > bound_Right And _dis1 = 0 Then
                    center_X = center_X - Fval_R
                ElseIf center_X < bound_Left And _dis1 = 0 Then
                    center_X = center_X + Fval_R
                ElseIf _dis1 > pathDisposed Then
                    center_X = center_X - i_cos * Fval_R
                    im = i_cos
                ElseIf _dis1 <> 0 Then
                    center_X = center_X + i_cos * Fval_R
                    im = -i_cos
                Else
                    center_X = center_X + im * Fval_R
                End If
            Loop
        End Sub

        ''' <summary>
        ''' Y-direction twin of the X bisection sweep. The start vertex is the lowest point for
        ''' pathCache True or the highest otherwise, with ties going to the smaller X, and the
        ''' line's centre moves in Y over the box height. Every candidate piece it measures is
        ''' drawn, and when the search gives up, the remaining ring is drawn before leaving.
        ''' </summary>
        Private Sub UncheckAspect(ByRef userData As List(Of MyPoint3d), ByVal pathDisposed As Double, ByVal syncObjectSet As Decimal, ByVal pathCache As Boolean)
            Dim _p0, _p1 As PageLoader
            Dim co As MyPoint3d
            Dim MinValue As Double = 0.0000001
            Dim Fval_Cos As Decimal = Math.Cos(syncObjectSet)
            Dim Fval_Sin As Decimal = Math.Sin(syncObjectSet)
            Dim bound_Right, bound_Left, bound_Top, bound_Bottom As Double
            Dim aft As Double
            Dim ev As Boolean = True
KT2:
            Dim count_Max As Integer = 0
            bound_Bottom = userData(0).Y
            bound_Top = userData(0).Y
            bound_Left = userData(0).X
            bound_Right = userData(0).X
            Dim _DY = userData(0).X
            For i = 0 To userData.Count - 1
                If pathCache Then
                    If userData(i).Y < bound_Bottom Or (userData(i).Y = bound_Bottom And userData(i).X < _DY) Then
                        bound_Bottom = userData(i).Y
                        _DY = userData(i).X
                        count_Max = i
                    End If
                    If userData(i).Y > bound_Top Then
                        bound_Top = userData(i).Y
                    End If
                Else
                    If userData(i).Y > bound_Top Or (userData(i).Y = bound_Top And userData(i).X < _DY) Then
                        bound_Top = userData(i).Y
                        _DY = userData(i).X
                        count_Max = i
                    End If
                    If userData(i).Y < bound_Bottom Then
                        bound_Bottom = userData(i).Y
                    End If
                End If
                ' Here bound_Left collects the largest X and bound_Right the smallest, so the
                ' reference lines below sit at the smallest X.
                If userData(i).X > bound_Left Then
                    bound_Left = userData(i).X
                End If
                If userData(i).X < bound_Right Then
                    bound_Right = userData(i).X
                End If
            Next
            Dim pa3d As New List(Of MyPoint3d)
            Dim valueStart, valueEnd As Integer
            If count_Max = 0 Then
                valueStart = userData.Count - 1
            Else
                valueStart = count_Max - 1
            End If
            If count_Max = userData.Count - 1 Then
                valueEnd = 0
            Else
                valueEnd = count_Max + 1
            End If
            aft = ViewStack.BatchBuildCommand(userData(valueStart).X, userData(valueStart).Y, userData(count_Max).X, userData(count_Max).Y, userData(valueEnd).X, userData(valueEnd).Y)
            ' ev is True for a non-positive turn value when pathCache is True, and for a positive
            ' value otherwise. With ev False, the ring is walked forward from the start vertex.
            ev = Not (aft > 0)
            If Not pathCache Then
                ev = aft > 0
            End If
            If Not ev Then
                For i As Integer = count_Max To userData.Count - 1
                    pa3d.Add(userData(i))
                Next
                For i As Integer = 0 To count_Max - 1
                    pa3d.Add(userData(i))
                Next
            Else
                For i As Integer = count_Max To 0 Step -1
                    pa3d.Add(userData(i))
                Next
                For i As Integer = userData.Count - 1 To count_Max + 1 Step -1
                    pa3d.Add(userData(i))
                Next
            End If


            userData = New List(Of MyPoint3d)(pa3d)
            pa3d.Add(pa3d(0))

            bound_Left = bound_Left
            bound_Top = bound_Top

            Dim i_cos As Integer = 1
            Dim center_X As Decimal = (bound_Left - bound_Right) / 2 + bound_Right
            Dim center_Y As Decimal = (bound_Top - bound_Bottom) / 2 + bound_Bottom
            ' The step starts at the box height, because this sweep moves the line in Y.
            Dim Fval_R As Decimal = bound_Top - bound_Bottom
            Dim sign_Area = NetworkToken.cf.PolygonAreaForNumeration(pa3d)
            If pathCache = False Then
                i_cos = -1
            End If
            Dim kz As Integer = 0
            Dim ptleftbt As New MyPoint3d
            ptleftbt.X = 0
            ptleftbt.Y = bound_Bottom
            Dim ptrightbt As New MyPoint3d
            ptrightbt.X = bound_Right
            ptrightbt.Y = bound_Bottom
            Dim ptrightbm As New MyPoint3d
            ptrightbm.X = bound_Right
            ptrightbm.Y = 0
            Dim ptleftbm As New MyPoint3d
            ptleftbm.X = bound_Right
            ptleftbm.Y = bound_Bottom
            Dim im As Integer = 1
            Do
                kz += 1
                Dim valueFirString As Integer = -1
                Dim valueSecString As Integer = -1
                Dim Point3d As New MyPoint3d
                Point3d.X = center_X + 1
                Point3d.Y = center_Y + 1
                Dim ptax3 As New MyPoint3d
                ptax3.X = Point3d.X + Fval_Cos * 20
                ptax3.Y = Point3d.Y + Fval_Sin * 20
                Dim obj As New List(Of PageLoader)
                If WindowLayout.ChangeMethod(Point3d, ptax3, ptleftbt, ptrightbt, co) Then

                ElseIf WindowLayout.ChangeMethod(Point3d, ptax3, ptrightbm, ptleftbm, co) Then


                End If
                Dim pa3d_temp5 As New List(Of MyPoint3d)
                For i As Integer = 1 To pa3d.Count - 1
                    Dim fstPoint As New MyPoint3d
                    Dim sec = pa3d(i - 1)
                    Dim sec1 = pa3d(i)
                    If WindowLayout.UncheckAspect(sec, sec1, Point3d, ptax3, fstPoint) Then
                        If Math.Abs(Point3d.X - fstPoint.X) > MinValue Or Math.Abs(Point3d.Y - fstPoint.Y) > MinValue Then
                            Dim _pl As New PageLoader
                            _pl.userData = fstPoint
                            _pl.IndexN = i
                            _pl.Distance = Math.Sqrt((co.X - fstPoint.X) ^ 2 + (co.Y - fstPoint.Y) ^ 2)
                            obj.Add(_pl)
                        End If
                    End If
                Next
                Dim pa3d_temp4 As New List(Of MyPoint3d)
#Region "Sort Intersect"
                obj.Sort(AddressOf ChangeMethod)
                If obj.Count > 0 Then
                    Dim _Num As Integer = obj.Count \ 2
                    Dim _I As Integer = 0
                    For i = 0 To _Num - 1
                        Dim _pa0 As New List(Of MyPoint3d)
                        Dim _pa1 As New List(Of MyPoint3d)
                        Dim _paF As New List(Of MyPoint3d)

                        _p0 = obj(2 * i)
                        _p1 = obj(2 * i + 1)
                        If _p0.IndexN > _p1.IndexN Then
                            _pa0.AddRange(pa3d.GetRange(_p1.IndexN, _p0.IndexN - _p1.IndexN))
                            _pa0.Add(_p0.userData)
                            _pa1.Add(_p1.userData)
                        Else
                            _pa0.AddRange(pa3d.GetRange(0, _p0.IndexN))
                            _pa0.Add(_p0.userData)
                            _pa1.Add(_p1.userData)
                            _pa1.AddRange(pa3d.GetRange(_p1.IndexN, pa3d.Count - _p1.IndexN))
                        End If
                        _paF.AddRange(_pa0)
                        _paF.AddRange(_pa1)
                        ' Each candidate piece is drawn with code 1 before its area is compared
                        ' with the target.
                        Dim id As ObjectId = MenuSettings.UncheckAspect(_paF, "", 1, True)
                        Dim _dis As Double = Math.Abs(WindowLayout.UncheckAspect(_paF))

                        If _dis >= pathDisposed Or i = _Num - 1 Then
                            pa3d_temp4 = _pa1
                            pa3d_temp5 = _pa0
                            Exit For
                        End If
                    Next
                End If
#End Region
                Dim pa3d_Result As New List(Of MyPoint3d)
                pa3d_Result.AddRange(pa3d_temp5)
                pa3d_Result.AddRange(pa3d_temp4)
                Dim _dis1 As Double = Math.Abs(WindowLayout.UncheckAspect(pa3d_Result))
                If Math.Abs(_dis1 - pathDisposed) < 0.00001 Then
                    Dim id As ObjectId = MenuSettings.UncheckAspect(pa3d_Result, "", 1, True)
                    Dim countD As Integer = userData.Count
                    If _p0.IndexN > _p1.IndexN Then
                        userData.RemoveRange(_p1.IndexN, _p0.IndexN - _p1.IndexN)
                        userData.Insert(_p1.IndexN, pa3d_temp4(0))
                        userData.Insert(_p1.IndexN + 1, pa3d_temp5(pa3d_temp5.Count - 1))
                        GoTo KT2
                    Else
                        userData.RemoveRange(_p1.IndexN, userData.Count - _p1.IndexN)
                        userData.RemoveRange(0, _p0.IndexN)
                        userData.Insert(0, pa3d_temp5(pa3d_temp5.Count - 1))
                        userData.Add(pa3d_temp4(0))
                        GoTo KT2
                    End If
                Else
                    If Fval_R = 0 Or kz > 100 Then
                        ' When the search stops without a match, the whole remaining ring is drawn
                        ' with code 1 before leaving.
                        Dim ki As ObjectId = MenuSettings.UncheckAspect(userData, "", 1, True)
                        Exit Do
                    End If
                End If
                ' Same bisection rule as the X sweep, applied to center_Y.
                Fval_R = Fval_R / 2
                If center_Y > bound_Top And _dis1 = 0 Then
                    center_Y = center_Y - Fval_R
                ElseIf center_Y < bound_Bottom And _dis1 = 0 Then
                    center_Y = center_Y + Fval_R
                ElseIf _dis1 > pathDisposed Then
                    center_Y = center_Y - i_cos * Fval_R
                    im = i_cos
                ElseIf _dis1 <> 0 Then
                    center_Y = center_Y + i_cos * Fval_R
                    im = -i_cos
                Else
                    center_Y = center_Y + im * Fval_R
                End If
            Loop
        End Sub

        ''' <summary>
        ''' phe
        ''' </summary>
        Private Function BatchBuildCommand(ByRef userData As List(Of MyPoint3d), ByVal pathDisposed As Double, ByVal syncObjectSet As Decimal, ByVal pathCache As Boolean, ByVal idPosition As Integer, ByRef categoryCount As Integer, ByVal variableSet As Integer) As List(Of ObjectId)
            ' Lot-producing X sweep used by the dialog function. It bisects the line's X position
            ' until a piece matches pathDisposed, adds each drawn lot's id to Ids and keeps
            ' cutting. It stops when categoryCount reaches variableSet (-1 means no cap), when the
            ' remainder drops under one lot (two lots when idPosition = 1), or when 50 passes find
            ' no match. userData is replaced ByRef by the remaining ring each time.
            Dim _p0, _p1 As PageLoader
            Dim co As MyPoint3d
            Dim Ids As New List(Of ObjectId)
            Dim Fval_Cos As Decimal = Math.Cos(syncObjectSet)
            Dim Fval_Sin As Decimal = Math.Sin(syncObjectSet)
            Dim MinValue As Double = 0.0000001
            Dim bound_Right, bound_Left, bound_Top, bound_Bottom As Double
            Dim aft As Double
            Dim ItemPresence As Integer = 0
            Dim watchVec As Integer = 0
            Dim ev As Boolean
KT3:
            Dim count_Max As Integer = 0
            bound_Bottom = userData(0).Y
            bound_Top = userData(0).Y
            bound_Left = userData(0).X
            bound_Right = userData(0).X
            Dim _DY = userData(0).Y
            For i = 0 To userData.Count - 1
                If pathCache Then
                    ' The start vertex is the leftmost (pathCache True) or rightmost point, with
                    ' ties going to the lower Y, exactly as in the four-argument X sweep.
                    If userData(i).X < bound_Left Or (userData(i).X = bound_Left And userData(i).Y < _DY) Then
                        bound_Left = userData(i).X
                        _DY = userData(i).Y
                        count_Max = i
                    End If
                    If userData(i).X > bound_Right Then
                        bound_Right = userData(i).X
                    End If
                Else
                    If userData(i).X > bound_Right Or (userData(i).X = bound_Right And userData(i).Y < _DY) Then
                        bound_Right = userData(i).X
                        _DY = userData(i).Y
                        count_Max = i
                    End If
                    If userData(i).X < bound_Left Then
                        bound_Left = userData(i).X
                    End If
                End If
                If userData(i).Y > bound_Top Then
                    bound_Top = userData(i).Y
                End If
                If userData(i).Y < bound_Bottom Then
                    bound_Bottom = userData(i).Y
                End If
            Next
            Dim pa3d As New List(Of MyPoint3d)
            Dim valueStart, valueEnd As Integer
            If count_Max = 0 Then
                valueStart = userData.Count - 1
            Else
                valueStart = count_Max - 1
            End If
            If count_Max = userData.Count - 1 Then
                valueEnd = 0
            Else
                valueEnd = count_Max + 1
            End If
            aft = ViewStack.BatchBuildCommand(userData(valueStart).X, userData(valueStart).Y, userData(count_Max).X, userData(count_Max).Y, userData(valueEnd).X, userData(valueEnd).Y)
            ev = aft < 0
            If Not pathCache Then
                ev = aft > 0
            End If
            If ev Then
                For i As Integer = count_Max To userData.Count - 1
                    pa3d.Add(userData(i))
                Next
                For i As Integer = 0 To count_Max - 1
                    pa3d.Add(userData(i))
                Next
            Else
                For i As Integer = count_Max To 0 Step -1
                    pa3d.Add(userData(i))
                Next
                For i As Integer = userData.Count - 1 To count_Max + 1 Step -1
                    pa3d.Add(userData(i))
                Next
            End If
            ' Each vertex's Type is set to its position in the reordered ring, while crossings
            ' carry -1. These Type values are how an accepted piece's own vertices are found and
            ' removed from userData below.
            For i As Integer = 0 To pa3d.Count - 1
                Dim s As MyPoint3d = pa3d(i)
                s.Type = i
                pa3d(i) = s
            Next
            userData = New List(Of MyPoint3d)(pa3d)

            bound_Right = bound_Right
            bound_Top = bound_Top
            Dim i_cos As Integer = 1
            Dim center_X As Decimal = (bound_Right - bound_Left) / 2 + bound_Left
            Dim center_Y As Decimal = (bound_Top - bound_Bottom) / 2 + bound_Bottom
            Dim Fval_R As Decimal = bound_Right - bound_Left
            Dim sign_nu As Double
            sign_nu = NetworkToken.cf.PolygonAreaForNumeration(pa3d)
            If Not pathCache Then
                i_cos = -1
            End If
            Dim kz As Integer = 0
            Dim ptleftbt As New MyPoint3d
            ptleftbt.X = 0
            ptleftbt.Y = bound_Bottom
            Dim ptrightbt As New MyPoint3d
            ptrightbt.X = bound_Left
            ptrightbt.Y = bound_Bottom
            Dim ptrightbm As New MyPoint3d
            ptrightbm.X = bound_Left
            ptrightbm.Y = 0
            Dim ptleftbm As New MyPoint3d
            ptleftbm.X = bound_Left
            ptleftbm.Y = bound_Bottom
            Dim im As Integer = 1
            Do
                ' pa3d starts unclosed and may be replaced by a piece, so it is closed here
                ' whenever its first and last points differ.
                If pa3d(pa3d.Count - 1).X <> pa3d(0).X Or pa3d(pa3d.Count - 1).Y <> pa3d(0).Y Then
                    pa3d.Add(pa3d(0))
                End If
                kz += 1
                Dim valueFirString As Integer = -1
                Dim valueSecString As Integer = -1
                Dim Point3d As New MyPoint3d
                Point3d.X = center_X + 1
                Point3d.Y = center_Y + 1
                Dim ptax3 As New MyPoint3d
                ptax3.X = Point3d.X + Fval_Cos * 20
                ptax3.Y = Point3d.Y + Fval_Sin * 20
                Dim obj As New List(Of PageLoader)
                If WindowLayout.ChangeMethod(Point3d, ptax3, ptleftbt, ptrightbt, co) Then
                ElseIf WindowLayout.ChangeMethod(Point3d, ptax3, ptrightbm, ptleftbm, co) Then

                End If
                Dim pa3d_temp5 As New List(Of MyPoint3d)
                For i As Integer = 1 To pa3d.Count - 1
                    Dim fstPoint As New MyPoint3d
                    Dim sec = pa3d(i - 1)
                    Dim sec1 = pa3d(i)
                    If WindowLayout.UncheckAspect(sec, sec1, Point3d, ptax3, fstPoint) Then
                        If Math.Abs(Point3d.X - fstPoint.X) > MinValue Or Math.Abs(Point3d.Y - fstPoint.Y) > MinValue Then
                            Dim _pl As New PageLoader
                            fstPoint.Type = -1
                            _pl.userData = fstPoint
                            _pl.IndexN = i
                            _pl.Distance = Math.Sqrt((co.X - fstPoint.X) ^ 2 + (co.Y - fstPoint.Y) ^ 2)
                            obj.Add(_pl)
                        End If
                    End If
                Next
                obj.Sort(AddressOf ExitDialog)
                Dim pa3d_temp4 As New List(Of MyPoint3d)
#Region "Sort Intersect"
                If obj.Count > 0 Then
                    Dim _Num As Integer = obj.Count \ 2
                    Dim _I As Integer = 0
                    If watchVec < _Num Then
                        watchVec = _Num
                    End If
                    For i = 0 To _Num - 1
                        Dim _pa0 As New List(Of MyPoint3d)
                        Dim _pa1 As New List(Of MyPoint3d)
                        Dim _paF As New List(Of MyPoint3d)

                        _p0 = obj(2 * i)
                        _p1 = obj(2 * i + 1)
                        If _p0.IndexN > _p1.IndexN Then
                            _pa0.AddRange(pa3d.GetRange(_p1.IndexN, _p0.IndexN - _p1.IndexN))
                            _pa0.Add(_p0.userData)
                            _pa1.Add(_p1.userData)
                        Else
                            _pa0.AddRange(pa3d.GetRange(0, _p0.IndexN))
                            _pa0.Add(_p0.userData)
                            _pa1.Add(_p1.userData)
                            _pa1.AddRange(pa3d.GetRange(_p1.IndexN, pa3d.Count - _p1.IndexN))
                        End If
                        _paF.AddRange(_pa0)
                        _paF.AddRange(_pa1)
                        Dim _dis As Double = Math.Abs(WindowLayout.UncheckAspect(_paF))

                        If _dis >= pathDisposed Or i = _Num - 1 Then
                            pa3d_temp4 = _pa1
                            pa3d_temp5 = _pa0
                            Exit For
                        End If
                    Next
                End If
#End Region
                Dim pa3d_Result As New List(Of MyPoint3d)
                pa3d_Result.AddRange(pa3d_temp5)
                pa3d_Result.AddRange(pa3d_temp4)
                Dim _dis1 As Double = Math.Abs(WindowLayout.UncheckAspect(pa3d_Result))
                If Math.Abs(_dis1 - pathDisposed) < 0.00001 Then
                    ' On a match, the lot is drawn and its id added. The loop then removes from
                    ' userData each piece vertex whose Type is not -1, matching by Type. It also
                    ' records in ka0 the first such Type and in ka1 the first different Type after
                    ' it.
                    Ids.Add(MenuSettings.UncheckAspect(pa3d_Result, "", 1, True))
                    Dim _countMax As Integer = pa3d_Result.Count
                    Dim paRounter As New List(Of MyPoint3d)
                    Dim ka0, ka1 As Integer
                    ka0 = -1
                    ka1 = -1
                    For i As Integer = 0 To pa3d_Result.Count - 1
                        Dim s As MyPoint3d = pa3d_Result(i)
                        If s.Type = -1 Then
                            paRounter.Add(s)
                        Else
                            If Not (ka0 = -1) And (Not (ka1 <> -1)) And (Not (s.Type = ka0)) Then
                                ka1 = s.Type
                            End If
                            If ka0 = -1 Then
                                ka0 = s.Type
                            End If
                            For sc As Integer = 0 To userData.Count - 1
                                If (pa3d_Result(i).Type = userData(sc).Type) Then
                                    userData.RemoveAt(sc)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    ' The PageLoader records are reused to hold ka1 and ka0. When ka1 > ka0, or no
                    ' second index was seen, the pair's second crossing is inserted at ka0 and its
                    ' first crossing right after it. Otherwise the first crossing goes to the
                    ' front and the second to the end.
                    _p0.IndexN = ka1
                    _p1.IndexN = ka0
                    If _p0.IndexN > _p1.IndexN Or ka1 = -1 Then
                        userData.Insert(_p1.IndexN, pa3d_temp4(0))
                        userData.Insert(_p1.IndexN + 1, pa3d_temp5(pa3d_temp5.Count - 1))
                    Else
                        userData.Insert(0, pa3d_temp5(pa3d_temp5.Count - 1))
                        userData.Add(pa3d_temp4(0))
                    End If
                    ' categoryCount is the caller's FMAX. It rises once per lot, and Exit Do
                    ' leaves as soon as a set cap is reached.
                    categoryCount += 1
                    If Not (variableSet = -1) And categoryCount >= variableSet Then
                        Exit Do
                    End If
                    ' Example with target 200: a remainder of 380 stops mode 1 (380 < 400) but
                    ' restarts KT3 in other modes, and a remainder of 150 stops every mode.
                    Dim _ar As Double = Math.Abs(WindowLayout.UncheckAspect(userData))
                    If idPosition = 1 And _ar < pathDisposed * 2 Then
                        Exit Do
                    ElseIf _ar < pathDisposed Then
                        Exit Do
                    Else
                        GoTo KT3
                    End If
                Else
                    ' With no match, the sweep returns after 50 passes or at zero width, and
                    ' userData still holds the uncut remainder.
                    If Fval_R = 0 Or kz > 50 Then
                        Return Ids
                    End If
                End If
                Fval_R = Fval_R / 2
                If center_X > bound_Right And _dis1 = 0 Then
                    center_X = center_X - Fval_R
                ElseIf center_X < bound_Left And _dis1 = 0 Then
                    center_X = center_X + Fval_R
                ElseIf _dis1 > pathDisposed Then
                    ' A too-large piece becomes pa3d, so later passes look for crossings only
                    ' within it. Its crossings keep Type -1 and its ring vertices keep their
                    ' tagged positions.
                    pa3d = New List(Of MyPoint3d)(pa3d_Result)
                    center_X = center_X - i_cos * Fval_R
                    im = i_cos
                ElseIf _dis1 <> 0 Then
                    center_X = center_X + i_cos * Fval_R
                    im = -i_cos
                Else
                    center_X = center_X + im * Fval_R
                End If
            Loop
            Return Ids
        End Function

        ''' <summary>
        ''' ngang
        ''' </summary>
        Private Function UncheckAspect(ByRef userData As List(Of MyPoint3d), ByVal pathDisposed As Double, ByVal syncObjectSet As Decimal, ByVal pathCache As Boolean, ByVal idPosition As Integer, ByRef categoryCount As Integer, ByVal variableSet As Integer) As List(Of ObjectId)
            ' Y-direction twin of the lot-producing X sweep. The start vertex is the lowest Y for
            ' pathCache True or the highest otherwise, with ties going to the smaller X, and the
            ' bisection runs on center_Y over the box height. Type tagging, splicing, the cap and
            ' the stop rules are the same as in the X version.
            Dim _p0, _p1 As PageLoader
            Dim co As MyPoint3d
            Dim Ids As New List(Of ObjectId)
            Dim Fval_Cos As Decimal = Math.Cos(syncObjectSet)
            Dim Fval_Sin As Decimal = Math.Sin(syncObjectSet)
            Dim MinValue As Double = 0.0000001
            Dim bound_Right, bound_Left, bound_Top, bound_Bottom As Double
            Dim aft As Double
            Dim ItemPresence As Integer = 0
            Dim watchVec As Integer = 0
            Dim ev As Boolean = True
KT3:
            Dim count_Max As Integer = 0
            bound_Bottom = userData(0).Y
            bound_Top = userData(0).Y
            bound_Left = userData(0).X
            bound_Right = userData(0).X
            Dim _DY = userData(0).X
            For i = 0 To userData.Count - 1
                If pathCache Then
                    If userData(i).Y < bound_Bottom Or (userData(i).Y = bound_Bottom And userData(i).X < _DY) Then
                        bound_Bottom = userData(i).Y
                        _DY = userData(i).X
                        count_Max = i
                    End If
                    If userData(i).Y > bound_Top Then
                        bound_Top = userData(i).Y
                    End If
                Else
                    If userData(i).Y > bound_Top Or (userData(i).Y = bound_Top And userData(i).X < _DY) Then
                        bound_Top = userData(i).Y
                        _DY = userData(i).X
                        count_Max = i
                    End If
                    If userData(i).Y < bound_Bottom Then
                        bound_Bottom = userData(i).Y
                    End If
                End If
                ' As in the other Y sweep, bound_Left collects the largest X and bound_Right the
                ' smallest, so the reference lines use the smallest X.
                If userData(i).X > bound_Left Then
                    bound_Left = userData(i).X
                End If
                If userData(i).X < bound_Right Then
                    bound_Right = userData(i).X
                End If
            Next
            Dim pa3d As New List(Of MyPoint3d)
            Dim valueStart, valueEnd As Integer
            If count_Max = 0 Then
                valueStart = userData.Count - 1
            Else
                valueStart = count_Max - 1
            End If
            If count_Max = userData.Count - 1 Then
                valueEnd = 0
            Else
                valueEnd = count_Max + 1
            End If
            aft = ViewStack.BatchBuildCommand(userData(valueStart).X, userData(valueStart).Y, userData(count_Max).X, userData(count_Max).Y, userData(valueEnd).X, userData(valueEnd).Y)
            ev = Not (aft > 0)
            If Not pathCache Then
                ev = aft > 0
            End If
            If Not ev Then
                For i As Integer = count_Max To userData.Count - 1
                    pa3d.Add(userData(i))
                Next
                For i As Integer = 0 To count_Max - 1
                    pa3d.Add(userData(i))
                Next
            Else
                For i As Integer = count_Max To 0 Step -1
                    pa3d.Add(userData(i))
                Next
                For i As Integer = userData.Count - 1 To count_Max + 1 Step -1
                    pa3d.Add(userData(i))
                Next
            End If
            For i As Integer = 0 To pa3d.Count - 1
                Dim s As MyPoint3d = pa3d(i)
                s.Type = i
                pa3d(i) = s
            Next
            userData = New List(Of MyPoint3d)(pa3d)

            bound_Left = bound_Left
            bound_Top = bound_Top
            Dim i_cos As Integer = 1
            Dim center_X As Decimal = (bound_Left - bound_Right) / 2 + bound_Right
            Dim center_Y As Decimal = (bound_Top - bound_Bottom) / 2 + bound_Bottom
            ' The step starts at the box height, and center_Y is the coordinate the bisection
            ' moves.
            Dim Fval_R As Decimal = bound_Top - bound_Bottom
            Dim sign_nu As Double
            sign_nu = NetworkToken.cf.PolygonAreaForNumeration(pa3d)
            If Not pathCache Then
                i_cos = -1
            End If
            Dim kz As Integer = 0
            Dim leftTop As New MyPoint3d
            leftTop.X = 0
            leftTop.Y = bound_Bottom
            Dim rightTop As New MyPoint3d
            rightTop.X = bound_Right
            rightTop.Y = bound_Bottom
            Dim rightBottom As New MyPoint3d
            rightBottom.X = bound_Right
            rightBottom.Y = 0
            Dim leftBottom As New MyPoint3d
            leftBottom.X = bound_Right
            leftBottom.Y = bound_Bottom
            Dim im As Integer = 1
            Do
                If pa3d(pa3d.Count - 1).X <> pa3d(0).X Or pa3d(pa3d.Count - 1).Y <> pa3d(0).Y Then
                    pa3d.Add(pa3d(0))
                End If
                kz += 1
                Dim valueFirString As Integer = -1
                Dim valueSecString As Integer = -1
                Dim Point3d As New MyPoint3d
                Point3d.X = center_X + 1
                Point3d.Y = center_Y + 1
                Dim ptax3 As New MyPoint3d
                ptax3.X = Point3d.X + Fval_Cos * 20
                ptax3.Y = Point3d.Y + Fval_Sin * 20
                Dim obj As New List(Of PageLoader)
                If WindowLayout.ChangeMethod(Point3d, ptax3, leftTop, rightTop, co) Then
                ElseIf WindowLayout.ChangeMethod(Point3d, ptax3, rightBottom, leftBottom, co) Then
                End If
                Dim pa3d_temp5 As New List(Of MyPoint3d)
                For i As Integer = 1 To pa3d.Count - 1
                    Dim fstPoint As New MyPoint3d
                    Dim sec = pa3d(i - 1)
                    Dim sec1 = pa3d(i)
                    If WindowLayout.UncheckAspect(sec, sec1, Point3d, ptax3, fstPoint) Then
                        If Math.Abs(Point3d.X - fstPoint.X) > MinValue Or Math.Abs(Point3d.Y - fstPoint.Y) > MinValue Then
                            Dim _pl As New PageLoader
                            fstPoint.Type = -1
                            _pl.userData = fstPoint
                            _pl.IndexN = i
                            _pl.Distance = Math.Sqrt((co.X - fstPoint.X) ^ 2 + (co.Y - fstPoint.Y) ^ 2)
                            obj.Add(_pl)
                        End If
                    End If
                Next
                Dim pa3d_temp4 As New List(Of MyPoint3d)
                ' Crossings are ordered by their distance from co through BatchBuildForm, with the
                ' nearest first.
                obj.Sort(AddressOf BatchBuildForm)
#Region "Sort Intersect"
                If obj.Count > 0 Then
                    Dim _Num As Integer = obj.Count \ 2
                    Dim _I As Integer = 0
                    If watchVec < _Num Then
                        watchVec = _Num
                    End If
                    For i = 0 To _Num - 1
                        Dim _pa0 As New List(Of MyPoint3d)
                        Dim _pa1 As New List(Of MyPoint3d)
                        Dim _paF As New List(Of MyPoint3d)

                        _p0 = obj(2 * i)
                        _p1 = obj(2 * i + 1)
                        If _p0.IndexN > _p1.IndexN Then
                            _pa0.AddRange(pa3d.GetRange(_p1.IndexN, _p0.IndexN - _p1.IndexN))
                            _pa0.Add(_p0.userData)
                            _pa1.Add(_p1.userData)
                        Else
                            _pa0.AddRange(pa3d.GetRange(0, _p0.IndexN))
                            _pa0.Add(_p0.userData)
                            _pa1.Add(_p1.userData)
                            _pa1.AddRange(pa3d.GetRange(_p1.IndexN, pa3d.Count - _p1.IndexN))
                        End If
                        _paF.AddRange(_pa0)
                        _paF.AddRange(_pa1)
                        Dim _dis As Double = Math.Abs(WindowLayout.UncheckAspect(_paF))

                        If _dis >= pathDisposed Or i = _Num - 1 Then
                            pa3d_temp4 = _pa1
                            pa3d_temp5 = _pa0
                            Exit For
                        End If
                    Next
                End If
#End Region
                Dim pa3d_Result As New List(Of MyPoint3d)
                pa3d_Result.AddRange(pa3d_temp5)
                pa3d_Result.AddRange(pa3d_temp4)
                Dim _dis1 As Double = Math.Abs(WindowLayout.UncheckAspect(pa3d_Result))
                ' An accepted piece follows the same cut-and-splice path as the X sweep, then
                ' restarts at KT3 on the remainder.
                If Math.Abs(_dis1 - pathDisposed) < 0.00001 Then
                    Ids.Add(MenuSettings.UncheckAspect(pa3d_Result, "", 1, True))
                    Dim _countMax As Integer = pa3d_Result.Count
                    Dim paRounter As New List(Of MyPoint3d)
                    Dim ka0, ka1 As Integer
                    ka0 = -1
                    ka1 = -1
                    For i As Integer = 0 To pa3d_Result.Count - 1
                        Dim s As MyPoint3d = pa3d_Result(i)
                        If s.Type = -1 Then
                            paRounter.Add(s)
                        Else
                            If Not (ka0 = -1) And (Not (ka1 <> -1)) And (Not (s.Type = ka0)) Then
                                ka1 = s.Type
                            End If
                            If ka0 = -1 Then
                                ka0 = s.Type
                            End If
                            For sc As Integer = 0 To userData.Count - 1
                                If (pa3d_Result(i).Type = userData(sc).Type) Then
                                    userData.RemoveAt(sc)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    _p0.IndexN = ka1
                    _p1.IndexN = ka0
                    If _p0.IndexN > _p1.IndexN Or ka1 = -1 Then
                        userData.Insert(_p1.IndexN, pa3d_temp4(0))
                        userData.Insert(_p1.IndexN + 1, pa3d_temp5(pa3d_temp5.Count - 1))
                    Else
                        userData.Insert(0, pa3d_temp5(pa3d_temp5.Count - 1))
                        userData.Add(pa3d_temp4(0))
                    End If
                    categoryCount += 1
                    If Not (variableSet = -1) And categoryCount >= variableSet Then
                        Exit Do
                    End If
                    Dim _ar As Double = Math.Abs(WindowLayout.UncheckAspect(userData))
                    If idPosition = 1 And _ar < pathDisposed * 2 Then
                        Exit Do
                    ElseIf _ar < pathDisposed Then
                        Exit Do
                    Else
                        GoTo KT3
                    End If
                Else
                    If Fval_R = 0 Or kz > 50 Then
                        Return Ids
                    End If
                End If
                Fval_R = Fval_R / 2
                If center_Y > bound_Top And _dis1 = 0 Then
                    center_Y = center_Y - Fval_R
                ElseIf center_Y < bound_Bottom And _dis1 = 0 Then
                    center_Y = center_Y + Fval_R
                ElseIf _dis1 > pathDisposed Then
                    ' As in the X sweep, a too-large piece becomes the ring searched in later
                    ' passes.
                    pa3d = New List(Of MyPoint3d)(pa3d_Result)
                    center_Y = center_Y - i_cos * Fval_R
                    im = i_cos
                ElseIf _dis1 <> 0 Then
                    center_Y = center_Y + i_cos * Fval_R
                    im = -i_cos
                Else
                    center_Y = center_Y + im * Fval_R
                End If
            Loop
            Return Ids
        End Function

        ''' <summary>
        ''' Comparer for List.Sort: orders by Distance, smallest first.
        ''' </summary>
        Private Function CB(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            ' Equal distances compare as 0, and List.Sort is not stable, so records with equal
            ' keys may come out in either order.
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function

        ''' <summary>
        ''' Ascending by Distance. Sorts the crossings in the four-argument BatchBuildCommand X
        ''' sweep.
        ''' </summary>
        Private Function UncheckAspect(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function

        ''' <summary>
        ''' Ascending by Distance. Sorts the crossings in the four-argument UncheckAspect Y sweep.
        ''' </summary>
        Private Function ChangeMethod(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function

        ''' <summary>
        ''' Ascending by Distance. Sorts the crossings in the seven-argument BatchBuildCommand X
        ''' sweep.
        ''' </summary>
        Private Function ExitDialog(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function

        ''' <summary>
        ''' Ascending by Distance. Sorts the crossings in the seven-argument UncheckAspect Y sweep.
        ''' </summary>
        Private Function BatchBuildForm(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function

        ''' <summary>
        ''' Record for one crossing or vertex: userData holds the point, Distance the sort key and
        ''' IndexN a ring index. In the sweeps, IndexN is the end vertex of the crossed edge in the
        ''' closed ring. In the dialog function, it is a selected vertex index.
        ''' </summary>
        Friend Class PageLoader
            Public userData As MyPoint3d
            Public Distance As Double
            Public IndexN As Integer
        End Class

        ''' <summary>
        ''' Pairs two PageLoader records.
        ''' </summary>
        Friend Class PaneSerializer
            Public userData As PageLoader
            Public pathDisposed As PageLoader
        End Class

#End Region

    End Module
End Namespace
