' Dialog form whose public isClosed flag reports which button dismissed it. The constructor fills
' three combo boxes with fixed item lists and preselects one item in each.
Namespace DaldaTor
Public Class frmPointAtrr
    'прерываниие потока
    Public isClosed As Boolean = True

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button2.Click
        Me.Close()
        ' Only this button leaves the flag False. Any other way of closing keeps the True set in
        ' the constructor.
        isClosed = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button1.Click
        Me.Close()
        isClosed = True
    End Sub

    Public Sub New()
        InitializeComponent()

        ' Добавьте все конструкторы после вызова InitializeComponent().
        Me.Cbo_Geopoint_Opred.Items.Add("")
        Me.Cbo_Geopoint_Opred.Items.Add("")
        Me.Cbo_Geopoint_Opred.Items.Add("")
        Me.Cbo_Geopoint_Opred.Items.Add("")
        Me.Cbo_Geopoint_Opred.Items.Add("")
        Me.Cbo_Geopoint_Opred.Items.Add("")
        Me.Cbo_Geopoint_Opred.SelectedIndex = 0
        Me.CboPatrZakr.Items.Add("")
        Me.CboPatrZakr.Items.Add("")
        Me.CboPatrZakr.Items.Add("")
        ' Index 2 is the last of the three items just added, so the items must be added before the
        ' selection is set.
        Me.CboPatrZakr.SelectedIndex = 2
        Me.CboPatrType.Items.Add("")
        Me.CboPatrType.Items.Add("")
        Me.CboPatrType.SelectedIndex = 1
        isClosed = True
    End Sub
End Class
End Namespace
