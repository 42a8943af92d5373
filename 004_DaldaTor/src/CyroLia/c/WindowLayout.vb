' Plane-geometry helpers for lines, segments and polygon areas, plus a drawing command that moves
' selected sides or vertices of a parcel polyline until its enclosed area changes by a typed
' amount. The command Sub checks registration and settings, shows frmSelectContourAreaUpdate, and
' hands the form to the ObjectId-returning overload. That overload splits the amount among the
' selected pieces and solves each share with one of two private bisection helpers, which measure
' candidate patches with the list form of UncheckAspect. Moved coordinates go back into
' CurParcel.AllPoints, then onto the existing polyline and its linked blocks, or to
' MenuSettings.UncheckAspect. The overloads share the names BatchBuildCommand, UncheckAspect and
' ChangeMethod, so argument types decide which one runs.
Imports System.Math
Imports System.Runtime.InteropServices
Imports Teigha.Geometry
Imports Teigha.DatabaseServices
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices
Imports System.Collections.Generic
Imports DaldaTor

Namespace CyroLia.c
Module WindowLayout
    ''' <summary>
    ''' Absolute lower bound on the determinant in the four-point ChangeMethod; below it the lines
    ''' count as parallel. The determinant uses unnormalised coefficients, so it grows with the
    ''' product of both segment lengths.
    ''' </summary>
    Const pathCache As Double = 0.000000000001
    ''' <summary>
    ''' Returns the 2x2 determinant of rows (asIndexAction2, jis0208) and (categoryDisplayName,
    ''' dropModeAction); for example 1, 2, 3, 4 gives 1*4 - 2*3 = -2. ChangeMethod uses it for
    ''' Cramer's rule.
    ''' </summary>
    Private Function BatchBuildCommand(ByVal asIndexAction2 As Double, ByVal jis0208 As Double, ByVal categoryDisplayName As Double, ByVal dropModeAction As Double) As Double

        Return asIndexAction2 * dropModeAction - jis0208 * categoryDisplayName

    End Function
    ''' <summary>
    ''' Intersects segment sender-idPosition with segment linestring-pathDisposed in x and y only.
    ''' Each line is written as a*x + b*y + C = 0 with (a, b) normal to its direction, so
    ''' substituting a point gives an unscaled signed side value. The segments cross only when each
    ''' one's endpoints get strictly opposite side values against the other line, and the crossing
    ''' is then interpolated along the first segment. OffsetCreate is left untouched when False is
    ''' returned.
    ''' </summary>
    Friend Function BatchBuildCommand(ByVal sender As MyPoint3d, ByVal idPosition As MyPoint3d, ByVal linestring As MyPoint3d,
                           ByVal pathDisposed As MyPoint3d, Optional ByRef OffsetCreate As MyPoint3d = Nothing) As Boolean

        Dim a1, b1, a2, b2, C1, C2, D1, D2, D3, asIndexAction3 As Double
        Dim dirline1, dirline2 As New MyPoint3d


        dirline1.x = idPosition.x - sender.x
        dirline1.y = idPosition.y - sender.y
        dirline2.x = pathDisposed.x - linestring.x
        dirline2.y = pathDisposed.y - linestring.y
        ' (-dy, dx) is perpendicular to the direction, and C1 is chosen so that sender itself
        ' evaluates to zero.
        a1 = -dirline1.y
        b1 = dirline1.x
        C1 = -(a1 * sender.x + b1 * sender.y)
        a2 = -dirline2.y
        b2 = dirline2.x
        C2 = -(a2 * linestring.x + b2 * linestring.y)

        D1 = a2 * sender.x + b2 * sender.y + C2
        D2 = a2 * idPosition.x + b2 * idPosition.y + C2
        asIndexAction3 = a1 * linestring.x + b1 * linestring.y + C1
        D3 = a1 * pathDisposed.x + b1 * pathDisposed.y + C1

        If zi(linestring, sender, idPosition) Then

            OffsetCreate = linestring

            Return True
        End If


        ' A product of zero counts as no crossing, so an end touching the other line (outside the
        ' zi case) or collinear overlap returns False.
        If D1 * D2 >= 0 Or asIndexAction3 * D3 >= 0 Then
            BatchBuildCommand = False
        Else

            Dim cl As Double

            cl = D1 / (D1 - D2)

            ' Only x and y are set on the new point.
            OffsetCreate = New MyPoint3d With {
                .x = sender.x + cl * dirline1.x,
                .y = sender.y + cl * dirline1.y
            }


            BatchBuildCommand = True
        End If
    End Function
    ''' <summary>
    ''' Signed offset between two lines, measured along the first line's unit normal. Both equations
    ''' are normalised so that each C becomes a signed distance from the origin. When the normals
    ''' point opposite ways, C2 is negated so both are measured on one normal. The result is a gap
    ''' only for parallel lines. Example: (0,0)-(1,0) and (0,3)-(1,3) give C1 = 0 and C2 = -3, so
    ''' the result is 3. A zero-length segment makes ps zero, and the Double division then yields
    ''' NaN or infinity instead of an exception.
    ''' </summary>
    Friend Function UncheckAspect(sender As MyPoint3d, idPosition As MyPoint3d, linestring As MyPoint3d, pathDisposed As MyPoint3d) As Double

        Dim ps As Double
        Dim a1, b1, a2, b2, C1, C2 As Double
        Dim dirline1, dirline2 As New MyPoint3d


        dirline1.x = idPosition.x - sender.x
        dirline1.y = idPosition.y - sender.y
        ps = Math.Sqrt(dirline1.y * dirline1.y + dirline1.x * dirline1.x)

        dirline2.x = pathDisposed.x - linestring.x
        dirline2.y = pathDisposed.y - linestring.y

        a1 = -dirline1.y
        b1 = dirline1.x

        C1 = -(a1 * sender.x + b1 * sender.y)
        a1 = a1 / ps
        b1 = b1 / ps
        C1 = C1 / ps

        ps = Math.Sqrt(dirline2.y * dirline2.y + dirline2.x * dirline2.x)
        a2 = -dirline2.y
        b2 = dirline2.x
        C2 = -(a2 * linestring.x + b2 * linestring.y)
        a2 = a2 / ps
        b2 = b2 / ps
        C2 = C2 / ps
        ' A negative dot product of the unit normals means the second segment runs against the
        ' first.
        If a1 * a2 + b1 * b2 < 0 Then
            C2 = -C2
        End If

        Return C1 - C2

    End Function

    ''' <summary>
    ''' Euclidean distance between the two points in the XY plane; z is ignored.
    ''' </summary>
    Friend Function ChangeMethod(ByVal sender As MyPoint3d, ByVal idPosition As MyPoint3d) As Double

        Return Math.Sqrt((sender.x - idPosition.x) ^ 2 + (sender.y - idPosition.y) ^ 2)

    End Function
    ''' <summary>
    ''' Perpendicular distance from sender to the infinite line through idPosition and linestring.
    ''' The normal is scaled to unit length so the line equation returns a true distance, and Abs
    ''' drops the side. Example: sender (0,5) and the line (0,0)-(10,0) give a = 0, b = 1, C = 0
    ''' after scaling, so the result is 5. Coincident idPosition and linestring give ps = 0 and a
    ''' NaN result.
    ''' </summary>
    Friend Function BatchBuildCommand(ByVal sender As MyPoint3d, ByVal idPosition As MyPoint3d, ByVal linestring As MyPoint3d) As Double
        Dim a1, b1 As Double
        Dim dirline1 As New MyPoint3d
        Dim ps, C1 As Double
        dirline1.x = linestring.x - idPosition.x
        dirline1.y = linestring.y - idPosition.y
        a1 = -dirline1.y
        b1 = dirline1.x
        ps = Math.Sqrt(a1 * a1 + b1 * b1)
        C1 = -(a1 * idPosition.x + b1 * idPosition.y)
        a1 = a1 / ps
        b1 = b1 / ps
        C1 = C1 / ps

        Return Abs(a1 * sender.x + b1 * sender.y + C1)

    End Function
    ''' <summary>
    ''' Treats the two points returned by ViewStack.BatchBuildCommand as 2D vectors. It returns True
    ''' only when their cross product is within 1e-7 of zero and their dot product is not positive,
    ''' meaning they point in opposite directions or one of them is zero. The tolerance is absolute,
    ''' so longer vectors must be closer to parallel to pass.
    ''' </summary>
    Friend Function zi(ByVal userData As MyPoint3d, ByVal userData1 As MyPoint3d, ByVal pathDisposed As MyPoint3d) As Boolean


        Dim pointAdd1 As MyPoint3d
        Dim pointAdd2 As MyPoint3d

        zi = False

        pointAdd1 = ViewStack.BatchBuildCommand(userData, userData1)

        pointAdd2 = ViewStack.BatchBuildCommand(userData, pathDisposed)

        Dim maxReplacedList As Double

        maxReplacedList = pointAdd1.x * pointAdd2.y - pointAdd1.y * pointAdd2.x


        Dim dotReplacedList As Double
        Dim distanceReplaced As Double
        distanceReplaced = 0.0000001
        If Math.Abs(maxReplacedList) > distanceReplaced Then
            zi = False
            Exit Function
        End If

        dotReplacedList = pointAdd1.x * pointAdd2.x + pointAdd1.y * pointAdd2.y
        If dotReplacedList > 0 Then
            zi = False
        Else
            zi = True
        End If
    End Function
    ''' <summary>
    ''' Returns False when the cross product of the two ViewStack.BatchBuildCommand results is
    ''' positive and True when it is zero or negative. Exactly collinear input therefore counts as
    ''' True, and no tolerance is applied, unlike zi and ChangeMethod.
    ''' </summary>
    Friend Function UncheckAspect(sender As MyPoint3d, idPosition As MyPoint3d, pathDisposed As MyPoint3d) As Boolean

        Dim pointAdd1 As MyPoint3d
        Dim pointAdd2 As MyPoint3d

        pointAdd1 = ViewStack.BatchBuildCommand(sender, idPosition)

        pointAdd2 = ViewStack.BatchBuildCommand(sender, pathDisposed)

        Dim maxReplacedList As Double

        maxReplacedList = pointAdd1.x * pointAdd2.y - pointAdd1.y * pointAdd2.x

        Dim dotReplacedList As Double
        dotReplacedList = (sender.x - idPosition.x) * (sender.y - pathDisposed.y) - (sender.y - idPosition.y) * (sender.x - pathDisposed.x)

        If maxReplacedList > 0 Then
            UncheckAspect = False

        Else
            UncheckAspect = True

        End If


    End Function


    ''' <summary>
    ''' Collinearity test without the direction check of zi: returns True whenever the cross product
    ''' of the two ViewStack.BatchBuildCommand results is within 1e-7 of zero, whatever the sign of
    ''' their dot product.
    ''' </summary>
    Friend Function ChangeMethod(ByVal sender As MyPoint3d, ByVal idPosition As MyPoint3d, ByVal pathDisposed As MyPoint3d) As Boolean

        Dim pointAdd1 As MyPoint3d
        Dim pointAdd2 As MyPoint3d

        pointAdd1 = ViewStack.BatchBuildCommand(sender, idPosition)

        pointAdd2 = ViewStack.BatchBuildCommand(sender, pathDisposed)

        Dim maxReplacedList As Double

        maxReplacedList = pointAdd1.x * pointAdd2.y - pointAdd1.y * pointAdd2.x

        Dim distanceReplaced As Double
        distanceReplaced = 0.0000001
        If Abs(maxReplacedList) > distanceReplaced Then
            ChangeMethod = False
        Else
            ChangeMethod = True
        End If


    End Function

    Friend Function UncheckAspect(sender As MyPoint3d, idPosition As MyPoint3d, linestring As MyPoint3d,
                          pathDisposed As MyPoint3d, Optional ByRef OffsetCreate As MyPoint3d = Nothing) As Boolean

        Dim a1, b1, a2, b2, C1, C2, D1, D2 As Double
        Dim dirline1, dirline2 As New MyPoint3d


        dirline1.x = idPosition.x - sender.x
        dirline1.y = idPosition.y - sender.y

        dirline2.x = pathDisposed.x - linestring.x
        dirline2.y = pathDisposed.y - linestring.y
        a1 = -dirline1.y
        b1 = dirline1.x
        C1 = -(a1 * sender.x + b1 * sender.y)
        a2 = -dirline2.y
        b2 = dirline2.x
        C2 = -(a2 * linestring.x + b2 * linestring.y)

        D1 = a2 * sender.x + b2 * sender.y + C2
        D2 = a2 * idPosition.x + b2 * idPosition.y + C2
        Dim DivReplaceThig, DivReplaceThig1 As Double

        DivReplaceThig = a1 + b1 + C1
        DivReplaceThig1 = a1 + b1 + C1
        Dim PleaceforDivReplaceThigPlus, DivReplaceThigMulD2 As Double

        DivReplaceThigMulD2 = D1 * D2
        If Abs(D2) < 0.00000001 Then
            D2 = 0
        End If
        If D1 * D2 > 0 And DivReplaceThig * DivReplaceThig1 > 0 Then
            Return False
        End If
        If DivReplaceThig1 = 0 And D2 <> 0 Then
            Return False
        End If
        If D1 - D2 = 0 Then
            Return False
        End If
        ' Fraction from sender towards idPosition at which the side value reaches zero; for
        ' example D1 = 3 and D2 = -1 give 0.75. The fraction is not clamped, so a value outside
        ' 0..1 places the point on the extension of the first segment.
        PleaceforDivReplaceThigPlus = D1 / (D1 - D2)

        OffsetCreate = New MyPoint3d With {
            .x = sender.x + PleaceforDivReplaceThigPlus * dirline1.x,
            .y = sender.y + PleaceforDivReplaceThigPlus * dirline1.y
        }
        Return True


    End Function


    ''' <summary>
    ''' Intersects the two infinite lines by Cramer's rule on a1*x + b1*y = -C1 and a2*x + b2*y =
    ''' -C2; segment ends are not checked. Example: (0,0)-(2,0) and (1,-1)-(1,1) give a1 = 0, b1 =
    ''' 2, C1 = 0, a2 = -2, b2 = 0, C2 = 2 and determinant 4, so x = -(-4)/4 = 1 and y = 0. When the
    ''' determinant is under pathCache, the function returns False and leaves OffsetCreate
    ''' unchanged.
    ''' </summary>
    Friend Function ChangeMethod(sender As MyPoint3d, idPosition As MyPoint3d, linestring As MyPoint3d,
                         pathDisposed As MyPoint3d, Optional ByRef OffsetCreate As MyPoint3d = Nothing) As Boolean

        Dim a1, b1, a2, b2, C1, C2 As Double
        Dim dirline1, dirline2 As New MyPoint3d

        dirline1.x = idPosition.x - sender.x
        dirline1.y = idPosition.y - sender.y

        dirline2.x = pathDisposed.x - linestring.x
        dirline2.y = pathDisposed.y - linestring.y
        a1 = -dirline1.y
        b1 = dirline1.x
        C1 = -(a1 * sender.x + b1 * sender.y)
        a2 = -dirline2.y
        b2 = dirline2.x
        C2 = -(a2 * linestring.x + b2 * linestring.y)
        Dim dets As Double

        dets = BatchBuildCommand(a1, b1, a2, b2)

        If Math.Abs(dets) < pathCache Then
            Return False
        End If

        OffsetCreate = New MyPoint3d

        ' The minus signs move the constants to the right-hand side: x = det[-C1 b1; -C2 b2] / det
        ' and y = det[a1 -C1; a2 -C2] / det.
        OffsetCreate.x = -BatchBuildCommand(C1, b1, C2, b2) / dets
        OffsetCreate.y = -BatchBuildCommand(a1, C1, a2, C2) / dets
        Return True

    End Function
    ''' <summary>
    ''' Command entry point. It ends after the registration dialog whatever that dialog returns, so
    ''' the user must start the command again once registered. After NetworkToken.ProcessPending,
    ''' the settings check is repeated and the command stops if it still fails. Only an OK from
    ''' frmSelectContourAreaUpdate leads to the edit, and the call always passes True, so the
    ''' existing polyline is changed in place.
    ''' </summary>
    Friend Sub BatchBuildCommand()
        If Not NetworkToken.cf.IsRegist() Then
            Dim dr As DialogResult

            dr = Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())

            Exit Sub
        End If
        Dim ReplaceSource12 As Integer

        If Not MenuSettings.BatchBuildCommand() Then

            ' An exception from the message box or the parameter dialog is swallowed, and the
            ' command continues to the second settings check.
            Try
                ReplaceSource12 = CInt(MessageBox.Show(CStr(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339)), SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk))

                If ReplaceSource12 = DialogResult.Yes Then

                    Dim dr As DialogResult

                    dr = Application.ShowModalDialog(New frmParameter)
                Else
                    Exit Sub
                End If
            Catch

            End Try

        End If

        NetworkToken.ProcessPending()

        ' The parameter dialog may have changed the settings, so the check is repeated before the
        ' area form opens.
        If Not MenuSettings.BatchBuildCommand() Then Exit Sub

        Dim form As New frmSelectContourAreaUpdate

        If Application.ShowModalDialog(form) = DialogResult.OK Then

            Dim id As ObjectId = BatchBuildCommand(form, True)

        End If

    End Sub
    ''' <summary>
    ''' With ValidRange, the selected indices are taken as a run of vertices whose connecting sides
    ''' are shifted; otherwise each selected vertex moves on its own. Results are written straight
    ''' into CurParcel.AllPoints, so a failure part way leaves earlier moves in that list.
    ''' DeleteMenuCommand is never assigned, so returning it gives the default ObjectId; only the
    ''' idPosition = False path returns an id from MenuSettings.UncheckAspect.
    ''' </summary>
    Friend Function BatchBuildCommand(ByVal dirVertex As frmSelectContourAreaUpdate, ByVal idPosition As Boolean) As ObjectId
        Dim DeleteMenuCommand As ObjectId

        If dirVertex.ValidRange Then
            ' The test reads only the first and last entries, so it detects a run from vertex 0 to
            ' the final vertex only when the list is ascending. The appended 0 makes the loop
            ' below also visit the side from the last vertex back to the first.
            If dirVertex.selectedIndices(0) = 0 And dirVertex.selectedIndices(dirVertex.selectedIndices.Count - 1) = dirVertex.CurParcel.AllPoints.Count - 1 And _
                dirVertex.selectedIndices.Count > 2 Then
                '这个多线段是闭合的
                '闭合操作，要增加重复的顶点
                dirVertex.selectedIndices.Add(0)
            End If

            Dim SetStyleUpdate As New Dictionary(Of Integer, Object())
            Dim LabStyle As Decimal = 0
            Dim LengList As New List(Of MyPoint3d)(dirVertex.CurParcel.AllPoints)
            Dim CreateMangerSubItems As MyPoint3d
            Dim sp As MyPoint3d
            ' LengList becomes a padded copy: LengList(k) is AllPoints(k - 1), and every vertex
            ' has neighbours at k - 1 and k + 1. With four vertices P0..P3 it reads P3, P0, P1,
            ' P2, P3, P0.
            LengList.Insert(0, LengList(LengList.Count - 1))
            LengList.Add(LengList(1))
            ' Each pair of consecutive selectedIndices entries is one side. Pairs that are not
            ' neighbouring vertices are skipped, so a side moves only when both its ends are selected.
            For cad As Integer = 1 To dirVertex.selectedIndices.Count - 1
                Dim bArray(2) As Object
                Dim rsdRes As New List(Of Integer)
                Dim abSub As Integer = dirVertex.selectedIndices(cad - 1) + 1
                Dim opnSub As Integer = dirVertex.selectedIndices(cad) + 1
                ' This branch handles the closing side between the first and last vertex. With
                ' four vertices, Count is 6 and the indices are 2, 1, 4, 3, that is P1, P0, P3,
                ' P2: the side P0-P3 with each end paired with its outer neighbour.
                If (abSub = 1 And opnSub = LengList.Count - 2) Or (abSub = LengList.Count - 2 And opnSub = 1) Then


                    rsdRes.Add(2)
                    rsdRes.Add(1)
                    rsdRes.Add(LengList.Count - 2)
                    rsdRes.Add(LengList.Count - 3)
                ElseIf Math.Abs(abSub - opnSub) = 1 Then
                    ' For an ordinary side in ascending order, the indices are previous vertex,
                    ' side start, side end and next vertex. Selected 1 and 2 give abSub 2 and
                    ' opnSub 3, hence indices 1, 2, 3, 4, that is P0, P1, P2, P3.
                    rsdRes.Add(abSub - 1)
                    rsdRes.Add(abSub)
                    rsdRes.Add(opnSub)
                    rsdRes.Add(opnSub + 1)

                Else
                    Continue For

                End If
                bArray(0) = rsdRes
                CreateMangerSubItems = LengList(rsdRes(1))
                ' Length of the side between the two middle points, kept as Decimal so that the
                ' weighting below is done in Decimal.
                Dim segmentLength As Decimal = CType(System.Math.Sqrt((CreateMangerSubItems.x - LengList(rsdRes(2)).x) ^ 2 + (CreateMangerSubItems.y - LengList(rsdRes(2)).y) ^ 2), Decimal)

                bArray(1) = segmentLength

                LabStyle += segmentLength

                ' Keyed by the loop counter, so keys stay unique even when the closing side
                ' repeats vertex 0.
                SetStyleUpdate.Add(cad, bArray)
            Next
            ' Only the sign of this value is used: when it is negative, the four points are
            ' reversed before the search and the two returned points are swapped back.
            Dim mk As Double = NetworkToken.cf.PolygonAreaForNumeration(New List(Of MyPoint3d)(dirVertex.CurParcel.AllPoints))

            ' The typed text, converted by NetworkToken.ChangeMethod, is the total area change to
            ' spread over all selected sides.
            Dim bigLength As Decimal = Convert.ToDecimal(NetworkToken.ChangeMethod(dirVertex.txtXmlArea.Text))

            Dim redo0 As New MyPoint3d
            Dim redo1 As New MyPoint3d

            For cad As Integer = 0 To SetStyleUpdate.Count - 1

                Dim pair As KeyValuePair(Of Integer, Object()) = SetStyleUpdate.ElementAt(cad)
                ' Each side's share of the target is proportional to its length; for example, a
                ' target of 100 over sides of length 30 and 10 gives shares 75 and 25.
                Dim result_replace As Double = CType(bigLength * pair.Value(1) / LabStyle, Double)

                Dim rsrList As List(Of Integer) = CType(pair.Value(0), List(Of Integer))
                Dim digit As New List(Of MyPoint3d)

                For Each item As Integer In rsrList

                    digit.Add(LengList.Item(item))

                Next

                If mk < 0 Then
                    digit.Reverse()
                End If
                ' The helper returns the new positions of the side's two middle points, or an
                ' empty list after it has already shown its failure message.
                Dim repasList As List(Of MyPoint3d) = BatchBuildCommand(digit, result_replace, dirVertex.CurParcel.AllPoints)

                If repasList.Count = 0 Then
                    Return DeleteMenuCommand
                End If
                ' rsrList(1) and rsrList(2) index the padded list, so 1 is subtracted for
                ' AllPoints. Only x and y are copied onto the existing vertex, so its other fields
                ' such as Objec are kept.
                redo0 = dirVertex.CurParcel.AllPoints.Item(rsrList(1) - 1)
                redo1 = dirVertex.CurParcel.AllPoints.Item(rsrList(2) - 1)

                If mk < 0 Then
                    redo0.x = repasList(1).x
                    redo0.y = repasList(1).y
                    redo1.x = repasList(0).x
                    redo1.y = repasList(0).y

                Else
                    redo0.x = repasList(0).x
                    redo0.y = repasList(0).y
                    redo1.x = repasList(1).x
                    redo1.y = repasList(1).y

                End If

                dirVertex.CurParcel.AllPoints.Item(rsrList(1) - 1) = redo0
                dirVertex.CurParcel.AllPoints.Item(rsrList(2) - 1) = redo1

                ' The padded copy is updated too, so a later side sharing this vertex starts from
                ' its moved position. Index 1 is mirrored into the last slot, which holds the
                ' first vertex again.
                LengList.Item(rsrList(1)) = redo0
                LengList.Item(rsrList(2)) = redo1
                If rsrList(1) = 1 Then LengList.Item(LengList.Count - 1) = redo0
                If rsrList(2) = 1 Then LengList.Item(LengList.Count - 1) = redo1

            Next


            Dim LabAreas As Document = Application.DocumentManager.MdiActiveDocument
            Dim bd As Database = LabAreas.Database
            Dim edu As Editor = LabAreas.Editor
            ' From here LengList refers to AllPoints itself rather than a padded copy, so loop
            ' index i matches polyline vertex i.
            LengList = dirVertex.CurParcel.AllPoints

            If idPosition Then


                ' All polyline vertex moves commit in one transaction. Each vertex's Objec is cast
                ' to the ObjectId of its linked block, which the private Sub moves in its own
                ' transaction.
                Using acTrans As Transaction = bd.TransactionManager.StartTransaction()
                    Dim spli As Polyline = CType(acTrans.GetObject(dirVertex.CurParcel.Objec, OpenMode.ForWrite), Polyline)
                    Dim i As Integer
                    For i = 0 To LengList.Count - 1
                        sp = LengList.Item(i)
                        Dim asGetItem4 As ObjectId = CType(sp.Objec, ObjectId)
                        BatchBuildCommand(asGetItem4,
                                                      LengList.Item(i))
                        ' Vertices are written by position, so polyline vertex i takes
                        ' AllPoints(i), and z is dropped.
                        spli.SetPointAt(i, New Point2d(LengList.Item(i).x, LengList.Item(i).y))
                    Next


                    acTrans.Commit()
                End Using
            Else


                ' Without the in-place flag the drawing is not touched here; the adjusted vertex
                ' list goes to MenuSettings.UncheckAspect and its ObjectId is returned.
                Return MenuSettings.UncheckAspect(dirVertex.CurParcel.AllPoints, "", 1, True)


            End If


            Return DeleteMenuCommand
        Else


            ' In vertex mode, ReplaceSource9 is padded like LengList, so a vertex at AllPoints
            ' index regn sits at regn + 1 with its neighbours at regn and regn + 2.
            Dim ReplaceSource9 As New List(Of MyPoint3d)(dirVertex.CurParcel.AllPoints)

            Dim CreateMangerReplace As MyPoint3d
            Dim AreaToPointCount3 As MyPoint3d
            Dim AreaToPointCount4 As MyPoint3d
            ReplaceSource9.Insert(0, ReplaceSource9(ReplaceSource9.Count - 1))
            ReplaceSource9.Add(ReplaceSource9(1))
            Dim stripsep As New Dictionary(Of Integer, Object())
            Dim PromptMember As Decimal
            For Each regn As Integer In dirVertex.selectedIndices
                Dim bArray(1) As Object
                Dim digit As New List(Of Integer)
                digit.Add(regn)
                digit.Add(regn + 1)
                digit.Add(regn + 2)
                bArray(0) = digit

                CreateMangerReplace = ReplaceSource9(regn)
                AreaToPointCount4 = ReplaceSource9(regn + 1)
                Dim AreaToPointCount As Decimal = CType(Math.Sqrt((CreateMangerReplace.x - AreaToPointCount4.x) ^ 2 + (CreateMangerReplace.y - AreaToPointCount4.y) ^ 2), Decimal)

                AreaToPointCount3 = ReplaceSource9(regn + 2)
                Dim newLastseparator1 As Decimal = CType(Math.Sqrt((AreaToPointCount4.x - AreaToPointCount3.x) ^ 2 + (AreaToPointCount4.y - AreaToPointCount3.y) ^ 2), Decimal)

                ' A vertex's weight is the sum of its two adjacent side lengths. Example: with
                ' four vertices and regn = 0, the triple is P3, P0, P1 and the weight is |P3P0| +
                ' |P0P1|.
                bArray(1) = AreaToPointCount + newLastseparator1
                PromptMember += bArray(1)
                ' The key is the padded index of the vertex; selecting the same vertex twice makes
                ' Dictionary.Add throw ArgumentException.
                stripsep.Add(regn + 1, bArray)
            Next

            Dim bigLength As Decimal = Convert.ToDecimal(NetworkToken.ChangeMethod(dirVertex.txtXmlArea.Text))

            ' As in side mode, a negative value reverses the three points before the search.
            Dim sp1 As Double = NetworkToken.cf.PolygonAreaForNumeration(dirVertex.CurParcel.AllPoints)
            Dim result_replace As Double
            Dim redo0 As New MyPoint3d


            For cad As Integer = 0 To stripsep.Count - 1

                Dim pair As KeyValuePair(Of Integer, Object()) = stripsep.ElementAt(cad)

                result_replace = CType(bigLength * pair.Value(1) / PromptMember, Double)

                Dim language As List(Of Integer) = CType(pair.Value(0), List(Of Integer))
                Dim digit As New List(Of MyPoint3d)

                For Each item As Integer In language

                    digit.Add(ReplaceSource9.Item(item))

                Next

                If sp1 < 0 Then

                    digit.Reverse()

                End If

                ' Searches for the new position of the middle point. ApplyAngulo and Angulo let
                ' the form fix the move direction instead of using the bisector.
                Dim repasList As List(Of MyPoint3d) = BatchBuildCommand(digit, result_replace, dirVertex.CurParcel.AllPoints, dirVertex.ApplyAngulo, dirVertex.Angulo)


                If repasList.Count = 0 Then
                    Return DeleteMenuCommand
                End If

                ' pair.Key - 1 converts the padded index back to an AllPoints index, and only x
                ' and y are replaced.
                redo0 = dirVertex.CurParcel.AllPoints.Item(pair.Key - 1)

                AreaToPointCount4 = repasList(0)
                redo0.x = AreaToPointCount4.x
                AreaToPointCount4 = repasList(0)
                redo0.y = AreaToPointCount4.y


                dirVertex.CurParcel.AllPoints.Item(pair.Key - 1) = redo0


                ' The first vertex also sits at the end of the padded list, so both copies are
                ' updated for the vertices that follow.
                If pair.Key = 1 Then ReplaceSource9.Item(ReplaceSource9.Count - 1) = redo0

                ReplaceSource9.Item(pair.Key) = redo0

            Next

            Dim LabAreas As Document = Application.DocumentManager.MdiActiveDocument
            Dim bd As Database = LabAreas.Database
            Dim edu As Editor = LabAreas.Editor
            ReplaceSource9 = dirVertex.CurParcel.AllPoints

            ' Same write-back as in side mode: each linked block is moved, then the polyline
            ' vertex, and the polyline changes are committed together.
            If idPosition Then


                Using acTrans As Transaction = bd.TransactionManager.StartTransaction()

                    Dim spli As Polyline = CType(acTrans.GetObject(dirVertex.CurParcel.Objec, OpenMode.ForWrite), Polyline)
                    Dim i As Integer
                    For i = 0 To ReplaceSource9.Count - 1
                        AreaToPointCount4 = ReplaceSource9.Item(i)
                        Dim asGetItem4 As ObjectId = CType(AreaToPointCount4.Objec, ObjectId)
                        BatchBuildCommand(asGetItem4,
                                                      ReplaceSource9.Item(i))
                        spli.SetPointAt(i, New Point2d(ReplaceSource9.Item(i).x, ReplaceSource9.Item(i).y))
                    Next


                    acTrans.Commit()
                End Using
            Else


                Return MenuSettings.UncheckAspect(dirVertex.CurParcel.AllPoints, "", 1, True)

            End If

            Return DeleteMenuCommand
        End If
    End Function

    ''' <summary>
    ''' Moves the block linked to a vertex to idPosition and rewrites two of its attributes with the
    ''' new X and Y. A null id ends the call before anything is opened. Attribute tags are compared
    ''' with two strings from SolutionStream, and other attributes are left as they are. Numbers are
    ''' written with Double.ToString, which formats with the current culture. The displacement runs
    ''' from Position to the new point at z = 0, so a block at non-zero elevation is also brought to
    ''' z = 0.
    ''' </summary>
    Private Sub BatchBuildCommand(ByVal mdObjectId As ObjectId, ByVal idPosition As MyPoint3d)

        If mdObjectId = Nothing Then
            Exit Sub
        End If


        Dim LabAreas As Document = Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = LabAreas.Database
        Dim edu As Editor = LabAreas.Editor


        Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
            ' The id must refer to a BlockReference; otherwise CType throws InvalidCastException.
            Dim acBlkRef As BlockReference = CType(acTrans.GetObject(mdObjectId, OpenMode.ForWrite), BlockReference)

            Dim entPoint As New Point3d(idPosition.x, idPosition.y, 0)
            Dim blkAttColl As AttributeCollection = acBlkRef.AttributeCollection
            Dim atRef As AttributeReference

            Dim mdObjectId1 As ObjectId
            For Each obj As Object In blkAttColl
                mdObjectId1 = CType(obj, ObjectId)
                atRef = CType(acTrans.GetObject(mdObjectId1, OpenMode.ForWrite), AttributeReference)
                If atRef.Tag = SolutionStream.BatchBuildCommand(9485) Then


                    atRef.TextString = entPoint.Coordinate(0).ToString

                End If

                If atRef.Tag = SolutionStream.BatchBuildCommand(9488) Then


                    atRef.TextString = entPoint.Coordinate(1).ToString
                End If
            Next


            '重定位属性
            Dim disArray As Matrix3d = Matrix3d.Displacement(entPoint - acBlkRef.Position)

            acBlkRef.TransformBy(disArray)

            acTrans.Commit()
        End Using

    End Sub
    ''' <summary>
    ''' Finds new positions for p1 and p2, the side between neighbours p0 and p3. The quadrilateral
    ''' swept between the old and new side must have area |pathDisposed|. p1 moves along bisector
    ''' and p2 along Wangle0, each derived from its neighbouring side through
    ''' NetworkToken.ci.BisecAngleFull. A closed-form length keeps the new far end on p2's move
    ''' line, so only p1's offset is bisected. Returns new p1 and new p2, or an empty list after a
    ''' message.
    ''' </summary>
    Private Function BatchBuildCommand(userData As List(Of MyPoint3d), pathDisposed As Double, syncObjectSet As List(Of MyPoint3d)) As List(Of MyPoint3d)
        Dim p0 As MyPoint3d
        Dim p1 As MyPoint3d
        Dim p2, p4 As MyPoint3d
        Dim p3 As MyPoint3d
        Dim NameReplaced As Integer
        Dim overwrite As Integer
        Dim newStyleIndex As Integer
        ' NameReplaced carries the sign of the target, and pathDisposed itself becomes its
        ' magnitude.
        If pathDisposed > 0 Then
            NameReplaced = 1
        Else
            NameReplaced = -1
        End If

        pathDisposed = Math.Abs(pathDisposed)
        overwrite = 1
        newStyleIndex = 2

        p0 = userData(0)
        p1 = userData(overwrite)
        p2 = userData(newStyleIndex)
        p3 = userData(3)

        Dim SpecialType As Integer
        Dim mulOverwriteCommand As List(Of MyPoint3d)
        Dim comp0, comp1, LtoolstripPropertyName As Decimal
        Dim AtoB, bisector As Decimal
        p4 = New MyPoint3d
        p4.x = p0.x
        p4.y = p1.y

        Dim CurrentOperationIndex As MyPoint3d = p4
        Dim pad0, pad1 As Decimal
        Dim ReplaceDist As Decimal
        ' The first vector passed to BisecAngleFull runs horizontally from (p0.x, p1.y) to p1, so
        ' pad1 is always 0; the second runs along the neighbouring side from p1 to p0. The result
        ' is used as an angle in radians.
        pad0 = CType(p1.x - CurrentOperationIndex.x, Decimal)
        pad1 = CType(p1.y - CurrentOperationIndex.y, Decimal)
        ReplaceDist = CType(p0.x - p1.x, Decimal)
        AtoB = CType(p0.y - p1.y, Decimal)
        bisector = NetworkToken.ci.BisecAngleFull(pad0, pad1, ReplaceDist, AtoB)
        ' For a negative target the angle is turned by π; an angle in 0..2π stays in that range.
        If NameReplaced < 0 Then
            If bisector >= Math.PI Then
                bisector = CType(bisector - Math.PI, Decimal)
            Else
                bisector = CType(bisector + Math.PI, Decimal)
            End If
        End If

        p4 = New MyPoint3d
        p4.x = p3.x
        p4.y = p2.y

        Dim Wangle0 As Decimal

        CurrentOperationIndex = p4
        pad0 = CType(p2.x - CurrentOperationIndex.x, Decimal)
        pad1 = CType(p2.y - CurrentOperationIndex.y, Decimal)
        ReplaceDist = CType(p3.x - p2.x, Decimal)
        AtoB = CType(p3.y - p2.y, Decimal)
        Wangle0 = NetworkToken.ci.BisecAngleFull(pad0, pad1, ReplaceDist, AtoB)
        If NameReplaced < 0 Then
            If Wangle0 >= Math.PI Then
                Wangle0 = CType(Wangle0 - Math.PI, Decimal)
            Else
                Wangle0 = CType(Wangle0 + Math.PI, Decimal)
            End If
        End If

        Dim cos0, comp8 As Decimal

        cos0 = Cos(Wangle0)
        comp8 = Sin(Wangle0)

        ' Probes one unit from p2 along the signed direction; if PointInPolygon accepts that
        ' point, the direction is turned by π. A positive target thus moves the end away from what
        ' PointInPolygon calls inside, and a negative target moves it towards it.
        If NetworkToken.cf.PointInPolygon(syncObjectSet.ToArray, p2.x + NameReplaced * cos0, p2.y + NameReplaced * comp8) Then

            If Wangle0 >= Math.PI Then
                Wangle0 = CType(Wangle0 - Math.PI, Decimal)
            Else
                Wangle0 = CType(Wangle0 + Math.PI, Decimal)
            End If

            cos0 = Cos(Wangle0)
            comp8 = Sin(Wangle0)

        End If

        comp1 = Cos(bisector)
        LtoolstripPropertyName = Sin(bisector)

        If NetworkToken.cf.PointInPolygon(syncObjectSet.ToArray, p1.x + NameReplaced * comp1, p1.y + NameReplaced * LtoolstripPropertyName) Then
            If bisector >= Math.PI Then
                bisector = CType(bisector - Math.PI, Decimal)
            Else
                bisector = CType(bisector + Math.PI, Decimal)
            End If

            comp1 = Cos(bisector)
            LtoolstripPropertyName = Sin(bisector)
        End If

        ' comp0 is again measured from a horizontal reference, and its cosine and sine give the
        ' direction of the new side from the moved p1.
        p4 = New MyPoint3d
        p4.x = p2.x
        p4.y = p1.y

        CurrentOperationIndex = p4
        pad0 = CType(p1.x - CurrentOperationIndex.x, Decimal)
        pad1 = CType(p1.y - CurrentOperationIndex.y, Decimal)
        ReplaceDist = CType(p2.x - p1.x, Decimal)
        AtoB = CType(p2.y - p1.y, Decimal)
        comp0 = NetworkToken.ci.BisecAngleFull(pad0, pad1, ReplaceDist, AtoB)
        Dim Langle, Langle0 As Decimal

        Langle0 = Cos(comp0)
        Langle = Sin(comp0)

        SpecialType = 1


        Dim LtoolInt As Decimal

        ' Let t be how far p1 moves along bisector, u = (cos bisector, sin bisector), s =
        ' (Langle0, Langle) and w = Wangle0. Requiring p1 + t*u + L*s to lie on p2's move line and
        ' dividing by cos w gives L*(sin s - cos s*tan w) = (p1.x - p2.x)*tan w + p2.y - p1.y +
        ' t*(cos bisector*tan w - sin bisector). These two lines hold the constant and the t
        ' coefficient of that right side.
        LtoolInt = CType(p2.y + (p1.x - p2.x) * comp8 / cos0 - p1.y, Decimal)
        Dim LtoolstripPropertyType As Decimal
        LtoolstripPropertyType = CType(comp1 * comp8 / cos0 - LtoolstripPropertyName, Decimal)
        Dim StartOperations As Boolean
        Dim mulSeprate As Decimal

        StartOperations = True


        ' StartOperations is True on entry, so the loop applies the divisor once and leaves.
        ' mulSeprate = cos w/(cos w*sin s - cos s*sin w) equals 1/(sin s - cos s*tan w), which
        ' completes L(t) = LtoolInt + LtoolstripPropertyType*t.
        Do While True

            mulSeprate = CType(cos0 / (cos0 * Langle - Langle0 * comp8), Decimal)
            LtoolInt *= mulSeprate
            LtoolstripPropertyType *= mulSeprate
            If StartOperations Then
                Exit Do
            End If

            If Not NetworkToken.cf.PointInPolygon(syncObjectSet.ToArray, p1.x + (LtoolInt + LtoolstripPropertyType) * Langle0, p1.y + (LtoolInt + LtoolstripPropertyType) * Langle) Then
                Exit Do
            End If

            If comp0 >= Math.PI Then
                comp0 = CType(comp0 - Math.PI, Decimal)
            Else
                comp0 = CType(comp0 + Math.PI, Decimal)
            End If

            Langle0 = Cos(comp0)
            Langle = Sin(comp0)

            StartOperations = False

        Loop

        ' Bisection on t starts at t = |target| with step |target| and halves the step each round,
        ' so t can only reach values strictly between 0 and 2*|target|. For a parallel move the
        ' patch area is about side length times t, so a side much shorter than 0.5 cannot reach
        ' its share.
        Dim halfStep As Decimal = CType(pathDisposed, Decimal)
        Dim stepCount As Integer = 0
        Dim offsetLength As Decimal = halfStep
        Dim bin19, bin54 As MyPoint3d
        Dim bin37 As Decimal
        Dim len53 As Double

        Do While True

            ' The candidate patch is old p1, moved p1, moved p2, old p2. Its shoelace area is
            ' compared with the target in absolute value, so the winding of the four points does
            ' not matter.
            mulOverwriteCommand = New List(Of MyPoint3d)
            mulOverwriteCommand.Add(p1)

            bin19 = New MyPoint3d
            bin19.x = p1.x + CType(offsetLength * comp1, Double)
            bin19.y = p1.y + CType(offsetLength * LtoolstripPropertyName, Double)
            mulOverwriteCommand.Add(bin19)

            bin37 = LtoolInt + LtoolstripPropertyType * offsetLength

            bin54 = New MyPoint3d
            bin54.x = bin19.x + CType(bin37 * Langle0, Double)
            bin54.y = bin19.y + CType(bin37 * Langle, Double)
            mulOverwriteCommand.Add(bin54)

            mulOverwriteCommand.Add(p2)

            len53 = UncheckAspect(mulOverwriteCommand)
            ' The candidate is accepted within 1e-4 of the target, unless p1's path p1-bin19
            ' crosses p2's path bin54-p2. That case is reported and returns an empty list.
            If Math.Abs(pathDisposed - Math.Abs(len53)) < 0.0001 Then

                Dim pSeparate As New List(Of MyPoint3d)

                If BatchBuildCommand(mulOverwriteCommand(0), mulOverwriteCommand(1), mulOverwriteCommand(2), mulOverwriteCommand(3)) Then
                    Dim msgboxResult As DialogResult
                    msgboxResult = MessageBox.Show(SolutionStream.BatchBuildCommand(31403))
                    Return New List(Of MyPoint3d)
                End If

                pSeparate.Add(mulOverwriteCommand(1))
                pSeparate.Add(mulOverwriteCommand(2))

                Return pSeparate

            End If

            halfStep /= 2

            ' Too much area, or crossing paths, shrinks t; too little area grows it. Example with
            ' target 100: t = 100 giving area 250 moves to t = 50, and if that gives 80 the next
            ' try is t = 75.
            If pathDisposed < Math.Abs(len53) Or BatchBuildCommand(mulOverwriteCommand(0), mulOverwriteCommand(1), mulOverwriteCommand(2), mulOverwriteCommand(3)) Then
                offsetLength -= SpecialType * halfStep
            Else
                offsetLength += SpecialType * halfStep
            End If

            stepCount += 1
            ' Gives up after 150 rounds, or when the Decimal step has been halved to zero, showing
            ' the same message as the crossing case.
            If halfStep = 0 Or stepCount > 150 Then
                SpecialType = -SpecialType

                Dim msgboxResult As DialogResult
                msgboxResult = MessageBox.Show(SolutionStream.BatchBuildCommand(31403))
                Return New List(Of MyPoint3d)
            End If
        Loop

    End Function
    ''' <summary>
    ''' Vertex-move counterpart: finds a new position for p1 so the patch formed by the new point,
    ''' p2, p1 and p0 matches the target. The direction is Angulo when the Boolean is set, otherwise
    ''' NetworkToken.ci.BisecAngle of the incoming and outgoing sides. It is then oriented by the
    ''' target's sign and a one-unit PointInPolygon probe, as in the side helper. The Boolean
    ''' parameter shadows the module constant pathCache here. Returns a one-point list, or an empty
    ''' list after a message.
    ''' </summary>
    Private Function BatchBuildCommand(userData As List(Of MyPoint3d), pathDisposed As Double, syncObjectSet As List(Of MyPoint3d), pathCache As Boolean, idPosition As Double) As List(Of MyPoint3d)
        Dim p0 As MyPoint3d
        Dim p1 As MyPoint3d
        Dim p2 As MyPoint3d
        Dim angle3 As Double
        Dim NameReplaced As Integer
        If pathDisposed > 0 Then
            NameReplaced = 1
        Else
            NameReplaced = -1
        End If
        p0 = userData(0)
        p1 = userData(1)
        p2 = userData(2)
        If pathCache = True Then
            angle3 = idPosition
        Else
            Dim mulOverwriteCommand As Double = (p1.x - p0.x)
            Dim len6 As Double = (p1.y - p0.y)
            Dim redo As Double = (p2.x - p1.x)
            Dim redo0 As Double = (p2.y - p1.y)
            angle3 = NetworkToken.ci.BisecAngle(mulOverwriteCommand, len6, redo, redo0)
        End If

        If NameReplaced < 0 Then
            If angle3 >= Math.PI Then
                angle3 = angle3 - Math.PI
            Else
                angle3 = angle3 + Math.PI
            End If
        End If


        If NetworkToken.cf.PointInPolygon(syncObjectSet.ToArray, p1.x + NameReplaced * Math.Cos(angle3), p1.y + NameReplaced * Math.Sin(angle3)) Then
            If angle3 >= Math.PI Then
                angle3 = angle3 - Math.PI
            Else
                angle3 = angle3 + Math.PI
            End If

        End If
        ' pathpas1 starts as |target| and serves as the bisection step; pCheckPoint is the signed
        ' distance from p1 along angle3 and also starts at |target|.
        Dim pathpas1 As Double = NameReplaced * pathDisposed

        Dim pCheckPoint As Double = pathpas1
        Dim resultAttach As List(Of MyPoint3d)
        Dim mulLineAddGroup As Integer = 0
        Do While True

            Dim Count4 As MyPoint3d
            Dim pointResult2 As New List(Of MyPoint3d)
            Dim len27 As Double
            Count4 = New MyPoint3d
            Count4.x = p1.x + pCheckPoint * Math.Cos(angle3)
            Count4.y = p1.y + pCheckPoint * Math.Sin(angle3)
            pointResult2.Add(Count4)

            pointResult2.Add(p2)
            pointResult2.Add(p1)
            pointResult2.Add(p0)
            len27 = UncheckAspect(pointResult2)

            pathpas1 /= 2

            ' Unlike the side helper, this compares the signed shoelace result; multiplying both
            ' sides by NameReplaced makes a negative target behave like a positive one. Example: a
            ' target of 10 with a patch of 4 at the current distance increases the distance by the
            ' halved step.
            If NameReplaced * pathDisposed > NameReplaced * len27 Then
                pCheckPoint += pathpas1
            Else
                pCheckPoint -= pathpas1
            End If
            mulLineAddGroup += 1


            resultAttach = New List(Of MyPoint3d)
            ' The tolerance test runs after the distance has been updated, but it returns Count4,
            ' the point that was actually measured.
            If Math.Abs(NameReplaced * pathDisposed - NameReplaced * len27) < 0.0001 Then
                resultAttach.Add(Count4)
                Return resultAttach
            End If
            ' Gives up after 1000 rounds, or when the Double step reaches zero, and then returns
            ' the empty list.
            If mulLineAddGroup > 1000 Or pathpas1 = 0 Then
                Dim msgboxResult As DialogResult
                msgboxResult = MessageBox.Show(SolutionStream.BatchBuildCommand(31403))


                Return resultAttach

            End If
        Loop

    End Function
    ''' <summary>
    ''' Signed shoelace area of the closed polygon: sums x(i)*(y(i-1) - y(i+1)) with wrap-around
    ''' neighbours and halves the total. With this sign convention, counter-clockwise outlines are
    ''' negative; the unit square (0,0), (1,0), (1,1), (0,1) gives (0 - 1 - 1 + 0)/2 = -1. An empty
    ''' list returns 0, and a one-point list throws because index 0 reads item 1.
    ''' </summary>
    Friend Function UncheckAspect(userData As List(Of MyPoint3d)) As Double
        UncheckAspect = 0.0
        Dim msgboxResult As Double
        For index = 0 To userData.Count - 1
            If index = 0 Then
                msgboxResult += userData.Item(index).x * (userData.Item(userData.Count - 1).y - userData.Item(index + 1).y)
            ElseIf index = userData.Count - 1 Then
                msgboxResult += userData.Item(index).x * (userData.Item(index - 1).y - userData.Item(0).y)
            Else
                msgboxResult += userData.Item(index).x * (userData.Item(index - 1).y - userData.Item(index + 1).y)
            End If
        Next

        UncheckAspect = msgboxResult / 2
    End Function

End Module
End Namespace
