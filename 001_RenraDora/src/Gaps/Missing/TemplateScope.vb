' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module TemplateScope

    Function ReduceProject() As Boolean
        Throw New NotSupportedException("TemplateScope.ReduceProject(): its body is in no file of this part")
    End Function

    Function ReduceProject(ByVal polylineId As ObjectId, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of AssemblyScope)
        Throw New NotSupportedException("TemplateScope.ReduceProject(polylineId, layerName, flag, mode): its body is in no file of this part")
    End Function

End Module

Partial Module TemplateScope

    Sub CloseAll()
        Throw New NotSupportedException("TemplateScope.CloseAll: its body is in no file of this part")
    End Sub

End Module
