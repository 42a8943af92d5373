Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports RenraDor.a.QuaberiaTools.ProgramTools

Partial Public Class ComponentContext
    ''' <summary>
    ''' Set to 0 when the command is available and -1 when it is not; 1 to 9 come from the plain
    ''' buttons, 10 from a new selection, and 11 from reusing the last selection.
    ''' </summary>
    Public SelectedOption As Integer
    ''' <summary>
    ''' Filled only by options 10 and 11, so other options leave it unchanged.
    ''' </summary>
    Friend createdObj As ObjectId

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If IsCommandAvailable() Then
            SelectedOption = 0
        Else
            Me.Hide()
            SelectedOption = -1
        End If

        ' Button11 becomes usable only once an earlier selection has been stored in
        ' LastSelectedObject.
        If LastSelectedObject <> Nothing Then
            Button11.Enabled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SelectedOption = 1
        Me.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SelectedOption = 2
        Me.Hide()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SelectedOption = 3
        Me.Hide()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        SelectedOption = 4
        Me.Hide()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        SelectedOption = 5
        Me.Hide()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        SelectedOption = 6
        Me.Hide()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        SelectedOption = 7
        Me.Hide()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        SelectedOption = 8
        Me.Hide()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        SelectedOption = 9
        Me.Hide()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim selectedIds As New List(Of ObjectId)
        ' The Using block disposes the interaction scope before the selection result is checked.
        Using ui As EditorUserInteraction = StartUserInteraction(Me)
            SelectObjects(selectedIds)
        End Using
        ' On an empty selection the form is reactivated and SelectedOption keeps its value, so the
        ' user can pick another option.
        If selectedIds.Count = 0 Then
            Me.Activate()
        Else
            SelectedOption = 10
            ' Only the first selected id is kept, and it is stored so a later ComponentContext can
            ' offer it through Button11.
            createdObj = selectedIds(0)
            LastSelectedObject = createdObj
            Me.Hide()
        End If
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        SelectedOption = 11
        createdObj = LastSelectedObject
        Me.Hide()
    End Sub
End Class
