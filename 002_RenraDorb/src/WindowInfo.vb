' Dialog that lets the user pick one of the non-blank TitleLayers entries and a drawing region,
' then hands both back to the caller through the customer field and the myRegion rectangle, with
' DialogResult set to OK. The constructor fills the layer combo, and the Load handler sets up the
' region controls. The region mode combo chooses the region: the whole drawing (a default Rect),
' the result of GetSheetRegion, a window picked with two points, or the bounding box of selected
' objects. btnRegion_Click does the interactive picking in the active document's editor, and the
' OK handler keeps the form open until a picking mode has produced a region.
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports AcadApp = HostMgd.ApplicationServices.Application

Partial Friend Class WindowInfo

    ''' <summary>
    ''' Holds the combo text chosen when OK is pressed; the cancel button resets it to an empty
    ''' string.
    ''' </summary>
    Public customer As String = ""
    ''' <summary>
    ''' A default Rect sits at the origin with zero size. The code treats that value as "no region
    ''' picked" and compares against it by value in the OK handler.
    ''' </summary>
    Friend myRegion As System.Windows.Rect = New System.Windows.Rect()

    Public Sub New()
        InitializeComponent()
        customer = ""
        Dim layerName As String
        ' The six TitleLayers slots are handled the same way. Each non-blank entry is passed to
        ' AddLayer and appended to ComboBox1, and blank slots are skipped, so the list keeps slot
        ' order. The results of AddLayer and Items.Add are not used.
        If TitleLayers(0) <> "" Then
            layerName = CStr(TitleLayers(0))
            Dim layerReady As Boolean = AddLayer(layerName)
            Dim itemIndex As Integer = ComboBox1.Items.Add(layerName)
        End If
        If TitleLayers(1) <> "" Then
            layerName = CStr(TitleLayers(1))
            Dim layerReady As Boolean = AddLayer(layerName)
            Dim itemIndex As Integer = ComboBox1.Items.Add(layerName)
        End If
        If TitleLayers(2) <> "" Then
            layerName = CStr(TitleLayers(2))
            Dim layerReady As Boolean = AddLayer(layerName)
            Dim itemIndex As Integer = ComboBox1.Items.Add(layerName)
        End If
        If TitleLayers(3) <> "" Then
            layerName = CStr(TitleLayers(3))
            Dim layerReady As Boolean = AddLayer(layerName)
            Dim itemIndex As Integer = ComboBox1.Items.Add(layerName)
        End If
        If TitleLayers(4) <> "" Then
            layerName = CStr(TitleLayers(4))
            Dim layerReady As Boolean = AddLayer(layerName)
            Dim itemIndex As Integer = ComboBox1.Items.Add(layerName)
        End If
        If TitleLayers(5) <> "" Then
            layerName = CStr(TitleLayers(5))
            Dim layerReady As Boolean = AddLayer(layerName)
            Dim itemIndex As Integer = ComboBox1.Items.Add(layerName)
        End If
        ' Preselect the first entry only when at least one slot was non-blank. Setting
        ' SelectedIndex to 0 on an empty list would throw.
        If ComboBox1.Items.Count <> 0 Then
            ComboBox1.SelectedIndex = 0
        End If
    End Sub 'New

    Private Sub CommandButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton4.Click
        ' Cancel path: closes without setting DialogResult to OK, so callers can tell it apart
        ' from the OK button.
        customer = ""
        Me.Close()
    End Sub

    Private Sub CommandButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton5.Click
        customer = ComboBox1.Text
        Dim doc As Document = AcadApp.DocumentManager.MdiActiveDocument
        Dim emptyRegion As New System.Windows.Rect()
        ' The "all" checkbox takes precedence over the mode combo. Sheet mode computes its region
        ' here. Window and Select modes rely on btnRegion_Click having already filled myRegion.
        If chkRegionAll.Checked = True Then
            myRegion = New System.Windows.Rect()
        ElseIf cmbRegion.SelectedIndex = 0 Then
            myRegion = GetSheetRegion()
        Else
            ' Still equal to the default Rect means nothing was picked, because changing the mode
            ' resets myRegion. Returning after the message keeps the dialog open.
            If cmbRegion.SelectedIndex = 1 And myRegion = emptyRegion Then
                Dim answer As DialogResult = MessageBox.Show("Please pick a window first.")
                Return
            End If
            If cmbRegion.SelectedIndex = 2 And myRegion = emptyRegion Then
                Dim answer As DialogResult = MessageBox.Show("Please select objects first.")
                Return
            End If
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub chkRegionAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRegionAll.CheckedChanged
        If chkRegionAll.Checked = True Then
            btnRegion.Enabled = False
            cmbRegion.Enabled = False
        Else
            btnRegion.Enabled = True
            cmbRegion.Enabled = True
        End If
    End Sub

    Private Sub WindowInfo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The order of these items fixes the indices used throughout: 0 is Sheet, 1 is Window, 2
        ' is Select.
        cmbRegion.Items.AddRange(New Object() {"Sheet", "Window", "Select"})
        ' These assignments raise the change handlers, which hide btnRegion and disable the region
        ' controls. The form therefore opens in whole-drawing mode.
        cmbRegion.SelectedIndex = 0
        chkRegionAll.Checked = True
        myRegion = New System.Windows.Rect()
    End Sub

    Private Sub cmbRegion_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbRegion.SelectedIndexChanged
        ' Discard any region picked under the previous mode so it cannot be submitted for the new
        ' one.
        myRegion = New System.Windows.Rect()
        If cmbRegion.SelectedIndex = 1 Or cmbRegion.SelectedIndex = 2 Then
            btnRegion.Visible = True
            If cmbRegion.SelectedIndex = 2 Then
                btnRegion.Text = "Pick"
            End If
            If cmbRegion.SelectedIndex = 1 Then
                btnRegion.Text = "Window"
            End If
        Else
            btnRegion.Visible = False
        End If
    End Sub

    Private Sub btnRegion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRegion.Click

        Dim doc = AcadApp.DocumentManager.MdiActiveDocument
        ' Sentinel starting values. Any real coordinate is smaller than MaxValue or larger than
        ' MinValue, so the comparisons below tighten the bounds.
        Dim minX As Double = Double.MaxValue
        Dim maxX As Double = Double.MinValue
        Dim minY As Double = Double.MaxValue
        Dim maxY As Double = Double.MinValue
        If cmbRegion.SelectedIndex = 2 Then
            ' The form stays open while the editor prompts for a selection. A cancelled prompt
            ' leaves myRegion unchanged.
            Dim res As HostMgd.EditorInput.PromptSelectionResult = doc.Editor.GetSelection()
            If res.Status = PromptStatus.OK Then

                Dim selset As HostMgd.EditorInput.SelectionSet = res.Value
                Using tr As Teigha.DatabaseServices.Transaction = doc.Database.TransactionManager.StartTransaction()
                    For i As Integer = 0 To selset.Count - 1
                        Dim id As Teigha.DatabaseServices.ObjectId = selset(i).ObjectId
                        Dim ent As Teigha.DatabaseServices.Entity = tr.GetObject(id, Teigha.DatabaseServices.OpenMode.ForRead)
                        Dim entExt As Teigha.DatabaseServices.Extents3d
                        ' Objects whose GeometricExtents throws are skipped and do not affect the
                        ' bounding box.
                        Try
                            entExt = ent.GeometricExtents
                        Catch ex As Teigha.Runtime.Exception
                            Continue For
                        End Try
                        If i = 0 Then
                            minX = entExt.MinPoint.X
                            maxX = entExt.MaxPoint.X
                            minY = entExt.MinPoint.Y
                            maxY = entExt.MaxPoint.Y
                        Else
                            If minX > entExt.MinPoint.X Then
                                minX = entExt.MinPoint.X
                            End If

                            If minY > entExt.MinPoint.Y Then
                                minY = entExt.MinPoint.Y
                            End If

                            If maxX < entExt.MaxPoint.X Then
                                maxX = entExt.MaxPoint.X
                            End If

                            If maxY < entExt.MaxPoint.Y Then
                                maxY = entExt.MaxPoint.Y
                            End If
                        End If
                    Next

                End Using

                ' Bounding box of all measured extents. For example, boxes (0,0)-(5,5) and
                ' (3,-2)-(9,4) give (0,-2)-(9,5).
                myRegion = New System.Windows.Rect(New System.Windows.Point(minX, minY), New System.Windows.Point(maxX, maxY))

            End If
        ElseIf cmbRegion.SelectedIndex = 1 Then
            Dim res As HostMgd.EditorInput.PromptPointResult = doc.Editor.GetPoint("Select to Pick corner point")
            If res.Status = PromptStatus.OK Then

                Dim selPt = res.Value
                Dim res2 As HostMgd.EditorInput.PromptPointResult = doc.Editor.GetCorner("Select to Pick corner point", selPt)
                If res2.Status = PromptStatus.OK Then

                    Dim selPt2 = res2.Value
                    ' The two picked points can be in any order. For example, a first pick at
                    ' (10,5) and a corner at (2,8) give minX 2, maxX 10, minY 5, maxY 8, which is
                    ' a Rect at (2,5) with width 8 and height 3.
                    If selPt2.X > selPt.X Then
                        minX = selPt.X
                        maxX = selPt2.X
                    Else
                        minX = selPt2.X
                        maxX = selPt.X
                    End If

                    If selPt2.Y > selPt.Y Then
                        minY = selPt.Y
                        maxY = selPt2.Y
                    Else
                        minY = selPt2.Y
                        maxY = selPt.Y
                    End If

                    myRegion = New System.Windows.Rect(New System.Windows.Point(minX, minY), New System.Windows.Point(maxX, maxY))

                End If
            End If
        End If

    End Sub
End Class
