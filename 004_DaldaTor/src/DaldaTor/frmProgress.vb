' Progress form whose isClosed flag turns True on any close, so code that polls it can stop.
Namespace DaldaTor
Public Class frmProgress
    'прерываниие потока
    Public isClosed As Boolean = False
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        isClosed = True
        Close()
    End Sub

    Private Sub frmProgress_FormClosed(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This handler also covers closing from the window frame, not just through Button1.
        isClosed = True
    End Sub

End Class
End Namespace
