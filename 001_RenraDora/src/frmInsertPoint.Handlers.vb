' frmInsertPoint's event handlers whose body no file of the part holds: each throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class frmInsertPoint

    Private Sub DeployConfig(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("frmInsertPoint.DeployConfig: the btnGetCoordLocal handler is in no file of this part")
    End Sub

    Private Sub ViewGroup(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("frmInsertPoint.ViewGroup: the btnInsert handler is in no file of this part")
    End Sub

    Private Sub Format(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("frmInsertPoint.Format: the txtZonePlkv handler is in no file of this part")
    End Sub

End Class
