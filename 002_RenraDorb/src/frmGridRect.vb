' Dialog that places a rectangular grid of blocks over an area the user drags out in the active
' drawing. The scale combo picks a divisor from GetSize. Its change handler turns that divisor
' into a suggested cell size (5 divided by it), and the create handler turns it into the block
' scale (1 divided by it). The create handler gets two corners from the editor and snaps the
' extent to multiples of the cell size through GetGridBound. It then steps over every grid cell
' calling InsertGridBlock, using the layer, block name and one extra text value read from
' GridSettings.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput


Partial Public Class frmGridRect
    Inherits System.Windows.Forms.Form
    Private CurreBlk As String = ""
    Public Sub New()
        ' This call is required for Windows Form Designer.
        InitializeComponent()
        CurreBlk = ""
        cboGridScaleDrw.Items.Add("CBD")
        cboGridScaleDrw.Items.Add("CBN1")
        cboGridScaleDrw.Items.Add("CBN2")
        cboGridScaleDrw.Items.Add("CBN3")
        cboGridScaleDrw.Items.Add("CBS1")
        cboGridScaleDrw.Items.Add("CBS2")
        cboGridScaleDrw.Items.Add("CBS3")
        cboGridScaleDrw.Items.Add("CV")
        cboGridScaleDrw.Items.Add("CW")
        cboGridScaleDrw.Items.Add("HLT")
        cboGridScaleDrw.Items.Add("HLV")
        cboGridScaleDrw.Items.Add("HT")
        txtGridCell.Text = ""
        ' The default maps to the divisor 0.01, so the change handler's suggested cell size for it
        ' is 5 / 0.01 = 500.
        cboGridScaleDrw.Text = "CBN3"
        ' Hooked only after the initial text assignments above, so those assignments do not reach
        ' this handler.
        AddHandler txtGridCell.TextChanged, AddressOf txtGridCell_TextChanged
    End Sub

    ''' <summary>
    ''' Example: CBS1 maps to 0.005, so the cell size text becomes 5 / 0.005 = 1000.
    ''' </summary>
    Private Sub cboGridScaleDrw_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGridScaleDrw.SelectedIndexChanged
        Dim sModel As String = cboGridScaleDrw.Text
        Me.txtGridCell.Text = CStr(5 / Me.GetSize(sModel))
    End Sub

    ''' <summary>
    ''' Any text that matches no case, including free text typed into the combo, gives a divisor of
    ''' 1, so the cell size becomes 5 and the block scale 1.
    ''' </summary>
    Private Function GetSize(ByVal sModel As String) As Double
        Dim dScale As Double
        Select Case sModel
            Case "CBD"
                dScale = 0.1
            Case "CBN1"
                dScale = 0.05
            Case "CBN2"
                dScale = 0.02
            Case "CBN3"
                dScale = 0.01
            Case "CBS1"
                dScale = 0.005
            Case "CBS2"
                dScale = 0.002
            Case "CBS3"
                dScale = 0.001
            Case "CV"
                dScale = 0.0005
            Case "CW"
                dScale = 0.0002
            Case "HLT"
                dScale = 0.0001
            Case "HLV"
                dScale = 0.00005
            Case "HT"
                dScale = 0.00002
            Case "HV"
                dScale = 0.00001
            Case Else
                dScale = 1
        End Select
        Return dScale
    End Function

    Private Sub BtnGridClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnGridClose.Click
        Me.Close()
    End Sub

    Private Sub btnCreate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridOK.Click
        Dim xMax, yMax, xOff, yOff, xMin, yMin, blkScale As Double
        Dim col, row, placed, OnCurr, Total, cellSize, idx, idy As Long
        Dim point1, point2 As Point3d
        Dim BlkName, sLayerName, sModel As String
        ' Disposed in the Finally, so every early Return below still releases it.
        Dim usr As EditorUserInteraction = DriveLayout.StartUserInteraction(Me)
        Try
            Dim ed As HostMgd.ApplicationServices.Document
            Dim prins As Teigha.DatabaseServices.Database
            Dim response As DialogResult
            ' With no drawing open, the user may open one through frmOpenDrawing; the check is
            ' repeated afterwards and the command stops if there is still none.
            If Not ExecOK() Then
                response = MessageBox.Show("No Drawing Open in " & CadProductName & " - Cad Application will be Closed !!", AcCaption, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                If response = DialogResult.OK Then
                    Dim openResult As DialogResult = New frmOpenDrawing().ShowDialog()
                Else
                    Return
                End If
            End If
            If Not ExecOK() Then Return
            ed = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            prins = ed.Database

            ' GetCorner takes point1 as its base so the user drags a rectangle; any status other
            ' than OK, such as a cancel, ends the command.
            Dim result As PromptPointResult = ed.Editor.GetPoint(vbLf & "Insert Corner Point")
            If result.Status <> PromptStatus.OK Then Return
            point1 = result.Value
            Dim result2 As PromptPointResult = ed.Editor.GetCorner(vbLf & "Insert Corner Point", point1)
            If result2.Status <> PromptStatus.OK Then Return
            point2 = result2.Value

            sModel = cboGridScaleDrw.Text
            ' Example: CBN3 gives 1 / 0.01 = 100.
            blkScale = 1 / Me.GetSize(sModel)
            ' The text must convert to a non-zero whole number. Non-numeric text is rejected, and
            ' fractions are rounded.
            Dim cellValue As Double
            ' The magnitude test keeps CLng from overflowing and also rejects NaN and infinity,
            ' because those comparisons are false. CLng rounds half to even, so 2.5 gives 2 and
            ' 0.5 gives 0, which is rejected. A negative size passes this check.
            If Not Double.TryParse(txtGridCell.Text, cellValue) OrElse Not (Math.Abs(cellValue) < Long.MaxValue) OrElse CLng(cellValue) = 0 Then
                MessageBox.Show("Grid cell size must be a non-zero whole number.", AcCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            cellSize = CLng(cellValue)
            ' Codes 1 to 4 return the largest X, largest Y, smallest X and smallest Y, each
            ' snapped to a multiple of cellSize.
            xMax = CDbl(Me.GetGridBound(point1, point2, cellSize, 1))
            yMax = CDbl(Me.GetGridBound(point1, point2, cellSize, 2))
            xMin = CDbl(Me.GetGridBound(point1, point2, cellSize, 3))
            yMin = CDbl(Me.GetGridBound(point1, point2, cellSize, 4))
            ' Both bounds are multiples of cellSize, so the division is whole and both edges
            ' count. Example: xMin 0, xMax 1000 and cell 500 give idx = 3 columns.
            idx = CLng((xMax - xMin) / cellSize + 1)
            idy = CLng((yMax - yMin) / cellSize + 1)
            Total = idx * idy
            OnCurr = 0
            sLayerName = CStr(GridSettings(0))
            Dim layerOk As Boolean = CreateLayer(sLayerName, False)
            response = MessageBox.Show("Placing Blocks in " & CadProductName & " : " & Total & " Blocks - Carry on Placing Blocks ... ?", "Create Grid Blocks", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If response = DialogResult.Yes Then
                BlkName = CStr(GridSettings(1))
                Dim blockOk As Boolean = LoadBlock(BlkName)
                ' A cancel raised while the block loads stops the command before any block is
                ' placed.
                If ProgressCancelled = True Then Return
                ProgressStart("Determining Map Scaling ... ", 0, Total)
                Do While OnCurr < idx * idy
                    ' Increase the progressbar.value
                    OnCurr = OnCurr + 1
                    ' OnCurr runs from 1 to Total and is split into a 1-based column and a 0-based
                    ' row. With idx 3: 1 gives col 1, row 0; 3 gives col 3, row 0, because Mod
                    ' returns 0 and the integer division's 1 is corrected back; 4 gives col 1, row
                    ' 1.
                    col = OnCurr Mod idx
                    If col = 0 Then col = idx
                    row = OnCurr \ idx
                    If col = idx Then row = row - 1
                    ' Placement starts at (xMax, yMax), moves toward smaller X along each row,
                    ' then steps to smaller Y, ending at (xMin, yMin).
                    xOff = xMax - (col - 1) * cellSize
                    yOff = yMax - row * cellSize
                    Me.InsertGridBlock(xOff, yOff, blkScale, sLayerName, BlkName)
                    placed = placed + 1
                    ProgressUpdate("Determining Map Scaling ... ", 0, Total, placed)
                    ' Cancelling returns at once and leaves the form open.
                    If ProgressCancelled = True Then Return
                Loop
            Else
                Return
            End If
            ProgressEnd()
            Me.Close()
        Finally
            If Not usr Is Nothing Then usr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' doc and value receive the two corner points, indexed 0 for X and 1 for Y. Whatever the drag
    ''' direction, the branches put the larger X in bLeft, the larger Y in bRight, the smaller X in
    ''' bBottom and the smaller Y in bTop.
    ''' </summary>
    Private Function GetGridBound(ByVal doc As Object, ByVal value As Object, ByVal Cell As Long, ByVal offset As Integer) As Object
        Dim bLeft, bRight, bBottom, bTop As Double
        Dim bound As Object = 0

        If doc(0) >= value(0) And doc(1) >= value(1) Then
            bLeft = CDbl(doc(0))
            bRight = CDbl(doc(1))
            bBottom = CDbl(value(0))
            bTop = CDbl(value(1))
        Else
            If doc(0) < value(0) And doc(1) >= value(1) Then
                bLeft = CDbl(value(0))
                bRight = CDbl(doc(1))
                bBottom = CDbl(doc(0))
                bTop = CDbl(value(1))
            Else
                If doc(0) >= value(0) And doc(1) < value(1) Then
                    bLeft = CDbl(doc(0))
                    bRight = CDbl(value(1))
                    bBottom = CDbl(value(0))
                    bTop = CDbl(doc(1))
                Else
                    ' Points that share an X or a Y are handled by the branches above, so every
                    ' ordering matches one branch.
                    If doc(0) < value(0) And doc(1) < value(1) Then
                        bLeft = CDbl(value(0))
                        bRight = CDbl(value(1))
                        bBottom = CDbl(doc(0))
                        bTop = CDbl(doc(1))
                    End If
                End If
            End If
        End If
        Select Case offset
            Case 1
                ' Math.Round rounds half to even, and Mod keeps the dividend's sign, so snapping
                ' goes toward zero. With Cell 500, 1234.6 gives 1235 - 235 = 1000, and -1234.6
                ' gives -1235 - (-235) = -1000. Any offset outside 1 to 4 returns 0.
                bound = Math.Round(bLeft, 0) - Math.Round(bLeft, 0) Mod Cell
            Case 2
                bound = Math.Round(bRight, 0) - Math.Round(bRight, 0) Mod Cell
            Case 3
                bound = Math.Round(bBottom, 0) - Math.Round(bBottom, 0) Mod Cell
            Case 4
                bound = Math.Round(bTop, 0) - Math.Round(bTop, 0) Mod Cell
        End Select
        Return bound
    End Function

    Private Sub InsertGridBlock(ByVal xOff As Double, ByVal yOff As Double, ByVal dScale As Double, ByVal sLayerName As String, ByVal BlkName As String)
        Dim arg(3) As Double
        arg(0) = xOff
        arg(1) = yOff
        arg(2) = 0
        Dim tempSt As String
        tempSt = CStr(GridSettings(2))
        ' The coordinates go in both as the insertion point and again as text, with the
        ' GridSettings(2) value passed as text. Only X and Y of arg are used, and CInt rounds the
        ' scale to a whole number, e.g. 100 for CBN3.
        Dim blkId As ObjectId = InsertBlock(sLayerName, New BlockPoint With {.X = arg(0), .Y = arg(1)}, BlkName, 0, CStr(xOff), CStr(yOff), tempSt, CInt(dScale))
    End Sub
End Class
