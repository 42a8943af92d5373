' Builds Parcel1 records from drawing object ids and searches them by 2D point proximity. The
' first overload turns each ObjectId into a parcel whose vertices are flattened to Z = 0,
' de-duplicated and, where possible, replaced by matching points from a shared point list.
' Point-lookup overloads return the index of a point near a target. Parcel-lookup overloads return
' parcels with the same KadNumb that touch a given parcel, using yj to avoid duplicates. A final
' overload flattens parcels back into one point list. The lookup overloads first check cp, calling
' Connection.BatchBuildCommand when it is False, and show frmRegistration instead of searching if
' cp is still False.
Imports DaldaTor
Namespace CyroLia.c
Module FunctionResolver
    ''' <summary>
    ''' Produces one Parcel1 per id, in the order of userData; pathDisposed is the pool of existing
    ''' points whose instances, numbers included, are reused for matching vertices.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As List(Of Teigha.DatabaseServices.ObjectId), ByVal pathDisposed As List(Of MyPoint3d)) As List(Of Parcel1)
        Dim listReturn As New List(Of Parcel1)
        Dim frmReg As Long = 0
        Dim zn20 As Long = 0
        Dim wxnId As Long

        For frmReg = 0 To userData.Count - 1
            Dim listCoord2 As New List(Of Object)
            Dim prcel1 As New Parcel1
            Dim object3 As Teigha.DatabaseServices.ObjectId
            Dim coordList As New List(Of MyPoint3d)
            Dim pm1Dict As New List(Of MyPoint3d)
            Dim tdnf4 As New List(Of Integer)
            Dim allMeshPoints1 As List(Of Object)
            allMeshPoints1 = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), userData(frmReg), tdnf4, listCoord2)
            ' The parent object is kept only when listCoord2 has an eighth item containing a
            ' specific text; otherwise every vertex of this parcel gets ObjectId.Null as parent,
            ' which affects the parent-aware lookups below.
            If listCoord2.Count > 7 Then
                If listCoord2.Item(7).ToString.Contains(SolutionStream.BatchBuildCommand(598)) = True Then
                    object3 = userData(frmReg)
                Else
                    object3 = Teigha.DatabaseServices.ObjectId.Null
                End If
            Else
                object3 = Teigha.DatabaseServices.ObjectId.Null
            End If
            pm1Dict = MenuSettings.BatchBuildCommand(userData(frmReg), "", False, 0)

            Dim zn13 As Long

            wxnId = pm1Dict.Count - 1
            coordList.Clear()
            For zn13 = 0 To wxnId
                Dim coord2 As New MyPoint3d
                zn20 += 1
                coord2.x = pm1Dict(zn13).x
                coord2.y = pm1Dict(zn13).y
                ' Z is forced to 0, so later comparisons on these points are effectively
                ' two-dimensional.
                coord2.Z = 0
                coord2.ParentObject = object3
                Dim intValue As Long = cf.IndexPointWithParent(coordList, coord2)
                ' A vertex already present in coordList is skipped, so a closed outline whose last
                ' vertex repeats the first keeps it only once.
                If intValue = -1 Then
                    Try
                        ' When the lookup into pathDisposed returns -1, pathDisposed(-1) throws
                        ' ArgumentOutOfRangeException, so the Catch is the not-found path: the new
                        ' point is added with a fixed label as its number instead of an existing
                        ' point.
                        intValue = cf.IndexPointWithParent(pathDisposed, coord2)
                        coordList.Add(pathDisposed(intValue))
                    Catch
                        coord2.number = SolutionStream.BatchBuildCommand(16559)
                        coordList.Add(coord2)
                    End Try
                End If
            Next zn13
            coordList = New List(Of MyPoint3d)(coordList)
            MenuHelper.BatchBuildCommand(coordList, userData(frmReg))
            prcel1.AllPoints = coordList
            ' KadNumb stays unset when listCoord2 has eight or fewer items, which makes the
            ' parcel-lookup overloads compare against an empty value.
            If listCoord2.Count > 7 Then prcel1.KadNumb = listCoord2.Item(7)
            prcel1.Objec = userData(frmReg)
            listReturn.Add(prcel1)
        Next frmReg

        Return listReturn
    End Function

    ''' <summary>
    ''' Returns the index of the first point whose x0/y0 lie within 0.05 of the target's x/y, or -1
    ''' for an empty list or no match. For a target at (100.00, 50.00), a point with x0 100.04 and
    ''' y0 49.97 matches; Z is ignored.
    ''' </summary>
    Friend Function BatchBuildCommand(ByVal userData As List(Of MyPoint3d),
                               ByVal pathDisposed As MyPoint3d) As Long
        ' cp is tested again after Connection.BatchBuildCommand, so the search runs only if that
        ' call has left it True.
        If cp = False Then

            Connection.BatchBuildCommand()
        End If

        If cp = True Then

            Dim zn15 As Double = 0.05
            Dim frmReg As Long

            Dim mylng_idx2 As Long = -1

            On Error Resume Next
            With userData
                If .count = 0 Then
                    BatchBuildCommand = mylng_idx2
                    Exit Function
                End If
                For frmReg = 0 To userData.Count - 1
                    If Math.Abs(pathDisposed.x - userData(frmReg).x0) < zn15 And Math.Abs(pathDisposed.y - userData(frmReg).y0) < zn15 Then
                        BatchBuildCommand = frmReg
                        Exit Function
                    End If
                Next frmReg

            End With
            BatchBuildCommand = mylng_idx2

        Else
            ' Without cp set, no search is made: the dialog is shown modally, its result is not
            ' used, and -1 is returned.
            Dim frmReg As New frmRegistration
            Dim dr1 As DialogResult = frmReg.ShowDialog()
            BatchBuildCommand = -1
        End If
    End Function
    ''' <summary>
    ''' Same search and result as the point-lookup BatchBuildCommand overload, also comparing the
    ''' target's x/y with the list points' x0/y0.
    ''' </summary>
    Friend Function UncheckAspect(ByVal userData As List(Of MyPoint3d),
                               ByVal pathDisposed As MyPoint3d) As Long
        If cp = False Then

            Connection.BatchBuildCommand()
        End If

        If cp = True Then

            Dim zn15 As Double = 0.05
            Dim frmReg As Long

            Dim mylng_idx2 As Long = -1

            On Error Resume Next
            With userData
                If .count = 0 Then
                    UncheckAspect = mylng_idx2
                    Exit Function
                End If
                For frmReg = 0 To userData.Count - 1
                    If Math.Abs(pathDisposed.x - userData(frmReg).x0) < zn15 And Math.Abs(pathDisposed.y - userData(frmReg).y0) < zn15 Then
                        UncheckAspect = frmReg
                        Exit Function
                    End If
                Next frmReg

            End With
            UncheckAspect = mylng_idx2

        Else
            Dim frmReg As New frmRegistration
            Dim dr1 As DialogResult = frmReg.ShowDialog()
            UncheckAspect = -1
        End If

    End Function

    ''' <summary>
    ''' Collects parcels from userData that share pathDisposed's KadNumb and have at least one point
    ''' whose x/y lie within 0.05 of some pathDisposed point's x0/y0. Results appear in order of
    ''' first discovery. An empty userData gives an empty list, and the unregistered branch gives
    ''' Nothing.
    ''' </summary>
    Friend Function BatchBuildCommand(ByVal userData As List(Of Parcel1),
                               ByVal pathDisposed As Parcel1) As List(Of Parcel1)
        If cp = False Then

            Connection.BatchBuildCommand()
        End If

        If cp = True Then
            Dim pm1Dict As New List(Of Parcel1)
            Dim zn15 As Double = 0.05
            Dim frmReg As Long
            Dim dcnTr As Integer
            Dim icnInd As Integer

            On Error Resume Next
            Dim coord1Dict As MyPoint3d
            Dim segm1Dict As MyPoint3d
            With userData
                If .count = 0 Then
                    BatchBuildCommand = pm1Dict
                    Exit Function
                End If
                For dcnTr = 0 To pathDisposed.AllPoints.Count - 1
                    coord1Dict = pathDisposed.AllPoints(dcnTr)
                    For frmReg = 0 To userData.Count - 1
                        If userData(frmReg).KadNumb = pathDisposed.KadNumb Then
                            For icnInd = 0 To userData(frmReg).AllPoints.Count - 1
                                segm1Dict = userData(frmReg).AllPoints(icnInd)
                                If Math.Abs(coord1Dict.x0 - segm1Dict.x) < zn15 And Math.Abs(coord1Dict.y0 - segm1Dict.y) < zn15 Then
                                    ' Exit For leaves only the candidate's point loop once the
                                    ' parcel is handled, whether it was just added or was already
                                    ' present, and the search continues with the next candidate.
                                    If Not yj(pm1Dict, userData(frmReg)) Then
                                        pm1Dict.Add(userData(frmReg))
                                        Exit For
                                    Else
                                        Exit For
                                    End If
                                End If
                            Next icnInd

                        End If
                    Next frmReg
                Next dcnTr

            End With
            BatchBuildCommand = pm1Dict

        Else
            Dim frmReg As New frmRegistration
            Dim dr1 As DialogResult = frmReg.ShowDialog()
            BatchBuildCommand = Nothing
        End If
    End Function
    ''' <summary>
    ''' Mirrors the parcel-lookup BatchBuildCommand overload, but with the coordinates swapped:
    ''' pathDisposed points' x/y are compared with candidate points' x0/y0, so the two give
    ''' different results when x/y and x0/y0 differ.
    ''' </summary>
    Friend Function UncheckAspect(ByVal userData As List(Of Parcel1),
                               ByVal pathDisposed As Parcel1) As List(Of Parcel1)
        If cp = False Then

            Connection.BatchBuildCommand()
        End If

        If cp = True Then
            Dim pm1Dict As New List(Of Parcel1)
            Dim zn15 As Double = 0.05
            Dim frmReg As Long
            Dim dcnTr As Integer
            Dim icnInd As Integer

            On Error Resume Next
            Dim coord1Dict As MyPoint3d
            Dim segm1Dict As MyPoint3d
            With userData
                If .count = 0 Then
                    UncheckAspect = pm1Dict
                    Exit Function
                End If
                For dcnTr = 0 To pathDisposed.AllPoints.Count - 1
                    coord1Dict = pathDisposed.AllPoints(dcnTr)
                    For frmReg = 0 To userData.Count - 1
                        If userData(frmReg).KadNumb = pathDisposed.KadNumb Then
                            For icnInd = 0 To userData(frmReg).AllPoints.Count - 1
                                segm1Dict = userData(frmReg).AllPoints(icnInd)
                                If Math.Abs(coord1Dict.x - segm1Dict.x0) < zn15 And Math.Abs(coord1Dict.y - segm1Dict.y0) < zn15 Then
                                    If Not yj(pm1Dict, userData(frmReg)) Then
                                        pm1Dict.Add(userData(frmReg))
                                        Exit For
                                    Else
                                        Exit For
                                    End If
                                End If
                            Next icnInd

                        End If
                    Next frmReg
                Next dcnTr

            End With
            UncheckAspect = pm1Dict

        Else
            Dim frmReg As New frmRegistration
            Dim dr1 As DialogResult = frmReg.ShowDialog()
            UncheckAspect = Nothing
        End If
    End Function
    ''' <summary>
    ''' Linear membership test: True as soon as any parcel in userData has an Objec equal to
    ''' pathDisposed.Objec, False for an empty list.
    ''' </summary>
    Friend Function yj(ByVal userData As List(Of Parcel1),
                       ByVal pathDisposed As Parcel1) As Boolean
        Dim lng11 As Integer

        For lng11 = 0 To userData.Count - 1
            If userData(lng11).Objec = pathDisposed.Objec Then
                Return True
            End If
        Next lng11

        Return False

    End Function

    ''' <summary>
    ''' Concatenates the points of all parcels in list order, skipping points whose number contains
    ''' a specific label. There is no de-duplication, so a point shared by two parcels appears once
    ''' per parcel.
    ''' </summary>
    Friend Function BatchBuildCommand(ByVal userData As List(Of Parcel1)) As List(Of MyPoint3d)

        Dim listCoord As New List(Of MyPoint3d)
        Dim lng11 As Integer

        For lng11 = 0 To userData.Count - 1
            Dim pn4Dict As Parcel1 = userData(lng11)
            Dim coord As Integer
            For coord = 0 To pn4Dict.AllPoints.Count - 1
                Dim coord2Dict As MyPoint3d = pn4Dict.AllPoints(coord)
                If coord2Dict.number.Contains(SolutionStream.BatchBuildCommand(3104)) = False Then
                    listCoord.Add(coord2Dict)
                End If
            Next coord
        Next lng11

        Return listCoord

    End Function

End Module
End Namespace
