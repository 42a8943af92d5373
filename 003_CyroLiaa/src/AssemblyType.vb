' Reshapes a drawing outline so that selected sections take on target areas, using the
' plane-geometry helpers defined alongside. The command routine checks preconditions, opens
' frmSelectContourAreaUpdate and calls the reshape function. That function pads a copy of the
' outline, groups its indices into edge sections of four points or corner sections of three, and
' gives each a target from the form's value, its length and the total length. Shift routines move
' points until OrderBookmark(cData) measures the target. Moved points go to
' connector.TargetWindowSite and the padded copy; after the section loop the polyline and its
' linked block references are written, or a preview is returned.
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Module AssemblyType
    Private Const lockInitialized As Double = 1.0E-12

    '''<summary>
    ''' Returns the 2x2 determinant a*d - b*c
    '''</summary>
    Private Function ReduceProject(ByVal a As Double, ByVal b As Double, ByVal c As Double, ByVal d As Double) As Double
        ' Used by the line-intersection routine as the determinant of the 2x2 system, for example
        ' a=1, b=2, c=3, d=4 gives 4 - 6 = -2; a zero result means the two coefficient rows are
        ' parallel.
        Return a * d - b * c
    End Function

    ''' <summary>
    ''' Attempts to find the intersection of the segments (o -> x) and (y -> as)
    ''' </summary>
    ''' <param name="by">Intersection point</param>
    ''' <returns>Returns true if the segments intersect</returns>
    Friend Function ReduceProject(o As FormSerializer, x As FormSerializer, y As FormSerializer, [as] As FormSerializer, Optional ByRef [by] As FormSerializer = Nothing) As Boolean
        ' p1vec and p2vec are the direction vectors of the two segments, the first end point
        ' subtracted from the second, and every line equation below is built from them.
        Dim p1vec As New FormSerializer With {
                .lockInitialized = x.lockInitialized - o.lockInitialized,
                .windowCollection = x.windowCollection - o.windowCollection
        }
        Dim p2vec As New FormSerializer With {
                .lockInitialized = [as].lockInitialized - y.lockInitialized,
                .windowCollection = [as].windowCollection - y.windowCollection
        }

        ' (a, b, c) are the coefficients of the implicit line a*X + b*Y + c = 0 through o and x:
        ' (a, b) is (-dy, dx), a normal to p1vec, and c is chosen so that o satisfies the
        ' equation. For o=(0,0), x=(2,0) this gives a=0, b=2, c=0.
        Dim a As Double = -p1vec.windowCollection
        Dim b As Double = p1vec.lockInitialized
        Dim c As Double = -(a * o.lockInitialized + b * o.windowCollection)
        ' (f, g, e) are built the same way for the line through y and as, so the two lines can be
        ' evaluated at each other's end points.
        Dim f As Double = -p2vec.windowCollection
        Dim g As Double = p2vec.lockInitialized
        Dim e As Double = -(f * y.lockInitialized + g * y.windowCollection)
        ' a2d and n0 put o and x into the second line's equation; their signs show which side of
        ' line y->as each end of the first segment lies on. They are scaled by the length of the
        ' normal, so only their signs and ratio are used.
        Dim a2d As Double = f * o.lockInitialized + g * o.windowCollection + e
        Dim n0 As Double = f * x.lockInitialized + g * x.windowCollection + e
        ' v2d and v1d are the mirror test: y and as put into the first line's equation, showing on
        ' which side of line o->x the second segment's ends lie.
        Dim v2d As Double = a * y.lockInitialized + b * y.windowCollection + c
        Dim v1d As Double = a * [as].lockInitialized + b * [as].windowCollection + c

        ' The three-point test runs before the side tests. PointAndVectorAreCollinear(y, o, x) is
        ' called with y as the shared point; when it passes, y itself is handed back through by
        ' and the method returns before p is computed.
        If PointAndVectorAreCollinear(y, o, x) Then
            [by] = y
            Return SolutionSite.ReduceProject(117172) <> 0
        End If

        ' No valid intersection within the segments
        If (If(Not (a2d * n0 >= SolutionSite.aaa(117176)), 1, 0) = SolutionSite.ReduceProject(117184)) Or (If(Not (v2d * v1d >= SolutionSite.aaa(117188)), 1, 0) = SolutionSite.ReduceProject(117196)) Then
            ' This exit is taken when either product falls on the rejected side of its threshold.
            ' a2d*n0 tells whether o and x lie on opposite sides of line y->as, and v2d*v1d tells
            ' the same for y and as against line o->x, so both must pass for the point to be
            ' computed.
            Return SolutionSite.ReduceProject(117200) <> 0
        End If

        ' p is the fraction along o->x where the signed value reaches zero, interpolated between
        ' a2d at o (p=0) and n0 at x (p=1). For example a2d=2, n0=-6 gives p = 2/8 = 0.25; the
        ' denominator is nonzero whenever a2d and n0 have opposite signs.
        Dim p As Double = a2d / (a2d - n0)

        ' The point is o plus p times p1vec, so a p between 0 and 1 places it on segment o->x.
        [by] = New FormSerializer With {
                .lockInitialized = o.lockInitialized + p * p1vec.lockInitialized,
                .windowCollection = o.windowCollection + p * p1vec.windowCollection
        }

        Return SolutionSite.ReduceProject(117204) <> 0
    End Function

    ''' <summary>
    ''' Returns the difference of the normalized offsets of the lines (o -> x) and (y -> as)
    ''' </summary>
    Friend Function OrderBookmark(o As FormSerializer, x As FormSerializer, y As FormSerializer, [as] As FormSerializer) As Double
        ' Both lines are put into implicit form as in the intersection routines; the normal of
        ' each is then rescaled so that their constant terms can be compared.
        Dim p1 As New FormSerializer With {
                .lockInitialized = x.lockInitialized - o.lockInitialized,
                .windowCollection = x.windowCollection - o.windowCollection
        }
        Dim p2 As New FormSerializer With {
                .lockInitialized = [as].lockInitialized - y.lockInitialized,
                .windowCollection = [as].windowCollection - y.windowCollection
        }

        Dim a1 As Double = -p1.windowCollection
        Dim b1 As Double = p1.lockInitialized
        ' denom1 is derived from a1*a1 + b1*b1, the squared length of the normal (-dy, dx). All
        ' three coefficients are divided by it on the line after c1 is formed, so c1 is scaled
        ' together with the normal.
        Dim denom1 As Double = NodeInvoker.ReduceProject(a1 * a1 + b1 * b1)
        Dim c1 As Double = -(a1 * o.lockInitialized + b1 * o.windowCollection)
        a1 /= denom1 : b1 /= denom1 : c1 /= denom1
        Dim a2 As Double = -p2.windowCollection
        Dim b2 As Double = p2.lockInitialized
        Dim denom2 As Double = NodeInvoker.ReduceProject(a2 * a2 + b2 * b2)
        Dim c2 As Double = -(a2 * y.lockInitialized + b2 * y.windowCollection)
        a2 /= denom2 : b2 /= denom2 : c2 /= denom2
        ' Only the two scaled constant terms are compared. For horizontal lines through (0,1) and
        ' (0,3), each with direction (1,0), the unscaled values are c1 = -1 and c2 = -3, so the
        ' result is the signed gap between the lines as the scaling leaves it.
        Return c1 - c2
    End Function

    ''' <summary>
    ''' Returns the distance between the two points
    ''' </summary>
    Friend Function UnregisterProject(o As FormSerializer, x As FormSerializer) As Double
        ' 2D distance (not concerned with z)
        Return NodeInvoker.ReduceProject(ActionStack.ReduceProject(o.lockInitialized - x.lockInitialized, SolutionSite.aaa(117208)) + ActionStack.ReduceProject(o.windowCollection - x.windowCollection, SolutionSite.aaa(117216)))
    End Function

    ''' <summary>
    ''' Returns the perpendicular distance from point o to the line through x and y
    ''' </summary>
    Friend Function ReduceProject(o As FormSerializer, x As FormSerializer, y As FormSerializer) As Double
        ' p2p1 is the direction from x to y; its normal (a, b) = (-dy, dx) and the constant c
        ' define the line through x and y that o is measured against.
        Dim p2p1 As New FormSerializer With {
                .lockInitialized = y.lockInitialized - x.lockInitialized,
                .windowCollection = y.windowCollection - x.windowCollection
        }
        Dim a As Double = -p2p1.windowCollection
        Dim b As Double = p2p1.lockInitialized
        ' length is derived from a*a + b*b and divides all three coefficients before o is
        ' substituted. When x equals y, a and b are both zero, so the result then rests on what
        ' the helpers return for zero.
        Dim length As Double = NodeInvoker.ReduceProject(a * a + b * b)
        Dim c As Double = -(a * x.lockInitialized + b * x.windowCollection)
        a /= length : b /= length : c /= length
        ' Substituting o into the scaled equation gives a signed value, and
        ' EditorSerializer.ReduceProject of it is the distance reported. Example: x=(0,0),
        ' y=(4,0), o=(1,3) gives a=0, b=4, c=0 and an unscaled value of 12; with length taken as
        ' the norm 4 this becomes the perpendicular distance 3.
        Return EditorSerializer.ReduceProject(a * o.lockInitialized + b * o.windowCollection + c)
    End Function

    ''' <summary>
    ''' Three-point test used by the segment-intersection routine with that routine's y as o. u and
    ''' v come from NodeInfo.ReduceProject on (o, x) and (o, y); a cross product above tolerance
    ''' exits early, otherwise the sign of the dot product picks the result.
    ''' </summary>
    Friend Function PointAndVectorAreCollinear(o As FormSerializer, x As FormSerializer, y As FormSerializer) As Boolean
        Dim u As FormSerializer = NodeInfo.ReduceProject(o, x)
        Dim v As FormSerializer = NodeInfo.ReduceProject(o, y)
        Dim tolerance As Double
        ' product is first the 2D cross product of u and v, which is zero for parallel vectors:
        ' u=(1,0), v=(2,0) gives 0, while u=(1,0), v=(0,1) gives 1.
        Dim product As Double = u.lockInitialized * v.windowCollection - u.windowCollection * v.lockInitialized
        tolerance = SolutionSite.aaa(117224)
        ' A cross product whose magnitude exceeds tolerance means the three points are not on one
        ' line, so the method returns before the dot-product test.
        If EditorSerializer.ReduceProject(product) > tolerance Then
            Return SolutionSite.ReduceProject(117232) <> 0
        End If

        ' With the points in line, the dot product separates same-direction from
        ' opposite-direction: u=(1,0), v=(2,0) gives 2, and v=(-1,0) gives -1. Which of the two
        ' returns below is taken depends on which side of the threshold it falls.
        product = u.lockInitialized * v.lockInitialized + u.windowCollection * v.windowCollection
        If product > SolutionSite.aaa(117236) Then
            Return SolutionSite.ReduceProject(117244) <> 0
        End If

        Return SolutionSite.ReduceProject(117248) <> 0
    End Function

    ''' <summary>
    ''' Tests the sign of the cross product of (o -> x) and (o -> y)
    ''' </summary>
    Friend Function OrderBookmark(o As FormSerializer, x As FormSerializer, y As FormSerializer) As Boolean
        Dim u As FormSerializer = NodeInfo.ReduceProject(o, x)
        Dim v As FormSerializer = NodeInfo.ReduceProject(o, y)
        ' cross is u.first*v.second - u.second*v.first; for u=(1,0), v=(0,1) it is 1, and swapping
        ' u and v gives -1, so its sign shows the turning direction from u to v.
        Dim cross As Double = u.lockInitialized * v.windowCollection - u.windowCollection * v.lockInitialized
        Dim dot As Double = (o.lockInitialized - x.lockInitialized) * (o.windowCollection - y.windowCollection) - (o.windowCollection - x.windowCollection) * (o.lockInitialized - y.lockInitialized)
        ' Only cross decides the result: a value above the threshold takes the first return, and a
        ' value exactly at the threshold takes the second.
        If cross > SolutionSite.aaa(117252) Then Return SolutionSite.ReduceProject(117260) <> 0
        Return SolutionSite.ReduceProject(117264) <> 0
    End Function

    ''' <summary>
    ''' Tests whether (o -> x) and (o -> y) are collinear
    ''' </summary>
    Friend Function UnregisterProject(o As FormSerializer, x As FormSerializer, y As FormSerializer) As Boolean
        Dim u As FormSerializer = NodeInfo.ReduceProject(o, x)
        Dim v As FormSerializer = NodeInfo.ReduceProject(o, y)
        Dim tolerance As Double
        ' This is the same cross product as the orientation test, but it is compared by magnitude,
        ' so both turning directions are treated alike and only near-zero values reach the final
        ' return.
        Dim cross As Double = u.lockInitialized * v.windowCollection - u.windowCollection * v.lockInitialized
        tolerance = SolutionSite.aaa(117268)
        If EditorSerializer.ReduceProject(cross) > tolerance Then Return SolutionSite.ReduceProject(117276) <> 0
        Return SolutionSite.ReduceProject(117280) <> 0
    End Function

    ''' <summary>
    ''' Attempts to find the intersection of the segments (o -> x) and (y -> as)
    ''' </summary>
    ''' <param name="by">Intersection point</param>
    Friend Function OrderBookmark(o As FormSerializer, x As FormSerializer, y As FormSerializer, [as] As FormSerializer, Optional ByRef [by] As FormSerializer = Nothing) As Boolean
        ' Direction vectors of both segments: a1, b1, c1 describe the line o->x built from p1p2,
        ' and a2, b2, c2 describe the line y->as built from p3p4, in the same way as the other
        ' intersection routines.
        Dim p1p2 As New FormSerializer With {
                .lockInitialized = x.lockInitialized - o.lockInitialized,
                .windowCollection = x.windowCollection - o.windowCollection
        }
        Dim p3p4 As New FormSerializer With {
                .lockInitialized = [as].lockInitialized - y.lockInitialized,
                .windowCollection = [as].windowCollection - y.windowCollection
        }

        Dim a1 As Double = -p1p2.windowCollection
        Dim b1 As Double = p1p2.lockInitialized
        Dim c1 As Double = -(a1 * o.lockInitialized + b1 * o.windowCollection)
        Dim a2 As Double = -p3p4.windowCollection
        Dim b2 As Double = p3p4.lockInitialized
        Dim c2 As Double = -(a2 * y.lockInitialized + b2 * y.windowCollection)
        ' distance2 and distance1 are the second line's equation evaluated at o and x without
        ' normalisation, signed scaled distances of the first segment's ends from line y->as.
        ' Example: y=(0,0), as=(0,2) gives a2=-2, b2=0, c2=0; then o=(-1,1) gives 2 and x=(3,1)
        ' gives -6.
        Dim distance2 As Double = a2 * o.lockInitialized + b2 * o.windowCollection + c2
        Dim distance1 As Double = a2 * x.lockInitialized + b2 * x.windowCollection + c2
        Dim denom1 As Double = a1 + b1 + c1
        Dim denom2 As Double = a1 + b1 + c1

        Dim product As Double = distance2 * distance1
        ' A distance1 smaller in magnitude than the threshold is replaced by a fixed value from
        ' SolutionSite before the sign tests. An end point x that lies almost on the second line
        ' is therefore handled by the same rule every time.
        If EditorSerializer.ReduceProject(distance1) < SolutionSite.aaa(117284) Then distance1 = SolutionSite.aaa(117292)

        ' The early return needs both products above their thresholds. VB's And does not
        ' short-circuit, so distance2*distance1 and denom1*denom2 are both evaluated on every
        ' call.
        If distance2 * distance1 > SolutionSite.aaa(117300) And denom1 * denom2 > SolutionSite.aaa(117308) Then Return SolutionSite.ReduceProject(117316) <> 0
        If denom2 = SolutionSite.aaa(117320) And If(distance1 = SolutionSite.aaa(117328), 1, 0) = SolutionSite.ReduceProject(117336) Then
            Return SolutionSite.ReduceProject(117340) <> 0
        End If

        ' This guards the denominator of f: when distance2 equals distance1, segment o->x runs
        ' parallel to line y->as and no single crossing exists, so the method returns before
        ' dividing.
        If distance2 - distance1 = SolutionSite.aaa(117344) Then Return SolutionSite.ReduceProject(117352) <> 0
        ' f is the fraction along o->x where the interpolated signed distance reaches zero; with
        ' the example above, f = 2 / (2 + 6) = 0.25.
        Dim f As Double = distance2 / (distance2 - distance1)

        ' by is o plus f times p1p2; continuing the example, p1p2 = (4,0), so by = (-1,1) +
        ' 0.25*(4,0) = (0,1), which lies on the line X = 0.
        [by] = New FormSerializer With {
                .lockInitialized = o.lockInitialized + f * p1p2.lockInitialized,
                .windowCollection = o.windowCollection + f * p1p2.windowCollection
        }
        Return SolutionSite.ReduceProject(117356) <> 0
    End Function

    ''' <summary>
    ''' Attempts to find the intersection of the lines (o -> x) and (y -> as)
    ''' </summary>
    ''' <param name="by">Intersection point</param>
    ''' <returns>Returns true if the point is found</returns>
    Friend Function UnregisterProject(o As FormSerializer, x As FormSerializer, y As FormSerializer, [as] As FormSerializer, Optional ByRef [by] As FormSerializer = Nothing) As Boolean
        ' Both lines go into implicit form, and the system a1*X + b1*Y = -c1, a2*X + b2*Y = -c2 is
        ' solved by Cramer's rule using the determinant helper. The lines are treated as infinite,
        ' so the point may lie outside either segment.
        Dim p1p2 As New FormSerializer With {
                .lockInitialized = x.lockInitialized - o.lockInitialized,
                .windowCollection = x.windowCollection - o.windowCollection
        }
        Dim p3p4 As New FormSerializer With {
                .lockInitialized = [as].lockInitialized - y.lockInitialized,
                .windowCollection = [as].windowCollection - y.windowCollection
        }

        Dim a1 As Double = -p1p2.windowCollection
        Dim b1 As Double = p1p2.lockInitialized
        Dim c1 As Double = -(a1 * o.lockInitialized + b1 * o.windowCollection)
        Dim a2 As Double = -p3p4.windowCollection
        Dim b2 As Double = p3p4.lockInitialized
        Dim c2 As Double = -(a2 * y.lockInitialized + b2 * y.windowCollection)
        ' denom is a1*b2 - b1*a2, which is zero when the two normals are parallel, that is, when
        ' the lines are parallel or the same.
        Dim denom As Double = ReduceProject(a1, b1, a2, b2)

        ' A near-zero determinant returns before by is assigned, so a caller-supplied variable
        ' keeps whatever value it held.
        If EditorSerializer.ReduceProject(denom) < SolutionSite.aaa(117360) Then Return SolutionSite.ReduceProject(117368) <> 0
        [by] = New FormSerializer()
        ' X = -(c1*b2 - b1*c2)/denom and Y = -(a1*c2 - c1*a2)/denom. Example: o=(0,0), x=(2,2),
        ' y=(0,2), as=(2,0) gives a1=-2, b1=2, c1=0, a2=2, b2=2, c2=-4 and denom=-8, so X = -8/-8
        ' = 1 and Y = 1, the point where the diagonals cross.
        [by].lockInitialized = -ReduceProject(c1, b1, c2, b2) / denom
        [by].windowCollection = -ReduceProject(a1, c1, a2, c2) / denom

        Return SolutionSite.ReduceProject(117372) <> 0
    End Function

    ''' <summary>
    ''' Entry routine for the reshape command. It runs its steps in a fixed order: a check through
    ''' Builder.fe.ReduceProject, then MenuInfo.ReduceProject with an optional ProjectService
    ''' dialog, Builder.acm, a second MenuInfo check, and finally the form and the reshape.
    ''' </summary>
    Friend Sub ReduceProject()
        ' When this check fails, the text from Builder.fe.aan() is handed to
        ' DeploymentEventArgs.ReduceProject and the routine stops before any form is shown.
        If Not Builder.fe.ReduceProject() Then
            Dim accountResult As DialogResult = DeploymentEventArgs.ReduceProject(Builder.fe.aan())
            Return
        End If
        Dim layout As frmSelectContourAreaUpdate
        ' When MenuInfo.ReduceProject() is false, the user is asked through
        ' TreeNodeConverter.ReduceProject with a message built from VectorDesigner strings and
        ' MenuInfo.lockInitialized. Any answer other than the accepted one ends the routine; the
        ' accepted one opens a ProjectService dialog.
        If Not MenuInfo.ReduceProject() Then
            Try
                Dim answer As Integer = CInt(TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(15247), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14960))), VectorDesigner.ReduceProject(13914), CType(SolutionSite.ReduceProject(117376), MessageBoxButtons), CType(SolutionSite.ReduceProject(117380), MessageBoxIcon)))
                If answer <> SolutionSite.ReduceProject(117384) Then
                    Return
                End If
                Dim projectResult As DialogResult = DeploymentEventArgs.ReduceProject(New ProjectService())
            Catch exp As Exception
                ' An exception from the prompt or the dialog goes to WindowManager.ReduceProject,
                ' and TemplateSite.ReduceProject is called. Execution then continues to
                ' Builder.acm rather than returning.
                WindowManager.ReduceProject(exp)
                TemplateSite.ReduceProject()
            End Try
        End If
        ' Builder.acm runs on every path that reaches here. MenuInfo.ReduceProject() is then
        ' checked again, so the form opens only once that check passes, for example after the
        ' ProjectService dialog.
        Builder.acm()
        If Not MenuInfo.ReduceProject() Then
            Return
        End If

        ' A new form instance is shown each time. The reshape runs only when the form's result
        ' matches a SolutionSite value, with the commit argument also taken from SolutionSite.
        layout = New frmSelectContourAreaUpdate()
        If CInt(DeploymentEventArgs.ReduceProject(layout)) = SolutionSite.ReduceProject(117388) Then
            Dim nodeId As ObjectId = ReduceProject(layout, SolutionSite.ReduceProject(117392) <> 0)
        End If
    End Sub

    ''' <summary>
    ''' Reshapes the outline held in connector.TargetWindowSite. connector.isCancelWindowMoved chooses sections built from edges
    ''' (four points each) or from corners (three points each). Returns Nothing as soon as any
    ''' section fails to shift. With commit off, it returns the result of MenuInfo.OrderBookmark
    ''' instead of writing.
    ''' </summary>
    Friend Function ReduceProject(connector As frmSelectContourAreaUpdate, commit As Boolean) As ObjectId
        ' vertexPoint is a single Point2d reused across the commit loops:
        ' ActivatorTable.ReduceProject fills it for each vertex before it is written into the
        ' polyline.
        Dim vertexPoint As Point2d
        ' Both branches follow the same shape: pad a copy of the outline, group its indices into
        ' sections with a length each, turn each section's share of the target into a shift, write
        ' the moved points back, and then commit or preview.
        If connector.isCancelWindowMoved Then
            ' In edge mode, when the first selection entry equals a fixed index, the last equals
            ' the outline's point count minus a fixed offset, and the list is longer than a
            ' minimum, one more entry is appended. This lets a pair that spans the last and first
            ' vertices be formed below.
            If ComponentSet.ReduceProject(connector.LineCollection, SolutionSite.ReduceProject(117396)) = SolutionSite.ReduceProject(117400) And ComponentSet.ReduceProject(connector.LineCollection, ProjectSerializer.ReduceProject(connector.LineCollection) - SolutionSite.ReduceProject(117404)) = MenuItemTable.ReduceProject(connector.TargetWindowSite.ReduceProject()) - SolutionSite.ReduceProject(117408) And ProjectSerializer.ReduceProject(connector.LineCollection) > SolutionSite.ReduceProject(117412) Then
                ClientScope.ReduceProject(connector.LineCollection, SolutionSite.ReduceProject(117416))
            End If
            ' edges maps a LineCollection position to an entry array holding the section's path
            ' indices and its length. The second loop reads it back by position with ElementAt, so
            ' its enumeration order is the processing order.
            Dim edges As Dictionary(Of Integer, Object()) = DriveQueueDatabaseLayout.ReduceProject()
            ' totalLength accumulates, in Decimal, the length of every section that gets an entry;
            ' each section's target is later computed from depth, its own length and this total.
            Dim totalLength As Decimal = 0D
            Dim path As List(Of FormSerializer) = PathCollection.ReduceProject(connector.TargetWindowSite.ReduceProject())
            ' A copy of an end point is added at each end of path, so section index arithmetic can
            ' reach across the closing vertex. As a result, indices into path are offset from
            ' indices into connector.TargetWindowSite, as the writes below show.
            NodeResolverDatabaseLayout.ReduceProject(path, SolutionSite.ReduceProject(117420), AssistantEventArgs.ReduceProject(path, MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(117424)))
            QueueContext.ReduceProject(path, AssistantEventArgs.ReduceProject(path, SolutionSite.ReduceProject(117428)))
            ' Each step pairs the LineCollection entry one offset back with the entry at index, so
            ' the loop starts past the first element.
            For index As Integer = SolutionSite.ReduceProject(117432) To ProjectSerializer.ReduceProject(connector.LineCollection) - SolutionSite.ReduceProject(117436) Step SolutionSite.ReduceProject(117540)
                Dim entry As Object() = New Object(SolutionSite.ReduceProject(117440) - 1) {}
                Dim contentPaths As List(Of Integer) = ProjectAttribute.ReduceProject()
                ' Adding the padding offset turns outline indices into path indices, because path
                ' has an extra point in front.
                Dim firstIndex As Integer = ComponentSet.ReduceProject(connector.LineCollection, index - SolutionSite.ReduceProject(117444)) + SolutionSite.ReduceProject(117448)
                Dim secondIndex As Integer = ComponentSet.ReduceProject(connector.LineCollection, index) + SolutionSite.ReduceProject(117452)
                ' The wrap case is recognised in either order, first-to-last or last-to-first of
                ' path. Its four indices are fixed positions near both ends, so the closing edge
                ' gets neighbours on both sides.
                If (firstIndex = SolutionSite.ReduceProject(117456) And secondIndex = MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(117460)) Or (firstIndex = MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(117464) And secondIndex = SolutionSite.ReduceProject(117468)) Then
                    ' The edge wraps around the closing vertex
                    ClientScope.ReduceProject(contentPaths, SolutionSite.ReduceProject(117472))
                    ClientScope.ReduceProject(contentPaths, SolutionSite.ReduceProject(117476))
                    ClientScope.ReduceProject(contentPaths, MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(117480))
                    ClientScope.ReduceProject(contentPaths, MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(117484))
                Else
                    ' A non-wrapping pair is used only when its indices differ by the expected
                    ' gap. Other pairs are skipped without an entry in edges and add nothing to
                    ' totalLength.
                    If RegistryScope.ReduceProject(firstIndex - secondIndex) <> SolutionSite.ReduceProject(117488) Then
                        Continue For
                    End If
                    ' The four indices are the point before the edge, the edge's two ends and the
                    ' point after, so the shift routine can see the neighbouring sides. The
                    ' padding lets firstIndex - offset and secondIndex + offset reach past the
                    ' outline's ends.
                    ClientScope.ReduceProject(contentPaths, firstIndex - SolutionSite.ReduceProject(117492))
                    ClientScope.ReduceProject(contentPaths, firstIndex)
                    ClientScope.ReduceProject(contentPaths, secondIndex)
                    ClientScope.ReduceProject(contentPaths, secondIndex + SolutionSite.ReduceProject(117496))
                End If
                entry(SolutionSite.ReduceProject(117500)) = contentPaths
                ' The section length is measured between the two path points whose indices sit at
                ' fixed positions in contentPaths. It uses ActionStack.ReduceProject on each
                ' coordinate difference and NodeInvoker.ReduceProject on the sum, the same form as
                ' the point-distance helper.
                Dim segmentLength As Decimal = CDec(NodeInvoker.ReduceProject(ActionStack.ReduceProject(AssistantEventArgs.ReduceProject(path, ComponentSet.ReduceProject(contentPaths, SolutionSite.ReduceProject(117504))).lockInitialized - AssistantEventArgs.ReduceProject(path, ComponentSet.ReduceProject(contentPaths, SolutionSite.ReduceProject(117508))).lockInitialized, SolutionSite.aaa(117512)) + ActionStack.ReduceProject(AssistantEventArgs.ReduceProject(path, ComponentSet.ReduceProject(contentPaths, SolutionSite.ReduceProject(117520))).windowCollection - AssistantEventArgs.ReduceProject(path, ComponentSet.ReduceProject(contentPaths, SolutionSite.ReduceProject(117524))).windowCollection, SolutionSite.aaa(117528))))
                entry(SolutionSite.ReduceProject(117536)) = segmentLength
                totalLength = PathList.ReduceProject(totalLength, segmentLength)
                ' Keying the entry by index lets the later loop still tell which selection pair
                ' each section came from.
                PcitureProviderDatabaseLayout.ReduceProject(edges, index, entry)
            Next index

            ' orientation is taken from a fresh copy of the outline. Its sign decides whether each
            ' section's points go through ConditionSettings.ReduceProject, and which positions of
            ' the shifted result become the start and end.
            Dim orientation As Double = Builder.fe.aap(PathCollection.ReduceProject(connector.TargetWindowSite.ReduceProject()))
            ' depth is derived from the text of connector.txtXmlArea through
            ' Builder.UnregisterProject and converted to Decimal; it is the same for every
            ' section.
            Dim depth As Decimal = DeploymentManagerDatabaseLayout.ReduceProject(Builder.UnregisterProject(ControlSet.ReduceProject(connector.txtXmlArea)))

            ' Sections are handled one at a time in the dictionary's order, and each reads path as
            ' updated by the sections before it.
            For position As Integer = SolutionSite.ReduceProject(117544) To ContextContextDatabaseLayout.ReduceProject(edges) - SolutionSite.ReduceProject(117548) Step SolutionSite.ReduceProject(117652)
                Dim element As KeyValuePair(Of Integer, Object()) = edges.ElementAt(position)
                ' value is the section's target, built from depth, the length stored in its entry
                ' and totalLength. Its sign is what the shift routine reads as the direction to
                ' move.
                Dim value As Double = IconSite.ReduceProject(DeploymentConverter.ReduceProject(DomainDesigner.ReduceProject(depth, NetworkServiceDatabaseLayout.ReduceProject(element)(SolutionSite.ReduceProject(117552))), totalLength))
                Dim lst As List(Of Integer) = CType(NetworkServiceDatabaseLayout.ReduceProject(element)(SolutionSite.ReduceProject(117556)), List(Of Integer))
                Dim sectionPoints As List(Of FormSerializer) = SelectionToken.ReduceProject()
                For Each pointIndex As Integer In lst
                    QueueContext.ReduceProject(sectionPoints, AssistantEventArgs.ReduceProject(path, pointIndex))
                Next pointIndex
                ' When orientation is below the threshold, sectionPoints is passed through
                ' ConditionSettings.ReduceProject before shifting. The branch that reads shifted
                ' below uses the matching positions for that case.
                If orientation < SolutionSite.aaa(117560) Then ConditionSettings.ReduceProject(sectionPoints)
                ' The outline list is passed as innerP, which the shift routine probes against
                ' when choosing which way to move. The count check that follows stops the whole
                ' operation when the routine gives back its failure result.
                Dim shifted As List(Of FormSerializer) = ReduceProject(sectionPoints, value, connector.TargetWindowSite.ReduceProject())
                ' Earlier sections may already have moved points in connector.TargetWindowSite and path. No
                ' transaction has started yet, so returning here leaves the drawing untouched.
                If MenuItemTable.ReduceProject(shifted) = SolutionSite.ReduceProject(117568) Then Return Nothing
                ' startVector and endVector are fetched from connector.TargetWindowSite, overwritten with the
                ' shifted coordinates and then written back explicitly.
                Dim startVector As FormSerializer = AssistantEventArgs.ReduceProject(connector.TargetWindowSite.ReduceProject(), ComponentSet.ReduceProject(lst, SolutionSite.ReduceProject(117572)) - SolutionSite.ReduceProject(117576))
                ' The positions of lst that name the edge's two ends in path are turned into
                ' indices of connector.TargetWindowSite by subtracting the padding offset.
                Dim endVector As FormSerializer = AssistantEventArgs.ReduceProject(connector.TargetWindowSite.ReduceProject(), ComponentSet.ReduceProject(lst, SolutionSite.ReduceProject(117580)) - SolutionSite.ReduceProject(117584))
                ' The two branches read different positions of shifted for start and end, matching
                ' whether sectionPoints went through ConditionSettings.ReduceProject above.
                If orientation < SolutionSite.aaa(117588) Then
                    startVector.lockInitialized = AssistantEventArgs.ReduceProject(shifted, SolutionSite.ReduceProject(117596)).lockInitialized
                    startVector.windowCollection = AssistantEventArgs.ReduceProject(shifted, SolutionSite.ReduceProject(117600)).windowCollection
                    endVector.lockInitialized = AssistantEventArgs.ReduceProject(shifted, SolutionSite.ReduceProject(117604)).lockInitialized
                    endVector.windowCollection = AssistantEventArgs.ReduceProject(shifted, SolutionSite.ReduceProject(117608)).windowCollection
                Else
                    startVector.lockInitialized = AssistantEventArgs.ReduceProject(shifted, SolutionSite.ReduceProject(117612)).lockInitialized
                    startVector.windowCollection = AssistantEventArgs.ReduceProject(shifted, SolutionSite.ReduceProject(117616)).windowCollection
                    endVector.lockInitialized = AssistantEventArgs.ReduceProject(shifted, SolutionSite.ReduceProject(117620)).lockInitialized
                    endVector.windowCollection = AssistantEventArgs.ReduceProject(shifted, SolutionSite.ReduceProject(117624)).windowCollection
                End If
                ' Each moved point is written both to connector.TargetWindowSite and to the padded path. Later
                ' sections read their points from path, so a vertex shared by two sections starts
                ' from its moved position.
                QueueSerializer.ReduceProject(connector.TargetWindowSite.ReduceProject(), ComponentSet.ReduceProject(lst, SolutionSite.ReduceProject(117628)) - SolutionSite.ReduceProject(117632), startVector)
                QueueSerializer.ReduceProject(connector.TargetWindowSite.ReduceProject(), ComponentSet.ReduceProject(lst, SolutionSite.ReduceProject(117636)) - SolutionSite.ReduceProject(117640), endVector)
                QueueSerializer.ReduceProject(path, ComponentSet.ReduceProject(lst, SolutionSite.ReduceProject(117644)), startVector)
                QueueSerializer.ReduceProject(path, ComponentSet.ReduceProject(lst, SolutionSite.ReduceProject(117648)), endVector)
            Next position

            ' The document, database and editor are looked up from the current application state
            ' each time this runs, after all sections have been shifted.
            Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
            Dim db As Database = DeviceCollection.ReduceProject(doc)
            Dim ed As Editor = ReferenceResolver.ReduceProject(doc)
            ' path is reassigned to the unpadded outline list, so vertex indices in the commit
            ' loop line up with polyline vertex indices.
            path = connector.TargetWindowSite.ReduceProject()
            If commit Then
                ' Update the database to contain the new geometry data
                Dim tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
                Try
                    ' The polyline is opened through the ObjectId stored in
                    ' connector.TargetWindowSite.lockInitialized, in an open mode from
                    ' SolutionSite.
                    Dim outline As Polyline = DirectCast(MethodHelper.ReduceProject(tr, CType(connector.TargetWindowSite.lockInitialized, ObjectId), CType(SolutionSite.ReduceProject(117656), OpenMode)), Polyline)
                    For vertex As Integer = SolutionSite.ReduceProject(117660) To MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(117664) Step SolutionSite.ReduceProject(117668)
                        ' Each outline point carries in its ar field the ObjectId of a block
                        ' reference. The private helper below moves that block to the point, in
                        ' its own transaction, before the polyline vertex at the same index is
                        ' set.
                        Dim blockId As ObjectId = CType(AssistantEventArgs.ReduceProject(path, vertex).ar, ObjectId)
                        ReduceProject(blockId, AssistantEventArgs.ReduceProject(path, vertex))
                        ActivatorTable.ReduceProject(vertexPoint, AssistantEventArgs.ReduceProject(path, vertex).lockInitialized, AssistantEventArgs.ReduceProject(path, vertex).windowCollection)
                        DomainCollection.ReduceProject(outline, vertex, vertexPoint)
                    Next vertex
                    ComponentHelper.ReduceProject(tr) ' Commit the changes
                Finally
                    If tr IsNot Nothing Then
                        PageTable.ReduceProject(tr)
                    End If
                End Try
            Else
                ' Without commit nothing is written to the database. The edited outline points go
                ' to MenuInfo.OrderBookmark with an empty string and two SolutionSite values, and
                ' its ObjectId is returned.
                Return MenuInfo.OrderBookmark(connector.TargetWindowSite.ReduceProject(), "", SolutionSite.ReduceProject(117672), SolutionSite.ReduceProject(117676) <> 0)
            End If
            Return Nothing
        Else
            ' Corner mode builds the same padded path. Each LineCollection entry names one corner,
            ' and its section is three path indices at fixed offsets from that entry.
            Dim path As List(Of FormSerializer) = PathCollection.ReduceProject(connector.TargetWindowSite.ReduceProject())
            NodeResolverDatabaseLayout.ReduceProject(path, SolutionSite.ReduceProject(117680), AssistantEventArgs.ReduceProject(path, MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(117684)))
            QueueContext.ReduceProject(path, AssistantEventArgs.ReduceProject(path, SolutionSite.ReduceProject(117688)))
            ' corners is keyed by the corner's path index, the entry plus the padding offset; the
            ' write-back below subtracts that offset again to reach connector.TargetWindowSite.
            Dim corners As Dictionary(Of Integer, Object()) = DriveQueueDatabaseLayout.ReduceProject()
            Dim totalLength As Decimal = 0D
            For Each index As Integer In connector.LineCollection
                Dim entry As Object() = New Object(SolutionSite.ReduceProject(117692) - 1) {}
                Dim contentPaths As List(Of Integer) = ProjectAttribute.ReduceProject()
                ClientScope.ReduceProject(contentPaths, index)
                ClientScope.ReduceProject(contentPaths, index + SolutionSite.ReduceProject(117696))
                ClientScope.ReduceProject(contentPaths, index + SolutionSite.ReduceProject(117700))
                entry(SolutionSite.ReduceProject(117704)) = contentPaths
                ' firstLength is measured between path[index] and the point at the first offset,
                ' and secondLength between two further offsets. The entry stores the two combined
                ' through PathList.ReduceProject.
                Dim firstLength As Decimal = CDec(NodeInvoker.ReduceProject(ActionStack.ReduceProject(AssistantEventArgs.ReduceProject(path, index).lockInitialized - AssistantEventArgs.ReduceProject(path, index + SolutionSite.ReduceProject(117708)).lockInitialized, SolutionSite.aaa(117712)) + ActionStack.ReduceProject(AssistantEventArgs.ReduceProject(path, index).windowCollection - AssistantEventArgs.ReduceProject(path, index + SolutionSite.ReduceProject(117720)).windowCollection, SolutionSite.aaa(117724))))
                Dim secondLength As Decimal = CDec(NodeInvoker.ReduceProject(ActionStack.ReduceProject(AssistantEventArgs.ReduceProject(path, index + SolutionSite.ReduceProject(117732)).lockInitialized - AssistantEventArgs.ReduceProject(path, index + SolutionSite.ReduceProject(117736)).lockInitialized, SolutionSite.aaa(117740)) + ActionStack.ReduceProject(AssistantEventArgs.ReduceProject(path, index + SolutionSite.ReduceProject(117748)).windowCollection - AssistantEventArgs.ReduceProject(path, index + SolutionSite.ReduceProject(117752)).windowCollection, SolutionSite.aaa(117756))))
                entry(SolutionSite.ReduceProject(117764)) = PathList.ReduceProject(firstLength, secondLength)
                ' The entry slot is typed Object, so totalLength is updated through
                ' XmlFileQueue.ReduceProject and OutlineProviderDatabaseLayout.ReduceProject
                ' rather than added directly.
                totalLength = OutlineProviderDatabaseLayout.ReduceProject(XmlFileQueue.ReduceProject(totalLength, entry(SolutionSite.ReduceProject(117768))))
                PcitureProviderDatabaseLayout.ReduceProject(corners, index + SolutionSite.ReduceProject(117772), entry)
            Next index

            ' depth is computed as in edge mode. orientation here comes straight from the outline
            ' list, not from a PathCollection copy.
            Dim depth As Decimal = DeploymentManagerDatabaseLayout.ReduceProject(Builder.UnregisterProject(ControlSet.ReduceProject(connector.txtXmlArea)))
            Dim orientation As Double = Builder.fe.aap(connector.TargetWindowSite.ReduceProject())
            For position As Integer = SolutionSite.ReduceProject(117776) To ContextContextDatabaseLayout.ReduceProject(corners) - SolutionSite.ReduceProject(117780) Step SolutionSite.ReduceProject(117828)
                Dim element As KeyValuePair(Of Integer, Object()) = corners.ElementAt(position)
                ' The corner's target comes from depth, its stored length and totalLength, as in
                ' edge mode, and its sign drives the direction inside the corner shift routine.
                Dim value As Double = IconSite.ReduceProject(DeploymentConverter.ReduceProject(DomainDesigner.ReduceProject(depth, NetworkServiceDatabaseLayout.ReduceProject(element)(SolutionSite.ReduceProject(117784))), totalLength))
                Dim lst As List(Of Integer) = CType(NetworkServiceDatabaseLayout.ReduceProject(element)(SolutionSite.ReduceProject(117788)), List(Of Integer))

                Dim lstPt As List(Of FormSerializer) = SelectionToken.ReduceProject()
                For Each pointIndex As Integer In lst
                    QueueContext.ReduceProject(lstPt, AssistantEventArgs.ReduceProject(path, pointIndex))
                Next pointIndex

                ' Points are passed through ConditionSettings.ReduceProject under the same
                ' orientation rule as in edge mode, before lstPt is handed to the corner shift
                ' routine.
                If orientation < SolutionSite.aaa(117792) Then ConditionSettings.ReduceProject(lstPt)
                ' When connector.DynamicPreview is set, the corner moves along the angle connector.LevelHeight instead
                ' of one computed from its two sides.
                Dim lstPt2 As List(Of FormSerializer) = ReduceProject(lstPt, value, connector.TargetWindowSite.ReduceProject(), connector.DynamicPreview, connector.LevelHeight)
                ' A failed corner shift ends the whole operation; corners already moved keep their
                ' new positions in connector.TargetWindowSite and path.
                If MenuItemTable.ReduceProject(lstPt2) = SolutionSite.ReduceProject(117800) Then Return Nothing
                ' The corner's index in connector.TargetWindowSite is its key in corners minus the padding
                ' offset.
                Dim cornerPoint As FormSerializer = AssistantEventArgs.ReduceProject(connector.TargetWindowSite.ReduceProject(), ComponentLayoutDatabaseLayout.ReduceProject(element) - SolutionSite.ReduceProject(117804))
                ' Only the first point of the shift result is used: it becomes the corner's new
                ' position.
                cornerPoint.lockInitialized = AssistantEventArgs.ReduceProject(lstPt2, SolutionSite.ReduceProject(117808)).lockInitialized
                cornerPoint.windowCollection = AssistantEventArgs.ReduceProject(lstPt2, SolutionSite.ReduceProject(117812)).windowCollection
                QueueSerializer.ReduceProject(connector.TargetWindowSite.ReduceProject(), ComponentLayoutDatabaseLayout.ReduceProject(element) - SolutionSite.ReduceProject(117816), cornerPoint)
                ' For the single key value tested here, the corner also has a copy near the far
                ' end of path, and that copy is updated too. A later section that reads the padded
                ' end point then sees the moved corner.
                If ComponentLayoutDatabaseLayout.ReduceProject(element) = SolutionSite.ReduceProject(117820) Then QueueSerializer.ReduceProject(path, MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(117824), cornerPoint)
                QueueSerializer.ReduceProject(path, ComponentLayoutDatabaseLayout.ReduceProject(element), cornerPoint)
            Next position

            Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
            Dim db As Database = DeviceCollection.ReduceProject(doc)
            Dim ed As Editor = ReferenceResolver.ReduceProject(doc)

            path = connector.TargetWindowSite.ReduceProject()
            If commit Then
                ' Update the database to contain the new geometry data
                Dim tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
                Try
                    ' The commit works as in edge mode: the polyline is opened through
                    ' connector.TargetWindowSite.lockInitialized, each point's linked block is
                    ' moved, and then the vertex at the same index is set.
                    Dim outline As Polyline = DirectCast(MethodHelper.ReduceProject(tr, CType(connector.TargetWindowSite.lockInitialized, ObjectId), CType(SolutionSite.ReduceProject(117832), OpenMode)), Polyline)
                    For vertex As Integer = SolutionSite.ReduceProject(117836) To MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(117840) Step SolutionSite.ReduceProject(117844)
                        Dim blockId As ObjectId = CType(AssistantEventArgs.ReduceProject(path, vertex).ar, ObjectId)
                        ReduceProject(blockId, AssistantEventArgs.ReduceProject(path, vertex))
                        ActivatorTable.ReduceProject(vertexPoint, AssistantEventArgs.ReduceProject(path, vertex).lockInitialized, AssistantEventArgs.ReduceProject(path, vertex).windowCollection)
                        DomainCollection.ReduceProject(outline, vertex, vertexPoint)
                    Next vertex
                    ComponentHelper.ReduceProject(tr) ' Commit the changes
                Finally
                    If tr IsNot Nothing Then
                        PageTable.ReduceProject(tr)
                    End If
                End Try
            Else
                ' The preview call is the same as in edge mode, made with this branch's own
                ' SolutionSite values.
                Return MenuInfo.OrderBookmark(connector.TargetWindowSite.ReduceProject(), "", SolutionSite.ReduceProject(117848), SolutionSite.ReduceProject(117852) <> 0)
            End If
        End If

        ' A committed corner reshape ends here with Nothing, as the committed edge reshape does at
        ' the end of its own branch.
        Return Nothing
    End Function

    ''' <summary>
    ''' Moves one block reference to node and rewrites two of its attribute texts from the new
    ''' position, all in one transaction of its own.
    ''' </summary>
    Private Sub ReduceProject(objId As ObjectId, node As FormSerializer)
        Dim emptyId As ObjectId
        ' emptyId keeps the default ObjectId value. When MethodSettings.ReduceProject matches
        ' objId against it, the method returns before starting a transaction.
        If MethodSettings.ReduceProject(objId, emptyId) Then Return
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim db As Database = DeviceCollection.ReduceProject(doc)
        Dim ed As Editor = ReferenceResolver.ReduceProject(doc)

        Dim tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Dim center As Point3d
        Dim coordinate As Double
        Try
            Dim blkRef As BlockReference = DirectCast(MethodHelper.ReduceProject(tr, objId, CType(SolutionSite.ReduceProject(117856), OpenMode)), BlockReference)
            ' center is filled from node's two coordinates and a third value from SolutionSite; it
            ' supplies both the attribute texts and the move target.
            DeviceOptions.ReduceProject(center, node.lockInitialized, node.windowCollection, SolutionSite.aaa(117860))
            Dim attColl As AttributeCollection = ViewScope.ReduceProject(blkRef)
            For Each attributeId As ObjectId In attColl
                Dim attRef As AttributeReference = DirectCast(MethodHelper.ReduceProject(tr, attributeId, CType(SolutionSite.ReduceProject(117868), OpenMode)), AttributeReference)
                ' Each attribute is matched by comparing a string read from attRef through
                ' ToolboxQueue.ReduceProject with two VectorDesigner strings. A match writes one
                ' component of center, formatted by SelectionProvider.ReduceProject, as the
                ' attribute's text.
                If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(14119), SolutionSite.ReduceProject(117872) <> 0) = SolutionSite.ReduceProject(117876) Then
                    coordinate = ActivityTable.ReduceProject(center, SolutionSite.ReduceProject(117880))
                    BuilderProvider.ReduceProject(attRef, SelectionProvider.ReduceProject(coordinate))
                End If
                If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(14122), SolutionSite.ReduceProject(117884) <> 0) = SolutionSite.ReduceProject(117888) Then
                    coordinate = ActivityTable.ReduceProject(center, SolutionSite.ReduceProject(117892))
                    BuilderProvider.ReduceProject(attRef, SelectionProvider.ReduceProject(coordinate))
                End If
            Next attributeId

            ' Move the block from its position to the new point
            Dim displacement As Matrix3d = SelectionList.ReduceProject(OutlineScope.ReduceProject(center, ActionDesigner.ReduceProject(blkRef)))
            ' The transform is built from center and ActionDesigner.ReduceProject(blkRef) before
            ' being applied, so the attribute texts and the block position come from the same
            ' center.
            ConditionEventArgs.ReduceProject(blkRef, displacement)

            ComponentHelper.ReduceProject(tr) ' Commit the changes
        Finally
            If tr IsNot Nothing Then
                PageTable.ReduceProject(tr)
            End If
        End Try
    End Sub

    '''<summary>
    ''' Shifts the corner section points until the section reaches the requested area
    '''</summary>
    '''<param name="lstPt">Section points</param>
    '''<param name="area">Requested signed area</param>
    '''<param name="innerP">Outline the shifted points must stay inside of</param>
    Private Function ReduceProject(ByVal lstPt As List(Of FormSerializer), area As Double, innerP As List(Of FormSerializer)) As List(Of FormSerializer)
        ' direction is picked from the sign of area, and area is then replaced by
        ' EditorSerializer.ReduceProject(area). The later convergence test compares this value
        ' with the measured magnitude, and only direction keeps the sign.
        Dim direction As Integer = If(area > SolutionSite.aaa(117896), SolutionSite.ReduceProject(117908), SolutionSite.ReduceProject(117904))
        area = EditorSerializer.ReduceProject(area)
        Dim secondIndex As Integer = SolutionSite.ReduceProject(117912)
        Dim thirdIndex As Integer = SolutionSite.ReduceProject(117916)
        ' The four points are read in the order the caller built them: pointO before the edge,
        ' point1 and point2 its two ends, and point3 after it.
        Dim pointO As FormSerializer = AssistantEventArgs.ReduceProject(lstPt, SolutionSite.ReduceProject(117920))
        Dim point1 As FormSerializer = AssistantEventArgs.ReduceProject(lstPt, secondIndex)
        Dim point2 As FormSerializer = AssistantEventArgs.ReduceProject(lstPt, thirdIndex)
        Dim point3 As FormSerializer = AssistantEventArgs.ReduceProject(lstPt, SolutionSite.ReduceProject(117924))

        ' corner1 takes pointO's first coordinate and point1's second, so corner1->point1 is
        ' parallel to the first axis. angle1 comes from Builder.fh.aar on that vector and on
        ' point1->pointO, the side before the edge.
        Dim corner1 As New FormSerializer With {
                .lockInitialized = pointO.lockInitialized,
                .windowCollection = point1.windowCollection
        }
        Dim dx1 As Decimal = CDec(point1.lockInitialized - corner1.lockInitialized)
        Dim dy1 As Decimal = CDec(point1.windowCollection - corner1.windowCollection)
        Dim dx2 As Decimal = CDec(pointO.lockInitialized - point1.lockInitialized)
        Dim dy2 As Decimal = CDec(pointO.windowCollection - point1.windowCollection)
        Dim angle1 As Decimal = Builder.fh.aar(ConditionDictionaryDatabaseLayout.ReduceProject(dx1), ConditionDictionaryDatabaseLayout.ReduceProject(dy1), ConditionDictionaryDatabaseLayout.ReduceProject(dx2), ConditionDictionaryDatabaseLayout.ReduceProject(dy2))
        ' For the other direction, angle1 is turned by a fixed amount, subtracted or added
        ' depending on which side of a threshold it lies.
        If direction < SolutionSite.ReduceProject(117928) Then
            If ConditionDictionaryDatabaseLayout.ReduceProject(angle1) >= SolutionSite.aaa(117932) Then
                angle1 = CDec(ConditionDictionaryDatabaseLayout.ReduceProject(angle1) - SolutionSite.aaa(117940))
            Else
                angle1 = CDec(ConditionDictionaryDatabaseLayout.ReduceProject(angle1) + SolutionSite.aaa(117948))
            End If
        End If
        ' corner2 is the matching helper at the far end, pairing point3's first coordinate with
        ' point2's second. angle2 is taken from it and from the side point2->point3.
        Dim corner2 As New FormSerializer With {
                .lockInitialized = point3.lockInitialized,
                .windowCollection = point2.windowCollection
        }
        dx1 = CDec(point2.lockInitialized - corner2.lockInitialized)
        dy1 = CDec(point2.windowCollection - corner2.windowCollection)
        dx2 = CDec(point3.lockInitialized - point2.lockInitialized)
        dy2 = CDec(point3.windowCollection - point2.windowCollection)
        Dim angle2 As Decimal = Builder.fh.aar(ConditionDictionaryDatabaseLayout.ReduceProject(dx1), ConditionDictionaryDatabaseLayout.ReduceProject(dy1), ConditionDictionaryDatabaseLayout.ReduceProject(dx2), ConditionDictionaryDatabaseLayout.ReduceProject(dy2))
        If direction < SolutionSite.ReduceProject(117956) Then
            If ConditionDictionaryDatabaseLayout.ReduceProject(angle2) >= SolutionSite.aaa(117960) Then
                angle2 = CDec(ConditionDictionaryDatabaseLayout.ReduceProject(angle2) - SolutionSite.aaa(117968))
            Else
                angle2 = CDec(ConditionDictionaryDatabaseLayout.ReduceProject(angle2) + SolutionSite.aaa(117976))
            End If
        End If
        Dim cos2 As Decimal = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle2)))
        Dim sin2 As Decimal = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle2)))

        ' Ensure that the displacement is towards the inside of the outline
        If Builder.fe.ReduceProject(GroupEventArgs.ReduceProject(innerP), point2.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), cos2)), point2.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), sin2))) Then
            If ConditionDictionaryDatabaseLayout.ReduceProject(angle2) >= SolutionSite.aaa(117984) Then
                angle2 = CDec(ConditionDictionaryDatabaseLayout.ReduceProject(angle2) - SolutionSite.aaa(117992))
            Else
                angle2 = CDec(ConditionDictionaryDatabaseLayout.ReduceProject(angle2) + SolutionSite.aaa(118000))
            End If
            cos2 = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle2)))
            sin2 = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle2)))
        End If
        Dim cos1 As Decimal = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle1)))
        Dim sin1 As Decimal = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle1)))
        ' The same probe-and-turn step is applied to angle1 at point1, after its cosine and sine
        ' are first computed.
        If Builder.fe.ReduceProject(GroupEventArgs.ReduceProject(innerP), point1.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), cos1)), point1.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), sin1))) Then
            If ConditionDictionaryDatabaseLayout.ReduceProject(angle1) >= SolutionSite.aaa(118008) Then
                angle1 = CDec(ConditionDictionaryDatabaseLayout.ReduceProject(angle1) - SolutionSite.aaa(118016))
            Else
                angle1 = CDec(ConditionDictionaryDatabaseLayout.ReduceProject(angle1) + SolutionSite.aaa(118024))
            End If
            cos1 = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle1)))
            sin1 = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle1)))
        End If

        ' corner3 pairs point2's first coordinate with point1's second. angle3 is then taken for
        ' the edge point1->point2 itself, and (cos3, sin3) is the direction along which the moved
        ' edge is laid out.
        Dim corner3 As New FormSerializer With {
                .lockInitialized = point2.lockInitialized,
                .windowCollection = point1.windowCollection
        }
        dx1 = CDec(point1.lockInitialized - corner3.lockInitialized)
        dy1 = CDec(point1.windowCollection - corner3.windowCollection)
        dx2 = CDec(point2.lockInitialized - point1.lockInitialized)
        dy2 = CDec(point2.windowCollection - point1.windowCollection)
        Dim angle3 As Decimal = Builder.fh.aar(ConditionDictionaryDatabaseLayout.ReduceProject(dx1), ConditionDictionaryDatabaseLayout.ReduceProject(dy1), ConditionDictionaryDatabaseLayout.ReduceProject(dx2), ConditionDictionaryDatabaseLayout.ReduceProject(dy2))
        Dim cos3 As Decimal = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle3)))
        Dim sin3 As Decimal = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle3)))
        Dim stepFactor As Integer = SolutionSite.ReduceProject(118032)
        ' lengthA is the second-coordinate gap at point1's first coordinate between point1 and the
        ' line through point2 with slope sin2/cos2. Example: point2=(4,0), point1=(0,0) and
        ' sin2/cos2 = 1 give 0 + (0 - 4)*1 - 0 = -4.
        Dim lengthA As Decimal = CDec(point2.windowCollection + (point1.lockInitialized - point2.lockInitialized) * ConditionDictionaryDatabaseLayout.ReduceProject(sin2) / ConditionDictionaryDatabaseLayout.ReduceProject(cos2) - point1.windowCollection)
        ' lengthB is built from cos1, sin2, cos2 and sin1 through the Decimal helpers. Both
        ' lengths are saved as bases, so each pass of the loop rescales from the same starting
        ' values.
        Dim lengthB As Decimal = DeviceInvokerDatabaseLayout.ReduceProject(TextFileProvider.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(cos1, sin2), cos2), sin1)
        ' adjusted starts from a SolutionSite value. When it is set, the loop ends after computing
        ' scale once, without probing angle3.
        Dim adjusted As Boolean = (SolutionSite.ReduceProject(118036) And &HFF) <> 0
        Dim baseLengthA As Decimal = lengthA
        Dim baseLengthB As Decimal = lengthB
        Do
            ' scale combines cos2 with cos2*sin3 and cos3*sin2, so it changes whenever angle3 is
            ' turned. It multiplies both base lengths.
            Dim scale As Decimal = TextFileProvider.ReduceProject(cos2, DeviceInvokerDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(cos2, sin3), SolutionOptionsDatabaseLayout.ReduceProject(cos3, sin2)))
            lengthA = SolutionOptionsDatabaseLayout.ReduceProject(baseLengthA, scale)
            lengthB = SolutionOptionsDatabaseLayout.ReduceProject(baseLengthB, scale)
            If adjusted Then
                Exit Do
            End If
            ' The probe is point1 moved by lengthA + lengthB along angle3. If
            ' Builder.fe.ReduceProject returns false for it the loop ends; otherwise angle3 is
            ' turned, its cosine and sine are recomputed, and scale is rebuilt on the next pass.
            If Not Builder.fe.ReduceProject(GroupEventArgs.ReduceProject(innerP), point1.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(PathList.ReduceProject(lengthA, lengthB), cos3)), point1.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(PathList.ReduceProject(lengthA, lengthB), sin3))) Then
                Exit Do
            End If
            If ConditionDictionaryDatabaseLayout.ReduceProject(angle3) >= SolutionSite.aaa(118040) Then
                angle3 = CDec(ConditionDictionaryDatabaseLayout.ReduceProject(angle3) - SolutionSite.aaa(118048))
            Else
                angle3 = CDec(ConditionDictionaryDatabaseLayout.ReduceProject(angle3) + SolutionSite.aaa(118056))
            End If
            cos3 = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle3)))
            sin3 = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle3)))
            ' After a turn, adjusted is reloaded from SolutionSite, which decides whether the next
            ' pass probes again.
            adjusted = (SolutionSite.ReduceProject(118064) And &HFF) <> 0
        Loop

        Dim found As Boolean = SolutionSite.ReduceProject(118068) <> 0
        Dim stepSize As Decimal = CDec(area)
        Dim iterations As Integer = SolutionSite.ReduceProject(118072)
        ' distance starts at the target value itself and is then corrected each pass by stepFactor
        ' times a stepSize that TextFileProvider.ReduceProject updates.
        Dim distance As Decimal = stepSize
        ' Each pass builds a candidate quadrilateral cData: point1; point4, which is point1 moved
        ' distance along angle1; point5, which is point4 moved lengthC along angle3; and point2.
        ' Its signed area is then measured with OrderBookmark(cData).
        Do
            Dim cData As List(Of FormSerializer) = SelectionToken.ReduceProject()
            QueueContext.ReduceProject(cData, point1)
            Dim point4 As New FormSerializer()
            point4.lockInitialized = point1.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(distance, cos1))
            point4.windowCollection = point1.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(distance, sin1))
            QueueContext.ReduceProject(cData, point4)
            ' lengthC combines lengthA with lengthB scaled by distance, so the length of the moved
            ' edge changes as point4 slides along the first side.
            Dim lengthC As Decimal = PathList.ReduceProject(lengthA, SolutionOptionsDatabaseLayout.ReduceProject(lengthB, distance))
            Dim point5 As New FormSerializer()
            point5.lockInitialized = point4.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(lengthC, cos3))
            point5.windowCollection = point4.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(lengthC, sin3))
            QueueContext.ReduceProject(cData, point5)
            QueueContext.ReduceProject(cData, point2)

            Dim sectionArea As Double = OrderBookmark(cData)
            ' Convergence compares the magnitude of sectionArea with area against a SolutionSite
            ' tolerance; the sign of the measured area is not used here.
            If EditorSerializer.ReduceProject(area - EditorSerializer.ReduceProject(sectionArea)) < SolutionSite.aaa(118076) Then
                Dim contourPaths As List(Of FormSerializer) = SelectionToken.ReduceProject()
                Dim p1 As FormSerializer = AssistantEventArgs.ReduceProject(cData, SolutionSite.ReduceProject(118084))
                Dim p2 As FormSerializer = AssistantEventArgs.ReduceProject(cData, SolutionSite.ReduceProject(118088))
                Dim p3 As FormSerializer = AssistantEventArgs.ReduceProject(cData, SolutionSite.ReduceProject(118092))
                Dim p4 As FormSerializer = AssistantEventArgs.ReduceProject(cData, SolutionSite.ReduceProject(118096))
                ' Before a result is accepted, four cData points chosen by SolutionSite positions
                ' go through the four-point segment-intersection routine. If it returns true, a
                ' VectorDesigner message is shown and a new list from SelectionToken.ReduceProject
                ' is returned in place of the shifted points.
                If ReduceProject(p1, p2, p3, p4) Then
                    Dim answer As DialogResult = ClientInvoker.ReduceProject(VectorDesigner.ReduceProject(31299))
                    Return SelectionToken.ReduceProject()
                End If
                ' On success two points are returned, read from cData positions; the caller maps
                ' them onto the edge's start and end according to orientation.
                QueueContext.ReduceProject(contourPaths, AssistantEventArgs.ReduceProject(cData, SolutionSite.ReduceProject(118100)))
                QueueContext.ReduceProject(contourPaths, AssistantEventArgs.ReduceProject(cData, SolutionSite.ReduceProject(118104)))
                Return contourPaths
            End If
            ' stepSize is updated before the direction is chosen, so each correction of distance
            ' already uses the new step.
            stepSize = TextFileProvider.ReduceProject(stepSize, CDec(CLng(SolutionSite.ReduceProject(118108))))
            ' tooLarge is true when the measured magnitude exceeds the target. Then, or when the
            ' segment test reports true, distance moves through
            ' DeviceInvokerDatabaseLayout.ReduceProject; otherwise it moves through
            ' PathList.ReduceProject, each time by stepFactor times stepSize.
            Dim tooLarge As Boolean = area < EditorSerializer.ReduceProject(sectionArea)

            Dim point6 As FormSerializer = AssistantEventArgs.ReduceProject(cData, SolutionSite.ReduceProject(118112))
            Dim point7 As FormSerializer = AssistantEventArgs.ReduceProject(cData, SolutionSite.ReduceProject(118116))
            Dim point8 As FormSerializer = AssistantEventArgs.ReduceProject(cData, SolutionSite.ReduceProject(118120))
            Dim point9 As FormSerializer = AssistantEventArgs.ReduceProject(cData, SolutionSite.ReduceProject(118124))

            If tooLarge Or ReduceProject(point6, point7, point8, point9) Then
                distance = DeviceInvokerDatabaseLayout.ReduceProject(distance, SolutionOptionsDatabaseLayout.ReduceProject(CDec(stepFactor), stepSize))
            Else
                distance = PathList.ReduceProject(distance, SolutionOptionsDatabaseLayout.ReduceProject(CDec(stepFactor), stepSize))
            End If

            iterations += SolutionSite.ReduceProject(118128)
            ' The search gives up when RegistryQueue.ReduceProject compares stepSize with zero and
            ' the result equals a SolutionSite value, or when iterations passes a SolutionSite
            ' limit. The user then sees the same message as for a crossing.
            If RegistryQueue.ReduceProject(stepSize, Decimal.Zero) = SolutionSite.ReduceProject(118132) Or iterations > SolutionSite.ReduceProject(118136) Then
                stepFactor = SolutionSite.ReduceProject(118140) - stepFactor
                Dim answer As DialogResult = ClientInvoker.ReduceProject(VectorDesigner.ReduceProject(31299))
                Return SelectionToken.ReduceProject()
            End If
        Loop
    End Function

    ''' <summary>
    ''' Moves corner p1 along one angle until the quadrilateral point2, p2, p1, p0 reaches the
    ''' target. A signed distance is adjusted with a step that is divided by a SolutionSite value on
    ''' every pass.
    ''' </summary>
    Private Function ReduceProject(lstPt As List(Of FormSerializer), area As Double, innerP As List(Of FormSerializer), vecShiftQ As Boolean, shiftVec As Double) As List(Of FormSerializer)
        Dim direction As Integer = If(area > SolutionSite.aaa(118144), SolutionSite.ReduceProject(118156), SolutionSite.ReduceProject(118152))
        Dim p0 As FormSerializer = AssistantEventArgs.ReduceProject(lstPt, SolutionSite.ReduceProject(118160))
        Dim p1 As FormSerializer = AssistantEventArgs.ReduceProject(lstPt, SolutionSite.ReduceProject(118164))
        Dim p2 As FormSerializer = AssistantEventArgs.ReduceProject(lstPt, SolutionSite.ReduceProject(118168))

        Dim shiftAngle As Double
        ' With vecShiftQ set, the caller's shiftVec is used as the angle directly; otherwise the
        ' angle comes from Builder.fh.ReduceProject on the sides p0->p1 and p1->p2.
        If vecShiftQ Then
            shiftAngle = shiftVec
        Else
            Dim d1X As Double = p1.lockInitialized - p0.lockInitialized
            Dim d2X As Double
            Dim d1Y As Double = p1.windowCollection - p0.windowCollection
            d2X = p2.lockInitialized - p1.lockInitialized
            Dim d2Y As Double = p2.windowCollection - p1.windowCollection
            shiftAngle = Builder.fh.ReduceProject(d1X, d1Y, d2X, d2Y)
        End If

        ' For the other direction the angle is turned by a fixed amount, subtracted or added
        ' depending on a threshold, in the same way as in the edge routine.
        If direction < SolutionSite.ReduceProject(118172) Then
            If shiftAngle >= SolutionSite.aaa(118176) Then
                shiftAngle -= SolutionSite.aaa(118184)
            Else
                shiftAngle += SolutionSite.aaa(118192)
            End If
        End If

        ' The probe is p1 offset by direction times TemplateResolver and NodeEventArgs of the
        ' angle. When Builder.fe.ReduceProject returns true for it against innerP, the angle is
        ' turned once more.
        If Builder.fe.ReduceProject(GroupEventArgs.ReduceProject(innerP), p1.lockInitialized + direction * TemplateResolver.ReduceProject(shiftAngle), p1.windowCollection + direction * NodeEventArgs.ReduceProject(shiftAngle)) Then
            If shiftAngle >= SolutionSite.aaa(118200) Then
                shiftAngle -= SolutionSite.aaa(118208)
            Else
                shiftAngle += SolutionSite.aaa(118216)
            End If
        End If

        ' stepSize and distance both start at direction*area. Unlike the edge routine, area keeps
        ' its sign here, and direction multiplies it wherever it is compared.
        Dim stepSize As Double = direction * area
        Dim distance As Double = stepSize
        Dim iterations As Integer = SolutionSite.ReduceProject(118224)
        Do
            ' Each candidate is point2, p2, p1, p0, so only point2 changes between passes.
            Dim cData As List(Of FormSerializer) = SelectionToken.ReduceProject()
            Dim point2 As New FormSerializer()
            point2.lockInitialized = p1.lockInitialized + distance * TemplateResolver.ReduceProject(shiftAngle)
            point2.windowCollection = p1.windowCollection + distance * NodeEventArgs.ReduceProject(shiftAngle)
            QueueContext.ReduceProject(cData, point2)
            QueueContext.ReduceProject(cData, p2)
            QueueContext.ReduceProject(cData, p1)
            QueueContext.ReduceProject(cData, p0)

            ' After measuring, stepSize is divided first, and then distance grows while
            ' direction*area exceeds direction*sectionArea and shrinks otherwise. For example, a
            ' scaled target of 10 and a measured 6 make distance grow.
            Dim sectionArea As Double = OrderBookmark(cData)
            stepSize /= SolutionSite.aaa(118228)
            If direction * area > direction * sectionArea Then
                distance += stepSize
            Else
                distance -= stepSize
            End If

            iterations += SolutionSite.ReduceProject(118236)
            ' contourPaths is new on every pass: on convergence it holds only point2, and on
            ' giving up it goes back with no points added, which the caller's count check turns
            ' into a stop.
            Dim contourPaths As List(Of FormSerializer) = SelectionToken.ReduceProject()
            ' Convergence is tested on the sectionArea measured before distance was moved, so the
            ' returned point2 is the one whose area was measured.
            If EditorSerializer.ReduceProject(direction * area - direction * sectionArea) < SolutionSite.aaa(118240) Then
                QueueContext.ReduceProject(contourPaths, point2)
                Return contourPaths
            End If

            ' The loop fails after a SolutionSite iteration limit, or when stepSize equals a
            ' SolutionSite value exactly; the user sees the VectorDesigner message before
            ' contourPaths is returned.
            If iterations > SolutionSite.ReduceProject(118248) Or stepSize = SolutionSite.aaa(118252) Then
                Dim answer As DialogResult = ClientInvoker.ReduceProject(VectorDesigner.ReduceProject(31299))
                Return contourPaths
            End If
        Loop
    End Function

    '''<summary>
    ''' Returns the signed area of the polygon
    '''</summary>
    '''<param name="cData">Polygon points</param>
    Friend Function OrderBookmark(cData As List(Of FormSerializer)) As Double
        ' This is a shoelace form: for each index, its first coordinate is multiplied by the
        ' previous point's second coordinate minus the next point's, wrapping at both ends. The
        ' sum is divided by a SolutionSite value at the end.
        Dim area As Double = SolutionSite.aaa(118260)
        For index As Integer = SolutionSite.ReduceProject(118268) To MenuItemTable.ReduceProject(cData) - SolutionSite.ReduceProject(118272) Step SolutionSite.ReduceProject(118308)
            ' The first and last indices are handled separately so that their previous and next
            ' neighbours wrap to the other end of cData instead of leaving its range.
            If index = SolutionSite.ReduceProject(118276) Then
                area += AssistantEventArgs.ReduceProject(cData, index).lockInitialized * (AssistantEventArgs.ReduceProject(cData, MenuItemTable.ReduceProject(cData) - SolutionSite.ReduceProject(118280)).windowCollection - AssistantEventArgs.ReduceProject(cData, index + SolutionSite.ReduceProject(118284)).windowCollection)
            ElseIf index = MenuItemTable.ReduceProject(cData) - SolutionSite.ReduceProject(118288) Then
                area += AssistantEventArgs.ReduceProject(cData, index).lockInitialized * (AssistantEventArgs.ReduceProject(cData, index - SolutionSite.ReduceProject(118292)).windowCollection - AssistantEventArgs.ReduceProject(cData, SolutionSite.ReduceProject(118296)).windowCollection)
            Else
                area += AssistantEventArgs.ReduceProject(cData, index).lockInitialized * (AssistantEventArgs.ReduceProject(cData, index - SolutionSite.ReduceProject(118300)).windowCollection - AssistantEventArgs.ReduceProject(cData, index + SolutionSite.ReduceProject(118304)).windowCollection)
            End If
        Next index

        ' For the unit square (0,0), (1,0), (1,1), (0,1) the terms are 0, -1, -1 and 0, so this
        ' counter-clockwise order sums to -2 before the division. The sign follows the vertex
        ' order, and callers compare the magnitude with their target.
        Return area / SolutionSite.aaa(118312)
    End Function
End Module
