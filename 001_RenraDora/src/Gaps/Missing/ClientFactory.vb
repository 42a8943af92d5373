' Members that the files call and that no file of this part declares, under the name called or any other: each stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ClientFactory

    Private Function aad() As String
        Throw New NotSupportedException("ClientFactory.aad: its body is in no file of this part")
    End Function

End Module
