' Plane geometry on points of type AssemblyScope, whose lockInitialized and windowCollection
' members the formulas treat as the first and second coordinates, together with a command that
' reshapes a boundary outline so that its parts enclose a target area. The low-level functions
' build an implicit line equation from two points and use it for segment and line intersection,
' distances and side tests, and GetArea sums a polygon formula over a point list.
' getWayNewFromLine runs two checks, shows a Form and passes it to ApplyFormPoints.
' ApplyFormPoints splits the outline into parts or corners, derives an area for each from the
' value entered on the form, and calls CutArea or CutAreaCorner to search for new vertex
' positions. The new positions are written back into the form's point list, then either applied to
' the drawing inside a transaction, through MoveBlockToPoint and the boundary polyline, or passed
' to TemplateScope.OrderBookmark.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

''' <summary>
''' ЛИНЕЙНЫЕ ПЕРЕСЕЧЕНИЯ
''' </summary>
''' <remarks></remarks>
Module Line

    Private Const Epsilon As Double = 0.000000000001

    ''' <summary>
    ''' Returns the 2×2 determinant a11·a22 − a12·a21 of the matrix with rows (a11, a12) and (a21,
    ''' a22); for example Determinant(1, 2, 3, 4) = 4 − 6 = −2. GetWayNewFromSegmentGauss uses it
    ''' for Cramer's rule, where a zero result means the two line normals are parallel.
    ''' </summary>
    Private Function Determinant(ByVal a11 As Double, ByVal a12 As Double, ByVal a21 As Double, ByVal a22 As Double) As Double
        Return a11 * a22 - a12 * a21
    End Function

#Region "Пересечение отрезков"

    ''' <summary>
    ''' Отрезки
    ''' </summary>
    ''' <param name="segmentLine1">первая точка отрезка1</param>
    ''' <param name="segmentLine2">Вторая точка отрезка1</param>
    ''' <param name="ENDLINE1">первая точка отрезка2</param>
    ''' <param name="ENDLINE2">вторая точка отрезка2</param>
    ''' <param name="ByPoint">Точка пересечения отрезков(линий)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetWayNewFromSegment(ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope, ByVal ENDLINE1 As AssemblyScope,
                                         ByVal ENDLINE2 As AssemblyScope, Optional ByRef ByPoint As AssemblyScope = Nothing) As Boolean
        ' Each segment becomes an implicit line a·x + b·y + c = 0 whose normal (a, b) is its
        ' direction turned a quarter turn. Putting the endpoints of one segment into the other's
        ' equation gives signed values that share a sign when both endpoints lie on the same side
        ' of that line. A crossing is interpolated along segmentLine1 only when neither endpoint
        ' pair lies wholly on one side. CutArea treats a True result as a crossing between two
        ' edges of its candidate polygon.
        Dim d1, e1, d2, e2, d3, e3 As Double
        Dim ab, cd As AssemblyScope
        Dim snnnnnnP2, snnnnnnP1, snnnnnnAP, snnnnnnBP, snnnnnnalnu As Double
        'определяем векторы ребер
        ab = New AssemblyScope With {.lockInitialized = segmentLine2.lockInitialized - segmentLine1.lockInitialized,
                                     .windowCollection = segmentLine2.windowCollection - segmentLine1.windowCollection}
        cd = New AssemblyScope With {.lockInitialized = ENDLINE2.lockInitialized - ENDLINE1.lockInitialized,
                                     .windowCollection = ENDLINE2.windowCollection - ENDLINE1.windowCollection}
        'нормаль вектора (x,y) -> (-y,x)
        d1 = -ab.windowCollection
        d2 = ab.lockInitialized
        ' d3 places the line through segmentLine1. With ab = (2, 0) from (0,0) to (2,0), the
        ' normal is (0, 2) and d3 = 0, so every point of that line gives 0·x + 2·y + 0 = 0. e3
        ' does the same for the second segment through ENDLINE1.
        d3 = -(d1 * segmentLine1.lockInitialized + d2 * segmentLine1.windowCollection)
        e1 = -cd.windowCollection
        e2 = cd.lockInitialized
        e3 = -(e1 * ENDLINE1.lockInitialized + e2 * ENDLINE1.windowCollection)
        'подстановка точек в уравнения нормалей
        snnnnnnP1 = e1 * segmentLine1.lockInitialized + e2 * segmentLine1.windowCollection + e3
        ' snnnnnnP1 and snnnnnnP2 are segmentLine1's endpoints in the second line's equation;
        ' snnnnnnBP and snnnnnnAP are ENDLINE1 and ENDLINE2 in the first line's equation. Example:
        ' segment (0,0)–(2,0) against (1,−1)–(1,1) gives e = (−2, 0, 2), so P1 = 2 and P2 = −2,
        ' with opposite signs because the endpoints straddle x = 1; d = (0, 2, 0) gives BP = −2
        ' and AP = 2. The values are not normalised, so they scale with segment length; they feed
        ' the product tests and the ratio below.
        snnnnnnP2 = e1 * segmentLine2.lockInitialized + e2 * segmentLine2.windowCollection + e3
        snnnnnnBP = d1 * ENDLINE1.lockInitialized + d2 * ENDLINE1.windowCollection + d3
        snnnnnnAP = d1 * ENDLINE2.lockInitialized + d2 * ENDLINE2.windowCollection + d3
        ' ENDLINE1 is tested first with Perspective, the on-segment test of this module. When it
        ' lies on segmentLine1, ByPoint is that endpoint itself and the product test is never
        ' reached. At such a touch snnnnnnBP is zero, and the product test alone would leave the
        ' outcome to its threshold.
        If Perspective(ENDLINE1, segmentLine1, segmentLine2) Then
            ByPoint = ENDLINE1
            Return DriveQueue.ReduceProject(117164) <> 0
        End If
        ' Each product is negative when its endpoint pair straddles the other line, zero when an
        ' endpoint is on it, and positive when both endpoints are on one side. Each comparison
        ' with a DriveQueue threshold becomes 0 or 1 and is matched against a DriveQueue value.
        ' The non-short-circuit Or evaluates both sides, and a match on either side leaves through
        ' the early return without touching ByPoint.
        If If(Not (snnnnnnP1 * snnnnnnP2 >= DriveQueue.aaa(117168)), 1, 0) = DriveQueue.ReduceProject(117176) Or If(Not (snnnnnnBP * snnnnnnAP >= DriveQueue.aaa(117180)), 1, 0) = DriveQueue.ReduceProject(117188) Then
            Return DriveQueue.ReduceProject(117192) <> 0
        End If
        ' snnnnnnalnu is the fraction of ab at which the signed value reaches zero, since it
        ' changes linearly from P1 at segmentLine1 to P2 at segmentLine2. In the example above, 2
        ' / (2 − (−2)) = 0.5, and the point built next is (0,0) + 0.5·(2,0) = (1,0). When P1 and
        ' P2 have opposite signs the fraction lies between 0 and 1, so the point stays on the
        ' segment.
        snnnnnnalnu = snnnnnnP1 / (snnnnnnP1 - snnnnnnP2)
        'добавляем к начальной точке часть вектора
        ByPoint = New AssemblyScope With {.lockInitialized = segmentLine1.lockInitialized + snnnnnnalnu * ab.lockInitialized,
                                          .windowCollection = segmentLine1.windowCollection + snnnnnnalnu * ab.windowCollection}
        ' ByPoint is assigned only on the endpoint path and here. After the other early return it
        ' keeps whatever the caller passed, so a caller that reads it has to look at the returned
        ' Boolean first.
        Return DriveQueue.ReduceProject(117196) <> 0
    End Function

#End Region

#Region "Расстояния"

    ''' <summary>
    ''' Расстояние между парраллельными прямыми (линиями-отрезками)
    ''' </summary>
    ''' <param name="line1b1">точка1 отрезка1</param>
    ''' <param name="line1b2">точка2 отрезка1</param>
    ''' <param name="line2a1">точка1 отрезка2</param>
    ''' <param name="line2a2">точка2 отрезка2</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetDistance(ByVal line1b1 As AssemblyScope, ByVal line1b2 As AssemblyScope, ByVal line2a1 As AssemblyScope, ByVal line2a2 As AssemblyScope) As Double
        ' Builds each line's implicit equation from its two points, as the intersection functions
        ' do, and divides it by a value derived from its normal's squared length. The result is
        ' the difference of the two absolute terms. Moving a line along its normal changes only
        ' its absolute term, so for parallel lines d3 − e3 varies with their separation. Parallel
        ' input is a precondition the function relies on rather than tests.
        Dim d1, e1, d2, e2, d3, e3 As Double
        Dim ab, dc As AssemblyScope
        Dim normD, normE As Double
        ab = New AssemblyScope With {.lockInitialized = line1b2.lockInitialized - line1b1.lockInitialized,
                                     .windowCollection = line1b2.windowCollection - line1b1.windowCollection}
        dc = New AssemblyScope With {.lockInitialized = line2a2.lockInitialized - line2a1.lockInitialized,
                                     .windowCollection = line2a2.windowCollection - line2a1.windowCollection}
        d1 = -ab.windowCollection
        d2 = ab.lockInitialized
        ' d1² + d2² is the squared length of ab, and BuilderContext.ReduceProject derives normD
        ' from it. A segment with equal endpoints gives d1 = d2 = 0, and so a zero squared length.
        normD = BuilderContext.ReduceProject(d1 * d1 + d2 * d2)
        d3 = -(d1 * line1b1.lockInitialized + d2 * line1b1.windowCollection)
        d1 /= normD
        d2 /= normD
        d3 /= normD
        e1 = -dc.windowCollection
        e2 = dc.lockInitialized
        ' normE is formed the same way from the second segment, so each equation is scaled by its
        ' own segment's length term and the two segments may differ in length.
        normE = BuilderContext.ReduceProject(e1 * e1 + e2 * e2)
        e3 = -(e1 * line2a1.lockInitialized + e2 * line2a1.windowCollection)
        e1 /= normE
        e2 /= normE
        e3 /= normE
        ' No absolute value is taken, so the sign follows the normals. When the segments are
        ' drawn in opposite directions, e3 is negated so that both equations share one normal.
        If d1 * e1 + d2 * e2 < 0 Then
            e3 = -e3
        End If
        ' Example: line1 (0,0)–(2,0) gives d = (0, 2, 0) before scaling and line2 (0,3)–(2,3)
        ' gives e = (0, 2, −6); with equal scaling n, the result is 0 − (−6/n) = 6/n. Drawing
        ' line2 as (2,3)–(0,3) gives e = (0, −2, 6), the normals' dot product is −4, e3 becomes
        ' −6/n, and the result is again 6/n. Swapping which line is passed first flips the sign.
        Return d3 - e3
    End Function

    ''' <summary>
    ''' Длина отрезка
    ''' </summary>
    Friend Function GetLength(ByVal point1 As AssemblyScope, ByVal point2 As AssemblyScope) As Double
        ' Passes each coordinate difference between point1 and point2 with a DriveQueue value to
        ' VectorLoader.ReduceProject, adds the two results and hands the sum to
        ' BuilderContext.ReduceProject. Swapping point1 and point2 only changes the sign of the
        ' differences passed in. ApplyFormPoints repeats this expression inline for its part and
        ' corner lengths, so a change to how lengths are measured belongs in all those places.
        Return BuilderContext.ReduceProject(VectorLoader.ReduceProject(point1.lockInitialized - point2.lockInitialized, DriveQueue.aaa(117200)) + VectorLoader.ReduceProject(point1.windowCollection - point2.windowCollection, DriveQueue.aaa(117208)))
    End Function

    ''' <summary>
    ''' Расстояние между прямой и точкой
    ''' </summary>
    ''' <param name="point1">точка</param>
    ''' <param name="line1b1">точка1 отрезка</param>
    ''' <param name="line1b2">точка2 отрезка</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetDistanceFromlinePoint(ByVal point1 As AssemblyScope, ByVal line1b1 As AssemblyScope, ByVal line1b2 As AssemblyScope) As Double
        ' Builds the implicit equation of the unbounded line through line1b1 and line1b2, scales
        ' it like GetDistance and evaluates it at point1. The segment's ends play no part, so a
        ' point beyond either end is measured to the extended line. Example: line (0,0)–(2,0)
        ' gives e = (0, 2, 0), and point (5,3) evaluates to 6 before scaling. Equal line points
        ' give a zero normal.
        Dim e1, e2, e3 As Double
        Dim direction As AssemblyScope
        Dim norm As Double
        direction = New AssemblyScope With {.lockInitialized = line1b2.lockInitialized - line1b1.lockInitialized,
                                            .windowCollection = line1b2.windowCollection - line1b1.windowCollection}
        e1 = -direction.windowCollection
        e2 = direction.lockInitialized
        norm = BuilderContext.ReduceProject(e1 * e1 + e2 * e2)
        e3 = -(e1 * line1b1.lockInitialized + e2 * line1b1.windowCollection)
        e1 /= norm
        e2 /= norm
        e3 /= norm
        ' Before scaling, the signed value is positive for points to the left when walking from
        ' line1b1 to line1b2, as (5,3) above shows. The value is passed through
        ' ClientDesigner.ReduceProject before it is returned.
        Return ClientDesigner.ReduceProject(e1 * point1.lockInitialized + e2 * point1.windowCollection + e3)
    End Function

#End Region

#Region "Положение точки относительно отрезка"

    ''' <summary>
    ''' Точка лежит на отрезке
    ''' </summary>
    Friend Function Perspective(ByVal point As AssemblyScope, ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope) As Boolean
        ' Decides whether point lies on the closed segment, using the two vectors between point
        ' and the endpoints that FormInvoker.ReduceProject returns. Their cross product is zero
        ' only when the three points are collinear. Their dot product is negative when point lies
        ' strictly between the endpoints, zero at an endpoint and positive beyond either end.
        ' Negating both vectors changes neither product, so the operand order inside
        ' FormInvoker.ReduceProject does not matter here.
        Dim toStart As AssemblyScope = FormInvoker.ReduceProject(point, segmentLine1)
        Dim toEnd As AssemblyScope = FormInvoker.ReduceProject(point, segmentLine2)
        Dim limit As Double
        ' Example with segment (0,0)–(2,0): point (1,0) gives cross 0 and dot −1, and point (3,0)
        ' gives cross 0 and dot 3. Point (1,1) gives cross 2 and is rejected by the first test
        ' before the dot product is looked at.
        Dim value As Double = toStart.lockInitialized * toEnd.windowCollection - toStart.windowCollection * toEnd.lockInitialized
        limit = DriveQueue.aaa(117216)
        ' The cross product's magnitude equals the point's distance from the line times the
        ' segment length, so the limit is not a pure distance. The same offset can pass on a short
        ' segment and fail on a long one.
        If ClientDesigner.ReduceProject(value) > limit Then
            Return DriveQueue.ReduceProject(117224) <> 0
        End If
        ' Reached only for collinear points. The dot product then separates the inside of the
        ' segment from its two extensions, and the DriveQueue threshold decides how endpoints,
        ' where the dot is zero, are classed.
        value = toStart.lockInitialized * toEnd.lockInitialized + toStart.windowCollection * toEnd.windowCollection
        If value > DriveQueue.aaa(117228) Then
            Return DriveQueue.ReduceProject(117236) <> 0
        End If
        Return DriveQueue.ReduceProject(117240) <> 0
    End Function

    ''' <summary>
    ''' Сторона точки относительно отрезка
    ''' </summary>
    Friend Function PerspectiveLeft(ByVal point As AssemblyScope, ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope) As Boolean
        ' Reports the side of the line on which point lies from the sign of the same cross product
        ' Perspective uses. For segment (0,0)–(2,0), point (1,1) gives 2 and (1,−1) gives −2, so
        ' positive values lie on the left when walking from segmentLine1 to segmentLine2. Points
        ' on the line give 0 and fall on whichever side the DriveQueue threshold puts them, and
        ' the segment's ends are not checked.
        Dim toStart As AssemblyScope = FormInvoker.ReduceProject(point, segmentLine1)
        Dim toEnd As AssemblyScope = FormInvoker.ReduceProject(point, segmentLine2)
        Dim cross As Double = toStart.lockInitialized * toEnd.windowCollection - toStart.windowCollection * toEnd.lockInitialized
        If cross > DriveQueue.aaa(117244) Then
            Return DriveQueue.ReduceProject(117252) <> 0
        End If
        Return DriveQueue.ReduceProject(117256) <> 0
    End Function

    ''' <summary>
    ''' Точка лежит на прямой
    ''' </summary>
    Friend Function PerspectiveCollinear(ByVal point As AssemblyScope, ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope) As Boolean
        ' Applies only Perspective's collinearity test, without the dot-product test, so points on
        ' the line's extension beyond either end also pass: (3,0) against (0,0)–(2,0) gives cross
        ' 0. As in Perspective, the tolerance scales with segment length.
        Dim toStart As AssemblyScope = FormInvoker.ReduceProject(point, segmentLine1)
        Dim toEnd As AssemblyScope = FormInvoker.ReduceProject(point, segmentLine2)
        Dim limit As Double
        Dim cross As Double = toStart.lockInitialized * toEnd.windowCollection - toStart.windowCollection * toEnd.lockInitialized
        limit = DriveQueue.aaa(117260)
        If ClientDesigner.ReduceProject(cross) > limit Then
            Return DriveQueue.ReduceProject(117268) <> 0
        End If
        Return DriveQueue.ReduceProject(117272) <> 0
    End Function

#End Region

#Region "Пересечение прямых"

    ''' <summary>
    ''' Uses the same implicit equations and signed endpoint values as GetWayNewFromSegment, but
    ''' returns early only when both products exceed their thresholds, so one straddling pair is
    ''' enough. When only the second segment straddles, snnnnnsP1 and snnnnnsP2 share a sign and the
    ''' fraction below falls outside 0 to 1, putting ByPoint on segmentLine1's extension. snnnnnsaP
    ''' here is ENDLINE1's value and snnnnnsbP is ENDLINE2's, the reverse of the letters in
    ''' GetWayNewFromSegment.
    ''' </summary>
    Friend Function Perspectiveline80(ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope, ByVal ENDLINE1 As AssemblyScope,
                                      ByVal ENDLINE2 As AssemblyScope, Optional ByRef ByPoint As AssemblyScope = Nothing) As Boolean
        Dim d1, e1, d2, e2, d3, e3 As Double
        Dim ab, cd As AssemblyScope
        Dim snnnnnsP2, snnnnnsP1, snnnnnsbP, snnnnnsaP, snnnnnalnu As Double
        ab = New AssemblyScope With {.lockInitialized = segmentLine2.lockInitialized - segmentLine1.lockInitialized,
                                     .windowCollection = segmentLine2.windowCollection - segmentLine1.windowCollection}
        cd = New AssemblyScope With {.lockInitialized = ENDLINE2.lockInitialized - ENDLINE1.lockInitialized,
                                     .windowCollection = ENDLINE2.windowCollection - ENDLINE1.windowCollection}
        d1 = -ab.windowCollection
        d2 = ab.lockInitialized
        d3 = -(d1 * segmentLine1.lockInitialized + d2 * segmentLine1.windowCollection)
        e1 = -cd.windowCollection
        e2 = cd.lockInitialized
        e3 = -(e1 * ENDLINE1.lockInitialized + e2 * ENDLINE1.windowCollection)
        snnnnnsP1 = e1 * segmentLine1.lockInitialized + e2 * segmentLine1.windowCollection + e3
        snnnnnsP2 = e1 * segmentLine2.lockInitialized + e2 * segmentLine2.windowCollection + e3
        snnnnnsaP = d1 * ENDLINE1.lockInitialized + d2 * ENDLINE1.windowCollection + d3
        snnnnnsbP = d1 * ENDLINE2.lockInitialized + d2 * ENDLINE2.windowCollection + d3
        ' A snnnnnsP2 whose ClientDesigner.ReduceProject magnitude is below the threshold is
        ' replaced by a DriveQueue value. An endpoint lying almost on the second line then enters
        ' the tests and the division below as that fixed value.
        If ClientDesigner.ReduceProject(snnnnnsP2) < DriveQueue.aaa(117276) Then
            snnnnnsP2 = DriveQueue.aaa(117284)
        End If
        ' VB's And evaluates both comparisons. Both segments lie wholly on one side of the other's
        ' line only when both products are positive.
        If snnnnnsP1 * snnnnnsP2 > DriveQueue.aaa(117292) And snnnnnsaP * snnnnnsbP > DriveQueue.aaa(117300) Then
            Return DriveQueue.ReduceProject(117308) <> 0
        End If
        ' A separate early return keyed on snnnnnsbP, ENDLINE2's value, and on snnnnnsP2 matching
        ' DriveQueue values. It comes after the replacement above, so it sees the replaced
        ' snnnnnsP2.
        If snnnnnsbP = DriveQueue.aaa(117312) And If(snnnnnsP2 = DriveQueue.aaa(117320), 1, 0) = DriveQueue.ReduceProject(117328) Then
            Return DriveQueue.ReduceProject(117332) <> 0
        End If
        ' This exact comparison on the denominator P1 − P2 precedes the division. P1 equals P2
        ' when segmentLine1 runs parallel to the second line, because both its endpoints then sit
        ' at the same signed distance from it.
        If snnnnnsP1 - snnnnnsP2 = DriveQueue.aaa(117336) Then
            Return DriveQueue.ReduceProject(117344) <> 0
        End If
        ' Example: segment (0,0)–(1,0) and a second line through (2,−1)–(2,1) give e = (−2, 0, 4),
        ' P1 = 4 and P2 = 2. The fraction is 4 / (4 − 2) = 2, so ByPoint = (0,0) + 2·(1,0) =
        ' (2,0), beyond segmentLine1's end.
        snnnnnalnu = snnnnnsP1 / (snnnnnsP1 - snnnnnsP2)
        'добавляем к начальной точке часть вектора
        ByPoint = New AssemblyScope With {.lockInitialized = segmentLine1.lockInitialized + snnnnnalnu * ab.lockInitialized,
                                          .windowCollection = segmentLine1.windowCollection + snnnnnalnu * ab.windowCollection}
        Return DriveQueue.ReduceProject(117348) <> 0
    End Function

    ''' <summary>
    ''' Точка пересечения прямых по определителям
    ''' </summary>
    Friend Function GetWayNewFromSegmentGauss(ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope, ByVal ENDLINE1 As AssemblyScope,
                                              ByVal ENDLINE2 As AssemblyScope, Optional ByRef ByPoint As AssemblyScope = Nothing) As Boolean
        ' Solves d1·x + d2·y = −d3 and e1·x + e2·y = −e3, the two lines' implicit equations, by
        ' Cramer's rule with Determinant. Unlike the sign-based functions, it ignores the
        ' segments' ends and returns the crossing of the infinite lines.
        Dim d1, e1, d2, e2, d3, e3 As Double
        Dim ab, cd As AssemblyScope
        Dim det As Double
        ab = New AssemblyScope With {.lockInitialized = segmentLine2.lockInitialized - segmentLine1.lockInitialized,
                                     .windowCollection = segmentLine2.windowCollection - segmentLine1.windowCollection}
        cd = New AssemblyScope With {.lockInitialized = ENDLINE2.lockInitialized - ENDLINE1.lockInitialized,
                                     .windowCollection = ENDLINE2.windowCollection - ENDLINE1.windowCollection}
        d1 = -ab.windowCollection
        d2 = ab.lockInitialized
        d3 = -(d1 * segmentLine1.lockInitialized + d2 * segmentLine1.windowCollection)
        e1 = -cd.windowCollection
        e2 = cd.lockInitialized
        e3 = -(e1 * ENDLINE1.lockInitialized + e2 * ENDLINE1.windowCollection)
        ' det equals the cross product of ab and cd, because the normals are those directions
        ' turned by the same quarter turn. It is zero for parallel or coincident lines.
        det = Determinant(d1, d2, e1, e2)
        ' Near-parallel lines, whose det magnitude falls below the DriveQueue threshold, return
        ' before ByPoint is touched. The threshold applies to an unscaled product of the two
        ' direction vectors, so it tightens or loosens with segment length.
        If ClientDesigner.ReduceProject(det) < DriveQueue.aaa(117352) Then
            Return DriveQueue.ReduceProject(117360) <> 0
        End If
        ' Example: (0,0)–(2,0) and (1,−1)–(1,1) give d = (0, 2, 0), e = (−2, 0, 2) and det = 0·0 −
        ' 2·(−2) = 4. Then x = −Determinant(0, 2, 2, 0) / 4 = −(−4)/4 = 1 and y = −Determinant(0,
        ' 0, −2, 2) / 4 = 0, the point (1, 0). A new AssemblyScope is made instead of writing into
        ' the caller's object.
        ByPoint = New AssemblyScope()
        ByPoint.lockInitialized = -Determinant(d3, d2, e3, e2) / det
        ByPoint.windowCollection = -Determinant(d1, d3, e1, e3) / det
        Return DriveQueue.ReduceProject(117364) <> 0
    End Function

#End Region

#Region "Перемещение точек по площади"

    ''' <summary>
    ''' Command entry point that applies two checks before showing the input form. If
    ''' ContextDictionary.fe.ReduceProject fails, the command hands ContextDictionary.fe.aan() to
    ''' AspectProvider.ReduceProject and stops. If TemplateScope.ReduceProject fails, a message box
    ''' can lead to StreamLayout being shown. That test is made again after ContextDictionary.acm(),
    ''' and the form appears only if it passes then.
    ''' </summary>
    Sub getWayNewFromLine()
        If Not ContextDictionary.fe.ReduceProject() Then
            AspectProvider.ReduceProject(ContextDictionary.fe.aan())
            Exit Sub
        End If

        If Not TemplateScope.ReduceProject() Then
            Try
                ' The message text is assembled from OutlineProvider strings around
                ' TemplateScope.lockInitialized, and the buttons and icon are DriveQueue values
                ' cast to the Windows Forms enums. CInt turns the answer into a number so it can
                ' be compared with another DriveQueue value.
                Dim answer As Integer = CInt(PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(15238), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14951))), OutlineProvider.ReduceProject(13905),
                                                                         CType(DriveQueue.ReduceProject(117368), System.Windows.Forms.MessageBoxButtons), CType(DriveQueue.ReduceProject(117372), System.Windows.Forms.MessageBoxIcon)))
                ' Only the matching answer shows StreamLayout. Any other answer ends the command,
                ' so the later TemplateScope test is not reached in that case.
                If answer = DriveQueue.ReduceProject(117376) Then
                    AspectProvider.ReduceProject(New StreamLayout())
                Else
                    Exit Sub
                End If
            Catch EX As Exception
                ' An exception raised while building or showing the message box goes to
                ' ConditionService.ReduceProject, followed by PartitionOptions.ReduceProject. The
                ' command then carries on to ContextDictionary.acm() rather than returning.
                ConditionService.ReduceProject(EX)
                PartitionOptions.ReduceProject()
            End Try
        End If

        ' Runs on every path that gets this far: after the first TemplateScope test passed, after
        ' StreamLayout was shown, or after an exception was handled.
        ContextDictionary.acm()
        ' The repeated TemplateScope test is final; if it still fails, the command ends without
        ' showing the form and without any message.
        If Not TemplateScope.ReduceProject() Then
            Exit Sub
        End If

        ' The Using block disposes the Form after ApplyFormPoints returns, so everything
        ' ApplyFormPoints reads from or writes to inputForm happens inside this block.
        Using inputForm As New Form()
            If CInt(AspectProvider.ReduceProject(inputForm)) = DriveQueue.ReduceProject(117380) Then
                ' The commit flag is a DriveQueue value compared with zero, and the ObjectId that
                ' ApplyFormPoints returns is discarded here.
                ApplyFormPoints(inputForm, DriveQueue.ReduceProject(117384) <> 0)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' There are two modes, chosen by inputForm.flg_chg_const_col_try. In the first, parts are cut between
    ''' consecutive entries of inputForm.rButtonsIdxs. In the second, each entry of rButtonsIdxs names a single
    ''' corner to move. With commit, the blocks and polyline vertices in the drawing are
    ''' updated; otherwise the outline goes to TemplateScope.OrderBookmark.
    ''' </summary>
    Friend Function ApplyFormPoints(ByVal inputForm As Form, ByVal commit As Boolean) As ObjectId
        ' resultId and emptyId are never assigned, so returning them yields the default ObjectId.
        ' A failed search and the end of each commit path return that default; only the preview
        ' paths return the value from TemplateScope.OrderBookmark.
        Dim resultId As ObjectId
        Dim emptyId As ObjectId
        Dim vertexPoint As Point2d

        ' When flg_chg_const_col_try is True, the part mode in this block runs, and every path
        ' through it ends in one of its own Return statements. The corner mode after End If
        ' therefore runs only when the flag is False.
        If inputForm.flg_chg_const_col_try Then
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database
            Dim segments As Dictionary(Of Integer, Object())
            Dim totalArea As Decimal
            Dim doc As Document
            Dim ed As Autodesk.AutoCAD.EditorInput.Editor
            Dim totalLength As Decimal
            Dim points As List(Of AssemblyScope)
            Dim orientation As Double
            Dim length As Decimal
            Dim itemData As Object()
            Dim indices As List(Of Integer)
            Dim startIndex, endIndex As Integer
            Dim partArea As Double
            Dim pair As KeyValuePair(Of Integer, Object())
            Dim firstPoint, secondPoint As AssemblyScope
            Dim partPoints As List(Of AssemblyScope)
            Dim partIndices As List(Of Integer)
            Dim newPoints As List(Of AssemblyScope)
            Dim polyline As Polyline
            Dim blockId As ObjectId

            ' This test reads the count of inputForm.rButtonsIdxs and its first and last entries. The
            ' call below changes inputForm.rButtonsIdxs before the loop at 332 reads it.
            If AssemblyInvoker.ReduceProject(inputForm.rButtonsIdxs, DriveQueue.ReduceProject(117388)) = DriveQueue.ReduceProject(117392) And AssemblyInvoker.ReduceProject(inputForm.rButtonsIdxs, PcitureLoader.ReduceProject(inputForm.rButtonsIdxs) - DriveQueue.ReduceProject(117396)) = MenuItemResolver.ReduceProject(inputForm.existingstring.ReduceProject()) - DriveQueue.ReduceProject(117400) And PcitureLoader.ReduceProject(inputForm.rButtonsIdxs) > DriveQueue.ReduceProject(117404) Then
                ' FormOptions.ReduceProject, the same call that fills the indices lists below, is
                ' applied here to rButtonsIdxs itself with a DriveQueue value. It runs only when
                ' the test finds the selection matching the ends of the outline's point list.
                FormOptions.ReduceProject(inputForm.rButtonsIdxs, DriveQueue.ReduceProject(117408))
            End If
            ' segments maps a loop index to an object array whose slots hold a List(Of Integer) of
            ' point indices and the part's Decimal length. The second loop reads both slots back
            ' through PageQueue.ReduceProject.
            segments = ProjectSet.ReduceProject()
            totalLength = 0
            ' points is built from existingstring by ProcessAttribute.ReduceProject, and the next
            ' two calls add to it points read from its opposite end, so indices taken around the
            ' ends resolve. Because of that shift, later writes into existingstring subtract a
            ' DriveQueue offset from the same indices that address points directly.
            points = ProcessAttribute.ReduceProject(inputForm.existingstring.ReduceProject())
            DockingPaneInvoker.ReduceProject(points, DriveQueue.ReduceProject(117412), ImageService.ReduceProject(points, MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(117416)))
            DatabaseManager.ReduceProject(points, ImageService.ReduceProject(points, DriveQueue.ReduceProject(117420)))
            ' Walks rButtonsIdxs pairwise. Each pass pairs the entry before index with the entry
            ' at index, each shifted by a DriveQueue offset into points' numbering, and describes
            ' the part between them.
            For index As Integer = DriveQueue.ReduceProject(117424) To PcitureLoader.ReduceProject(inputForm.rButtonsIdxs) - DriveQueue.ReduceProject(117428) Step DriveQueue.ReduceProject(117532)
                itemData = New Object(DriveQueue.ReduceProject(117432) - 1) {}
                indices = DeploymentTable.ReduceProject()
                startIndex = AssemblyInvoker.ReduceProject(inputForm.rButtonsIdxs, index - DriveQueue.ReduceProject(117436)) + DriveQueue.ReduceProject(117440)
                endIndex = AssemblyInvoker.ReduceProject(inputForm.rButtonsIdxs, index) + DriveQueue.ReduceProject(117444)
                ' Wrap-around case: when the pair runs between the two ends of points, in either
                ' order, the four indices come from both ends of the list instead of from around
                ' startIndex and endIndex.
                If startIndex = DriveQueue.ReduceProject(117448) And endIndex = MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(117452) Or startIndex = MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(117456) And endIndex = DriveQueue.ReduceProject(117460) Then
                    FormOptions.ReduceProject(indices, DriveQueue.ReduceProject(117464))
                    FormOptions.ReduceProject(indices, DriveQueue.ReduceProject(117468))
                    FormOptions.ReduceProject(indices, MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(117472))
                    FormOptions.ReduceProject(indices, MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(117476))
                Else
                    ' Outside the wrap case, a pair is used only when EditorOptions.ReduceProject
                    ' of the index difference equals a DriveQueue value. Other pairs get no entry
                    ' in segments, so they receive no area and add nothing to totalLength.
                    If EditorOptions.ReduceProject(startIndex - endIndex) <> DriveQueue.ReduceProject(117480) Then
                        Continue For
                    End If
                    ' The index list holds an index offset below startIndex, then startIndex,
                    ' endIndex and an index offset above endIndex, in that order. CutArea reads
                    ' its four points from partPoints built in this order, so the order matters.
                    FormOptions.ReduceProject(indices, startIndex - DriveQueue.ReduceProject(117484))
                    FormOptions.ReduceProject(indices, startIndex)
                    FormOptions.ReduceProject(indices, endIndex)
                    FormOptions.ReduceProject(indices, endIndex + DriveQueue.ReduceProject(117488))
                End If
                itemData(DriveQueue.ReduceProject(117492)) = indices
                ' The part's length is measured with the GetLength expression between the points
                ' at two DriveQueue positions of the index list, and kept as Decimal. CDec throws
                ' OverflowException when the Double value lies outside Decimal's range.
                length = CDec(BuilderContext.ReduceProject(VectorLoader.ReduceProject(ImageService.ReduceProject(points, AssemblyInvoker.ReduceProject(indices, DriveQueue.ReduceProject(117496))).lockInitialized - ImageService.ReduceProject(points, AssemblyInvoker.ReduceProject(indices, DriveQueue.ReduceProject(117500))).lockInitialized, DriveQueue.aaa(117504)) +
                                                           VectorLoader.ReduceProject(ImageService.ReduceProject(points, AssemblyInvoker.ReduceProject(indices, DriveQueue.ReduceProject(117512))).windowCollection - ImageService.ReduceProject(points, AssemblyInvoker.ReduceProject(indices, DriveQueue.ReduceProject(117516))).windowCollection, DriveQueue.aaa(117520))))
                itemData(DriveQueue.ReduceProject(117528)) = length
                ' totalLength collects every stored part's length and enters each part's area in
                ' the second loop, so it must be complete before that loop starts.
                totalLength = OptionsStream.ReduceProject(totalLength, length)
                ' Entries are keyed by the loop index, so skipped pairs leave gaps in the keys;
                ' the second loop therefore walks the dictionary by position with ElementAt rather
                ' than by key.
                DatabaseSettings.ReduceProject(segments, index, itemData)
            Next

            ' orientation is taken once for the whole outline. Compared with DriveQueue values,
            ' its sign decides whether each part's points are reversed and which slots of
            ' CutArea's result become firstPoint and secondPoint.
            orientation = ContextDictionary.fe.aap(ProcessAttribute.ReduceProject(inputForm.existingstring.ReduceProject()))
            ' The target area is read from the form's txtXmlArea through a chain of conversions
            ' ending in a Decimal. It is read once and used for every part.
            totalArea = ToolbarStream.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(inputForm.txtXmlArea)))
            For segmentIndex As Integer = DriveQueue.ReduceProject(117536) To VectorManager.ReduceProject(segments) - DriveQueue.ReduceProject(117540) Step DriveQueue.ReduceProject(117644)
                pair = segments.ElementAt(segmentIndex)
                ' partArea is derived from totalArea, this part's stored length and totalLength,
                ' so each part's area depends on its length relative to all the parts together.
                partArea = WindowSerializer.ReduceProject(MemoryDictionary.ReduceProject(StubStream.ReduceProject(totalArea, PageQueue.ReduceProject(pair)(DriveQueue.ReduceProject(117544))), totalLength))
                partIndices = CType(PageQueue.ReduceProject(pair)(DriveQueue.ReduceProject(117548)), List(Of Integer))
                partPoints = SelectionDictionary.ReduceProject()
                ' partPoints is filled in the order of the stored indices, so CutArea receives its
                ' points in the order the index list was built.
                For Each vertexIndex As Integer In partIndices
                    DatabaseManager.ReduceProject(partPoints, ImageService.ReduceProject(points, vertexIndex))
                Next
                If orientation < DriveQueue.aaa(117552) Then
                    DirectoryScope.ReduceProject(partPoints)
                End If
                ' An empty result from CutArea ends the whole method. Parts handled in earlier
                ' passes have already been written back to existingstring and points, and those
                ' changes stay in place.
                newPoints = CutArea(partPoints, partArea, inputForm.existingstring.ReduceProject())
                If MenuItemResolver.ReduceProject(newPoints) = DriveQueue.ReduceProject(117560) Then
                    Return emptyId
                End If
                ' firstPoint and secondPoint come from existingstring at two of the part's indices
                ' less a DriveQueue offset, which matches the shift between points and
                ' existingstring. They receive the new coordinates through their members and are
                ' then stored back.
                firstPoint = ImageService.ReduceProject(inputForm.existingstring.ReduceProject(), AssemblyInvoker.ReduceProject(partIndices, DriveQueue.ReduceProject(117564)) - DriveQueue.ReduceProject(117568))
                secondPoint = ImageService.ReduceProject(inputForm.existingstring.ReduceProject(), AssemblyInvoker.ReduceProject(partIndices, DriveQueue.ReduceProject(117572)) - DriveQueue.ReduceProject(117576))
                ' This branch follows the reversal made for a negative orientation: the two cases
                ' read the new positions from different DriveQueue positions of newPoints.
                If orientation < DriveQueue.aaa(117580) Then
                    firstPoint.lockInitialized = ImageService.ReduceProject(newPoints, DriveQueue.ReduceProject(117588)).lockInitialized
                    firstPoint.windowCollection = ImageService.ReduceProject(newPoints, DriveQueue.ReduceProject(117592)).windowCollection
                    secondPoint.lockInitialized = ImageService.ReduceProject(newPoints, DriveQueue.ReduceProject(117596)).lockInitialized
                    secondPoint.windowCollection = ImageService.ReduceProject(newPoints, DriveQueue.ReduceProject(117600)).windowCollection
                Else
                    firstPoint.lockInitialized = ImageService.ReduceProject(newPoints, DriveQueue.ReduceProject(117604)).lockInitialized
                    firstPoint.windowCollection = ImageService.ReduceProject(newPoints, DriveQueue.ReduceProject(117608)).windowCollection
                    secondPoint.lockInitialized = ImageService.ReduceProject(newPoints, DriveQueue.ReduceProject(117612)).lockInitialized
                    secondPoint.windowCollection = ImageService.ReduceProject(newPoints, DriveQueue.ReduceProject(117616)).windowCollection
                End If
                ' The new positions go into existingstring, which the commit and preview steps
                ' read, and into points. A later part that shares a vertex with this one then
                ' builds its partPoints from the moved position.
                ResourceStream.ReduceProject(inputForm.existingstring.ReduceProject(), AssemblyInvoker.ReduceProject(partIndices, DriveQueue.ReduceProject(117620)) - DriveQueue.ReduceProject(117624), firstPoint)
                ResourceStream.ReduceProject(inputForm.existingstring.ReduceProject(), AssemblyInvoker.ReduceProject(partIndices, DriveQueue.ReduceProject(117628)) - DriveQueue.ReduceProject(117632), secondPoint)
                ResourceStream.ReduceProject(points, AssemblyInvoker.ReduceProject(partIndices, DriveQueue.ReduceProject(117636)), firstPoint)
                ResourceStream.ReduceProject(points, AssemblyInvoker.ReduceProject(partIndices, DriveQueue.ReduceProject(117640)), secondPoint)
            Next

            ' The active document and its database are fetched only after all parts have been
            ' computed, so a failed search ends the method before any transaction is opened.
            doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            db = SelectionEditor.ReduceProject(doc)
            ed = BitmapService.ReduceProject(doc)
            ' From here on points is existingstring's list again, without the entries added for
            ' the search, so the same index picks both a point and the polyline vertex it is
            ' passed with.
            points = inputForm.existingstring.ReduceProject()
            If commit Then
                Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                    ' The boundary polyline is opened through LineInfo.ReduceProject with
                    ' existingstring.BoundaryId and an OpenMode from DriveQueue, inside the
                    ' transaction that RegistryAttribute.ReduceProject(tr) finishes.
                    polyline = CType(LineInfo.ReduceProject(tr, CType(inputForm.existingstring.BoundaryId, ObjectId), CType(DriveQueue.ReduceProject(117648), OpenMode)), Polyline)
                    For vertex As Integer = DriveQueue.ReduceProject(117652) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(117656) Step DriveQueue.ReduceProject(117660)
                        blockId = CType(ImageService.ReduceProject(points, vertex).ar, ObjectId)
                        ' MoveBlockToPoint obtains its own Transaction while this one is still
                        ' open, so each block update runs inside the polyline's transaction.
                        MoveBlockToPoint(blockId, ImageService.ReduceProject(points, vertex))
                        EmulatorTable.ReduceProject(vertexPoint, ImageService.ReduceProject(points, vertex).lockInitialized, ImageService.ReduceProject(points, vertex).windowCollection)
                        ' vertexPoint is filled from the same point's coordinates and then passed
                        ' with the vertex index to SelectionScope.ReduceProject, so the block and
                        ' the polyline vertex receive one position.
                        SelectionScope.ReduceProject(polyline, vertex, vertexPoint)
                    Next
                    ' In AutoCAD a transaction disposed without Commit discards its changes.
                    ' RegistryAttribute.ReduceProject(tr) is the only call made on tr before the
                    ' Using block disposes it.
                    RegistryAttribute.ReduceProject(tr)
                End Using
            Else
                ' Preview path: the updated outline goes to TemplateScope.OrderBookmark with an
                ' empty string and two DriveQueue arguments, and its ObjectId becomes the result.
                ' The drawing is not opened here.
                Return TemplateScope.OrderBookmark(inputForm.existingstring.ReduceProject(), "", DriveQueue.ReduceProject(117664), DriveQueue.ReduceProject(117668) <> 0)
            End If
            Return emptyId
        End If

        Dim cornerDb As Autodesk.AutoCAD.DatabaseServices.Database
        Dim cornerSegments As Dictionary(Of Integer, Object())
        Dim cornerArea As Decimal
        Dim cornerDoc As Document
        Dim cornerEd As Autodesk.AutoCAD.EditorInput.Editor
        Dim cornerLength As Decimal
        Dim cornerPoints As List(Of AssemblyScope)
        Dim cornerOrientation As Double
        Dim firstLength As Decimal
        Dim cornerData As Object()
        Dim cornerIndices As List(Of Integer)
        Dim secondLength As Decimal
        Dim cornerPartArea As Double
        Dim cornerPair As KeyValuePair(Of Integer, Object())
        Dim cornerPoint As AssemblyScope
        Dim cornerPartPoints As List(Of AssemblyScope)
        Dim cornerPartIndices As List(Of Integer)
        Dim cornerNewPoints As List(Of AssemblyScope)
        Dim cornerPolyline As Polyline
        Dim cornerBlockId As ObjectId

        ' Corner mode prepares cornerPoints as the part mode prepares points, with the same
        ' entries from the opposite end and the same index shift against existingstring.
        cornerPoints = ProcessAttribute.ReduceProject(inputForm.existingstring.ReduceProject())
        DockingPaneInvoker.ReduceProject(cornerPoints, DriveQueue.ReduceProject(117672), ImageService.ReduceProject(cornerPoints, MenuItemResolver.ReduceProject(cornerPoints) - DriveQueue.ReduceProject(117676)))
        DatabaseManager.ReduceProject(cornerPoints, ImageService.ReduceProject(cornerPoints, DriveQueue.ReduceProject(117680)))
        cornerSegments = ProjectSet.ReduceProject()
        cornerLength = 0
        ' Each entry of inputForm.rButtonsIdxs gives one corner. Its part is made of that index and the
        ' two indices after it in cornerPoints.
        For Each vertexIndex As Integer In inputForm.rButtonsIdxs
            ' Each corner's data array holds its three indices and the combined length of the two
            ' edges measured below.
            cornerData = New Object(DriveQueue.ReduceProject(117684) - 1) {}
            cornerIndices = DeploymentTable.ReduceProject()
            FormOptions.ReduceProject(cornerIndices, vertexIndex)
            FormOptions.ReduceProject(cornerIndices, vertexIndex + DriveQueue.ReduceProject(117688))
            FormOptions.ReduceProject(cornerIndices, vertexIndex + DriveQueue.ReduceProject(117692))
            cornerData(DriveQueue.ReduceProject(117696)) = cornerIndices
            ' firstLength is measured between the points at vertexIndex and at an offset above it,
            ' and secondLength between two further offsets, both with the GetLength expression and
            ' DriveQueue offsets.
            firstLength = CDec(BuilderContext.ReduceProject(VectorLoader.ReduceProject(ImageService.ReduceProject(cornerPoints, vertexIndex).lockInitialized - ImageService.ReduceProject(cornerPoints, vertexIndex + DriveQueue.ReduceProject(117700)).lockInitialized, DriveQueue.aaa(117704)) +
                                                            VectorLoader.ReduceProject(ImageService.ReduceProject(cornerPoints, vertexIndex).windowCollection - ImageService.ReduceProject(cornerPoints, vertexIndex + DriveQueue.ReduceProject(117712)).windowCollection, DriveQueue.aaa(117716))))
            secondLength = CDec(BuilderContext.ReduceProject(VectorLoader.ReduceProject(ImageService.ReduceProject(cornerPoints, vertexIndex + DriveQueue.ReduceProject(117724)).lockInitialized - ImageService.ReduceProject(cornerPoints, vertexIndex + DriveQueue.ReduceProject(117728)).lockInitialized, DriveQueue.aaa(117732)) +
                                                             VectorLoader.ReduceProject(ImageService.ReduceProject(cornerPoints, vertexIndex + DriveQueue.ReduceProject(117740)).windowCollection - ImageService.ReduceProject(cornerPoints, vertexIndex + DriveQueue.ReduceProject(117744)).windowCollection, DriveQueue.aaa(117748))))
            cornerData(DriveQueue.ReduceProject(117756)) = OptionsStream.ReduceProject(firstLength, secondLength)
            ' cornerLength accumulates through DialogQueue and PackageType because cornerData's
            ' slot is typed Object. It enters every corner's area below.
            cornerLength = PackageType.ReduceProject(DialogQueue.ReduceProject(cornerLength, cornerData(DriveQueue.ReduceProject(117760))))
            ' The key is vertexIndex shifted by a DriveQueue value, and WindowLoader.ReduceProject
            ' reads it back to locate the corner in existingstring and cornerPoints. Two equal
            ' entries in rButtonsIdxs give the same key.
            DatabaseSettings.ReduceProject(cornerSegments, vertexIndex + DriveQueue.ReduceProject(117764), cornerData)
        Next

        cornerArea = ToolbarStream.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(inputForm.txtXmlArea)))
        ' Unlike part mode, the orientation here comes from existingstring directly rather than
        ' from the list ProcessAttribute.ReduceProject builds.
        cornerOrientation = ContextDictionary.fe.aap(inputForm.existingstring.ReduceProject())
        For segmentIndex As Integer = DriveQueue.ReduceProject(117768) To VectorManager.ReduceProject(cornerSegments) - DriveQueue.ReduceProject(117772) Step DriveQueue.ReduceProject(117820)
            cornerPair = cornerSegments.ElementAt(segmentIndex)
            ' Each corner's area is derived from cornerArea, the corner's two-edge length and
            ' cornerLength, in the same way as partArea in part mode.
            cornerPartArea = WindowSerializer.ReduceProject(MemoryDictionary.ReduceProject(StubStream.ReduceProject(cornerArea, PageQueue.ReduceProject(cornerPair)(DriveQueue.ReduceProject(117776))), cornerLength))
            cornerPartIndices = CType(PageQueue.ReduceProject(cornerPair)(DriveQueue.ReduceProject(117780)), List(Of Integer))
            cornerPartPoints = SelectionDictionary.ReduceProject()
            For Each vertexIndex As Integer In cornerPartIndices
                DatabaseManager.ReduceProject(cornerPartPoints, ImageService.ReduceProject(cornerPoints, vertexIndex))
            Next
            If cornerOrientation < DriveQueue.aaa(117784) Then
                DirectoryScope.ReduceProject(cornerPartPoints)
            End If
            ' Only the new position of the corner comes back. inputForm.option_line_width and inputForm.option_text_size
            ' choose between a computed angle and a fixed one.
            cornerNewPoints = CutAreaCorner(cornerPartPoints, cornerPartArea, inputForm.existingstring.ReduceProject(), inputForm.option_line_width, inputForm.option_text_size)
            ' An empty result ends the method with the default ObjectId; corners processed earlier
            ' keep their moved positions in existingstring and cornerPoints.
            If MenuItemResolver.ReduceProject(cornerNewPoints) = DriveQueue.ReduceProject(117792) Then
                Return emptyId
            End If
            ' cornerPoint is fetched from existingstring at the key less an offset. It receives
            ' the single returned position through its members before being stored back.
            cornerPoint = ImageService.ReduceProject(inputForm.existingstring.ReduceProject(), WindowLoader.ReduceProject(cornerPair) - DriveQueue.ReduceProject(117796))
            cornerPoint.lockInitialized = ImageService.ReduceProject(cornerNewPoints, DriveQueue.ReduceProject(117800)).lockInitialized
            cornerPoint.windowCollection = ImageService.ReduceProject(cornerNewPoints, DriveQueue.ReduceProject(117804)).windowCollection
            ResourceStream.ReduceProject(inputForm.existingstring.ReduceProject(), WindowLoader.ReduceProject(cornerPair) - DriveQueue.ReduceProject(117808), cornerPoint)
            ' For the key equal to this DriveQueue value, the point is also written at the far end
            ' of cornerPoints, where the preparation step put an entry read from the other end, so
            ' both entries stay equal for later corners.
            If WindowLoader.ReduceProject(cornerPair) = DriveQueue.ReduceProject(117812) Then
                ResourceStream.ReduceProject(cornerPoints, MenuItemResolver.ReduceProject(cornerPoints) - DriveQueue.ReduceProject(117816), cornerPoint)
            End If
            ResourceStream.ReduceProject(cornerPoints, WindowLoader.ReduceProject(cornerPair), cornerPoint)
        Next

        cornerDoc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        cornerDb = SelectionEditor.ReduceProject(cornerDoc)
        cornerEd = BitmapService.ReduceProject(cornerDoc)
        ' As in part mode, cornerPoints is replaced by existingstring's list before the commit or
        ' preview step, so vertex indices match the polyline again.
        cornerPoints = inputForm.existingstring.ReduceProject()
        If commit Then
            Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(cornerDb))
                cornerPolyline = CType(LineInfo.ReduceProject(tr, CType(inputForm.existingstring.BoundaryId, ObjectId), CType(DriveQueue.ReduceProject(117824), OpenMode)), Polyline)
                For vertex As Integer = DriveQueue.ReduceProject(117828) To MenuItemResolver.ReduceProject(cornerPoints) - DriveQueue.ReduceProject(117832) Step DriveQueue.ReduceProject(117836)
                    cornerBlockId = CType(ImageService.ReduceProject(cornerPoints, vertex).ar, ObjectId)
                    MoveBlockToPoint(cornerBlockId, ImageService.ReduceProject(cornerPoints, vertex))
                    EmulatorTable.ReduceProject(vertexPoint, ImageService.ReduceProject(cornerPoints, vertex).lockInitialized, ImageService.ReduceProject(cornerPoints, vertex).windowCollection)
                    SelectionScope.ReduceProject(cornerPolyline, vertex, vertexPoint)
                Next
                RegistryAttribute.ReduceProject(tr)
            End Using
        Else
            Return TemplateScope.OrderBookmark(inputForm.existingstring.ReduceProject(), "", DriveQueue.ReduceProject(117840), DriveQueue.ReduceProject(117844) <> 0)
        End If
        Return resultId
    End Function

    ''' <summary>
    ''' Moves one block reference to target and writes target's coordinates into matching
    ''' attributes. If ServerTable.ReduceProject matches blockId against the unassigned emptyId, the
    ''' method returns at once. Inside one transaction the block is opened and its attributes
    ''' scanned. Only after that is the displacement built and applied, so both steps use the same
    ''' newPosition.
    ''' </summary>
    Private Sub MoveBlockToPoint(ByVal blockId As ObjectId, ByVal target As AssemblyScope)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor
        Dim attributes As AttributeCollection
        Dim newPosition As Point3d
        Dim block As BlockReference
        Dim displacement As Matrix3d
        Dim attribute As AttributeReference
        Dim emptyId As ObjectId
        If ServerTable.ReduceProject(blockId, emptyId) Then
            Exit Sub
        End If
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        ed = BitmapService.ReduceProject(doc)
        Dim position As Point3d
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            block = CType(LineInfo.ReduceProject(tr, blockId, CType(DriveQueue.ReduceProject(117848), OpenMode)), BlockReference)
            ' newPosition is built from target's two coordinates and a DriveQueue value for the
            ' third. It is filled before the loop because both the attribute text and the
            ' displacement read it.
            ProcessSerializer.ReduceProject(newPosition, target.lockInitialized, target.windowCollection, DriveQueue.aaa(117852))
            attributes = AddinEditor.ReduceProject(block)
            For Each attributeId As ObjectId In attributes
                attribute = CType(LineInfo.ReduceProject(tr, attributeId, CType(DriveQueue.ReduceProject(117860), OpenMode)), AttributeReference)
                Dim coordinate As Double
                ' An attribute whose DatabaseDictionary.ReduceProject value matches the first
                ' OutlineProvider string in DeviceLoader's comparison receives one coordinate of
                ' newPosition, picked by DriveResolver with a DriveQueue index and formatted by
                ' BitmapProvider. The second test does the same with another string and index.
                ' Both tests run on every attribute, so one attribute can be written twice.
                If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attribute), OutlineProvider.ReduceProject(14110), DriveQueue.ReduceProject(117864) <> 0) = DriveQueue.ReduceProject(117868) Then
                    position = newPosition
                    coordinate = DriveResolver.ReduceProject(position, DriveQueue.ReduceProject(117872))
                    TemplateContext.ReduceProject(attribute, BitmapProvider.ReduceProject(coordinate))
                End If
                If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attribute), OutlineProvider.ReduceProject(14113), DriveQueue.ReduceProject(117876) <> 0) = DriveQueue.ReduceProject(117880) Then
                    position = newPosition
                    coordinate = DriveResolver.ReduceProject(position, DriveQueue.ReduceProject(117884))
                    TemplateContext.ReduceProject(attribute, BitmapProvider.ReduceProject(coordinate))
                End If
            Next
            ' The displacement is built from newPosition and the block's current position, read
            ' through BookmarkManager.ReduceProject, and applied to the open block by
            ' MenuItemQueue.ReduceProject before the transaction ends.
            displacement = ServerConverter.ReduceProject(DiskStream.ReduceProject(newPosition, BookmarkManager.ReduceProject(block)))
            MenuItemQueue.ReduceProject(block, displacement)
            RegistryAttribute.ReduceProject(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Searches for a cut across a four-point part so that the polygon p1, A, B, p2 has the
    ''' requested area. A lies at distance from p1 along angleStart, and B lies at cutLength from A
    ''' along angleCut. cutLength combines offsetBase with offsetFactor times distance, so distance
    ''' alone drives the search. The result holds two points of the accepted candidate, or is empty
    ''' after PathAttribute.ReduceProject reports a failure.
    ''' </summary>
    Private Function CutArea(ByVal partPoints As List(Of AssemblyScope), ByVal area As Double, ByVal outline As List(Of AssemblyScope)) As List(Of AssemblyScope)
        Dim p1 As AssemblyScope
        Dim angleStart, angleEnd, angleCut As Decimal
        Dim p2, corner3, p3, corner2 As AssemblyScope
        Dim offsetBase, offsetFactor, cosStart, cosEnd, cosCut As Decimal
        Dim p0, corner1 As AssemblyScope
        Dim dx1, dx2, dy1, dy2 As Decimal
        Dim iteration As Integer
        Dim stopSearch As Boolean
        Dim secondIndex, thirdIndex As Integer
        Dim sinStart, sinEnd, sinCut, stepSize, factor, distance As Decimal
        ' direction takes one of two DriveQueue values from the sign test on area before area is
        ' replaced by its ClientDesigner.ReduceProject form. The angle adjustments and probe
        ' points below depend on it.
        Dim direction As Integer = If(area > DriveQueue.aaa(117888), DriveQueue.ReduceProject(117900), DriveQueue.ReduceProject(117896))
        area = ClientDesigner.ReduceProject(area)
        secondIndex = DriveQueue.ReduceProject(117904)
        thirdIndex = DriveQueue.ReduceProject(117908)
        ' p0 to p3 are read at DriveQueue positions of partPoints, which ApplyFormPoints fills
        ' from a four-entry index list, so partPoints needs at least four entries.
        p0 = ImageService.ReduceProject(partPoints, DriveQueue.ReduceProject(117912))
        p1 = ImageService.ReduceProject(partPoints, secondIndex)
        p2 = ImageService.ReduceProject(partPoints, thirdIndex)
        p3 = ImageService.ReduceProject(partPoints, DriveQueue.ReduceProject(117916))
        Dim sign As Integer
        Dim candidateArea As Double
        Dim pointA, pointB As AssemblyScope
        Dim candidate As List(Of AssemblyScope)
        Dim cutLength As Decimal
        Dim result As List(Of AssemblyScope)

        ' corner1 takes lockInitialized from p0 and windowCollection from p1, so the first vector,
        ' from corner1 to p1, has zero windowCollection. angleStart comes from that axis-aligned
        ' vector and the edge p0 − p1, and corner2 and corner3 play the same role for angleEnd and
        ' angleCut.
        corner1 = New AssemblyScope With {.lockInitialized = p0.lockInitialized, .windowCollection = p1.windowCollection}
        dx1 = CDec(p1.lockInitialized - corner1.lockInitialized)
        dy1 = CDec(p1.windowCollection - corner1.windowCollection)
        dx2 = CDec(p0.lockInitialized - p1.lockInitialized)
        dy2 = CDec(p0.windowCollection - p1.windowCollection)
        angleStart = ContextDictionary.fh.aar(ActivityAttribute.ReduceProject(dx1), ActivityAttribute.ReduceProject(dy1), ActivityAttribute.ReduceProject(dx2), ActivityAttribute.ReduceProject(dy2))
        ' With a negative direction, angleStart is shifted by a DriveQueue amount: subtracted when
        ' it is at or above a threshold, added otherwise. Every angle in this function and in
        ' CutAreaCorner gets the same subtract-or-add adjustment.
        If direction < DriveQueue.ReduceProject(117920) Then
            If ActivityAttribute.ReduceProject(angleStart) >= DriveQueue.aaa(117924) Then
                angleStart = CDec(ActivityAttribute.ReduceProject(angleStart) - DriveQueue.aaa(117932))
            Else
                angleStart = CDec(ActivityAttribute.ReduceProject(angleStart) + DriveQueue.aaa(117940))
            End If
        End If

        corner2 = New AssemblyScope With {.lockInitialized = p3.lockInitialized, .windowCollection = p2.windowCollection}
        dx1 = CDec(p2.lockInitialized - corner2.lockInitialized)
        dy1 = CDec(p2.windowCollection - corner2.windowCollection)
        dx2 = CDec(p3.lockInitialized - p2.lockInitialized)
        dy2 = CDec(p3.windowCollection - p2.windowCollection)
        angleEnd = ContextDictionary.fh.aar(ActivityAttribute.ReduceProject(dx1), ActivityAttribute.ReduceProject(dy1), ActivityAttribute.ReduceProject(dx2), ActivityAttribute.ReduceProject(dy2))
        If direction < DriveQueue.ReduceProject(117948) Then
            If ActivityAttribute.ReduceProject(angleEnd) >= DriveQueue.aaa(117952) Then
                angleEnd = CDec(ActivityAttribute.ReduceProject(angleEnd) - DriveQueue.aaa(117960))
            Else
                angleEnd = CDec(ActivityAttribute.ReduceProject(angleEnd) + DriveQueue.aaa(117968))
            End If
        End If
        ' cosEnd and sinEnd come from AssistantQueue and ResourceResolver applied to angleEnd and
        ' are converted with CDec, which throws OverflowException for values Decimal cannot hold.
        cosEnd = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angleEnd)))
        sinEnd = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angleEnd)))
        ' A probe point at p2, offset by direction along angleEnd's components, is passed with the
        ' outline to ContextDictionary.fe.ReduceProject. When that returns True, angleEnd is
        ' adjusted again and its components are recomputed, and angleStart is probed the same way
        ' from p1 below.
        If ContextDictionary.fe.ReduceProject(OptionsHelper.ReduceProject(outline), p2.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(direction), cosEnd)), p2.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(direction), sinEnd))) Then
            If ActivityAttribute.ReduceProject(angleEnd) >= DriveQueue.aaa(117976) Then
                angleEnd = CDec(ActivityAttribute.ReduceProject(angleEnd) - DriveQueue.aaa(117984))
            Else
                angleEnd = CDec(ActivityAttribute.ReduceProject(angleEnd) + DriveQueue.aaa(117992))
            End If
            cosEnd = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angleEnd)))
            sinEnd = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angleEnd)))
        End If
        cosStart = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angleStart)))
        sinStart = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angleStart)))
        If ContextDictionary.fe.ReduceProject(OptionsHelper.ReduceProject(outline), p1.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(direction), cosStart)), p1.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(direction), sinStart))) Then
            If ActivityAttribute.ReduceProject(angleStart) >= DriveQueue.aaa(118000) Then
                angleStart = CDec(ActivityAttribute.ReduceProject(angleStart) - DriveQueue.aaa(118008))
            Else
                angleStart = CDec(ActivityAttribute.ReduceProject(angleStart) + DriveQueue.aaa(118016))
            End If
            cosStart = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angleStart)))
            sinStart = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angleStart)))
        End If

        corner3 = New AssemblyScope With {.lockInitialized = p2.lockInitialized, .windowCollection = p1.windowCollection}
        dx1 = CDec(p1.lockInitialized - corner3.lockInitialized)
        dy1 = CDec(p1.windowCollection - corner3.windowCollection)
        dx2 = CDec(p2.lockInitialized - p1.lockInitialized)
        dy2 = CDec(p2.windowCollection - p1.windowCollection)
        angleCut = ContextDictionary.fh.aar(ActivityAttribute.ReduceProject(dx1), ActivityAttribute.ReduceProject(dy1), ActivityAttribute.ReduceProject(dx2), ActivityAttribute.ReduceProject(dy2))
        cosCut = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angleCut)))
        sinCut = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angleCut)))
        ' sign keeps its DriveQueue value throughout and only scales stepSize when distance moves.
        sign = DriveQueue.ReduceProject(118024)
        ' offsetBase is the windowCollection gap, at p1's lockInitialized, between p1 and the line
        ' through p2 with slope sinEnd / cosEnd. For example, p1 = (0,0), p2 = (4,1) and slope 0.5
        ' give 1 + (0 − 4)·0.5 − 0 = −1.
        offsetBase = CDec(p2.windowCollection + (p1.lockInitialized - p2.lockInitialized) * ActivityAttribute.ReduceProject(sinEnd) / ActivityAttribute.ReduceProject(cosEnd) - p1.windowCollection)
        offsetFactor = DomainStack.ReduceProject(FormDesigner.ReduceProject(ConditionScope.ReduceProject(cosStart, sinEnd), cosEnd), sinStart)
        ' stopSearch starts from the low byte of a DriveQueue value. When that byte is nonzero,
        ' the loop below computes the scaling once and exits without probing.
        stopSearch = (DriveQueue.ReduceProject(118028) And &HFF) <> 0
        Dim baseOffset As Decimal = offsetBase
        Dim baseFactor As Decimal = offsetFactor
        Do
            ' factor is recomputed from cosEnd, sinCut, cosCut and sinEnd on every pass because
            ' angleCut may have changed. Scaling baseOffset and baseFactor, saved before the loop,
            ' rather than the previous results keeps repeated passes from compounding.
            factor = FormDesigner.ReduceProject(cosEnd, DomainStack.ReduceProject(ConditionScope.ReduceProject(cosEnd, sinCut), ConditionScope.ReduceProject(cosCut, sinEnd)))
            offsetBase = ConditionScope.ReduceProject(baseOffset, factor)
            offsetFactor = ConditionScope.ReduceProject(baseFactor, factor)
            If stopSearch Then
                Exit Do
            End If
            ' The probe lies at p1 moved along angleCut by OptionsStream.ReduceProject(offsetBase,
            ' offsetFactor). If ContextDictionary.fe.ReduceProject is False for it, the current
            ' angleCut is kept; otherwise angleCut is adjusted and the loop repeats.
            If Not ContextDictionary.fe.ReduceProject(OptionsHelper.ReduceProject(outline), p1.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(OptionsStream.ReduceProject(offsetBase, offsetFactor), cosCut)), p1.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(OptionsStream.ReduceProject(offsetBase, offsetFactor), sinCut))) Then
                Exit Do
            End If
            If ActivityAttribute.ReduceProject(angleCut) >= DriveQueue.aaa(118032) Then
                angleCut = CDec(ActivityAttribute.ReduceProject(angleCut) - DriveQueue.aaa(118040))
            Else
                angleCut = CDec(ActivityAttribute.ReduceProject(angleCut) + DriveQueue.aaa(118048))
            End If
            cosCut = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angleCut)))
            sinCut = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angleCut)))
            ' stopSearch is reset from another DriveQueue value after each adjustment. The loop
            ' has no counter of its own, so only this value and the probe test end it.
            stopSearch = (DriveQueue.ReduceProject(118056) And &HFF) <> 0
        Loop

        ' The search starts with distance equal to the target area. Each pass shrinks stepSize
        ' through FormDesigner.ReduceProject with a DriveQueue value before distance moves.
        stepSize = CDec(area)
        iteration = DriveQueue.ReduceProject(118064)
        distance = stepSize
        Do
            ' Each candidate is the polygon p1, A, B, p2, rebuilt from the current distance. Its
            ' area from GetArea is compared by magnitude with the target.
            candidate = SelectionDictionary.ReduceProject()
            DatabaseManager.ReduceProject(candidate, p1)
            pointA = New AssemblyScope()
            pointA.lockInitialized = p1.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(distance, cosStart))
            pointA.windowCollection = p1.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(distance, sinStart))
            DatabaseManager.ReduceProject(candidate, pointA)
            cutLength = OptionsStream.ReduceProject(offsetBase, ConditionScope.ReduceProject(offsetFactor, distance))
            pointB = New AssemblyScope()
            pointB.lockInitialized = pointA.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(cutLength, cosCut))
            pointB.windowCollection = pointA.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(cutLength, sinCut))
            DatabaseManager.ReduceProject(candidate, pointB)
            DatabaseManager.ReduceProject(candidate, p2)
            candidateArea = GetArea(candidate)
            ' Acceptance needs the area difference below a DriveQueue tolerance. If
            ' GetWayNewFromSegment then returns True for two edges of the candidate, the search
            ' reports through PathAttribute.ReduceProject and returns an empty list instead of
            ' continuing.
            If ClientDesigner.ReduceProject(area - ClientDesigner.ReduceProject(candidateArea)) < DriveQueue.aaa(118068) Then
                result = SelectionDictionary.ReduceProject()
                If GetWayNewFromSegment(ImageService.ReduceProject(candidate, DriveQueue.ReduceProject(118076)), ImageService.ReduceProject(candidate, DriveQueue.ReduceProject(118080)), ImageService.ReduceProject(candidate, DriveQueue.ReduceProject(118084)), ImageService.ReduceProject(candidate, DriveQueue.ReduceProject(118088))) Then
                    PathAttribute.ReduceProject(OutlineProvider.ReduceProject(31290))
                    Return SelectionDictionary.ReduceProject()
                End If
                ' Only two entries of the accepted candidate, at DriveQueue positions, are
                ' returned, and ApplyFormPoints uses them as the part's two new vertex positions.
                DatabaseManager.ReduceProject(result, ImageService.ReduceProject(candidate, DriveQueue.ReduceProject(118092)))
                DatabaseManager.ReduceProject(result, ImageService.ReduceProject(candidate, DriveQueue.ReduceProject(118096)))
                Return result
            End If
            stepSize = FormDesigner.ReduceProject(stepSize, CDec(DriveQueue.ReduceProject(118100)))
            ' A candidate that is too large, or whose two edges GetWayNewFromSegment reports as
            ' crossing, moves distance through DomainStack.ReduceProject by sign·stepSize. Any
            ' other candidate moves it through OptionsStream.ReduceProject, so distance steps one
            ' way or the other on each pass.
            If area < ClientDesigner.ReduceProject(candidateArea) Or GetWayNewFromSegment(ImageService.ReduceProject(candidate, DriveQueue.ReduceProject(118104)), ImageService.ReduceProject(candidate, DriveQueue.ReduceProject(118108)), ImageService.ReduceProject(candidate, DriveQueue.ReduceProject(118112)), ImageService.ReduceProject(candidate, DriveQueue.ReduceProject(118116))) Then
                distance = DomainStack.ReduceProject(distance, ConditionScope.ReduceProject(CDec(sign), stepSize))
            Else
                distance = OptionsStream.ReduceProject(distance, ConditionScope.ReduceProject(CDec(sign), stepSize))
            End If
            iteration += DriveQueue.ReduceProject(118120)
            ' The search gives up when stepSize compares to zero as the DriveQueue value requires,
            ' or when iteration passes a DriveQueue limit. Both report through the same
            ' PathAttribute.ReduceProject call as the crossing case and return an empty list,
            ' which ApplyFormPoints treats as a stop.
            If DriveConverter.ReduceProject(stepSize, Decimal.Zero) = DriveQueue.ReduceProject(118124) Or iteration > DriveQueue.ReduceProject(118128) Then
                PathAttribute.ReduceProject(OutlineProvider.ReduceProject(31290))
                Return SelectionDictionary.ReduceProject()
            End If
        Loop
    End Function

    ''' <summary>
    ''' Searches for a new position of the single corner p1 along one direction, so that the polygon
    ''' of the moved point, p2, p1 and p0 has the requested area. The direction is fixedAngle when
    ''' useAngle is True; otherwise ContextDictionary.fh.ReduceProject derives it from the edges
    ''' p0→p1 and p1→p2. It is adjusted for a negative direction, and again if the probe at p1
    ''' passes ContextDictionary.fe.ReduceProject. The result holds only the moved point, or is
    ''' empty after a reported failure.
    ''' </summary>
    Private Function CutAreaCorner(ByVal partPoints As List(Of AssemblyScope), ByVal area As Double, ByVal outline As List(Of AssemblyScope), ByVal useAngle As Boolean, ByVal fixedAngle As Double) As List(Of AssemblyScope)
        Dim p0 As AssemblyScope
        Dim angle As Double
        Dim p2 As AssemblyScope
        Dim iteration As Integer
        Dim p1 As AssemblyScope
        Dim stepSize, offset As Double
        Dim direction As Integer = If(area > DriveQueue.aaa(118136), DriveQueue.ReduceProject(118148), DriveQueue.ReduceProject(118144))
        p0 = ImageService.ReduceProject(partPoints, DriveQueue.ReduceProject(118152))
        p1 = ImageService.ReduceProject(partPoints, DriveQueue.ReduceProject(118156))
        p2 = ImageService.ReduceProject(partPoints, DriveQueue.ReduceProject(118160))
        If useAngle Then
            angle = fixedAngle
        Else
            Dim dx1 As Double = p1.lockInitialized - p0.lockInitialized
            Dim dx2 As Double
            Dim dy1 As Double = p1.windowCollection - p0.windowCollection
            dx2 = p2.lockInitialized - p1.lockInitialized
            Dim dy2 As Double = p2.windowCollection - p1.windowCollection
            angle = ContextDictionary.fh.ReduceProject(dx1, dy1, dx2, dy2)
        End If
        If direction < DriveQueue.ReduceProject(118164) Then
            If angle >= DriveQueue.aaa(118168) Then
                angle -= DriveQueue.aaa(118176)
            Else
                angle += DriveQueue.aaa(118184)
            End If
        End If
        If ContextDictionary.fe.ReduceProject(OptionsHelper.ReduceProject(outline), p1.lockInitialized + direction * AssistantQueue.ReduceProject(angle), p1.windowCollection + direction * ResourceResolver.ReduceProject(angle)) Then
            If angle >= DriveQueue.aaa(118192) Then
                angle -= DriveQueue.aaa(118200)
            Else
                angle += DriveQueue.aaa(118208)
            End If
        End If
        ' stepSize and offset both start at direction·area. Every pass divides stepSize by a
        ' DriveQueue value before offset moves, so each correction uses the reduced step.
        stepSize = direction * area
        offset = stepSize
        iteration = DriveQueue.ReduceProject(118216)
        Do
            Dim candidateArea As Double
            Dim movedPoint As AssemblyScope
            ' The candidate lists movedPoint, p2, p1 and p0 in that order, so its GetArea value
            ' involves both the old corner and the new one. At offset zero movedPoint coincides
            ' with p1.
            Dim candidate As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            movedPoint = New AssemblyScope()
            movedPoint.lockInitialized = p1.lockInitialized + offset * AssistantQueue.ReduceProject(angle)
            movedPoint.windowCollection = p1.windowCollection + offset * ResourceResolver.ReduceProject(angle)
            DatabaseManager.ReduceProject(candidate, movedPoint)
            DatabaseManager.ReduceProject(candidate, p2)
            DatabaseManager.ReduceProject(candidate, p1)
            DatabaseManager.ReduceProject(candidate, p0)
            candidateArea = GetArea(candidate)
            stepSize /= DriveQueue.aaa(118220)
            ' Multiplying both areas by direction lets one comparison serve either sign of area:
            ' offset grows while the scaled target exceeds the scaled candidate and shrinks
            ' otherwise.
            If direction * area > direction * candidateArea Then
                offset += stepSize
            Else
                offset -= stepSize
            End If
            iteration += DriveQueue.ReduceProject(118228)
            Dim result As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            ' Success returns a one-entry list holding movedPoint. A new result list is created on
            ' every pass, so on failure the list returned is the empty one just made.
            If ClientDesigner.ReduceProject(direction * area - direction * candidateArea) < DriveQueue.aaa(118232) Then
                DatabaseManager.ReduceProject(result, movedPoint)
                Return result
            End If
            ' After the DriveQueue iteration limit, or when stepSize equals a DriveQueue value,
            ' the failure is reported through PathAttribute.ReduceProject and the empty list is
            ' returned, which ApplyFormPoints treats as a stop.
            If iteration > DriveQueue.ReduceProject(118240) Or stepSize = DriveQueue.aaa(118244) Then
                PathAttribute.ReduceProject(OutlineProvider.ReduceProject(31290))
                Return result
            End If
        Loop
    End Function

    ''' <summary>
    ''' Площадь многоугольника
    ''' </summary>
    Friend Function GetArea(ByVal points As List(Of AssemblyScope)) As Double
        ' For each point, multiplies its lockInitialized by the difference between the
        ' windowCollection values at a DriveQueue offset below and above its index. For the first
        ' and last positions, one partner is taken from the opposite end of the list, so the sum
        ' wraps around. The total is divided by a DriveQueue value and returned signed; CutArea
        ' compares its ClientDesigner.ReduceProject form, while CutAreaCorner scales it by
        ' direction.
        Dim area As Double = DriveQueue.aaa(118252)
        For i As Integer = DriveQueue.ReduceProject(118260) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(118264) Step DriveQueue.ReduceProject(118300)
            If i = DriveQueue.ReduceProject(118268) Then
                area += ImageService.ReduceProject(points, i).lockInitialized * (ImageService.ReduceProject(points, MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(118272)).windowCollection - ImageService.ReduceProject(points, i + DriveQueue.ReduceProject(118276)).windowCollection)
            ElseIf i = MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(118280) Then
                area += ImageService.ReduceProject(points, i).lockInitialized * (ImageService.ReduceProject(points, i - DriveQueue.ReduceProject(118284)).windowCollection - ImageService.ReduceProject(points, DriveQueue.ReduceProject(118288)).windowCollection)
            Else
                area += ImageService.ReduceProject(points, i).lockInitialized * (ImageService.ReduceProject(points, i - DriveQueue.ReduceProject(118292)).windowCollection - ImageService.ReduceProject(points, i + DriveQueue.ReduceProject(118296)).windowCollection)
            End If
        Next
        Return area / DriveQueue.aaa(118304)
    End Function

#End Region

End Module
