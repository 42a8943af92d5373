' Members PageToken's code names and its file does not declare.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class PageToken

    Private Sub ConnectRegistry(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("PageToken.ConnectRegistry: its body is in no file of this part")
    End Sub

    ''' <summary>Picks objects into ids with the form hidden: the same shape as ActivityResolver's DriveContext.ReduceProject(Me, xb).</summary>
    Private Sub CopyDisk(ByVal owner As System.Windows.Forms.Form, ByVal ids As List(Of ObjectId))
        DriveContext.ReduceProject(owner, ids)
    End Sub

End Class
