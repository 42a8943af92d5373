' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ClientFactory

    Private Function aad() As String
        Throw New NotSupportedException("ClientFactory.aad: its body is in no file of this part")
    End Function

End Module
