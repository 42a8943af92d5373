' Lays a rectangular grid of block references over an area the user picks in the active AutoCAD
' drawing. The scale combo sets a default cell spacing of 1000 divided by the scale, and the user
' can override it in the spacing box. On OK, the click handler checks the license and takes two
' corner points. It then snaps the rectangle to spacing multiples through GetGridCorner, confirms
' the cell count, and calls DrawGridCell once per cell while reporting progress. The block, the
' layer and one extra insertion value come from ConfigModule.Values entries 0, 1 and 2.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports AcMgdApplication = Autodesk.AutoCAD.ApplicationServices.Application

Public Class SolutionOptions

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()
        loadCase = ""

        ' 在 InitializeComponent() 调用之后添加任何初始化。

        cboGridScaleDrw.Items.Add("0.1")
        cboGridScaleDrw.Items.Add("0.5")
        cboGridScaleDrw.Items.Add("1")
        cboGridScaleDrw.Items.Add("2")
        cboGridScaleDrw.Items.Add("5")
        cboGridScaleDrw.Items.Add("10")
        cboGridScaleDrw.Items.Add("20")
        cboGridScaleDrw.Items.Add("50")
        cboGridScaleDrw.Items.Add("100")
        cboGridScaleDrw.Items.Add("200")
        cboGridScaleDrw.Items.Add("500")
        cboGridScaleDrw.Items.Add("1000")

        ' Scale 2 with spacing 500 follows the 1000 / scale rule, so the two defaults agree before
        ' any selection event fires.
        cboGridScaleDrw.Text = "2"
        txtGridCell.Text = "500"
        AddHandler txtGridCell.TextChanged, AddressOf txtGridCell_TextChanged
    End Sub

    Private Sub cboGridScaleDrw_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboGridScaleDrw.SelectedIndexChanged
        Dim scaleText As String = cboGridScaleDrw.Text
        ' Choosing 5 sets the spacing to 200, and choosing 0.5 sets it to 2000.
        txtGridCell.Text = CStr(1000 / GetScale(scaleText))
    End Sub

    Private loadCase As String = ""

    ''' <summary>
    ''' Maps the combo text to its numeric scale. Text that matches no case falls to 10000, which
    ''' makes the derived spacing 0.1. The value 2000 is recognised even though the list does not
    ''' offer it.
    ''' </summary>
    Private Function GetScale(ByVal scaleText As String) As Double
        Select Case scaleText
            Case "0.1"
                GetScale = 0.1
            Case "0.5"
                GetScale = 0.5
            Case "1"
                GetScale = 1
            Case "2"
                GetScale = 2
            Case "5"
                GetScale = 5
            Case "10"
                GetScale = 10
            Case "20"
                GetScale = 20
            Case "50"
                GetScale = 50
            Case "100"
                GetScale = 100
            Case "200"
                GetScale = 200
            Case "500"
                GetScale = 500
            Case "1000"
                GetScale = 1000
            Case "2000"
                GetScale = 2000
            Case Else
                GetScale = 10000
        End Select

    End Function

    Private Sub BtnGridClose_Click(sender As System.Object, e As System.EventArgs) Handles BtnGridClose.Click
        Me.Close()
    End Sub

    Private Sub btnGridOK_Click(sender As Object, e As System.EventArgs) Handles btnGridOK.Click
        Dim maxX, maxY, cellX, cellY, minX, minY, unitScale As Double
        Dim col, row As Long
        Dim drawn As Long = 0
        Dim cellIndex, total, spacing, cols, rows As Long
        Dim startPt, endPt As Point3d
        Dim layerName, blockName, scaleText As String
        ' StartUserInteraction lets the editor take point input while this form is shown.
        ' Disposing it in the Finally block hands control back to the dialog on every exit path.
        Dim ui As EditorUserInteraction = AcMgdApplication.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(Me)
        Try
            Dim doc As Document
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database
            Dim result As DialogResult
            If Not RegisterModule.CheckLicense() Then
                result = MessageBox.Show("您好，" & RegisterModule.UserName & "：软件尚未注册，是否现在注册？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = DialogResult.Yes Then
                    Dim registerResult As DialogResult = New RegisterForm().ShowDialog()
                Else
                    Exit Sub
                End If
            End If

            ' Checked again because the registration dialog can close without producing a valid
            ' license.
            If Not RegisterModule.CheckLicense() Then
                Exit Sub
            End If

            doc = AcMgdApplication.DocumentManager.MdiActiveDocument
            db = doc.Database

            Dim firstResult As PromptPointResult = doc.Editor.GetPoint("请指定栅格范围角点：")
            If firstResult.Status <> PromptStatus.OK Then
                Exit Sub
            End If
            startPt = firstResult.Value
            ' GetCorner draws a rubber-band rectangle from the first point. Only the two corners
            ' are used, and GetGridCorner accepts them in any order.
            Dim secondResult As PromptPointResult = doc.Editor.GetCorner("请指定栅格范围角点：", startPt)
            If secondResult.Status <> PromptStatus.OK Then
                Exit Sub
            End If
            endPt = secondResult.Value
            scaleText = cboGridScaleDrw.Text
            ' This is the same 1000 / scale factor as the default spacing.
            unitScale = 1000 / GetScale(scaleText)
            Dim spacingValue As Double
            ' CLng rounds, so a spacing such as 0.4 becomes 0 and is rejected here, as is text
            ' that does not parse.
            If Not Double.TryParse(txtGridCell.Text, spacingValue) OrElse CLng(spacingValue) = 0 Then
                MessageBox.Show("栅格间距无效。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            spacing = CLng(spacingValue)
            ' Each call snaps one edge down to a multiple of spacing. With corners (120,80) and
            ' (1730,1260) and spacing 500, this gives maxX 1500, maxY 1000, minX 0 and minY 0.
            maxX = CDbl(GetGridCorner(startPt, endPt, spacing, 1))
            maxY = CDbl(GetGridCorner(startPt, endPt, spacing, 2))
            minX = CDbl(GetGridCorner(startPt, endPt, spacing, 3))
            minY = CDbl(GetGridCorner(startPt, endPt, spacing, 4))
            ' Both bounds are multiples of spacing, so the division is whole. The example gives 4
            ' columns and 3 rows, for a total of 12.
            cols = CLng((maxX - minX) / spacing + 1)
            rows = CLng((maxY - minY) / spacing + 1)
            total = cols * rows
            cellIndex = 0
            blockName = CStr(ConfigModule.Values(0))
            Dim blockLoaded As Boolean = BlockModule.LoadBlock(blockName, True)
            result = MessageBox.Show("尊敬的" & RegisterModule.UserName & "：本次将生成" & total & "个栅格，是否继续？", "打印栅格", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result = DialogResult.Yes Then
                layerName = CStr(ConfigModule.Values(1))
                Dim layerCreated As Boolean = SelectionToken.CreateLayer(layerName)
                ' If the stop flag is already set, the handler leaves before drawing anything.
                If ProgressModule.Stopped = True Then
                    Exit Sub
                End If
                ProgressModule.ShowProgress("正在生成栅格...", 0, total)

                ' cellIndex runs from 1 to the total. Mod and integer division turn it into a
                ' 1-based column and a 0-based row. When Mod gives 0, the cell is the last of its
                ' row, so it maps back to col = cols and the previous row.
                Do While cellIndex < cols * rows
                    cellIndex = cellIndex + 1
                    col = cellIndex Mod cols
                    If col = 0 Then
                        col = cols
                    End If
                    row = cellIndex \ cols
                    If col = cols Then
                        row = row - 1
                    End If
                    ' Columns step left from maxX and rows step down from maxY, so drawing starts
                    ' at the snapped top-right corner. In the example, cell 6 is col 2, row 1, at
                    ' (1000, 500).
                    cellX = maxX - (col - 1) * spacing
                    cellY = maxY - row * spacing
                    DrawGridCell(cellX, cellY, unitScale, blockName, layerName)
                    drawn = drawn + 1
                    ProgressModule.ShowProgress("正在生成栅格...", 0, total, drawn)
                    ' Stopping closes the progress window but leaves this form open.
                    If ProgressModule.Stopped = True Then
                        ProgressModule.CloseProgress()
                        Exit Sub
                    End If
                Loop
            Else
                Exit Sub
            End If

            ' Only a run that finishes every cell closes the dialog.
            ProgressModule.CloseProgress()
            Me.Close()
        Finally
            If ui IsNot Nothing Then
                ui.Dispose()
            End If
        End Try
    End Sub

#Region "角点构成栅格函数"
    ''' <summary>
    ''' 辅助函数
    ''' </summary>
    ''' <param name="pt1">ByVal pt1</param>
    ''' <param name="pt2">ByVal pt2</param>
    ''' <param name="spacing">ByVal spacing</param>
    ''' <param name="kind">ByVal kind</param>
    Private Function GetGridCorner(ByVal pt1 As Object, ByVal pt2 As Object, ByVal spacing As Long, ByVal kind As Integer) As Object
        Dim maxX, maxY, minX, minY As Double
        Dim kd As Object = 0
        ' Corners that share an X or a Y fall into the branches with >=, so every ordering
        ' matches one branch.
        If pt1(0) >= pt2(0) And pt1(1) >= pt2(1) Then
            maxX = CDbl(pt1(0))
            maxY = CDbl(pt1(1))
            minX = CDbl(pt2(0))
            minY = CDbl(pt2(1))
        ElseIf pt1(0) < pt2(0) And pt1(1) >= pt2(1) Then
            maxX = CDbl(pt2(0))
            maxY = CDbl(pt1(1))
            minX = CDbl(pt1(0))
            minY = CDbl(pt2(1))
        ElseIf pt1(0) >= pt2(0) And pt1(1) < pt2(1) Then
            maxX = CDbl(pt1(0))
            maxY = CDbl(pt2(1))
            minX = CDbl(pt2(0))
            minY = CDbl(pt1(1))
        ElseIf pt1(0) < pt2(0) And pt1(1) < pt2(1) Then
            maxX = CDbl(pt2(0))
            maxY = CDbl(pt2(1))
            minX = CDbl(pt1(0))
            minY = CDbl(pt1(1))
        End If
        ' kind values 1 to 4 select maxX, maxY, minX and minY in that order. Any other value
        ' returns 0.
        Select Case kind
            Case 1
                ' The value is rounded to a whole number and then loses its remainder by spacing.
                ' VB's Mod keeps the sign of the dividend, so 1730 snaps to 1500 while -750 snaps
                ' to -500, toward zero. Math.Round uses banker's rounding at .5.
                kd = Math.Round(maxX, 0) - Math.Round(maxX, 0) Mod spacing
            Case 2
                kd = Math.Round(maxY, 0) - Math.Round(maxY, 0) Mod spacing
            Case 3
                kd = Math.Round(minX, 0) - Math.Round(minX, 0) Mod spacing
            Case 4
                kd = Math.Round(minY, 0) - Math.Round(minY, 0) Mod spacing
        End Select
        Return kd
    End Function
    ''' <summary>
    ''' 辅助函数
    ''' </summary>
    ''' <param name="pa">ByVal pa</param>
    ''' <param name="pb">ByVal pb</param>
    ''' <param name="pc">ByVal pc</param>
    ''' <param name="fn">ByVal fn</param>
    ''' <param name="net">ByVal net</param>
    Private Sub DrawGridCell(ByVal pa As Double, ByVal pb As Double, ByVal pc As Double, ByVal fn As String, ByVal net As String)
        ' kj(2) is set to 0, but only X and Y are copied into the GridPoint passed for insertion.
        Dim kj(2) As Double
        kj(0) = pa
        kj(1) = pb
        kj(2) = 0
        Dim fx As String
        fx = CStr(ConfigModule.Values(2))
        Dim blockName As String = fn
        Dim para As GridPoint
        para = New GridPoint()
        With para
            .X = kj(0)
            .Y = kj(1)
        End With
        ' The cell's coordinates are passed both as the insertion point and as strings. They go
        ' alongside ConfigModule.Values(2) and pc, the 1000 / scale factor computed by the click
        ' handler.
        Dim id As ObjectId = BlockModule.InsertBlock(blockName, para, net, 0, CStr(pa), CStr(pb), fx, pc)
    End Sub
#End Region
End Class
