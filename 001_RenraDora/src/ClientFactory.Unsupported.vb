' A ClientFactory member whose body no file of the part holds: it throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ClientFactory

    Private Function aad() As String
        Throw New NotSupportedException("ClientFactory.aad: its body is in no file of this part")
    End Function

End Module
