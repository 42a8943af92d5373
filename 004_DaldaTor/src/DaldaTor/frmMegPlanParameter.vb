' Dialog that collects document-set options and keeps the chosen boundary rectangle in segBnd.
' Load starts on the third area option with "all" checked and an empty segBnd. Changing the area
' option clears segBnd and shows btnRegion only for the first two options. Button1 closes the
' dialog with DialogResult OK, but refuses when the first or second option still has no frame.
Imports System.Windows
Imports CyroLia.c

Namespace DaldaTor
Public Class frmMegPlanParameter
    ''' <summary>
    ''' An empty Rect means no frame has been chosen; Button1_Click compares against New Rect to
    ''' detect this.
    ''' </summary>
    Friend segBnd As New Rect

    Public Sub New()
        ' Этот вызов является обязательным для конструктора форм Windows Forms.
        InitializeComponent()
        AddHandler btnRegion.Click, AddressOf PrintPartition
    End Sub

    Private Sub rbtMegPlan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtMegPlan.CheckedChanged, rbtKP.CheckedChanged, rbtMegPlanSkvozn.CheckedChanged
        ' One handler serves all three radio buttons, so any switch updates both checkboxes, which
        ' are enabled only under rbtMegPlan.
        chkWithOld.Enabled = rbtMegPlan.Checked
        chkSpecRelated.Enabled = rbtMegPlan.Checked
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If chkRegionAll.Checked Then
            segBnd = New Rect
        ElseIf cmbRegion.SelectedIndex = 2 Then
            ' The third option ("Лист") takes its boundary from FileHelper.BatchBuildCommand
            ' instead of a picked frame.
            segBnd = FileHelper.BatchBuildCommand()
        Else
            If cmbRegion.SelectedIndex = 0 And segBnd = New Rect Then
                Dim Butt = MessageBox.Show("Невозможно выполнить создание комплекта документов, так как не была выбрана рамка региона")
                Exit Sub
            End If

            If cmbRegion.SelectedIndex = 1 And segBnd = New Rect Then
                Dim Butt = MessageBox.Show("Невозможно выполнить создание комплекта документов, так как не была выбрана рамка разрешенного использования")
                Exit Sub
            End If
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmMegPlanParameter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbRegion.Items.AddRange({"Регион", "Разрешенное использование", "Лист"})
        cmbRegion.SelectedIndex = 2
        chkRegionAll.Checked = True
        segBnd = New Rect
    End Sub

    Private Sub cmbRegion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegion.SelectedIndexChanged
        ' Reset so a frame picked under one option is never carried over to another.
        segBnd = New Rect
        If cmbRegion.SelectedIndex = 0 Or cmbRegion.SelectedIndex = 1 Then
            btnRegion.Visible = True
            If cmbRegion.SelectedIndex = 0 Then btnRegion.Text = "Регион"
            If cmbRegion.SelectedIndex = 1 Then btnRegion.Text = "Разрешенное использование"
        Else
            btnRegion.Visible = False
        End If
    End Sub

    Private Sub chkRegionAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRegionAll.CheckedChanged
        ' While "all" is checked, segBnd is ignored and Button1_Click replaces it with an empty
        ' Rect.
        If chkRegionAll.Checked Then
            btnRegion.Enabled = False
            cmbRegion.Enabled = False
        Else
            btnRegion.Enabled = True
            cmbRegion.Enabled = True
        End If
    End Sub

End Class
End Namespace
