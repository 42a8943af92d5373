' Members that the files call and that no file of this part declares, under the name called or any other: each stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class Stub

    Private Sub EditCommand(ByRef hasError As Boolean)
        Throw New NotSupportedException("Stub.EditCommand(hasError): its body is in no file of this part")
    End Sub

End Class
