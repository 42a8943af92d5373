' A modal dialog in AutoCAD that lets the user pick a block name and the drawing region to work
' on, then hands both back through the public fields objBlockName and dwgRect. The constructor
' fills the block list from BlockHistory. The load handler sets the region controls up for the
' whole drawing. btnRegion_Click stores a rectangle taken from selected entities or two picked
' corners. The OK handler checks that a needed region exists before closing with DialogResult.OK,
' and the caller then reads the fields.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports Acap = Autodesk.AutoCAD.ApplicationServices.Application

Friend Class DockingPaneFactory
    '===================================================
    '변수
    '=================================================== 
    Public objBlockName As String = ""

    '영역
    Friend dwgRect As System.Windows.Rect = Nothing
    Public Sub New()
        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()
        '입력 폼
        objBlockName = ""
        ' Copies history entries 0 through 5 into the combo in order, skipping empty ones, so the
        ' first non-empty entry becomes the default choice.
        Dim blockName As String
        If BlockHistory.Names(0) <> "" Then
            blockName = CStr(BlockHistory.Names(0))
            BlockHistory.CheckName(blockName)
            ComboBox1.Items.Add(blockName)
        End If
        If BlockHistory.Names(1) <> "" Then
            blockName = CStr(BlockHistory.Names(1))
            BlockHistory.CheckName(blockName)
            ComboBox1.Items.Add(blockName)
        End If
        If BlockHistory.Names(2) <> "" Then
            blockName = CStr(BlockHistory.Names(2))
            BlockHistory.CheckName(blockName)
            ComboBox1.Items.Add(blockName)
        End If
        If BlockHistory.Names(3) <> "" Then
            blockName = CStr(BlockHistory.Names(3))
            BlockHistory.CheckName(blockName)
            ComboBox1.Items.Add(blockName)
        End If
        If BlockHistory.Names(4) <> "" Then
            blockName = CStr(BlockHistory.Names(4))
            BlockHistory.CheckName(blockName)
            ComboBox1.Items.Add(blockName)
        End If
        If BlockHistory.Names(5) <> "" Then
            blockName = CStr(BlockHistory.Names(5))
            BlockHistory.CheckName(blockName)
            ComboBox1.Items.Add(blockName)
        End If

        ' Preselects only when at least one history name was added, since setting index 0 on an
        ' empty list would throw.
        If ComboBox1.Items.Count <> 0 Then
            ComboBox1.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Closes without setting DialogResult to OK, so the caller can tell a cancel from a confirm.
    ''' </summary>
    Private Sub CommandButton4_Click(sender As Object, e As EventArgs) Handles CommandButton4.Click
        objBlockName = ""
        Me.Close()
    End Sub

    Private Sub CommandButton5_Click(sender As Object, e As EventArgs) Handles CommandButton5.Click

        ' Uses Text rather than SelectedItem, so a name typed into the combo is accepted too.
        objBlockName = ComboBox1.Text

        Dim doc As Document = Acap.DocumentManager.MdiActiveDocument
        Dim emptyRect As System.Windows.Rect

        If chkRegionAll.Checked Then
            Me.dwgRect = Nothing
        ElseIf cmbRegion.SelectedIndex = 0 Then
            Me.dwgRect = MenuItemList.GetDrawingRect()
        Else
            ' For object or box mode, dwgRect still equal to the default Rect means btnRegion was
            ' not used since the last mode change; the form stays open after the message.
            If cmbRegion.SelectedIndex = 1 And Me.dwgRect = emptyRect Then
                MessageBox.Show("수정할 영역을 선택하지 않으셨군요?" & vbCrLf & "도면수정시에는 반드시 사각영역을 선택하여 수정하십시오" & vbCrLf & "만약, 전지역을 수정하시려면 수정할 도면을 모두덮는 사각영역을 선택하십시오")
                Return
            End If
            If cmbRegion.SelectedIndex = 2 And Me.dwgRect = emptyRect Then
                MessageBox.Show("수정할 영역을 선택하지 않으셨군요?" & vbCrLf & "도면수정시에는 반드시 사각영역을 선택하여 수정하십시오" & vbCrLf & "만약, 전지역을 수정하시려면 수정할 도면을 모두덮는 사각영역을 선택하십시오")
                Return
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub chkRegionAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkRegionAll.CheckedChanged
        If chkRegionAll.Checked Then
            btnRegion.Visible = False
            cmbRegion.Visible = False
        Else
            btnRegion.Visible = True
            cmbRegion.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Selecting index 0 raises SelectedIndexChanged, which clears dwgRect and disables btnRegion;
    ''' checking chkRegionAll then hides the region controls.
    ''' </summary>
    Private Sub DockingPaneFactory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbRegion.Items.AddRange(New Object() {"전체도면", "객체선택", "사각선택"})
        cmbRegion.SelectedIndex = 0
        chkRegionAll.Checked = True
        Me.dwgRect = Nothing
    End Sub

    ''' <summary>
    ''' Clearing dwgRect on every mode change keeps a rectangle picked under one mode from passing
    ''' the OK check under another.
    ''' </summary>
    Private Sub cmbRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRegion.SelectedIndexChanged
        Me.dwgRect = Nothing
        If cmbRegion.SelectedIndex = 1 Or cmbRegion.SelectedIndex = 2 Then
            btnRegion.Enabled = True
            If cmbRegion.SelectedIndex = 2 Then
                btnRegion.Text = "영역선택"
            End If
            If cmbRegion.SelectedIndex = 1 Then
                btnRegion.Text = "객체선택"
            End If
        Else
            btnRegion.Enabled = False
        End If
    End Sub

    '2015.07.08 수정영역블럭선택
    Private Sub btnRegion_Click(sender As Object, e As EventArgs) Handles btnRegion.Click

        Dim doc As Document = Acap.DocumentManager.MdiActiveDocument
        ' Placeholder bounds; in object mode the first entity overwrites them, and the box mode
        ' sets all four from the picked points.
        Dim boxLeft As Double = 30, boxRight As Double = -30, boxBottom As Double = 30, boxTop As Double = -30

        If cmbRegion.SelectedIndex = 1 Then '객체선택이면
            '------------------------------------------------------------------------------
            '객체로부터 사각영역 구하기
            '------------------------------------------------------------------------------
            Dim regSelRes As PromptSelectionResult = RegionAnalysis.UserSelectRegionDWG(doc.Editor)
            If regSelRes.Status = PromptStatus.OK Then
                Dim regSS As SelectionSet = regSelRes.Value
                ' The transaction only opens entities for read to get their extents, so nothing is
                ' committed.
                Using regTR As Transaction = doc.TransactionManager.StartTransaction()
                    For entityIndex As Integer = 0 To regSS.Count - 1 Step 1
                        Dim id As ObjectId = regSS.Item(entityIndex).ObjectId
                        Dim ent As Entity = DirectCast(regTR.GetObject(id, OpenMode.ForRead), Entity)
                        Dim extRg As Extents3d = ent.GeometricExtents

                        ' The first entity seeds the box and later ones only widen it, giving the
                        ' union of all extents; e.g. extents (0,0)-(5,5) and (3,-2)-(8,4) give
                        ' left 0, bottom -2, right 8, top 5.
                        If entityIndex = 0 Then
                            boxLeft = extRg.MinPoint.X : boxRight = extRg.MaxPoint.X
                            boxBottom = extRg.MinPoint.Y : boxTop = extRg.MaxPoint.Y
                        Else
                            If boxLeft > extRg.MinPoint.X Then
                                boxLeft = extRg.MinPoint.X
                            End If
                            If boxBottom > extRg.MinPoint.Y Then
                                boxBottom = extRg.MinPoint.Y
                            End If
                            If boxRight < extRg.MaxPoint.X Then
                                boxRight = extRg.MaxPoint.X
                            End If
                            If boxTop < extRg.MaxPoint.Y Then
                                boxTop = extRg.MaxPoint.Y
                            End If
                        End If
                    Next
                End Using

                ' The Rect built from two corners has its X and Y at the lower-left corner and a
                ' non-negative width and height.
                Me.dwgRect = New Windows.Rect(New Windows.Point(boxLeft, boxBottom), New Windows.Point(boxRight, boxTop))
            End If

        ElseIf cmbRegion.SelectedIndex = 2 Then '사각선택이면
            Dim firstRes As PromptPointResult = doc.Editor.GetPoint("영역을 지정하십시오: ")
            If firstRes.Status = PromptStatus.OK Then
                Dim firstPoint As Point3d = firstRes.Value
                Dim cornerRes As PromptPointResult = doc.Editor.GetCorner("영역을 지정하십시오: ", firstPoint)
                If cornerRes.Status = PromptStatus.OK Then
                    Dim cornerPoint As Point3d = cornerRes.Value
                    ' Orders the two picks so left is at most right and bottom at most top; e.g.
                    ' first (10,20) and corner (4,50) give left 4, right 10, bottom 20, top 50, so
                    ' X=4, Y=20, Width=6, Height=30.
                    If cornerPoint.X > firstPoint.X Then
                        boxLeft = firstPoint.X
                        boxRight = cornerPoint.X
                    Else
                        boxLeft = cornerPoint.X
                        boxRight = firstPoint.X
                    End If
                    If cornerPoint.Y > firstPoint.Y Then
                        boxBottom = firstPoint.Y
                        boxTop = cornerPoint.Y
                    Else
                        boxBottom = cornerPoint.Y
                        boxTop = firstPoint.Y
                    End If

                    ' Set only when both prompts return OK, so a cancelled pick keeps the previous
                    ' dwgRect value.
                    Me.dwgRect = New Windows.Rect(New Windows.Point(boxLeft, boxBottom), New Windows.Point(boxRight, boxTop))
                End If
            End If
        End If

    End Sub

End Class
