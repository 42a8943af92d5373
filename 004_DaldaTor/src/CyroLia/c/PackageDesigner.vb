' Splits a parcel into strips along parallel cut lines and then cuts each strip into pieces of a
' set size, keeping the ObjectId that MenuSettings.UncheckAspect returns for each piece; a second
' command attaches selected text labels to the polygons that contain them. The entry Sub checks
' NetworkToken.cf.IsRegist and MenuSettings.BatchBuildCommand(), shows frmContourParcelCut and
' hands the form to BatchBuildCommand(fm). That method builds the cut lines in mPt8, threads every
' edge crossing into the boundary ring mPtx15, and passes the ring to the strip splitter. Each
' strip then goes to the x-sweep and y-sweep cutters, which shrink the strip in place through
' ByRef and raise a shared cut counter. A point's ParentObject holds either the far end of a cut
' line or an integer tag: 0 and up for a line index, -1 or -2 for points no longer matched to a
' line; the predicate classes and comparers serve List.FindIndex and List.Sort.
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports DaldaTor
Imports NetworkLayout

Namespace CyroLia.c
    Module PackageDesigner

        ''' <summary>
        ''' Entry command. It goes on only when NetworkToken.cf.IsRegist is True; otherwise it shows
        ''' the registration form and ends. MenuSettings.BatchBuildCommand() is checked twice:
        ''' before the Yes/No prompt and again after NetworkToken.ProcessPending. A frmParameter
        ''' session that still leaves it False therefore ends the command without a further message.
        ''' The ObjectId list returned by BatchBuildCommand(fm) is not used here.
        ''' </summary>
        Friend Sub BatchBuildCommand()

            Dim l As DialogResult
            If Not NetworkToken.cf.IsRegist Then
                l = HostMgd.ApplicationServices.Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            Else

                If MenuSettings.BatchBuildCommand() = False Then 'проверка на наличие границ проекта
                    ' Any exception raised while building the prompt text or showing a dialog is
                    ' swallowed, and control falls through to the second check below. Answering No
                    ' ends the command at once.
                    Try
                        Dim q As Integer = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                        If q = System.Windows.Forms.DialogResult.Yes Then
                            HostMgd.ApplicationServices.Application.ShowModalDialog(New DaldaTor.frmParameter)
                        Else
                            Exit Sub
                        End If
                    Catch ex As Exception
                    End Try
                End If
                NetworkToken.ProcessPending()
                If MenuSettings.BatchBuildCommand() = False Then
                    Exit Sub
                End If

                Dim fm As New frmContourParcelCut

                Dim l7 As DialogResult = HostMgd.ApplicationServices.Application.ShowModalDialog(fm)

                ' Only an OK close of frmContourParcelCut starts the split. The form itself is
                ' passed on, so the split reads its text boxes, check box, Parcel and
                ' ContourPoints directly.
                If l7 = System.Windows.Forms.DialogResult.OK Then

                    BatchBuildCommand(fm)
                End If

            End If
        End Sub

#Region "Формирование контуров лесонасаждений"

        ''' <summary>
        ''' Predicate object for List.FindIndex. userData holds the line index to look for, and
        ''' BatchBuildCommand compares a point's ParentObject with it using =, unlike
        ''' TemplateSerializer, which uses Equals.
        ''' </summary>
        Friend Class DriveDictionary
            Public userData As Integer
            Public Function BatchBuildCommand(ByVal userData As MyPoint3d) As Boolean
                If userData.ParentObject = Me.userData Then
                    Return True
                Else
                    Return False
                End If
            End Function
        End Class
        ''' <summary>
        ''' Same test as DriveDictionary. UncheckAspect(list, tag) uses it with FindLastIndex, so
        ''' the two together give the first and last point on a line.
        ''' </summary>
        Friend Class StoreContext
            Public userData As Integer
            Public Function BatchBuildCommand(ByVal userData As MyPoint3d) As Boolean
                If userData.ParentObject = Me.userData Then
                    Return True
                Else
                    Return False
                End If
            End Function
        End Class

        ''' <summary>
        ''' Returns the index of the first ring point whose ParentObject equals pathDisposed, or -1
        ''' when no point carries that tag; the splitter UncheckAspect(Integer, …) treats -1 as the
        ''' end of work on that line.
        ''' </summary>
        Private Function BatchBuildCommand(ByRef userData As List(Of MyPoint3d), pathDisposed As Integer) As Integer
            ' Create an instance of the object containing the Match method.
            Dim bpPredicate As DriveDictionary = New DriveDictionary()
            bpPredicate.userData = pathDisposed
            BatchBuildCommand = userData.FindIndex(AddressOf bpPredicate.BatchBuildCommand)
        End Function


        ''' <summary>
        ''' Gives the index of the last point tagged pathDisposed, or -1 if there is none. When it
        ''' equals the first index found by BatchBuildCommand(list, tag), exactly one point carries
        ''' the tag.
        ''' </summary>
        Private Function UncheckAspect(ByRef userData As List(Of MyPoint3d), pathDisposed As Integer) As Integer
            Dim bpPredicate As StoreContext = New StoreContext()

            bpPredicate.userData = pathDisposed
            UncheckAspect = userData.FindLastIndex(AddressOf bpPredicate.BatchBuildCommand)
        End Function


        ''' <summary>
        ''' переупорядочивает список точек и меняет напр обхода при необходимости
        ''' </summary>
        ''' <param name="userData"></param>
        ''' <param name="pathDisposed"></param>
        ''' <param name="syncObjectSet"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function BatchBuildCommand(ByRef userData As List(Of MyPoint3d), pathDisposed As Integer, syncObjectSet As Boolean) As List(Of MyPoint3d)
            ' Builds a new list holding the same ring, started at index pathDisposed; the input
            ' list is left as it is. With syncObjectSet False the order is kept, with True the
            ' ring is walked backwards. Example with ring A,B,C,D,E and start 2: False gives
            ' C,D,E,A,B and True gives C,B,A,E,D. pathDisposed must be a valid index of the list.
            Dim List_L_Prov As New List(Of MyPoint3d)
            If Not syncObjectSet Then
                For j = pathDisposed To userData.Count - 1
                    List_L_Prov.Add(userData.Item(j))
                Next
                For j = 0 To pathDisposed - 1
                    List_L_Prov.Add(userData.Item(j))
                Next
            Else
                For j = pathDisposed To 0 Step -1
                    List_L_Prov.Add(userData.Item(j))
                Next
                For j = userData.Count - 1 To pathDisposed + 1 Step -1
                    List_L_Prov.Add(userData.Item(j))
                Next
            End If
            Return List_L_Prov
        End Function


        ''' <summary>
        ''' Predicate for FindIndex with a copy constructor; passing Nothing leaves userData at 0.
        ''' Its test calls ParentObject.Equals with a boxed Int32, which is True only for an Int32
        ''' tag of the same value. Every point searched must therefore have a ParentObject that is
        ''' not Nothing.
        ''' </summary>
        Friend Class TemplateSerializer
            Public userData As Integer

            Public Sub New(ByVal userData As TemplateSerializer)

                If userData IsNot Nothing Then
                    Me.userData = userData.userData
                End If
            End Sub
            Public Function BatchBuildCommand(ByVal userData As MyPoint3d) As Boolean

                Return userData.ParentObject.Equals(Me.userData)
            End Function
        End Class

        ''' <summary>
        ''' Splits the ring syncObjectSet into strips along the cut lines idPosition(userData)
        ''' through idPosition(pathDisposed). For each line it gathers the ring points that
        ''' WindowLayout.ChangeMethod places against that line and sorts them by distance from the
        ''' line's far end. It pairs them in that order and, for each pair, cuts out the stretch of
        ''' ring between them as a Parcel while keeping the ring closed across the cut. Points
        ''' already used as a cut end are tagged -2 and skipped on later lines. What remains after
        ''' the last line is returned as the final Parcel.
        ''' </summary>
        Private Function BatchBuildCommand(ByVal userData As Integer, ByVal pathDisposed As Integer, ByVal syncObjectSet As List(Of MyPoint3d), ByVal pathCache As Boolean, ByVal idPosition As List(Of MyPoint3d)) As List(Of Parcel)
            Dim ValueStack As New List(Of Parcel)
            ' Coordinate tolerance for deciding that the ring's first and last points coincide
            ' after a cut.
            Dim zac As Double = 0.000001
            Dim nStart As Integer
            Dim nEnd As Integer
            For j40 = userData To pathDisposed
                Dim mPtid1 As MyPoint3d = idPosition.Item(j40)
                ' The line's far end is stored in the start point's ParentObject (see how mPt8 is
                ' built in BatchBuildCommand(fm)). The cast fails if ParentObject holds anything
                ' else.
                Dim mPtid As MyPoint3d = CType(mPtid1.ParentObject, MyPoint3d)

                Dim L1 As New List(Of PageLoader)
                For i16 = 0 To syncObjectSet.Count - 1
                    Dim mPtid4 As MyPoint3d = syncObjectSet.Item(i16)
                    If mPtid4.ParentObject = -2 Then
                        Continue For
                    End If
                    If WindowLayout.ChangeMethod(mPtid4, mPtid1, mPtid) = True Then 'расчитываем  init координаты
                        Dim KA9 As New PageLoader
                        KA9.userData = mPtid4
                        KA9.Distance = WindowLayout.ChangeMethod(mPtid, mPtid4)
                        KA9.IndexN = i16
                        L1.Add(KA9)
                    End If
                Next

                L1.Sort(AddressOf BatchBuildCommand)

                ' With exactly one hit the line only touches the ring, and nothing is cut. With an
                ' odd count the last hit is left unpaired, because pairing runs to Count \ 2.
                ' Example: five hits give the pairs (0,1) and (2,3).
                If L1.Count <> 1 Then
                    Dim pairs As New List(Of PaneSerializer)
                    For kp = 0 To L1.Count \ 2 - 1
                        Dim pair As New PaneSerializer
                        pair.userData = L1(2 * kp)
                        pair.pathDisposed = L1(2 * kp + 1)
                        pairs.Add(pair)
                    Next

                    Dim yPts As New List(Of MyPoint3d)
                    For id = 0 To pairs.Count - 1
                        nStart = CInt(NetworkToken.cf.IndexPoint(syncObjectSet, pairs(id).userData.userData))
                        ' The ring is restarted at the pair's first hit and walked against
                        ' pathCache. It is then closed by repeating that point at the end, so the
                        ' scan and GetRange can run up to the last index.
                        syncObjectSet = BatchBuildCommand(syncObjectSet, nStart, Not pathCache)
                        syncObjectSet.Add(syncObjectSet(0))
                        nStart = 0
FindEnd:
                        ' Looks for the next point on this line. If the walk meets a point of the
                        ' next line j40 + 1 first, it is heading the wrong way round, so the list
                        ' is reversed and the scan starts again. Because the list begins and ends
                        ' with the same point, index 0 is still the start point after reversing.
                        For k = 1 To syncObjectSet.Count - 1
                            Dim s As MyPoint3d = syncObjectSet(k)
                            If s.ParentObject = j40 + 1 Then
                                syncObjectSet.Reverse()
                                GoTo FindEnd
                            End If
                            If s.ParentObject = j40 Then
                                nEnd = k
                                Exit For
                            End If
                        Next

                        Dim ptEnd As MyPoint3d = pairs(id).pathDisposed.userData
                        ' Exact coordinate equality: the point reached along the ring is the
                        ' pair's own partner, so the stretch nStart..nEnd is a simple band between
                        ' the two hits.
                        If syncObjectSet(nEnd).x = ptEnd.x And syncObjectSet(nEnd).y = ptEnd.y Then
                            Dim s1 As MyPoint3d = syncObjectSet(nStart)
                            s1.ParentObject = -2
                            syncObjectSet(nStart) = s1
                            s1 = syncObjectSet(nEnd)
                            s1.ParentObject = -2
                            syncObjectSet(nEnd) = s1
                            yPts.Clear()
                            ' Example: nStart 0 and nEnd 4 copy points 0 to 4 into the parcel, and
                            ' then points 1 to 3 are removed, so the ring runs straight from one
                            ' cut end to the other.
                            yPts.AddRange(syncObjectSet.GetRange(nStart, nEnd - nStart + 1))
                            Dim p1 As New Parcel
                            p1.AllPoints = New List(Of MyPoint3d)(yPts)
                            ValueStack.Add(p1)
                            syncObjectSet.RemoveRange(nStart + 1, nEnd - nStart - 1)
                            ' If the closing copy of the start point now lies within zac of index
                            ' 0, it is dropped. The next pair then restarts and closes the ring
                            ' afresh.
                            If Math.Abs(syncObjectSet(0).x - syncObjectSet(syncObjectSet.Count - 1).x) < zac And Math.Abs(syncObjectSet(0).y - syncObjectSet(syncObjectSet.Count - 1).y) < zac Then
                                syncObjectSet.RemoveAt(syncObjectSet.Count - 1)
                            End If
                        Else
                            ' The ring returns to this line at a point that is not the partner, so
                            ' the band is not simple. The points after nEnd are walked, and each
                            ' one that WindowLayout.zi accepts against sA–sB is tagged -2 and
                            ' flips bInner. Points met while bInner is True go into the band yPts;
                            ' the others collect in part, which is closed at each flip and stored
                            ' in parts. Each part is split again, the band is added last, and the
                            ' method returns without going on to later pairs or lines.
                            Dim sA As MyPoint3d = syncObjectSet(nStart)
                            Dim sB As MyPoint3d = syncObjectSet(nEnd)
                            sA.ParentObject = -2
                            syncObjectSet(nStart) = sA
                            sB.ParentObject = -2
                            syncObjectSet(nEnd) = sB
                            yPts.Clear()
                            yPts.AddRange(syncObjectSet.GetRange(nStart, nEnd - nStart + 1))
                            Dim parts As New List(Of Parcel)
                            Dim bInner As Boolean = False
                            Dim part As New Parcel
                            ' Each part starts at the band's last point, so the parts and the band
                            ' share that vertex.
                            part.AllPoints.Add(yPts(yPts.Count - 1))
                            For k = nEnd + 1 To syncObjectSet.Count - 1
                                Dim pk As MyPoint3d = syncObjectSet(k)
                                If WindowLayout.zi(pk, sA, sB) Then
                                    pk.ParentObject = -2
                                    If bInner Then
                                        yPts.Add(pk)
                                    End If
                                    part.AllPoints.Add(pk)
                                    parts.Add(part)
                                    part = New Parcel
                                    bInner = Not bInner
                                End If
                                If bInner Then
                                    yPts.Add(pk)
                                Else
                                    part.AllPoints.Add(pk)
                                End If
                            Next
                            For k = 0 To parts.Count - 1
                                ' The recursion starts again at j40, not j40 + 1, because a part
                                ' can still cross this line.
                                ValueStack.AddRange(BatchBuildCommand(j40, pathDisposed, parts(k).AllPoints, pathCache, idPosition))
                            Next
                            Dim p2 As New Parcel
                            p2.AllPoints = New List(Of MyPoint3d)(yPts)
                            ValueStack.Add(p2)
                            syncObjectSet.RemoveRange(nStart + 1, nEnd - nStart - 1)
                            Return ValueStack
                        End If
                    Next
                End If
            Next

            ' The remaining ring becomes the last parcel only if more than one point is left. The
            ' list object itself is stored, not a copy.
            If syncObjectSet.Count > 1 Then
                Dim p14 As New Parcel
                p14.AllPoints = syncObjectSet
                ValueStack.Add(p14)
            End If
            Return ValueStack
        End Function

        ''' <summary>
        ''' Main split for the form's parcel. It reads the angles, strip width and target size from
        ''' the form and finds the contour run gd that faces the strip direction. It then builds
        ''' Imax + 1 parallel cut lines in mPt8, maxl apart, and inserts every edge crossing into
        ''' the ring mPtx15, tagged with its line index. BatchBuildCommand(Integer, …) splits that
        ''' ring into strips, and the two sweep cutters cut each strip into pieces of size cot.
        ''' Returns the collected ObjectIds, or an empty list when the distance box is empty or
        ''' rounds to zero.
        ''' </summary>
        Friend Function BatchBuildCommand(fm As frmContourParcelCut) As List(Of ObjectId)
            ' i is also the FindIndex predicate for the ring rotation below. Its userData then
            ' doubles as the first cut line handed to the strip splitter.
            Dim i As New TemplateSerializer(Nothing)
            Dim kk As Boolean
            Dim mPtx As New MyPoint3d
            Dim scl As List(Of MyPoint3d)
            Dim gd As List(Of Integer)
            Dim fc As New List(Of ObjectId)


            ' gd is a copy, so trimming it below leaves fm.ContourPoints unchanged. It holds contour
            ' indices into scl.
            gd = New List(Of Integer)(fm.ContourPoints)


            Dim s016 As Integer
            Dim rt As Integer
            Dim axo As MyPoint3d
            Dim Parel1 As Parcel = fm.Parcel  'контур карты
            rt = 0

            scl = New List(Of MyPoint3d)(Parel1.AllPoints)

            Dim pg0 As New List(Of MyPoint3d)
            Dim as0 As Integer = -1

            ' as0 stays -1, meaning no limit, unless three things hold: the check box is ticked,
            ' the text passes ViewStack.BatchBuildCommand, and NetworkToken.ExitDialog gives a
            ' positive number. Once the cut counter s016 reaches as0, the parcel loop stops.
            If fm.CheckBox1.Checked = True Then
                If ViewStack.BatchBuildCommand(fm.TextBox1.Text) = True Then
                    Dim ln5 As Integer = NetworkToken.ExitDialog(fm.TextBox1.Text)
                    If ln5 > 0 Then
                        as0 = ln5
                    End If
                End If
            End If


            Dim k_Orientation As Decimal
            Dim Az_osi_krishen As Decimal
            Dim maxl As Double


            ' Both form angles are read in degrees and turned into radians, so 90 becomes π/2.
            ' k_Orientation sets the direction of the cut lines; Az_osi_krishen sets the cutters'
            ' sweep line.
            k_Orientation = Math.PI * NetworkToken.ChangeMethod(fm.txtAngleParall.Text) / 180
            Az_osi_krishen = Math.PI * NetworkToken.ChangeMethod(fm.txtAngle2.Text) / 180
            If fm.txtDistance.Text = "" Then Return fc
            maxl = NetworkToken.ExitDialog(fm.txtDistance.Text)
            ' CLng rounds half to even, so 0.4 and 0.5 both give 0 and end the command with no
            ' cuts, while 0.6 gives 1 and goes on. This check also keeps the later \ maxl from
            ' dividing by zero.
            If CLng(maxl) = 0 Then
                Return fc
            End If
            Dim xcaxO As Decimal = Math.Cos(k_Orientation)
            Dim xcaxO5 As Decimal = Math.Sin(k_Orientation)
            Dim b32, b33 As Boolean

            b32 = True
            ' gd needs at least two entries. b32 is True when the run ascends (gd(0) <= gd(1)).
            ' The wrap step from index 0 to the last index counts as descending.
            If gd(0) - gd(1) > 0 Then
                b32 = False
            End If
            If gd(0) = 0 And gd(1) = scl.Count - 1 Then
                b32 = False
            End If
            ' b33 keeps the run's original direction. When the run ascended, gd is reversed and
            ' b32 is flipped, so from here on b32 is False in every case and only b33 records the
            ' direction. Example: gd 3,4,5 becomes 5,4,3, with b33 True.
            b33 = b32
            If b32 = True Then
                gd.Reverse()
                b32 = Not b32 'переворачиваем канал вместе с контуром
            End If
            Dim minl_Y, minl_X, maxl_X, maxl_Y As Double

            ' Bounding box of the whole parcel. It places the reference line below and sets the
            ' length of the cut lines.
            minl_Y = scl(0).y
            maxl_Y = scl(0).y
            minl_X = scl(0).x
            maxl_X = scl(0).x

            For conti = 0 To scl.Count - 1
                axo = scl(conti)
                If axo.y < minl_Y Then
                    axo = scl(conti)
                    minl_Y = axo.y
                End If
                axo = scl(conti)
                If axo.x < minl_X Then
                    axo = scl(conti)
                    minl_X = axo.x
                End If

                axo = scl(conti)
                If axo.x > maxl_X Then
                    axo = scl(conti)
                    maxl_X = axo.x
                End If

                axo = scl(conti)
                If axo.y > maxl_Y Then
                    axo = scl(conti)
                    maxl_Y = axo.y
                End If
            Next
            kk = False
            ' kk is True when every parcel point is a contour point; the counts are compared
            ' before gd is trimmed. With kk True, the tag-based trimming of the outer lines
            ' further down is skipped.
            If Parel1.AllPoints.Count = gd.Count Then
                kk = True
            End If

            Dim mPt As New MyPoint3d
            ' mPt sits 10 units left of and below the box. mPt1 lies from it along k_Orientation +
            ' 90°, as far away as the larger box side; for example, a 30 by 50 box gives a length
            ' of 50.
            mPt.x = minl_X - 10
            mPt.y = minl_Y - 10

            Dim mPt1 As New MyPoint3d

            mPt1.x = mPt.x + Math.Max(maxl_X - minl_X, maxl_Y - minl_Y) * Math.Cos(k_Orientation + Math.PI / 2)
            mPt1.y = mPt.y + Math.Max(maxl_X - minl_X, maxl_Y - minl_Y) * Math.Sin(k_Orientation + Math.PI / 2)


            Dim filist As New List(Of PageLoader)
            Dim M5Pt1 As MyPoint3d

            ' For each contour vertex, a 200-unit ray is laid along k_Orientation, and
            ' WindowLayout.BatchBuildCommand(mPt1, vertex, ray end) gives the key the vertex is
            ' sorted by. The vertices with the smallest and the largest key bound the run that is
            ' kept in gd.
            For Each conti In gd

                M5Pt1 = scl(conti)
                Dim mPt11 As New MyPoint3d
                Dim ptPTP1 As MyPoint3d
                mPt11.x = M5Pt1.x + 200 * xcaxO
                mPt11.y = M5Pt1.y + 200 * xcaxO5
                ptPTP1 = mPt11

                Dim Angle = WindowLayout.BatchBuildCommand(mPt1, M5Pt1, ptPTP1)

                Dim dl10 As New PageLoader
                dl10.IndexN = conti
                dl10.Distance = Angle
                filist.Add(dl10)
            Next

            filist.Sort(AddressOf UncheckAspect)

            Dim conti_start, conti_end As Integer

            conti_start = filist.Item(0).IndexN
            conti_end = filist.Item(filist.Count - 1).IndexN

            Dim k_start, k_end As Integer

            k_start = gd.IndexOf(conti_start)
            k_end = gd.IndexOf(conti_end) + 1

            ' gd is cut down to the run between conti_start and conti_end in its own order, with
            ' both ends kept. Example: gd 5,6,7,8,9 with ends 6 and 8 becomes 6,7,8, whichever of
            ' the two ends comes first in gd.
            If k_start < k_end Then
                k_start = gd.IndexOf(conti_start)
                gd.RemoveRange(0, k_start)
                k_end = gd.IndexOf(conti_end) + 1

                gd.RemoveRange(k_end, gd.Count - k_end)
            Else
                k_start = gd.IndexOf(conti_end)
                gd.RemoveRange(0, k_start)
                k_end = gd.IndexOf(conti_start) + 1
                gd.RemoveRange(k_end, gd.Count - k_end)
            End If

            ' Pref = 1 marks the kept contour run in scl before scl is rotated into pg0, so the
            ' mark travels with those points.
            For Each conti In gd
                Dim MPtab4 As New MyPoint3d
                MPtab4 = scl(conti)
                MPtab4.Pref = 1
                scl(conti) = MPtab4
            Next

            'разворот поворотной точки



            Dim cot As Double = NetworkToken.ChangeMethod(fm.txtXmlArea.Text)
            ' pg0 is scl restarted at gd(0) in its stored order, since b32 is False here. mpt3 and
            ' mpt2 are the two ends of the run. When the run descended (b33 False), they are
            ' swapped and pg0 is reversed, so gd(0) ends up last.
            pg0 = BatchBuildCommand(scl, gd(0), b32)
            Dim mpt3 As MyPoint3d = scl(gd.Item(gd.Count - 1))
            Dim mpt2 As MyPoint3d = scl(gd.Item(0))

            If Not b33 Then
                mpt3 = mpt2
                mpt2 = scl(gd.Item(gd.Count - 1))

                pg0.Reverse()
            End If

            Dim mpt21 As New MyPoint3d
            Dim ptm0 As MyPoint3d
            Dim ptm1 As New MyPoint3d
            mpt21.x = mpt3.x + 20 * xcaxO
            mpt21.y = mpt3.y + 20 * xcaxO5
            ptm0 = mpt21

            ptm1.x = mpt2.x + 20 * xcaxO
            ptm1.y = mpt2.y + 20 * xcaxO5


            ' mpt3 and mpt2 each get a 20-unit direction point along k_Orientation, and
            ' WindowLayout.UncheckAspect over these two lines gives Vesax. Its sign picks the
            ' perpendicular Az_1 = k ± 90° along which the cut lines step; its size sets how many
            ' lines there are.
            Dim Vesax As Double = WindowLayout.UncheckAspect(mpt3, ptm0, mpt2, ptm1)

            Dim zac As Double = 0.0000001

            Dim Az_1 As Decimal = k_Orientation   ' на отладки
            If Vesax < 0 Then
                Az_1 = Az_1 - Math.PI / 2
            Else
                Az_1 = Az_1 + Math.PI / 2
            End If

            Dim i7xcaxO As Decimal = Math.Cos(Az_1)
            Dim i7xcaxO5 As Decimal = Math.Sin(Az_1)
            Dim Imax As Integer
            ' maxl does not round to zero here (checked above). For example, Vesax 105
            ' and maxl 20 give Imax 5, so six lines lie at offsets 0, 20 and on up to 100.
            Imax = Math.Abs(Vesax) \ maxl
            'окрашивание каналов 
            Dim Win_H_Obl As Double
            ' Each cut line is as long as the box width plus its height, which is never shorter
            ' than the box diagonal.
            Win_H_Obl = maxl_X - minl_X + maxl_Y - minl_Y
            Dim mPt8 As List(Of MyPoint3d)
            mPt8 = New List(Of MyPoint3d)
            ' mPt8 holds Imax + 1 line starts: the first at mpt3, and each next one maxl further
            ' along Az_1. Each start stores its far end in ParentObject. Example: maxl 20 and a
            ' 90° step direction put the third start at mpt3 + (0, 40).
            For CP As Integer = 0 To Imax
                Dim mPt9 As New MyPoint3d
                mPt9.x = mpt3.x + CP * maxl * i7xcaxO
                mPt9.y = mpt3.y + CP * maxl * i7xcaxO5
                mPt9.ParentObject = New MyPoint3d With {.x = mPt9.x + Win_H_Obl * xcaxO, .y = mPt9.y + Win_H_Obl * xcaxO5}
                mPt8.Add(mPt9)
            Next

            Dim mPtx15 = New List(Of MyPoint3d)


            ' pg0 is closed by repeating its first point, so the edge loop below also covers the
            ' last edge. That copy is only ever used as an edge end, so mPtx15 comes out open.
            pg0.Add(pg0.Item(0))

            For kp = 1 To pg0.Count - 1
                Dim mPtAspect, mPtBase As MyPoint3d

                mPtAspect = pg0(kp - 1)

                ' Points whose ParentObject is not an Int32 become -1, so every point added to
                ' mPtx15 carries an integer tag.
                If TypeOf (mPtAspect.ParentObject) IsNot Int32 Then
                    mPtAspect.ParentObject = -1
                End If

                mPtBase = pg0(kp)
                filist.Clear()



                For c1s = 0 To mPt8.Count - 1
                    Dim mPtCollect, mPtValue As MyPoint3d

                    mPtCollect = mPt8(c1s)

                    mPtValue = CType(mPtCollect.ParentObject, MyPoint3d)
                    mPtx = Nothing

                    If WindowLayout.UncheckAspect(mPtAspect, mPtBase, mPtCollect, mPtValue, mPtx) = True Then 'если пересекает первое КЛинию

                        If Math.Abs(mPtAspect.x - mPtx.x) < zac And Math.Abs(mPtAspect.y - mPtx.y) < zac And c1s = 0 Then
                            mPtAspect.ParentObject = 0
                            pg0(kp - 1) = mPtAspect
                        ElseIf Math.Abs(mPtBase.x - mPtx.x) < zac And Math.Abs(mPtBase.y - mPtx.y) < zac And c1s = 0 Then
                            mPtBase.ParentObject = 0
                            pg0(kp) = mPtBase
                        Else
                            If Math.Abs(mpt3.x - mPtx.x) > zac Or Math.Abs(mpt3.y - mPtx.y) > zac Then 'точка съезда 
                                Dim filiter As New PageLoader
                                mPtx.ParentObject = c1s
                                filiter.userData = mPtx
                                filiter.Distance = Math.Sqrt(Math.Pow(mPtAspect.x - mPtx.x, 2) + Math.Pow(mPtAspect.y - mPtx.y, 2))
                                filist.Add(filiter)
                            End If
                        End If
                    End If
                Next
                ' Crossings are sorted by distance from the edge start. mPtx15 therefore receives
                ' the edge start followed by that edge's crossings in order along it.
                filist.Sort(AddressOf ChangeMethod)

                mPtx15.Add(mPtAspect)
                For Each fl In filist
                    mPtx15.Add(fl.userData)
                Next
            Next

            i.userData = 0
            ' Runs only when the parcel is not entirely contour (kk False). It turns the ring so
            ' it starts on the first line and cleans up the hits on that line. It then drops the
            ' stretches between the first line and line Imax, and narrows the line range by one at
            ' each end.
            If Not kk Then
                Dim nZero As Integer = 0
                For iz = 0 To mPtx15.Count - 1
                    axo = mPtx15(iz)
                    If axo.ParentObject = 0 Then
                        nZero += 1
                    End If
                    If nZero = 2 Then
                        Exit For
                    End If
                Next
                If nZero <> 2 Then
                    i.userData += 1
                End If
                ' FindIndex here uses i.BatchBuildCommand, the Equals test, so the ring must hold
                ' an Int32 tag equal to i.userData. The rotation keeps the stored order because
                ' b32 is False.
                Dim idxStart As Integer = mPtx15.FindIndex(AddressOf i.BatchBuildCommand)
                mPtx15 = BatchBuildCommand(mPtx15, idxStart, b32)
                Dim bRev As Boolean = True
                ' bRev stays True when, walking from index 1, the first point tagged at or above
                ' the start line lies on the start line itself, or when no such point exists. In
                ' that case the ring is turned round with index 0 kept first. Example: A,B,C,D
                ' becomes A,B,C,D,A, then A,D,C,B,A, then A,D,C,B.
                For iz = 1 To mPtx15.Count - 1
                    axo = mPtx15(iz)
                    If axo.ParentObject > i.userData Then
                        bRev = False
                    End If
                    If axo.ParentObject >= i.userData Then
                        Exit For
                    End If
                Next
                If bRev Then
                    mPtx15.Add(mPtx15(0))
                    mPtx15.Reverse()
                    mPtx15.RemoveAt(mPtx15.Count - 1)
                End If
                Dim ptLine As MyPoint3d = mPt8(i.userData)
                Dim ptLineEnd As MyPoint3d = CType(ptLine.ParentObject, MyPoint3d)
                Dim cross As New List(Of PageLoader)
                ' Collects the points lying on the start line. When their count is odd, the one at
                ' mpt3 (within zac) is retagged -1, so it no longer counts as a crossing of that
                ' line.
                For iz = 0 To mPtx15.Count - 1
                    axo = mPtx15(iz)
                    If WindowLayout.ChangeMethod(axo, ptLine, ptLineEnd) Then
                        Dim pl As New PageLoader
                        pl.userData = axo
                        pl.Distance = WindowLayout.ChangeMethod(ptLineEnd, axo)
                        pl.IndexN = iz
                        cross.Add(pl)
                    End If
                Next
                If cross.Count Mod 2 = 1 Then
                    For iz = 0 To cross.Count - 1
                        axo = cross(iz).userData
                        If Math.Abs(mpt3.x - axo.x) < zac And Math.Abs(mpt3.y - axo.y) < zac Then
                            axo = mPtx15(cross(iz).IndexN)
                            axo.ParentObject = -1
                            mPtx15(cross(iz).IndexN) = axo
                            cross.RemoveAt(iz)
                            Exit For
                        End If
                    Next
                End If
                Dim newList As New List(Of MyPoint3d)
                bRev = True
                newList.Add(mPtx15(0))
                ' Walks the ring and flips bRev at every point tagged with the start line or Imax.
                ' Points are copied while bRev is True, and the point that flips it back is copied
                ' too, so each stretch between an odd and the next even flip is left out. Example
                ' with start 0, Imax 3 and tags 0,-1,0,1,0,-1: only the fourth point is dropped.
                For iz = 1 To mPtx15.Count - 1
                    If bRev Then
                        newList.Add(mPtx15(iz))
                    End If
                    axo = mPtx15(iz)
                    If axo.ParentObject = i.userData Then
                        If Not bRev Then
                            newList.Add(mPtx15(iz))
                        End If
                        bRev = Not bRev
                    End If
                    axo = mPtx15(iz)
                    If axo.ParentObject = Imax Then
                        If Not bRev Then
                            newList.Add(mPtx15(iz))
                        End If
                        bRev = Not bRev
                    End If
                Next
                mPtx15 = newList
                ' The two outer lines are taken out of the range passed on, so the splitter works
                ' from i.userData to Imax.
                Imax -= 1
                i.userData += 1
            End If

            ' b32, which is False here, sets the direction in which the splitter restarts the ring
            ' for each pair.
            Dim ParcelList As List(Of Parcel) = BatchBuildCommand(i.userData, Imax, mPtx15, b32, mPt8)

            s016 = 0
            ' Each strip larger than cot is cut by up to four calls in turn: BatchBuildCommand
            ' with True, then with False, then UncheckAspect with True and with False. A call that
            ' cuts a piece shrinks pg0 in place through ByRef, adds one to s016 and returns one
            ' ObjectId; a call that fails returns none. The chain stops once the strip is down to
            ' cot or less, or once exactly two ids have been collected.
            For kz = 0 To ParcelList.Count - 1
                Dim idsCut As New List(Of ObjectId)
                pg0 = ParcelList(kz).AllPoints
                ' WindowLayout.UncheckAspect(list) gives a signed value; its absolute value is
                ' what is compared with cot.
                Dim dArea As Decimal = Math.Abs(WindowLayout.UncheckAspect(pg0))
                If rt = 2 Then
                    Dim nParts As Integer = dArea \ cot
                    If nParts > 0 Then cot = dArea / nParts
                End If
                If dArea <= cot Then
                    Continue For
                End If
                idsCut.AddRange(BatchBuildCommand(pg0, cot, Az_osi_krishen, True, rt, s016, as0))
                dArea = Math.Abs(WindowLayout.UncheckAspect(pg0))
                If idsCut.Count <> 2 AndAlso Not (rt = 1 And dArea < cot * 2) AndAlso dArea > cot Then
                    ' The limit is checked only after a cut. When s016 has reached as0, this
                    ' strip's ids are kept and no further strips are processed.
                    If as0 <> -1 And s016 >= as0 Then
                        fc.AddRange(idsCut)
                        Exit For
                    End If
                    idsCut.AddRange(BatchBuildCommand(pg0, cot, Az_osi_krishen, False, rt, s016, as0))
                    dArea = Math.Abs(WindowLayout.UncheckAspect(pg0))
                    If idsCut.Count <> 2 AndAlso Not (rt = 1 And dArea < cot * 2) AndAlso Math.Abs(WindowLayout.UncheckAspect(pg0)) > cot Then
                        If as0 <> -1 And s016 >= as0 Then
                            fc.AddRange(idsCut)
                            Exit For
                        End If
                        idsCut.AddRange(UncheckAspect(pg0, cot, Az_osi_krishen, True, rt, s016, as0))
                        dArea = Math.Abs(WindowLayout.UncheckAspect(pg0))
                        If idsCut.Count <> 2 AndAlso Not (rt = 1 And dArea < cot * 2) AndAlso Math.Abs(WindowLayout.UncheckAspect(pg0)) > cot Then
                            If as0 <> -1 And s016 >= as0 Then
                                fc.AddRange(idsCut)
                                Exit For
                            End If
                            idsCut.AddRange(UncheckAspect(pg0, cot, Az_osi_krishen, False, rt, s016, as0))
                            If as0 <> -1 And s016 >= as0 Then
                                fc.AddRange(idsCut)
                                Exit For
                            End If
                        End If
                    End If
                End If
                fc.AddRange(idsCut)
            Next

            Return fc
        End Function

        ''' <summary>
        ''' Cuts from the polygon userData one piece whose absolute WindowLayout.UncheckAspect value
        ''' equals pathDisposed within 1e-5, using a line at angle syncObjectSet that slides across
        ''' the polygon in x. On success, userData becomes the remainder, categoryCount grows by
        ''' one, and the piece's ObjectId is returned. After 50 rounds, or when the step reaches
        ''' zero, it returns an empty list, and userData holds the reordered ring. pathCache chooses
        ''' the side the sweep starts from.
        ''' </summary>
        Private Function BatchBuildCommand(ByRef userData As List(Of MyPoint3d), pathDisposed As Double, syncObjectSet As Decimal, pathCache As Boolean, idPosition As Integer, ByRef categoryCount As Integer, variableSet As Integer) As List(Of ObjectId)

            Dim Mat13 As New List(Of ObjectId)
            Dim i7xcaxO As Decimal = Math.Cos(syncObjectSet)
            Dim i7xcaxO5 As Decimal = Math.Sin(syncObjectSet)
            Dim ll As Double = 0.0000001
            Dim canX As Integer = 0

            Dim imaxal_y As Double = userData.Item(0).y
            Dim maxfilmY As Double = userData.Item(0).y
            Dim imaxal_x As Double = userData.Item(0).x
            Dim maxl_X As Double = userData.Item(0).x
            Dim d4f As Double = userData.Item(0).y

            ' canX is the leftmost vertex when pathCache is True and the rightmost when it is
            ' False, with the lower y breaking ties in both cases. The box bounds are gathered in
            ' the same pass.
            For j = 0 To userData.Count - 1
                If pathCache Then
                    If userData(j).x < imaxal_x Or (userData(j).x = imaxal_x And userData(j).y < d4f) Then
                        imaxal_x = userData(j).x
                        d4f = userData(j).y
                        canX = j
                    End If
                    If userData(j).x > maxl_X Then
                        maxl_X = userData(j).x
                    End If
                Else
                    If userData(j).x > maxl_X Or (userData(j).x = maxl_X And userData(j).y < d4f) Then
                        maxl_X = userData(j).x
                        d4f = userData(j).y
                        canX = j
                    End If
                    If userData(j).x < imaxal_x Then
                        imaxal_x = userData(j).x
                    End If
                End If
                If userData(j).y > maxfilmY Then
                    maxfilmY = userData(j).y
                End If
                If userData(j).y < imaxal_y Then
                    imaxal_y = userData(j).y
                End If
            Next

            Dim List_L_Prov2 As New List(Of MyPoint3d)
            Dim i2, j01 As Integer
            If canX = 0 Then
                i2 = userData.Count - 1
            Else
                i2 = canX - 1
            End If
            If canX = userData.Count - 1 Then
                j01 = 0
            Else
                j01 = canX + 1
            End If

            ' The sign of ViewStack.BatchBuildCommand over canX and its two neighbours, wrapping
            ' at both ends, decides whether the ring is copied forward or backward from canX. The
            ' ring therefore always starts at the extreme vertex, in a direction that depends on
            ' pathCache.
            Dim NeedAngle As Double = ViewStack.BatchBuildCommand(userData.Item(i2).x, userData.Item(i2).y, userData.Item(canX).x, userData.Item(canX).y, userData.Item(j01).x, userData.Item(j01).y)
            'не по часовой стрелке
            Dim b32 As Boolean = NeedAngle < 0
            If pathCache = False Then
                b32 = NeedAngle > 0
            End If
            If b32 Then
                For j = canX To userData.Count - 1
                    List_L_Prov2.Add(userData.Item(j))
                Next

                For j = 0 To canX - 1
                    List_L_Prov2.Add(userData.Item(j))
                Next
            Else

                For j = canX To 0 Step -1
                    List_L_Prov2.Add(userData.Item(j))
                Next


                For j = userData.Count - 1 To canX + 1 Step -1
                    List_L_Prov2.Add(userData.Item(j))
                Next

            End If

            ' Type records each vertex's position in the reordered ring, and crossings get Type
            ' -1. After a cut, the original vertices inside the piece are removed from userData by
            ' matching Type.
            For j = 0 To List_L_Prov2.Count - 1
                Dim axo2 = List_L_Prov2.Item(j)
                axo2.Type = j
                List_L_Prov2.Item(j) = axo2
            Next

            userData = New List(Of MyPoint3d)(List_L_Prov2)

            Dim jRazvorot As Integer = 1
            ' Thang is the x the cut line passes through, starting at mid-box. glmedr, first set
            ' to the box width, is halved each round as the bisection step.
            Dim Thang As Decimal = (maxl_X - imaxal_x) / 2 + imaxal_x
            Dim Az_2 As Decimal = (maxfilmY - imaxal_y) / 2 + imaxal_y
            Dim glmedr As Decimal = maxl_X - imaxal_x
            Dim newArea As Double = NetworkToken.cf.PolygonAreaForNumeration(List_L_Prov2)
            If pathCache = False Then
                jRazvorot = -1
            End If

            Dim i01 As Integer = 0

            ' Px–pPoint runs along the minimum y from x 0 to the minimum x, and point3–pt3 runs
            ' along the minimum x from y 0 to the minimum y. The two calls below have empty
            ' branches; they are made only for the St1 they set, the point from which crossing
            ' distances are measured.
            Dim Px As New MyPoint3d With {.x = 0, .y = imaxal_y}
            Dim pPoint As New MyPoint3d With {.x = imaxal_x, .y = imaxal_y}
            Dim point3 As New MyPoint3d With {.x = imaxal_x, .y = 0}
            Dim pt3 As New MyPoint3d With {.x = imaxal_x, .y = imaxal_y}

            Dim hRb As Integer = 1
            Dim St1 As New MyPoint3d
            Dim mPt_Up, m1Pt_Dn As PageLoader

            Do
                ' The working ring is closed again each round, because the narrowing step below
                ' can replace it with a piece that does not end on its first point.
                If List_L_Prov2(List_L_Prov2.Count - 1).x <> List_L_Prov2(0).x Or List_L_Prov2(List_L_Prov2.Count - 1).y <> List_L_Prov2(0).y Then
                    List_L_Prov2.Add(List_L_Prov2(0)) ' замыкаем
                End If
                i01 += 1

                ' The cut line passes 1 unit up and right of (Thang, Az_2), and its direction is
                ' given by a second point 20 units along the angle. Each ring edge is tested
                ' against this line.
                Dim ptab As New MyPoint3d With {.x = Thang + 1, .y = Az_2 + 1}
                Dim ptPTP As New MyPoint3d With {.x = ptab.x + 20 * i7xcaxO, .y = ptab.y + 20 * i7xcaxO5}

                Dim filist As New List(Of PageLoader)

                If WindowLayout.ChangeMethod(ptab, ptPTP, Px, pPoint, St1) = True Then  'расчитываем  init координаты


                ElseIf WindowLayout.ChangeMethod(ptab, ptPTP, point3, pt3, St1) = True Then


                End If

                Dim Str56 As New List(Of MyPoint3d)

                For iP = 1 To List_L_Prov2.Count - 1
                    Dim St2 As New MyPoint3d
                    Dim St0 As MyPoint3d = List_L_Prov2(iP - 1)
                    Dim St01 As MyPoint3d = List_L_Prov2(iP)
                    If WindowLayout.UncheckAspect(St0, St01, ptab, ptPTP, St2) = True Then
                        ' A crossing at ptab itself is ignored. IndexN holds the index of the
                        ' edge's end vertex, which is used to slice the ring.
                        If Math.Abs(ptab.x - St2.x) > ll Or Math.Abs(ptab.y - St2.y) > ll Then
                            Dim filistPr2 As New PageLoader
                            St2.Type = -1
                            filistPr2.userData = St2
                            filistPr2.IndexN = iP
                            filistPr2.Distance = Math.Sqrt(Math.Pow(St1.x - St2.x, 2) + Math.Pow(St1.y - St2.y, 2))
                            filist.Add(filistPr2)

                        End If
                    End If
                Next

                filist.Sort(AddressOf ExitDialog)

                Dim Strx15 As New List(Of MyPoint3d)
                Dim StrOblid As New List(Of MyPoint3d)

                ' Crossings, sorted by distance from St1, are taken in pairs, and each pair cuts
                ' the ring in two. Example: a first hit on the edge ending at 5 and a second on
                ' the edge ending at 2 give the piece made of vertices 2,3,4, the first hit, then
                ' the second hit. When the first hit's IndexN is lower, the piece wraps past index
                ' 0 instead. The first pair whose piece reaches pathDisposed is kept; if none
                ' does, the last pair is kept.
                If filist.Count > 0 Then
                    Dim ksor16 As Integer = filist.Count \ 2
                    For k7 = 0 To ksor16 - 1
                        Dim Obl3As1 As New List(Of MyPoint3d)
                        Dim Obl_En1 As New List(Of MyPoint3d)
                        Dim StrOblid2 As New List(Of MyPoint3d)
                        mPt_Up = filist(2 * k7)
                        m1Pt_Dn = filist(2 * k7 + 1)
                        If mPt_Up.IndexN > m1Pt_Dn.IndexN Then
                            Obl3As1.AddRange(List_L_Prov2.GetRange(m1Pt_Dn.IndexN, mPt_Up.IndexN - m1Pt_Dn.IndexN))
                            Obl3As1.Add(mPt_Up.userData)
                            Obl_En1.Add(m1Pt_Dn.userData)
                        Else
                            Obl3As1.AddRange(List_L_Prov2.GetRange(0, mPt_Up.IndexN))
                            Obl3As1.Add(mPt_Up.userData)
                            Obl_En1.Add(m1Pt_Dn.userData)
                            Obl_En1.AddRange(List_L_Prov2.GetRange(m1Pt_Dn.IndexN, List_L_Prov2.Count - m1Pt_Dn.IndexN))
                        End If
                        StrOblid2.AddRange(Obl3As1)
                        StrOblid2.AddRange(Obl_En1)

                        Dim Win_H_Obl As Double = Math.Abs(WindowLayout.UncheckAspect(StrOblid2))
                        If Win_H_Obl >= pathDisposed Or k7 = ksor16 - 1 Then
                            Strx15 = Obl_En1
                            Str56 = Obl3As1
                            Exit For
                        End If
                    Next
                End If
                StrOblid.AddRange(Str56)
                StrOblid.AddRange(Strx15)


                Dim Snow_Kan_OB As Double = Math.Abs(WindowLayout.UncheckAspect(StrOblid))

                ' On a match, the piece's ObjectId is kept and its original vertices (Type not -1)
                ' are removed from userData. The two crossings are then inserted where the piece
                ' was, so userData becomes the remainder. Napr1 and Napr2 are the first two
                ' distinct Types met along the piece.
                If Math.Abs(Snow_Kan_OB - pathDisposed) < 0.00001 Then  'нашли канал 
                    Mat13.Add(MenuSettings.UncheckAspect(StrOblid, "", 1, True))

                    Dim Napr1 = -1
                    Dim Napr2 = -1

                    For iv = 0 To StrOblid.Count - 1
                        Dim pyrqod As MyPoint3d
                        pyrqod = StrOblid(iv)

                        If pyrqod.Type <> -1 Then

                            If Napr1 <> -1 And Napr2 = -1 And pyrqod.Type <> Napr1 Then
                                Napr2 = pyrqod.Type
                            End If
                            If Napr1 = -1 Then
                                Napr1 = pyrqod.Type
                            End If


                            For chui = 0 To userData.Count - 1
                                If StrOblid(iv).Type = userData(chui).Type Then
                                    userData.RemoveAt(chui)
                                    Exit For
                                End If
                            Next

                        End If
                    Next
                    'вставляем
                    mPt_Up.IndexN = Napr2
                    m1Pt_Dn.IndexN = Napr1
                    ' When the piece did not wrap past the start, or only one Type was seen, both
                    ' crossings go in at Napr1: first the start of Strx15, then the end of Str56.
                    ' Otherwise one crossing goes at the front of userData and the other at the
                    ' end.
                    If mPt_Up.IndexN > m1Pt_Dn.IndexN Or Napr2 = -1 Then
                        userData.Insert(m1Pt_Dn.IndexN, Strx15.Item(0))
                        userData.Insert(m1Pt_Dn.IndexN + 1, Str56.Item(Str56.Count - 1))

                    Else
                        userData.Insert(0, Str56.Item(Str56.Count - 1))
                        userData.Add(Strx15.Item(0))

                    End If
                    categoryCount += 1
                    Return Mat13
                End If


                ' Gives up after 50 rounds, or when the step has halved to zero; a box of zero
                ' width gives zero at once.
                If glmedr = 0 Or i01 > 50 Then
                    Return Mat13
                End If
                glmedr = glmedr / 2
                ' Bisection step. If there is no piece and the line lies past the box, it moves
                ' back inside. A piece that is too large narrows the working ring to that piece
                ' and moves the line by -jRazvorot·glmedr. A non-empty piece that is too small
                ' moves it the other way, and an empty piece inside the box repeats the last
                ' direction, hRb. Example: box x from 0 to 100 with pathCache True starts the line
                ' through 51; too large gives step 50 and Thang 0, too small gives Thang 100.
                If (Thang > maxl_X And Snow_Kan_OB = 0) Then
                    Thang = Thang - glmedr

                ElseIf (Thang < imaxal_x And Snow_Kan_OB = 0) Then
                    Thang = Thang + glmedr
                ElseIf Snow_Kan_OB > pathDisposed Then
                    List_L_Prov2 = New List(Of MyPoint3d)(StrOblid)
                    Thang = Thang - jRazvorot * glmedr
                    hRb = jRazvorot

                ElseIf Snow_Kan_OB <> 0 Then
                    Thang = Thang + jRazvorot * glmedr
                    hRb = -jRazvorot
                Else
                    Thang = Thang + hRb * glmedr
                End If

            Loop
        End Function

        ''' <summary>
        ''' Same procedure as the x-sweep BatchBuildCommand above, turned 90°. The start vertex is
        ''' the lowest (pathCache True) or the highest (False), with the smaller x breaking ties.
        ''' Az_2 is bisected, starting with the box height as the step. The forward/backward choice
        ''' is inverted in both modes; with pathCache True it walks forward when NeedAngle &gt; 0.
        ''' Inputs, result and ByRef effects are the same as in the x-sweep.
        ''' </summary>
        Private Function UncheckAspect(ByRef userData As List(Of MyPoint3d), pathDisposed As Double, syncObjectSet As Decimal, pathCache As Boolean, idPosition As Integer, ByRef categoryCount As Integer, variableSet As Integer) As List(Of ObjectId)

            Dim Mat13 As New List(Of ObjectId)
            Dim i7xcaxO As Decimal = Math.Cos(syncObjectSet)
            Dim i7xcaxO5 As Decimal = Math.Sin(syncObjectSet)
            Dim ll As Double = 0.0000001
            Dim canX As Integer = 0

            Dim imaxal_y As Double = userData.Item(0).y
            Dim maxfilmY As Double = userData.Item(0).y
            Dim imaxal_x As Double = userData.Item(0).x
            Dim maxl_X As Double = userData.Item(0).x
            Dim d4f As Double = userData.Item(0).x

            For j = 0 To userData.Count - 1
                If pathCache Then
                    If userData(j).y < imaxal_y Or (userData(j).y = imaxal_y And userData(j).x < d4f) Then
                        imaxal_y = userData(j).y
                        d4f = userData(j).x
                        canX = j
                    End If
                    If userData(j).y > maxfilmY Then
                        maxfilmY = userData(j).y
                    End If
                Else
                    If userData(j).y > maxfilmY Or (userData(j).y = maxfilmY And userData(j).x < d4f) Then
                        maxfilmY = userData(j).y
                        d4f = userData(j).x
                        canX = j
                    End If
                    If userData(j).y < imaxal_y Then
                        imaxal_y = userData(j).y
                    End If
                End If
                If userData(j).x > maxl_X Then
                    maxl_X = userData(j).x
                End If
                If userData(j).x < imaxal_x Then
                    imaxal_x = userData(j).x
                End If
            Next

            Dim List_L_Prov2 As New List(Of MyPoint3d)
            Dim i2, j01 As Integer
            If canX = 0 Then
                i2 = userData.Count - 1
            Else
                i2 = canX - 1
            End If
            If canX = userData.Count - 1 Then
                j01 = 0
            Else
                j01 = canX + 1
            End If

            Dim NeedAngle As Double = ViewStack.BatchBuildCommand(userData.Item(i2).x, userData.Item(i2).y, userData.Item(canX).x, userData.Item(canX).y, userData.Item(j01).x, userData.Item(j01).y)
            'не по часовой стрелке
            Dim b32 As Boolean = Not (NeedAngle > 0)
            If pathCache = False Then
                b32 = NeedAngle > 0
            End If
            If b32 = False Then
                For j = canX To userData.Count - 1
                    List_L_Prov2.Add(userData.Item(j))
                Next

                For j = 0 To canX - 1
                    List_L_Prov2.Add(userData.Item(j))
                Next
            Else

                For j = canX To 0 Step -1
                    List_L_Prov2.Add(userData.Item(j))
                Next


                For j = userData.Count - 1 To canX + 1 Step -1
                    List_L_Prov2.Add(userData.Item(j))
                Next

            End If

            For j = 0 To List_L_Prov2.Count - 1
                Dim axo2 = List_L_Prov2.Item(j)
                axo2.Type = j
                List_L_Prov2.Item(j) = axo2
            Next

            userData = New List(Of MyPoint3d)(List_L_Prov2)

            Dim jRazvorot As Integer = 1
            Dim Thang As Decimal = (maxl_X - imaxal_x) / 2 + imaxal_x
            Dim Az_2 As Decimal = (maxfilmY - imaxal_y) / 2 + imaxal_y
            Dim glmedr As Decimal = maxfilmY - imaxal_y
            Dim newArea As Double = NetworkToken.cf.PolygonAreaForNumeration(List_L_Prov2)
            If pathCache = False Then
                jRazvorot = -1
            End If

            Dim i01 As Integer = 0

            Dim Px As New MyPoint3d With {.x = 0, .y = imaxal_y}
            Dim pPoint As New MyPoint3d With {.x = imaxal_x, .y = imaxal_y}
            Dim point3 As New MyPoint3d With {.x = imaxal_x, .y = 0}
            Dim pt3 As New MyPoint3d With {.x = imaxal_x, .y = imaxal_y}

            Dim hRb As Integer = 1
            Dim St1 As New MyPoint3d
            Dim mPt_Up, m1Pt_Dn As PageLoader

            Do
                If List_L_Prov2(List_L_Prov2.Count - 1).x <> List_L_Prov2(0).x Or List_L_Prov2(List_L_Prov2.Count - 1).y <> List_L_Prov2(0).y Then
                    List_L_Prov2.Add(List_L_Prov2(0)) ' замыкаем
                End If
                i01 += 1


                Dim ptab As New MyPoint3d With {.x = Thang + 1, .y = Az_2 + 1}
                Dim filist As New List(Of PageLoader)
                Dim ptPTP As New MyPoint3d With {.x = ptab.x + 20 * i7xcaxO, .y = ptab.y + 20 * i7xcaxO5}

                If WindowLayout.ChangeMethod(ptab, ptPTP, Px, pPoint, St1) = True Then  'расчитываем  init координаты


                ElseIf WindowLayout.ChangeMethod(ptab, ptPTP, point3, pt3, St1) = True Then


                End If

                Dim Str56 As New List(Of MyPoint3d)

                For iP = 1 To List_L_Prov2.Count - 1
                    Dim St2 As New MyPoint3d
                    Dim St0 As MyPoint3d = List_L_Prov2(iP - 1)
                    Dim St01 As MyPoint3d = List_L_Prov2(iP)
                    If WindowLayout.UncheckAspect(St0, St01, ptab, ptPTP, St2) = True Then
                        If Math.Abs(ptab.x - St2.x) > ll Or Math.Abs(ptab.y - St2.y) > ll Then
                            Dim filistPr2 As New PageLoader
                            St2.Type = -1
                            filistPr2.userData = St2
                            filistPr2.IndexN = iP
                            filistPr2.Distance = Math.Sqrt(Math.Pow(St1.x - St2.x, 2) + Math.Pow(St1.y - St2.y, 2))
                            filist.Add(filistPr2)

                        End If
                    End If
                Next

                Dim Strx15 As New List(Of MyPoint3d)
                filist.Sort(AddressOf BatchBuildForm)

                If filist.Count > 0 Then
                    Dim ksor16 As Integer = filist.Count \ 2
                    For k7 = 0 To ksor16 - 1
                        Dim Obl3As1 As New List(Of MyPoint3d)
                        Dim Obl_En1 As New List(Of MyPoint3d)
                        Dim StrOblid2 As New List(Of MyPoint3d)
                        mPt_Up = filist(2 * k7)
                        m1Pt_Dn = filist(2 * k7 + 1)
                        If mPt_Up.IndexN > m1Pt_Dn.IndexN Then
                            Obl3As1.AddRange(List_L_Prov2.GetRange(m1Pt_Dn.IndexN, mPt_Up.IndexN - m1Pt_Dn.IndexN))
                            Obl3As1.Add(mPt_Up.userData)
                            Obl_En1.Add(m1Pt_Dn.userData)
                        Else
                            Obl3As1.AddRange(List_L_Prov2.GetRange(0, mPt_Up.IndexN))
                            Obl3As1.Add(mPt_Up.userData)
                            Obl_En1.Add(m1Pt_Dn.userData)
                            Obl_En1.AddRange(List_L_Prov2.GetRange(m1Pt_Dn.IndexN, List_L_Prov2.Count - m1Pt_Dn.IndexN))
                        End If
                        StrOblid2.AddRange(Obl3As1)
                        StrOblid2.AddRange(Obl_En1)

                        Dim Win_H_Obl As Double = Math.Abs(WindowLayout.UncheckAspect(StrOblid2))
                        If Win_H_Obl >= pathDisposed Or k7 = ksor16 - 1 Then
                            Strx15 = Obl_En1
                            Str56 = Obl3As1
                            Exit For
                        End If
                    Next
                End If
                Dim StrOblid As New List(Of MyPoint3d)
                StrOblid.AddRange(Str56)
                StrOblid.AddRange(Strx15)


                Dim Snow_Kan_OB As Double = Math.Abs(WindowLayout.UncheckAspect(StrOblid))

                ' On a match, the bookkeeping matches the x-sweep: the ObjectId is kept, the
                ' original vertices are removed by Type, and the two crossings are inserted.
                If Math.Abs(Snow_Kan_OB - pathDisposed) < 0.00001 Then  'нашли канал 
                    Mat13.Add(MenuSettings.UncheckAspect(StrOblid, "", 1, True))

                    Dim Napr1 = -1
                    Dim Napr2 = -1

                    For iv = 0 To StrOblid.Count - 1
                        Dim pyrqod As MyPoint3d
                        pyrqod = StrOblid(iv)

                        If pyrqod.Type <> -1 Then

                            If Napr1 <> -1 And Napr2 = -1 And pyrqod.Type <> Napr1 Then
                                Napr2 = pyrqod.Type
                            End If
                            If Napr1 = -1 Then
                                Napr1 = pyrqod.Type
                            End If


                            For chui = 0 To userData.Count - 1
                                If StrOblid(iv).Type = userData(chui).Type Then
                                    userData.RemoveAt(chui)
                                    Exit For
                                End If
                            Next

                        End If
                    Next
                    'вставляем
                    mPt_Up.IndexN = Napr2
                    m1Pt_Dn.IndexN = Napr1
                    If mPt_Up.IndexN > m1Pt_Dn.IndexN Or Napr2 = -1 Then
                        userData.Insert(m1Pt_Dn.IndexN, Strx15.Item(0))
                        userData.Insert(m1Pt_Dn.IndexN + 1, Str56.Item(Str56.Count - 1))

                    Else
                        userData.Insert(0, Str56.Item(Str56.Count - 1))
                        userData.Add(Strx15.Item(0))

                    End If
                    categoryCount += 1
                    Return Mat13
                End If


                If glmedr = 0 Or i01 > 50 Then
                    Return Mat13
                End If
                glmedr = glmedr / 2
                ' Same step rule as the x-sweep, applied to Az_2 against the box's y range.
                If (Az_2 > maxfilmY And Snow_Kan_OB = 0) Then
                    Az_2 = Az_2 - glmedr

                ElseIf (Az_2 < imaxal_y And Snow_Kan_OB = 0) Then
                    Az_2 = Az_2 + glmedr
                ElseIf Snow_Kan_OB > pathDisposed Then
                    List_L_Prov2 = New List(Of MyPoint3d)(StrOblid)
                    Az_2 = Az_2 - jRazvorot * glmedr
                    hRb = jRazvorot

                ElseIf Snow_Kan_OB <> 0 Then
                    Az_2 = Az_2 + jRazvorot * glmedr
                    hRb = -jRazvorot
                Else
                    Az_2 = Az_2 + hRb * glmedr
                End If

            Loop
        End Function

        ''' <summary>
        ''' Attaches text labels to polygons. The user selects entities filtered by one DXF start
        ''' type, then picks target objects in frmSelObjProperty, and each target becomes a Parcel
        ''' with its points. Texts are handled one at a time. The first parcel whose points contain
        ''' a text's location gets that text in item 23 of the list read by StreamSet.UncheckAspect,
        ''' which is then written back. Texts inside no parcel are copied onto a separate layer,
        ''' parcels that still have an empty marker are outlined, and a message reports the counts.
        ''' </summary>
        Friend Sub UncheckAspect()
            Dim doc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim myDB As Database = doc.Database


            Dim oSelFilter(0) As Teigha.DatabaseServices.TypedValue
            ' The filter keeps one DXF start type, whose name comes from
            ' SolutionStream.BatchBuildCommand; the prompt begins with MenuSettings.userData.
            oSelFilter(0) = New Teigha.DatabaseServices.TypedValue(DxfCode.Start, SolutionStream.BatchBuildCommand(30946))

            Dim filter As SelectionFilter = New SelectionFilter(oSelFilter)
            Dim selectionAttrib As New PromptSelectionOptions()
            selectionAttrib.MessageForAdding = MenuSettings.userData + SolutionStream.BatchBuildCommand(30957)
            Dim prompt As PromptSelectionResult = doc.Editor.GetSelection(selectionAttrib, filter)

            Dim CADObjectIDs As New List(Of ObjectId)
            If prompt.Status = PromptStatus.OK Then
                Dim ids As SelectionSet = prompt.Value
                For Each id As SelectedObject In ids
                    CADObjectIDs.Add(id.ObjectId)
                Next
            End If

            ' An empty selection only shows a message. The object dialog still opens, and with no
            ' texts the matching loop is skipped.
            If CADObjectIDs.Count = 0 Then
                MessageBox.Show(SolutionStream.BatchBuildCommand(31002))
            End If
            'вызов диалога выбора типов объектов
            Dim fmselobject As New frmSelObjProperty
            fmselobject.Text = SolutionStream.BatchBuildCommand(9280)
            fmselobject.chkLicvid.Visible = False
            fmselobject.IsClosedFind = True
            fmselobject.IsUnClosedFind = True
            fmselobject.IsCircle = True

            Dim l1 As System.Windows.Forms.DialogResult = HostMgd.ApplicationServices.Application.ShowModalDialog(fmselobject)
            ' sset and the group name are read whatever button closed the form; an empty sset ends
            ' the command.
            NetworkToken.CurrentGroupName = fmselobject.ThisBgroupName

            Dim sset = New List(Of ObjectId)
            sset = fmselobject.sset
            fmselobject.Close()


            If sset.Count = 0 Then
                Exit Sub
            End If

            Dim LTB23 As New List(Of Parcel)
            For i = 0 To sset.Count - 1
                Dim p7 As New Parcel
                p7.Objec = sset(i)
                ' Each target's outline points come from MenuSettings.BatchBuildCommand. Its
                ' ObjectId is kept in Objec so its data can be written back.
                p7.AllPoints = MenuSettings.BatchBuildCommand(sset(i), "", False, 0)

                LTB23.Add(p7)
            Next


            Dim kC17 As Integer = CADObjectIDs.Count
            Dim s9 As Integer = 0

            Dim DFi0 As Integer = LTB23.Count
            Dim mList As New List(Of ObjectId)
            Dim strDist As String
            Dim TextObject2 As MText
            Dim idtext As ObjectId
            Dim lt13 As Transaction
            Dim mPt18 As MyPoint3d
            Dim aliC2 As List(Of Integer)
            Dim anoi1 As List(Of Object)
            ' Each pass consumes CADObjectIDs(0), so the loop ends when all texts are handled, or
            ' at once when there are no parcels. Each text is read inside its own short
            ' transaction.
            Do While CADObjectIDs.Count <> 0 And LTB23.Count <> 0
                aliC2 = New List(Of Integer)
                anoi1 = New List(Of Object)
                idtext = CADObjectIDs(0)
                lt13 = myDB.TransactionManager.StartTransaction
                Using lt13
                    TextObject2 = lt13.GetObject(idtext, OpenMode.ForRead)
                    strDist = TextObject2.Text
                    Dim mPt38 As New MyPoint3d
                    With mPt38
                        .x = TextObject2.Location.X
                        .y = TextObject2.Location.Y
                    End With
                    mPt18 = mPt38
                End Using

                ' Every occurrence of MenuSettings.userData in the text is replaced by a space
                ' before the text is stored.
                strDist = strDist.Replace(MenuSettings.userData, " "c)
                Dim b15 As Boolean
                b15 = False
                For i = 0 To LTB23.Count - 1
                    Dim Parel9 As Parcel
                    Parel9 = LTB23.Item(i)
                    ' The first parcel containing the location wins. b15 is set even when the data
                    ' list is too short to take the text, so such a text is not listed as
                    ' unmatched.
                    If ViewStack.BatchBuildCommand(Parel9.AllPoints.ToArray(), mPt18.x, mPt18.y) = True Then
                        StreamSet.UncheckAspect(Parel9.Objec, aliC2, anoi1)
                        b15 = True
                        If anoi1 IsNot Nothing Then
                            If anoi1.Count >= 24 Then
                                ' While XdataParcelPointString is empty, the text replaces item 23
                                ' and is counted in s9; otherwise it is appended after a
                                ' separator.
                                If Parel9.XdataParcelPointString = "" Then
                                    anoi1.Item(23) = strDist
                                    s9 += 1
                                Else
                                    anoi1.Item(23) += SolutionStream.BatchBuildCommand(15894) + strDist
                                End If
                                Parel9.XdataParcelPointString = SolutionStream.BatchBuildCommand(5882)

                                StreamSet.BatchBuildCommand(Parel9.Objec, aliC2, anoi1)
                                Exit For
                            End If
                        End If

                    End If
                Next
                If b15 = False Then
                    mList.Add(idtext)
                End If
                CADObjectIDs.RemoveAt(0)
            Loop

            Dim s8 As Boolean = AssemblyQueue.BatchBuildCommand(SolutionStream.BatchBuildCommand(31064))


            ' Parcels whose XdataParcelPointString is still empty are outlined through
            ' MenuSettings.UncheckAspect on the same layer that receives the unmatched texts.
            For i = 0 To LTB23.Count - 1
                Dim Strx18 As Parcel = LTB23(i)

                If LTB23.Item(i).XdataParcelPointString = "" Then
                    Dim Str16 As ObjectId = MenuSettings.UncheckAspect(Strx18.AllPoints, SolutionStream.BatchBuildCommand(31064), 6, True)
                End If
            Next


            Dim mT2 As Transaction
            mT2 = myDB.TransactionManager.StartTransaction
            Using mT2
                Dim bt5 As BlockTable
                bt5 = mT2.GetObject(myDB.BlockTableId, OpenMode.ForRead)
                Dim btr4 As BlockTableRecord
                btr4 = mT2.GetObject(bt5(BlockTableRecord.ModelSpace), OpenMode.ForWrite)


                ' Unmatched texts are cloned, not moved: each copy goes on that layer with colour
                ' index 3 and is appended to model space, and the original stays as it was. All
                ' copies share one transaction, committed at the end.
                For i = 0 To mList.Count - 1
                    Dim entG7 As Entity = mT2.GetObject(mList(i), OpenMode.ForWrite)
                    Dim entG8 As MText
                    entG8 = CType(entG7.Clone, MText)
                    entG8.Layer = SolutionStream.BatchBuildCommand(31064)
                    entG8.ColorIndex = 3
                    Dim Ydbj2 As ObjectId = btr4.AppendEntity(entG8)
                    mT2.AddNewlyCreatedDBObject(entG8, True)
                Next

                mT2.Commit()
            End Using

            ' The message reports s9 (parcels that received a first text), kC17 (texts selected)
            ' and DFi0 (target objects).
            Dim ssa As DialogResult = MessageBox.Show(SolutionStream.BatchBuildCommand(31111) + s9.ToString() + SolutionStream.BatchBuildCommand(31142) + kC17.ToString() + MenuSettings.userData + SolutionStream.BatchBuildCommand(31181) + s9.ToString() + SolutionStream.BatchBuildCommand(31214) +
        DFi0.ToString + MenuSettings.userData + SolutionStream.BatchBuildCommand(31243))


        End Sub

        ''' <summary>
        ''' Alternative splitter over the same tagged ring and line list as
        ''' BatchBuildCommand(Integer, …). For each line it ranks the ring points on it by distance
        ''' from the far end and stores the rank in dictForUpdate. It then repeatedly cuts the
        ''' stretch from the first tagged point to the next point on the same line, turning the ring
        ''' round when the walk reaches the next line first or when the ranks do not pair. Each cut
        ''' stretch becomes a Parcel and is passed to MenuSettings.UncheckAspect; what remains at
        ''' the end becomes the last Parcel.
        ''' </summary>
        Private Function UncheckAspect(ByVal userData As Integer, ByVal pathDisposed As Integer, ByVal syncObjectSet As List(Of MyPoint3d), ByVal pathCache As Boolean, ByVal idPosition As List(Of MyPoint3d)) As List(Of Parcel)

            Dim ValueStack As New List(Of Parcel)
            Dim ii14 As Integer
            Dim mptMem As MyPoint3d
            For j40 = userData To pathDisposed
                Dim mPtid1 As MyPoint3d
                mPtid1 = idPosition.Item(j40)
                Dim mPtid As MyPoint3d
                Dim ObPA12 As MyPoint3d

                If mPtid1.ParentObject Is Nothing Then
                    mPtid = ObPA12
                Else
                    mPtid = mPtid1.ParentObject
                End If


                Dim L1 As New List(Of PageLoader)
                For i16 = 0 To syncObjectSet.Count - 1
                    Dim mPtid4 As MyPoint3d
                    Dim KA9 As New PageLoader
                    Dim d54 As Double
                    mPtid4 = syncObjectSet.Item(i16)
                    If WindowLayout.ChangeMethod(mPtid4, mPtid1, mPtid) = True Then 'расчитываем  init координаты
                        d54 = WindowLayout.ChangeMethod(mPtid, mPtid4)
                        KA9.Distance = d54
                        KA9.IndexN = i16
                        L1.Add(KA9)
                    End If
                Next

                L1.Sort(AddressOf DisableAspect)

                ' dictForUpdate receives each hit's rank along the line, with 0 for the hit
                ' nearest the far end.
                For i8 = 0 To L1.Count - 1
                    Dim p5 As MyPoint3d
                    p5 = syncObjectSet.Item(L1.Item(i8).IndexN)
                    p5.dictForUpdate = i8
                    syncObjectSet.Item(L1.Item(i8).IndexN) = p5
                Next

                Dim i0 As Integer
                Do
                    Dim NumSuma As Integer
                    Dim ValueStackLocal As New List(Of MyPoint3d)
                    NumSuma = BatchBuildCommand(syncObjectSet, j40)
                    i0 = UncheckAspect(syncObjectSet, j40)
                    ' When no point is left on this line, the inner loop ends; when only one is
                    ' left, it is retagged -1 and the loop ends too.
                    If NumSuma = -1 Then
                        Exit Do
                    End If
                    Dim p12 As MyPoint3d = syncObjectSet.Item(NumSuma)
                    If NumSuma = i0 Then
                        p12.ParentObject = -1

                        syncObjectSet.Item(NumSuma) = p12
                        Exit Do
                    End If
                    For i1 = NumSuma + 1 To syncObjectSet.Count - 1
                        mptMem = syncObjectSet.Item(i1)
                        If mptMem.ParentObject = j40 Then
                            Dim Numj27, Numj28 As Integer
                            Numj27 = p12.dictForUpdate  '- от какой вершины врезка новой линии
                            Numj28 = mptMem.dictForUpdate
                            ' If the smaller rank of the two hits is odd (for example ranks 1 and
                            ' 2), the ring is restarted backwards from its second-to-last point
                            ' and the search repeats. An even smaller rank, as with ranks 0 and 1
                            ' or 2 and 3, accepts the pair.
                            Numj28 = Math.Min(Numj28, Numj27)
                            If Numj28 Mod 2 = 1 Then
                                syncObjectSet = BatchBuildCommand(syncObjectSet, syncObjectSet.Count - 2, Not pathCache)
                                Continue Do
                            End If
                            mptMem.ParentObject = -1
                            syncObjectSet.Item(i1) = mptMem
                            ii14 = i1
                            Exit For
                        ElseIf mptMem.ParentObject = j40 + 1 Then
                            syncObjectSet = BatchBuildCommand(syncObjectSet, i1, Not pathCache)
                            Continue Do

                        End If
                    Next

                    p12.ParentObject = -1
                    syncObjectSet.Item(NumSuma) = p12
                    ' The stretch from NumSuma to ii14 is copied into the local piece and its
                    ' interior is removed, leaving the two ends adjacent in the ring.
                    ValueStackLocal.AddRange(syncObjectSet.GetRange(NumSuma, ii14 - NumSuma + 1))
                    syncObjectSet.RemoveRange(NumSuma + 1, ii14 - NumSuma - 1)
                    Dim u11, u12 As Boolean
                    u12 = False


                    ' Further pairs of this line's points that WindowLayout.zi accepts against
                    ' mptMem–p12 are tagged -2, and their stretches are appended to the same piece
                    ' until no pair is found.
                    Do
                        u11 = False
                        For i18 = 0 To syncObjectSet.Count - 1
                            Dim p11 As MyPoint3d
                            p11 = syncObjectSet.Item(i18)
                            If p11.ParentObject = j40 Then
                                If WindowLayout.zi(p11, mptMem, p12) = True Then
                                    If u11 = False Then
                                        NumSuma = i18
                                        u11 = True
                                    Else
                                        ii14 = i18
                                        Exit For
                                    End If
                                End If
                            End If
                        Next

                        If u11 = False Then
                            Exit Do
                        End If
                        u12 = True
                        Dim p0, p1 As MyPoint3d
                        p0 = syncObjectSet.Item(NumSuma)
                        p0.ParentObject = -2
                        syncObjectSet.Item(NumSuma) = p0
                        p1 = syncObjectSet.Item(ii14)
                        p1.ParentObject = -2
                        syncObjectSet.Item(ii14) = p1
                        ValueStackLocal.AddRange(syncObjectSet.GetRange(NumSuma, ii14 - NumSuma + 1))
                        syncObjectSet.RemoveRange(NumSuma + 1, ii14 - NumSuma - 1)
                    Loop

                    ' When extra stretches were added, the piece is stored and the ring is split
                    ' again. The line hits are sorted once more, and for each pair the ring is
                    ' restarted at the -2 end and walked up to the next point on the line. That
                    ' stretch is split recursively from the same line, and then the ring is
                    ' cleared and the method returns.
                    If u12 = True Then
                        Dim Toronto55 As ObjectId = MenuSettings.UncheckAspect(ValueStackLocal, "", 2, True)
                        Dim p4 As New Parcel
                        p4.AllPoints = ValueStackLocal
                        ValueStack.Add(p4)
                        Dim L8 As New List(Of PageLoader)
                        For i6 = 0 To syncObjectSet.Count - 1
                            If WindowLayout.ChangeMethod(syncObjectSet.Item(i6), mPtid1, mPtid) = True Then 'расчитываем  init координаты
                                Dim KA81 As New PageLoader
                                Dim d541 As Double
                                d541 = WindowLayout.ChangeMethod(mPtid, syncObjectSet.Item(i6))
                                KA81.Distance = d541
                                KA81.IndexN = i6
                                L8.Add(KA81)
                            End If
                        Next

                        L8.Sort(AddressOf FreeSymbol)

                        Dim StrP As List(Of MyPoint3d)
                        Dim StrP2 As New List(Of MyPoint3d)

                        For i9 = 0 To L8.Count \ 2 - 1
                            Dim p9, p10 As PageLoader
                            Dim i14 As Integer
                            p9 = L8.Item(2 * i9)
                            p10 = L8.Item(2 * i9 + 1)
                            i14 = p9.IndexN
                            If syncObjectSet.Item(i14).ParentObject <> -2 Then
                                i14 = p10.IndexN
                            End If

                            StrP = BatchBuildCommand(syncObjectSet, i14, True)
                            StrP.Add(StrP.Item(0))
                            ' The closed stretch is reversed when its second point is tagged -2,
                            ' so the walk below starts away from that point.
                            If StrP.Item(1).ParentObject = -2 Then
                                StrP.Reverse()
                            End If

                            StrP2 = New List(Of MyPoint3d)
                            StrP2.Add(StrP.Item(0))
                            For mp = 1 To StrP.Count - 1
                                If WindowLayout.ChangeMethod(StrP(mp), mPtid1, mPtid) = True Then

                                    StrP2.Add(StrP.Item(mp))
                                    Exit For
                                Else
                                    StrP2.Add(StrP.Item(mp))
                                End If
                            Next
                            ValueStack.AddRange(UncheckAspect(j40, pathDisposed, StrP2, pathCache, idPosition))
                        Next

                        syncObjectSet.Clear()
                        Return ValueStack

                    End If

                    Dim p3 As New Parcel
                    p3.AllPoints = ValueStackLocal
                    ValueStack.Add(p3)
                    Dim kalibr2 As ObjectId = MenuSettings.UncheckAspect(ValueStackLocal, "", 2, True)
                Loop
            Next
            ' The ring left after all lines becomes the last parcel; the list itself is stored and
            ' passed on, not a copy.
            Dim p14 As New Parcel
            p14.AllPoints = syncObjectSet
            ValueStack.Add(p14)

            Dim kalibr As ObjectId = MenuSettings.UncheckAspect(syncObjectSet, "", 2, True)

            Return ValueStack
        End Function

        ''' <summary>
        ''' Ranks each examined line's points into dictForUpdate. At the first line in
        ''' userData..pathDisposed that has a point tagged with its index, it restarts the ring at
        ''' that point and returns an empty list. Only when no line has a tagged point does the
        ''' whole ring become a single Parcel, which is passed to MenuSettings.UncheckAspect.
        ''' </summary>
        Private Function ChangeMethod(ByVal userData As Integer, ByVal pathDisposed As Integer, ByVal syncObjectSet As List(Of MyPoint3d), ByVal pathCache As Boolean, ByVal idPosition As List(Of MyPoint3d)) As List(Of Parcel)

            Dim ValueStack As New List(Of Parcel)
            For j = userData To pathDisposed
                Dim mPtid1 As MyPoint3d
                mPtid1 = idPosition.Item(j)
                Dim mPtid As MyPoint3d

                If mPtid1.ParentObject Is Nothing Then
                    mPtid = Nothing
                Else
                    mPtid = mPtid1.ParentObject
                End If


                Dim L1 As New List(Of PageLoader)
                For i = 0 To syncObjectSet.Count - 1
                    Dim mPtid4 As MyPoint3d
                    Dim KA9 As New PageLoader
                    Dim d54 As Double
                    mPtid4 = syncObjectSet.Item(i)
                    If WindowLayout.ChangeMethod(mPtid4, mPtid1, mPtid) = True Then 'расчитываем  init координаты
                        d54 = WindowLayout.ChangeMethod(mPtid, mPtid4)
                        KA9.Distance = d54
                        KA9.IndexN = i
                        L1.Add(KA9)
                    End If
                Next

                L1.Sort(AddressOf SelectPackage)

                For i = 0 To L1.Count - 1
                    Dim p5 As MyPoint3d
                    p5 = syncObjectSet.Item(L1.Item(i).IndexN)
                    p5.dictForUpdate = i
                    syncObjectSet.Item(L1.Item(i).IndexN) = p5
                Next

                ' точка входа
                Dim i8h9 As Integer

                i8h9 = BatchBuildCommand(syncObjectSet, j)

                If i8h9 <> -1 Then
                    syncObjectSet = BatchBuildCommand(syncObjectSet, i8h9, pathCache)
                    Return ValueStack

                End If

            Next

            Dim p14 As New Parcel
            p14.AllPoints = syncObjectSet
            ValueStack.Add(p14)


            Dim kalibr As ObjectId = MenuSettings.UncheckAspect(syncObjectSet, "", 2, True)


            Return ValueStack
        End Function

        ''' <summary>
        ''' Comparison for List.Sort that orders PageLoader items by ascending Distance. This
        ''' function and the eight below do the same, and each is passed separately through
        ''' AddressOf. List.Sort is not stable, so hits at equal Distance may come out in either
        ''' order.
        ''' </summary>
        Private Function BatchBuildCommand(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function

        Private Function UncheckAspect(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function

        Private Function ChangeMethod(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function
        Private Function ExitDialog(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function
        Private Function BatchBuildForm(userData As PageLoader, pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function
        Private Function DisableAspect(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function

        Private Function FreeSymbol(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function

        Private Function SelectPackage(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function

        Private Function FindActivator(ByVal userData As PageLoader, ByVal pathDisposed As PageLoader) As Integer
            Return userData.Distance.CompareTo(pathDisposed.Distance)
        End Function

#End Region

    End Module
End Namespace
