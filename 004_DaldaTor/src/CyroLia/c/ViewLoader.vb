' Computes plane bearings and turning angles from north/east coordinates, and manages arrays of
' segments, parcels and string rows. Every public member first checks NetworkToken.cp. If it is
' False, the member calls Connection.BatchBuildCommand and checks the flag again. If the flag is
' still not True, the member shows frmRegistration modally and returns -1 or sets its ByRef array
' to Nothing instead of doing the work. The angle function relies on UncheckAspect for both of its
' legs, and the parcel overloads write each processed parcel back into the caller's array.
Imports System.Math
Imports DaldaTor

Namespace CyroLia.c
 Module ViewLoader

    ''' <summary>
    ''' Returns the angle at the middle point p2 between leg p1→p2 and leg p2→p3, computed as pi
    ''' minus the change in bearing and normalized to 0..2pi. Going straight ahead gives pi, going
    ''' east then turning north gives pi/2, and going east then turning south gives 3pi/2.
    ''' </summary>
    Public Function BatchBuildCommand(north1 As Double, east1 As Double, north2 As Double, east2 As Double, north3 As Double, east3 As Double) As Double

        ' The Connection call may set NetworkToken.cp, which is why the flag is read again below
        ' instead of using an Else.
        If NetworkToken.cp = False Then
            Dim RetVal As Boolean
            RetVal = Connection.BatchBuildCommand

        End If

        If NetworkToken.cp = True Then
            Dim pi As Double
            Dim bearingOut As Double
            Dim angle As Double
            Dim bearingIn As Double
            pi = 4 * Atan(1)

            bearingIn = UncheckAspect(north1, east1, north2, east2)

            bearingOut = UncheckAspect(north2, east2, north3, east3)

            ' The two special branches differ from the general formula only by 2pi, so after
            ' normalization they give the same result. For example, bearingIn 0 and bearingOut
            ' pi/2 give 3pi - pi/2 = 5pi/2, which is reduced to pi/2 below. When both bearings are
            ' 0, this branch gives -pi, which becomes pi.
            If bearingOut = 0 Then
                angle = pi - (pi * 2 - bearingIn)
            ElseIf bearingIn = 0 Then
                angle = pi - (bearingOut - pi * 2)
            Else
                angle = pi - (bearingOut - bearingIn)
            End If

            ' Bearings lie in [0, 2pi), so the raw angle falls between -pi and 3pi, and a single
            ' add or subtract of 2pi is enough.
            If angle < 0 Then
                angle = 2 * pi + angle
            End If
            If angle > 2 * pi Then
                angle = angle - 2 * pi
            End If

            BatchBuildCommand = angle
        Else
            ' The failure value is -1, which callers can tell apart because valid angles are never
            ' negative.
            Dim frm As New frmRegistration
            Dim obj As System.Windows.Forms.DialogResult
            obj = frm.ShowDialog
            BatchBuildCommand = -1

        End If

    End Function

    ''' <summary>
    ''' Returns the direction from p1 to p2 in radians, measured counterclockwise from the positive
    ''' east axis toward north, in [0, 2pi). Coincident points, with both differences within 1e-6,
    ''' return 0, the same value as due east.
    ''' </summary>
    Public Function UncheckAspect(north1 As Double, east1 As Double, north2 As Double, east2 As Double) As Double
        Dim bearing As Double

        ' Preset so that the Exit Function for coincident points returns 0.
        UncheckAspect = 0.0#

        If NetworkToken.cp = False Then
            Dim RetVal As Boolean
            RetVal = Connection.BatchBuildCommand

        End If


        If NetworkToken.cp = True Then
            Dim dY As Double
            Dim dX As Double
            Dim vector(0 To 2) As Double
            Dim pi As Double
            pi = 4 * Atan(1)

            dY = north2 - north1
            dX = east2 - east1

            ' Handles the near-vertical case without dividing by a dX close to zero: north gives
            ' pi/2 and south gives 3pi/2.
            If Abs(dX) <= 0.000001 Then
                If dY > 0 Then bearing = pi / 2
                If dY < 0 Then bearing = 3 * pi / 2
                ' Checked after the assignments above, so a tiny dY still exits with 0 rather than
                ' pi/2 or 3pi/2.
                If Abs(dY) <= 0.000001 Then
                    Exit Function
                End If
            Else
                ' Reference angle in [0, pi/2) taken from the absolute ratio; the lines below move
                ' it into the right quadrant, and the case dX > 0, dY > 0 is left unchanged.
                ' Example: dY = 1 and dX = -1 give pi/4, then pi - pi/4 = 3pi/4.
                bearing = Atan(Abs(dY / dX))
                If dX < 0 And dY > 0 Then bearing = pi - bearing
                If dX < 0 And dY < 0 Then bearing = pi + bearing
                If dX < 0 And dY = 0 Then bearing = pi
                If dX > 0 And dY < 0 Then bearing = 2 * pi - bearing
                If dX > 0 And dY = 0 Then bearing = 0
            End If

            UncheckAspect = bearing
        Else
            ' Fallback when the flag stays False: shows the registration form modally and returns
            ' -1.
            Dim frm As New frmRegistration
            Dim obj As System.Windows.Forms.DialogResult
            obj = frm.ShowDialog
            UncheckAspect = -1

        End If
    End Function

    ''' <summary>
    ''' Appends segment to the end of the ByRef array, growing it by one element.
    ''' </summary>
    Public Sub BatchBuildCommand(ByRef segments() As TSegment1, segment As TSegment1)

        If NetworkToken.cp = False Then
            Dim RetVal As Boolean
            RetVal = Connection.BatchBuildCommand

        End If


        If NetworkToken.cp = True Then
            On Error Resume Next

            If segments.Length = 0 Then
                ' An empty array gets one slot. Otherwise, ReDim Preserve with the old Length as
                ' the new upper bound adds exactly one slot; for example, Length 3 becomes upper
                ' bound 3, which is Length 4.
                ReDim segments(0)
            Else
                ReDim Preserve segments(segments.Length)
            End If


            segments(segments.Length - 1) = segment

        Else
            Dim frm As New frmRegistration
            Dim obj As System.Windows.Forms.DialogResult
            obj = frm.ShowDialog
            segments = Nothing

        End If

    End Sub

    ''' <summary>
    ''' For each parcel that has segments, rotates MySegments until the first and last segments
    ''' differ in Variant9, but only when the parcel holds more than one Variant9 value. Then, when
    ''' resetOrder is 1, renumbers Variant7 from 0.
    ''' </summary>
    Public Sub BatchBuildCommand(ByRef parcels() As ParcelCad, resetOrder As Integer)
        If NetworkToken.cp = False Then
            Dim RetVal As Boolean
            RetVal = Connection.BatchBuildCommand

        End If


        If NetworkToken.cp = True Then
            Dim lngParcels As Long
            Dim lngSegs As Long
            Dim lngSeg As Long
            Dim blnBreak As Boolean
            Dim cParcel As ParcelCad
            Dim pSeg As TSegment1


            For lngParcels = 0 To UBound(parcels)
                blnBreak = False
                ' Works on a local copy that is stored back at the end of the iteration, so the
                ' write at the bottom must stay.
                cParcel = parcels(lngParcels)
                On Error Resume Next

                ' A UBound of -1 means an empty array. A single segment skips the break scan but
                ' can still be renumbered.
                If UBound(cParcel.MySegments) <> -1 Then
                    If UBound(cParcel.MySegments) <> 0 Then
                        ' blnBreak becomes True as soon as two neighbours differ in Variant9. If
                        ' all values are equal, no rotation could ever make the first and last
                        ' differ, so none is tried.
                        For lngSegs = 1 To UBound(cParcel.MySegments)
                            If cParcel.MySegments(lngSegs).Variant9 <> cParcel.MySegments(lngSegs - 1).Variant9 Then
                                blnBreak = True
                                Exit For
                            End If
                        Next
                    End If

                    If blnBreak = True Then
                        'logic to break polygon at segments
                        'if first segment in parcel is a break segment, move it to end
                        Do While cParcel.MySegments(0).Variant9 = cParcel.MySegments(UBound(cParcel.MySegments)).Variant9
                            ' A first segment matching the value from
                            ' SolutionStream.BatchBuildCommand(1120) rotates left to the end;
                            ' otherwise the last segment rotates right to the front. Example:
                            ' Variant9 values X, Y, X, with X not that value, take one right
                            ' rotation to give X, X, Y, and the loop stops.
                            If cParcel.MySegments(0).Variant9 = SolutionStream.BatchBuildCommand(1120) Then
                                pSeg = cParcel.MySegments(0)
                                For lngSeg = 1 To UBound(cParcel.MySegments)
                                    cParcel.MySegments(lngSeg - 1) = cParcel.MySegments(lngSeg)
                                Next
                                cParcel.MySegments(UBound(cParcel.MySegments)) = pSeg
                            Else
                                pSeg = cParcel.MySegments(UBound(cParcel.MySegments))
                                For lngSeg = UBound(cParcel.MySegments) - 1 To 0 Step -1
                                    cParcel.MySegments(lngSeg + 1) = cParcel.MySegments(lngSeg)
                                Next
                                cParcel.MySegments(0) = pSeg
                            End If
                        Loop
                    End If

                    'reset order number
                    If resetOrder = 1 Then
                        ' Variant7 becomes each segment's position after rotation.
                        For lngSegs = 0 To UBound(cParcel.MySegments)
                            cParcel.MySegments(lngSegs).Variant7 = lngSegs
                        Next
                    End If

                    parcels(lngParcels) = cParcel
                End If
            Next


        Else
            Dim frm As New frmRegistration
            Dim obj As System.Windows.Forms.DialogResult
            obj = frm.ShowDialog
            parcels = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Scans each parcel of two or more segments with a window of three consecutive segments (prev,
    ''' curr, next) that wraps past the end. Under three Variant7/Variant9 patterns it swaps curr
    ''' and next in place.
    ''' </summary>
    Public Sub BatchBuildCommand(ByRef parcels() As ParcelCad)
        If NetworkToken.cp = False Then
            Dim RetVal As Boolean
            RetVal = Connection.BatchBuildCommand

        End If


        If NetworkToken.cp = True Then
            Dim lngParcels As Long
            Dim lngSegs As Long
            Dim blnBreak As Boolean
            Dim cParcel As ParcelCad
            Dim pSeg As TSegment1


            Dim lngCurr As Long
            Dim lngPrev As Long
            Dim lngNext As Long
            Dim sSeg As TSegment1


            For lngParcels = 0 To UBound(parcels)

                blnBreak = False


                cParcel = parcels(lngParcels)
                On Error Resume Next

                If UBound(cParcel.MySegments) <> -1 AndAlso UBound(cParcel.MySegments) <> 0 Then

                    For lngSegs = 0 To UBound(cParcel.MySegments)

                        ' For the last two start positions, the window wraps to index 0. With
                        ' upper bound 4, start 3 uses 3, 4, 0 and start 4 uses 4, 0, 1. With
                        ' exactly two segments, the windows are 0, 1, 0 and 1, 0, 1.
                        If lngSegs = UBound(cParcel.MySegments) - 1 Then
                            lngPrev = lngSegs
                            lngCurr = lngSegs + 1
                            lngNext = 0
                        ElseIf lngSegs = UBound(cParcel.MySegments) Then
                            lngPrev = lngSegs
                            lngCurr = 0
                            lngNext = 1
                        Else
                            lngPrev = lngSegs
                            lngCurr = lngSegs + 1
                            lngNext = lngSegs + 2
                        End If

                        ' First rule: if all three share Variant7 and the fourth segment matches
                        ' curr in Variant9, curr and next swap. Swaps happen in place, so the
                        ' later rules in the same pass see the reordered segments.
                        If cParcel.MySegments(lngPrev).Variant7 = cParcel.MySegments(lngCurr).Variant7 And _
                            cParcel.MySegments(lngPrev).Variant7 = cParcel.MySegments(lngNext).Variant7 Then
                            sSeg = cParcel.MySegments(lngCurr)

                            ' Index of the fourth segment, with wrapping; for example, upper bound
                            ' 4 and start 2 give (4 + 1) Mod 5 = 0.
                            If lngSegs + 3 > UBound(cParcel.MySegments) Then
                                pSeg = cParcel.MySegments((lngNext + 1) Mod (UBound(cParcel.MySegments) + 1))
                            Else
                                pSeg = cParcel.MySegments(lngSegs + 3)
                            End If

                            If pSeg.Variant9 = sSeg.Variant9 Then
                                cParcel.MySegments(lngCurr) = cParcel.MySegments(lngNext)
                                cParcel.MySegments(lngNext) = sSeg
                            End If
                        End If

                        ' Second rule: if prev's Variant7 is one less than next's, prev and next
                        ' share Variant9, and curr shares next's Variant7, then curr and next swap
                        ' unconditionally.
                        If cParcel.MySegments(lngPrev).Variant7 = cParcel.MySegments(lngNext).Variant7 - 1 And _
                            cParcel.MySegments(lngPrev).Variant9 = cParcel.MySegments(lngNext).Variant9 And _
                            cParcel.MySegments(lngCurr).Variant7 = cParcel.MySegments(lngNext).Variant7 Then
                            sSeg = cParcel.MySegments(lngCurr)

                            If lngSegs + 3 > UBound(cParcel.MySegments) Then
                                pSeg = cParcel.MySegments((lngNext + 1) Mod (UBound(cParcel.MySegments) + 1))
                            Else
                                pSeg = cParcel.MySegments(lngSegs + 3)
                            End If

                            cParcel.MySegments(lngCurr) = cParcel.MySegments(lngNext)
                            cParcel.MySegments(lngNext) = sSeg
                        End If

                        ' Third rule: if curr and next share Variant7 but differ in Variant9, they
                        ' swap only when prev matches next in Variant9 and the fourth segment
                        ' matches curr in Variant9.
                        If cParcel.MySegments(lngCurr).Variant7 = cParcel.MySegments(lngNext).Variant7 And _
                            cParcel.MySegments(lngCurr).Variant9 <> cParcel.MySegments(lngNext).Variant9 Then
                            sSeg = cParcel.MySegments(lngCurr)

                            If lngSegs + 3 > UBound(cParcel.MySegments) Then
                                pSeg = cParcel.MySegments((lngNext + 1) Mod (UBound(cParcel.MySegments) + 1))
                            Else
                                pSeg = cParcel.MySegments(lngSegs + 3)
                            End If

                            If cParcel.MySegments(lngPrev).Variant9 = cParcel.MySegments(lngNext).Variant9 And _
                                cParcel.MySegments(lngCurr).Variant9 = pSeg.Variant9 Then
                                If pSeg.Variant9 = sSeg.Variant9 Then
                                    cParcel.MySegments(lngCurr) = cParcel.MySegments(lngNext)
                                    cParcel.MySegments(lngNext) = sSeg
                                    Continue For
                                End If
                            End If

                        End If
                    Next

                    parcels(lngParcels) = cParcel
                End If
            Next

        Else
            Dim frm As New frmRegistration
            Dim obj As System.Windows.Forms.DialogResult
            obj = frm.ShowDialog
            parcels = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Appends rows of seven string fields to rows(field, row): one row built from segment fields,
    ''' name and value, plus, for rowCount 2, a second row whose value column joins Variant6 to
    ''' itself with the separator from SolutionStream.BatchBuildCommand(1135).
    ''' </summary>
    Public Sub BatchBuildCommand(ByRef rows(,) As String, segment As TSegment1, name As String, rowCount As Integer, value As String)
        If NetworkToken.cp = False Then
            Dim RetVal As Boolean
            RetVal = Connection.BatchBuildCommand

        End If


        If NetworkToken.cp = True Then
            Dim lngTempCount As Long
            On Error Resume Next
            ' ReDim Preserve can change only the last dimension, so rows grow along dimension 2
            ' while the seven fields sit in dimension 1.
            If UBound(rows, 2) = -1 Then
                ReDim rows(6, 0 To rowCount - 1)
            Else
                ReDim Preserve rows(6, 0 To UBound(rows, 2) + rowCount)
            End If

            ' With rowCount 1, the main row lands on the new last index. With rowCount 2, it lands
            ' one before, leaving the last index for the second row. Example: for rowCount 2,
            ' upper bound 3 grows to 5 and rows 4 and 5 are written; for rowCount 1, it grows to 4
            ' and row 4 is written.
            lngTempCount = UBound(rows, 2)
            If rowCount = 1 Then lngTempCount = lngTempCount + 1

            ' Column layout: 0 Variant1, 1 name, 2 Variant2, 3 value, 4 Variant3, 5 Variant4, 6
            ' Variant5; segment fields that are Nothing are stored as empty strings.
            rows(0, lngTempCount - 1) = If(segment.Variant1 Is Nothing, "", segment.Variant1)
            rows(1, lngTempCount - 1) = name
            rows(2, lngTempCount - 1) = If(segment.Variant2 Is Nothing, "", segment.Variant2)
            rows(3, lngTempCount - 1) = value
            rows(4, lngTempCount - 1) = If(segment.Variant3 Is Nothing, "", segment.Variant3)
            rows(5, lngTempCount - 1) = If(segment.Variant4 Is Nothing, "", segment.Variant4)
            rows(6, lngTempCount - 1) = If(segment.Variant5 Is Nothing, "", segment.Variant5)

            If rowCount = 2 Then
                rows(0, lngTempCount) = segment.Variant1
                rows(1, lngTempCount) = name
                rows(2, lngTempCount) = segment.Variant2
                rows(3, lngTempCount) = segment.Variant6 + SolutionStream.BatchBuildCommand(1135) + segment.Variant6
                rows(4, lngTempCount) = ""
                rows(5, lngTempCount) = ""
                rows(6, lngTempCount) = ""
            End If

        Else
            Dim frm As New frmRegistration
            Dim obj As System.Windows.Forms.DialogResult
            obj = frm.ShowDialog
            rows = Nothing

        End If
    End Sub

End Module
End Namespace
