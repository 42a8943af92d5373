' A form for laying a grid of inserted cells over a rectangle picked in the active AutoCAD
' drawing. The constructor fills the scale combo box. Each scale choice rewrites the cell text box
' as 11 divided by the factor GetGridScale finds for that text. The OK handler runs a check, takes
' two picked corners, snaps them to multiples of the cell size through GetGridCorner, counts
' columns and rows, and calls InsertGridCell once per cell. CommandResolver.fz is read between
' steps so that a raised flag stops the loop, and the form closes only after every cell is placed.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime

Public Class ControlStack

    Private strSettings As String = ""
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        strSettings = ""
        ' The twelve entries are added in the same order as the first twelve branches of
        ' GetGridScale, which matches on the text itself, so a string changed here must change
        ' there too; the returned indexes are not used.
        Dim item1 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38341))
        Dim item2 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38352))
        Dim item3 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38363))
        Dim item4 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38374))
        Dim item5 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38387))
        Dim item6 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38400))
        Dim item7 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38413))
        Dim item8 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38428))
        Dim item9 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38443))
        Dim item10 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38458))
        Dim item11 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38475))
        Dim item12 As Integer = cboGridScaleDrw.Items.Add(NodeEventArgs.FreeView(38492))
        ' The default is the fourth entry, which GetGridScale maps to 1000. The cell box is then
        ' set to its own string, so after construction it holds that string rather than a value
        ' computed from this default.
        cboGridScaleDrw.Text = NodeEventArgs.FreeView(38374)
        txtGridCell.Text = NodeEventArgs.FreeView(38688)

        AddHandler txtGridCell.TextChanged, AddressOf txtGridCell_TextChanged
    End Sub

    Private Sub cboGridScaleDrw_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGridScaleDrw.SelectedIndexChanged
        Dim strGrid As String
        strGrid = cboGridScaleDrw.Text
        ' Writes 11 divided by the factor: the default factor 1000 gives 0.011 and the factor 12
        ' gives about 0.9167. The OK handler later reads this box back as the cell size.
        txtGridCell.Text = CStr(11 / GetGridScale(strGrid))
    End Sub

    ''' <summary>
    ''' Looks up a factor by exact string comparison against the strings the constructor adds. Text
    ''' matching none of them, including an empty box, falls to 1000000, the same as the first
    ''' entry. The last named branch tests a string the constructor never adds, so it can match only
    ''' text put into the combo some other way.
    ''' </summary>
    Private Function GetGridScale(ByVal scaleText As String) As Double
        Dim grsc As String
        grsc = scaleText
        If grsc = NodeEventArgs.FreeView(38341) Then
            GetGridScale = 1000000
        ElseIf grsc = NodeEventArgs.FreeView(38352) Then
            GetGridScale = 10000
        ElseIf grsc = NodeEventArgs.FreeView(38363) Then
            GetGridScale = 100
        ElseIf grsc = NodeEventArgs.FreeView(38374) Then
            GetGridScale = 1000
        ElseIf grsc = NodeEventArgs.FreeView(38387) Then
            GetGridScale = 100000
        ElseIf grsc = NodeEventArgs.FreeView(38400) Then
            GetGridScale = 1760
        ElseIf grsc = NodeEventArgs.FreeView(38413) Then
            GetGridScale = 3.2808399
        ElseIf grsc = NodeEventArgs.FreeView(38428) Then
            GetGridScale = 39.3700787
        ElseIf grsc = NodeEventArgs.FreeView(38443) Then
            GetGridScale = 39370080
        ElseIf grsc = NodeEventArgs.FreeView(38458) Then
            GetGridScale = 63360
        ElseIf grsc = NodeEventArgs.FreeView(38475) Then
            GetGridScale = 5280
        ElseIf grsc = NodeEventArgs.FreeView(38492) Then
            GetGridScale = 12
        ElseIf grsc = NodeEventArgs.FreeView(38509) Then
            GetGridScale = 12000
        Else
            GetGridScale = 1000000
        End If
    End Function

    ''' <summary>
    ''' Closes the form without placing anything.
    ''' </summary>
    Private Sub BtnGridClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGridClose.Click
        Me.Close()
    End Sub

    Private Sub btnGridOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridOK.Click
        ' The EditorUserInteraction is disposed when the Using block ends, on every Exit Sub as
        ' well as after Close.
        Using trans As Autodesk.AutoCAD.EditorInput.EditorUserInteraction = OutlineStream.FreeView(Me)

            ' If the check fails the user gets a Yes/No question: Yes ends the click, No opens a
            ' ConnectionType dialog.
            If ComponentInvoker.FreeView() = False Then
                Dim draw_res4 As DialogResult
                draw_res4 = MessageBox.Show(NodeEventArgs.FreeView(15318) & ComponentInvoker.uriDisposed & NodeEventArgs.FreeView(15031), NodeEventArgs.FreeView(15794), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If draw_res4 = Windows.Forms.DialogResult.No Then
                    Dim drawres4 As DialogResult
                    drawres4 = New ConnectionType().ShowDialog()
                Else
                    Exit Sub
                End If
            End If

            ' The check is repeated after that dialog closes, so the click goes on only if it now
            ' passes.
            If ComponentInvoker.FreeView() = False Then
                Exit Sub
            End If

            Dim cadDoc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim cadDb As Autodesk.AutoCAD.DatabaseServices.Database = cadDoc.Database

            ' Both prompts end the click on any status other than OK, such as a cancelled pick;
            ' GetCorner draws its rectangle from the first point.
            Dim UserPtIn1 As PromptPointResult = cadDoc.Editor.GetPoint(NodeEventArgs.FreeView(38080))
            If UserPtIn1.Status <> PromptStatus.OK Then Exit Sub
            Dim ptStart As Point3d = UserPtIn1.Value

            Dim UserPtIn2 As PromptPointResult = cadDoc.Editor.GetCorner(NodeEventArgs.FreeView(38080), ptStart)
            If UserPtIn2.Status <> PromptStatus.OK Then Exit Sub
            Dim Ptend As Point3d = UserPtIn2.Value

            Dim strGrid As String
            strGrid = cboGridScaleDrw.Text
            ' The same 11-over-factor value the combo writes into the cell box, passed here to
            ' every insertion as its scale.
            Dim dblGridScale As Double = (11 / GetGridScale(strGrid))

            ' CLng rounds to the nearest whole number with ties to even, so a box holding 0.011 or
            ' 0.5 becomes 0 and the guard below ends the click; text that is not a number makes
            ' CLng throw.
            Dim gxCelDrw As Int64 = CLng(txtGridCell.Text)
            If gxCelDrw <= 0 Then Exit Sub
            ' Calls 1 and 2 give the larger X and Y, and calls 3 and 4 the smaller, each snapped
            ' to a multiple of the cell size. For picks (1234.6, 980) and (105, 2050) with cell
            ' size 100 they give 1200, 2000, 100 and 900.
            Dim dblX1 As Double = CDbl(GetGridCorner(ptStart, Ptend, gxCelDrw, 1))
            Dim dblY1 As Double = CDbl(GetGridCorner(ptStart, Ptend, gxCelDrw, 2))
            Dim dblX2 As Double = CDbl(GetGridCorner(ptStart, Ptend, gxCelDrw, 3))
            Dim dblY2 As Double = CDbl(GetGridCorner(ptStart, Ptend, gxCelDrw, 4))
            ' Both bounds are multiples of the cell size, so the division is exact and both edges
            ' count: the example gives (1200-100)/100+1 = 12 columns and 12 rows, 144 cells.
            Dim numCol As Int64 = CLng((dblX1 - dblX2) / gxCelDrw + 1)
            Dim numRow As Int64 = CLng((dblY1 - dblY2) / gxCelDrw + 1)
            Dim numCelCnt As Int64 = numCol * numRow
            Dim numCnt As Int64 = 0
            Dim cadFile As String = CStr(ContextDictionary.fp(9))
            ' Block check (blockName, doCreate): ReferenceSerializer declares it as DetachTreeNode; its FreeView(Object, Boolean) reads point lists.
            Dim fileCheck As Boolean = ReferenceSerializer.DetachTreeNode(cadFile, False)
            ' The box shows the total cell count before any insertion starts; the Else branch runs
            ' only if Show returns something other than OK.
            Dim rc As DialogResult = MessageBox.Show(NodeEventArgs.FreeView(38631) & ComponentInvoker.uriDisposed & NodeEventArgs.FreeView(38196) & numCelCnt & NodeEventArgs.FreeView(38229), "Grid Scale Factor", _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)

            If rc = Windows.Forms.DialogResult.OK Then
                Dim dataFolder As String = CStr(ContextDictionary.fp(56))
                ' dataFolder is handed to every InsertGridCell call; the Boolean from CreateLayer
                ' is not read.
                Dim folderCheck As Boolean = SelectionToken.CreateLayer(dataFolder)
                ' The cancel flag is read before any cell is placed and again after each cell.
                ' Leaving early keeps the cells already placed, closes the progress once it has
                ' started, and skips Close.
                If CommandResolver.fz = True Then
                    Exit Sub
                End If

                ' Called with a range from 0 to the cell total. The call inside the loop adds the
                ' count placed so far.
                CommandResolver.FreeView(NodeEventArgs.FreeView(18522), 0, numCelCnt)

                Dim intCellCnt As Int64 = 0
                ' numCnt runs from 1 to the cell total and is split into a 1-based column and a
                ' 0-based row. With 12 columns, numCnt 12 gives column 12 in row 0 and numCnt 13
                ' gives column 1 in row 1; the two If lines keep the last cell of each row from
                ' spilling into the next row.
                While (numCnt < numCol * numRow)
                    numCnt = numCnt + 1
                    Dim intColCnt As Int64 = numCnt Mod numCol
                    If intColCnt = 0 Then intColCnt = numCol
                    Dim intRowCnt As Int64 = numCnt \ numCol
                    If intColCnt = numCol Then intRowCnt = intRowCnt - 1
                    ' Columns step left from the larger X and rows step down from the larger Y, so
                    ' the first cell sits at (X1, Y1) and the last at (X2, Y2); in the example,
                    ' cell 13 sits at (1200, 1900).
                    Dim dblXP As Double = dblX1 - (intColCnt - 1) * gxCelDrw
                    Dim dblYP As Double = dblY1 - intRowCnt * gxCelDrw
                    InsertGridCell(dblXP, dblYP, dblGridScale, cadFile, dataFolder)
                    intCellCnt += 1
                    CommandResolver.FreeView(NodeEventArgs.FreeView(18522), 0, numCelCnt, intCellCnt)
                    If CommandResolver.fz = True Then
                        CommandResolver.FreeView()
                        Exit Sub
                    End If
                End While
            Else
                Exit Sub
            End If
            ' Reached only when every cell was placed; the no-argument call matches the one on the
            ' cancel path.
            CommandResolver.FreeView()
            Me.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Returns one snapped bound of the rectangle spanned by two points, chosen by cornerType 1 to
    ''' 4, and reads the points by index through late binding. Any other cornerType returns 0.
    ''' </summary>
    Private Function GetGridCorner(ByVal ptA As Object, ByVal ptB As Object, ByVal cellSize As Int64, ByVal cornerType As Integer) As Object
        Dim intType As Object = 0
        Dim dblGridPt1 As Double
        Dim dblGridPt2 As Double
        Dim dblCornerPt1 As Double
        Dim dblCornerPt2 As Double

        ' Sorts the two picks so the grid points hold the larger X and Y and the corner points
        ' hold the smaller ones. Equal X or Y values fall into the branches with >=, so every
        ' ordering matches one branch.
        If ptA(0) >= ptB(0) And ptA(1) >= ptB(1) Then
            dblGridPt1 = CDbl(ptA(0))
            dblGridPt2 = CDbl(ptA(1))
            dblCornerPt1 = CDbl(ptB(0))
            dblCornerPt2 = CDbl(ptB(1))
        Else
            If ptA(0) < ptB(0) And ptA(1) >= ptB(1) Then
                dblGridPt1 = CDbl(ptB(0))
                dblGridPt2 = CDbl(ptA(1))
                dblCornerPt1 = CDbl(ptA(0))
                dblCornerPt2 = CDbl(ptB(1))
            Else
                If ptA(0) >= ptB(0) And ptA(1) < ptB(1) Then
                    dblGridPt1 = CDbl(ptA(0))
                    dblGridPt2 = CDbl(ptB(1))
                    dblCornerPt1 = CDbl(ptB(0))
                    dblCornerPt2 = CDbl(ptA(1))
                Else
                    If ptA(0) < ptB(0) And ptA(1) < ptB(1) Then
                        dblGridPt1 = CDbl(ptB(0))
                        dblGridPt2 = CDbl(ptB(1))
                        dblCornerPt1 = CDbl(ptA(0))
                        dblCornerPt2 = CDbl(ptA(1))
                    End If

                End If
            End If

        End If

        ' Math.Round with 0 digits rounds ties to even, and subtracting the remainder then snaps
        ' toward zero: 1234.6 becomes 1235 and then 1200, while -135 has remainder -35 and becomes
        ' -100, not -200.
        Select Case cornerType
            Case 1
                intType = Math.Round(dblGridPt1, 0) - Math.Round(dblGridPt1, 0) Mod cellSize
            Case 2
                intType = Math.Round(dblGridPt2, 0) - Math.Round(dblGridPt2, 0) Mod cellSize
            Case 3
                intType = Math.Round(dblCornerPt1, 0) - Math.Round(dblCornerPt1, 0) Mod cellSize
            Case 4
                intType = Math.Round(dblCornerPt2, 0) - Math.Round(dblCornerPt2, 0) Mod cellSize
        End Select
        Return intType
    End Function

    ''' <summary>
    ''' Places one cell through ReferenceSerializer.FreeView. The point is passed both in an
    ''' AssemblyScope value and as strings, with the layer name from ContextDictionary.fp(34) and
    ''' the scale from the OK handler; the returned ObjectId is not used.
    ''' </summary>
    Private Sub InsertGridCell(ByVal dblX As Double, ByVal dblY As Double, ByVal dblScale As Double, ByVal strFile As String, ByVal strFolder As String)
        Dim ptIns(2) As Double
        ptIns(0) = dblX
        ptIns(1) = dblY
        ptIns(2) = 0
        Dim ptlayer As String = CStr(ContextDictionary.fp(34))
        Dim fileName As String = strFile

        Dim vports As AssemblyScope

        With vports
            .uriDisposed = ptIns(0)
            .uriLength = ptIns(1)
        End With

        Dim objid As ObjectId = ReferenceSerializer.FreeView(fileName, vports, strFolder, 250, CStr(dblX), CStr(dblY), ptlayer, dblScale)
    End Sub

End Class
