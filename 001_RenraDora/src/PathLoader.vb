Public Class PathLoader
    Sub New()
        InitializeComponent()
        Combo1.Items.Add("")
        Combo1.Items.Add("")
        Combo1.Items.Add("")
        ' Set after adding items; an empty list throws.
        Combo1.SelectedIndex = 0
    End Sub

    Private Sub CommandButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        ' Hides only, keeping the selection for reuse.
        Me.Visible = False
    End Sub
End Class
