' Collects options for a plan export and the drawing area they apply to, and keeps that area in
' BorderText as a WPF Rect. The region combo sets how the area is obtained: from
' Connect.mainModul.getClassifierArea, from the joined extents of selected entities, or from a
' window picked by two corners in the active AutoCAD document. btnRegion_Click does the picking,
' and any combo change clears an earlier pick. Button1 only closes with OK once a needed area
' exists.
Imports System.Windows
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Public Class frmMegPlanParameter
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Area in drawing coordinates. A default Rect (origin, zero size) marks that no area is set,
    ''' and it is also what the whole-drawing choice stores.
    ''' </summary>
    Friend BorderText As System.Windows.Rect = New System.Windows.Rect()


    ''' <summary>
    ''' Shared by all three radio buttons. The two check boxes can only be used while rbtMegPlan is
    ''' chosen.
    ''' </summary>
    Private Sub rbtKP_CheckedChanged(ByVal o As System.Object, ByVal x As System.EventArgs) Handles rbtKP.CheckedChanged, rbtMegPlan.CheckedChanged, rbtMegPlanSkvozn.CheckedChanged

        chkWithOld.Enabled = rbtMegPlan.Checked
        chkSpecRelated.Enabled = rbtMegPlan.Checked
    End Sub

    Private Sub Button1_Click(ByVal o As System.Object, ByVal x As System.EventArgs) Handles Button1.Click

        ' With the whole-drawing box ticked, the combo is ignored. The classifier choice fetches
        ' its area here. For the two picking choices, a still-zero Rect means nothing was picked,
        ' so the dialog stays open.
        If (chkRegionAll.Checked = True) Then
            BorderText = New Rect()
        ElseIf (cmbRegion.Text = Constants.constObjectsDimensions) Then
            BorderText = Connect.mainModul.getClassifierArea
        ElseIf (cmbRegion.Text = Constants.constOtherDimensions And BorderText = New Rect()) Then
            MsgBox("Не указана рамка области")
            Exit Sub
        ElseIf (cmbRegion.Text = Constants.constPlotDimensions And BorderText = New Rect()) Then
            MsgBox("Не выбраны объекты области")
            Exit Sub
        End If
        ' BorderText keeps the chosen area after the form closes.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    ''' <summary>
    ''' Starts with the whole-drawing box ticked and no area.
    ''' </summary>
    Private Sub ActivityDictionary_Load(ByVal o As System.Object, ByVal x As System.EventArgs) Handles MyBase.Load
        cmbRegion.Items.AddRange(New Object() {Constants.constObjectsDimensions, Constants.constPlotDimensions, Constants.constOtherDimensions})
        cmbRegion.Text = Constants.constPlotDimensions
        chkRegionAll.Checked = True
        BorderText = New Rect()
    End Sub

    Private Sub cmbRegion_SelectedIndexChanged(ByVal o As System.Object, ByVal x As System.EventArgs) Handles cmbRegion.SelectedIndexChanged
        ' Clears the area on every change so a pick of one kind is never reused for another. The
        ' pick button is shown only for the two choices that need user input.
        BorderText = New Rect()
        If cmbRegion.Text = Constants.constOtherDimensions Or cmbRegion.Text = Constants.constPlotDimensions Then
            btnRegion.Visible = True
            If cmbRegion.Text = Constants.constOtherDimensions Then
                btnRegion.Text = "Рамка"
            End If
            If cmbRegion.Text = Constants.constPlotDimensions Then
                btnRegion.Text = Constants.constPlotDimensions
            End If
        Else
            btnRegion.Visible = False
        End If
    End Sub

    Private Sub chkRegionAll_CheckedChanged(ByVal o As System.Object, ByVal x As System.EventArgs) Handles chkRegionAll.CheckedChanged
        If chkRegionAll.Checked Then
            btnRegion.Enabled = False
            cmbRegion.Enabled = False
        Else
            btnRegion.Enabled = True
            cmbRegion.Enabled = True
        End If
    End Sub

    Private Sub btnRegion_Click(ByVal o As System.Object, ByVal x As System.EventArgs) Handles btnRegion.Click

        Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim dMaxX, dMaxY, dMinX, dMinY As Double
        ' The first entity (i = 0) overwrites these starting bounds.
        dMinX = 1000000000
        dMaxX = -1000000000
        dMinY = 1000000000
        dMaxY = -1000000000

        If cmbRegion.Text = Constants.constPlotDimensions Then
            ' Joins the extents of every selected entity into one box. For example, (0,0)-(10,5)
            ' and (-3,2)-(4,8) give (-3,0)-(10,8). If the selection is cancelled, BorderText is
            ' unchanged.
            Dim objSS As PromptSelectionResult = acDoc.Editor.GetSelection()
            If objSS.Status = PromptStatus.OK Then
                Dim sset As SelectionSet = objSS.Value
                Using trVisibleDimension As Transaction = acDoc.TransactionManager.StartTransaction()
                    For i As Integer = 0 To sset.Count - 1
                        Dim objId As ObjectId = sset(i).ObjectId
                        Dim acEnt As Entity = CType(trVisibleDimension.GetObject(objId, OpenMode.ForRead), Entity)
                        Dim box As Extents3d = acEnt.GeometricExtents
                        If i = 0 Then
                            dMinX = box.MinPoint.X
                            dMaxX = box.MaxPoint.X
                            dMinY = box.MinPoint.Y
                            dMaxY = box.MaxPoint.Y
                        Else
                            If dMinX > box.MinPoint.X Then
                                dMinX = box.MinPoint.X
                            End If
                            If dMinY > box.MinPoint.Y Then
                                dMinY = box.MinPoint.Y
                            End If
                            If dMaxX < box.MaxPoint.X Then
                                dMaxX = box.MaxPoint.X
                            End If
                            If dMaxY < box.MaxPoint.Y Then
                                dMaxY = box.MaxPoint.Y
                            End If
                        End If

                    Next
                End Using

                ' Only X and Y are kept; Z is dropped.
                BorderText = New Rect(New System.Windows.Point(dMinX, dMinY), New System.Windows.Point(dMaxX, dMaxY))

            End If

        ElseIf cmbRegion.Text = Constants.constOtherDimensions Then
            Dim objSS As Autodesk.AutoCAD.EditorInput.PromptPointResult = acDoc.Editor.GetPoint("Укажите точку: ")
            If objSS.Status = PromptStatus.OK Then


                Dim e As Point3d
                e = objSS.Value
                ' Draws a rubber-band rectangle from the first point.
                Dim res As PromptPointResult = acDoc.Editor.GetCorner("Укажите точку: ", e)
                If res.Status = PromptStatus.OK Then
                    Dim h As Point3d
                    h = res.Value


                    ' Sorts the corners so the bounds are right whichever way the window was
                    ' dragged. For example, e = (10,2) and h = (4,7) give min (4,2) and max
                    ' (10,7).
                    If h.X > e.X Then
                        dMinX = e.X
                        dMaxX = h.X
                    Else
                        dMinX = h.X
                        dMaxX = e.X
                    End If
                    If h.Y > e.Y Then
                        dMinY = e.Y
                        dMaxY = h.Y
                    Else
                        dMinY = h.Y
                        dMaxY = e.Y
                    End If

                    BorderText = New Rect(New System.Windows.Point(dMinX, dMinY), New System.Windows.Point(dMaxX, dMaxY))
                End If

            End If
        End If

    End Sub

End Class
