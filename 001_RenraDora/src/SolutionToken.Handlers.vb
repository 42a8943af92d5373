' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class SolutionToken

    Private Function NavigateLine(ByVal text As String, ByVal index As Integer) As List(Of Object)
        Throw New NotSupportedException("SolutionToken.NavigateLine(text, index): its body is in no file of this part")
    End Function

    Private Sub DetachPage(ByVal o As Object, ByVal x As EventArgs)
        Throw New NotSupportedException("SolutionToken.DetachPage: the TypeParcel handler is in no file of this part")
    End Sub

End Class
