' Lets the user choose the region for a disk layout and confirm it with a dialog result of OK. The
' region is kept in diskFrame as a rectangle in drawing coordinates: the whole area, KPFrame from
' GlobalPubClass.clsDiskLayout, the combined extents of the active drawing's entities, or a
' rectangle picked with two points. getFrame fills diskFrame from the drawing, the combo handler
' clears it on each mode change, and NoDisk checks it before closing, so mode 1 or 2 cannot be
' confirmed without a frame.
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices

Public Class DiskLayout

    ''' <summary>
    ''' Chosen region. A default Rect with zero position and size means no frame has been picked
    ''' yet, and NoDisk relies on that.
    ''' </summary>
    Friend diskFrame As System.Windows.Rect = New System.Windows.Rect

    ''' <summary>
    ''' chkWithOld and chkSpecRelated are enabled only while rbtMegPlan is checked.
    ''' </summary>
    Private Sub UpdateDoDisk(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtMegPlan.CheckedChanged, rbtKP.CheckedChanged, rbtMegPlanSkvozn.CheckedChanged
        chkWithOld.Enabled = rbtMegPlan.Checked
        chkSpecRelated.Enabled = rbtMegPlan.Checked
    End Sub

    Private Sub NoDisk(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Left at its default value, so it equals any frame that getFrame never filled.
        Dim emptyFrame As System.Windows.Rect
        If chkRegionAll.Checked Then
            diskFrame = New System.Windows.Rect
        ElseIf cmbRegion.SelectedIndex = 0 Then
            diskFrame = GlobalPubClass.clsDiskLayout.KPFrame
        Else
            ' Modes 1 and 2 need a frame from getFrame. If none is set, the message is shown and
            ' the dialog stays open instead of returning OK.
            If cmbRegion.SelectedIndex = 1 And diskFrame = emptyFrame Then
                Dim result As DialogResult = MessageBox.Show("Не определены границы района по объектам чертежа")
                Exit Sub
            End If
            If cmbRegion.SelectedIndex = 2 And diskFrame = emptyFrame Then
                Dim answer As DialogResult = MessageBox.Show("Не указана рамка района")
                Exit Sub
            End If
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub DiskLayout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Item order matters: NoDisk and getFrame test index 0 for KPFrame, 1 for the extents of
        ' all entities and 2 for a picked rectangle.
        cmbRegion.Items.AddRange(New Object() {"Текущий диск", "Завершить блоки", "Указать рамку"})
        cmbRegion.SelectedIndex = 0
        chkRegionAll.Checked = True
        diskFrame = New System.Windows.Rect
    End Sub

    Private Sub disable(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRegion.SelectedIndexChanged
        ' Clearing the frame on every mode change keeps NoDisk from accepting a frame made in
        ' another mode.
        diskFrame = New System.Windows.Rect
        If cmbRegion.SelectedIndex = 1 Or cmbRegion.SelectedIndex = 2 Then
            Me.btnRegion.Visible = True
            If cmbRegion.SelectedIndex = 2 Then
                Me.btnRegion.Text = "Завершить контуры"
            End If
            If cmbRegion.SelectedIndex = 1 Then
                Me.btnRegion.Text = "Завершить блоки"
            End If
        Else
            btnRegion.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' NoDisk ignores the region controls while the whole area is selected, so they are locked.
    ''' </summary>
    Private Sub disable1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegionAll.CheckedChanged
        If chkRegionAll.Checked Then
            Me.btnRegion.Enabled = False
            Me.cmbRegion.Enabled = False
        Else
            Me.btnRegion.Enabled = True
            Me.cmbRegion.Enabled = True
        End If
    End Sub

    Private Sub getFrame(ByVal sender As Object, ByVal e As EventArgs) Handles btnRegion.Click
        Dim acaddoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim xmin, ymin As Double
        Dim xmax, ymax As Double
        ' Start values lie far outside normal coordinates, so the first real comparison replaces
        ' them.
        xmin = 9999999999999
        xmax = -9999999999
        ymin = 9999999999999
        ymax = -9999999999
        If cmbRegion.SelectedIndex = 1 Then
            Dim selres As PromptSelectionResult
            selres = acaddoc.Editor.SelectAll()
            If selres.Status = PromptStatus.OK Then
                Dim selSet As HostMgd.EditorInput.SelectionSet
                selSet = selres.Value

                Using acTrans As Transaction = acaddoc.TransactionManager.StartTransaction()

                    Dim acEnt As Entity
                    For i As Integer = 0 To selSet.Count - 1

                        acEnt = DirectCast(acTrans.GetObject(selSet(i).ObjectId, OpenMode.ForRead), Entity)
                        Dim ext As Extents3d
                        Try
                            ' Entities that throw when asked for extents are skipped and leave the
                            ' bounds unchanged.
                            ext = acEnt.GeometricExtents
                        Catch ex As Teigha.Runtime.Exception
                            Continue For
                        End Try
                        ' The first entity seeds the bounds and later ones only widen them. For
                        ' example, extents (0,0)-(10,5) and then (-2,3)-(8,9) give (-2,0)-(10,9).
                        If i = 0 Then
                            xmin = ext.MinPoint.X
                            xmax = ext.MaxPoint.X
                            ymin = ext.MinPoint.Y
                            ymax = ext.MaxPoint.Y
                        Else
                            If xmin > ext.MinPoint.X Then
                                xmin = ext.MinPoint.X
                            End If
                            If ymin > ext.MinPoint.Y Then
                                ymin = ext.MinPoint.Y
                            End If
                            If xmax < ext.MaxPoint.X Then
                                xmax = ext.MaxPoint.X
                            End If
                            If ymax < ext.MaxPoint.Y Then
                                ymax = ext.MaxPoint.Y
                            End If
                        End If

                    Next

                End Using
                ' A Rect made from two corner points spans both, so its width is xmax-xmin and its
                ' height is ymax-ymin.
                diskFrame = New System.Windows.Rect(New System.Windows.Point(xmin, ymin), New System.Windows.Point(xmax, ymax))
            End If
        ElseIf cmbRegion.SelectedIndex = 2 Then
            Dim ptRes As PromptPointResult
            ptRes = acaddoc.Editor.GetPoint("Укажите одну из точек контура")
            If ptRes.Status = PromptStatus.OK Then
                Dim startPt As Point3d = ptRes.Value
                ' GetCorner draws a rubber-band rectangle from startPt while the second point is
                ' picked.
                Dim endPtRes As PromptPointResult = acaddoc.Editor.GetCorner("Укажите одну из точек контура", startPt)
                If endPtRes.Status = PromptStatus.OK Then
                    Dim endPt As Point3d = endPtRes.Value
                    ' The two corners can be picked in any order, so each axis is sorted into min
                    ' and max.
                    If endPt.X > startPt.X Then
                        xmin = startPt.X
                        xmax = endPt.X
                    Else
                        xmin = endPt.X
                        xmax = startPt.X
                    End If
                    If endPt.Y > startPt.Y Then
                        ymin = startPt.Y
                        ymax = endPt.Y
                    Else
                        ymin = endPt.Y
                        ymax = startPt.Y
                    End If
                    diskFrame = New System.Windows.Rect(New System.Windows.Point(xmin, ymin), New System.Windows.Point(xmax, ymax))
                End If

            End If

        End If

    End Sub

End Class
