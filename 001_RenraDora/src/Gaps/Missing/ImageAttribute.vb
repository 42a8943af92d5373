' Members that the files call and that no file of this part declares, under the name called or any other: each stops with NotSupportedException naming itself.

Partial Module ImageAttribute

    Public Function ReduceProject(ByVal name As String, ByVal first As Boolean, ByVal second As Boolean) As Object
        Throw New NotSupportedException("ImageAttribute.ReduceProject(name, first, second): its body is in no file of this part")
    End Function

    Public Function ReduceProject(ByVal owner As Object, ByVal layerId As Autodesk.AutoCAD.DatabaseServices.ObjectId) As Object
        Throw New NotSupportedException("ImageAttribute.ReduceProject(owner, layerId): its body is in no file of this part")
    End Function

End Module
