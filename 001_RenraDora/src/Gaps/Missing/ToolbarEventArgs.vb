' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ToolbarEventArgs

    Public Sub ReduceProject(ByRef a As MenuSet(), ByVal b As MenuSet)
        Throw New NotSupportedException("ToolbarEventArgs.ReduceProject(MenuSet(), MenuSet): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByRef a As BuilderStack(), ByVal b As Integer)
        Throw New NotSupportedException("ToolbarEventArgs.ReduceProject(BuilderStack(), Integer): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByRef a As BuilderStack())
        Throw New NotSupportedException("ToolbarEventArgs.ReduceProject(BuilderStack()): its body is in no file of this part")
    End Sub

    Public Sub ReduceProject(ByRef a As String(,), ByVal b As MenuSet, ByVal c As String, ByVal d As Integer, ByVal e As String)
        Throw New NotSupportedException("ToolbarEventArgs.ReduceProject(String(,), MenuSet, ...): its body is in no file of this part")
    End Sub

End Module
