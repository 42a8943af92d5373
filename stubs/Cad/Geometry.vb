' Stand-in for the CAD host's geometry library (the real host API is not to be had):
' points, vectors, matrices and simple curves, computed for real.
#If ACAD Then
Namespace Autodesk.AutoCAD.Geometry
#Else
Namespace Teigha.Geometry
#End If

    Partial Public Structure Tolerance
        Public ReadOnly Property EqualPoint As Double
        Public ReadOnly Property EqualVector As Double
        Public Sub New(equalVector As Double, equalPoint As Double)
            Me.EqualVector = equalVector
            Me.EqualPoint = equalPoint
        End Sub
        Public Shared ReadOnly Property [Global] As New Tolerance(0.000000000001, 0.0000000001)
    End Structure

    Partial Public Structure Point3d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double
        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
        Public Sub New(xyz As Double())
            Me.New(xyz(0), xyz(1), If(xyz.Length > 2, xyz(2), 0))
        End Sub
        Public Shared ReadOnly Property Origin As New Point3d(0, 0, 0)
        Default Public ReadOnly Property Item(i As Integer) As Double
            Get
                Return If(i = 0, X, If(i = 1, Y, Z))
            End Get
        End Property
        Public ReadOnly Property Coordinate(i As Integer) As Double
            Get
                Return Item(i)
            End Get
        End Property
        Public Function DistanceTo(p As Point3d) As Double
            Return Math.Sqrt((p.X - X) ^ 2 + (p.Y - Y) ^ 2 + (p.Z - Z) ^ 2)
        End Function
        Public Function GetVectorTo(p As Point3d) As Vector3d
            Return New Vector3d(p.X - X, p.Y - Y, p.Z - Z)
        End Function
        Public Function GetAsVector() As Vector3d
            Return New Vector3d(X, Y, Z)
        End Function
        Public Function Add(v As Vector3d) As Point3d
            Return New Point3d(X + v.X, Y + v.Y, Z + v.Z)
        End Function
        Public Function Subtract(v As Vector3d) As Point3d
            Return New Point3d(X - v.X, Y - v.Y, Z - v.Z)
        End Function
        Public Function MultiplyBy(f As Double) As Point3d
            Return New Point3d(X * f, Y * f, Z * f)
        End Function
        Public Function DivideBy(f As Double) As Point3d
            Return New Point3d(X / f, Y / f, Z / f)
        End Function
        Public Function TransformBy(m As Matrix3d) As Point3d
            Return m.Apply(Me)
        End Function
        Public Function RotateBy(angle As Double, axis As Vector3d, center As Point3d) As Point3d
            Return TransformBy(Matrix3d.Rotation(angle, axis, center))
        End Function
        Public Function Convert2d(plane As Plane) As Point2d
            Dim p = TransformBy(Matrix3d.WorldToPlane(plane))
            Return New Point2d(p.X, p.Y)
        End Function
        Public Function IsEqualTo(p As Point3d) As Boolean
            Return IsEqualTo(p, Tolerance.Global)
        End Function
        Public Function IsEqualTo(p As Point3d, tol As Tolerance) As Boolean
            Return DistanceTo(p) <= tol.EqualPoint
        End Function
        Public Function ToArray() As Double()
            Return New Double() {X, Y, Z}
        End Function
        Public Overrides Function ToString() As String
            Return "(" & Fmt(X) & "," & Fmt(Y) & "," & Fmt(Z) & ")"
        End Function
        Friend Shared Function Fmt(d As Double) As String
            Return d.ToString("0.##########", Globalization.CultureInfo.InvariantCulture)
        End Function
        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is Point3d AndAlso IsEqualTo(CType(obj, Point3d))
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return X.GetHashCode() Xor (Y.GetHashCode() << 1) Xor (Z.GetHashCode() << 2)
        End Function
        Public Shared Operator =(a As Point3d, b As Point3d) As Boolean
            Return a.IsEqualTo(b)
        End Operator
        Public Shared Operator <>(a As Point3d, b As Point3d) As Boolean
            Return Not a.IsEqualTo(b)
        End Operator
        Public Shared Operator +(p As Point3d, v As Vector3d) As Point3d
            Return p.Add(v)
        End Operator
        Public Shared Operator -(p As Point3d, v As Vector3d) As Point3d
            Return p.Subtract(v)
        End Operator
        Public Shared Operator -(a As Point3d, b As Point3d) As Vector3d
            Return b.GetVectorTo(a)
        End Operator
        Public Shared Operator *(p As Point3d, f As Double) As Point3d
            Return p.MultiplyBy(f)
        End Operator
        Public Shared Operator *(f As Double, p As Point3d) As Point3d
            Return p.MultiplyBy(f)
        End Operator
        Public Shared Operator /(p As Point3d, f As Double) As Point3d
            Return p.DivideBy(f)
        End Operator
        Public Shared Operator *(m As Matrix3d, p As Point3d) As Point3d
            Return m.Apply(p)
        End Operator
    End Structure

    Partial Public Structure Point2d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public Sub New(x As Double, y As Double)
            Me.X = x : Me.Y = y
        End Sub
        Public Sub New(xy As Double())
            Me.New(xy(0), xy(1))
        End Sub
        Public Shared ReadOnly Property Origin As New Point2d(0, 0)
        Default Public ReadOnly Property Item(i As Integer) As Double
            Get
                Return If(i = 0, X, Y)
            End Get
        End Property
        Public Function GetDistanceTo(p As Point2d) As Double
            Return Math.Sqrt((p.X - X) ^ 2 + (p.Y - Y) ^ 2)
        End Function
        Public Function GetVectorTo(p As Point2d) As Vector2d
            Return New Vector2d(p.X - X, p.Y - Y)
        End Function
        Public Function GetAsVector() As Vector2d
            Return New Vector2d(X, Y)
        End Function
        Public Function Add(v As Vector2d) As Point2d
            Return New Point2d(X + v.X, Y + v.Y)
        End Function
        Public Function Subtract(v As Vector2d) As Point2d
            Return New Point2d(X - v.X, Y - v.Y)
        End Function
        Public Function MultiplyBy(f As Double) As Point2d
            Return New Point2d(X * f, Y * f)
        End Function
        Public Function DivideBy(f As Double) As Point2d
            Return New Point2d(X / f, Y / f)
        End Function
        Public Function RotateBy(angle As Double, center As Point2d) As Point2d
            Dim c = Math.Cos(angle), s = Math.Sin(angle)
            Dim dx = X - center.X, dy = Y - center.Y
            Return New Point2d(center.X + dx * c - dy * s, center.Y + dx * s + dy * c)
        End Function
        Public Function Convert3d(plane As Plane) As Point3d
            Return New Point3d(X, Y, 0).TransformBy(Matrix3d.PlaneToWorld(plane))
        End Function
        Public Function IsEqualTo(p As Point2d) As Boolean
            Return IsEqualTo(p, Tolerance.Global)
        End Function
        Public Function IsEqualTo(p As Point2d, tol As Tolerance) As Boolean
            Return GetDistanceTo(p) <= tol.EqualPoint
        End Function
        Public Function ToArray() As Double()
            Return New Double() {X, Y}
        End Function
        Public Overrides Function ToString() As String
            Return "(" & Point3d.Fmt(X) & "," & Point3d.Fmt(Y) & ")"
        End Function
        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is Point2d AndAlso IsEqualTo(CType(obj, Point2d))
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return X.GetHashCode() Xor (Y.GetHashCode() << 1)
        End Function
        Public Shared Operator =(a As Point2d, b As Point2d) As Boolean
            Return a.IsEqualTo(b)
        End Operator
        Public Shared Operator <>(a As Point2d, b As Point2d) As Boolean
            Return Not a.IsEqualTo(b)
        End Operator
        Public Shared Operator +(p As Point2d, v As Vector2d) As Point2d
            Return p.Add(v)
        End Operator
        Public Shared Operator -(p As Point2d, v As Vector2d) As Point2d
            Return p.Subtract(v)
        End Operator
        Public Shared Operator -(a As Point2d, b As Point2d) As Vector2d
            Return b.GetVectorTo(a)
        End Operator
        Public Shared Operator *(p As Point2d, f As Double) As Point2d
            Return p.MultiplyBy(f)
        End Operator
        Public Shared Operator /(p As Point2d, f As Double) As Point2d
            Return p.DivideBy(f)
        End Operator
    End Structure

    Partial Public Structure Vector3d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double
        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
        Public Sub New(xyz As Double())
            Me.New(xyz(0), xyz(1), If(xyz.Length > 2, xyz(2), 0))
        End Sub
        Public Shared ReadOnly Property XAxis As New Vector3d(1, 0, 0)
        Public Shared ReadOnly Property YAxis As New Vector3d(0, 1, 0)
        Public Shared ReadOnly Property ZAxis As New Vector3d(0, 0, 1)
        Default Public ReadOnly Property Item(i As Integer) As Double
            Get
                Return If(i = 0, X, If(i = 1, Y, Z))
            End Get
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return Math.Sqrt(X * X + Y * Y + Z * Z)
            End Get
        End Property
        Public ReadOnly Property LengthSqrd As Double
            Get
                Return X * X + Y * Y + Z * Z
            End Get
        End Property
        Public Function GetNormal() As Vector3d
            Dim l = Length
            Return If(l = 0, Me, New Vector3d(X / l, Y / l, Z / l))
        End Function
        Public Function Negate() As Vector3d
            Return New Vector3d(-X, -Y, -Z)
        End Function
        Public Function MultiplyBy(f As Double) As Vector3d
            Return New Vector3d(X * f, Y * f, Z * f)
        End Function
        Public Function DivideBy(f As Double) As Vector3d
            Return New Vector3d(X / f, Y / f, Z / f)
        End Function
        Public Function Add(v As Vector3d) As Vector3d
            Return New Vector3d(X + v.X, Y + v.Y, Z + v.Z)
        End Function
        Public Function Subtract(v As Vector3d) As Vector3d
            Return New Vector3d(X - v.X, Y - v.Y, Z - v.Z)
        End Function
        Public Function DotProduct(v As Vector3d) As Double
            Return X * v.X + Y * v.Y + Z * v.Z
        End Function
        Public Function CrossProduct(v As Vector3d) As Vector3d
            Return New Vector3d(Y * v.Z - Z * v.Y, Z * v.X - X * v.Z, X * v.Y - Y * v.X)
        End Function
        Public Function GetAngleTo(v As Vector3d) As Double
            Dim d = Length * v.Length
            If d = 0 Then Return 0
            Return Math.Acos(Math.Max(-1, Math.Min(1, DotProduct(v) / d)))
        End Function
        ''' <summary>Angle from this vector to v, counter-clockwise about reference (0..2π).</summary>
        Public Function GetAngleTo(v As Vector3d, reference As Vector3d) As Double
            Dim a = GetAngleTo(v)
            If CrossProduct(v).DotProduct(reference) < 0 Then a = 2 * Math.PI - a
            Return a
        End Function
        Public Function GetPerpendicularVector() As Vector3d
            If Math.Abs(X) < 1.0 / 64 AndAlso Math.Abs(Y) < 1.0 / 64 Then Return YAxis.CrossProduct(Me).GetNormal()
            Return ZAxis.CrossProduct(Me).GetNormal()
        End Function
        Public Function IsParallelTo(v As Vector3d) As Boolean
            Return IsParallelTo(v, Tolerance.Global)
        End Function
        Public Function IsParallelTo(v As Vector3d, tol As Tolerance) As Boolean
            Return GetNormal().CrossProduct(v.GetNormal()).Length <= tol.EqualVector
        End Function
        Public Function IsPerpendicularTo(v As Vector3d) As Boolean
            Return Math.Abs(GetNormal().DotProduct(v.GetNormal())) <= Tolerance.Global.EqualVector
        End Function
        Public Function IsCodirectionalTo(v As Vector3d) As Boolean
            Return IsParallelTo(v) AndAlso DotProduct(v) > 0
        End Function
        Public Function IsZeroLength() As Boolean
            Return Length <= Tolerance.Global.EqualVector
        End Function
        Public Function IsUnitLength() As Boolean
            Return Math.Abs(Length - 1) <= Tolerance.Global.EqualVector
        End Function
        Public Function TransformBy(m As Matrix3d) As Vector3d
            Return m.ApplyVector(Me)
        End Function
        Public Function RotateBy(angle As Double, axis As Vector3d) As Vector3d
            Return TransformBy(Matrix3d.Rotation(angle, axis, Point3d.Origin))
        End Function
        Public Function Convert2d(plane As Plane) As Vector2d
            Dim v = TransformBy(Matrix3d.WorldToPlane(plane))
            Return New Vector2d(v.X, v.Y)
        End Function
        Public Function IsEqualTo(v As Vector3d) As Boolean
            Return Subtract(v).Length <= Tolerance.Global.EqualVector
        End Function
        Public Function IsEqualTo(v As Vector3d, tol As Tolerance) As Boolean
            Return Subtract(v).Length <= tol.EqualVector
        End Function
        Public Function ToArray() As Double()
            Return New Double() {X, Y, Z}
        End Function
        Public Overrides Function ToString() As String
            Return "(" & Point3d.Fmt(X) & "," & Point3d.Fmt(Y) & "," & Point3d.Fmt(Z) & ")"
        End Function
        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is Vector3d AndAlso IsEqualTo(CType(obj, Vector3d))
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return X.GetHashCode() Xor (Y.GetHashCode() << 1) Xor (Z.GetHashCode() << 2)
        End Function
        Public Shared Operator =(a As Vector3d, b As Vector3d) As Boolean
            Return a.IsEqualTo(b)
        End Operator
        Public Shared Operator <>(a As Vector3d, b As Vector3d) As Boolean
            Return Not a.IsEqualTo(b)
        End Operator
        Public Shared Operator +(a As Vector3d, b As Vector3d) As Vector3d
            Return a.Add(b)
        End Operator
        Public Shared Operator -(a As Vector3d, b As Vector3d) As Vector3d
            Return a.Subtract(b)
        End Operator
        Public Shared Operator -(a As Vector3d) As Vector3d
            Return a.Negate()
        End Operator
        Public Shared Operator *(a As Vector3d, f As Double) As Vector3d
            Return a.MultiplyBy(f)
        End Operator
        Public Shared Operator *(f As Double, a As Vector3d) As Vector3d
            Return a.MultiplyBy(f)
        End Operator
        Public Shared Operator /(a As Vector3d, f As Double) As Vector3d
            Return a.DivideBy(f)
        End Operator
        Public Shared Operator *(m As Matrix3d, v As Vector3d) As Vector3d
            Return m.ApplyVector(v)
        End Operator
    End Structure

    Partial Public Structure Vector2d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public Sub New(x As Double, y As Double)
            Me.X = x : Me.Y = y
        End Sub
        Public Shared ReadOnly Property XAxis As New Vector2d(1, 0)
        Public Shared ReadOnly Property YAxis As New Vector2d(0, 1)
        Public ReadOnly Property Length As Double
            Get
                Return Math.Sqrt(X * X + Y * Y)
            End Get
        End Property
        ''' <summary>Angle from the X axis, 0..2π.</summary>
        Public ReadOnly Property Angle As Double
            Get
                Dim a = Math.Atan2(Y, X)
                Return If(a < 0, a + 2 * Math.PI, a)
            End Get
        End Property
        Public Function GetNormal() As Vector2d
            Dim l = Length
            Return If(l = 0, Me, New Vector2d(X / l, Y / l))
        End Function
        Public Function Negate() As Vector2d
            Return New Vector2d(-X, -Y)
        End Function
        Public Function MultiplyBy(f As Double) As Vector2d
            Return New Vector2d(X * f, Y * f)
        End Function
        Public Function DivideBy(f As Double) As Vector2d
            Return New Vector2d(X / f, Y / f)
        End Function
        Public Function Add(v As Vector2d) As Vector2d
            Return New Vector2d(X + v.X, Y + v.Y)
        End Function
        Public Function Subtract(v As Vector2d) As Vector2d
            Return New Vector2d(X - v.X, Y - v.Y)
        End Function
        Public Function DotProduct(v As Vector2d) As Double
            Return X * v.X + Y * v.Y
        End Function
        Public Function GetAngleTo(v As Vector2d) As Double
            Dim d = Length * v.Length
            If d = 0 Then Return 0
            Return Math.Acos(Math.Max(-1, Math.Min(1, DotProduct(v) / d)))
        End Function
        Public Function RotateBy(angle As Double) As Vector2d
            Dim c = Math.Cos(angle), s = Math.Sin(angle)
            Return New Vector2d(X * c - Y * s, X * s + Y * c)
        End Function
        Public Function GetPerpendicularVector() As Vector2d
            Return New Vector2d(-Y, X)
        End Function
        Public Function IsParallelTo(v As Vector2d) As Boolean
            Dim a = GetNormal(), b = v.GetNormal()
            Return Math.Abs(a.X * b.Y - a.Y * b.X) <= Tolerance.Global.EqualVector
        End Function
        Public Function IsZeroLength() As Boolean
            Return Length <= Tolerance.Global.EqualVector
        End Function
        Public Function IsEqualTo(v As Vector2d) As Boolean
            Return Subtract(v).Length <= Tolerance.Global.EqualVector
        End Function
        Public Function Convert3d() As Vector3d
            Return New Vector3d(X, Y, 0)
        End Function
        Public Function ToArray() As Double()
            Return New Double() {X, Y}
        End Function
        Public Overrides Function ToString() As String
            Return "(" & Point3d.Fmt(X) & "," & Point3d.Fmt(Y) & ")"
        End Function
        Public Shared Operator =(a As Vector2d, b As Vector2d) As Boolean
            Return a.IsEqualTo(b)
        End Operator
        Public Shared Operator <>(a As Vector2d, b As Vector2d) As Boolean
            Return Not a.IsEqualTo(b)
        End Operator
        Public Shared Operator +(a As Vector2d, b As Vector2d) As Vector2d
            Return a.Add(b)
        End Operator
        Public Shared Operator -(a As Vector2d, b As Vector2d) As Vector2d
            Return a.Subtract(b)
        End Operator
        Public Shared Operator -(a As Vector2d) As Vector2d
            Return a.Negate()
        End Operator
        Public Shared Operator *(a As Vector2d, f As Double) As Vector2d
            Return a.MultiplyBy(f)
        End Operator
        Public Shared Operator *(f As Double, a As Vector2d) As Vector2d
            Return a.MultiplyBy(f)
        End Operator
        Public Shared Operator /(a As Vector2d, f As Double) As Vector2d
            Return a.DivideBy(f)
        End Operator
    End Structure

    Partial Public Structure Scale3d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double
        Public Sub New(factor As Double)
            Me.New(factor, factor, factor)
        End Sub
        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
        Public Shared ReadOnly Property Identity As New Scale3d(1)
        Default Public ReadOnly Property Item(i As Integer) As Double
            Get
                Return If(i = 0, X, If(i = 1, Y, Z))
            End Get
        End Property
        Public Function IsEqualTo(s As Scale3d) As Boolean
            Return Math.Abs(X - s.X) + Math.Abs(Y - s.Y) + Math.Abs(Z - s.Z) <= Tolerance.Global.EqualVector
        End Function
        Public Function GetMatrix() As Matrix3d
            Dim m = Matrix3d.Identity
            m.Cell(0, 0) = X : m.Cell(1, 1) = Y : m.Cell(2, 2) = Z
            Return m
        End Function
        Public Function ToArray() As Double()
            Return New Double() {X, Y, Z}
        End Function
        Public Overrides Function ToString() As String
            Return "(" & Point3d.Fmt(X) & "," & Point3d.Fmt(Y) & "," & Point3d.Fmt(Z) & ")"
        End Function
        Public Shared Operator =(a As Scale3d, b As Scale3d) As Boolean
            Return a.IsEqualTo(b)
        End Operator
        Public Shared Operator <>(a As Scale3d, b As Scale3d) As Boolean
            Return Not a.IsEqualTo(b)
        End Operator
    End Structure

    Partial Public Structure CoordinateSystem3d
        Public ReadOnly Property Origin As Point3d
        Public ReadOnly Property Xaxis As Vector3d
        Public ReadOnly Property Yaxis As Vector3d
        Public ReadOnly Property Zaxis As Vector3d
        Public Sub New(origin As Point3d, xAxis As Vector3d, yAxis As Vector3d)
            Me.Origin = origin : Me.Xaxis = xAxis : Me.Yaxis = yAxis
            Me.Zaxis = xAxis.CrossProduct(yAxis)
        End Sub
    End Structure

    Partial Public Class Plane
        Public ReadOnly Property PointOnPlane As Point3d
        Public ReadOnly Property Normal As Vector3d
        Public Sub New()
            Me.New(Point3d.Origin, Vector3d.ZAxis)
        End Sub
        Public Sub New(origin As Point3d, normal As Vector3d)
            PointOnPlane = origin
            Me.Normal = normal.GetNormal()
        End Sub
        Public Sub New(origin As Point3d, uAxis As Vector3d, vAxis As Vector3d)
            Me.New(origin, uAxis.CrossProduct(vAxis))
        End Sub
        Public Function GetCoordinateSystem() As CoordinateSystem3d
            Return Matrix3d.PlaneToWorld(Me).CoordinateSystem3d
        End Function
        Public Function DistanceTo(p As Point3d) As Double
            Return Math.Abs(PointOnPlane.GetVectorTo(p).DotProduct(Normal))
        End Function
        Public Function ClosestPointTo(p As Point3d) As Point3d
            Return p - Normal * PointOnPlane.GetVectorTo(p).DotProduct(Normal)
        End Function
    End Class

    ''' <summary>A 4×4 affine transformation (row-major, points as columns).</summary>
    Partial Public Structure Matrix3d
        Private m As Double()

        Public Sub New(data As Double())
            m = CType(data.Clone(), Double())
        End Sub

        Friend Property Cell(r As Integer, c As Integer) As Double
            Get
                If m Is Nothing Then Return If(r = c, 1.0, 0.0)
                Return m(r * 4 + c)
            End Get
            Set(value As Double)
                If m Is Nothing Then m = New Double() {1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1}
                m(r * 4 + c) = value
            End Set
        End Property

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Double
            Get
                Return Cell(row, column)
            End Get
        End Property
        Public Function ElementAt(row As Integer, column As Integer) As Double
            Return Cell(row, column)
        End Function

        Public Shared ReadOnly Property Identity As Matrix3d
            Get
                Return New Matrix3d(New Double() {1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1})
            End Get
        End Property

        Friend Function Apply(p As Point3d) As Point3d
            Return New Point3d(Cell(0, 0) * p.X + Cell(0, 1) * p.Y + Cell(0, 2) * p.Z + Cell(0, 3),
                               Cell(1, 0) * p.X + Cell(1, 1) * p.Y + Cell(1, 2) * p.Z + Cell(1, 3),
                               Cell(2, 0) * p.X + Cell(2, 1) * p.Y + Cell(2, 2) * p.Z + Cell(2, 3))
        End Function
        Friend Function ApplyVector(v As Vector3d) As Vector3d
            Return New Vector3d(Cell(0, 0) * v.X + Cell(0, 1) * v.Y + Cell(0, 2) * v.Z,
                                Cell(1, 0) * v.X + Cell(1, 1) * v.Y + Cell(1, 2) * v.Z,
                                Cell(2, 0) * v.X + Cell(2, 1) * v.Y + Cell(2, 2) * v.Z)
        End Function

        Public Shared Function Displacement(v As Vector3d) As Matrix3d
            Dim r = Identity
            r.Cell(0, 3) = v.X : r.Cell(1, 3) = v.Y : r.Cell(2, 3) = v.Z
            Return r
        End Function

        Public Shared Function Rotation(angle As Double, axis As Vector3d, center As Point3d) As Matrix3d
            Dim u = axis.GetNormal()
            Dim c = Math.Cos(angle), s = Math.Sin(angle), t = 1 - c
            Dim r = Identity
            r.Cell(0, 0) = t * u.X * u.X + c : r.Cell(0, 1) = t * u.X * u.Y - s * u.Z : r.Cell(0, 2) = t * u.X * u.Z + s * u.Y
            r.Cell(1, 0) = t * u.X * u.Y + s * u.Z : r.Cell(1, 1) = t * u.Y * u.Y + c : r.Cell(1, 2) = t * u.Y * u.Z - s * u.X
            r.Cell(2, 0) = t * u.X * u.Z - s * u.Y : r.Cell(2, 1) = t * u.Y * u.Z + s * u.X : r.Cell(2, 2) = t * u.Z * u.Z + c
            Return Displacement(center.GetAsVector()) * r * Displacement(center.GetAsVector().Negate())
        End Function

        Public Shared Function Scaling(factor As Double, center As Point3d) As Matrix3d
            Dim r = Identity
            r.Cell(0, 0) = factor : r.Cell(1, 1) = factor : r.Cell(2, 2) = factor
            Return Displacement(center.GetAsVector()) * r * Displacement(center.GetAsVector().Negate())
        End Function

        Public Shared Function Mirroring(mirrorPlane As Plane) As Matrix3d
            Dim n = mirrorPlane.Normal
            Dim r = Identity
            For i = 0 To 2
                For j = 0 To 2
                    r.Cell(i, j) = If(i = j, 1.0, 0.0) - 2 * n(i) * n(j)
                Next
            Next
            Dim o = mirrorPlane.PointOnPlane.GetAsVector()
            Return Displacement(o) * r * Displacement(o.Negate())
        End Function
        Public Shared Function Mirroring(point As Point3d) As Matrix3d
            Return Scaling(-1, point)
        End Function
        Public Shared Function Mirroring(line As Line3d) As Matrix3d
            Return Rotation(Math.PI, line.Direction, line.PointOnLine)
        End Function

        ''' <summary>From a plane's own coordinates (by the arbitrary axis rule) to world coordinates.</summary>
        Public Shared Function PlaneToWorld(normal As Vector3d) As Matrix3d
            Return PlaneToWorld(New Plane(Point3d.Origin, normal))
        End Function
        Public Shared Function PlaneToWorld(plane As Plane) As Matrix3d
            Dim n = plane.Normal.GetNormal()
            Dim ax As Vector3d
            If Math.Abs(n.X) < 1.0 / 64 AndAlso Math.Abs(n.Y) < 1.0 / 64 Then
                ax = Vector3d.YAxis.CrossProduct(n).GetNormal()
            Else
                ax = Vector3d.ZAxis.CrossProduct(n).GetNormal()
            End If
            Dim ay = n.CrossProduct(ax).GetNormal()
            Return AlignCoordinateSystem(Point3d.Origin, Vector3d.XAxis, Vector3d.YAxis, Vector3d.ZAxis, plane.PointOnPlane, ax, ay, n)
        End Function
        Public Shared Function WorldToPlane(normal As Vector3d) As Matrix3d
            Return PlaneToWorld(normal).Inverse()
        End Function
        Public Shared Function WorldToPlane(plane As Plane) As Matrix3d
            Return PlaneToWorld(plane).Inverse()
        End Function

        Public Shared Function AlignCoordinateSystem(fromOrigin As Point3d, fromXAxis As Vector3d, fromYAxis As Vector3d, fromZAxis As Vector3d,
                                                     toOrigin As Point3d, toXAxis As Vector3d, toYAxis As Vector3d, toZAxis As Vector3d) As Matrix3d
            Return Frame(toOrigin, toXAxis, toYAxis, toZAxis) * Frame(fromOrigin, fromXAxis, fromYAxis, fromZAxis).Inverse()
        End Function
        Private Shared Function Frame(o As Point3d, x As Vector3d, y As Vector3d, z As Vector3d) As Matrix3d
            Return New Matrix3d(New Double() {x.X, y.X, z.X, o.X, x.Y, y.Y, z.Y, o.Y, x.Z, y.Z, z.Z, o.Z, 0, 0, 0, 1})
        End Function

        Public ReadOnly Property CoordinateSystem3d As CoordinateSystem3d
            Get
                Return New CoordinateSystem3d(New Point3d(Cell(0, 3), Cell(1, 3), Cell(2, 3)),
                                              New Vector3d(Cell(0, 0), Cell(1, 0), Cell(2, 0)),
                                              New Vector3d(Cell(0, 1), Cell(1, 1), Cell(2, 1)))
            End Get
        End Property
        Public ReadOnly Property Translation As Vector3d
            Get
                Return New Vector3d(Cell(0, 3), Cell(1, 3), Cell(2, 3))
            End Get
        End Property
        Public Function GetScale() As Double
            Return New Vector3d(Cell(0, 0), Cell(1, 0), Cell(2, 0)).Length
        End Function
        Public ReadOnly Property IsUniscaledOrtho As Boolean
            Get
                Dim cs = CoordinateSystem3d
                Return Math.Abs(cs.Xaxis.Length - cs.Yaxis.Length) < 0.000000001 AndAlso cs.Xaxis.IsPerpendicularTo(cs.Yaxis)
            End Get
        End Property

        Public Function PostMultiplyBy(right As Matrix3d) As Matrix3d
            Return Me * right
        End Function
        Public Function PreMultiplyBy(left As Matrix3d) As Matrix3d
            Return left * Me
        End Function
        Public Function Transpose() As Matrix3d
            Dim r = Identity
            For i = 0 To 3
                For j = 0 To 3
                    r.Cell(i, j) = Cell(j, i)
                Next
            Next
            Return r
        End Function
        Public Function ToArray() As Double()
            Dim a(15) As Double
            For i = 0 To 15
                a(i) = Cell(i \ 4, i Mod 4)
            Next
            Return a
        End Function

        ''' <summary>General 4×4 inverse (Gauss–Jordan).</summary>
        Public Function Inverse() As Matrix3d
            Dim a(3, 7) As Double
            For i = 0 To 3
                For j = 0 To 3
                    a(i, j) = Cell(i, j)
                Next
                a(i, i + 4) = 1
            Next
            For c = 0 To 3
                Dim p = c
                For r = c + 1 To 3
                    If Math.Abs(a(r, c)) > Math.Abs(a(p, c)) Then p = r
                Next
                If Math.Abs(a(p, c)) < 1.0E-300 Then Throw New InvalidOperationException("singular matrix")
                For k = 0 To 7
                    Dim t = a(c, k) : a(c, k) = a(p, k) : a(p, k) = t
                Next
                Dim d = a(c, c)
                For k = 0 To 7
                    a(c, k) /= d
                Next
                For r = 0 To 3
                    If r <> c Then
                        Dim f = a(r, c)
                        For k = 0 To 7
                            a(r, k) -= f * a(c, k)
                        Next
                    End If
                Next
            Next
            Dim res = Identity
            For i = 0 To 3
                For j = 0 To 3
                    res.Cell(i, j) = a(i, j + 4)
                Next
            Next
            Return res
        End Function

        Public Function IsEqualTo(other As Matrix3d) As Boolean
            For i = 0 To 3
                For j = 0 To 3
                    If Math.Abs(Cell(i, j) - other.Cell(i, j)) > Tolerance.Global.EqualVector Then Return False
                Next
            Next
            Return True
        End Function

        Public Shared Operator *(a As Matrix3d, b As Matrix3d) As Matrix3d
            Dim r = Identity
            For i = 0 To 3
                For j = 0 To 3
                    Dim s = 0.0
                    For k = 0 To 3
                        s += a.Cell(i, k) * b.Cell(k, j)
                    Next
                    r.Cell(i, j) = s
                Next
            Next
            Return r
        End Operator
        Public Shared Operator =(a As Matrix3d, b As Matrix3d) As Boolean
            Return a.IsEqualTo(b)
        End Operator
        Public Shared Operator <>(a As Matrix3d, b As Matrix3d) As Boolean
            Return Not a.IsEqualTo(b)
        End Operator
        Public Overrides Function ToString() As String
            Return "(" & String.Join(",", ToArray().Select(Function(d) Point3d.Fmt(d))) & ")"
        End Function
    End Structure

    Partial Public Class Point3dCollection
        Inherits System.Collections.ObjectModel.Collection(Of Point3d)
        Public Sub New()
        End Sub
        Public Sub New(points As Point3d())
            For Each p In points
                Add(p)
            Next
        End Sub
        Public Function ToArray() As Point3d()
            Return Items.ToArray()
        End Function
        ''' <summary>Adds the point and returns its index, as the host's collection does.</summary>
        Public Shadows Function Add(value As Point3d) As Integer
            MyBase.Add(value)
            Return Count - 1
        End Function
    End Class

    Partial Public Class Point2dCollection
        Inherits System.Collections.ObjectModel.Collection(Of Point2d)
        Public Sub New()
        End Sub
        Public Sub New(points As Point2d())
            For Each p In points
                Add(p)
            Next
        End Sub
        Public Function ToArray() As Point2d()
            Return Items.ToArray()
        End Function
    End Class

    Partial Public Class DoubleCollection
        Inherits System.Collections.ObjectModel.Collection(Of Double)
        Public Sub New()
        End Sub
        Public Sub New(values As Double())
            For Each v In values
                Add(v)
            Next
        End Sub
        Public Function ToArray() As Double()
            Return Items.ToArray()
        End Function
    End Class

    Partial Public MustInherit Class Entity3d
    End Class

    Partial Public MustInherit Class Curve3d
        Inherits Entity3d
    End Class

    Partial Public Class Line3d
        Inherits Curve3d
        Public ReadOnly Property PointOnLine As Point3d
        Public ReadOnly Property Direction As Vector3d
        Public Sub New(point As Point3d, direction As Vector3d)
            PointOnLine = point : Me.Direction = direction
        End Sub
        Public Sub New(point1 As Point3d, point2 As Point3d)
            Me.New(point1, point1.GetVectorTo(point2))
        End Sub
        Public Function GetClosestPointTo(p As Point3d) As Point3d
            Dim d = Direction.GetNormal()
            Return PointOnLine + d * PointOnLine.GetVectorTo(p).DotProduct(d)
        End Function
    End Class

    Partial Public Class LineSegment3d
        Inherits Curve3d
        Public ReadOnly Property StartPoint As Point3d
        Public ReadOnly Property EndPoint As Point3d
        Public Sub New(startPoint As Point3d, endPoint As Point3d)
            Me.StartPoint = startPoint : Me.EndPoint = endPoint
        End Sub
        Public ReadOnly Property Length As Double
            Get
                Return StartPoint.DistanceTo(EndPoint)
            End Get
        End Property
        Public ReadOnly Property MidPoint As Point3d
            Get
                Return New Point3d((StartPoint.X + EndPoint.X) / 2, (StartPoint.Y + EndPoint.Y) / 2, (StartPoint.Z + EndPoint.Z) / 2)
            End Get
        End Property
        Public ReadOnly Property Direction As Vector3d
            Get
                Return StartPoint.GetVectorTo(EndPoint).GetNormal()
            End Get
        End Property
        Public Function GetClosestPointTo(p As Point3d) As Point3d
            Dim v = StartPoint.GetVectorTo(EndPoint)
            Dim l2 = v.LengthSqrd
            If l2 = 0 Then Return StartPoint
            Dim t = Math.Max(0, Math.Min(1, StartPoint.GetVectorTo(p).DotProduct(v) / l2))
            Return StartPoint + v * t
        End Function
        Public Function GetDistanceTo(p As Point3d) As Double
            Return GetClosestPointTo(p).DistanceTo(p)
        End Function
    End Class

    Partial Public Class LineSegment2d
        Public ReadOnly Property StartPoint As Point2d
        Public ReadOnly Property EndPoint As Point2d
        Public Sub New(startPoint As Point2d, endPoint As Point2d)
            Me.StartPoint = startPoint : Me.EndPoint = endPoint
        End Sub
        Public ReadOnly Property Length As Double
            Get
                Return StartPoint.GetDistanceTo(EndPoint)
            End Get
        End Property
        Public ReadOnly Property MidPoint As Point2d
            Get
                Return New Point2d((StartPoint.X + EndPoint.X) / 2, (StartPoint.Y + EndPoint.Y) / 2)
            End Get
        End Property
        Public ReadOnly Property Direction As Vector2d
            Get
                Return StartPoint.GetVectorTo(EndPoint).GetNormal()
            End Get
        End Property
    End Class

    Partial Public Class CircularArc3d
        Inherits Curve3d
        Public ReadOnly Property Center As Point3d
        Public ReadOnly Property Radius As Double
        Public ReadOnly Property Normal As Vector3d
        Public ReadOnly Property ReferenceVector As Vector3d
        Public ReadOnly Property StartAngle As Double
        Public ReadOnly Property EndAngle As Double
        Public Sub New(center As Point3d, normal As Vector3d, radius As Double)
            Me.New(center, normal, Vector3d.XAxis, radius, 0, 2 * Math.PI)
        End Sub
        Public Sub New(center As Point3d, normal As Vector3d, referenceVector As Vector3d, radius As Double, startAngle As Double, endAngle As Double)
            Me.Center = center : Me.Normal = normal : Me.ReferenceVector = referenceVector
            Me.Radius = radius : Me.StartAngle = startAngle : Me.EndAngle = endAngle
        End Sub
        Friend Function PointAtAngle(a As Double) As Point3d
            Dim x = ReferenceVector.GetNormal(), y = Normal.GetNormal().CrossProduct(x)
            Return Center + x * (Radius * Math.Cos(a)) + y * (Radius * Math.Sin(a))
        End Function
        Public ReadOnly Property StartPoint As Point3d
            Get
                Return PointAtAngle(StartAngle)
            End Get
        End Property
        Public ReadOnly Property EndPoint As Point3d
            Get
                Return PointAtAngle(EndAngle)
            End Get
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return Radius * Math.Abs(EndAngle - StartAngle)
            End Get
        End Property
    End Class

    Partial Public Class CircularArc2d
        Public ReadOnly Property Center As Point2d
        Public ReadOnly Property Radius As Double
        Public ReadOnly Property StartAngle As Double
        Public ReadOnly Property EndAngle As Double
        Public ReadOnly Property IsClockWise As Boolean
        Public Sub New(center As Point2d, radius As Double, startAngle As Double, endAngle As Double, isClockWise As Boolean)
            Me.Center = center : Me.Radius = radius : Me.StartAngle = startAngle : Me.EndAngle = endAngle : Me.IsClockWise = isClockWise
        End Sub
        Public ReadOnly Property StartPoint As Point2d
            Get
                Return New Point2d(Center.X + Radius * Math.Cos(StartAngle), Center.Y + Radius * Math.Sin(StartAngle))
            End Get
        End Property
        Public ReadOnly Property EndPoint As Point2d
            Get
                Return New Point2d(Center.X + Radius * Math.Cos(EndAngle), Center.Y + Radius * Math.Sin(EndAngle))
            End Get
        End Property
    End Class
End Namespace
