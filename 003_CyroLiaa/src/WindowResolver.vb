''' <summary>
''' Fills a drop-down with three fixed values, selects the first, and hides itself when the second
''' button is clicked.
''' </summary>
Public Class WindowResolver
    Public Sub New()
        InitializeComponent()
        Combo1.Items.Add("30")
        Combo1.Items.Add("31")
        Combo1.Items.Add("32")
        Combo1.SelectedIndex = 0
    End Sub

    Private Sub CommandButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        ' Hiding does not dispose the instance, so its current selection remains.
        Me.Visible = False
    End Sub
End Class
