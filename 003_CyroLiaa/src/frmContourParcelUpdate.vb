' Dialog that works on one selected polyline outline in the active AutoCAD drawing. The selection
' step reads the outline's points into site, fills two candidate areas (one from rows read under
' the OUTLINE_INFO name, one from Polyline.Area) and enables the action buttons. The user then
' picks a vertex order in the drawing, which fills orderList, can pick an angle, and sets either a
' spacing or a part count, each derived from the chosen area. Preview and OK refuse to run with
' fewer than three entries in orderList. Selection must succeed first, because every later step
' reads the outline id back from site.lockInitialized.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
''' <summary>
''' All state between button clicks lives in the fields below; each click handler reads what the
''' earlier steps left there.
''' </summary>
Public Class frmContourParcelUpdate
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Filled by the selection step; only the first id is read afterwards, as the outline polyline.
    ''' </summary>
    Private selectedIds As New List(Of ObjectId)
    ''' <summary>
    ''' Ids returned by NodeDictionary.ReduceProject for the preview; before each new selection,
    ''' preview, OK or Cancel they are passed to ConditionFactory.ReduceProject and the list is
    ''' cleared.
    ''' </summary>
    Private tempIds As New List(Of ObjectId)
    ''' <summary>
    ''' Holds the outline's point list (GeneralList) and, in lockInitialized, the outline's
    ''' ObjectId; replaced by a new instance whenever a selection is made or comes back empty.
    ''' </summary>
    Friend site As New WindowSite
    ''' <summary>
    ''' Vertex order picked by the user; preview and OK refuse to run with fewer than three entries,
    ''' and Button1 clears it when fewer than three were picked.
    ''' </summary>
    Friend orderList As New List(Of Integer)
    ''' <summary>
    ''' Re-entry guard: the text handlers write to TextBox1 and txtXmlArea, whose TextChanged would
    ''' otherwise recompute the value that was just typed.
    ''' </summary>
    Private updating As Boolean = False

    Private Sub EmulatorSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Starts on the first ComboBox1 item; CheckBox1 toggles whether the box can be used.
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub CommandButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton4.Click
        ' Preview parts left from the last preview are handed to ConditionFactory.ReduceProject
        ' before the dialog closes with Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Dim noId As ObjectId
        Dim erased As Object = ConditionFactory.ReduceProject(tempIds, noId)
        tempIds.Clear()
        Me.Close()
    End Sub

    Private Sub CommandButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton2.Click
        Dim layerName As String
        Dim rows As List(Of Object)
        Dim db As Database
        Dim doc As Document
        Dim ed As Editor
        Dim index As Integer
        Dim points As List(Of FormSerializer)
        Dim i As Integer
        Dim item, entry As FormSerializer
        Dim outline As Polyline
        Dim noId As ObjectId
        ' Parts of an earlier preview are handed back first, since they belong to the earlier
        ' outline.
        Dim erased As Object = ConditionFactory.ReduceProject(tempIds, noId)
        tempIds.Clear()
        Using interaction As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            selectedIds.Clear()
            orderList.Clear()
            ' The four action buttons stay disabled if nothing is selected, so ordering, angle,
            ' preview and OK cannot be used without an outline.
            Button1.Enabled = False
            Button3.Enabled = False
            CommandButton5.Enabled = False
            Button2.Enabled = False
            MenuItemList.SelectObjects(selectedIds)
            ' An empty selection also drops the old point list and outline id.
            If selectedIds.Count = 0 Then
                site = New WindowSite
                Exit Sub
            End If
            Button3.Enabled = True
            Button1.Enabled = True
            CommandButton5.Enabled = True
            Button2.Enabled = True
            layerName = CStr(Builder.fp(0))
            Dim layerReady As Boolean = ConditionFactory.ReduceProject(layerName)
            Builder.acm()
            ' Only the first selected object is read; its points come back as FormSerializer
            ' items, and each gets its list position written to aq.
            points = MenuInfo.ReduceProject(selectedIds(0), "", False, 0)
            For i = 0 To points.Count - 1
                item = points(i)
                item.aq = i
                points(i) = item
            Next
            site = New WindowSite
            site.GeneralList = points
            index = 1
            ' Entries returned by site.ReduceProject() are then numbered from 1 in the order
            ' returned.
            For Each entry In site.ReduceProject()
                entry.aq = index
                index += 1
            Next
            Dim appName As String = "OUTLINE_INFO"
            Dim firstId As ObjectId = selectedIds(0)
            Dim codes As List(Of Integer) = Nothing
            Dim values As List(Of Object) = Nothing
            ' Rows read for the outline under OUTLINE_INFO give the first area candidate; with no
            ' rows the box shows 0.
            rows = FormQueue.ReduceProject(appName, firstId, codes, values)
            If rows.Count > 0 Then
                txtCurArea1.Text = NetworkLoader.OrderBookmark(rows(0))
            Else
                txtCurArea1.Text = "0"
            End If
            doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            ed = doc.Editor
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                ' The cast requires the first selected object to be a Polyline, otherwise it
                ' throws InvalidCastException; its Area is the second candidate.
                outline = CType(tr.GetObject(selectedIds(0), OpenMode.ForRead), Polyline)
                Dim box As TextBox = txtCurArea2
                Dim area As Double = outline.Area
                box.Text = area.ToString()
            End Using
            ' The stored area is preferred when its box holds anything other than empty or the
            ' exact text 0; for example 0.00 still selects it.
            If (txtCurArea1.Text = "") = False And (txtCurArea1.Text = "0") = False Then
                rbtCurArea1.Checked = True
            Else
                rbtCurArea2.Checked = True
            End If
            ' Recomputes the spacing from the count in TextBox1 now that the radio buttons are
            ' set; the TextChanged events raised while the area boxes were filled ran before that
            ' choice was made.
            Me.SpacingText_TextChanged(TextBox1, EventArgs.Empty)
            ' Every later step reads the outline id back from here with CType(..., ObjectId).
            site.lockInitialized = selectedIds(0)
        End Using
        ' Gives focus back to the dialog after the editor prompts.
        Me.Activate()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Dim status As Integer
        Dim db As Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Editor = doc.Editor
        status = 0
        Using interaction As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim result As PromptDoubleResult
                ' Enter or Esc leaves txtAngle as it was. The angle comes back in radians and is
                ' shown in degrees, e.g. Math.PI / 2 becomes 90.
                Dim opts As New PromptAngleOptions(CStr(MenuInfo.lockInitialized & "Specify the rotation angle: "))
                opts.AllowNone = True
                result = ed.GetAngle(opts)
                If result.Status = PromptStatus.OK Then
                    Dim angle As Double = result.Value
                    Dim degrees As Double = angle * 180 / Math.PI
                    txtAngle.Text = degrees.ToString()
                End If
            End Using
        End Using
        Me.Activate()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        orderList.Clear()
        Dim picked As Integer = PickOrder()
        ' The result that matters is orderList, which PickOrder fills; fewer than three entries
        ' count as no order and are cleared.
        If orderList.Count < 3 Then
            Label2.Text = "Revolve around(Z):"
            orderList.Clear()
        Else
            Label2.Text = "Radius or diameter of Circle:" & orderList.Count.ToString()
        End If
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Reverses the Highlight done when picking starts; needs site.lockInitialized to hold the
    ''' outline id, so it depends on a successful selection.
    ''' </summary>
    Private Sub UnhighlightOutline()
        Dim db As Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Editor = doc.Editor
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim ent As Entity
            ent = CType(tr.GetObject(CType(site.lockInitialized, ObjectId), OpenMode.ForRead), Entity)
            ent.Unhighlight()
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Erases the entity by id in its own committed transaction; the id must still refer to an
    ''' entity in the active drawing.
    ''' </summary>
    Private Sub EraseEntity(ByVal id As ObjectId)
        Dim db As Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Editor = doc.Editor
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim ent As Entity = CType(tr.GetObject(id, OpenMode.ForWrite), Entity)
            ent.Erase()
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Lets the user pick one starting vertex on the outline and then fills orderList through
    ''' MemoryQueue. The point list is rotated so the picked vertex comes first, oriented by the
    ''' sign of NodeInfo.ReduceProject, closed by repeating the first point and handed to
    ''' MemoryQueue; a Keyword reply reverses the direction and asks again. Returns the index of the
    ''' last matched vertex, or 0 if none matched.
    ''' </summary>
    Private Function PickOrder() As Integer
        Dim index As Integer
        Dim db As Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Editor = doc.Editor
        index = 0
        Using interaction As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            Dim ppr As PromptPointResult
            Dim valueX, valueY, textHeight As Double
            Dim opts As PromptPointOptions
            Dim marginX, marginY As Double
            'left,right,top,bottom
            Dim minValues(3) As Double
            Dim maxValues(3) As Double
            minValues(0) = 1.0E+32
            minValues(1) = 1.0E+32
            minValues(2) = 1.0E+32
            maxValues(0) = -1.0E+32
            maxValues(1) = -1.0E+32
            maxValues(2) = -1.0E+32
            Dim stepY, rangeY As Double
            Dim i As Integer
            Dim ent As Entity
            Dim pickedPoint As Point3d
            Dim accepted As Boolean
            Dim pick As FormSerializer
            Dim answer As DialogResult
            Dim turn As Double
            Dim queue As MemoryQueue = Nothing
            Dim ordered As List(Of FormSerializer)
            Dim outline As Polyline
            Dim status As PromptStatus
            Dim k As Integer
            Dim item As FormSerializer
            ' Bounding box of the points in X (index 0) and Y (index 1); the first point seeds it,
            ' so the 1E+32 start values are overwritten.
            For i = 0 To site.ReduceProject().Count - 1
                item = site.ReduceProject()(i)
                valueX = item.lockInitialized
                item = site.ReduceProject()(i)
                valueY = item.windowCollection
                StoreSettings.OrderBookmark(minValues, maxValues, valueX, valueY)
                If i = 0 Then
                    minValues(0) = valueX
                    maxValues(0) = valueX
                    minValues(1) = valueY
                    maxValues(1) = valueY
                Else
                    If valueX < minValues(0) Then
                        minValues(0) = valueX
                    End If
                    If valueY < minValues(1) Then
                        minValues(1) = valueY
                    End If
                    If valueX > maxValues(0) Then
                        maxValues(0) = valueX
                    End If
                    If valueY > maxValues(1) Then
                        maxValues(1) = valueY
                    End If
                End If
            Next
            ' Pads the box by a tenth of its size on every side, then passes a window half the
            ' padded size wider again, in the order right, left, top, bottom. For X from 0 to 100:
            ' pad 10 gives -10..110, margin 60, so 170 and -70 are passed.
            valueX = (maxValues(0) - minValues(0)) / 10
            valueY = (maxValues(1) - minValues(1)) / 10
            maxValues(0) = maxValues(0) + valueX
            maxValues(1) = maxValues(1) + valueY
            minValues(0) = minValues(0) - valueX
            minValues(1) = minValues(1) - valueY
            marginX = Math.Abs(maxValues(0) - minValues(0)) / 2
            marginY = Math.Abs(maxValues(1) - minValues(1)) / 2
            OptionsDictionary.ReduceProject(maxValues(0) + marginX, minValues(0) - marginX, maxValues(1) + marginY, minValues(1) - marginY)
            ' Only the second assignment counts: text height grows with the padded Y range, e.g. a
            ' range of 120 gives 1 + 1.2 * 0.5 = 1.6.
            textHeight = 2.5
            rangeY = maxValues(1) - minValues(1)
            stepY = rangeY / 100
            textHeight = 1.0 + stepY * 0.5
            Dim notice As DialogResult = MessageBox.Show("Pick the vertices in order. Press Enter to finish.", "Hint", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The outline stays highlighted until UnhighlightOutline runs after the loop.
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                ent = CType(tr.GetObject(CType(site.lockInitialized, ObjectId), OpenMode.ForRead), Entity)
                ent.Highlight()
                tr.Commit()
            End Using
            While True
                opts = New PromptPointOptions(CStr(MenuInfo.lockInitialized & "Pick point " & (orderList.Count + 1).ToString() & ": "))
                opts.AllowNone = True
                ppr = ed.GetPoint(opts)
                ' Enter, Esc or any other non-OK status ends picking without adding to orderList.
                If ppr.Status <> PromptStatus.OK Then
                    Exit While
                End If
                pickedPoint = ppr.Value
                pick = New FormSerializer()
                pick.lockInitialized = pickedPoint.X
                pick.windowCollection = pickedPoint.Y
                index = CInt(Builder.fe.ReduceProject(site.ReduceProject(), pick))
                accepted = True
                ' A result of -1 is treated as no vertex at the picked point; Yes keeps prompting,
                ' anything else ends picking.
                If index = -1 Then
                    answer = MessageBox.Show(CStr("The picked point is not a vertex of the outline." & (MenuInfo.lockInitialized & "Do you want to go on?")), "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer <> System.Windows.Forms.DialogResult.Yes Then
                        Exit While
                    End If
                Else
                    If Not accepted Then
                        Exit While
                    End If
                    ' Rotates the list so the picked vertex is first: with 5 vertices and index 2
                    ' the order is 2, 3, 4, 0, 1.
                    ordered = New List(Of FormSerializer)
                    For k = index To site.ReduceProject().Count - 1
                        ordered.Add(site.ReduceProject()(k))
                    Next
                    For k = 0 To index - 1
                        ordered.Add(site.ReduceProject()(k))
                    Next
                    item = ordered(ordered.Count - 1)
                    ' The sign of NodeInfo.ReduceProject on the last, first and second points sets
                    ' the direction; the first point is appended before any reversal so the list
                    ' stays closed, e.g. 2,3,4,0,1,2 reverses to 2,1,0,4,3,2.
                    turn = NodeInfo.ReduceProject(item.lockInitialized, ordered(ordered.Count - 1).windowCollection, ordered(0).lockInitialized, ordered(0).windowCollection, ordered(1).lockInitialized, ordered(1).windowCollection)
                    ordered.Add(ordered(0))
                    If turn < 0 Then
                        ordered.Reverse()
                    End If
                    outline = New Polyline()
                    ' Each pass reverses the list before building a MemoryQueue, so a Keyword
                    ' status flips the direction and clears orderList before asking again; any
                    ' other status leaves the loop.
                    While True
                        ordered.Reverse()
                        queue = New MemoryQueue(outline, ordered, textHeight)
                        status = queue.ReduceProject()
                        If status <> PromptStatus.Keyword Then
                            Exit While
                        End If
                        orderList.Clear()
                    End While
                    ' On OK, queue.j decides the order: 0 returns to picking a start vertex, a
                    ' value equal to the point count takes every index from 0 to count - 1, and
                    ' otherwise the aq values of the first queue.j + 1 items are taken. Any other
                    ' status clears orderList.
                    If status = PromptStatus.OK Then
                        If queue.j = 0 Then
                            Continue While
                        End If
                        If queue.j = site.ReduceProject().Count Then
                            For k = 0 To site.ReduceProject().Count - 1
                                orderList.Add(k)
                            Next
                            Exit While
                        End If
                        For k = 0 To queue.j
                            orderList.Add(ordered(k).aq)
                        Next
                        Exit While
                    End If
                    orderList.Clear()
                    Exit While
                End If
            End While
            ' Runs after every exit from the picking loop, followed by a Regen to redraw the
            ' display.
            UnhighlightOutline()
        End Using
        Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.Regen()
        Return index
    End Function

    ''' <summary>
    ''' Lets the user pick outline vertices one at a time, drawing a temporary red polyline through
    ''' the accepted points and passing it to MemoryQueue after each one; each accepted index goes
    ''' into orderList. The temporary polyline is erased at the end, and the last matched index is
    ''' returned.
    ''' </summary>
    Private Function PickVertices() As Integer
        Dim index As Integer
        Dim db As Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Editor = doc.Editor
        index = 0
        Using interaction As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            Dim ppr As PromptPointResult
            Dim picked As List(Of Integer)
            Dim valueX, valueY As Double
            Dim started As Boolean
            Dim opts As PromptPointOptions
            Dim outline As Polyline
            Dim marginX, marginY As Double
            'left,right,top,bottom
            Dim minValues(3) As Double
            Dim maxValues(3) As Double
            minValues(0) = 1.0E+32
            minValues(1) = 1.0E+32
            minValues(2) = 1.0E+32
            maxValues(0) = -1.0E+32
            maxValues(1) = -1.0E+32
            maxValues(2) = -1.0E+32
            Dim i As Integer
            Dim bt As BlockTable
            Dim ms As BlockTableRecord
            Dim ent As Entity
            Dim outlineId As ObjectId
            Dim pickedPoint As Point3d
            Dim accepted As Boolean
            Dim pick As FormSerializer
            Dim missingAnswer, repeatAnswer, gapAnswer As DialogResult
            Dim outlinePoly As Polyline
            Dim queue As MemoryQueue
            Dim status As PromptStatus
            For i = 0 To site.ReduceProject().Count - 1
                valueX = site.ReduceProject()(i).lockInitialized
                valueY = site.ReduceProject()(i).windowCollection
                StoreSettings.OrderBookmark(minValues, maxValues, valueX, valueY)
                If i = 0 Then
                    minValues(0) = valueX
                    maxValues(0) = valueX
                    minValues(1) = valueY
                    maxValues(1) = valueY
                Else
                    If valueX < minValues(0) Then
                        minValues(0) = valueX
                    End If
                    If valueY < minValues(1) Then
                        minValues(1) = valueY
                    End If
                    If valueX > maxValues(0) Then
                        maxValues(0) = valueX
                    End If
                    If valueY > maxValues(1) Then
                        maxValues(1) = valueY
                    End If
                End If
            Next
            valueX = (maxValues(0) - minValues(0)) / 10
            valueY = (maxValues(1) - minValues(1)) / 10
            maxValues(0) = maxValues(0) + valueX
            maxValues(1) = maxValues(1) + valueY
            minValues(0) = minValues(0) - valueX
            minValues(1) = minValues(1) - valueY
            marginX = Math.Abs(maxValues(0) - minValues(0)) / 2
            marginY = Math.Abs(maxValues(1) - minValues(1)) / 2
            ' Same padded window as in PickOrder.
            OptionsDictionary.ReduceProject(maxValues(0) + marginX, minValues(0) - marginX, maxValues(1) + marginY, minValues(1) - marginY)
            outline = New Polyline()
            outline.ColorIndex = 1
            Dim notice As DialogResult = MessageBox.Show("Pick the vertices one by one. Press Enter to finish.", "Hint", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The temporary polyline is added to model space so later transactions can reopen it
            ' by ObjectId; it is erased again after the loop.
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                bt = CType(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                ms = CType(tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                outlineId = ms.AppendEntity(outline)
                tr.AddNewlyCreatedDBObject(outline, True)
                ent = CType(tr.GetObject(CType(site.lockInitialized, ObjectId), OpenMode.ForRead), Entity)
                ent.Highlight()
                tr.Commit()
            End Using
            picked = New List(Of Integer)
            ' Numbering continues from orderList.Count, which this method does not clear.
            opts = New PromptPointOptions("Pick point " & (orderList.Count + 1).ToString() & ": ")
            opts.AllowNone = True
            ppr = ed.GetPoint(opts)
            started = False
            ' The first matched vertex only sets started; later ones are checked for repeats and
            ' adjacency against the last picked index.
            While ppr.Status = PromptStatus.OK
                pickedPoint = ppr.Value
                pick = New FormSerializer()
                pick.lockInitialized = pickedPoint.X
                pick.windowCollection = pickedPoint.Y
                index = CInt(Builder.fe.ReduceProject(site.ReduceProject(), pick))
                accepted = True
                ' A point that is not a vertex is never added, even after Yes; only No ends
                ' picking. A repeated vertex is handled the same way.
                If index = -1 Then
                    missingAnswer = MessageBox.Show(CStr("The picked point is not a vertex of the outline." & (MenuInfo.lockInitialized & "Do you want to go on?")), "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If missingAnswer <> System.Windows.Forms.DialogResult.Yes Then
                        Exit While
                    End If
                    accepted = False
                ElseIf started Then
                    If picked.Contains(index) Then
                        repeatAnswer = MessageBox.Show(CStr("This vertex has already been picked." & (MenuInfo.lockInitialized & "Do you want to go on?")), "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If repeatAnswer <> System.Windows.Forms.DialogResult.Yes Then
                            Exit While
                        End If
                        accepted = False
                    ElseIf Not ((picked(picked.Count - 1) = 0 And index = site.ReduceProject().Count - 1) OrElse (picked(picked.Count - 1) = site.ReduceProject().Count - 1 And index = 0)) Then
                        If Math.Abs(picked(picked.Count - 1) - index) <> 1 Then
                            gapAnswer = MessageBox.Show(CStr("This vertex is not next to the previous one." & (MenuInfo.lockInitialized & "Do you want to go on?")), "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If gapAnswer <> System.Windows.Forms.DialogResult.Yes Then
                                Exit While
                            End If
                            accepted = True
                        End If
                    End If
                Else
                    started = True
                End If
                If accepted Then
                    ' Each accepted point is appended twice at the same position, then the
                    ' polyline is reopened for read and handed to MemoryQueue with the full point
                    ' list and 0.
                    Using tr As Transaction = db.TransactionManager.StartTransaction()
                        outlinePoly = CType(tr.GetObject(outline.ObjectId, OpenMode.ForWrite), Polyline)
                        outlinePoly.AddVertexAt(outlinePoly.NumberOfVertices, New Point2d(pickedPoint.X, pickedPoint.Y), 0, 0, 0)
                        outlinePoly.AddVertexAt(outlinePoly.NumberOfVertices, New Point2d(pickedPoint.X, pickedPoint.Y), 0, 0, 0)
                        tr.Commit()
                    End Using
                    Using tr As Transaction = db.TransactionManager.StartTransaction()
                        outlinePoly = CType(tr.GetObject(outline.ObjectId, OpenMode.ForRead), Polyline)
                        queue = New MemoryQueue(outlinePoly, site.ReduceProject(), 0)
                        status = queue.ReduceProject()
                        tr.Commit()
                    End Using
                    picked.Add(index)
                    orderList.Add(index)
                    ' Later prompts rubber-band from the last accepted point.
                    opts.BasePoint = ppr.Value
                    opts.UseBasePoint = True
                End If
                picked = picked.Distinct().ToList()
                ' Picking stops by itself once every vertex index has been picked.
                If picked.Count = site.ReduceProject().Count Then
                    Exit While
                End If
                opts.Message = "Pick point " & (orderList.Count + 1).ToString() & ": "
                ppr = ed.GetPoint(opts)
            End While
            ' The highlight is removed and the temporary polyline erased whichever way the loop
            ' ended.
            UnhighlightOutline()
            Me.EraseEntity(outline.ObjectId)
        End Using
        Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.Regen()
        Return index
    End Function

    Private Sub CommandButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton5.Click
        ' OK needs at least three ordered vertices; otherwise a message is shown and the dialog
        ' stays open.
        If orderList.Count < 3 Then
            Dim answer As DialogResult = MessageBox.Show("Please pick the order of the vertices first.")
            Exit Sub
        End If
        Dim noId As ObjectId
        Dim erased As Object = ConditionFactory.ReduceProject(tempIds, noId)
        tempIds.Clear()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Key filter for the numeric boxes: digits, '.', '-' and backspace (ChrW(8)) pass, and every
    ''' other key is dropped. Placement is not checked here; the text handlers shown test IsNumeric
    ''' before converting.
    ''' </summary>
    Private Sub NumberText_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCurArea2.KeyPress, txtCurArea1.KeyPress, txtAngle.KeyPress, txtXmlArea.KeyPress
        e.Handled = True
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c Or e.KeyChar = ChrW(8) Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' The count box takes digits and backspace only, so it can hold no sign or decimal point.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox1.KeyPress
        e.Handled = True
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps spacing (txtXmlArea) and count (TextBox1) in step with the area chosen by the radio
    ''' buttons: rbtCurArea1 uses txtCurArea1, otherwise txtCurArea2 is used. Nothing changes when
    ''' that area is not numeric or not above 0.
    ''' </summary>
    Private Sub SpacingText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtXmlArea.TextChanged, TextBox1.TextChanged
        If Not updating Then
            updating = True
            Dim area As Double = 0
            If rbtCurArea1.Checked Then
                If IsNumeric(txtCurArea1.Text) Then
                    area = CDbl(Builder.UnregisterProject(txtCurArea1.Text))
                End If
            ElseIf IsNumeric(txtCurArea2.Text) Then
                area = CDbl(Builder.UnregisterProject(txtCurArea2.Text))
            End If
            If area > 0 Then
                If sender Is txtXmlArea Then
                    If IsNumeric(txtXmlArea.Text) Then
                        ' The count is the number of whole spacings that fit, on the values as
                        ' typed. For example, area 1050.7 and spacing 100 give 10 parts.
                        Dim divisor As Double = CDbl(Builder.DisposeAspect(txtXmlArea.Text))
                        If divisor <> 0 Then
                            Dim count As Long = CLng(Math.Floor(area / divisor))
                            TextBox1.Text = count.ToString()
                        End If
                    End If
                ElseIf Not CheckBox1.Checked Then
                    If IsNumeric(TextBox1.Text) Then
                        Dim spacing As Double = area / CDbl(Builder.DisposeAspect(TextBox1.Text))
                        txtXmlArea.Text = spacing.ToString()
                    End If
                End If
            End If
            updating = False
        End If
    End Sub

    Private Sub AreaText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCurArea2.TextChanged, txtCurArea1.TextChanged
        ' Uses the area box that changed when its radio button is checked and CheckBox1 is not.
        Dim box As TextBox = CType(sender, TextBox)
        If (box Is txtCurArea1) = rbtCurArea1.Checked AndAlso Not CheckBox1.Checked AndAlso IsNumeric(box.Text) Then
            If IsNumeric(TextBox1.Text) Then
                ' updating is raised around the write so SpacingText_TextChanged does not turn the
                ' new spacing back into a count.
                updating = True
                Dim spacing As Double = CDbl(Builder.DisposeAspect(box.Text)) / CDbl(Builder.DisposeAspect(TextBox1.Text))
                txtXmlArea.Text = spacing.ToString()
                updating = False
            End If
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Checking CheckBox1 also stops the spacing being recomputed from the area or the count.
        ComboBox1.Enabled = (CheckBox1.Checked = True)
    End Sub

    ''' <summary>
    ''' Previews the division: asks NodeDictionary.ReduceProject for new part ids, labels each part
    ''' with its area, waits for Enter, and then hands the label ids to
    ''' ConditionFactory.ReduceProject. The parts themselves stay in tempIds until the next
    ''' selection, preview, OK or Cancel.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim db As Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Editor = doc.Editor
        If orderList.Count < 3 Then
            Dim answer As DialogResult = MessageBox.Show("Please pick the order of the vertices first.")
            Exit Sub
        End If
        Dim labelIds As List(Of ObjectId)
        Dim bounds As System.Windows.Rect
        Dim textHeight As Double
        Dim outline As Polyline
        Dim bt As BlockTable
        Dim ms As BlockTableRecord
        Dim ext As Extents3d
        Dim i As Integer
        Dim id As ObjectId
        Dim part As Polyline
        Dim label As MText
        Dim ppr As PromptPointResult
        Dim opts As PromptPointOptions
        Dim noId As ObjectId
        Dim erased As Object = ConditionFactory.ReduceProject(tempIds, noId)
        tempIds.Clear()
        tempIds = NodeDictionary.ReduceProject(Me)
        bounds = MenuItemList.GetDrawingRect()
        labelIds = New List(Of ObjectId)
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            ' An exception stops labelling the remaining parts. Its message is shown and nothing
            ' is committed.
            Try
                outline = CType(tr.GetObject(CType(site.lockInitialized, ObjectId), OpenMode.ForRead), Polyline)
                Dim top As Double = outline.GeometricExtents.MaxPoint.Y
                Dim bottom As Double = outline.GeometricExtents.MinPoint.Y
                ' Label height is a twentieth of the outline's height, e.g. an outline 200 units
                ' tall gives 10.
                textHeight = (top - bottom) / 20
                For i = 0 To tempIds.Count - 1
                    id = tempIds(i)
                    part = CType(tr.GetObject(id, OpenMode.ForRead), Polyline)
                    ext = part.GeometricExtents
                    bt = CType(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                    ms = CType(tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                    label = New MText()
                    label.SetDatabaseDefaults()
                    ' Each label sits at the centre of its part's bounding box, attached
                    ' middle-centre, showing the area to two decimals, e.g. 1234.567 shows as
                    ' Area: 1234.57.
                    Dim centerX As Double = (ext.MaxPoint.X - ext.MinPoint.X) / 2 + ext.MinPoint.X
                    Dim halfY As Double = (ext.MaxPoint.Y - ext.MinPoint.Y) / 2
                    label.Location = New Point3d(centerX, halfY + ext.MinPoint.Y, 0)
                    label.TextHeight = textHeight
                    Dim partArea As Double = part.Area
                    label.Contents = "Area: " & partArea.ToString("0.00")
                    label.BackgroundFill = True
                    label.Attachment = AttachmentPoint.MiddleCenter
                    Dim labelId As ObjectId = ms.AppendEntity(label)
                    tr.AddNewlyCreatedDBObject(label, True)
                    labelIds.Add(label.ObjectId)
                Next
                tr.Commit()
            Catch ex As Exception
                ' A failure leaves labelIds empty, so nothing is handed on after the prompt.
                labelIds.Clear()
                MessageBox.Show(ex.Message)
            End Try
        End Using
        ' Labels stay visible until the user presses Enter or picks anything; arbitrary input is
        ' allowed, so typed text also ends the wait.
        Using interaction As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            opts = New PromptPointOptions(CStr(MenuInfo.lockInitialized & "Press Enter to continue: "))
            opts.AllowNone = True
            opts.AllowArbitraryInput = True
            ppr = ed.GetPoint(opts)
        End Using
        ' Label ids go through the same ConditionFactory.ReduceProject call used for preview
        ' parts.
        Dim cleared As Object = ConditionFactory.ReduceProject(labelIds, noId)
        Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.Regen()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Rubber-band jig for a red polyline: vertex 0 is held at the origin on every update and the
    ''' last vertex follows the cursor, while AddVertex fixes the current point and appends a new
    ''' placeholder vertex.
    ''' </summary>
    Private Class OutlineJig
        Inherits EntityJig
        Private points As New Point3dCollection
        Private currentPoint As Point3d
        Public Sub New()
            MyBase.New(New Polyline)
            Dim pl As Polyline = CType(Entity, Polyline)
            pl.SetDatabaseDefaults()
            pl.ColorIndex = 1
            pl.AddVertexAt(0, New Point2d(0, 0), 0, 0, 0)
        End Sub

        ''' <summary>
        ''' Returning True tells the jig the entity changed and must be redrawn.
        ''' </summary>
        Protected Overrides Function Update() As Boolean
            Dim pl As Polyline = CType(Entity, Polyline)
            pl.SetPointAt(0, New Point2d(0, 0))
            pl.SetPointAt(pl.NumberOfVertices - 1, New Point2d(currentPoint.X, currentPoint.Y))
            Return True
        End Function

        ''' <summary>
        ''' The previous last vertex keeps the position set by the latest Update; the new vertex
        ''' starts at (0,0) until the next Update moves it.
        ''' </summary>
        Public Sub AddVertex()
            Dim position As Integer = points.Add(currentPoint)
            Dim pl As Polyline = CType(Entity, Polyline)
            pl.AddVertexAt(pl.NumberOfVertices, New Point2d(0, 0), 0, 0, 0)
        End Sub

        ''' <summary>
        ''' After k AddVertex calls the polyline has k + 1 vertices and points.Count is k, so index
        ''' k is the cursor vertex; e.g. after 2 calls vertex 2 is removed.
        ''' </summary>
        Public Sub RemoveLastVertex()
            Dim pl As Polyline = CType(Entity, Polyline)
            pl.RemoveVertexAt(points.Count)
        End Sub

        Public Function GetEntity() As Entity
            Return Entity
        End Function

        ''' <summary>
        ''' The first prompt has no base point; later prompts rubber-band from the last fixed point.
        ''' An unchanged position returns NoChange before the status is checked, and any non-OK
        ''' status cancels the jig.
        ''' </summary>
        Protected Overrides Function Sampler(ByVal prompts As JigPrompts) As SamplerStatus
            Dim opts As New JigPromptPointOptions()
            opts.UserInputControls = UserInputControls.NoZeroResponseAccepted
            If points.Count = 0 Then
                opts.Message = "Specify first point: "
            ElseIf points.Count > 0 Then
                opts.BasePoint = points(points.Count - 1)
                opts.UseBasePoint = True
                opts.Message = "Specify next point: "
            Else
                Return SamplerStatus.NoChange
            End If
            Dim result As PromptPointResult = prompts.AcquirePoint(opts)
            If currentPoint = result.Value Then
                Return SamplerStatus.NoChange
            End If
            If result.Status = PromptStatus.OK Then
                currentPoint = result.Value
                Return SamplerStatus.OK
            End If
            Return SamplerStatus.Cancel
        End Function
    End Class
End Class
