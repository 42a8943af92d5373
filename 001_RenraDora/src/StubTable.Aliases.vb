' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class StubTable

    Friend Function ReduceProject() As List(Of AssemblyScope)
        Return Points
    End Function

    Friend Sub ReduceProject(ByVal value As List(Of AssemblyScope))
        Points = value
    End Sub

    Friend Sub ReduceProject(ByVal value As List(Of StubTable))
        Children = value
    End Sub

End Class
