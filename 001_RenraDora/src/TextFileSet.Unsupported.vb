' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module TextFileSet

    Public Function ReduceProject(ByVal first As Boolean, ByVal second As Boolean) As String
        Throw New NotSupportedException("TextFileSet.ReduceProject(first, second): its body is in no file of this part")
    End Function

End Module
