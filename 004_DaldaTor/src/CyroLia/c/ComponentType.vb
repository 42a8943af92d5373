' Finds where the boundary points of one parcel coincide with points of other parcels and records
' each finding as a new TSegment1 appended to userData(0).MySegments. Each point of pathDisposed
' is compared against every point of every parcel in syncObjectSet, in x, y and Z. Every
' coincident point pair produces one segment holding both parcels' Objec entries. A point with no
' counterpart gets a segment with only its own parcel's data. The loop stops early whenever
' ConnectionDictionary.UserExited becomes True, leaving the segments already added in place.
Imports DaldaTor
Namespace CyroLia.c
Module ComponentType
    Public Sub BatchBuildCommand(ByRef userData() As ParcelCad, ByVal pathDisposed As Parcel1, ByVal syncObjectSet As List(Of Parcel1))
        Dim coord2Dict As MyPoint3d
        ' Per-axis match tolerance: x values of 10.000 and 10.004 differ by 0.004 and match, while
        ' 10.000 and 10.006 do not; all three axes must be within it.
        Dim wxnId As Double = 0.005
        Dim intValue As Integer
        Dim segm1Dict As Boolean
        Dim rbfNet4 As Integer
        Dim mReg As Integer
        Dim segm2Dict As Parcel1
        Dim coord1Dict As MyPoint3d
        segm2Dict = New Parcel1

        segm2Dict = pathDisposed
        ' CadNumb is set before the exit check, so it is written even when the user has already
        ' exited and no segments are added.
        userData(0).CadNumb = segm2Dict.Objec(1)
        If ConnectionDictionary.UserExited = True Then Exit Sub
        For intValue = 0 To segm2Dict.AllPoints.Count - 1
            coord1Dict = segm2Dict.AllPoints(intValue)
            segm1Dict = False
            If ConnectionDictionary.UserExited = True Then Exit Sub
            Dim Geometry3D As Parcel1
            For mReg = 0 To syncObjectSet.Count - 1
                Geometry3D = syncObjectSet(mReg)
                If Not Geometry3D.Objec Is Nothing And Not Geometry3D.AllPoints Is Nothing Then
                    For rbfNet4 = 0 To Geometry3D.AllPoints.Count - 1
                        coord2Dict = Geometry3D.AllPoints(rbfNet4)
                        If Math.Abs(coord1Dict.x - coord2Dict.x) < wxnId Then
                            If Math.Abs(coord1Dict.y - coord2Dict.y) < wxnId Then
                                If Math.Abs(coord1Dict.Z - coord2Dict.Z) < wxnId Then
                                    On Error Resume Next
                                    ' One segment is added per matching point pair, so a point
                                    ' that coincides with points in two neighbouring parcels, or
                                    ' twice in one parcel, yields several segments. On Error
                                    ' Resume Next lets a failing assignment skip to the next
                                    ' statement instead of aborting the whole scan.
                                    NetworkToken.cj.addSegmToList(userData(0).MySegments, New TSegment1)
                                    userData(0).MySegments(userData(0).MySegments.Length - 1).Variant1 = segm2Dict.Objec(0)
                                    userData(0).MySegments(userData(0).MySegments.Length - 1).Variant2 = segm2Dict.Objec(2)
                                    userData(0).MySegments(userData(0).MySegments.Length - 1).Variant3 = Geometry3D.Objec(0)
                                    userData(0).MySegments(userData(0).MySegments.Length - 1).Variant4 = Geometry3D.Objec(1)
                                    userData(0).MySegments(userData(0).MySegments.Length - 1).Variant5 = Geometry3D.Objec(2)
                                    userData(0).MySegments(userData(0).MySegments.Length - 1).Variant6 = coord1Dict.number
                                    ' Variant7 is the point's position and Variant8 the last valid
                                    ' position: for a parcel of 4 points, Variant7 runs 0 to 3
                                    ' while Variant8 stays 3.
                                    userData(0).MySegments(userData(0).MySegments.Length - 1).Variant7 = intValue
                                    userData(0).MySegments(userData(0).MySegments.Length - 1).Variant8 = segm2Dict.AllPoints.Count - 1
                                    ' The label ends with the 1-based position of the neighbouring
                                    ' parcel in syncObjectSet, so a match in syncObjectSet(2)
                                    ' gives a suffix of "3".
                                    userData(0).MySegments(userData(0).MySegments.Length - 1).Variant9 = SolutionStream.BatchBuildCommand(16590) & (mReg + 1).ToString
                                    segm1Dict = True
                                End If
                            End If
                        End If
                    Next rbfNet4
                End If
            Next mReg
            ' segm1Dict was reset to False for this point and set only on a match, so this branch
            ' records a point with no counterpart, leaving the neighbour fields Variant3 to
            ' Variant5 unset.
            If segm1Dict = False Then
                On Error Resume Next
                NetworkToken.cj.addSegmToList(userData(0).MySegments, New TSegment1)
                userData(0).MySegments(userData(0).MySegments.Length - 1).Variant6 = coord1Dict.number
                userData(0).MySegments(userData(0).MySegments.Length - 1).Variant1 = segm2Dict.Objec(0)
                userData(0).MySegments(userData(0).MySegments.Length - 1).Variant2 = segm2Dict.Objec(2)
                userData(0).MySegments(userData(0).MySegments.Length - 1).Variant9 = SolutionStream.BatchBuildCommand(1120)
                userData(0).MySegments(userData(0).MySegments.Length - 1).Variant7 = intValue
                userData(0).MySegments(userData(0).MySegments.Length - 1).Variant8 = segm2Dict.AllPoints.Count - 1
            End If
        Next intValue
    End Sub
End Module
End Namespace
