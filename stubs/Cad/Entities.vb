' Stand-in for the CAD host's entities (the real host API is not to be had): lines, polylines,
' circles, arcs, texts, points, block references and attributes, with their geometry computed
' for real (lengths, areas, closest points, parameters, intersections in the XY plane).
#If ACAD Then
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Namespace Autodesk.AutoCAD.DatabaseServices
#Else
Imports Teigha.Runtime
Imports Teigha.Geometry
Imports Teigha.Colors
Namespace Teigha.DatabaseServices
#End If

    Partial Public Structure Extents3d
        Private minP As Point3d, maxP As Point3d
        Private isSet As Boolean
        Public Sub New(min As Point3d, max As Point3d)
            minP = min : maxP = max : isSet = True
        End Sub
        Public ReadOnly Property MinPoint As Point3d
            Get
                Return minP
            End Get
        End Property
        Public ReadOnly Property MaxPoint As Point3d
            Get
                Return maxP
            End Get
        End Property
        Public Sub AddPoint(pt As Point3d)
            If Not isSet Then
                minP = pt : maxP = pt : isSet = True
            Else
                minP = New Point3d(Math.Min(minP.X, pt.X), Math.Min(minP.Y, pt.Y), Math.Min(minP.Z, pt.Z))
                maxP = New Point3d(Math.Max(maxP.X, pt.X), Math.Max(maxP.Y, pt.Y), Math.Max(maxP.Z, pt.Z))
            End If
        End Sub
        Public Sub AddExtents(src As Extents3d)
            AddPoint(src.MinPoint)
            AddPoint(src.MaxPoint)
        End Sub
        Public Sub [Set](min As Point3d, max As Point3d)
            minP = min : maxP = max : isSet = True
        End Sub
        Public Sub TransformBy(m As Matrix3d)
            Dim e As New Extents3d()
            For Each x In {minP.X, maxP.X}
                For Each y In {minP.Y, maxP.Y}
                    For Each z In {minP.Z, maxP.Z}
                        e.AddPoint(New Point3d(x, y, z).TransformBy(m))
                    Next
                Next
            Next
            minP = e.minP : maxP = e.maxP : isSet = e.isSet
        End Sub
        Public Function IsInside(pt As Point3d) As Boolean
            Return pt.X >= minP.X AndAlso pt.X <= maxP.X AndAlso pt.Y >= minP.Y AndAlso pt.Y <= maxP.Y AndAlso pt.Z >= minP.Z AndAlso pt.Z <= maxP.Z
        End Function
        Public Overrides Function ToString() As String
            Return "(" & minP.ToString() & "," & maxP.ToString() & ")"
        End Function
    End Structure

    Partial Public Structure Extents2d
        Public ReadOnly Property MinPoint As Point2d
        Public ReadOnly Property MaxPoint As Point2d
        Public Sub New(min As Point2d, max As Point2d)
            MinPoint = min : MaxPoint = max
        End Sub
        Public Sub New(minX As Double, minY As Double, maxX As Double, maxY As Double)
            Me.New(New Point2d(minX, minY), New Point2d(maxX, maxY))
        End Sub
    End Structure

    Public Enum Intersect
        OnBothOperands = 0
        ExtendThis = 1
        ExtendArgument = 2
        ExtendBoth = 3
    End Enum

    ''' <summary>A straight or circular piece of a curve, in the plane z = const.</summary>
    Friend Class Seg
        Public Pa As Point3d, Pb As Point3d
        Public IsArc As Boolean
        Public Center As Point3d, Radius As Double, StartAngle As Double, Sweep As Double
        Public P0 As Double, P1 As Double  ' curve parameters at the ends
        Public Shared Function Line(a As Point3d, b As Point3d) As Seg
            Return New Seg With {.Pa = a, .Pb = b}
        End Function
        Public Shared Function Arc(center As Point3d, radius As Double, startAngle As Double, sweep As Double) As Seg
            Dim s As New Seg With {.IsArc = True, .Center = center, .Radius = radius, .StartAngle = startAngle, .Sweep = sweep}
            s.Pa = s.PointAt(0) : s.Pb = s.PointAt(1)
            Return s
        End Function
        ''' <summary>Pa polyline segment from a to b with bulge (tan of a quarter of the included angle).</summary>
        Public Shared Function Bulged(a As Point3d, b As Point3d, bulge As Double) As Seg
            If Math.Abs(bulge) < 0.000000000001 OrElse a.IsEqualTo(b) Then Return Line(a, b)
            Dim sweep = 4 * Math.Atan(bulge)
            Dim chord = Math.Sqrt((b.X - a.X) ^ 2 + (b.Y - a.Y) ^ 2)
            Dim r = chord / (2 * Math.Sin(Math.Abs(sweep) / 2))
            Dim mx = (a.X + b.X) / 2, my = (a.Y + b.Y) / 2
            Dim h = r * Math.Cos(Math.Abs(sweep) / 2) ' distance from chord middle to centre
            Dim ux = (b.X - a.X) / chord, uy = (b.Y - a.Y) / chord
            Dim sgn = If(bulge > 0, 1, -1)
            If Math.Abs(sweep) > Math.PI Then h = -h
            Dim c As New Point3d(mx - uy * h * sgn, my + ux * h * sgn, a.Z)
            Dim s As New Seg With {.IsArc = True, .Center = c, .Radius = r, .Sweep = sweep, .StartAngle = Math.Atan2(a.Y - c.Y, a.X - c.X)}
            s.Pa = a : s.Pb = b
            Return s
        End Function
        Public ReadOnly Property Length As Double
            Get
                Return If(IsArc, Radius * Math.Abs(Sweep), Pa.DistanceTo(Pb))
            End Get
        End Property
        Public Function PointAt(t As Double) As Point3d
            If Not IsArc Then Return Pa + Pa.GetVectorTo(Pb) * t
            Dim ang = StartAngle + Sweep * t
            Return New Point3d(Center.X + Radius * Math.Cos(ang), Center.Y + Radius * Math.Sin(ang), Center.Z)
        End Function
        ''' <summary>Derivative with respect to the curve parameter.</summary>
        Public Function Tangent(t As Double) As Vector3d
            Dim dp = If(P1 = P0, 1, P1 - P0)
            If Not IsArc Then Return Pa.GetVectorTo(Pb) / dp
            Dim ang = StartAngle + Sweep * t
            Return New Vector3d(-Math.Sin(ang), Math.Cos(ang), 0) * (Radius * Sweep / dp)
        End Function
        ''' <summary>Local parameter (0..1, or beyond when extend) of the nearest point.</summary>
        Public Function ClosestT(p As Point3d, extend As Boolean) As Double
            Dim t As Double
            If Not IsArc Then
                Dim v = Pa.GetVectorTo(Pb)
                t = If(v.LengthSqrd = 0, 0, Pa.GetVectorTo(p).DotProduct(v) / v.LengthSqrd)
            Else
                Dim ang = Math.Atan2(p.Y - Center.Y, p.X - Center.X)
                t = NormAngle(ang - StartAngle, Sweep) / Math.Abs(Sweep)
                If t > 1 AndAlso Not extend Then
                    ' outside the arc: the nearer end
                    Dim dEnd = PointAt(1).DistanceTo(p), dStart = PointAt(0).DistanceTo(p)
                    Return If(dStart < dEnd, 0, 1)
                End If
            End If
            If Not extend Then t = Math.Max(0, Math.Min(1, t))
            Return t
        End Function
        ''' <summary>Angle a brought into [0, 2π) measured in the sweep's direction.</summary>
        Friend Shared Function NormAngle(a As Double, sweep As Double) As Double
            If sweep < 0 Then a = -a
            a = a Mod (2 * Math.PI)
            If a < 0 Then a += 2 * Math.PI
            Return a
        End Function
        Public Function ParamAt(t As Double) As Double
            Return P0 + (P1 - P0) * t
        End Function
        ''' <summary>Signed area between the segment and the origin (shoelace part plus the arc's cap).</summary>
        Public Function AreaPart() As Double
            Dim a = (Pa.X * Pb.Y - Pb.X * Pa.Y) / 2
            If IsArc Then a += Radius * Radius * (Sweep - Math.Sin(Sweep)) / 2
            Return a
        End Function
        ''' <summary>Local parameters on this segment where it meets o (XY plane).</summary>
        Public Function Meet(o As Seg, extendThis As Boolean, extendOther As Boolean) As List(Of Point3d)
            Dim pts As New List(Of Point3d)
            Dim cands As New List(Of Point3d)
            If Not IsArc AndAlso Not o.IsArc Then
                Dim d1x = Pb.X - Pa.X, d1y = Pb.Y - Pa.Y, d2x = o.Pb.X - o.Pa.X, d2y = o.Pb.Y - o.Pa.Y
                Dim den = d1x * d2y - d1y * d2x
                If Math.Abs(den) < 0.000000000001 Then Return pts
                Dim t = ((o.Pa.X - Pa.X) * d2y - (o.Pa.Y - Pa.Y) * d2x) / den
                cands.Add(PointAt(t))
            ElseIf IsArc AndAlso o.IsArc Then
                Dim d = Math.Sqrt((o.Center.X - Center.X) ^ 2 + (o.Center.Y - Center.Y) ^ 2)
                If d = 0 OrElse d > Radius + o.Radius + 0.0000000001 OrElse d < Math.Abs(Radius - o.Radius) - 0.0000000001 Then Return pts
                Dim a = (Radius * Radius - o.Radius * o.Radius + d * d) / (2 * d)
                Dim h = Math.Sqrt(Math.Max(0, Radius * Radius - a * a))
                Dim mx = Center.X + a * (o.Center.X - Center.X) / d, my = Center.Y + a * (o.Center.Y - Center.Y) / d
                cands.Add(New Point3d(mx + h * (o.Center.Y - Center.Y) / d, my - h * (o.Center.X - Center.X) / d, Center.Z))
                If h > 0.0000000001 Then cands.Add(New Point3d(mx - h * (o.Center.Y - Center.Y) / d, my + h * (o.Center.X - Center.X) / d, Center.Z))
            Else
                Dim ln = If(IsArc, o, Me), ar = If(IsArc, Me, o)
                Dim dx = ln.Pb.X - ln.Pa.X, dy = ln.Pb.Y - ln.Pa.Y
                Dim fx = ln.Pa.X - ar.Center.X, fy = ln.Pa.Y - ar.Center.Y
                Dim qa = dx * dx + dy * dy, qb = 2 * (fx * dx + fy * dy), qc = fx * fx + fy * fy - ar.Radius * ar.Radius
                Dim disc = qb * qb - 4 * qa * qc
                If qa = 0 OrElse disc < -0.0000000001 Then Return pts
                disc = Math.Sqrt(Math.Max(0, disc))
                cands.Add(ln.PointAt((-qb - disc) / (2 * qa)))
                If disc > 0.0000000001 Then cands.Add(ln.PointAt((-qb + disc) / (2 * qa)))
            End If
            For Each c In cands
                If (extendThis OrElse Contains(c)) AndAlso (extendOther OrElse o.Contains(c)) Then pts.Add(c)
            Next
            Return pts
        End Function
        Public Function Contains(p As Point3d) As Boolean
            Dim t = ClosestT(p, True)
            If IsArc Then Return t >= -0.000000001 AndAlso t <= 1.000000001
            Return t >= -0.000000001 AndAlso t <= 1.000000001
        End Function
    End Class

    ''' <summary>Base of the drawable objects.</summary>
    Partial Public MustInherit Class Entity
        Inherits DBObject
        Private layerName As String = "0"
        Public Property Color As Color = Color.FromColorIndex(ColorMethod.ByLayer, 256)
        Public Property Linetype As String = "ByLayer"
        Public Property LinetypeScale As Double = 1
        Public Property LineWeight As LineWeight = LineWeight.ByLayer
        Public Property Visible As Boolean = True
        Public Property Transparency As Transparency
        Public Property PlotStyleName As String = "ByLayer"
        Public Property CastShadows As Boolean
        Public Property ReceiveShadows As Boolean

        Public Property Layer As String
            Get
                Return layerName
            End Get
            Set(value As String)
                Dim d = If(Db, HostApplicationServices.WorkingDatabase)
                If d IsNot Nothing AndAlso Not d.LayerTable.Has(value) Then Throw New Exception(ErrorStatus.KeyNotFound)
                layerName = value
            End Set
        End Property
        Public Property LayerId As ObjectId
            Get
                If Db Is Nothing OrElse Not Db.LayerTable.Has(layerName) Then Return ObjectId.Null
                Return Db.LayerTable(layerName)
            End Get
            Set(value As ObjectId)
                layerName = CType(value.Obj, LayerTableRecord).Name
            End Set
        End Property
        Public Property LinetypeId As ObjectId
            Get
                If Db Is Nothing OrElse Not Db.LinetypeTable.Has(Linetype) Then Return ObjectId.Null
                Return Db.LinetypeTable(Linetype)
            End Get
            Set(value As ObjectId)
                Linetype = CType(value.Obj, LinetypeTableRecord).Name
            End Set
        End Property
        Public Property ColorIndex As Integer
            Get
                Return Color.ColorIndex
            End Get
            Set(value As Integer)
                Color = If(value = 256, Color.FromColorIndex(ColorMethod.ByLayer, 256), If(value = 0, Color.FromColorIndex(ColorMethod.ByBlock, 0), Color.FromColorIndex(ColorMethod.ByAci, CShort(value))))
            End Set
        End Property
        Public ReadOnly Property EntityColor As EntityColor
            Get
                Return New EntityColor(Color.ColorMethod, Color.ColorIndex)
            End Get
        End Property
        Public ReadOnly Property BlockId As ObjectId
            Get
                Return OwnerId
            End Get
        End Property
        Public ReadOnly Property BlockName As String
            Get
                Dim b = TryCast(Owner.Obj, BlockTableRecord)
                Return If(b Is Nothing, "", b.Name)
            End Get
        End Property

        Public Sub SetDatabaseDefaults()
            SetDatabaseDefaults(If(Db, HostApplicationServices.WorkingDatabase))
        End Sub
        Public Sub SetDatabaseDefaults(db As Database)
            If db Is Nothing Then Return
            If Not db.Clayer.IsNull Then layerName = CType(db.Clayer.Obj, LayerTableRecord).Name
            Color = db.Cecolor
            LinetypeScale = db.Celtscale
            LineWeight = db.Celweight
        End Sub
        Public Sub SetPropertiesFrom(entity As Entity)
            layerName = entity.layerName
            Color = entity.Color
            Linetype = entity.Linetype
            LinetypeScale = entity.LinetypeScale
            LineWeight = entity.LineWeight
            Visible = entity.Visible
        End Sub

        ''' <summary>Points whose box is the entity's extents.</summary>
        Friend MustOverride Function BoundPoints() As IEnumerable(Of Point3d)
        Public Overridable ReadOnly Property GeometricExtents As Extents3d
            Get
                Dim e As New Extents3d()
                Dim any = False
                For Each p In BoundPoints()
                    e.AddPoint(p) : any = True
                Next
                If Not any Then Throw New Exception(ErrorStatus.InvalidExtents)
                Return e
            End Get
        End Property
        Public MustOverride Sub TransformBy(transform As Matrix3d)
        Public Overridable Function GetTransformedCopy(transform As Matrix3d) As Entity
            Dim c = CType(Clone(), Entity)
            c.TransformBy(transform)
            Return c
        End Function
        Public Sub Highlight()
        End Sub
        Public Sub Unhighlight()
        End Sub
        Public Sub Draw()
        End Sub
        Public Overridable Sub Explode(entitySet As DBObjectCollection)
            Throw New Exception(ErrorStatus.NotApplicable)
        End Sub
        Friend Overridable Function Segs() As List(Of Seg)
            Return New List(Of Seg)
        End Function
        ''' <summary>The grip points a stretch moves: the ends of the pieces (the points of point-like entities).</summary>
        Public Overridable Sub GetStretchPoints(stretchPoints As Point3dCollection)
            Dim s = Segs()
            If s.Count = 0 Then
                For Each p In BoundPoints().Take(1)
                    stretchPoints.Add(p)
                Next
                Return
            End If
            For Each x In s
                stretchPoints.Add(x.Pa)
            Next
            If Not s(s.Count - 1).Pb.IsEqualTo(s(0).Pa) Then stretchPoints.Add(s(s.Count - 1).Pb)
        End Sub

        ''' <summary>Intersections of the two entities' straight and circular pieces (in the XY plane).</summary>
        Public Sub IntersectWith(entityPointer As Entity, intersectType As Intersect, points As Point3dCollection, thisGraphicSystemMarker As IntPtr, otherGraphicSystemMarker As IntPtr)
            Dim extThis = intersectType = Intersect.ExtendThis OrElse intersectType = Intersect.ExtendBoth
            Dim extOther = intersectType = Intersect.ExtendArgument OrElse intersectType = Intersect.ExtendBoth
            For Each a In Segs()
                For Each b In entityPointer.Segs()
                    For Each p In a.Meet(b, extThis, extOther)
                        If Not points.Any(Function(q) q.IsEqualTo(p, New Tolerance(0.000000001, 0.000000001))) Then points.Add(p)
                    Next
                Next
            Next
        End Sub
        Public Sub IntersectWith(entityPointer As Entity, intersectType As Intersect, points As Point3dCollection, thisGraphicSystemMarker As Long, otherGraphicSystemMarker As Long)
            IntersectWith(entityPointer, intersectType, points, IntPtr.Zero, IntPtr.Zero)
        End Sub
        Public Sub IntersectWith(entityPointer As Entity, intersectType As Intersect, projectionPlane As Plane, points As Point3dCollection, thisGraphicSystemMarker As IntPtr, otherGraphicSystemMarker As IntPtr)
            IntersectWith(entityPointer, intersectType, points, thisGraphicSystemMarker, otherGraphicSystemMarker)
        End Sub

    End Class

    ''' <summary>Base of the curves: parameters, lengths, closest points, areas.</summary>
    Partial Public MustInherit Class Curve
        Inherits Entity
        Friend Overrides Function BoundPoints() As IEnumerable(Of Point3d)
            Dim pts As New List(Of Point3d)
            For Each s In Segs()
                pts.Add(s.Pa) : pts.Add(s.Pb)
                If s.IsArc Then
                    For k = 0 To 3
                        Dim ang = k * Math.PI / 2
                        Dim t = Seg.NormAngle(ang - s.StartAngle, s.Sweep) / Math.Abs(s.Sweep)
                        If t >= 0 AndAlso t <= 1 Then pts.Add(s.PointAt(t))
                    Next
                End If
            Next
            Return pts
        End Function
        Public Overridable ReadOnly Property StartPoint As Point3d
            Get
                Dim s = Segs()
                If s.Count = 0 Then Throw New Exception(ErrorStatus.InvalidInput)
                Return s(0).Pa
            End Get
        End Property
        Public Overridable ReadOnly Property EndPoint As Point3d
            Get
                Dim s = Segs()
                If s.Count = 0 Then Throw New Exception(ErrorStatus.InvalidInput)
                Return s(s.Count - 1).Pb
            End Get
        End Property
        Public Overridable ReadOnly Property StartParam As Double
            Get
                Dim s = Segs()
                Return If(s.Count = 0, 0, s(0).P0)
            End Get
        End Property
        Public Overridable ReadOnly Property EndParam As Double
            Get
                Dim s = Segs()
                Return If(s.Count = 0, 0, s(s.Count - 1).P1)
            End Get
        End Property
        Public Overridable ReadOnly Property Closed As Boolean
            Get
                Return StartPoint.IsEqualTo(EndPoint)
            End Get
        End Property
        Public ReadOnly Property IsPeriodic As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property IsPlanar As Boolean
            Get
                Return True
            End Get
        End Property
        Public Overridable ReadOnly Property Area As Double
            Get
                Return Math.Abs(Segs().Sum(Function(s) s.AreaPart()) + If(Closed, 0, (EndPoint.X * StartPoint.Y - StartPoint.X * EndPoint.Y) / 2))
            End Get
        End Property
        Friend Function CurveLength() As Double
            Return Segs().Sum(Function(s) s.Length)
        End Function

        Private Function SegAtParam(param As Double, ByRef t As Double) As Seg
            Dim segsList = Segs()
            If segsList.Count = 0 Then Throw New Exception(ErrorStatus.InvalidInput)
            If param < segsList(0).P0 - 0.000000001 OrElse param > segsList(segsList.Count - 1).P1 + 0.000000001 Then Throw New Exception(ErrorStatus.InvalidInput)
            For Each s In segsList
                If param <= s.P1 + 0.000000001 Then
                    t = If(s.P1 = s.P0, 0, (param - s.P0) / (s.P1 - s.P0))
                    Return s
                End If
            Next
            t = 1
            Return segsList(segsList.Count - 1)
        End Function
        Public Function GetPointAtParameter(value As Double) As Point3d
            Dim t As Double
            Return SegAtParam(value, t).PointAt(t)
        End Function
        Public Function GetDistanceAtParameter(value As Double) As Double
            Dim d = 0.0
            For Each s In Segs()
                If value >= s.P1 Then
                    d += s.Length
                Else
                    d += s.Length * Math.Max(0, (value - s.P0) / (s.P1 - s.P0))
                    Exit For
                End If
            Next
            Return d
        End Function
        Public Function GetParameterAtDistance(dist As Double) As Double
            If dist < -0.000000001 Then Throw New Exception(ErrorStatus.InvalidInput)
            Dim d = 0.0
            Dim segsList = Segs()
            For Each s In segsList
                If dist <= d + s.Length + 0.000000001 Then
                    Return s.ParamAt(If(s.Length = 0, 0, Math.Min(1, (dist - d) / s.Length)))
                End If
                d += s.Length
            Next
            Throw New Exception(ErrorStatus.InvalidInput)
        End Function
        Public Function GetPointAtDist(value As Double) As Point3d
            Return GetPointAtParameter(GetParameterAtDistance(value))
        End Function
        Public Function GetParameterAtPoint(point As Point3d) As Double
            Dim best As Seg = Nothing, bestT = 0.0, bestD = Double.MaxValue
            For Each s In Segs()
                Dim t = s.ClosestT(point, False)
                Dim d = s.PointAt(t).DistanceTo(point)
                If d < bestD Then bestD = d : best = s : bestT = t
            Next
            If best Is Nothing OrElse bestD > 0.000001 Then Throw New Exception(ErrorStatus.InvalidInput)
            Return best.ParamAt(bestT)
        End Function
        Public Function GetDistAtPoint(point As Point3d) As Double
            Return GetDistanceAtParameter(GetParameterAtPoint(point))
        End Function
        Public Function GetClosestPointTo(givenPoint As Point3d, extend As Boolean) As Point3d
            Dim segsList = Segs()
            If segsList.Count = 0 Then Throw New Exception(ErrorStatus.InvalidInput)
            Dim best = segsList(0).Pa, bestD = Double.MaxValue
            For i = 0 To segsList.Count - 1
                Dim s = segsList(i)
                Dim ext = extend AndAlso Not Closed AndAlso (i = 0 OrElse i = segsList.Count - 1)
                Dim t = s.ClosestT(givenPoint, ext)
                If ext AndAlso segsList.Count > 1 Then t = If(i = 0, Math.Min(t, 1), Math.Max(t, 0))
                Dim p = s.PointAt(t)
                Dim d = p.DistanceTo(givenPoint)
                If d < bestD Then bestD = d : best = p
            Next
            Return best
        End Function
        Public Function GetClosestPointTo(givenPoint As Point3d, direction As Vector3d, extend As Boolean) As Point3d
            Return GetClosestPointTo(givenPoint, extend)
        End Function
        Public Function GetFirstDerivative(value As Double) As Vector3d
            Dim t As Double
            Dim s = SegAtParam(value, t)
            Return s.Tangent(t)
        End Function
        Public Function GetFirstDerivative(point As Point3d) As Vector3d
            Return GetFirstDerivative(GetParameterAtPoint(point))
        End Function
        Public Function GetSecondDerivative(value As Double) As Vector3d
            Dim t As Double
            Dim s = SegAtParam(value, t)
            If Not s.IsArc Then Return New Vector3d(0, 0, 0)
            Dim p = s.PointAt(t)
            Dim dp = If(s.P1 = s.P0, 1, s.P1 - s.P0)
            Return p.GetVectorTo(s.Center).GetNormal() * (s.Radius * (s.Sweep / dp) ^ 2)
        End Function
        Public Function GetSecondDerivative(point As Point3d) As Vector3d
            Return GetSecondDerivative(GetParameterAtPoint(point))
        End Function
        Public Overridable Sub ReverseCurve()
            Throw New Exception(ErrorStatus.NotApplicable)
        End Sub
        Public Overridable Function GetOffsetCurves(offsetDist As Double) As DBObjectCollection
            Throw New Exception(ErrorStatus.NotImplementedYet)
        End Function
        Public Overridable Function GetSplitCurves(params As DoubleCollection) As DBObjectCollection
            Throw New Exception(ErrorStatus.NotImplementedYet)
        End Function
        Public Overridable Function GetSplitCurves(points As Point3dCollection) As DBObjectCollection
            Dim ps As New DoubleCollection()
            For Each p In points
                ps.Add(GetParameterAtPoint(GetClosestPointTo(p, False)))
            Next
            Return GetSplitCurves(ps)
        End Function
        Public Overridable Function GetGeCurve() As Curve3d
            Throw New Exception(ErrorStatus.NotImplementedYet)
        End Function
    End Class

    Partial Public Class Line
        Inherits Curve
        Private startPt As Point3d, endPt As Point3d
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Thickness As Double
        Public Sub New()
        End Sub
        Public Sub New(pointer1 As Point3d, pointer2 As Point3d)
            startPt = pointer1 : endPt = pointer2
        End Sub
        Public Shadows Property StartPoint As Point3d
            Get
                Return startPt
            End Get
            Set(value As Point3d)
                startPt = value
            End Set
        End Property
        Public Shadows Property EndPoint As Point3d
            Get
                Return endPt
            End Get
            Set(value As Point3d)
                endPt = value
            End Set
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return startPt.DistanceTo(endPt)
            End Get
        End Property
        Public ReadOnly Property Delta As Vector3d
            Get
                Return startPt.GetVectorTo(endPt)
            End Get
        End Property
        Public ReadOnly Property Angle As Double
            Get
                Dim a = Math.Atan2(endPt.Y - startPt.Y, endPt.X - startPt.X)
                Return If(a < 0, a + 2 * Math.PI, a)
            End Get
        End Property
        Friend Overrides Function Segs() As List(Of Seg)
            Dim s = Seg.Line(startPt, endPt)
            s.P0 = 0 : s.P1 = Length
            Return New List(Of Seg) From {s}
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            startPt = startPt.TransformBy(transform) : endPt = endPt.TransformBy(transform)
        End Sub
        Public Overrides Sub ReverseCurve()
            Dim t = startPt : startPt = endPt : endPt = t
        End Sub
        Public Overrides Function GetSplitCurves(params As DoubleCollection) As DBObjectCollection
            Dim r As New DBObjectCollection()
            Dim cuts = params.Where(Function(p) p > 0 AndAlso p < Length).OrderBy(Function(p) p).ToList()
            Dim prev = startPt
            For Each c In cuts
                Dim p = GetPointAtParameter(c)
                r.Add(New Line(prev, p) With {.Layer = Layer}) : prev = p
            Next
            r.Add(New Line(prev, endPt) With {.Layer = Layer})
            Return r
        End Function
        Public Overrides Function GetOffsetCurves(offsetDist As Double) As DBObjectCollection
            Dim n = New Vector3d(Delta.Y, -Delta.X, 0).GetNormal() * offsetDist
            Return New DBObjectCollection() From {New Line(startPt + n, endPt + n)}
        End Function
        Public Overrides Sub Explode(entitySet As DBObjectCollection)
            entitySet.Add(CType(Clone(), Line))
        End Sub
        Public Overrides Function GetGeCurve() As Curve3d
            Return New LineSegment3d(startPt, endPt)
        End Function
    End Class

    Public Enum SegmentType
        Line = 0
        Arc = 1
        Coincident = 2
        Point = 3
        Empty = 4
    End Enum

    ''' <summary>A lightweight polyline: 2D vertices with bulges and widths, at an elevation.</summary>
    Partial Public Class Polyline
        Inherits Curve
        Friend Class Vtx
            Public Pt As Point2d, Bulge As Double, StartWidth As Double, EndWidth As Double
        End Class
        Friend Vertices As New List(Of Vtx)
        Private isClosed As Boolean
        Public Property Elevation As Double
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Thickness As Double
        Public Property Plinegen As Boolean
        Public Sub New()
        End Sub
        Public Sub New(vertices As Integer)
        End Sub
        Public ReadOnly Property NumberOfVertices As Integer
            Get
                Return Vertices.Count
            End Get
        End Property
        Public Shadows Property Closed As Boolean
            Get
                Return isClosed
            End Get
            Set(value As Boolean)
                isClosed = value
            End Set
        End Property
        Public Overrides ReadOnly Property Area As Double
            Get
                If Vertices.Count < 2 Then Return 0
                Dim segsList = AllSegs(True)
                Return Math.Abs(segsList.Sum(Function(s) s.AreaPart()))
            End Get
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return CurveLength()
            End Get
        End Property
        Public Property ConstantWidth As Double
            Get
                If Vertices.Count = 0 Then Return 0
                Return Vertices(0).StartWidth
            End Get
            Set(value As Double)
                For Each v In Vertices
                    v.StartWidth = value : v.EndWidth = value
                Next
            End Set
        End Property
        Public ReadOnly Property HasWidth As Boolean
            Get
                Return Vertices.Any(Function(v) v.StartWidth <> 0 OrElse v.EndWidth <> 0)
            End Get
        End Property
        Public ReadOnly Property HasBulges As Boolean
            Get
                Return Vertices.Any(Function(v) v.Bulge <> 0)
            End Get
        End Property
        Public ReadOnly Property IsOnlyLines As Boolean
            Get
                Return Not HasBulges
            End Get
        End Property
        Private Function Check(index As Integer) As Vtx
            If index < 0 OrElse index >= Vertices.Count Then Throw New Exception(ErrorStatus.InvalidIndex)
            Return Vertices(index)
        End Function
        Public Sub AddVertexAt(index As Integer, pt As Point2d, bulge As Double, startWidth As Double, endWidth As Double)
            If index < 0 OrElse index > Vertices.Count Then Throw New Exception(ErrorStatus.InvalidIndex)
            Vertices.Insert(index, New Vtx With {.Pt = pt, .Bulge = bulge, .StartWidth = startWidth, .EndWidth = endWidth})
        End Sub
        Public Sub RemoveVertexAt(index As Integer)
            Check(index)
            Vertices.RemoveAt(index)
        End Sub
        Public Function GetPoint2dAt(index As Integer) As Point2d
            Return Check(index).Pt
        End Function
        Public Function GetPoint3dAt(index As Integer) As Point3d
            Dim p = Check(index).Pt
            Return ToWorld(p)
        End Function
        Private Function ToWorld(p As Point2d) As Point3d
            Dim w As New Point3d(p.X, p.Y, Elevation)
            If Normal.IsEqualTo(Vector3d.ZAxis) Then Return w
            Return w.TransformBy(Matrix3d.PlaneToWorld(Normal))
        End Function
        Public Sub SetPointAt(index As Integer, pt As Point2d)
            Check(index).Pt = pt
        End Sub
        Public Function GetBulgeAt(index As Integer) As Double
            Return Check(index).Bulge
        End Function
        Public Sub SetBulgeAt(index As Integer, bulge As Double)
            Check(index).Bulge = bulge
        End Sub
        Public Function GetStartWidthAt(index As Integer) As Double
            Return Check(index).StartWidth
        End Function
        Public Function GetEndWidthAt(index As Integer) As Double
            Return Check(index).EndWidth
        End Function
        Public Sub SetStartWidthAt(index As Integer, startWidth As Double)
            Check(index).StartWidth = startWidth
        End Sub
        Public Sub SetEndWidthAt(index As Integer, endWidth As Double)
            Check(index).EndWidth = endWidth
        End Sub
        Public Function OnSegmentAt(index As Integer, pt2d As Point2d, value As Double) As Boolean
            Dim s = AllSegs(isClosed)
            If index < 0 OrElse index >= s.Count Then Return False
            Dim p As New Point3d(pt2d.X, pt2d.Y, Elevation)
            Return s(index).PointAt(s(index).ClosestT(p, False)).DistanceTo(p) <= Tolerance.Global.EqualPoint
        End Function
        Public Function GetSegmentType(index As Integer) As SegmentType
            If Vertices.Count = 0 Then Return SegmentType.Empty
            If Vertices.Count = 1 Then Return SegmentType.Point
            Check(index)
            Dim nxt = If(index + 1 < Vertices.Count, index + 1, If(isClosed, 0, -1))
            If nxt < 0 Then Return SegmentType.Coincident
            If Vertices(index).Pt.IsEqualTo(Vertices(nxt).Pt) Then Return SegmentType.Coincident
            Return If(Vertices(index).Bulge = 0, SegmentType.Line, SegmentType.Arc)
        End Function
        Public Function GetLineSegmentAt(index As Integer) As LineSegment3d
            Dim s = AllSegs(isClosed)(index)
            Return New LineSegment3d(s.Pa, s.Pb)
        End Function
        Public Function GetLineSegment2dAt(index As Integer) As LineSegment2d
            Dim s = AllSegs(isClosed)(index)
            Return New LineSegment2d(New Point2d(s.Pa.X, s.Pa.Y), New Point2d(s.Pb.X, s.Pb.Y))
        End Function
        Public Function GetArcSegmentAt(index As Integer) As CircularArc3d
            Dim s = AllSegs(isClosed)(index)
            If Not s.IsArc Then Throw New Exception(ErrorStatus.WrongObjectType)
            If s.Sweep > 0 Then Return New CircularArc3d(s.Center, Vector3d.ZAxis, Vector3d.XAxis, s.Radius, s.StartAngle, s.StartAngle + s.Sweep)
            Return New CircularArc3d(s.Center, Vector3d.ZAxis.Negate(), Vector3d.XAxis, s.Radius, -s.StartAngle, -s.StartAngle - s.Sweep)
        End Function
        Public Function GetArcSegment2dAt(index As Integer) As CircularArc2d
            Dim s = AllSegs(isClosed)(index)
            If Not s.IsArc Then Throw New Exception(ErrorStatus.WrongObjectType)
            Return New CircularArc2d(New Point2d(s.Center.X, s.Center.Y), s.Radius, s.StartAngle, s.StartAngle + s.Sweep, s.Sweep < 0)
        End Function
        Friend Function AllSegs(close As Boolean) As List(Of Seg)
            Dim r As New List(Of Seg)
            Dim n = Vertices.Count
            Dim last = If(close, n - 1, n - 2)
            For i = 0 To last
                Dim a = Vertices(i), b = Vertices((i + 1) Mod n)
                Dim s = Seg.Bulged(ToWorld(a.Pt), ToWorld(b.Pt), a.Bulge)
                s.P0 = i : s.P1 = i + 1
                r.Add(s)
            Next
            Return r
        End Function
        Friend Overrides Function Segs() As List(Of Seg)
            If Vertices.Count = 1 Then
                Dim s = Seg.Line(GetPoint3dAt(0), GetPoint3dAt(0))
                Return New List(Of Seg) From {s}
            End If
            Return AllSegs(isClosed)
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Dim scale = transform.CoordinateSystem3d.Xaxis.Length
            Dim mirrored = transform.CoordinateSystem3d.Zaxis.Z < 0
            Dim pts = Vertices.Select(Function(v) ToWorld(v.Pt).TransformBy(transform)).ToList()
            Elevation = If(pts.Count > 0, pts(0).Z, Elevation)
            For i = 0 To Vertices.Count - 1
                Vertices(i).Pt = New Point2d(pts(i).X, pts(i).Y)
                If mirrored Then Vertices(i).Bulge = -Vertices(i).Bulge
                Vertices(i).StartWidth *= scale : Vertices(i).EndWidth *= scale
            Next
        End Sub
        Public Overrides Sub ReverseCurve()
            Dim n = Vertices.Count
            If n < 2 Then Return
            Dim old = Vertices.Select(Function(v) New Vtx With {.Pt = v.Pt, .Bulge = v.Bulge, .StartWidth = v.StartWidth, .EndWidth = v.EndWidth}).ToList()
            For i = 0 To n - 1
                Dim src = old(n - 1 - i)
                Dim segSrc = If(isClosed, old((2 * n - 2 - i) Mod n), If(n - 2 - i >= 0, old(n - 2 - i), Nothing))
                Vertices(i) = New Vtx With {.Pt = src.Pt,
                    .Bulge = If(segSrc Is Nothing, 0, -segSrc.Bulge),
                    .StartWidth = If(segSrc Is Nothing, 0, segSrc.EndWidth),
                    .EndWidth = If(segSrc Is Nothing, 0, segSrc.StartWidth)}
            Next
        End Sub
        Public Overrides Sub Explode(entitySet As DBObjectCollection)
            For Each s In AllSegs(isClosed)
                If s.IsArc Then
                    Dim a1 = If(s.Sweep > 0, s.StartAngle, s.StartAngle + s.Sweep)
                    entitySet.Add(New Arc(s.Center, s.Radius, a1, a1 + Math.Abs(s.Sweep)) With {.Layer = Layer, .Color = Color})
                Else
                    entitySet.Add(New Line(s.Pa, s.Pb) With {.Layer = Layer, .Color = Color})
                End If
            Next
        End Sub
        Public Overrides Function GetSplitCurves(params As DoubleCollection) As DBObjectCollection
            Dim r As New DBObjectCollection()
            Dim cuts = params.Where(Function(p) p > StartParam AndAlso p < EndParam).Distinct().OrderBy(Function(p) p).ToList()
            cuts.Insert(0, StartParam) : cuts.Add(EndParam)
            For k = 0 To cuts.Count - 2
                Dim pl As New Polyline() With {.Elevation = Elevation, .Normal = Normal}
                pl.SetPropertiesFrom(Me)
                Dim p0 = cuts(k), p1 = cuts(k + 1)
                Dim i0 = CInt(Math.Floor(p0)), i1 = CInt(Math.Ceiling(p1))
                For i = i0 To i1
                    Dim par = Math.Max(p0, Math.Min(p1, i))
                    Dim pt = GetPointAtParameter(par)
                    Dim bulge = 0.0
                    If i < i1 Then
                        Dim vb = Vertices(i Mod Vertices.Count).Bulge
                        Dim a = Math.Max(p0, i), b = Math.Min(p1, i + 1)
                        bulge = If(vb = 0, 0, Math.Tan(Math.Atan(vb) * (b - a)))
                    End If
                    If pl.NumberOfVertices = 0 OrElse Not pl.GetPoint2dAt(pl.NumberOfVertices - 1).IsEqualTo(New Point2d(pt.X, pt.Y)) Then
                        pl.AddVertexAt(pl.NumberOfVertices, New Point2d(pt.X, pt.Y), bulge, 0, 0)
                    End If
                Next
                r.Add(pl)
            Next
            Return r
        End Function
        Protected Friend Overrides Sub CopyParts()
            Vertices = Vertices.Select(Function(v) New Vtx With {.Pt = v.Pt, .Bulge = v.Bulge, .StartWidth = v.StartWidth, .EndWidth = v.EndWidth}).ToList()
        End Sub
        Public Sub Reset(reuse As Boolean, vertices As Integer)
            If Not reuse Then Me.Vertices.Clear() Else If vertices < Me.Vertices.Count Then Me.Vertices.RemoveRange(vertices, Me.Vertices.Count - vertices)
        End Sub
    End Class

    Partial Public Class Circle
        Inherits Curve
        Public Property Center As Point3d
        Public Property Radius As Double
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Thickness As Double
        Public Sub New()
        End Sub
        Public Sub New(center As Point3d, normal As Vector3d, radius As Double)
            Me.Center = center : Me.Normal = normal : Me.Radius = radius
        End Sub
        Public Property Diameter As Double
            Get
                Return 2 * Radius
            End Get
            Set(value As Double)
                Radius = value / 2
            End Set
        End Property
        Public Property Circumference As Double
            Get
                Return 2 * Math.PI * Radius
            End Get
            Set(value As Double)
                Radius = value / (2 * Math.PI)
            End Set
        End Property
        Public Overrides ReadOnly Property Area As Double
            Get
                Return Math.PI * Radius * Radius
            End Get
        End Property
        Public Overrides ReadOnly Property Closed As Boolean
            Get
                Return True
            End Get
        End Property
        Friend Overrides Function Segs() As List(Of Seg)
            Dim s = Seg.Arc(Center, Radius, 0, If(Normal.Z < 0, -2, 2) * Math.PI)
            s.P0 = 0 : s.P1 = 2 * Math.PI
            Return New List(Of Seg) From {s}
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Dim edge = (Center + Vector3d.XAxis * Radius).TransformBy(transform)
            Center = Center.TransformBy(transform)
            Radius = Center.DistanceTo(edge)
            Normal = Normal.TransformBy(transform).GetNormal()
        End Sub
        Public Overrides Function GetOffsetCurves(offsetDist As Double) As DBObjectCollection
            Return New DBObjectCollection() From {New Circle(Center, Normal, Radius + offsetDist)}
        End Function
        Public Overrides Function GetGeCurve() As Curve3d
            Return New CircularArc3d(Center, Normal, Radius)
        End Function
    End Class

    Partial Public Class Arc
        Inherits Curve
        Public Property Center As Point3d
        Public Property Radius As Double
        Public Property StartAngle As Double
        Public Property EndAngle As Double
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Thickness As Double
        Public Sub New()
        End Sub
        Public Sub New(center As Point3d, radius As Double, startAngle As Double, endAngle As Double)
            Me.Center = center : Me.Radius = radius : Me.StartAngle = startAngle : Me.EndAngle = endAngle
        End Sub
        Public Sub New(center As Point3d, normal As Vector3d, radius As Double, startAngle As Double, endAngle As Double)
            Me.New(center, radius, startAngle, endAngle)
            Me.Normal = normal
        End Sub
        Public ReadOnly Property TotalAngle As Double
            Get
                Dim a = (EndAngle - StartAngle) Mod (2 * Math.PI)
                If a <= 0 Then a += 2 * Math.PI
                Return a
            End Get
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return Radius * TotalAngle
            End Get
        End Property
        Friend Overrides Function Segs() As List(Of Seg)
            Dim s = Seg.Arc(Center, Radius, StartAngle, TotalAngle)
            s.P0 = StartAngle : s.P1 = StartAngle + TotalAngle
            Return New List(Of Seg) From {s}
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Dim sp = StartPoint.TransformBy(transform), ep = EndPoint.TransformBy(transform)
            Center = Center.TransformBy(transform)
            Radius = Center.DistanceTo(sp)
            Dim mirrored = transform.CoordinateSystem3d.Xaxis.CrossProduct(transform.CoordinateSystem3d.Yaxis).Z < 0
            If mirrored Then
                Dim t = sp : sp = ep : ep = t
            End If
            StartAngle = Math.Atan2(sp.Y - Center.Y, sp.X - Center.X)
            EndAngle = Math.Atan2(ep.Y - Center.Y, ep.X - Center.X)
        End Sub
        Public Overrides Function GetGeCurve() As Curve3d
            Return New CircularArc3d(Center, Normal, Vector3d.XAxis, Radius, StartAngle, StartAngle + TotalAngle)
        End Function
    End Class

    Partial Public Class Ellipse
        Inherits Curve
        Public Property Center As Point3d
        Public Property MajorAxis As Vector3d = Vector3d.XAxis
        Public Property RadiusRatio As Double = 1
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Sub New()
        End Sub
        Friend Overrides Function Segs() As List(Of Seg)
            ' approximated by 72 chords
            Dim r As New List(Of Seg)
            Dim minor = Normal.CrossProduct(MajorAxis) * RadiusRatio
            Dim prev = Center + MajorAxis
            For i = 1 To 72
                Dim a = i * 2 * Math.PI / 72
                Dim p = Center + MajorAxis * Math.Cos(a) + minor * Math.Sin(a)
                Dim s = Seg.Line(prev, p)
                s.P0 = (i - 1) * 2 * Math.PI / 72 : s.P1 = a
                r.Add(s) : prev = p
            Next
            Return r
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Center = Center.TransformBy(transform)
            MajorAxis = MajorAxis.TransformBy(transform)
        End Sub
    End Class

    Public Enum TextHorizontalMode
        TextLeft = 0
        TextCenter = 1
        TextRight = 2
        TextAlign = 3
        TextMid = 4
        TextFit = 5
    End Enum

    Public Enum TextVerticalMode
        TextBase = 0
        TextBottom = 1
        TextVerticalMid = 2
        TextTop = 3
    End Enum

    Public Enum AttachmentPoint
        TopLeft = 1
        TopCenter = 2
        TopRight = 3
        MiddleLeft = 4
        MiddleCenter = 5
        MiddleRight = 6
        BottomLeft = 7
        BottomCenter = 8
        BottomRight = 9
        BaseLeft = 10
        BaseCenter = 11
        BaseRight = 12
        BaseAlign = 13
        BottomAlign = 14
        MiddleAlign = 15
        TopAlign = 16
        BaseFit = 17
        BottomFit = 18
        MiddleFit = 19
        TopFit = 20
        BaseMid = 21
        BottomMid = 22
        MiddleMid = 23
        TopMid = 24
    End Enum

    ''' <summary>Single-line text.</summary>
    Partial Public Class DBText
        Inherits Entity
        Public Property Position As Point3d
        Public Property AlignmentPoint As Point3d
        Public Property TextString As String = ""
        Public Property Height As Double = 2.5
        Public Property Rotation As Double
        Public Property WidthFactor As Double = 1
        Public Property Oblique As Double
        Public Property HorizontalMode As TextHorizontalMode
        Public Property VerticalMode As TextVerticalMode
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Thickness As Double
        Public Property IsMirroredInX As Boolean
        Public Property IsMirroredInY As Boolean
        Public Property TextStyleId As ObjectId
        Public Property TextStyleName As String
            Get
                Return If(TextStyleId.IsNull, "Standard", CType(TextStyleId.Obj, TextStyleTableRecord).Name)
            End Get
            Set(value As String)
                If Db IsNot Nothing Then TextStyleId = Db.TextStyleTable(value)
            End Set
        End Property
        Public Property Justify As AttachmentPoint
            Get
                Return AttachmentPoint.BaseLeft
            End Get
            Set(value As AttachmentPoint)
                Select Case value
                    Case AttachmentPoint.TopLeft, AttachmentPoint.MiddleLeft, AttachmentPoint.BottomLeft, AttachmentPoint.BaseLeft : HorizontalMode = TextHorizontalMode.TextLeft
                    Case AttachmentPoint.TopCenter, AttachmentPoint.MiddleCenter, AttachmentPoint.BottomCenter, AttachmentPoint.BaseCenter : HorizontalMode = TextHorizontalMode.TextCenter
                    Case AttachmentPoint.TopRight, AttachmentPoint.MiddleRight, AttachmentPoint.BottomRight, AttachmentPoint.BaseRight : HorizontalMode = TextHorizontalMode.TextRight
                End Select
                Select Case value
                    Case AttachmentPoint.TopLeft, AttachmentPoint.TopCenter, AttachmentPoint.TopRight : VerticalMode = TextVerticalMode.TextTop
                    Case AttachmentPoint.MiddleLeft, AttachmentPoint.MiddleCenter, AttachmentPoint.MiddleRight : VerticalMode = TextVerticalMode.TextVerticalMid
                    Case AttachmentPoint.BottomLeft, AttachmentPoint.BottomCenter, AttachmentPoint.BottomRight : VerticalMode = TextVerticalMode.TextBottom
                    Case Else : VerticalMode = TextVerticalMode.TextBase
                End Select
            End Set
        End Property
        Public ReadOnly Property IsDefaultAlignment As Boolean
            Get
                Return HorizontalMode = TextHorizontalMode.TextLeft AndAlso VerticalMode = TextVerticalMode.TextBase
            End Get
        End Property
        Public Sub New()
        End Sub
        ''' <summary>Places Position from AlignmentPoint for the justification (text width taken as 0.6·height a character).</summary>
        Public Sub AdjustAlignment(alignmentDatabase As Database)
            If IsDefaultAlignment Then Return
            Dim w = TextWidth()
            Dim dx = If(HorizontalMode = TextHorizontalMode.TextCenter OrElse HorizontalMode = TextHorizontalMode.TextMid, -w / 2, If(HorizontalMode = TextHorizontalMode.TextRight, -w, 0))
            Dim dy = If(VerticalMode = TextVerticalMode.TextTop, -Height, If(VerticalMode = TextVerticalMode.TextVerticalMid OrElse HorizontalMode = TextHorizontalMode.TextMid, -Height / 2, If(VerticalMode = TextVerticalMode.TextBottom, Height * 0.2, 0)))
            Dim v = New Vector3d(dx, dy, 0).RotateBy(Rotation, Vector3d.ZAxis)
            Position = AlignmentPoint + v
        End Sub
        Friend Function TextWidth() As Double
            Return If(TextString, "").Length * Height * 0.6 * WidthFactor
        End Function
        Friend Overrides Function BoundPoints() As IEnumerable(Of Point3d)
            Dim w = TextWidth()
            Return {New Point3d(0, 0, 0), New Point3d(w, 0, 0), New Point3d(w, Height, 0), New Point3d(0, Height, 0)}.
                Select(Function(p) Position + p.GetAsVector().RotateBy(Rotation, Vector3d.ZAxis))
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Dim xDir = New Vector3d(Math.Cos(Rotation), Math.Sin(Rotation), 0).TransformBy(transform)
            Height *= New Vector3d(0, 1, 0).TransformBy(transform).Length
            Position = Position.TransformBy(transform)
            AlignmentPoint = AlignmentPoint.TransformBy(transform)
            Rotation = Math.Atan2(xDir.Y, xDir.X)
        End Sub
        Public Overrides Sub Explode(entitySet As DBObjectCollection)
            Throw New Exception(ErrorStatus.NotApplicable)
        End Sub
    End Class

    ''' <summary>Multi-line text.</summary>
    Partial Public Class MText
        Inherits Entity
        Public Property Location As Point3d
        Public Property Contents As String = ""
        Public Property TextHeight As Double = 2.5
        Public Property Width As Double
        Public Property Height As Double
        Public Property Rotation As Double
        Public Property Attachment As AttachmentPoint = AttachmentPoint.TopLeft
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Direction As Vector3d = Vector3d.XAxis
        Public Property LineSpacingFactor As Double = 1
        Public Property TextStyleId As ObjectId
        Public Property BackgroundFill As Boolean
        Public Property UseBackgroundColor As Boolean
        Public Property BackgroundScaleFactor As Double = 1.5
        Public Property BackgroundFillColor As Color
        Public Sub New()
        End Sub
        ''' <summary>The contents without formatting codes.</summary>
        Public ReadOnly Property Text As String
            Get
                Dim s = System.Text.RegularExpressions.Regex.Replace(Contents, "\\[A-Za-z][^;\\{}]*;", "")
                s = s.Replace("\P", vbLf).Replace("{", "").Replace("}", "")
                Return s
            End Get
        End Property
        Public ReadOnly Property ActualHeight As Double
            Get
                Return Text.Split(CChar(vbLf)).Length * TextHeight * 1.666 * LineSpacingFactor
            End Get
        End Property
        Public ReadOnly Property ActualWidth As Double
            Get
                Return Text.Split(CChar(vbLf)).Max(Function(l) l.Length) * TextHeight * 0.6
            End Get
        End Property
        Public Property TextStyleName As String
            Get
                Return If(TextStyleId.IsNull, "Standard", CType(TextStyleId.Obj, TextStyleTableRecord).Name)
            End Get
            Set(value As String)
                If Db IsNot Nothing Then TextStyleId = Db.TextStyleTable(value)
            End Set
        End Property
        Public Sub SetAttachmentMovingLocation(value As AttachmentPoint)
            Attachment = value
        End Sub
        Friend Overrides Function BoundPoints() As IEnumerable(Of Point3d)
            Dim w = If(Width > 0, Width, ActualWidth), h = ActualHeight
            Dim col = (CInt(Attachment) - 1) Mod 3, row = (CInt(Attachment) - 1) \ 3
            Dim x0 = -w * col / 2.0, y0 = If(row = 0, -h, If(row = 1, -h / 2, 0))
            Return {New Point3d(x0, y0, 0), New Point3d(x0 + w, y0, 0), New Point3d(x0 + w, y0 + h, 0), New Point3d(x0, y0 + h, 0)}.
                Select(Function(p) Location + p.GetAsVector().RotateBy(Rotation, Vector3d.ZAxis))
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Dim xDir = New Vector3d(Math.Cos(Rotation), Math.Sin(Rotation), 0).TransformBy(transform)
            TextHeight *= New Vector3d(0, 1, 0).TransformBy(transform).Length
            Location = Location.TransformBy(transform)
            Rotation = Math.Atan2(xDir.Y, xDir.X)
        End Sub
    End Class

    Partial Public Class DBPoint
        Inherits Entity
        Public Property Position As Point3d
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Thickness As Double
        Public Sub New()
        End Sub
        Public Sub New(position As Point3d)
            Me.Position = position
        End Sub
        Friend Overrides Function BoundPoints() As IEnumerable(Of Point3d)
            Return {Position}
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Position = Position.TransformBy(transform)
        End Sub
    End Class

    ''' <summary>An insert of a block, with its attributes.</summary>
    Partial Public Class BlockReference
        Inherits Entity
        Public Property Position As Point3d
        Public Property BlockTableRecord As ObjectId
        Public Property Rotation As Double
        Public Property ScaleFactors As New Scale3d(1)
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Friend Attributes As New List(Of AttributeReference)
        Public Sub New(position As Point3d, blockTableRecord As ObjectId)
            Me.Position = position
            Me.BlockTableRecord = blockTableRecord
        End Sub
        Public ReadOnly Property AttributeCollection As AttributeCollection
            Get
                Return New AttributeCollection(Me)
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Dim b = TryCast(BlockTableRecord.Obj, BlockTableRecord)
                Return If(b Is Nothing, "", b.Name)
            End Get
        End Property
        Public ReadOnly Property IsDynamicBlock As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property DynamicBlockTableRecord As ObjectId
            Get
                Return BlockTableRecord
            End Get
        End Property
        Public ReadOnly Property AnonymousBlockTableRecord As ObjectId
            Get
                Return ObjectId.Null
            End Get
        End Property
        Public Property BlockTransform As Matrix3d
            Get
                Dim b = TryCast(BlockTableRecord.Obj, BlockTableRecord)
                Dim origin = If(b Is Nothing, Point3d.Origin, b.Origin)
                Return Matrix3d.Displacement(Position.GetAsVector()) *
                       Matrix3d.Rotation(Rotation, Vector3d.ZAxis, Point3d.Origin) *
                       ScaleFactors.GetMatrix() *
                       Matrix3d.Displacement(origin.GetAsVector().Negate())
            End Get
            Set(value As Matrix3d)
                Dim cs = value.CoordinateSystem3d
                Rotation = Math.Atan2(cs.Xaxis.Y, cs.Xaxis.X)
                ScaleFactors = New Scale3d(cs.Xaxis.Length, cs.Yaxis.Length, cs.Zaxis.Length)
                Position = cs.Origin
            End Set
        End Property
        Public ReadOnly Property ScaleFactorsMatrix As Matrix3d
            Get
                Return ScaleFactors.GetMatrix()
            End Get
        End Property
        Friend Overrides Function BoundPoints() As IEnumerable(Of Point3d)
            Dim pts As New List(Of Point3d)
            Dim b = TryCast(BlockTableRecord.Obj, BlockTableRecord)
            If b IsNot Nothing Then
                Dim m = BlockTransform
                For Each e In b.Entities.Where(Function(x) Not x.IsErased AndAlso Not TypeOf x Is AttributeDefinition)
                    Try
                        Dim ext = e.GeometricExtents
                        ext.TransformBy(m)
                        pts.Add(ext.MinPoint) : pts.Add(ext.MaxPoint)
                    Catch ex As Exception
                    End Try
                Next
            End If
            For Each a In Attributes.Where(Function(x) Not x.IsErased AndAlso Not x.Invisible)
                pts.AddRange(a.BoundPoints())
            Next
            If pts.Count = 0 Then pts.Add(Position)
            Return pts
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Dim xDir = New Vector3d(Math.Cos(Rotation), Math.Sin(Rotation), 0).TransformBy(transform)
            Dim s = xDir.Length
            Position = Position.TransformBy(transform)
            Rotation = Math.Atan2(xDir.Y, xDir.X)
            ScaleFactors = New Scale3d(ScaleFactors.X * s, ScaleFactors.Y * s, ScaleFactors.Z * s)
            For Each a In Attributes
                a.TransformBy(transform)
            Next
        End Sub
        Public Overrides Sub Explode(entitySet As DBObjectCollection)
            Dim b = TryCast(BlockTableRecord.Obj, BlockTableRecord)
            If b Is Nothing Then Throw New Exception(ErrorStatus.InvalidInput)
            Dim m = BlockTransform
            For Each e In b.Entities.Where(Function(x) Not x.IsErased AndAlso Not TypeOf x Is AttributeDefinition)
                Dim c = CType(e.Clone(), Entity)
                c.TransformBy(m)
                entitySet.Add(c)
            Next
        End Sub
        Public Sub ExplodeToOwnerSpace()
            Dim space = TryCast(Owner.Obj, BlockTableRecord)
            If space Is Nothing Then Throw New Exception(ErrorStatus.NotInDatabase)
            Dim parts As New DBObjectCollection()
            Explode(parts)
            For Each p As Entity In parts
                space.AppendEntity(p)
            Next
        End Sub
        Protected Friend Overrides Sub OnAdded()
            MyBase.OnAdded()
            For Each a In Attributes
                If a.Db Is Nothing Then Db.AddObject(a, ObjectId)
            Next
        End Sub
        Protected Friend Overrides Sub CopyParts()
            Attributes = Attributes.Select(Function(a) CType(a.Clone(), AttributeReference)).ToList()
        End Sub
    End Class

    ''' <summary>The attributes of a block reference.</summary>
    Partial Public Class AttributeCollection
        Implements IEnumerable
        Private ReadOnly owner As BlockReference
        Friend Sub New(owner As BlockReference)
            Me.owner = owner
        End Sub
        Public Function AppendAttribute(attribute As AttributeReference) As ObjectId
            owner.Attributes.Add(attribute)
            If owner.Db IsNot Nothing Then Return owner.Db.AddObject(attribute, owner.ObjectId)
            Return ObjectId.Null
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return owner.Attributes.Where(Function(a) Not a.IsErased).Count()
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As ObjectId
            Get
                Return owner.Attributes.Where(Function(a) Not a.IsErased).ElementAt(index).ObjectId
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return owner.Attributes.Where(Function(a) Not a.IsErased).Select(Function(a) a.ObjectId).ToList().GetEnumerator()
        End Function
    End Class

    Partial Public Class AttributeDefinition
        Inherits DBText
        Public Property Tag As String = ""
        Public Property Prompt As String = ""
        Public Property Invisible As Boolean
        Public Property Constant As Boolean
        Public Property Verifiable As Boolean
        Public Property Preset As Boolean
        Public Property LockPositionInBlock As Boolean
        Public Property IsMTextAttributeDefinition As Boolean
        Public Property FieldLength As Integer
        Public Sub New()
        End Sub
        Public Sub New(position As Point3d, text As String, tag As String, prompt As String, style As ObjectId)
            Me.Position = position : Me.TextString = text : Me.Tag = tag : Me.Prompt = prompt : Me.TextStyleId = style
        End Sub
    End Class

    Partial Public Class AttributeReference
        Inherits DBText
        Public Property Tag As String = ""
        Public Property Invisible As Boolean
        Public Property LockPositionInBlock As Boolean
        Public Property IsMTextAttribute As Boolean
        Public Property FieldLength As Integer
        Public ReadOnly Property IsConstant As Boolean
        Public Sub New()
        End Sub
        Public Sub New(position As Point3d, text As String, tag As String, style As ObjectId)
            Me.Position = position : Me.TextString = text : Me.Tag = tag : Me.TextStyleId = style
        End Sub
        Public Sub SetAttributeFromBlock(attributeDefinition As AttributeDefinition, blockTransform As Matrix3d)
            SetPropertiesFrom(attributeDefinition)
            Tag = attributeDefinition.Tag
            TextString = attributeDefinition.TextString
            Height = attributeDefinition.Height
            Rotation = attributeDefinition.Rotation
            WidthFactor = attributeDefinition.WidthFactor
            HorizontalMode = attributeDefinition.HorizontalMode
            VerticalMode = attributeDefinition.VerticalMode
            TextStyleId = attributeDefinition.TextStyleId
            Invisible = attributeDefinition.Invisible
            _IsConstant = attributeDefinition.Constant
            Position = attributeDefinition.Position
            AlignmentPoint = attributeDefinition.AlignmentPoint
            TransformBy(blockTransform)
        End Sub
        Public Sub SetAttributeFromBlock(blockTransform As Matrix3d)
            TransformBy(blockTransform)
        End Sub
    End Class

    ''' <summary>A 2D polyline whose vertices are separate objects.</summary>
    Partial Public Class Polyline2d
        Inherits Curve
        Implements IEnumerable
        Friend Verts As New List(Of Vertex2d)
        Private isClosed As Boolean
        Public Property Elevation As Double
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property PolyType As Poly2dType
        Public Property DefaultStartWidth As Double
        Public Property DefaultEndWidth As Double
        Public Sub New()
        End Sub
        Public Sub New(type As Poly2dType, vertices As Point3dCollection, elevation As Double, closed As Boolean, startWidth As Double, endWidth As Double, bulges As DoubleCollection)
            PolyType = type : Me.Elevation = elevation : isClosed = closed
            For i = 0 To vertices.Count - 1
                Verts.Add(New Vertex2d(vertices(i), If(bulges Is Nothing OrElse i >= bulges.Count, 0, bulges(i)), startWidth, endWidth, 0))
            Next
        End Sub
        Public Shadows Property Closed As Boolean
            Get
                Return isClosed
            End Get
            Set(value As Boolean)
                isClosed = value
            End Set
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return CurveLength()
            End Get
        End Property
        Public Function AppendVertex(vertexToAppend As Vertex2d) As ObjectId
            Verts.Add(vertexToAppend)
            If Db IsNot Nothing Then Return Db.AddObject(vertexToAppend, ObjectId)
            Return ObjectId.Null
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Verts.Where(Function(v) Not v.IsErased).Select(Function(v) v.ObjectId).ToList().GetEnumerator()
        End Function
        Friend Overrides Function Segs() As List(Of Seg)
            Dim r As New List(Of Seg)
            Dim vs = Verts.Where(Function(v) Not v.IsErased).ToList()
            Dim n = vs.Count
            For i = 0 To If(isClosed, n - 1, n - 2)
                Dim s = Seg.Bulged(vs(i).Position, vs((i + 1) Mod n).Position, vs(i).Bulge)
                s.P0 = i : s.P1 = i + 1
                r.Add(s)
            Next
            Return r
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            For Each v In Verts
                v.TransformBy(transform)
            Next
        End Sub
        Protected Friend Overrides Sub OnAdded()
            MyBase.OnAdded()
            For Each v In Verts
                If v.Db Is Nothing Then Db.AddObject(v, ObjectId)
            Next
        End Sub
        Protected Friend Overrides Sub CopyParts()
            Verts = Verts.Select(Function(v) CType(v.Clone(), Vertex2d)).ToList()
        End Sub
    End Class

    Public Enum Poly2dType
        SimplePoly = 0
        FitCurvePoly = 1
        QuadSplinePoly = 2
        CubicSplinePoly = 3
    End Enum

    Public Enum Poly3dType
        SimplePoly = 0
        QuadSplinePoly = 1
        CubicSplinePoly = 2
    End Enum

    Partial Public Class Vertex2d
        Inherits Entity
        Public Property Position As Point3d
        Public Property Bulge As Double
        Public Property StartWidth As Double
        Public Property EndWidth As Double
        Public Property Tangent As Double
        Public Sub New()
        End Sub
        Public Sub New(point As Point3d, bulge As Double, startWidth As Double, endWidth As Double, tangent As Double)
            Position = point : Me.Bulge = bulge : Me.StartWidth = startWidth : Me.EndWidth = endWidth : Me.Tangent = tangent
        End Sub
        Friend Overrides Function BoundPoints() As IEnumerable(Of Point3d)
            Return {Position}
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Position = Position.TransformBy(transform)
        End Sub
    End Class

    ''' <summary>A 3D polyline whose vertices are separate objects.</summary>
    Partial Public Class Polyline3d
        Inherits Curve
        Implements IEnumerable
        Friend Verts As New List(Of PolylineVertex3d)
        Private isClosed As Boolean
        Public Property PolyType As Poly3dType
        Public Sub New()
        End Sub
        Public Sub New(type As Poly3dType, vertices As Point3dCollection, closed As Boolean)
            PolyType = type : isClosed = closed
            For Each p In vertices
                Verts.Add(New PolylineVertex3d(p))
            Next
        End Sub
        Public Shadows Property Closed As Boolean
            Get
                Return isClosed
            End Get
            Set(value As Boolean)
                isClosed = value
            End Set
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return CurveLength()
            End Get
        End Property
        Public Function AppendVertex(vertexToAppend As PolylineVertex3d) As ObjectId
            Verts.Add(vertexToAppend)
            If Db IsNot Nothing Then Return Db.AddObject(vertexToAppend, ObjectId)
            Return ObjectId.Null
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Verts.Where(Function(v) Not v.IsErased).Select(Function(v) v.ObjectId).ToList().GetEnumerator()
        End Function
        Friend Overrides Function Segs() As List(Of Seg)
            Dim r As New List(Of Seg)
            Dim vs = Verts.Where(Function(v) Not v.IsErased).ToList()
            Dim n = vs.Count
            For i = 0 To If(isClosed, n - 1, n - 2)
                Dim s = Seg.Line(vs(i).Position, vs((i + 1) Mod n).Position)
                s.P0 = i : s.P1 = i + 1
                r.Add(s)
            Next
            Return r
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            For Each v In Verts
                v.TransformBy(transform)
            Next
        End Sub
        Protected Friend Overrides Sub OnAdded()
            MyBase.OnAdded()
            For Each v In Verts
                If v.Db Is Nothing Then Db.AddObject(v, ObjectId)
            Next
        End Sub
        Protected Friend Overrides Sub CopyParts()
            Verts = Verts.Select(Function(v) CType(v.Clone(), PolylineVertex3d)).ToList()
        End Sub
    End Class

    Partial Public Class PolylineVertex3d
        Inherits Entity
        Public Property Position As Point3d
        Public Sub New()
        End Sub
        Public Sub New(point As Point3d)
            Position = point
        End Sub
        Friend Overrides Function BoundPoints() As IEnumerable(Of Point3d)
            Return {Position}
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Position = Position.TransformBy(transform)
        End Sub
    End Class

    Public Enum HatchPatternType
        UserDefined = 0
        PreDefined = 1
        CustomDefined = 2
    End Enum

    <Flags>
    Public Enum HatchLoopTypes
        [Default] = 0
        External = 1
        Polyline = 2
        Derived = 4
        Textbox = 8
        Outermost = 16
        NotClosed = 32
        SelfIntersecting = 64
        TextIsland = 128
        Duplicate = 256
    End Enum

    ''' <summary>A hatch: a pattern over loops given by boundary entities.</summary>
    Partial Public Class Hatch
        Inherits Entity
        Friend Loops As New List(Of ObjectIdCollection)
        Public ReadOnly Property PatternType As HatchPatternType
        Public ReadOnly Property PatternName As String = ""
        Public Property PatternScale As Double = 1
        Public Property PatternAngle As Double
        Public Property PatternSpace As Double = 1
        Public Property Associative As Boolean
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Elevation As Double
        Public Sub New()
        End Sub
        Public Sub SetHatchPattern(patType As HatchPatternType, patName As String)
            _PatternType = patType : _PatternName = patName
        End Sub
        Public Sub AppendLoop(loopType As HatchLoopTypes, dbObjIds As ObjectIdCollection)
            Loops.Add(New ObjectIdCollection(dbObjIds.ToArray()))
        End Sub
        Public ReadOnly Property NumberOfLoops As Integer
            Get
                Return Loops.Count
            End Get
        End Property
        Public Sub EvaluateHatch(underEstimateNumLines As Boolean)
        End Sub
        Public Function GetAssociatedObjectIds() As ObjectIdCollection
            Return New ObjectIdCollection(Loops.SelectMany(Function(l) l).ToArray())
        End Function
        ''' <summary>Area of the first loop less the others.</summary>
        Public ReadOnly Property Area As Double
            Get
                Dim a = 0.0
                For i = 0 To Loops.Count - 1
                    Dim la = Loops(i).Cast(Of ObjectId)().Select(Function(id) TryCast(id.Obj, Curve)).Where(Function(c) c IsNot Nothing).Sum(Function(c) c.Area)
                    a += If(i = 0, la, -la)
                Next
                Return a
            End Get
        End Property
        Friend Overrides Function BoundPoints() As IEnumerable(Of Point3d)
            Dim pts As New List(Of Point3d)
            For Each l In Loops
                For Each oid In l
                    Dim e = TryCast(oid.Obj, Entity)
                    If e IsNot Nothing Then pts.AddRange(e.BoundPoints())
                Next
            Next
            Return pts
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
        End Sub
        Protected Friend Overrides Sub CopyParts()
            Loops = Loops.Select(Function(l) New ObjectIdCollection(l.ToArray())).ToList()
        End Sub
    End Class
End Namespace
