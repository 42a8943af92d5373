''' <summary>
''' A dialog whose constructor fills three combo boxes with six, three and two entries, each
''' starting on its first entry, and whose two buttons close it, leaving va False for Button1 and
''' True otherwise.
''' </summary>
Public Class frmPointAtrr
    Public va As Boolean = True

    Public Sub New()
        InitializeComponent()
        Cbo_Geopoint_Opred.Items.Add("")
        Cbo_Geopoint_Opred.Items.Add("")
        Cbo_Geopoint_Opred.Items.Add("")
        Cbo_Geopoint_Opred.Items.Add("")
        Cbo_Geopoint_Opred.Items.Add("")
        Cbo_Geopoint_Opred.Items.Add("")
        Cbo_Geopoint_Opred.SelectedIndex = 0
        CboPatrZakr.Items.Add("")
        CboPatrZakr.Items.Add("")
        CboPatrZakr.Items.Add("")
        CboPatrZakr.SelectedIndex = 0
        CboPatrType.Items.Add("")
        CboPatrType.Items.Add("")
        CboPatrType.SelectedIndex = 0
        va = True
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        ' va stays True unless Button1 closed the form, so the field alone tells which exit was
        ' taken.
        va = False
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        va = True
    End Sub
End Class
