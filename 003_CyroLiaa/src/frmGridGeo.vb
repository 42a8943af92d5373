' Fills the picked window of the active AutoCAD drawing with a grid of block inserts, at a scale
' chosen in the combo box and a zone typed into txtGridZone42. The constructor loads thirteen
' scale texts, and GetScaleFactor matches those same texts one by one, so the two lists must stay
' in step. btnGridOK_Click runs a MenuInfo check, reads the step sizes through UpdateFunction and
' asks for a base point and an opposite corner. It then works out the grid extents and cell
' counts, asks the user to confirm, and walks every cell under a SymbolInvoker progress display.
' DrawCell converts each cell position using the zone and inserts the block through PageToken.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry


Partial Public Class frmGridGeo
    Private tf As String = ""
    Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        tf = ""

        ' Each text added here is also a Case key in GetScaleFactor, so adding or renaming an
        ' entry needs a matching Case there; otherwise that scale falls to Case Else.
        Dim Sp_Segment2 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38285))
        Dim Sp_Segment3 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38296))
        Dim Sp_Segment4 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38307))
        Dim Sp_Segment5 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38318))
        Dim Sp_Segment6 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38331))
        Dim Sp_Segment7 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38344))
        Dim Sp_Segment8 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38357))
        Dim Sp_Segment9 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38372))
        Dim Sp_Segment10 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38387))
        Dim Sp_Segment11 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38402))
        Dim Sp_Segment12 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38419))
        Dim Sp_Segment13 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38436))
        Dim Sp_Segment14 As Integer = cboGridScaleDrw.Items.Add(VectorDesigner.ReduceProject(38453))
        ' The starting scale is set by text, not by index, and btnGridOK_Click also reads .Text,
        ' so a value typed by hand is used as well.
        cboGridScaleDrw.Text = VectorDesigner.ReduceProject(38318)

        ' Editing the zone fires UpdateFunction; the same name is called later with other argument
        ' lists, so these are overloads chosen by signature.
        AddHandler txtGridZone42.TextChanged, AddressOf UpdateFunction
    End Sub

    Private Sub BtnGridClose_Click(sender As Object, e As EventArgs) Handles BtnGridClose.Click
        ' Closing goes through the same ImageManager call that the OK handler makes after a
        ' completed run.
        ImageManager.ReduceProject(Me)
    End Sub

    Private Sub btnGridOK_Click(sender As Object, e As EventArgs) Handles btnGridOK.Click
        Dim hasError As Boolean
        Dim maxX, maxY, cellX, cellY, minX, minY, scaleFactor, stepX, stepY As Double
        Dim col, row, drawnCount, index, totalCells, cols, rows As Long
        Dim basePoint As Point3d
        Dim cornerPoint As Object
        Dim blockName As String
        Dim result As DialogResult
        Dim eScale As String
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim db As Database
        Dim firstResult, secondResult As PromptPointResult
        Dim layerName As String

        ' Because everything sits inside Using, interaction is disposed on every Exit Sub taken
        ' within the block.
        Using interaction As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            ' When the MenuInfo check fails, the ProjectService dialog opens only on the matching
            ' answer; the check is then repeated, so the run goes on only if that dialog changed
            ' its outcome.
            If Not MenuInfo.ReduceProject() Then
                result = MessageBox.Show(VectorDesigner.ReduceProject(15247) & MenuInfo.lockInitialized & VectorDesigner.ReduceProject(14960), VectorDesigner.ReduceProject(15723), CType(SolutionSite.ReduceProject(129160), MessageBoxButtons), CType(SolutionSite.ReduceProject(129164), MessageBoxIcon))
                If result = SolutionSite.ReduceProject(129168) Then
                    Dim registerResult As DialogResult = New ProjectService().ShowDialog()
                Else
                    Exit Sub
                End If
            End If
            If Not MenuInfo.ReduceProject() Then Exit Sub

            eScale = cboGridScaleDrw.Text
            ' A constant is divided by GetScaleFactor's result, so a larger table value gives a
            ' smaller insert scale.
            scaleFactor = SolutionSite.aaa(129172) / GetScaleFactor(eScale)
            ' stepX, stepY and hasError are read straight after this call; left untouched, they
            ' keep their defaults of 0 and False, and the column count below would then divide by
            ' zero.
            UpdateFunction(stepX, stepY, hasError)
            If hasError Then
                ' On bad input, focus moves to txtGridLat1 and the handler stops before any point
                ' is picked.
                Dim focused As Boolean = txtGridLat1.Focus()
                Dim errorResult As DialogResult = MessageBox.Show(VectorDesigner.ReduceProject(32988), VectorDesigner.ReduceProject(33237), CType(SolutionSite.ReduceProject(129180), MessageBoxButtons), CType(SolutionSite.ReduceProject(129184), MessageBoxIcon))
                ContextDesigner.ReduceProject(Me)
                Exit Sub
            End If

            blockName = CStr(Builder.fp(SolutionSite.ReduceProject(129196)))
            Dim blockFound As Boolean = PageToken.OrderBookmark(blockName, SolutionSite.ReduceProject(129200) <> 0)

            doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            ' Both prompts use the same message, and any status other than OK ends the run before
            ' anything is drawn; GetCorner rubber-bands from basePoint.
            firstResult = doc.Editor.GetPoint(VectorDesigner.ReduceProject(38024))
            If firstResult.Status <> PromptStatus.OK Then Exit Sub
            basePoint = firstResult.Value
            secondResult = doc.Editor.GetCorner(VectorDesigner.ReduceProject(38024), basePoint)
            If secondResult.Status <> PromptStatus.OK Then Exit Sub
            cornerPoint = secondResult.Value

            ' All four extents come from one overload and differ only in the selector argument, so
            ' they are derived from the same two picked points and step sizes.
            maxX = CDbl(UpdateFunction(basePoint, cornerPoint, stepX, stepY, SolutionSite.ReduceProject(129204)))
            maxY = CDbl(UpdateFunction(basePoint, cornerPoint, stepX, stepY, SolutionSite.ReduceProject(129208)))
            minX = CDbl(UpdateFunction(basePoint, cornerPoint, stepX, stepY, SolutionSite.ReduceProject(129212)))
            minY = CDbl(UpdateFunction(basePoint, cornerPoint, stepX, stepY, SolutionSite.ReduceProject(129216)))

            ' CLng rounds to the nearest whole number (halves go to even), so the added constant
            ' decides how a part step is counted; for example a span of 1000 with a step of 300
            ' gives 3.33 before that constant.
            cols = CLng((maxX - minX) / stepX + SolutionSite.aaa(129220))
            rows = CLng((maxY - minY) / stepY + SolutionSite.aaa(129228))
            ' totalCells is used for the confirmation text and the progress total, while the loop
            ' bound uses cols * rows directly.
            totalCells = If(cols * rows > SolutionSite.ReduceProject(129236), cols * rows, SolutionSite.ReduceProject(129240))

            index = SolutionSite.ReduceProject(129244)

            result = MessageBox.Show(VectorDesigner.ReduceProject(38079) & MenuInfo.lockInitialized & VectorDesigner.ReduceProject(38140) & totalCells & VectorDesigner.ReduceProject(38173), VectorDesigner.ReduceProject(21285), CType(SolutionSite.ReduceProject(129248), MessageBoxButtons), CType(SolutionSite.ReduceProject(129252), MessageBoxIcon))
            If result = SolutionSite.ReduceProject(129256) Then
                ' Returning here leaves the drawing untouched, because the layer is only created
                ' further down.
                If totalCells = SolutionSite.ReduceProject(129260) Then Exit Sub

                layerName = CStr(Builder.fp(SolutionSite.ReduceProject(129272)))
                Dim layerReady As Boolean = AssistantCollection.CreateLayer(layerName)
                ' The same SymbolInvoker.fz test is repeated after each cell, which lets the run
                ' stop between inserts.
                If SymbolInvoker.fz = (SolutionSite.ReduceProject(129276) <> 0) Then
                    Exit Sub
                End If

                SymbolInvoker.Start(VectorDesigner.ReduceProject(38222), SolutionSite.ReduceProject(129284), totalCells)

                ' index is increased before use, then split with Mod and integer division; for
                ' example index 6 with cols 4 gives col 2 and row 1. When the remainder equals the
                ' tested constant, col becomes cols and row steps back, keeping the last cell of a
                ' row on that row.
                While index < cols * rows
                    index = index + SolutionSite.ReduceProject(129288)
                    col = index Mod cols
                    If col = SolutionSite.ReduceProject(129292) Then
                        col = cols
                    End If
                    row = index \ cols
                    If col = cols Then
                        row = row - SolutionSite.ReduceProject(129296)
                    End If
                    ' Each rise in col moves cellX left by stepX and each rise in row moves cellY
                    ' down by stepY, so the grid grows from maxX and maxY.
                    cellX = maxX - (col - SolutionSite.ReduceProject(129300)) * stepX
                    cellY = maxY - row * stepY
                    DrawCell(cellX, cellY, scaleFactor, blockName, layerName)
                    ' drawnCount starts at 0 by default and only feeds the progress display.
                    drawnCount = drawnCount + SolutionSite.ReduceProject(129304)
                    SymbolInvoker.Update(VectorDesigner.ReduceProject(38222), SolutionSite.ReduceProject(129308), totalCells, drawnCount)
                    ' Exit Sub here still disposes interaction through Using and closes the progress,
                    ' but skips the call at 457 that BtnGridClose also makes.
                    If SymbolInvoker.fz = (SolutionSite.ReduceProject(129312) <> 0) Then
                        SymbolInvoker.Finish()
                        Exit Sub
                    End If
                End While

                ' Finish closes the progress display after a full pass, before the Using block
                ' ends.
                SymbolInvoker.Finish()
            Else
                Exit Sub
            End If
        End Using

        ' Only a completed run reaches this line, since every earlier Exit Sub skips it.
        ImageManager.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' The zone is re-read from the text box for every cell; CInt throws if the text is not
    ''' numeric, which ends the loop with an exception.
    ''' </summary>
    Private Sub DrawCell(posX As Double, posY As Double, scale As Double, blockName As String, layerName As String)
        Dim zone As Integer
        Dim pt(SolutionSite.ReduceProject(129320) - 1) As Double
        zone = CInt(txtGridZone42.Text)
        ' Builder.fg takes Y before X, the reverse of DrawCell's own parameter order.
        pt(SolutionSite.ReduceProject(129324)) = Builder.fg.OrderBookmark(posY, posX, zone)
        pt(SolutionSite.ReduceProject(129328)) = Builder.fg.ReduceProject(posY, posX, zone)
        pt(SolutionSite.ReduceProject(129332)) = SolutionSite.aaa(129336)
        Dim latText As String
        Dim zoneText As String = VectorDesigner.ReduceProject(33284) & zone
        ' Two longitude texts come from posX with different selector arguments, and the latitude
        ' text comes from posY; all of them go to PageToken with the block name, insert point and
        ' layer.
        Dim lngText1 As String = Builder.fh.ReduceProject(posX, SolutionSite.ReduceProject(129344))
        Dim lngText2 As String = Builder.fh.ReduceProject(posX, SolutionSite.ReduceProject(129348))
        latText = Builder.fh.ReduceProject(posY, SolutionSite.ReduceProject(129352))
        Dim name As String = blockName
        Dim insertPoint As FormSerializer
        insertPoint.lockInitialized = pt(SolutionSite.ReduceProject(129356))
        insertPoint.windowCollection = pt(SolutionSite.ReduceProject(129360))
        Dim blockId As ObjectId = PageToken.ReduceProject(name, insertPoint, layerName, SolutionSite.ReduceProject(129364), lngText1, lngText2, latText, zoneText, SolutionSite.ReduceProject(129368))
    End Sub

    ''' <summary>
    ''' Only exact matches to the constructor's texts hit a Case, compared under the project's
    ''' Option Compare setting; any other text, including an empty one, takes Case Else.
    ''' </summary>
    Public Function GetScaleFactor(eScale As String) As Double
        Dim scale As Double
        Select Case eScale
            Case VectorDesigner.ReduceProject(38285)
                scale = SolutionSite.aaa(130032)
            Case VectorDesigner.ReduceProject(38296)
                scale = SolutionSite.aaa(130048)
            Case VectorDesigner.ReduceProject(38307)
                scale = SolutionSite.aaa(130064)
            Case VectorDesigner.ReduceProject(38318)
                scale = SolutionSite.aaa(130080)
            Case VectorDesigner.ReduceProject(38331)
                scale = SolutionSite.aaa(130096)
            Case VectorDesigner.ReduceProject(38344)
                scale = SolutionSite.aaa(130112)
            Case VectorDesigner.ReduceProject(38357)
                scale = SolutionSite.aaa(130128)
            Case VectorDesigner.ReduceProject(38372)
                scale = SolutionSite.aaa(130144)
            Case VectorDesigner.ReduceProject(38387)
                scale = SolutionSite.aaa(130160)
            Case VectorDesigner.ReduceProject(38402)
                scale = SolutionSite.aaa(130176)
            Case VectorDesigner.ReduceProject(38419)
                scale = SolutionSite.aaa(130192)
            Case VectorDesigner.ReduceProject(38436)
                scale = SolutionSite.aaa(130208)
            Case VectorDesigner.ReduceProject(38453)
                scale = SolutionSite.aaa(130224)
            Case Else
                scale = SolutionSite.aaa(130232)
        End Select
        Return scale
    End Function

    ''' <summary>
    ''' Changing the selection does nothing here; the scale is read only when OK is pressed.
    ''' </summary>
    Private Sub cboGridScaleDrw_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGridScaleDrw.SelectedIndexChanged

    End Sub

End Class
