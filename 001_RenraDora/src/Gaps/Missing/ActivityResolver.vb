' Members that the files call and that no file of this part declares, under the name called or any other: each stops with NotSupportedException naming itself.

Partial Class ActivityResolver

    Private Function EditCommand(ByVal setting As Object) As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)
        Throw New NotSupportedException("ActivityResolver.EditCommand(setting): its body is in no file of this part")
    End Function

End Class
