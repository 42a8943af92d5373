' A TextFileSet member whose body no file of the part holds: it throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module TextFileSet

    Public Function ReduceProject(ByVal first As Boolean, ByVal second As Boolean) As String
        Throw New NotSupportedException("TextFileSet.ReduceProject(first, second): its body is in no file of this part")
    End Function

End Module
