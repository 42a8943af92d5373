' Lets the user pick a closed polyline contour, fills area boxes from data stored on it and from
' its geometric area, and turns a target area into the area change shown in txtXmlArea.
' CommandButton2 must run first: it builds CurParcel and the snapshot curspline, and preselects
' vertices that are missing from a reference point list. Button1 (traced range) and Button2
' (single picks) replace selectedIndices, and ValidRange decides whether the angle options in
' Panel1 can be used. Button4 draws a preview whose id is kept in curPolyline. CommandButton5
' removes that preview, restores the points and closes with OK, leaving Angulo, ApplyAngulo,
' CurParcel and selectedIndices for the caller.
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.Geometry
Imports Teigha.DatabaseServices
Imports Teigha.Runtime
Imports CyroLia.c

Namespace DaldaTor
''' <summary>
''' CommandButton5 sets DialogResult to OK and CommandButton4 sets it to Cancel before closing, so
''' the caller can tell a confirmed change from an abandoned one.
''' </summary>
Public Class frmSelectContourAreaUpdate

    ''' <summary>
    ''' FileHelper.UncheckAspect fills this list in CommandButton2, and only item 0 is ever used as
    ''' the contour entity.
    ''' </summary>
    Private parItems As New List(Of ObjectId)  'Entities of the profile
    ''' <summary>
    ''' Set only in CommandButton5 and Button4, from txtAngle in degrees, and only when Panel1 is
    ''' enabled and CheckBox1 is checked. For example, 90 becomes about 1.5708.
    ''' </summary>
    Friend Angulo As Double = 0                'Angle in radians
    ''' <summary>
    ''' Reset to False at the start of every validation, so it is True only when the angle in
    ''' txtAngle was parsed on that same pass.
    ''' </summary>
    Friend ApplyAngulo As Boolean = False      'Apply the angle
    ''' <summary>
    ''' Replaced by a new Parcel on each evaluation. AllPoints holds the deduplicated vertices with
    ''' Type equal to their position, and Objec holds the polyline id that is highlighted during
    ''' picks.
    ''' </summary>
    Friend CurParcel As New Parcel
    ''' <summary>
    ''' Separate copy of the vertex list taken at evaluation, used to reset CurParcel.AllPoints
    ''' before a preview and on confirm.
    ''' </summary>
    Friend curspline As List(Of MyPoint3d) = New List(Of MyPoint3d)          'List of points
    ''' <summary>
    ''' Preview entity id returned by WindowLayout.BatchBuildCommand. It is passed to
    ''' FuncForGroup.RemoveObjects before re-evaluating, previewing, cancelling and confirming, so
    ''' no more than one preview is left in the drawing.
    ''' </summary>
    Friend curPolyline As ObjectId
    ''' <summary>
    ''' Positions in CurParcel.AllPoints of the chosen vertices. Every path that fills the list
    ''' sorts it before the form is shown again. Button2 uses -1 as its end marker while collecting
    ''' picks.
    ''' </summary>
    Friend selectedIndices As New List(Of Integer)
    ''' <summary>
    ''' True when selectedIndices forms one unbroken run, which may wrap past the last vertex. False
    ''' turns on Panel1, which is where the angle options are.
    ''' </summary>
    Friend ValidRange As Boolean = True

    ''' <summary>
    ''' Checking rbtCurArea1 raises rbtCurArea1_CheckedChanged when it was not already checked,
    ''' which enables txtCurArea1 and computes txtXmlArea once.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        rbtCurArea1.Checked = True

    End Sub

    ''' <summary>
    ''' Shared by four text boxes. e.Handled is first set True to drop the key, then cleared for
    ''' digits, both decimal separators and backspace (code point 8). The minus sign is refused
    ''' here; only txtXmlArea accepts it.
    ''' </summary>
    Private Sub txtCurArea1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCurArea1.KeyPress, txtSearchedArea.KeyPress, txtCurArea2.KeyPress, txtAngle.KeyPress
        '------------------------------------------------------------
        'Handle event that introduces data in a text.
        'Input:   Keypress event args.
        'Output:  Validation criteria for suitable format in text.
        '------------------------------------------------------------

        e.Handled = True 'We handle all the strokes that are not values

        If Char.IsDigit(e.KeyChar) Or
            e.KeyChar = "." Or
            e.KeyChar = "," Or
            e.KeyChar = Char.ConvertFromUtf32(8) Then 'Only digits, "." or "," would be accepted
            e.Handled = False
        End If

    End Sub

    Private Sub CommandButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        '-----------------------------------------------------------------------
        'Evaluate the area of the selected contour.
        'Input:   Click event.
        'Output:  Modify UI components.
        '-----------------------------------------------------------------------

        Dim theResult As Object = FuncForGroup.RemoveObjects(Nothing, curPolyline)

        ' The drawing is read inside the scope returned by DeviceEditor.BatchBuildCommand(Me),
        ' which is disposed at End Using, after all text boxes are filled.
        Using DeviceEditor.BatchBuildCommand(Me)
            ' The earlier selection and range state is cleared first, so nothing from a previous
            ' contour remains if the new pick is empty.
            parItems.Clear()
            selectedIndices.Clear()
            ValidRange = True
            ' parItems is tested right after this call, so this call is what fills it with the
            ' user's pick.
            FileHelper.UncheckAspect(parItems)
            ' Nothing was picked, so the three action buttons are disabled and CurParcel is
            ' emptied. Exit Sub still disposes the scope, but it skips the range check and Me.Show
            ' at the end.
            If parItems.Count = 0 Then
                Button1.Enabled = False
                Button4.Enabled = False
                Button2.Enabled = False
                CurParcel = New Parcel
                Exit Sub
            End If
            Button2.Enabled = True
            Button4.Enabled = True
            Button1.Enabled = True
            ' Item 0 of NetworkToken.cq is passed as text to DatabaseQueue.BatchBuildCommand, and
            ' the points it returns are the match targets used in the loop below.
            Dim LayerNew As String = CStr(NetworkToken.cq(0))
            Dim OnNetwork As Boolean = FuncForGroup.IsGroup(LayerNew)
            NetworkToken.ProcessPending()
            Dim ReturnValue As List(Of MyPoint3d) = DatabaseQueue.BatchBuildCommand(LayerNew, False)
            ' Vertices of the picked entity. The loop below flattens these and removes repeats
            ' before they become CurParcel.AllPoints.
            Dim RealArea As List(Of MyPoint3d) = MenuSettings.BatchBuildCommand(parItems(0), "", False, 0)
            Dim currentFilter As List(Of MyPoint3d) = New List(Of MyPoint3d)
            currentFilter.Clear()
            CurParcel = New Parcel
            ' Each vertex is flattened to Z = 0 with no parent before the lookups. A point already
            ' in currentFilter is skipped, which drops repeated vertices. A match in ReturnValue
            ' puts that stored point in place of the new one. Otherwise the new point is kept and
            ' its position in currentFilter is recorded.
            For i = 0 To RealArea.Count - 1
                Dim point = New MyPoint3d With {.X = RealArea(i).X, .Y = RealArea(i).Y, .ParentObject = ObjectId.Null, .Z = 0}
                Dim intValue As Integer = NetworkToken.cf.IndexPointWithParent(currentFilter, point)
                If intValue = -1 Then
                    intValue = NetworkToken.cf.IndexPointWithParent(ReturnValue, point)
                    If intValue = -1 Then
                        ' These positions become the preselected run that the range check after
                        ' the Using block tests.
                        selectedIndices.Add(currentFilter.Count)
                        currentFilter.Add(point)
                    Else
                        currentFilter.Add(ReturnValue(intValue))
                    End If
                End If
            Next
            ' Type is renumbered to equal the list position. SelectRange relies on this when it
            ' maps traced points back through SPointList(i).Type. For example, four points get
            ' Types 0, 1, 2 and 3. The copy is written back so the change holds whether MyPoint3d
            ' is a structure or a class.
            For i = 0 To currentFilter.Count - 1
                Dim point = currentFilter(i)
                point.Type = i
                currentFilter(i) = point
            Next i
            CurParcel.AllPoints = currentFilter
            ' A new list is built, so later replacements of CurParcel.AllPoints leave this
            ' snapshot as it is.
            curspline = New List(Of MyPoint3d)(currentFilter)
            Dim dataKey As String = SolutionStream.BatchBuildCommand(5611)
            Dim dataCodes As List(Of Integer) = Nothing
            Dim dataItems As List(Of Object) = Nothing
            ' dataCodes and dataItems start as Nothing and are handed to
            ' StreamSet.BatchBuildCommand with the data key and the contour id. Only the returned
            ' list is read here.
            Dim dataValues As List(Of Object) = StreamSet.BatchBuildCommand(dataKey, parItems(0), dataCodes, dataItems)
            ' Item 20 is used as the stored area only when the list is long enough. Otherwise both
            ' boxes get the fallback text from SolutionStream.BatchBuildCommand(1158).
            If dataValues.Count > 20 Then
                txtCurArea1.Text = dataValues(20).ToString
                txtSearchedArea.Text = dataValues(20).ToString
            Else
                txtCurArea1.Text = SolutionStream.BatchBuildCommand(1158)
                txtSearchedArea.Text = SolutionStream.BatchBuildCommand(1158)
            End If

            ' The geometric area is read in a read-only transaction. It is not committed, and
            ' disposing it aborts, which changes nothing here. DirectCast throws if the entity is
            ' not a Polyline. The area is rounded to 2 places, so 1234.5678 shows as 1234.57.
            Dim ed As Document = Application.DocumentManager.MdiActiveDocument
            Dim db As Database = ed.Database
            Dim theEditor As Editor = ed.Editor
            Dim currPoly As Polyline
            Using curTrans As Transaction = db.TransactionManager.StartTransaction()
                currPoly = DirectCast(curTrans.GetObject(parItems(0), OpenMode.ForRead), Polyline)
                txtCurArea2.Text = Math.Round(currPoly.Area, 2).ToString
            End Using
            ' When a stored area was found, rbtCurArea1 is chosen. Otherwise the geometric area in
            ' txtCurArea2 is chosen. The CheckedChanged handlers then enable the matching box.
            If txtCurArea1.Text <> "" And txtCurArea1.Text <> SolutionStream.BatchBuildCommand(1158) Then
                rbtCurArea1.Checked = True
            Else
                rbtCurArea2.Checked = True
            End If

            ' The id is stored last. SelectRange and SelectPoint highlight it while the user
            ' picks.
            CurParcel.Objec = parItems(0)

        End Using
        ' The neighbour test below compares consecutive items, so the list must be ascending.
        selectedIndices = selectedIndices.Distinct.ToList
        selectedIndices.Sort()
        ' A single index cannot form a run. With zero indices the loop never runs and ValidRange
        ' stays True, but CommandButton5 is then disabled further down.
        If selectedIndices.Count = 1 Then
            ValidRange = False
        Else
            ' The run is valid only when neighbouring indices differ by 1. One gap is allowed when
            ' the list starts at 0 and ends at the last point, so the run wraps over the closing
            ' vertex. With 6 points, {0,1,5} and {0,1,4,5} pass, while {0,2,3} fails.
            Dim gapSeen As Boolean = False
            For i As Integer = 1 To selectedIndices.Count - 1
                If Math.Abs(selectedIndices(i - 1) - selectedIndices(i)) <> 1 Then
                    If Not gapSeen And selectedIndices(0) = 0 And selectedIndices(selectedIndices.Count - 1) = CurParcel.AllPoints.Count - 1 Then
                        gapSeen = True
                        Continue For
                    Else
                        ValidRange = False
                        Exit For
                    End If
                End If
            Next
        End If
        ' Panel1 (angle input) is offered only when the preselected vertices do not form one run.
        Panel1.Enabled = False
        If selectedIndices.Count > 0 Then
            If ValidRange Then
                Label5.Text = SolutionStream.BatchBuildCommand(29648)
            Else
                Label5.Text = SolutionStream.BatchBuildCommand(29685)
                Panel1.Enabled = True
            End If
            CommandButton5.Enabled = True
        Else
            CommandButton5.Enabled = False
        End If
        ' Label2 shows the text from SolutionStream.BatchBuildCommand(28142) followed by the
        ' count, for example that text and then 3.
        Label2.Text = SolutionStream.BatchBuildCommand(28142) & selectedIndices.Count.ToString
        ' The form is shown again at the end of each handler that prompts in the drawing.
        Me.Show()
    End Sub

    Private Sub CommandButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
        '-----------------------------------------------------------------------
        'Exit event handler.
        'Input:     Click event on a button.
        'Output:    Cancel dialog.
        '-----------------------------------------------------------------------

        Dim theResult As Object = FuncForGroup.RemoveObjects(Nothing, curPolyline)
        ' The preview is removed first, so cancelling leaves no temporary entity in the drawing.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

#Region "PolyLine Create"

    ''' <summary>
    ''' Replaces any earlier selection with a run traced by SelectRange. The Integer it returns is
    ''' the index of the last pick and does not decide the outcome here.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '-----------------------------------------------------------------------
        'Handle manual selection event.
        'Input:     Click event.
        'Output:    Range of selected points of the contour.
        '-----------------------------------------------------------------------

        selectedIndices.Clear()
        Dim counter As Integer = SelectRange()
        ' Fewer than two picked indices count as no selection, and both reset the labels.
        If selectedIndices.Count > 1 Then
            ' A traced run counts as contiguous, so ValidRange is set True and Panel1 is disabled.
            ' The angle is therefore not applied for this kind of selection.
            ValidRange = True
            Panel1.Enabled = False
            Label2.Text = SolutionStream.BatchBuildCommand(28142) & selectedIndices.Count.ToString
            CommandButton5.Enabled = True
            selectedIndices.Sort()
            Label5.Text = SolutionStream.BatchBuildCommand(29648)
        Else
            Label5.Text = ""
            selectedIndices.Clear()
            Label2.Text = SolutionStream.BatchBuildCommand(27545)
            CommandButton5.Enabled = False
        End If
        Me.Show()
    End Sub

    ''' <summary>
    ''' Asks the user to pick a starting vertex, then lets DeviceToken trace along the contour from
    ''' it. The traced points become selectedIndices. The return value is the index of the last
    ''' picked vertex, or -1.
    ''' </summary>
    Private Function SelectRange() As Integer
        '-----------------------------------------------------------------------
        'Handle screen selection.
        'Input:     void.
        'Output:    An integer, index of point attached to action.
        '-----------------------------------------------------------------------

        Dim theDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim theDatabase As Database = theDocument.Database
        Dim theEditor As Editor = theDocument.Editor
        ' Stays -1 when no prompt is answered, and also when the last pick matched no vertex.
        Dim counter As Integer = -1

        Using DeviceEditor.BatchBuildCommand(Me)

            Dim minValue() As Double = {0, 0, 0}
            Dim maxValue() As Double = {0, 0, 0}
            Dim tempValue As Double
            Dim tempValueY As Double
            ' Computes the bounding box of the contour vertices. Entry 0 sets both bounds, and
            ' later entries widen them.
            For i As Integer = 0 To CurParcel.AllPoints.Count - 1
                tempValue = CurParcel.AllPoints(i).X
                tempValueY = CurParcel.AllPoints(i).Y
                BitmapList.UncheckAspect(minValue, maxValue, tempValue, tempValueY)
                If i = 0 Then
                    minValue(0) = tempValue
                    maxValue(0) = tempValue
                    minValue(1) = tempValueY
                    maxValue(1) = tempValueY
                Else
                    If tempValue < minValue(0) Then minValue(0) = tempValue
                    If tempValueY < minValue(1) Then minValue(1) = tempValueY
                    If tempValue > maxValue(0) Then maxValue(0) = tempValue
                    If tempValueY > maxValue(1) Then maxValue(1) = tempValueY
                End If
            Next
            ' Each side is padded by 1% of the span. For an X range of 0 to 200 the pad is 2,
            ' giving -2 to 202.
            tempValue = (maxValue(0) - minValue(0)) / 100.0
            tempValueY = (maxValue(1) - minValue(1)) / 100.0
            maxValue(0) = maxValue(0) + tempValue
            maxValue(1) = maxValue(1) + tempValueY
            minValue(0) = minValue(0) - tempValue
            minValue(1) = minValue(1) - tempValueY
            ' A further 1/20 of the padded span is added, so -2 to 202 becomes -12.2 to 212.2. The
            ' values go to DeviceEditor.BatchBuildCommand in the order Y max, Y min, X max, X min.
            Dim deltaY As Double = Math.Abs(maxValue(1) - minValue(1)) / 20
            Dim deltaX As Double = Math.Abs(maxValue(0) - minValue(0)) / 20
            DeviceEditor.BatchBuildCommand(maxValue(1) + deltaY, minValue(1) - deltaY, maxValue(0) + deltaX, minValue(0) - deltaX)

            ' The 0.5 start value is replaced. The tolerance grows with the padded width: 0.1 +
            ' width / 400, so a width of 204 gives 0.61.
            Dim tolerance As Double = 0.5
            Dim viewWidth As Double = (maxValue(0) - minValue(0))
            Dim toleranceItem As Double = (viewWidth / 200.0)
            tolerance = 0.1 + toleranceItem * 0.5
            MessageBox.Show(SolutionStream.BatchBuildCommand(28171), SolutionStream.BatchBuildCommand(9653), MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The highlight is committed in its own transaction so it stays visible through the
            ' prompts. The second transaction after enviarResultados removes it.
            Using tr As Transaction = theDatabase.TransactionManager.StartTransaction
                Dim currentObject As Entity = tr.GetObject(CurParcel.Objec, OpenMode.ForWrite)
                currentObject.Highlight()
                tr.Commit()
            End Using

            Dim SPointList As List(Of MyPoint3d)
            Dim direction As Double
            Dim currPoly As Polyline
            Dim pointTool As DeviceToken
            Dim toolStatus As PromptStatus
            ' Each pass asks for one start vertex. The prompt number is the current count of
            ' selected indices plus one.
            Do
                Dim ovr = New PromptPointOptions(MenuSettings.userData + SolutionStream.BatchBuildCommand(28236) + (selectedIndices.Count + 1).ToString + SolutionStream.BatchBuildCommand(28255))
                ovr.AllowNone = True
                Dim prRes = theEditor.GetPoint(ovr)
                ' Enter (allowed by AllowNone), cancel and any other non-OK status leave at once,
                ' keeping whatever selectedIndices holds at that moment.
                If prRes.Status <> PromptStatus.OK Then GoTo enviarResultados
                Dim selectionResult As Point3d = prRes.Value
                Dim point As New MyPoint3d With {.X = selectionResult.X, .Y = selectionResult.Y}
                ' The pick is matched against the vertices using only X and Y. A result of -1
                ' means no vertex matched.
                counter = NetworkToken.cf.IndexPoint(CurParcel.AllPoints, point)
                If counter = -1 Then
                    Dim dt As DialogResult = MessageBox.Show(SolutionStream.BatchBuildCommand(9697) & (MenuSettings.userData + SolutionStream.BatchBuildCommand(14252)), SolutionStream.BatchBuildCommand(28296), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    ' Yes asks for the pick again. Any other answer ends the selection.
                    If dt <> Windows.Forms.DialogResult.Yes Then GoTo enviarResultados
                Else
                    'Operations On Contour Area.
                    SPointList = New List(Of MyPoint3d)
                    ' The vertex list is rotated so the picked vertex comes first. With 5 vertices
                    ' and a pick at 2, the order becomes 2, 3, 4, 0, 1.
                    For j = counter To CurParcel.AllPoints.Count - 1
                        SPointList.Add(CurParcel.AllPoints(j))
                    Next
                    For j = 0 To counter - 1
                        SPointList.Add(CurParcel.AllPoints(j))
                    Next
                    ' The previous, current and next vertices are passed to
                    ' ViewStack.BatchBuildCommand, and only the sign of the result is used. The
                    ' start is then repeated at the end to close the list, giving 2, 3, 4, 0, 1,
                    ' 2. Reversing a closed list keeps the start at both ends: 2, 1, 0, 4, 3, 2.
                    direction = ViewStack.BatchBuildCommand(SPointList(SPointList.Count - 1).X, SPointList(SPointList.Count - 1).Y, SPointList(0).X, SPointList(0).Y, SPointList(1).X, SPointList(1).Y)
                    SPointList.Add(SPointList(0))
                    If (direction < 0) Then
                        SPointList.Reverse()
                    End If
                    currPoly = New Polyline
                    ' The list is reversed at the top of every pass. The first trace therefore
                    ' runs opposite to the order set above, and each None result flips the
                    ' direction and clears the selection before retrying.
                    Do
                        SPointList.Reverse()
                        pointTool = New DeviceToken(currPoly, SPointList, tolerance)
                        toolStatus = pointTool.BatchBuildCommand()
                        If toolStatus <> PromptStatus.None Then Exit Do
                        selectedIndices.Clear()
                    Loop
                    ' eg = -1 goes back to the outer loop for a new start pick. eg equal to the
                    ' vertex count selects every vertex.
                    If toolStatus = PromptStatus.OK Then
                        If pointTool.eg = -1 Then Continue Do

                        If pointTool.eg = CurParcel.AllPoints.Count Then
                            For i As Integer = 0 To CurParcel.AllPoints.Count - 1
                                selectedIndices.Add(i)
                            Next
                            GoTo enviarResultados
                        End If
                        ' Items 0 to eg of the traced list are mapped back to AllPoints positions
                        ' through Type. For the list 2, 3, 4, 0, 1, 2 with eg = 2, this adds 2, 3
                        ' and 4.
                        For i As Integer = 0 To pointTool.eg
                            selectedIndices.Add(SPointList(i).Type)
                        Next
                        GoTo enviarResultados
                    End If
                    ' Reached when the trace ends with a status other than OK or None. The clear
                    ' below it then leaves no selection. Every GoTo skips that clear.
                    Exit Do
                End If
            Loop
            selectedIndices.Clear()
' Every path out of the loop comes through here, so the contour is always unhighlighted, unless an
' exception is thrown.
enviarResultados:

            Using tr2 As Transaction = theDatabase.TransactionManager.StartTransaction()
                Dim currentObject2 As Entity = tr2.GetObject(CurParcel.Objec, OpenMode.ForWrite)
                currentObject2.Unhighlight()
                tr2.Commit()
            End Using

        End Using
        ' The screen is refreshed after the scope ends, so the highlight change is drawn.
        Application.DocumentManager.MdiActiveDocument.Editor.UpdateScreen()
        Return counter
    End Function


    ''' <summary>
    ''' Prompts for one vertex and returns its index in CurParcel.AllPoints, or -1 on cancel or
    ''' refusal. When checkRange is True, selectedIndices must already hold at least one index,
    ''' because its first and last items are read.
    ''' </summary>
    Private Function SelectPoint(ByVal msg As String, Optional ByVal checkRange As Boolean = False, Optional ByVal askConfirm As Boolean = False) As Integer
        '-----------------------------------------------------------------------
        'Handle screen selection.
        'Input:     message.
        'Output:    An integer, index of point attached to action.
        '-----------------------------------------------------------------------

        Dim theDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim theDatabase As Database = theDocument.Database
        Dim theEditor As Editor = theDocument.Editor
        ' Assigning the function name sets the result returned by every Exit Function below, and
        ' by the end of the function.
        SelectPoint = -1
        Using DeviceEditor.BatchBuildCommand(Me)

            Using tr As Transaction = theDatabase.TransactionManager.StartTransaction
                Dim currentObject As Entity = tr.GetObject(CurParcel.Objec, OpenMode.ForWrite)
                currentObject.Highlight()
                Dim xValue As Double
                Dim yValue As Double
                Dim minValue(2) As Double
                Dim maxValue(2) As Double
                minValue(0) = 0
                minValue(1) = 0
                minValue(2) = 0
                maxValue(0) = 0
                maxValue(1) = 0
                maxValue(2) = 0
                ' Frames the view exactly as SelectRange does: 1% padding on each side, then 1/20
                ' of the padded span.
                For i As Integer = 0 To CurParcel.AllPoints.Count - 1
                    xValue = CurParcel.AllPoints(i).X
                    yValue = CurParcel.AllPoints(i).Y
                    BitmapList.UncheckAspect(minValue, maxValue, xValue, yValue)
                    If i = 0 Then
                        minValue(0) = xValue
                        maxValue(0) = xValue
                        minValue(1) = yValue
                        maxValue(1) = yValue
                    Else
                        If xValue < minValue(0) Then minValue(0) = xValue
                        If yValue < minValue(1) Then minValue(1) = yValue
                        If xValue > maxValue(0) Then maxValue(0) = xValue
                        If yValue > maxValue(1) Then maxValue(1) = yValue
                    End If
                Next
                xValue = (maxValue(0) - minValue(0)) / 100.0
                yValue = (maxValue(1) - minValue(1)) / 100.0
                maxValue(0) = maxValue(0) + xValue
                maxValue(1) = maxValue(1) + yValue
                minValue(0) = minValue(0) - xValue
                minValue(1) = minValue(1) - yValue
                Dim deltaY2 As Double = Math.Abs(maxValue(1) - minValue(1)) / 20
                Dim deltaX2 As Double = Math.Abs(maxValue(0) - minValue(0)) / 20
                DeviceEditor.BatchBuildCommand(maxValue(1) + deltaY2, minValue(1) - deltaY2, maxValue(0) + deltaX2, minValue(0) - deltaX2)

                ' When confirmation or a range check is asked for, an OK/Cancel dialog lets the
                ' user back out with -1 before picking. Otherwise the message is only shown.
                If checkRange Or askConfirm Then
                    Dim sResult As DialogResult = MessageBox.Show(msg, SolutionStream.BatchBuildCommand(9653), MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                    If sResult = Windows.Forms.DialogResult.OK Then
                        GoTo ProcesoContinuar
                    Else
                        currentObject.Unhighlight()
                        SelectPoint = -1
                        Exit Function
                    End If
                Else
                    MessageBox.Show(msg, SolutionStream.BatchBuildCommand(9653), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

ProcesoContinuar:
                Do
                    ' A member of the editor whose name comes from
                    ' SolutionStream.BatchBuildCommand(9680) is called through late binding, with
                    ' the prompt text. Its result is cast to PromptPointResult.
                    Dim currentResult As PromptPointResult = CType(CallByName(theEditor, SolutionStream.BatchBuildCommand(9680), CallType.Get, MenuSettings.userData + msg), PromptPointResult)
                    If currentResult.Status = PromptStatus.OK Then
                        Dim selectionResult As Point3d = currentResult.Value
                        Dim point As New MyPoint3d With {.X = selectionResult.X, .Y = selectionResult.Y}
                        SelectPoint = NetworkToken.cf.IndexPoint(CurParcel.AllPoints, point)
                        ' A pick that matches no vertex asks whether to try again. Yes goes back
                        ' to the prompt, and anything else returns -1.
                        If SelectPoint = -1 Then
                            Dim dt As DialogResult = MessageBox.Show(SolutionStream.BatchBuildCommand(9697) & (MenuSettings.userData + SolutionStream.BatchBuildCommand(14252)), SolutionStream.BatchBuildCommand(28296), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If dt <> Windows.Forms.DialogResult.Yes Then
                                currentObject.Unhighlight()
                                SelectPoint = -1
                                Exit Function
                            End If
                            Continue Do
                        End If

                        'Check If the Range is Correct.
                        If checkRange = False Then GoTo PuntoValido
                        If selectedIndices(0) = 0 And SelectPoint = CurParcel.AllPoints.Count - 1 Then GoTo PuntoValido
                        If selectedIndices(selectedIndices.Count - 1) = CurParcel.AllPoints.Count - 1 And SelectPoint = 0 Then GoTo PuntoValido
                        If Math.Abs(selectedIndices(selectedIndices.Count - 1) - SelectPoint) = 1 Then GoTo PuntoValido
                        If selectedIndices.Contains(SelectPoint - 1) Or selectedIndices.Contains(SelectPoint + 1) Then GoTo PuntoValido
                        Dim dtRange As DialogResult = MessageBox.Show(SolutionStream.BatchBuildCommand(29726) & (MenuSettings.userData + SolutionStream.BatchBuildCommand(14252)), SolutionStream.BatchBuildCommand(28296), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        ' Yes re-prompts. No leaves the loop, and the line after the loop sets the
                        ' result to -1.
                        If dtRange <> Windows.Forms.DialogResult.Yes Then Exit Do
                    Else
                        Exit Do
                    End If
                Loop
                SelectPoint = -1
' Reached only by an accepted pick, with the result still holding the vertex index.
PuntoValido:
                currentObject.Unhighlight()
            End Using
        End Using
    End Function

#End Region

    ''' <summary>
    ''' Checks that the area change is present, numeric after NetworkToken.ChangeMethod, and not
    ''' zero. It applies the optional angle, then closes with OK.
    ''' </summary>
    Private Sub CommandButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton5.Click
        '-----------------------------------------------------------------------
        'Alter the profile.
        'Input:     Click event.
        'Output:    Close dialog and modify the profile.
        '-----------------------------------------------------------------------

        'Verifications about numeric Values.
        If (txtXmlArea.Text.Trim = "") OrElse Not IsNumeric(NetworkToken.ChangeMethod(txtXmlArea.Text)) Then
            Dim msgResult = MessageBox.Show(SolutionStream.BatchBuildCommand(29833))
            Exit Sub
        ElseIf Convert.ToDouble(NetworkToken.ChangeMethod(txtXmlArea.Text)) = 0 Then
            MessageBox.Show(SolutionStream.BatchBuildCommand(29890))
            Exit Sub
        End If

        ' The angle counts only when Panel1 is enabled, which means the selection is not one run,
        ' and CheckBox1 is checked. For example, 45 degrees gives about 0.7854 radians.
        ApplyAngulo = False
        If Panel1.Enabled = True Then
            If CheckBox1.Checked Then
                If Not (ViewStack.BatchBuildCommand(txtAngle.Text)) Then
                    Dim dt As DialogResult = MessageBox.Show(SolutionStream.BatchBuildCommand(29983))
                    Exit Sub
                End If
                ApplyAngulo = True
                Angulo = Math.PI * Convert.ToDouble(NetworkToken.ChangeMethod(txtAngle.Text)) / 180
            End If
        End If

        Dim theResult As Object = FuncForGroup.RemoveObjects(Nothing, curPolyline)

        ' The snapshot from the last evaluation is restored, so the caller gets the vertices as
        ' CommandButton2 built them.
        CurParcel.AllPoints = New List(Of MyPoint3d)(curspline)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts the target area minus the chosen current area into txtXmlArea. For example, a current
    ''' area of 1000 and a target of 1250 give 250. A smaller target gives a negative value, which
    ''' is why txtXmlArea accepts a minus sign.
    ''' </summary>
    Private Sub txtCurArea_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurArea1.TextChanged, txtSearchedArea.TextChanged, txtCurArea2.TextChanged
        '------------------------------------------------------------
        'Handle event that calculate and print the value on textbox.
        'Input:     Text changed event.
        'Output:    Value Printed
        '------------------------------------------------------------

        txtXmlArea.Text = SolutionStream.BatchBuildCommand(1158)

        'If the user check rbtCurArea1
        If rbtCurArea1.Checked Then
            ' Both texts must pass ViewStack.BatchBuildCommand before they are converted. If
            ' either fails, txtXmlArea keeps the fallback text set just above.
            If ViewStack.BatchBuildCommand(txtCurArea1.Text) And ViewStack.BatchBuildCommand(txtSearchedArea.Text) Then
                Dim from As Double = Convert.ToDouble(NetworkToken.ChangeMethod(txtCurArea1.Text))
                Dim a2 As Double = Convert.ToDouble(NetworkToken.ChangeMethod(txtSearchedArea.Text))
                txtXmlArea.Text = (a2 - from).ToString
            End If
        Else
            If ViewStack.BatchBuildCommand(txtCurArea2.Text) And ViewStack.BatchBuildCommand(txtSearchedArea.Text) Then
                Dim a1 As Double = Convert.ToDouble(NetworkToken.ChangeMethod(txtCurArea2.Text))
                Dim a2 As Double = Convert.ToDouble(NetworkToken.ChangeMethod(txtSearchedArea.Text))
                txtXmlArea.Text = (a2 - a1).ToString
            End If
        End If

    End Sub

    Private Sub rbtCurArea1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCurArea1.CheckedChanged
        '------------------------------------------------------------
        'Enable or disable the TextBox.
        'Input:     CheckedChanged event.
        'Output:    Enable or Disable text.
        '------------------------------------------------------------

        txtCurArea1.Enabled = rbtCurArea1.Checked
        ' The difference is recomputed at once, so txtXmlArea follows the newly chosen current
        ' area.
        txtCurArea_TextChanged(New Object(), New EventArgs)
    End Sub

    Private Sub rbtCurArea2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCurArea2.CheckedChanged
        '------------------------------------------------------------
        'Enable or disable the TextBox.
        'Input:     CheckedChanged event.
        'Output:    Enable or Disable text.
        '------------------------------------------------------------

        txtCurArea2.Enabled = rbtCurArea2.Checked
    End Sub

    ''' <summary>
    ''' If the new text fails to convert, the character just before the cursor is removed. For
    ''' example, "12a" with the cursor after the "a" becomes "12". Setting Text raises this handler
    ''' again, so the shortened text is checked in turn.
    ''' </summary>
    Private Sub txtXmlArea_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtXmlArea.TextChanged
        '------------------------------------------------------------
        'Handle event from the text change for delete an invalid input
        'Input:     Text Change event.
        'Output:    Delete invalid input.
        '------------------------------------------------------------

        Dim lErrorExeption As New Teigha.Runtime.Exception
        Dim txtInput As TextBox = CType(sender, TextBox)
        Try
            ' Text equal to SolutionStream.BatchBuildCommand(1843) is accepted without converting.
            If txtInput.Text = SolutionStream.BatchBuildCommand(1843) Then
                Exit Sub
            End If
            Dim dll = Convert.ToDouble(NetworkToken.ChangeMethod(txtInput.Text))
            ' Text that converts but contains the string from
            ' SolutionStream.BatchBuildCommand(8275) is rejected by throwing, which routes it to
            ' the same removal as a FormatException.
            If txtInput.Text.Contains(SolutionStream.BatchBuildCommand(8275)) Then Throw lErrorExeption
        Catch ex As System.Exception When TypeOf ex Is Teigha.Runtime.Exception OrElse TypeOf ex Is System.FormatException
            Try
                Dim cursorPos As Integer = txtInput.SelectionStart - 1 ' record cursor position
                txtInput.Text = txtInput.Text.Remove(cursorPos, 1)
                txtInput.SelectionStart = cursorPos ' set the cursor back to where it was before we messed about with the contents
                txtInput.SelectionLength = 0 ' sets the length of the selection to none
            Catch mx As Teigha.Runtime.Exception
            End Try
        End Try
    End Sub

    Private Sub txtXmlArea_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXmlArea.KeyPress
        '------------------------------------------------------------
        'Handle event that introduces data in a text.
        'Input:     Keypress event.
        'Output:    Validation criteria for suitable format in text.
        '------------------------------------------------------------

        e.Handled = True
        ' Like the other key filter, but a minus is also allowed. A minus is still dropped when a
        ' late-bound call on the sender returns True: the call reads the property named by
        ' SolutionStream.BatchBuildCommand(12670), then invokes the member named by
        ' SolutionStream.BatchBuildCommand(30074) with '-'.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or e.KeyChar = "-" Or e.KeyChar = Char.ConvertFromUtf32(8) Then
            If e.KeyChar = "-" And CallByName(CallByName(sender, SolutionStream.BatchBuildCommand(12670), CallType.Get), SolutionStream.BatchBuildCommand(30074), CallType.Get, "-"c) Then
                Exit Sub
            End If
            e.Handled = False
        End If

    End Sub

    ''' <summary>
    ''' Collects single vertex picks until SelectPoint returns -1. The picks need not be next to
    ''' each other, so the result is treated as an open set: ValidRange is set False and Panel1 is
    ''' enabled.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '-----------------------------------------------------------------------
        'Handle event from the button that add a point at list.
        'Input:     Click event in a button.
        'Output:    List with point added.
        '-----------------------------------------------------------------------

        selectedIndices.Clear()
        Dim CurrentIndex As Integer
        Do
            ' Once every vertex has been picked, -1 is added to end the loop without another
            ' prompt.
            If selectedIndices.Count = CurParcel.AllPoints.Count Then
                selectedIndices.Add(-1)
            Else
                selectedIndices.Add(Me.SelectPoint(SolutionStream.BatchBuildCommand(28236) & (selectedIndices.Count + 1).ToString & SolutionStream.BatchBuildCommand(28255), False, True))
                ' Distinct keeps the first occurrence of each index. Picking 3, then 1, then 3
                ' again leaves 3, 1, and the next prompt still asks for the third point.
                selectedIndices = selectedIndices.Distinct.ToList
            End If
            CurrentIndex = selectedIndices(selectedIndices.Count - 1)
        Loop While CurrentIndex <> -1

        If selectedIndices.Count > 0 Then
            ' The trailing -1 end marker is removed. For picks 3, 1 and a cancel, the list goes
            ' from 3, 1, -1 to 3, 1, and after sorting it is 1, 3.
            selectedIndices.RemoveAt(selectedIndices.Count - 1)
            If selectedIndices.Count > 0 Then
                ValidRange = False
                Panel1.Enabled = True
                Label5.Text = SolutionStream.BatchBuildCommand(29685)
                Label2.Text = SolutionStream.BatchBuildCommand(28142) & selectedIndices.Count.ToString
                CommandButton5.Enabled = True
                selectedIndices.Sort()
            Else
                Label5.Text = ""
                Label2.Text = SolutionStream.BatchBuildCommand(27545)
                CommandButton5.Enabled = False
            End If
        End If

        Me.Show()

    End Sub

    ''' <summary>
    ''' The angle box and the angle pick button are usable only while CheckBox1 is checked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        '------------------------------------------------------------
        'Handle event that enable or disable the TextBox and Button.
        'Input:     CheckedChanged event.
        'Output:    Enable or Disable text and button.
        '------------------------------------------------------------

        txtAngle.Enabled = CheckBox1.Checked
        Button3.Enabled = CheckBox1.Checked
    End Sub


    ''' <summary>
    ''' Fills txtAngle from an angle picked in the drawing. The editor returns radians, which are
    ''' shown as degrees, so π/2 shows as 90. A cancelled prompt leaves the text unchanged.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '------------------------------------------------------------
        'Handle event from click button that helps to fill the textbox.
        'Input:     Click event in button.
        'Output:    Value selected on the command line.
        '------------------------------------------------------------

        Dim crrDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim crrCurDb As Database = crrDocument.Database
        Dim ThisEditor As Editor = crrDocument.Editor

        Using DeviceEditor.BatchBuildCommand(Me)
            Using tr As Transaction = crrCurDb.TransactionManager.StartTransaction

                Dim topInput As New PromptAngleOptions(MenuSettings.userData + SolutionStream.BatchBuildCommand(28113))
                topInput.UseDashedLine = True
                Dim resultTopInput As PromptDoubleResult = ThisEditor.GetAngle(topInput)
                If resultTopInput.Status = PromptStatus.OK Then
                    Dim angleValue As Double = resultTopInput.Value
                    txtAngle.Text = (angleValue * 180 / Math.PI).ToString
                End If

            End Using
        End Using
        Me.Show()
    End Sub

    ''' <summary>
    ''' Uses the same checks as CommandButton5, then replaces the preview. The old preview is
    ''' removed, the points are reset from curspline, and WindowLayout.BatchBuildCommand draws a new
    ''' one and returns its id.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '-----------------------------------------------------------------------
        'Event handle that create the new contour line with the option defined.
        'Input:      Click event in button.
        'Output:     Preview of the new contour.
        '-----------------------------------------------------------------------

        If (txtXmlArea.Text.Trim = "") OrElse Not IsNumeric(NetworkToken.ChangeMethod(txtXmlArea.Text)) Then
            MessageBox.Show(SolutionStream.BatchBuildCommand(29833))
            Exit Sub
        ElseIf Convert.ToDouble(NetworkToken.ChangeMethod(txtXmlArea.Text)) = 0 Then
            Dim msgResult = MessageBox.Show(SolutionStream.BatchBuildCommand(29890))
            Exit Sub
        End If

        ApplyAngulo = False
        If Panel1.Enabled = True Then
            If CheckBox1.Checked Then

                If Not (ViewStack.BatchBuildCommand(txtAngle.Text)) Then
                    MessageBox.Show(SolutionStream.BatchBuildCommand(29983))
                    Exit Sub
                End If
                ApplyAngulo = True
                Angulo = Math.PI * Convert.ToDouble(NetworkToken.ChangeMethod(txtAngle.Text)) / 180
            End If
        End If
        Dim theResult As Object = FuncForGroup.RemoveObjects(Nothing, curPolyline)
        CurParcel.AllPoints = New List(Of MyPoint3d)(curspline)
        curPolyline = WindowLayout.BatchBuildCommand(Me, False)
        Dim crrDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim ThisEditor As Editor = crrDocument.Editor

        Using DeviceEditor.BatchBuildCommand(Me)

            ' AllowNone lets Enter end the prompt, and AllowArbitraryInput accepts typed text, so
            ' any reply hands control back to the form.
            Dim refPinpoint = New PromptPointOptions(MenuSettings.userData + SolutionStream.BatchBuildCommand(28710))
            refPinpoint.AllowNone = True
            refPinpoint.AllowArbitraryInput = True
            Dim resPinpoint As PromptPointResult = ThisEditor.GetPoint(refPinpoint)

        End Using

        ' CurParcel.AllPoints is reset again, so it matches the evaluated contour whatever the
        ' preview step did with it.
        CurParcel.AllPoints = New List(Of MyPoint3d)(curspline)
        Me.Show()

    End Sub

End Class
End Namespace
