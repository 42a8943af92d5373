' A rule of 001_RenraDora's line geometry that needs no table.
Imports System.Reflection
Imports Xunit

Namespace Part001
    Public Class Geometry
        Private Shared Function Point(x As Double, y As Double) As RenraDor.a.AssemblyScope
            Return New RenraDor.a.AssemblyScope With {.lockInitialized = x, .windowCollection = y}
        End Function

        ''' <summary>Two parallel segments 2 apart give the gap 2 whichever way the second one is drawn.</summary>
        <Fact>
        Public Sub GapBetweenParallelSegmentsDoesNotDependOnTheirDirection()
            Dim gap = GetType(RenraDor.a.ProjectCollection).Assembly.GetType("RenraDor.a.Line", True).GetMethod("GetDistance", BindingFlags.Static Or BindingFlags.NonPublic)
            Assert.Equal(2.0, gap.Invoke(Nothing, New Object() {Point(0, 0), Point(10, 0), Point(0, 2), Point(10, 2)}))
            Assert.Equal(2.0, gap.Invoke(Nothing, New Object() {Point(0, 0), Point(10, 0), Point(10, 2), Point(0, 2)}))
        End Sub
    End Class
End Namespace
