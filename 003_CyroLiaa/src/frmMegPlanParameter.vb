' Windows Forms dialog that lets the user pick plan options and a map region from inside AutoCAD,
' storing the region in mapExt. Loading the form fills the scale combo and resets mapExt to a zero
' rectangle. For combo indexes 1 and 2, btnRegion fills mapExt from the drawing: index 1 from
' selected objects, index 2 from a two-corner window. Button1 then checks that a region exists and
' closes with DialogResult.OK. Otherwise the form stays open.
Imports System.Data.SqlClient
Imports System.Math

Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime

Public Class frmMegPlanParameter
    Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows.
        InitializeComponent()

        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
    End Sub

#Region "Переменные"
    ''' <summary>
    ''' Holds the chosen region. It is a zero rectangle when chkRegionAll is set, Rect.Empty for
    ''' combo index 0, or the bounds picked through btnRegion.
    ''' </summary>
    Friend mapExt As New System.Windows.Rect
#End Region

#Region "Обновляем состояние контролов"

    ''' <summary>
    ''' Handles all three radio buttons, so any switch re-evaluates the state. The two checkboxes
    ''' are usable only while rbtMegPlan is checked.
    ''' </summary>
    Private Sub rbtMegPlan_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtMegPlan.CheckedChanged, rbtKP.CheckedChanged, rbtMegPlanSkvozn.CheckedChanged
        chkWithOld.Enabled = rbtMegPlan.Checked
        chkSpecRelated.Enabled = rbtMegPlan.Checked

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A default Rect is (0,0,0,0), the same value Load puts into mapExt. Comparing against it
        ' detects that btnRegion was never used successfully. Rect.Empty is a different value and
        ' does not match.
        Dim emptyExt As System.Windows.Rect
        If chkRegionAll.Checked Then

            mapExt = New System.Windows.Rect

        ElseIf cmbRegion.SelectedIndex = 0 Then
            mapExt = System.Windows.Rect.Empty

        ElseIf cmbRegion.SelectedIndex = 1 And mapExt = emptyExt Then

            Dim mess As DialogResult = MessageBox.Show("")
            Return

        ElseIf cmbRegion.SelectedIndex = 2 And mapExt = emptyExt Then

            Dim mess As DialogResult = MessageBox.Show("")
            Return

        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MethodQueue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 is 1:2000, index 1 is 1:5000, index 2 is 1:10000.
        cmbRegion.Items.AddRange(New Object() {"1:2000", "1:5000", "1:10000"})
        ' Changing the index from -1 to 0 raises SelectedIndexChanged, which hides btnRegion.
        cmbRegion.SelectedIndex = 0
        chkRegionAll.Checked = False
        mapExt = New System.Windows.Rect
    End Sub

    Private Sub cmbRegion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRegion.SelectedIndexChanged
        ' btnRegion is shown only for indexes 1 and 2, the modes whose region btnRegion_Click
        ' picks. Its caption follows the index.
        If cmbRegion.SelectedIndex = 1 Or cmbRegion.SelectedIndex = 2 Then


            btnRegion.Visible = True
            If cmbRegion.SelectedIndex = 2 Then


                btnRegion.Text = ""
            End If
            If cmbRegion.SelectedIndex = 1 Then


                btnRegion.Text = "1:5000"
            End If
        Else

            btnRegion.Visible = False
        End If
    End Sub

    Private Sub chkRegionAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegionAll.CheckedChanged
        ' Ticking chkRegionAll disables region picking. Button1 then ignores the combo and stores
        ' a zero rectangle.
        If Not chkRegionAll.Checked Then

            btnRegion.Enabled = True
            cmbRegion.Enabled = True

        Else


            btnRegion.Enabled = False
            cmbRegion.Enabled = False
        End If


    End Sub

    Private Sub btnRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegion.Click
        Dim doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        Dim ptFirstPoint As Point3d
        Dim ptSecondPoint As Point3d
        Dim ptMax As PromptPointResult
        Dim ptMin As PromptPointResult

        ' These starting values are overwritten by the first object or by the picked points. A
        ' cancelled prompt leaves mapExt unchanged.
        Dim minX As Double = 3000000000000.0R
        Dim maxX As Double = 1000.0R

        Dim minY As Double = 3000000000000.0R
        Dim maxY As Double = 1000.0R


        If cmbRegion.SelectedIndex = 1 Then


            ' Index 1 takes the union of the geometric extents of every selected entity. The
            ' transaction is used only to open them for reading.
            Dim aresRes = doc.Editor.GetSelection()

            If aresRes.Status = PromptStatus.OK Then
                Dim objIds = aresRes.Value

                Using tr = doc.TransactionManager.StartTransaction()
                    For i As Integer = 0 To objIds.Count - 1
                        Dim objId = objIds(i).ObjectId
                        Dim ent = CType(tr.GetObject(objId, OpenMode.ForRead), Entity)
                        Dim ext As Extents3d = ent.GeometricExtents

                        If i = 0 Then
                            minX = ext.MinPoint.X
                            maxX = ext.MaxPoint.X
                            minY = ext.MinPoint.Y
                            maxY = ext.MaxPoint.Y
                        Else
                            If minX > ext.MinPoint.X Then minX = ext.MinPoint.X
                            If minY > ext.MinPoint.Y Then minY = ext.MinPoint.Y
                            If maxX < ext.MaxPoint.X Then maxX = ext.MaxPoint.X
                            If maxY < ext.MaxPoint.Y Then maxY = ext.MaxPoint.Y
                        End If



                    Next
                End Using


                ' For example, extents (0,0)-(10,5) and (8,-2)-(20,3) give minX 0, minY -2, maxX
                ' 20, maxY 5.
                mapExt = New System.Windows.Rect(New System.Windows.Point(minX, minY), New System.Windows.Point(maxX, maxY))
            End If
        ElseIf cmbRegion.SelectedIndex = 2 Then


            ' Index 2 asks for a first point and then a rubber-band corner. Cancelling either
            ' prompt leaves mapExt as it was.
            ptMin = doc.Editor.GetPoint("")
            If ptMin.Status = PromptStatus.OK Then
                ptFirstPoint = ptMin.Value
                ptMax = doc.Editor.GetCorner("", ptFirstPoint)
                If ptMax.Status = PromptStatus.OK Then
                    ptSecondPoint = ptMax.Value


                    ' This orders the corners so the window can be dragged in any direction.
                    ' Points (100,50) and (20,80) give X 20 to 100 and Y 50 to 80, which is
                    ' Rect(20,50,80,30).
                    If ptSecondPoint.X > ptFirstPoint.X Then
                        minX = ptFirstPoint.X
                        maxX = ptSecondPoint.X
                    Else
                        minX = ptSecondPoint.X
                        maxX = ptFirstPoint.X
                    End If


                    If ptSecondPoint.Y > ptFirstPoint.Y Then
                        minY = ptFirstPoint.Y
                        maxY = ptSecondPoint.Y
                    Else
                        minY = ptSecondPoint.Y
                        maxY = ptFirstPoint.Y
                    End If


                    mapExt = New System.Windows.Rect(New System.Windows.Point(minX, minY), New System.Windows.Point(maxX, maxY))
                End If
            End If
        End If

    End Sub

#End Region

End Class
