' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module Line

    Friend Function OrderBookmark(ByVal points As List(Of AssemblyScope)) As Double
        Return GetArea(points)
    End Function

    Friend Function OrderBookmark(ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope, ByVal ENDLINE1 As AssemblyScope, ByVal ENDLINE2 As AssemblyScope, Optional ByRef ByPoint As AssemblyScope = Nothing) As Boolean
        Return GetWayNewFromSegment(segmentLine1, segmentLine2, ENDLINE1, ENDLINE2, ByPoint)
    End Function

    Friend Function UnregisterProject(ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope, ByVal ENDLINE1 As AssemblyScope, ByVal ENDLINE2 As AssemblyScope, Optional ByRef ByPoint As AssemblyScope = Nothing) As Boolean
        Return GetWayNewFromSegmentGauss(segmentLine1, segmentLine2, ENDLINE1, ENDLINE2, ByPoint)
    End Function

    Friend Function ReduceProject(ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope, ByVal ENDLINE1 As AssemblyScope, ByVal ENDLINE2 As AssemblyScope, Optional ByRef ByPoint As AssemblyScope = Nothing) As Boolean
        Return Perspectiveline80(segmentLine1, segmentLine2, ENDLINE1, ENDLINE2, ByPoint)
    End Function

    Friend Function UnregisterProject(ByVal point1 As AssemblyScope, ByVal point2 As AssemblyScope) As Double
        Return GetLength(point1, point2)
    End Function

    Friend Function UnregisterProject(ByVal point As AssemblyScope, ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope) As Boolean
        Return Perspective(point, segmentLine1, segmentLine2)
    End Function

    Friend Function adk(ByVal point As AssemblyScope, ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope) As Boolean
        Return PerspectiveLeft(point, segmentLine1, segmentLine2)
    End Function

End Module

Partial Module Line
    Friend Function ReduceProject(ByVal point1 As AssemblyScope, ByVal line1b1 As AssemblyScope, ByVal line1b2 As AssemblyScope) As Double
        Return GetDistanceFromlinePoint(point1, line1b1, line1b2)
    End Function
End Module

Partial Module Line
    Friend Function ReduceProject(ByVal inputForm As Form, ByVal commit As Boolean) As ObjectId
        Return ApplyFormPoints(inputForm, commit)
    End Function
End Module
