' A WinForms dialog inside AutoCAD that fills a rectangle picked by the user with a grid of block
' inserts. Choosing a scale fills the cell size box through GetScaleFactor. The OK handler reads
' both controls, prompts for two corners, and calls GetGridBound four times to get edges snapped
' to whole cells. From those edges it counts columns and rows, asks for confirmation with the
' total, prepares the layer and the progress display, then calls DrawGridBlock once per cell,
' moving leftward along each row and downward row by row. The form closes only after the loop
' completes, so each earlier exit leaves it open.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Public Class frmGridRect
    Dim InfoText As String = ""
    ''' <summary>
    ''' Fills the scale list with twelve entries and preselects one of them by its text.
    ''' GetScaleFactor compares against these same strings. The cell size text is set before
    ''' AddHandler runs, so that first value does not raise ChangeReference. Later edits do raise
    ''' it, including the one made by the scale handler.
    ''' </summary>
    Sub New()
        InitializeComponent()
        '==================================
        InfoText = ""
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38285))
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38296))
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38307))
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38318))
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38331))
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38344))
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38357))
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38372))
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38387))
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38402))
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38419))
        cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38436))
        cboGridScaleDrw.Text = VectorDesigner.ReduceProject(38318)
        txtGridCell.Text = VectorDesigner.ReduceProject(38632)
        AddHandler txtGridCell.TextChanged, AddressOf ChangeReference
    End Sub

    ''' <summary>
    ''' Rewrites the cell size as a constant divided by the chosen scale's factor. Because the
    ''' constructor attached ChangeReference to TextChanged, this write also runs it. The result can
    ''' be fractional, and the OK handler later rounds it with CLng.
    ''' </summary>
    Private Sub cboGridScaleDrw_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboGridScaleDrw.SelectedIndexChanged
        Dim ScaleText As String = cboGridScaleDrw.Text
        txtGridCell.Text = CStr(SolutionSite.aaa(130676) / GetScaleFactor(ScaleText))
    End Sub

    ''' <summary>
    ''' Maps scale text to a factor through a chain of exact string comparisons. The chain covers
    ''' the twelve list entries plus one more string that the constructor does not add. Any other
    ''' text, such as a typed value that differs from an entry by a space, falls through to the
    ''' final default value.
    ''' </summary>
    Private Function GetScaleFactor(ByVal ScaleText As String) As Double
        Dim g1 As String = ScaleText
        If g1 = VectorDesigner.ReduceProject(38285) Then
            GetScaleFactor = SolutionSite.aaa(130692)
        ElseIf g1 = VectorDesigner.ReduceProject(38296) Then
            GetScaleFactor = SolutionSite.aaa(130708)
        ElseIf g1 = VectorDesigner.ReduceProject(38307) Then
            GetScaleFactor = SolutionSite.aaa(130724)
        ElseIf g1 = VectorDesigner.ReduceProject(38318) Then
            GetScaleFactor = SolutionSite.aaa(130740)
        ElseIf g1 = VectorDesigner.ReduceProject(38331) Then
            GetScaleFactor = SolutionSite.aaa(130756)
        ElseIf g1 = VectorDesigner.ReduceProject(38344) Then
            GetScaleFactor = SolutionSite.aaa(130772)
        ElseIf g1 = VectorDesigner.ReduceProject(38357) Then
            GetScaleFactor = SolutionSite.aaa(130788)
        ElseIf g1 = VectorDesigner.ReduceProject(38372) Then
            GetScaleFactor = SolutionSite.aaa(130804)
        ElseIf g1 = VectorDesigner.ReduceProject(38387) Then
            GetScaleFactor = SolutionSite.aaa(130820)
        ElseIf g1 = VectorDesigner.ReduceProject(38402) Then
            GetScaleFactor = SolutionSite.aaa(130836)
        ElseIf g1 = VectorDesigner.ReduceProject(38419) Then
            GetScaleFactor = SolutionSite.aaa(130852)
        ElseIf g1 = VectorDesigner.ReduceProject(38436) Then
            GetScaleFactor = SolutionSite.aaa(130868)
        ElseIf g1 = VectorDesigner.ReduceProject(38453) Then
            GetScaleFactor = SolutionSite.aaa(130884)
        Else
            GetScaleFactor = SolutionSite.aaa(130892)
        End If
    End Function

    Private Sub BtnGridClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGridClose.Click
        Me.Close()
    End Sub

    Private Sub btnGridOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGridOK.Click
        Dim MaxX As Double, MaxY As Double, XX As Double, YY As Double, MinX As Double, MinY As Double, ScaleFactor As Double
        Dim ColIndex As Long, RowIndex As Long, DoneCount As Long = Nothing, BlockIndex As Long, BlockCount As Long, CellSize As Long, CountX As Long, CountY As Long
        Dim FirstPoint As Point3d, SecondPoint As Point3d
        Dim LayerName As String, BlockName As String, ScaleText As String

        Using ui As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            Dim doc As Document
            Dim db As Database
            Dim result As DialogResult
            'make sure file is saved if new drawing
            If Not MenuInfo.ReduceProject() Then
                result = MessageBox.Show(VectorDesigner.ReduceProject(15247) & MenuInfo.lockInitialized & VectorDesigner.ReduceProject(14960), VectorDesigner.ReduceProject(15723), CType(SolutionSite.ReduceProject(130900), MessageBoxButtons), CType(SolutionSite.ReduceProject(130904), MessageBoxIcon))
                If result = SolutionSite.ReduceProject(130908) Then
                    Dim saveResult As DialogResult = New ProjectService().ShowDialog()
                Else
                    Exit Sub
                End If
            End If
            ' The check is repeated because showing the dialog does not by itself make it pass. If
            ' it still fails, the command ends before any point is requested.
            If Not MenuInfo.ReduceProject() Then Exit Sub

            doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            ' Both picks use the same prompt text. GetCorner drags a rectangle from the first
            ' point. Any status other than OK, such as pressing Escape, ends the command.
            Dim firstResult As PromptPointResult = doc.Editor.GetPoint(VectorDesigner.ReduceProject(38024))
            If firstResult.Status <> PromptStatus.OK Then Exit Sub
            FirstPoint = firstResult.Value
            Dim secondResult As PromptPointResult = doc.Editor.GetCorner(VectorDesigner.ReduceProject(38024), FirstPoint)
            If secondResult.Status <> PromptStatus.OK Then Exit Sub
            SecondPoint = secondResult.Value

            ScaleText = cboGridScaleDrw.Text
            ' The factor is taken from the combo text at OK time, not from the cell size box.
            ' Hand-editing the cell size therefore changes the spacing of the blocks but not the
            ' scale each block is inserted at.
            ScaleFactor = SolutionSite.aaa(130912) / GetScaleFactor(ScaleText)
            ' CLng rounds a fractional entry to the nearest whole number and throws on empty or
            ' non-numeric text. A zero cell size would make every bound NaN, so it ends the command
            ' here.
            Try
                CellSize = CLng(txtGridCell.Text)
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Exit Sub
            End Try
            If CellSize = 0 Then Exit Sub

            ' Each call reorders the two points itself, so the corners can be picked in any order.
            ' The bounds are snapped toward zero to multiples of CellSize. For positive
            ' coordinates this pulls the right and top edges inward and pushes the left and bottom
            ' edges outward.
            MaxX = CDbl(GetGridBound(FirstPoint, SecondPoint, CellSize, SolutionSite.ReduceProject(130920)))
            MaxY = CDbl(GetGridBound(FirstPoint, SecondPoint, CellSize, SolutionSite.ReduceProject(130924)))
            MinX = CDbl(GetGridBound(FirstPoint, SecondPoint, CellSize, SolutionSite.ReduceProject(130928)))
            MinY = CDbl(GetGridBound(FirstPoint, SecondPoint, CellSize, SolutionSite.ReduceProject(130932)))
            ' With MinX 300, MaxX 1200 and CellSize 100, the span is 9 cells before the constant
            ' is added. CLng then rounds to nearest, with ties going to the even number, rather
            ' than truncating.
            CountX = CLng((MaxX - MinX) / CellSize + SolutionSite.aaa(130936))
            CountY = CLng((MaxY - MinY) / CellSize + SolutionSite.aaa(130944))
            ' BlockCount is shown in the confirmation, passed as the progress total, and equals
            ' the CountX * CountY limit that the loop re-evaluates on each pass.
            BlockCount = CountX * CountY
            BlockIndex = SolutionSite.ReduceProject(130952)

            BlockName = CStr(Builder.fp(SolutionSite.ReduceProject(130964)))

            Dim blockFound As Boolean = PageToken.OrderBookmark(BlockName, SolutionSite.ReduceProject(130968) <> 0)

            ' The confirmation shows BlockCount before anything is inserted, so a very small cell
            ' size can be noticed here. Any other answer leaves without drawing a block.
            result = MessageBox.Show(VectorDesigner.ReduceProject(38575) & MenuInfo.lockInitialized & VectorDesigner.ReduceProject(38140) & BlockCount & VectorDesigner.ReduceProject(38173), VectorDesigner.ReduceProject(21192), CType(SolutionSite.ReduceProject(130972), MessageBoxButtons), CType(SolutionSite.ReduceProject(130976), MessageBoxIcon))

            If result = SolutionSite.ReduceProject(130980) Then
                LayerName = CStr(Builder.fp(SolutionSite.ReduceProject(130992)))
                Dim layerReady As Boolean = AssistantCollection.CreateLayer(LayerName)
                ' This check runs before the progress display starts, so a match here ends the
                ' command with no blocks drawn.
                If SymbolInvoker.fz = (SolutionSite.ReduceProject(130996) <> 0) Then Exit Sub

                SymbolInvoker.Start(VectorDesigner.ReduceProject(18451), SolutionSite.ReduceProject(131004), BlockCount)

                Do While BlockIndex < CountX * CountY
                    'increment block count
                    BlockIndex = BlockIndex + SolutionSite.ReduceProject(131008)
                    ' For a positive index, Mod returns a value below CountX. ColIndex can
                    ' therefore equal CountX only through the replacement on the next line, and
                    ' the row is decremented only in that same case.
                    ColIndex = BlockIndex Mod CountX

                    If ColIndex = SolutionSite.ReduceProject(131012) Then ColIndex = CountX
                    RowIndex = BlockIndex \ CountX
                    If ColIndex = CountX Then RowIndex = RowIndex - SolutionSite.ReduceProject(131016)

                    ' Each column steps CellSize left of MaxX and each row steps CellSize below
                    ' MaxY. Every insert point therefore lies a whole number of cells from the
                    ' snapped top-right corner.
                    XX = MaxX - (ColIndex - SolutionSite.ReduceProject(131020)) * CellSize
                    YY = MaxY - RowIndex * CellSize

                    DrawGridBlock(XX, YY, ScaleFactor, BlockName, LayerName)
                    ' DoneCount starts at zero, since Nothing for a Long is 0. It counts finished
                    ' inserts for the status update.
                    DoneCount = DoneCount + SolutionSite.ReduceProject(131024)

                    'UPDATE STATUS BAR
                    SymbolInvoker.Update(VectorDesigner.ReduceProject(18451), SolutionSite.ReduceProject(131028), BlockCount, DoneCount)

                    ' Exit Sub inside Using still disposes ui. The progress is closed first, but Exit
                    ' Sub returns before Me.Close below, so the form stays open after a cancel.
                    If SymbolInvoker.fz = (SolutionSite.ReduceProject(131032) <> 0) Then
                        SymbolInvoker.Finish()
                        Exit Sub
                    End If
                Loop
            Else
                Exit Sub
            End If

            SymbolInvoker.Finish()
            Me.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Takes the points as Object, so their coordinates are read by late-bound indexing. The four
    ''' branches cover the four orderings of X and Y between the two points. In each, the larger
    ''' coordinate goes into MaxX or MaxY and the smaller into MinX or MinY. All four bounds are
    ''' worked out on every call, but only the one chosen by Position is returned.
    ''' </summary>
    Private Function GetGridBound(ByVal FirstPoint As Object, ByVal SecondPoint As Object, ByVal CellSize As Long, ByVal Position As Integer) As Object
        Dim MaxX As Double
        Dim MaxY As Double
        Dim MinX As Double
        Dim MinY As Double
        Dim Result As Object = SolutionSite.ReduceProject(131040)
        'temp xy in cords
        If FirstPoint(SolutionSite.ReduceProject(131052)) >= SecondPoint(SolutionSite.ReduceProject(131064)) And FirstPoint(SolutionSite.ReduceProject(131080)) >= SecondPoint(SolutionSite.ReduceProject(131092)) Then
            MaxX = CDbl(FirstPoint(SolutionSite.ReduceProject(131108)))
            MaxY = CDbl(FirstPoint(SolutionSite.ReduceProject(131120)))
            MinX = CDbl(SecondPoint(SolutionSite.ReduceProject(131132)))
            MinY = CDbl(SecondPoint(SolutionSite.ReduceProject(131144)))
        Else
            If FirstPoint(SolutionSite.ReduceProject(131156)) < SecondPoint(SolutionSite.ReduceProject(131168)) And FirstPoint(SolutionSite.ReduceProject(131184)) >= SecondPoint(SolutionSite.ReduceProject(131196)) Then
                MaxX = CDbl(SecondPoint(SolutionSite.ReduceProject(131212)))
                MaxY = CDbl(FirstPoint(SolutionSite.ReduceProject(131224)))
                MinX = CDbl(FirstPoint(SolutionSite.ReduceProject(131236)))
                MinY = CDbl(SecondPoint(SolutionSite.ReduceProject(131248)))
            Else
                If FirstPoint(SolutionSite.ReduceProject(131260)) >= SecondPoint(SolutionSite.ReduceProject(131272)) And FirstPoint(SolutionSite.ReduceProject(131288)) < SecondPoint(SolutionSite.ReduceProject(131300)) Then
                    MaxX = CDbl(FirstPoint(SolutionSite.ReduceProject(131316)))
                    MaxY = CDbl(SecondPoint(SolutionSite.ReduceProject(131328)))
                    MinX = CDbl(SecondPoint(SolutionSite.ReduceProject(131340)))
                    MinY = CDbl(FirstPoint(SolutionSite.ReduceProject(131352)))
                Else
                    If FirstPoint(SolutionSite.ReduceProject(131364)) < SecondPoint(SolutionSite.ReduceProject(131376)) And FirstPoint(SolutionSite.ReduceProject(131392)) < SecondPoint(SolutionSite.ReduceProject(131404)) Then
                        MaxX = CDbl(SecondPoint(SolutionSite.ReduceProject(131420)))
                        MaxY = CDbl(SecondPoint(SolutionSite.ReduceProject(131432)))
                        MinX = CDbl(FirstPoint(SolutionSite.ReduceProject(131444)))
                        MinY = CDbl(FirstPoint(SolutionSite.ReduceProject(131456)))
                    End If
                End If
            End If
        End If

        ' Each edge is rounded, then reduced by its remainder modulo CellSize, which snaps it
        ' toward zero to a multiple of CellSize. A rounded 1234 with CellSize 100 gives 1200. A
        ' rounded -1234 gives -1200, because Mod keeps the sign of the dividend. A Position
        ' outside the four cases returns the initial Result.
        Select Case Position
            Case SolutionSite.ReduceProject(131460) 'right edge
                Result = Math.Round(MaxX, SolutionSite.ReduceProject(131464)) - Math.Round(MaxX, SolutionSite.ReduceProject(131468)) Mod CellSize
            Case SolutionSite.ReduceProject(131460) + 1 'top edge
                Result = Math.Round(MaxY, SolutionSite.ReduceProject(131472)) - Math.Round(MaxY, SolutionSite.ReduceProject(131476)) Mod CellSize
            Case SolutionSite.ReduceProject(131460) + 2 'left edge
                Result = Math.Round(MinX, SolutionSite.ReduceProject(131480)) - Math.Round(MinX, SolutionSite.ReduceProject(131484)) Mod CellSize
            Case SolutionSite.ReduceProject(131460) + 3 'bottom edge
                Result = Math.Round(MinY, SolutionSite.ReduceProject(131488)) - Math.Round(MinY, SolutionSite.ReduceProject(131492)) Mod CellSize
        End Select

        Return Result

    End Function

    ''' <summary>
    ''' Builds a coordinate array holding X, Y and a constant third value, then copies X and Y into
    ''' a FormSerializer used as the insert point. The name, point, layer and settings are then
    ''' passed to PageToken.ReduceProject. The setting from Builder.fp is read again on every call,
    ''' once per grid cell.
    ''' </summary>
    Private Sub DrawGridBlock(ByVal X As Double, ByVal Y As Double, ByVal ScaleFactor As Double, ByVal BlockName As String, ByVal LayerName As String)

        Dim pts(SolutionSite.ReduceProject(131496) - 1) As Double
        pts(SolutionSite.ReduceProject(131500)) = X
        pts(SolutionSite.ReduceProject(131504)) = Y
        pts(SolutionSite.ReduceProject(131508)) = SolutionSite.aaa(131512)

        Dim SettingValue As String = CStr(Builder.fp(SolutionSite.ReduceProject(131528)))

        Dim InsertName As String = BlockName
        Dim InsertPoint As New FormSerializer
        InsertPoint.lockInitialized = pts(SolutionSite.ReduceProject(131532))
        InsertPoint.windowCollection = pts(SolutionSite.ReduceProject(131536))

        ' ScaleFactor is passed as it is. CStr writes X and Y with the current culture's decimal
        ' separator.
        Dim BlockId As ObjectId = PageToken.ReduceProject(InsertName, InsertPoint, LayerName, SolutionSite.ReduceProject(131540), CStr(X), CStr(Y), SettingValue, ScaleFactor)
    End Sub
End Class
