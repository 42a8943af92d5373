' Rules of 004's code that need no table: Simple3Des, and geometry/numbering rules of the CyroLia.c modules (reached by reflection: the modules are Friend).
Imports System.Reflection
Imports DaldaTor
Imports Xunit

Namespace Part004
    Public Class Simple3DesRules
        Private Const Key As String = "0123456789abcdefXYZ"

        <Fact>
        Public Sub TextComesBackWithTheSameKey()
            Dim des As New Simple3Des(Key)
            Dim secret = des.EncryptData("участок 77:01:0001:12")
            Assert.NotEqual("участок 77:01:0001:12", secret)
            Assert.Equal("участок 77:01:0001:12", New Simple3Des(Key).DecryptData(secret))
        End Sub

        <Fact>
        Public Sub OnlyTheFirstSixteenCharactersOfTheKeyCount()
            Assert.Equal(New Simple3Des("0123456789abcdef").EncryptData("x"), New Simple3Des("0123456789abcdef-other").EncryptData("x"))
            Assert.Throws(Of ArgumentOutOfRangeException)(Function() New Simple3Des("short"))
        End Sub

        <Fact>
        Public Sub EcbGivesEqualBlocksForEqualText()
            Dim bytes = Convert.FromBase64String(New Simple3Des(Key).EncryptData(New String("a"c, 32)))
            Assert.Equal(bytes.Skip(0).Take(16), bytes.Skip(16).Take(16))
        End Sub

        <Fact>
        Public Sub The256BitBlockModePadsWithZerosThatDecryptingKeeps()
            Dim des As New Simple3Des(Key, True)
            Dim secret = des.EncryptData("abc")
            Assert.Equal(32, Convert.FromBase64String(secret).Length)
            Assert.Equal("abc" & New String(ChrW(0), 29), des.DecryptData(secret))
        End Sub

        <Fact>
        Public Sub AWrongKeyGivesAnEmptyText()
            Dim secret = New Simple3Des(Key).EncryptData("licence")
            Assert.Equal("", New Simple3Des("fedcba9876543210").DecryptData(secret))
        End Sub
    End Class

    Public Class GeometryRules
        Private Shared ReadOnly Asm As Assembly = GetType(RumbCommands).Assembly
        Private Shared ReadOnly ViewStack As Type = Asm.GetType("CyroLia.c.ViewStack", True)
        Private Shared ReadOnly NetworkToken As Type = Asm.GetType("CyroLia.c.NetworkToken", True)

        Private Shared Function P(x As Double, y As Double) As MyPoint3d
            Return New MyPoint3d With {.X = x, .Y = y}
        End Function

        Private Shared Function Square() As List(Of MyPoint3d)
            Return New List(Of MyPoint3d) From {P(0, 0), P(1, 0), P(1, 1), P(0, 1)}
        End Function

        Private Shared Function CallViewStack(name As String, types As Type(), ParamArray args As Object()) As Object
            Try
                Return ViewStack.GetMethod(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static, Nothing, types, Nothing).Invoke(Nothing, args)
            Catch ex As TargetInvocationException
                Throw ex.InnerException
            End Try
        End Function

        ''' <summary>The licence flag, set here by the test's own call.</summary>
        Private Shared Sub SetLicensed(value As Boolean)
            NetworkToken.GetField("cp", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, value)
        End Sub

        <Fact>
        Public Sub PolygonAreaIsNegativeCounterClockwiseAndTheSameForOpenAndClosedRings()
            SetLicensed(True)
            Try
                Dim area = Function(pts As List(Of MyPoint3d)) CDbl(CallViewStack("PolygonArea", {GetType(List(Of MyPoint3d))}, pts))
                Assert.Equal(-1.0, area(Square()))
                Dim clockwise = Square()
                clockwise.Reverse()
                Assert.Equal(1.0, area(clockwise))
                Dim closed = Square()
                closed.Add(P(0, 0))
                Assert.Equal(-1.0, area(closed))
                Assert.Equal(0.0, area(New List(Of MyPoint3d) From {P(3, 4)}))
            Finally
                SetLicensed(False)
            End Try
        End Sub

        <Fact>
        Public Sub WithoutTheLicenceFlagTheGateRunsTheLicenceCheck()
            SetLicensed(False)
            Dim ex = Record.Exception(Function() CallViewStack("PolygonArea", {GetType(List(Of MyPoint3d))}, Square()))
            Assert.IsType(Of DllNotFoundException)(ex)
        End Sub

        <Fact>
        Public Sub FindPointIndexMatchesInASquareWindowOfOneThousandth()
            SetLicensed(True)
            Try
                Dim find = Function(pt As MyPoint3d) CLng(CallViewStack("FindPointIndex", {GetType(List(Of MyPoint3d)), GetType(MyPoint3d)}, Square(), pt))
                Assert.Equal(2L, find(P(1.0009, 0.9991)))
                Assert.Equal(-1L, find(P(1.002, 1)))
                Assert.Equal(-1L, CLng(CallViewStack("FindPointIndex", {GetType(List(Of MyPoint3d)), GetType(MyPoint3d)}, New List(Of MyPoint3d), P(0, 0))))
            Finally
                SetLicensed(False)
            End Try
        End Sub

        <Fact>
        Public Sub WindingTestTellsInsideFromOutside()
            SetLicensed(True)
            Try
                Dim inside = Function(x As Double, y As Double) CBool(CallViewStack("BatchBuildCommand", {GetType(MyPoint3d()), GetType(Double), GetType(Double)}, Square().ToArray(), x, y))
                Assert.True(inside(0.5, 0.5))
                Assert.False(inside(1.5, 0.5))
                Assert.False(inside(-0.1, 0.9))
            Finally
                SetLicensed(False)
            End Try
        End Sub

        <Fact>
        Public Sub RotatingAContourPutsTheStartVertexFirst()
            SetLicensed(True)
            Try
                Dim pts = New List(Of MyPoint3d) From {P(0, 0), P(1, 0), P(2, 0), P(3, 0)}
                Dim turned = CType(CallViewStack("BatchBuildCommand", {GetType(List(Of MyPoint3d)).MakeByRefType(), GetType(Integer)}, pts, 2), List(Of MyPoint3d))
                Assert.Equal({2.0, 3.0, 0.0, 1.0}, turned.Select(Function(q) q.X))
            Finally
                SetLicensed(False)
            End Try
        End Sub

        ''' <summary>SK-42 Gauss-Kruger (ImageScope, reached as ClassConvSK42 by frmInsertPoint and frmCalcLB).</summary>
        <Fact>
        Public Sub GaussKrugerRoundTripsAndPrefixesTheZone()
            SetLicensed(True)
            Try
                Dim scope = Asm.GetType("CyroLia.c.ImageScope", True)
                Dim sig = {GetType(Double), GetType(Double), GetType(Integer)}
                Dim run = Function(name As String, a As Double, b As Double) CDbl(scope.GetMethod(name, BindingFlags.Public Or BindingFlags.Static, Nothing, sig, Nothing).Invoke(Nothing, New Object() {a, b, 7}))
                Dim x = run("BatchBuildCommand", 55.75, 39.0)
                Dim y = run("UncheckAspect", 55.75, 39.0)
                Assert.InRange(y, 7000000.0, 7999999.0)
                Assert.InRange(x, 6100000.0, 6200000.0)
                Assert.Equal(55.75, run("ChangeMethod", x, y), 6)
                Assert.Equal(39.0, run("ExitDialog", x, y), 6)
                Dim x2 = run("BatchBuildCommand", 56.1, 40.3)
                Dim y2 = run("UncheckAspect", 56.1, 40.3)
                Assert.Equal(56.1, run("ChangeMethod", x2, y2), 6)
                Assert.Equal(40.3, run("ExitDialog", x2, y2), 6)
            Finally
                SetLicensed(False)
            End Try
        End Sub

        <Fact>
        Public Sub DistanceToASegmentUsesTheFootOrTheNearerEnd()
            Dim dist = Function(q As MyPoint3d) CDbl(CallViewStack("BatchBuildCommand", {GetType(MyPoint3d), GetType(MyPoint3d), GetType(MyPoint3d)}, q, P(0, 0), P(10, 0)))
            Assert.Equal(3.0, dist(P(5, 3)))
            Assert.Equal(5.0, dist(P(13, 4)))
            Assert.Equal(5.0, dist(P(-3, -4)))
        End Sub

        ''' <summary>ViewLoader (cj.PovAngle/DirAngle): the angle at each vertex of a contour, read for the coordinate tables.</summary>
        <Fact>
        Public Sub EveryCornerOfASquareGetsTheSameAngleOnTheSameSide()
            SetLicensed(True)
            Try
                Dim loader = Asm.GetType("CyroLia.c.ViewLoader", True)
                Dim dbl = GetType(Double)
                Dim corner = Function(a As MyPoint3d, b As MyPoint3d, c As MyPoint3d) CDbl(loader.GetMethod("BatchBuildCommand", {dbl, dbl, dbl, dbl, dbl, dbl}).Invoke(Nothing, New Object() {a.X, a.Y, b.X, b.Y, c.X, c.Y}))
                Dim sq = Square()
                For i = 0 To 3
                    Assert.Equal(3 * Math.PI / 2, corner(sq((i + 3) Mod 4), sq(i), sq((i + 1) Mod 4)), 9)
                    Assert.Equal(Math.PI / 2, corner(sq((i + 1) Mod 4), sq(i), sq((i + 3) Mod 4)), 9)
                Next
                Dim direction = loader.GetMethod("UncheckAspect", {dbl, dbl, dbl, dbl})
                Assert.Equal(3 * Math.PI / 4, CDbl(direction.Invoke(Nothing, New Object() {0.0, 0.0, 1.0, -1.0})), 9)
                Assert.Equal(0.0, CDbl(direction.Invoke(Nothing, New Object() {2.0, 2.0, 2.0, 2.0})))
            Finally
                SetLicensed(False)
            End Try
        End Sub

        ''' <summary>CommandSet (ci.DegToMinSec): rounded seconds carry into minutes and degrees.</summary>
        <Fact>
        Public Sub DegreesOnlyLayoutCarriesRoundedSecondsAndKeepsTheSign()
            SetLicensed(True)
            Try
                Dim format = Function(value As Double, layout As Integer) CStr(Asm.GetType("CyroLia.c.CommandSet", True).GetMethod("BatchBuildCommand", {GetType(Double), GetType(Integer)}).Invoke(Nothing, New Object() {value, layout}))
                Assert.Equal("11" & Chr(176), format(10.99999, 3))
                Assert.Equal("-12" & Chr(176), format(-12.2, 3))
                Assert.Equal("", format(12.2, 7))
            Finally
                SetLicensed(False)
            End Try
        End Sub

        ''' <summary>MenuHelper: segment intersection counts a touching end, the crossing test does not.</summary>
        <Fact>
        Public Sub IntersectionCountsTouchingEndsButACrossingDoesNot()
            Dim helper = Asm.GetType("CyroLia.c.MenuHelper", True)
            Dim four = {GetType(MyPoint3d), GetType(MyPoint3d), GetType(MyPoint3d), GetType(MyPoint3d)}
            Dim hit = Function(c As MyPoint3d, d As MyPoint3d) CType(helper.GetMethod("BatchBuildCommand", four).Invoke(Nothing, New Object() {P(0, 0), P(0, 10), c, d}), MyPoint3d)
            Dim crosses = Function(c As MyPoint3d, d As MyPoint3d) CBool(helper.GetMethod("SegmentsCross", four).Invoke(Nothing, New Object() {P(0, 0), P(0, 10), c, d}))
            Dim h = hit(P(-5, 4), P(5, 4))
            Assert.Equal({0.0, 4.0, 1.0}, {h.X, h.Y, h.Z})
            Assert.True(crosses(P(-5, 4), P(5, 4)))
            Assert.Equal(1.0, hit(P(0, 4), P(5, 4)).Z)
            Assert.False(crosses(P(0, 4), P(5, 4)))
            Assert.Equal(0.0, hit(P(1, 0), P(1, 10)).Z)
            Assert.Equal(0.0, hit(P(1, 4), P(5, 4)).Z)
        End Sub

        ''' <summary>ViewStack: a label's number is its digits; a number is taken when a point of that type has it.</summary>
        <Fact>
        Public Sub ANumberIsTakenOnlyByAPointOfTheSameType()
            SetLicensed(True)
            Try
                Assert.Equal(15, CInt(CallViewStack("BatchBuildCommand", {GetType(String)}, "н15")))
                Dim a = P(0, 0) : a.number = "н5" : a.Type = 0
                Dim b = P(1, 0) : b.number = "7" : b.Type = 2
                Dim pts = New List(Of MyPoint3d) From {a, b}
                Dim taken = Function(n As Long, t As Integer) CBool(CallViewStack("BatchBuildCommand", {GetType(List(Of MyPoint3d)), GetType(Long), GetType(Integer)}, pts, n, t))
                Assert.True(taken(5, 0))
                Assert.False(taken(5, 2))
                Assert.True(taken(7, 2))
                Assert.False(taken(8, 2))
            Finally
                SetLicensed(False)
            End Try
        End Sub

        ''' <summary>ViewStack: a label without digits takes no number, with or without a type.</summary>
        <Fact>
        Public Sub ALabelWithoutDigitsTakesNoNumber()
            SetLicensed(True)
            Try
                Dim a = P(0, 0) : a.number = "н" : a.Type = 0
                Dim pts = New List(Of MyPoint3d) From {a}
                Assert.False(CBool(CallViewStack("BatchBuildCommand", {GetType(List(Of MyPoint3d)), GetType(Long)}, pts, 5L)))
                Assert.False(CBool(CallViewStack("BatchBuildCommand", {GetType(List(Of MyPoint3d)), GetType(Long), GetType(Integer)}, pts, 5L, 0)))
            Finally
                SetLicensed(False)
            End Try
        End Sub

        ''' <summary>ServerService (pre-processing): vertices snap to a pooled point closer than the tolerance; the others join the pool.</summary>
        <Fact>
        Public Sub VerticesSnapToAPooledPointStrictlyWithinTheTolerance()
            Dim snap = Asm.GetType("CyroLia.c.ServerService", True).GetMethod("BatchBuildCommand", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(Double()).MakeByRefType(), GetType(Double()).MakeByRefType(), GetType(Double), GetType(Long).MakeByRefType()}, Nothing)
            Dim args = New Object() {New Double() {10, 10}, New Double() {10.03, 10.02, 10.5, 10}, 0.5, 0L}
            snap.Invoke(Nothing, args)
            Assert.Equal(New Double() {10, 10, 10.5, 10}, CType(args(1), Double()))
            Assert.Equal(New Double() {10, 10, 10.5, 10}, CType(args(0), Double()))
            Assert.Equal(1L, CLng(args(3)))
        End Sub

        ''' <summary>ServerService: thinning measures each point from the last point kept, not from its neighbour.</summary>
        <Fact>
        Public Sub ThinningMeasuresFromTheLastKeptPoint()
            Dim thin = Asm.GetType("CyroLia.c.ServerService", True).GetMethod("BatchBuildCommand", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(Double()).MakeByRefType(), GetType(Double).MakeByRefType(), GetType(Long).MakeByRefType()}, Nothing)
            Dim args = New Object() {New Double() {0, 0, 0.5, 0, 2, 0, 2.3, 0}, 1.0, 0L}
            Assert.True(CBool(thin.Invoke(Nothing, args)))
            Assert.Equal(New Double() {0, 0, 2, 0}, CType(args(0), Double()))
            Assert.Equal(2L, CLng(args(2)))
            args = New Object() {New Double() {0, 0, 0.5, 0}, 1.0, 7L}
            Assert.False(CBool(thin.Invoke(Nothing, args)))
            Assert.Equal(7L, CLng(args(2)))
        End Sub
    End Class
End Namespace
