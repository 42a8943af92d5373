''' <summary>
''' Progress window whose public active flag stays True until the window is closed by any means.
''' </summary>
Public Class frmProgress

    Public active As Boolean = True

    Private Sub ExitButton_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles Button1.Click


        active = False
        Me.Close()
    End Sub

    Private Sub Progress_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' This also covers closes that bypass Button1, so active is cleared however the window
        ' ends.
        active = False

    End Sub

End Class
