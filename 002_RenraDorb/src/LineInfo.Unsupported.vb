' LineInfo's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Public Class LineInfo
    Private Function RebuildPackage(ByVal tag As String, ByVal layerName As Object) As Object
        Throw New NotSupportedException("LineInfo.RebuildPackage")
    End Function

    Private Sub CleanPciture(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("LineInfo.CleanPciture")
    End Sub

    Private Function DetermineBlockInformation(ByVal blockName As Object, ByVal blockId As Object, ByVal level As Object, ByVal references As Object) As Object
        Throw New NotSupportedException("LineInfo.DetermineBlockInformation")
    End Function
End Class
