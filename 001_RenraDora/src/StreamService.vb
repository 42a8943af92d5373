' Shows a dialog for choosing a name from a list and a drawing region, then leaves the result in
' the public fields yf and yg. The constructor fills the name list. Load sets the region defaults
' and fires the change handlers that enable controls and reset yg. btnRegion_Click fills yg from
' points picked in the AutoCAD editor or from the extents of selected entities. The OK handler
' refuses to close until the chosen region mode has a rectangle, and it closes with
' DialogResult.OK so a caller can tell acceptance from cancel.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports System.Windows

Friend Class StreamService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes ComboBox1's text when OK is pressed; it is set back to empty on cancel, so callers
    ''' should test DialogResult before trusting it.
    ''' </summary>
    Public yf As String = ""
    ''' <summary>
    ''' Region rectangle in drawing X/Y units. The default Rect value (all zeros) stands for
    ''' "nothing picked yet", and each mode change resets it to that value.
    ''' </summary>
    Friend yg As Rect = New Rect

    Public Sub New()
        InitializeComponent()
        yf = ""
        Dim frameName As String
        ' Indices 0 to 5 of ContextDictionary.fp are checked one by one, and only non-empty
        ' entries become list items, so the list holds between zero and six names in index order.
        If ContextDictionary.fp(0) <> "" Then
            frameName = CStr(ContextDictionary.fp(0))
            ComboBox1.Items.Add(frameName)
        End If
        If ContextDictionary.fp(1) <> "" Then
            frameName = CStr(ContextDictionary.fp(1))
            ComboBox1.Items.Add(frameName)
        End If
        If ContextDictionary.fp(2) <> "" Then
            frameName = CStr(ContextDictionary.fp(2))
            ComboBox1.Items.Add(frameName)
        End If
        If ContextDictionary.fp(3) <> "" Then
            frameName = CStr(ContextDictionary.fp(3))
            ComboBox1.Items.Add(frameName)
        End If
        If ContextDictionary.fp(4) <> "" Then
            frameName = CStr(ContextDictionary.fp(4))
            ComboBox1.Items.Add(frameName)
        End If
        If ContextDictionary.fp(5) <> "" Then
            frameName = CStr(ContextDictionary.fp(5))
            ComboBox1.Items.Add(frameName)
        End If
        ' Selecting index 0 only when items exist avoids an out-of-range error on an empty list.
        If ComboBox1.Items.Count <> 0 Then
            ComboBox1.SelectedIndex = 0
        End If
    End Sub

    Private Sub CommandButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton4.Click
        yf = ""
        Me.Close()
    End Sub

    Private Sub CommandButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton5.Click
        yf = ComboBox1.Text
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        ' Never assigned, so it holds the default Rect, which equals New Rect. The checks below
        ' compare against it to tell an unpicked region from a real one.
        Dim emptyRect As Rect
        ' The "all" checkbox takes priority: yg goes back to the default even if a region was
        ' picked before.
        If chkRegionAll.Checked Then
            yg = New Rect
        ElseIf cmbRegion.SelectedIndex = 2 Then
            yg = DriveContext.ReduceProject()
        Else
            ' Returning here leaves the dialog open without setting DialogResult, so the user can
            ' pick a region and press OK again.
            If cmbRegion.SelectedIndex = 0 And yg = emptyRect Then
                MessageBox.Show("请先选择范围")
                Return
            End If
            If cmbRegion.SelectedIndex = 1 And yg = emptyRect Then
                MessageBox.Show("请先选择多个页面")
                Return
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' While "all" is checked, the mode list and pick button are disabled because their result
    ''' would be ignored on OK.
    ''' </summary>
    Private Sub chkRegionAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRegionAll.CheckedChanged
        If chkRegionAll.Checked Then
            btnRegion.Enabled = False
            cmbRegion.Enabled = False
        Else
            btnRegion.Enabled = True
            cmbRegion.Enabled = True
        End If
    End Sub

    Private Sub StreamService_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Mode indices are fixed by this order: 0 is a picked window, 1 is the union of selected
        ' entities, and 2 is handed to DriveContext.ReduceProject on OK.
        cmbRegion.Items.AddRange(New Object() {"当前页面", "多个页面", "全部页面"})
        cmbRegion.SelectedIndex = 0
        ' Setting these in Load fires both change handlers, so the enabled and visible states and
        ' the yg reset are applied before the form is shown.
        chkRegionAll.Checked = True
        yg = New Rect
    End Sub

    Private Sub cmbRegion_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbRegion.SelectedIndexChanged
        ' Clearing yg on each mode change stops a rectangle picked under one mode from passing the
        ' OK check under another.
        yg = New Rect
        If cmbRegion.SelectedIndex = 0 Or cmbRegion.SelectedIndex = 1 Then
            btnRegion.Visible = True
            If cmbRegion.SelectedIndex = 0 Then
                btnRegion.Text = "选择范围"
            End If
            If cmbRegion.SelectedIndex = 1 Then
                btnRegion.Text = "多个页面"
            End If
        Else
            btnRegion.Visible = False
        End If
    End Sub

    Private Sub btnRegion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRegion.Click
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim maxX, maxY As Double
        Dim minX As Double = 0
        maxX = 0
        Dim minY As Double = 0
        maxY = 0
        Dim selResult As PromptSelectionResult
        Dim selSet As SelectionSet
        Dim tr As Transaction
        Dim ent As Entity
        Dim ext As Extents3d
        Dim i As Integer
        Dim id As ObjectId
        Dim firstResult As PromptPointResult
        Dim firstPoint As Point3d
        Dim cornerResult As PromptPointResult
        Dim cornerPoint As Point3d
        ' Mode 1 unions the geometric extents of every selected entity. For example, extents
        ' (0,0)-(4,3) and (2,-1)-(6,2) give min (0,-1) and max (6,3).
        If cmbRegion.SelectedIndex = 1 Then
            selResult = doc.Editor.GetSelection()
            If selResult.Status = PromptStatus.OK Then
                selSet = selResult.Value
                tr = doc.TransactionManager.StartTransaction()
                Using tr
                    For i = 0 To selSet.Count - 1
                        id = selSet(i).ObjectId
                        ent = CType(tr.GetObject(id, OpenMode.ForRead), Entity)
                        ext = ent.GeometricExtents
                        ' The first entity sets the bounds directly instead of starting from the
                        ' zero initial values, which would wrongly pull the box toward the origin.
                        If i = 0 Then
                            minX = ext.MinPoint.X
                            maxX = ext.MaxPoint.X
                            minY = ext.MinPoint.Y
                            maxY = ext.MaxPoint.Y
                        Else
                            If minX > ext.MinPoint.X Then
                                minX = ext.MinPoint.X
                            End If
                            If minY > ext.MinPoint.Y Then
                                minY = ext.MinPoint.Y
                            End If
                            If maxX < ext.MaxPoint.X Then
                                maxX = ext.MaxPoint.X
                            End If
                            If maxY < ext.MaxPoint.Y Then
                                maxY = ext.MaxPoint.Y
                            End If
                        End If
                    Next
                End Using
                ' yg only changes when the selection prompt returns OK; a cancelled prompt keeps
                ' the previous value.
                yg = New Rect(New System.Windows.Point(minX, minY), New System.Windows.Point(maxX, maxY))
            End If
        ElseIf cmbRegion.SelectedIndex = 0 Then
            firstResult = doc.Editor.GetPoint("指定角点")
            If firstResult.Status = PromptStatus.OK Then
                firstPoint = firstResult.Value
                cornerResult = doc.Editor.GetCorner("指定角点", firstPoint)
                If cornerResult.Status = PromptStatus.OK Then
                    cornerPoint = cornerResult.Value
                    ' The two corners may be picked in any direction, so the coordinates are
                    ' sorted. For example, first (10,5) and corner (2,8) give min (2,5) and max
                    ' (10,8), a Rect of width 8 and height 3.
                    If cornerPoint.X > firstPoint.X Then
                        minX = firstPoint.X
                        maxX = cornerPoint.X
                    Else
                        minX = cornerPoint.X
                        maxX = firstPoint.X
                    End If
                    If cornerPoint.Y > firstPoint.Y Then
                        minY = firstPoint.Y
                        maxY = cornerPoint.Y
                    Else
                        minY = cornerPoint.Y
                        maxY = firstPoint.Y
                    End If
                    yg = New Rect(New System.Windows.Point(minX, minY), New System.Windows.Point(maxX, maxY))
                End If
            End If
        End If
    End Sub
End Class
