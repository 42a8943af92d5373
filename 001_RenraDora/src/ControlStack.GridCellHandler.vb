' Members ControlStack's code names and its file does not declare: each stops with NotSupportedException naming itself.

Partial Public Class ControlStack

    Private Sub txtGridCell_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("ControlStack.txtGridCell_TextChanged: its body is in no file of this part")
    End Sub

End Class
