' SolutionToken members whose body no file of the part holds: each throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class SolutionToken

    Private Function NavigateLine(ByVal text As String, ByVal index As Integer) As List(Of Object)
        Throw New NotSupportedException("SolutionToken.NavigateLine(text, index): its body is in no file of this part")
    End Function

    Private Sub DetachPage(ByVal o As Object, ByVal x As EventArgs)
        Throw New NotSupportedException("SolutionToken.DetachPage: the TypeParcel handler is in no file of this part")
    End Sub

End Class
