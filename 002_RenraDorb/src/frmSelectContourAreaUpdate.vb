' Runs a dialog that takes a polyline outline, reads its circle entries (X in pathPosition, Y in
' uriCache) and stored areas, and lets the user mark a run of those entries as the segment to
' change. It also computes the area difference to apply. CommandButton2 must run first: it fills
' outline, originalCircles and segmentIndices and enables the buttons that rely on them. The
' loaded data, Button1 (a jig-driven drag) and Button2 (single picks) each set segmentIndices and
' isSplit, and these decide whether the rotation panel is offered. The difference is the searched
' area minus either the stored area or the polyline area; Button4 previews it and CommandButton5
' validates it, closes with OK and leaves the result in the Friend fields. Before a new selection,
' a new preview, or closing, previewId is handed to EraseEntities.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.Runtime
Imports acApp = HostMgd.ApplicationServices.Application

Partial Public Class frmSelectContourAreaUpdate
    ''' <summary>
    ''' Filled by the selection call in CommandButton2; only the first id is used, as the outline
    ''' polyline.
    ''' </summary>
    Private selectedIds As New List(Of ObjectId)
    ''' <summary>
    ''' Stored in radians, converted from the degrees typed in txtAngle; e.g. 90 becomes π/2 ≈
    ''' 1.5708.
    ''' </summary>
    Friend rotationAngle As Double = 0
    ''' <summary>
    ''' True only when the rotation panel is enabled and CheckBox1 is checked with a numeric angle
    ''' at validation time.
    ''' </summary>
    Friend useAngle As Boolean = False
    ''' <summary>
    ''' Holds the working circle list (NavigateReference) and the outline's ObjectId (pathPosition),
    ''' which later code casts back to ObjectId to highlight it.
    ''' </summary>
    Friend outline As New OutlineSettings
    ''' <summary>
    ''' Separate copy of the loaded circle list, so outline.NavigateReference can be restored from
    ''' it before a preview or before closing.
    ''' </summary>
    Friend originalCircles As New List(Of ConfigStream)
    Friend previewId As ObjectId
    ''' <summary>
    ''' Indices into the circle list for the segment; after each picking path it is distinct and
    ''' sorted ascending.
    ''' </summary>
    Friend segmentIndices As New List(Of Integer)
    ''' <summary>
    ''' True when the indices do not form one run, counting a run that wraps from the last index
    ''' back to 0 as unbroken.
    ''' </summary>
    Friend isSplit As Boolean = False

    ''' <summary>
    ''' Starting on rbtCurArea1 raises its CheckedChanged handler, which enables txtCurArea1 and
    ''' computes the difference once.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        rbtCurArea1.Checked = True
    End Sub

    ' Accepts only numeric input
    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtCurArea1.KeyPress, txtSearchedArea.KeyPress, txtCurArea2.KeyPress, txtAngle.KeyPress
        ' Every key is blocked by default and only digits, backspace, period and comma are let
        ' through; the minus sign is not, unlike in txtXmlArea.
        e.Handled = True
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or e.KeyChar = "."c Or e.KeyChar = "," Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>Selects the outline and reads its circles and stored areas</summary>
    Private Sub CommandButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        ' Any earlier preview is erased first, because this selection replaces the outline the
        ' preview was drawn from.
        Dim erased As Object = EraseEntities(Nothing, previewId)
        ' The Using block disposes the interaction scope when the block ends, including on the
        ' early Return below.
        Using dui As EditorUserInteraction = CadUtils.RegisterEventHandler(Me)
            selectedIds.Clear()
            segmentIndices.Clear()
            isSplit = False
            ' The selection is expected to fill selectedIds; when it stays empty, the three action
            ' buttons are disabled and outline is reset, so no later handler works on stale data.
            MethodLoader.CloseToolbox(selectedIds)
            If selectedIds.Count = 0 Then
                Button1.Enabled = False
                Button4.Enabled = False
                Button2.Enabled = False
                outline = New OutlineSettings
                Return
            End If
            Button2.Enabled = True
            Button4.Enabled = True
            Button1.Enabled = True
            Dim CurrentItem As String = CStr(AddinManager.ep(0))
            Dim hasCurrentBlock As Boolean = CheckString(CurrentItem)
            AddinManager.acd()
            Dim blockCircles As List(Of ConfigStream) = AssemblyHash(CurrentItem, False)
            ' Entries read from the selected outline; each one is looked up below in the working
            ' list and then in blockCircles.
            Dim configGroup As List(Of ConfigStream) = HandleClassType(selectedIds(0), "", False, 0)
            Dim circles As List(Of ConfigStream) = New List(Of ConfigStream)
            ReorderCircles(circles)
            outline = New OutlineSettings
            Dim i As Integer
            ' For each outline entry, a probe with only its coordinates copied is looked up first
            ' in the working list and then in blockCircles. A -1 from both lookups records i as a
            ' segment index and adds the probe itself. A hit in blockCircles adds that stored
            ' entry instead. A hit in the working list adds nothing.
            For i = 0 To configGroup.Count - 1
                Dim cLMColumn As New ConfigStream
                cLMColumn.pathPosition = configGroup(i).pathPosition
                cLMColumn.uriCache = configGroup(i).uriCache
                cLMColumn.l = ObjectId.Null
                cLMColumn.syncObjectHeader = 0
                Dim found As Integer = CInt(AddinManager.ee.CloseToolbox(circles, cLMColumn))
                If found = -1 Then
                    found = CInt(AddinManager.ee.CloseToolbox(blockCircles, cLMColumn))
                    If found = -1 Then
                        segmentIndices.Add(i)
                        circles.Add(cLMColumn)
                    Else
                        circles.Add(blockCircles(found))
                    End If
                End If
            Next
            ' Each entry's g is set to its position in the final list; PickSegment later maps jig
            ' order back to list indices through g.
            For i = 0 To circles.Count - 1
                Dim circle As ConfigStream = circles(i)
                circle.g = i
                ' The modified element is written back, so the new g is kept in the list even if
                ' ConfigStream is a value type and circle is a copy.
                circles(i) = circle
            Next
            outline.NavigateReference = circles
            originalCircles = New List(Of ConfigStream)(circles)
            Dim xdataName As String = ""
            Dim firstId As ObjectId = selectedIds(0)
            Dim numbers As List(Of Integer) = Nothing
            Dim values As List(Of Object) = Nothing
            ' With at least two XData values, the first two fill the stored current area and the
            ' searched area. Otherwise both boxes are cleared, and txtCurArea_TextChanged then
            ' empties the difference.
            Dim xdata As List(Of Object) = GetXData(xdataName, firstId, numbers, values)
            If xdata.Count > 1 Then
                txtCurArea1.Text = SolutionScope.CloseToolbox(xdata(0))
                txtSearchedArea.Text = SolutionScope.CloseToolbox(xdata(1))
            Else
                txtCurArea1.Text = ""
                txtSearchedArea.Text = ""
            End If
            Dim doc As Document = acApp.DocumentManager.MdiActiveDocument
            Dim db As Teigha.DatabaseServices.Database = doc.Database
            Dim ed As Editor = doc.Editor
            Using trans As Transaction = db.TransactionManager.StartTransaction()
                ' CType throws InvalidCastException if the first selected object is not a
                ' Polyline, so the selection must yield one.
                Dim DrawingContainer As Polyline = CType(trans.GetObject(selectedIds(0), OpenMode.ForRead), Polyline)
                ' Rounded to two decimals; e.g. an area of 123.4567 shows as 123.46.
                txtCurArea2.Text = Math.Round(DrawingContainer.Area, 2).ToString
            End Using
            ' The stored area is preferred when present; otherwise the live polyline area becomes
            ' the source of the difference.
            If txtCurArea1.Text <> "" And txtCurArea1.Text <> "" Then
                rbtCurArea1.Checked = True
            Else
                rbtCurArea2.Checked = True
            End If
            outline.pathPosition = selectedIds(0)
        End Using

        ' Duplicates are removed and the indices sorted so that the gap scan below compares
        ' neighbours in order.
        segmentIndices = segmentIndices.Distinct().ToList()
        segmentIndices.Sort()
        If segmentIndices.Count = 0 Then
            isSplit = False
        Else
            Dim j As Integer
            Dim gapSeen As Boolean = False
            ' One gap is tolerated when the indices start at 0 and end at the last circle, because
            ' that run wraps around. With 6 circles, {0,1,4,5} passes, while {1,2,4} and {0,2,5}
            ' set isSplit.
            For j = 1 To segmentIndices.Count - 1
                If Math.Abs(segmentIndices(j - 1) - segmentIndices(j)) <> 1 Then
                    If Not gapSeen And segmentIndices(0) = 0 And segmentIndices(segmentIndices.Count - 1) = outline.NavigateReference().Count - 1 Then
                        gapSeen = True
                    Else
                        isSplit = True
                        Exit For
                    End If
                End If
            Next
        End If
        ' The rotation panel is enabled only for an unbroken (possibly wrapping) segment; a split
        ' segment keeps it disabled.
        Panel1.Enabled = False
        If segmentIndices.Count > 0 Then
            If isSplit Then
                Label5.Text = ""
            Else
                Label5.Text = ""
                Panel1.Enabled = True
            End If
            CommandButton5.Enabled = True
        Else
            CommandButton5.Enabled = False
        End If
        Label2.Text = "" & segmentIndices.Count.ToString
        Me.Activate()
    End Sub

    Private Sub CommandButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
        Dim erased As Object = EraseEntities(Nothing, previewId)
        ' Cancel leaves the Friend fields as they are; only the preview is erased.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' PickSegment fills the indices. A single index is discarded the same as none, and both
        ' reset the labels.
        segmentIndices.Clear()
        Dim picked As Integer = PickSegment()
        ' Two or more indices are treated as a split segment: the rotation panel is disabled and
        ' the indices are sorted for later use.
        If segmentIndices.Count > 1 Then
            isSplit = True
            Panel1.Enabled = False
            Label2.Text = "" & segmentIndices.Count.ToString
            CommandButton5.Enabled = True
            segmentIndices.Sort()
            Label5.Text = ""
        Else
            Label5.Text = ""
            segmentIndices.Clear()
            Label2.Text = "XMLID"
            CommandButton5.Enabled = False
        End If
        Me.Activate()
    End Sub

    ''' <summary>Picks a start circle and lets the user drag the segment range</summary>
    Private Function PickSegment() As Integer
        ' Stays -1 if the user cancels the first dialog or the pick loop ends without a valid
        ' start entry.
        Dim result As Integer
        Dim doc As Document = acApp.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = doc.Database
        Dim ed As Editor = doc.Editor
        result = -1
        Using dui As EditorUserInteraction = CadUtils.RegisterEventHandler(Me)
            Dim px As Double
            Dim py As Double
            Dim minPt(2) As Double
            Dim maxPt(2) As Double
            minPt(0) = 0
            minPt(1) = 0
            minPt(2) = 0
            maxPt(0) = 0
            maxPt(1) = 0
            maxPt(2) = 0
            Dim i As Integer
            ' Builds the XY bounding box of all circle entries; the first entry seeds both corners
            ' and later ones widen it.
            For i = 0 To outline.NavigateReference().Count - 1
                px = outline.NavigateReference()(i).pathPosition
                py = outline.NavigateReference()(i).uriCache
                ConfigList.CloseToolbox(minPt, maxPt, px, py)
                If i = 0 Then
                    minPt(0) = px
                    maxPt(0) = px
                    minPt(1) = py
                    maxPt(1) = py
                Else
                    If px < minPt(0) Then
                        minPt(0) = px
                    End If
                    If py < minPt(1) Then
                        minPt(1) = py
                    End If
                    If px > maxPt(0) Then
                        maxPt(0) = px
                    End If
                    If py > maxPt(1) Then
                        maxPt(1) = py
                    End If
                End If
            Next
            ' The box is widened by half its size on each side, so its width doubles. For X from 0
            ' to 10 it becomes -5 to 15, and the zoom below adds another 10 each side, giving -15
            ' to 25.
            px = (maxPt(0) - minPt(0)) / 2
            py = (maxPt(1) - minPt(1)) / 2
            maxPt(0) = maxPt(0) + px
            maxPt(1) = maxPt(1) + py
            minPt(0) = minPt(0) - px
            minPt(1) = minPt(1) - py
            Dim Dx As Double = Math.Abs(maxPt(0) - minPt(0)) / 2
            Dim Dy As Double = Math.Abs(maxPt(1) - minPt(1)) / 2
            DriveLayout.ZoomWindow(maxPt(0) + Dx, minPt(0) - Dx, maxPt(1) + Dy, minPt(1) - Dy)
            ' Distance To get to the Extension of the outline
            Dim dMultipler As Double = 0.88
            ' dx3 is twice the original box width, so dx4 equals the original width W and the
            ' multiplier is 0.88 + 0.12·W; e.g. W = 4 gives 1.36.
            Dim dx3 As Double = maxPt(0) - minPt(0)
            Dim dx4 As Double = dx3 / 2
            dMultipler = 0.88 + (dx4 * (1 - 0.88))
            Dim dr As System.Windows.Forms.DialogResult = MessageBox.Show( _
                "Please pick lines Right End", "ALERT", MessageBoxButtons.OKCancel, _
                MessageBoxIcon.Warning)
            ' Returning here happens before the outline is highlighted, so there is nothing to
            ' unhighlight.
            If dr <> System.Windows.Forms.DialogResult.OK Then
                Return -1
            End If

            Using trans As Transaction = db.TransactionManager.StartTransaction()
                ' The highlight is committed in its own transaction and undone in a matching one
                ' after the pick loop.
                Dim ObjEnt As Entity = CType(trans.GetObject(CType(outline.pathPosition, ObjectId), OpenMode.ForWrite), Entity)
                ObjEnt.Highlight()
                trans.Commit()
            End Using

            Do
                Dim ptOptions As New PromptPointOptions(CStr(DatabaseStack.pathPosition & "" & (segmentIndices.Count + 1).ToString & ""))
                ' AllowNone lets Enter end picking; any status other than OK leaves the loop with
                ' result unchanged.
                ptOptions.AllowNone = True
                Dim ptFirst As PromptPointResult = ed.GetPoint(ptOptions)
                If ptFirst.Status <> PromptStatus.OK Then
                    Exit Do
                End If
                Dim Point_Diff As Point3d = ptFirst.Value
                Dim vChange As New ConfigStream
                vChange.pathPosition = Point_Diff.X
                vChange.uriCache = Point_Diff.Y
                result = CInt(AddinManager.ee.NavigateReference(outline.NavigateReference(), vChange))
                Dim isValid As Boolean = True
                ' A -1 result shows an error box; Retry asks for a new point and any other answer
                ' ends picking.
                If result = -1 Then
                    Dim ResultCode As System.Windows.Forms.DialogResult = MessageBox.Show( _
                        CStr("" & DatabaseStack.pathPosition & ""), "", MessageBoxButtons.RetryCancel, _
                        MessageBoxIcon.Error)
                    If ResultCode <> System.Windows.Forms.DialogResult.Retry Then
                        Exit Do
                    End If
                Else
                    If Not isValid Then
                        Exit Do
                    End If
                    Dim CircleSoe As New List(Of ConfigStream)
                    Dim i1 As Integer
                    ' The list is rotated to start at the picked entry and wrap around; with 5
                    ' entries and result 2 the order is 2,3,4,0,1.
                    For i1 = result To outline.NavigateReference().Count - 1
                        CircleSoe.Add(outline.NavigateReference()(i1))
                    Next
                    Dim i2 As Integer
                    For i2 = 0 To result - 1
                        CircleSoe.Add(outline.NavigateReference()(i2))
                    Next
                    Dim Tangent As Double = AreasBetween( _
                        CircleSoe(CircleSoe.Count - 1).pathPosition, CircleSoe(CircleSoe.Count - 1).uriCache, _
                        CircleSoe(0).pathPosition, CircleSoe(0).uriCache, _
                        CircleSoe(1).pathPosition, CircleSoe(1).uriCache)
                    ' The first entry is appended again so the rotated list closes back on its
                    ' start, e.g. 2,3,4,0,1,2.
                    CircleSoe.Add(CircleSoe(0))
                    ' The angle value from the last, first and second entries sets the direction;
                    ' at or above 4.71 the list is reversed once by the loop below, and below 4.71
                    ' the extra reversal here cancels it.
                    If Tangent < 4.71 Then
                        CircleSoe.Reverse()
                    End If
                    Dim DrawingContainer As Polyline = New Polyline()
                    Dim jig As AssemblyTable
                    Dim status As PromptStatus
                    ' Each pass reverses the list before building the jig, so every Keyword result
                    ' flips the drag direction and clears the picked indices.
                    Do
                        CircleSoe.Reverse()
                        jig = New AssemblyTable(DrawingContainer, CircleSoe, dMultipler)
                        status = jig.NavigateReference()
                        If status <> PromptStatus.Keyword Then
                            Exit Do
                        End If
                        segmentIndices.Clear()
                    Loop
                    If status = PromptStatus.OK Then
                        ' A -1 from the jig restarts the outer loop and asks for a new start
                        ' point.
                        If jig.gg = -1 Then
                            Continue Do
                        End If
                        ' A value equal to the circle count selects every index in order.
                        If jig.gg = outline.NavigateReference().Count Then
                            Dim k As Integer
                            For k = 0 To outline.NavigateReference().Count - 1
                                segmentIndices.Add(k)
                            Next
                            Exit Do
                        End If
                        Dim n As Integer
                        ' Otherwise the entries at CircleSoe positions 0 through jig.gg add their
                        ' g values, which are indices into the outline's circle list.
                        For n = 0 To jig.gg
                            segmentIndices.Add(CircleSoe(n).g)
                        Next
                        Exit Do
                    End If
                    ' Any other jig status leaves the segment empty.
                    segmentIndices.Clear()
                    Exit Do
                End If
            Loop

            Using trans As Transaction = db.TransactionManager.StartTransaction()
                Dim ObjEnt As Entity = CType(trans.GetObject(CType(outline.pathPosition, ObjectId), OpenMode.ForWrite), Entity)
                ObjEnt.Unhighlight()
                trans.Commit()
            End Using
        End Using
        ' Regenerates the drawing after the highlight is removed so the display matches the
        ' database.
        acApp.DocumentManager.MdiActiveDocument.Editor.Regen()
        Return result
    End Function

    ''' <summary>Asks the user to pick one circle of the outline</summary>
    Private Function PickCirclePoint(ByVal prompt As String, Optional ByVal checkAdjacent As Boolean = False, Optional ByVal askFirst As Boolean = False) As Integer
        ' Returns the picked circle index, or -1 after a cancel, an empty pick or a rejected pick.
        Dim pointIndex As Integer
        Dim doc As Document = acApp.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = doc.Database
        Dim ed As Editor = doc.Editor
        pointIndex = -1
        Using dui As EditorUserInteraction = CadUtils.RegisterEventHandler(Me)
            Using trans As Transaction = db.TransactionManager.StartTransaction()
                Dim ObjEnt As Entity = CType(trans.GetObject(CType(outline.pathPosition, ObjectId), OpenMode.ForWrite), Entity)
                ObjEnt.Highlight()
                Dim px As Double
                Dim py As Double
                Dim minPt(2) As Double
                Dim maxPt(2) As Double
                minPt(0) = 0
                minPt(1) = 0
                minPt(2) = 0
                maxPt(0) = 0
                maxPt(1) = 0
                maxPt(2) = 0
                Dim i As Integer
                ' Same bounding-box and zoom computation as in PickSegment, framing all circle
                ' entries with margin.
                For i = 0 To outline.NavigateReference().Count - 1
                    px = outline.NavigateReference()(i).pathPosition
                    py = outline.NavigateReference()(i).uriCache
                    ConfigList.CloseToolbox(minPt, maxPt, px, py)
                    If i = 0 Then
                        minPt(0) = px
                        maxPt(0) = px
                        minPt(1) = py
                        maxPt(1) = py
                    Else
                        If px < minPt(0) Then
                            minPt(0) = px
                        End If
                        If py < minPt(1) Then
                            minPt(1) = py
                        End If
                        If px > maxPt(0) Then
                            maxPt(0) = px
                        End If
                        If py > maxPt(1) Then
                            maxPt(1) = py
                        End If
                    End If
                Next
                px = (maxPt(0) - minPt(0)) / 2
                py = (maxPt(1) - minPt(1)) / 2
                maxPt(0) = maxPt(0) + px
                maxPt(1) = maxPt(1) + py
                minPt(0) = minPt(0) - px
                minPt(1) = minPt(1) - py
                Dim Dx As Double = Math.Abs(maxPt(0) - minPt(0)) / 2
                Dim Dy As Double = Math.Abs(maxPt(1) - minPt(1)) / 2
                DriveLayout.ZoomWindow(maxPt(0) + Dx, minPt(0) - Dx, maxPt(1) + Dy, minPt(1) - Dy)
                ' When the call checks adjacency or asks for confirmation, Cancel returns -1 at
                ' once; otherwise a plain information box is shown.
                If checkAdjacent Or askFirst Then
                    Dim dr As System.Windows.Forms.DialogResult = MessageBox.Show( _
                        prompt, "ALERT", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    If dr <> System.Windows.Forms.DialogResult.OK Then
                        ObjEnt.Unhighlight()
                        Return -1
                    End If
                Else
                    Dim info As System.Windows.Forms.DialogResult = MessageBox.Show( _
                        prompt, "ALERT", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                Do
                    ' A non-OK prompt result returns -1. Otherwise the only ways out are a valid
                    ' pick or Cancel on an error box.
                    Dim ptFirst As PromptPointResult = CType(ed.GetPoint(DatabaseStack.pathPosition & prompt), PromptPointResult)
                    If ptFirst.Status = PromptStatus.OK Then
                        Dim Point_Diff As Point3d = ptFirst.Value
                        Dim vChange As New ConfigStream
                        vChange.pathPosition = Point_Diff.X
                        vChange.uriCache = Point_Diff.Y
                        pointIndex = CInt(AddinManager.ee.NavigateReference(outline.NavigateReference(), vChange))
                        If pointIndex = -1 Then
                            Dim ResultCode As System.Windows.Forms.DialogResult = MessageBox.Show( _
                                CStr("" & DatabaseStack.pathPosition & ""), "", MessageBoxButtons.RetryCancel, _
                                MessageBoxIcon.Error)
                            If ResultCode = System.Windows.Forms.DialogResult.Retry Then
                                Continue Do
                            End If
                            ObjEnt.Unhighlight()
                            Return -1
                        End If
                        ' With checkAdjacent, segmentIndices must hold at least one index because
                        ' its first and last entries are read. A pick is accepted when it wraps
                        ' between 0 and the last index or touches an existing index. With 6
                        ' circles and {0,1}, picking 5 is accepted and picking 3 shows the error
                        ' box.
                        If Not checkAdjacent Then
                            Exit Do
                        End If
                        If segmentIndices(0) = 0 And pointIndex = outline.NavigateReference().Count - 1 Then
                            Exit Do
                        End If
                        If segmentIndices(segmentIndices.Count - 1) = outline.NavigateReference().Count - 1 And pointIndex = 0 Then
                            Exit Do
                        End If
                        If Math.Abs(segmentIndices(segmentIndices.Count - 1) - pointIndex) = 1 Then
                            Exit Do
                        End If
                        If segmentIndices.Contains(pointIndex - 1) Or segmentIndices.Contains(pointIndex + 1) Then
                            Exit Do
                        End If
                        Dim notAdjacent As System.Windows.Forms.DialogResult = MessageBox.Show( _
                            CStr("" & DatabaseStack.pathPosition & ""), "", MessageBoxButtons.RetryCancel, _
                            MessageBoxIcon.Error)
                        ' Any answer other than Retry rejects the pick and returns -1.
                        If notAdjacent <> System.Windows.Forms.DialogResult.Retry Then
                            pointIndex = -1
                            Exit Do
                        End If
                    Else
                        pointIndex = -1
                        Exit Do
                    End If
                Loop
                ' Every path that leaves the loop without returning passes here, so the outline is
                ' unhighlighted before returning.
                ObjEnt.Unhighlight()
            End Using
        End Using
        Return pointIndex
    End Function

    Private Sub CommandButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton5.Click
        ' Evaluate the input for the xml area
        If Trim(txtXmlArea.Text) = "" Then
            Dim dr As System.Windows.Forms.DialogResult = MessageBox.Show("")
            Exit Sub
        End If
        If Val(AddinManager.PublishBuilder(txtXmlArea.Text)) = 0 Then
            Dim dr As System.Windows.Forms.DialogResult = MessageBox.Show("")
            Exit Sub
        End If
        ' Evaluate the input for the rotation angle
        Me.useAngle = False
        If Panel1.Enabled Then
            If CheckBox1.Checked Then
                If Not IsNumeric(txtAngle.Text) Then
                    Dim dr As System.Windows.Forms.DialogResult = MessageBox.Show("")
                    Exit Sub
                End If
                Me.useAngle = True
                ' Converts degrees to radians; e.g. 45 gives π/4 ≈ 0.7854.
                Me.rotationAngle = Math.PI * Val(AddinManager.PublishBuilder(txtAngle.Text)) / 180
            End If
        End If
        Dim erased As Object = EraseEntities(Nothing, previewId)
        ' Restores the circle list loaded in CommandButton2, so the outline keeps the loaded
        ' entries when the dialog closes.
        outline.NavigateReference = New List(Of ConfigStream)(originalCircles)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtCurArea_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtCurArea1.TextChanged, txtSearchedArea.TextChanged, txtCurArea2.TextChanged
        ' Cleared first so non-numeric input leaves the difference empty instead of stale.
        txtXmlArea.Text = ""
        Dim XY As Double
        Dim YX As Double
        Dim nDistantI As Double
        Dim nDistantF As Double
        ' The result is the searched area minus the chosen current area; e.g. current 120.5 and
        ' searched 150 give 29.5.
        If rbtCurArea1.Checked Then
            If IsNumeric(txtCurArea1.Text) And IsNumeric(txtSearchedArea.Text) Then
                nDistantI = Val(AddinManager.PublishBuilder(txtCurArea1.Text))
                nDistantF = Val(AddinManager.PublishBuilder(txtSearchedArea.Text))
                txtXmlArea.Text = (nDistantF - nDistantI).ToString
            End If
        ElseIf IsNumeric(txtCurArea2.Text) And IsNumeric(txtSearchedArea.Text) Then
            XY = Val(AddinManager.PublishBuilder(txtCurArea2.Text))
            YX = Val(AddinManager.PublishBuilder(txtSearchedArea.Text))
            txtXmlArea.Text = (YX - XY).ToString
        End If
    End Sub

    Private Sub rbtCurArea1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCurArea1.CheckedChanged
        txtCurArea1.Enabled = rbtCurArea1.Checked
        ' Called directly because switching the area source changes no text box, so no TextChanged
        ' event would recompute the difference.
        txtCurArea_TextChanged(New Object, New EventArgs)
    End Sub

    Private Sub rbtCurArea2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCurArea2.CheckedChanged
        txtCurArea2.Enabled = rbtCurArea2.Checked
    End Sub

    Private Sub txtXmlArea_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtXmlArea.TextChanged
        Dim TextExt As TextBox
        Dim es As Exception = New Exception()
        TextExt = CType(sender, TextBox)
        ' Text containing "..", or an exception from parsing it, makes the handler remove the
        ' character just before the caret.
        Try
            If TextExt.Text <> "" Then
                Dim nConfig As Double = Val(AddinManager.PublishBuilder(TextExt.Text))
                If TextExt.Text.Contains("..") Then
                    Throw es
                End If
            End If
        Catch ex As Exception
            ' Removes the character that was just entered
            Try
                ' For "12.." with the caret at 4, index 3 is removed and "12." remains. Setting
                ' Text raises this handler again, which stops because ".." is gone. A caret at 0
                ' makes Remove throw, and the inner Catch ignores that.
                Dim cpos As Integer = TextExt.SelectionStart - 1
                TextExt.Text = TextExt.Text.Remove(cpos, 1)
                TextExt.SelectionStart = cpos
                TextExt.SelectionLength = 0
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

    ' Make sure user enters only numeric numbers
    Private Sub txtXmlArea_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXmlArea.KeyPress
        e.Handled = True
        ' Unlike the other boxes, the minus sign is allowed because the difference can be
        ' negative; a second period is rejected.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or e.KeyChar = "."c Or e.KeyChar = "-"c _
                Or e.KeyChar = "," Then
            If (e.KeyChar = "."c) And sender.Text.Contains("."c) Then
            Else
                e.Handled = False
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        segmentIndices.Clear()
        Dim lastIndex As Integer
        ' Picks are collected until PickCirclePoint returns -1. Once every circle has been picked,
        ' a -1 is appended to stop. Distinct drops a repeated pick, so the last entry is then an
        ' earlier pick and the loop continues.
        Do
            If segmentIndices.Count = outline.NavigateReference().Count Then
                segmentIndices.Add(-1)
            Else
                segmentIndices.Add(Me.PickCirclePoint("" & (segmentIndices.Count + 1).ToString & "", False, True))
                segmentIndices = segmentIndices.Distinct().ToList()
            End If
            lastIndex = segmentIndices(segmentIndices.Count - 1)
        Loop While lastIndex <> -1

        If segmentIndices.Count > 0 Then
            ' The trailing -1 that ended the loop is removed; what remains is the user's picks.
            segmentIndices.RemoveAt(segmentIndices.Count - 1)
            If segmentIndices.Count > 0 Then
                ' Single picks are treated as one unsplit segment, so the rotation panel is
                ' enabled.
                isSplit = False
                Panel1.Enabled = True
                Label5.Text = ""
                Label2.Text = "" & segmentIndices.Count.ToString
                CommandButton5.Enabled = True
                segmentIndices.Sort()
            Else
                Label5.Text = ""
                Label2.Text = "XMLID"
                CommandButton5.Enabled = False
            End If
        End If
        Me.Activate()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        txtAngle.Enabled = CheckBox1.Checked
        Button3.Enabled = CheckBox1.Checked
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim doc As Document = acApp.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = doc.Database
        Dim ed As Editor = doc.Editor
        Dim ResultSide As Integer = 0
        Using dui As EditorUserInteraction = CadUtils.RegisterEventHandler(Me)
            Using trans As Transaction = db.TransactionManager.StartTransaction()
                Dim opt As New PromptAngleOptions(CStr(DatabaseStack.pathPosition & ""))
                opt.AllowNone = True
                Dim drr As PromptDoubleResult = ed.GetAngle(opt)
                If drr.Status = PromptStatus.OK Then
                    Dim angle As Double = drr.Value
                    ' The editor returns radians and the box shows degrees; e.g. π/2 becomes 90.
                    txtAngle.Text = (angle * 180 / Math.PI).ToString
                End If
            End Using
        End Using
        Me.Activate()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Same checks as CommandButton5, so the preview uses the same validated difference and
        ' angle.
        If Trim(txtXmlArea.Text) = "" Then
            Dim drr As System.Windows.Forms.DialogResult = MessageBox.Show("")
            Exit Sub
        End If
        If Val(AddinManager.PublishBuilder(txtXmlArea.Text)) = 0 Then
            Dim drr As System.Windows.Forms.DialogResult = MessageBox.Show("")
            Exit Sub
        End If
        Me.useAngle = False
        If Panel1.Enabled Then
            If CheckBox1.Checked Then
                If Not IsNumeric(txtAngle.Text) Then
                    Dim dr As System.Windows.Forms.DialogResult = MessageBox.Show("")
                    Exit Sub
                End If
                Me.useAngle = True
                Me.rotationAngle = Math.PI * Val(AddinManager.PublishBuilder(txtAngle.Text)) / 180
            End If
        End If
        ' The previous preview is erased and the loaded circles restored before drawing, so
        ' repeated previews start from the same data.
        Dim erased As Object = EraseEntities(Nothing, previewId)
        outline.NavigateReference = New List(Of ConfigStream)(originalCircles)
        ' The id is kept so the next preview, a new selection or closing can erase this one.
        previewId = DrawPreview(Me, True)
        Dim doc As Document = acApp.DocumentManager.MdiActiveDocument
        Dim ed As Editor = doc.Editor
        Using dui As EditorUserInteraction = CadUtils.RegisterEventHandler(Me)
            Dim ptOptions As New PromptPointOptions(CStr(DatabaseStack.pathPosition & ""))
            ptOptions.AllowNone = True
            ptOptions.AllowArbitraryInput = True
            ' The prompt holds the preview on screen until the user answers; the point itself is
            ' not used.
            Dim ptFirst As PromptPointResult = ed.GetPoint(ptOptions)
        End Using
        ' Restored again so any change made to the circle list during the preview is dropped.
        outline.NavigateReference = New List(Of ConfigStream)(originalCircles)
        Me.Activate()
    End Sub

End Class
