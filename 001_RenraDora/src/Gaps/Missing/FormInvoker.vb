' Members that the files call and that no file of this part declares, under the name called or any other: each stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module FormInvoker

    Public Function ReduceProject(ByVal points As List(Of AssemblyScope), ByVal number As Long) As Boolean
        Throw New NotSupportedException("FormInvoker.ReduceProject(points, number): its body is in no file of this part")
    End Function

    Public Function ReduceProject(ByVal points As List(Of AssemblyScope), ByVal number As Long, ByVal level As Integer) As Boolean
        Throw New NotSupportedException("FormInvoker.ReduceProject(points, number, level): its body is in no file of this part")
    End Function

End Module
