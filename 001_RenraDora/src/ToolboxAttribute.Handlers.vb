' Members ToolboxAttribute's code names and its file does not declare (ActivityResolver's QuoteDialog in this build): each stops with NotSupportedException naming itself.

Partial Public Class ToolboxAttribute

    Private Sub SelectWindow(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("ToolboxAttribute.SelectWindow: its body is in no file of this part")
    End Sub

End Class
