' A Windows Forms dialog that works on one outline polyline chosen in the active drawing, showing
' its area, collecting picked outline vertices and angles, and putting up temporary area labels.
' CommandButton2 must run first: it fills curveIds and outline, fills the two area boxes and
' enables the other buttons. Button1 fills pickedIndices through SelectPoints, and Button2 and
' CommandButton5 refuse to act until it holds at least three indices. The area, count and part
' boxes are kept in step by RecalculateSlope and AreaTextChanged, which share the me_change flag.
' Each drawing prompt runs inside Editor.StartUserInteraction(Me).
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput

Partial Public Class frmContourParcelCut

    ''' <summary>
    ''' Only item 0 of curveIds is read anywhere below, as the outline curve; labelIds holds the ids
    ''' returned by WindowStream.NavigateReference in Button2 and is handed to
    ''' WindowFactory.NavigateReference and cleared before each new selection and on close.
    ''' </summary>
    Private curveIds As New List(Of ObjectId)              ' storage lists
    Private labelIds As New List(Of ObjectId)

    ''' <summary>
    ''' Replaced by a fresh OutlineSettings on every selection; its pathPosition holds the selected
    ''' curve's ObjectId, cast back by UnhighlightCurve, SelectPoints, SelectPointsOnPolyline and
    ''' Button2, so those need CommandButton2 to have found a curve.
    ''' </summary>
    Friend outline As New OutlineSettings
    ''' <summary>
    ''' Positions in outline.ModelComponent; fewer than three is treated as no pick by Button1,
    ''' Button2 and CommandButton5.
    ''' </summary>
    Friend pickedIndices As New List(Of Integer)
    ''' <summary>
    ''' Set while one text handler writes to another box, so the TextChanged raised by that write
    ''' returns at once instead of writing back.
    ''' </summary>
    Private me_change As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FormInvoker_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Closes with DialogResult None after passing labelIds to WindowFactory.NavigateReference, the
    ''' same exit as CommandButton5 but without the three-point check.
    ''' </summary>
    Private Sub CommandButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton4.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.None
        Dim result As Object = WindowFactory.NavigateReference(labelIds, Nothing)
        labelIds.Clear()
        Me.Close()

    End Sub

    Private Sub CommandButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton2.Click

        Dim result As Object = WindowFactory.NavigateReference(labelIds, Nothing)
        labelIds.Clear()

        Using ui As EditorUserInteraction = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(Me)
            ' Clearing and disabling first means a selection that returns nothing leaves no stale
            ' ids or picks and no active buttons.
            curveIds.Clear()
            pickedIndices.Clear()
            Button1.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            CommandButton5.Enabled = False
            Button2.Enabled = False

            ' curveIds is passed in and its count is tested next, so this call is what fills it.
            MethodLoader.CloseToolbox(curveIds)

            ' Return leaves the whole Sub, so Me.Activate below is skipped on an empty selection
            ' and the buttons stay disabled.
            If curveIds.Count = 0 Then
                outline = New OutlineSettings
                Return
            End If

            Button3.Enabled = True
            Button1.Enabled = True
            CommandButton5.Enabled = True
            Button2.Enabled = True
            Button4.Enabled = True

            Dim folder As String = CStr(AddinManager.ep(0))
            Dim exists As Boolean = WindowFactory.AddGroup(folder)
            AddinManager.acd()

            Dim dl As List(Of ConfigStream)                       ' data table
            ' Each record gets its list position in g and is written back with dl.Item(i) = hu, so
            ' the numbering holds whether ConfigStream is a class or a structure.
            dl = DatabaseStack.NavigateReference(curveIds.Item(0), "", False, 0)
            For i As Integer = 0 To dl.Count - 1
                Dim hu As ConfigStream = dl.Item(i)
                hu.g = i
                dl.Item(i) = hu
            Next

            outline = New OutlineSettings
            outline.ModelComponent = dl
            Dim ao As Integer = 0
            ' Leaves each g equal to its list position, the numbers already set above;
            ' SelectPoints later reads g to map picks back to outline positions.
            For Each element As ConfigStream In outline.ModelComponent
                element.g = ao
                ao += 1
            Next

            Dim al As List(Of Object)
            al = FunctionLayout.GetTableLayout("Model_Site", curveIds.Item(0), Nothing, Nothing)

            ' The first returned value, converted by SolutionScope.CloseToolbox, fills
            ' txtCurArea1; an empty list gives "0", which the radio choice below treats as no
            ' value.
            If al.Count > 0 Then
                txtCurArea1.Text = SolutionScope.CloseToolbox(al.Item(0))
            Else
                txtCurArea1.Text = "0"
            End If

            Dim zx As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim db As Teigha.DatabaseServices.Database = zx.Database
            Dim bw As Editor = zx.Editor
            Dim yk As Polyline
            ' The id is cast to Polyline, so any other entity type throws InvalidCastException
            ' here; the transaction only reads and is disposed without Commit.
            Using yc As Transaction = db.TransactionManager.StartTransaction()
                yk = CType(yc.GetObject(curveIds.Item(0), OpenMode.ForRead), Polyline)
                Dim area As Double = yk.Area
                txtCurArea2.Text = CStr(area)
            End Using

            ' txtCurArea1 wins when it holds anything other than "" or "0"; otherwise the
            ' Polyline.Area in txtCurArea2 becomes the source for RecalculateSlope.
            If txtCurArea1.Text <> "" And txtCurArea1.Text <> "0" Then
                rbtCurArea1.Checked = True
            Else
                rbtCurArea2.Checked = True
            End If

            ' Passing TextBox1 as sender takes the branch that recomputes txtXmlArea from the
            ' chosen area and the current count.
            RecalculateSlope(TextBox1, EventArgs.Empty)

            outline.pathPosition = curveIds.Item(0)
        End Using

        Me.Activate()

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click

        Dim md As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim wz As Teigha.DatabaseServices.Database = md.Database
        Dim jf As Editor = md.Editor

        Using ui As EditorUserInteraction = jf.StartUserInteraction(Me)
            Using yc As Transaction = wz.TransactionManager.StartTransaction()
                ' The angle comes back in radians and is shown in degrees, so π/2 becomes 90; a
                ' cancelled prompt leaves txtAngleParall unchanged.
                Dim op As New PromptAngleOptions(CStr(DatabaseStack.pathPosition & "Angle: "))
                op.AllowNone = False
                Dim tl As PromptDoubleResult = jf.GetAngle(op)
                If tl.Status = PromptStatus.OK Then
                    Dim ow As Double = tl.Value
                    Dim degrees As Double = ow * 180 / Math.PI
                    txtAngleParall.Text = CStr(degrees)
                End If
            End Using
        End Using

        Me.Activate()

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click

        pickedIndices.Clear()
        Dim nx As Integer = SelectPoints()
        ' Fewer than three picks count as none: the list is emptied, so Button2 and CommandButton5
        ' still refuse to run.
        If pickedIndices.Count < 3 Then
            Label2.Text = "dA/b"
            pickedIndices.Clear()
        Else
            Label2.Text = "Points: " & CStr(pickedIndices.Count)
        End If
        Me.Activate()

    End Sub

    ''' <summary>
    ''' Undoes the Highlight set in SelectPoints and SelectPointsOnPolyline on the curve stored in
    ''' outline.pathPosition.
    ''' </summary>
    Private Sub UnhighlightCurve()
        Dim md As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim wz As Teigha.DatabaseServices.Database = md.Database
        Dim bw As Editor = md.Editor

        Using yc As Transaction = wz.TransactionManager.StartTransaction()
            Dim qr As Entity = CType(yc.GetObject(CType(outline.pathPosition, ObjectId), OpenMode.ForRead), Entity)
            qr.Unhighlight()
            yc.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Opens the entity for write and erases it; SelectPointsOnPolyline uses it to remove its
    ''' temporary polyline.
    ''' </summary>
    Private Sub EraseEntity(ByVal pl As ObjectId)

        Dim md As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim wz As Teigha.DatabaseServices.Database = md.Database
        Dim bw As Editor = md.Editor

        Using yc As Transaction = wz.TransactionManager.StartTransaction()
            Dim qr As Entity = CType(yc.GetObject(pl, OpenMode.ForWrite), Entity)
            qr.Erase()
            yc.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Zooms to the outline, highlights it, then prompts until a picked point maps to an outline
    ''' vertex, builds the ring of vertices from there and lets AssemblyTable choose how many
    ''' follow; the result goes into pickedIndices as positions in outline.ModelComponent.
    ''' </summary>
    Private Function SelectPoints() As Integer

        Dim nx As Integer
        Dim md As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim wz As Teigha.DatabaseServices.Database = md.Database
        Dim bw As Editor = md.Editor
        nx = 0

        Using ui As EditorUserInteraction = bw.StartUserInteraction(Me)
            Dim dx, dy As Double
            Dim minV(2) As Double
            Dim maxV(2) As Double
            minV(0) = Double.MaxValue
            minV(1) = Double.MaxValue
            minV(2) = Double.MaxValue
            maxV(0) = Double.MinValue
            maxV(1) = Double.MinValue
            maxV(2) = Double.MinValue

            For i As Integer = 0 To outline.ModelComponent.Count - 1
                dx = outline.ModelComponent.Item(i).pathPosition
                dy = outline.ModelComponent.Item(i).uriCache
                ConfigList.CloseToolbox(minV, maxV, dx, dy)
                ' Index 0 is X and index 1 is Y; the first vertex seeds both bounds and later
                ' vertices only widen them.
                If i = 0 Then
                    minV(0) = dx
                    maxV(0) = dx
                    minV(1) = dy
                    maxV(1) = dy
                Else
                    If dx < minV(0) Then minV(0) = dx
                    If dy < minV(1) Then minV(1) = dy
                    If dx > maxV(0) Then maxV(0) = dx
                    If dy > maxV(1) Then maxV(1) = dy
                End If
            Next

            ' Bounds grow by 1% of the span on each side, then the zoom window adds 10% of the
            ' grown span: X from 0 to 100 becomes -1 to 101 and the window runs from -11.2 to
            ' 112.2.
            dx = (maxV(0) - minV(0)) / 100
            dy = (maxV(1) - minV(1)) / 100
            maxV(0) = maxV(0) + dx
            maxV(1) = maxV(1) + dy
            minV(0) = minV(0) - dx
            minV(1) = minV(1) - dy

            Dim hy As Double = Math.Abs(maxV(0) - minV(0)) / 10
            Dim hz As Double = Math.Abs(maxV(1) - minV(1)) / 10

            DriveLayout.ZoomWindow(maxV(0) + hy, minV(0) - hy, maxV(1) + hz, minV(1) - hz)

            ' Scales with the grown width and is passed to AssemblyTable: a width of 102 gives 18
            ' + 0.816 × 7.2 = 23.8752.
            Dim rs As Double = 0.0#
            Dim kx As Double = maxV(0) - minV(0)
            Dim gf As Double = kx / 125
            rs = 18 + gf * 7.2

            Dim result As DialogResult
            result = MessageBox.Show("Pick the points of the slope in order.", "Slope", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
            ' Cancelling returns 0 before anything is highlighted, with pickedIndices still empty
            ' from Button1.
            If result <> System.Windows.Forms.DialogResult.OK Then
                Return nx
            End If

            Using bb3 As Transaction = wz.TransactionManager.StartTransaction()
                Dim qr As Entity = CType(bb3.GetObject(CType(outline.pathPosition, ObjectId), OpenMode.ForRead), Entity)
                qr.Highlight()
                bb3.Commit()
            End Using

            Do
                ' Any status other than OK, including Esc, ends the loop; the highlight is still
                ' removed below.
                Dim qs As New PromptPointOptions(CStr(DatabaseStack.pathPosition & "Point " & CStr(pickedIndices.Count + 1) & ": "))
                qs.AllowNone = False
                Dim qres As PromptPointResult = bw.GetPoint(qs)
                If qres.Status <> PromptStatus.OK Then
                    Exit Do
                End If

                Dim ay As Point3d = qres.Value
                Dim qe As New ConfigStream With {.pathPosition = ay.X, .uriCache = ay.Y}
                ' A result of -1 is handled as a point off the outline; any other value is used as
                ' a position in outline.ModelComponent.
                nx = CInt(AddinManager.ee.NavigateReference(outline.ModelComponent, qe))
                Dim accept As Boolean = True

                If nx = -1 Then
                    Dim answer As DialogResult = MessageBox.Show(CStr("The point is not on the outline." & (DatabaseStack.pathPosition & "Try again?")), "Slope", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer <> System.Windows.Forms.DialogResult.Yes Then
                        Exit Do
                    End If
                Else
                    If Not accept Then
                        Exit Do
                    End If

                    ' Rotates the records so the picked vertex comes first: with five vertices and
                    ' nx = 3 the order is 3, 4, 0, 1, 2.
                    Dim ordered As New List(Of ConfigStream)
                    For k As Integer = nx To outline.ModelComponent.Count - 1
                        ordered.Add(outline.ModelComponent.Item(k))
                    Next
                    For k As Integer = 0 To nx - 1
                        ordered.Add(outline.ModelComponent.Item(k))
                    Next

                    Dim last As ConfigStream = ordered.Item(ordered.Count - 1)
                    ' The sign of the value returned for the last, first and second records
                    ' decides whether the ring is reversed.
                    Dim orientation As Double = DatabaseDictionary.NavigateReference(last.pathPosition, ordered.Item(ordered.Count - 1).uriCache, _
                            ordered.Item(0).pathPosition, ordered.Item(0).uriCache, ordered.Item(1).pathPosition, ordered.Item(1).uriCache)
                    ' Appending the first record closes the ring, 3, 4, 0, 1, 2, 3, so the picked
                    ' vertex is at both ends and stays there after any Reverse.
                    ordered.Add(ordered.Item(0))
                    If orientation < 0 Then
                        ordered.Reverse()
                    End If

                    Dim pline As New Polyline
                    Dim table As AssemblyTable = Nothing
                    Dim status As PromptStatus
                    ' The list is reversed on every pass before AssemblyTable is built, so a
                    ' Keyword status flips the direction and retries with pickedIndices emptied;
                    ' any other status ends the retry loop.
                    Do
                        ordered.Reverse()
                        table = New AssemblyTable(pline, ordered, rs)
                        status = table.NavigateReference()
                        If status <> PromptStatus.Keyword Then
                            Exit Do
                        End If
                        pickedIndices.Clear()
                    Loop

                    ' table.gg of -1 returns to a new start point; equal to the vertex count it
                    ' takes every position 0 to n-1; otherwise it takes the g of records 0 through
                    ' gg, so 2 over the ring 3, 2, 1, 0, 4, 3 adds 3, 2 and 1.
                    If status = PromptStatus.OK Then
                        If table.gg = -1 Then
                            Continue Do
                        End If
                        If table.gg = outline.ModelComponent.Count Then
                            For k As Integer = 0 To outline.ModelComponent.Count - 1
                                pickedIndices.Add(k)
                            Next
                            Exit Do
                        End If
                        For k As Integer = 0 To table.gg
                            pickedIndices.Add(ordered.Item(k).g)
                        Next
                        Exit Do
                    End If

                    ' Any status other than OK or Keyword clears the picks and ends, so Button1
                    ' then reports no selection.
                    pickedIndices.Clear()
                    Exit Do
                End If
            Loop

            UnhighlightCurve()
        End Using

        HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.Regen()
        ' Returns the position found for the last picked point, or 0 when cancelled at the message
        ' box.
        Return nx

    End Function

    ''' <summary>
    ''' Same zoom and highlight as SelectPoints, but every vertex is picked one at a time, each next
    ''' to the previous, while a temporary polyline in colour 200 traces the picks; it ends on a
    ''' non-OK prompt, a declined retry or once every vertex is picked.
    ''' </summary>
    Private Function SelectPointsOnPolyline() As Integer

        Dim nx As Integer
        Dim md As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim wz As Teigha.DatabaseServices.Database = md.Database
        Dim bw As Editor = md.Editor
        nx = 0

        Using ui As EditorUserInteraction = bw.StartUserInteraction(Me)
            Dim dx, dy As Double
            Dim minV(2) As Double
            Dim maxV(2) As Double
            minV(0) = Double.MaxValue
            minV(1) = Double.MaxValue
            minV(2) = Double.MaxValue
            maxV(0) = Double.MinValue
            maxV(1) = Double.MinValue
            maxV(2) = Double.MinValue

            For i As Integer = 0 To outline.ModelComponent.Count - 1
                dx = outline.ModelComponent.Item(i).pathPosition
                dy = outline.ModelComponent.Item(i).uriCache
                ConfigList.CloseToolbox(minV, maxV, dx, dy)
                If i = 0 Then
                    minV(0) = dx
                    maxV(0) = dx
                    minV(1) = dy
                    maxV(1) = dy
                Else
                    If dx < minV(0) Then minV(0) = dx
                    If dy < minV(1) Then minV(1) = dy
                    If dx > maxV(0) Then maxV(0) = dx
                    If dy > maxV(1) Then maxV(1) = dy
                End If
            Next
            dx = (maxV(0) - minV(0)) / 100
            dy = (maxV(1) - minV(1)) / 100
            maxV(0) = maxV(0) + dx
            maxV(1) = maxV(1) + dy
            minV(0) = minV(0) - dx
            minV(1) = minV(1) - dy

            Dim hy As Double = Math.Abs(maxV(0) - minV(0)) / 10
            Dim hz As Double = Math.Abs(maxV(1) - minV(1)) / 10

            DriveLayout.ZoomWindow(maxV(0) + hy, minV(0) - hy, maxV(1) + hz, minV(1) - hz)

            Dim result As DialogResult
            result = MessageBox.Show("Pick the points of the slope in order.", "Slope", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
            If result <> System.Windows.Forms.DialogResult.OK Then
                Return nx
            End If

            ' Added to model space so later transactions can reopen it by ObjectId; EraseEntity
            ' removes it at the end.
            Dim gh As New Polyline
            gh.ColorIndex = 200

            Using bb3 As Transaction = wz.TransactionManager.StartTransaction()
                Dim qr3 As BlockTable = CType(bb3.GetObject(wz.BlockTableId, OpenMode.ForRead), BlockTable)
                Dim qr4 As BlockTableRecord = CType(bb3.GetObject(qr3(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                Dim lj As ObjectId = qr4.AppendEntity(gh)
                bb3.AddNewlyCreatedDBObject(gh, True)
                Dim qr As Entity = CType(bb3.GetObject(CType(outline.pathPosition, ObjectId), OpenMode.ForRead), Entity)
                qr.Highlight()
                bb3.Commit()
            End Using

            Dim bb As New List(Of Integer)
            ' Only the first prompt has no base point; each accepted pick becomes the base of the
            ' next prompt's rubber band.
            Dim qs As New PromptPointOptions("Point " & CStr(pickedIndices.Count + 1) & ": ")
            qs.AllowNone = False
            Dim qres As PromptPointResult = bw.GetPoint(qs)
            Dim started As Boolean = False

            While qres.Status = PromptStatus.OK
                Dim ay As Point3d = qres.Value
                Dim qe As New ConfigStream With {.pathPosition = ay.X, .uriCache = ay.Y}
                nx = CInt(AddinManager.ee.NavigateReference(outline.ModelComponent, qe))
                Dim accept As Boolean = True

                If nx = -1 Then
                    Dim answer As DialogResult = MessageBox.Show(CStr("The point is not on the outline." & (DatabaseStack.pathPosition & "Try again?")), "Slope", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer <> System.Windows.Forms.DialogResult.Yes Then
                        Exit While
                    End If
                    accept = False
                ElseIf started Then
                    ' The first accepted pick only sets started; later picks are rejected when
                    ' already in bb or not next to the last one.
                    If bb.Contains(nx) Then
                        Dim answer As DialogResult = MessageBox.Show(CStr("The point was already picked." & (DatabaseStack.pathPosition & "Try again?")), "Slope", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If answer <> System.Windows.Forms.DialogResult.Yes Then
                            Exit While
                        End If
                        accept = False
                    ElseIf Not ((bb.Item(bb.Count - 1) = 0 And nx = outline.ModelComponent.Count - 1) OrElse _
                            (bb.Item(bb.Count - 1) = outline.ModelComponent.Count - 1 And nx = 0)) _
                            AndAlso Math.Abs(bb.Item(bb.Count - 1) - nx) <> 1 Then
                        ' Reached when nx is neither one step from the last pick nor the wrap
                        ' between the last position and 0: with six vertices, 5 after 0 passes, 3
                        ' after 1 does not.
                        Dim answer As DialogResult = MessageBox.Show(CStr("The point is not next to the previous one." & (DatabaseStack.pathPosition & "Try again?")), "Slope", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If answer <> System.Windows.Forms.DialogResult.Yes Then
                            Exit While
                        End If
                        accept = False
                    End If
                Else
                    started = True
                End If

                If accept Then
                    Using yc As Transaction = wz.TransactionManager.StartTransaction()
                        Dim pl As Polyline = CType(yc.GetObject(gh.ObjectId, OpenMode.ForWrite), Polyline)
                        ' Each accepted point adds two vertices at the same place to the trace.
                        pl.AddVertexAt(pl.NumberOfVertices, New Point2d(ay.X, ay.Y), 0, 0, 0)
                        pl.AddVertexAt(pl.NumberOfVertices, New Point2d(ay.X, ay.Y), 0, 0, 0)
                        yc.Commit()
                    End Using
                    Using yc As Transaction = wz.TransactionManager.StartTransaction()
                        Dim pl As Polyline = CType(yc.GetObject(gh.ObjectId, OpenMode.ForWrite), Polyline)
                        ' Builds AssemblyTable on the reopened trace with the outline records and
                        ' 0 where SelectPoints passes its computed size.
                        Dim table As New AssemblyTable(pl, outline.ModelComponent, 0)
                        Dim status As PromptStatus = table.NavigateReference()
                        yc.Commit()
                    End Using
                    bb.Add(nx)
                    pickedIndices.Add(nx)
                    qs.BasePoint = qres.Value
                    qs.UseBasePoint = True
                End If

                ' The loop ends once every vertex position has been picked: four distinct picks on
                ' a four-vertex outline.
                bb = bb.Distinct().ToList()
                If bb.Count = outline.ModelComponent.Count Then
                    Exit While
                End If

                qs.Message = "Point " & CStr(pickedIndices.Count + 1) & ": "
                qres = bw.GetPoint(qs)
            End While

            ' Runs on every exit from the loop, so the highlight and the temporary polyline are
            ' always removed before Regen.
            UnhighlightCurve()
            EraseEntity(gh.ObjectId)
        End Using

        HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.Regen()
        Return nx

    End Function

    Private Sub CommandButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton5.Click

        ' Needs the same three-pick minimum as Button2 before closing with DialogResult None.
        If pickedIndices.Count < 3 Then
            Dim tl As DialogResult
            tl = MessageBox.Show("Pick at least three points first.")
            Return
        End If

        Dim result As Object = WindowFactory.NavigateReference(labelIds, Nothing)
        labelIds.Clear()

        Me.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Close()

    End Sub

    Private Sub NumericKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCurArea2.KeyPress, txtCurArea1.KeyPress, _
            txtAngleParall.KeyPress, txtXmlArea.KeyPress, txtDistance.KeyPress, txtAngle2.KeyPress

        e.Handled = True
        ' Only digits, backspace (ChrW(8)), '.' and ',' get through; KeyPress does not see pasted
        ' text, so the readers of these boxes still test IsNumeric.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = ChrW(46) Or CStr(e.KeyChar) = CStr(Chr(44)) Then e.Handled = False

    End Sub

    Private Sub DigitKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox1.KeyPress

        e.Handled = True
        ' The count box lets through only digits and ',', and every other key, backspace included,
        ' is suppressed.
        If Char.IsDigit(e.KeyChar) Or CStr(e.KeyChar) = CStr(Chr(44)) Then e.Handled = False

    End Sub

    ''' <summary>
    ''' Links the area, TextBox1 and txtXmlArea. Editing txtXmlArea sets TextBox1 to the whole
    ''' parts of area / txtXmlArea. Editing TextBox1 sets txtXmlArea = area / TextBox1, unless CheckBox1 is checked.
    ''' </summary>
    Private Sub RecalculateSlope(ByVal sender As Object, ByVal e As EventArgs) Handles txtXmlArea.TextChanged, TextBox1.TextChanged

        ' A write to TextBox1 or txtXmlArea below raises this handler again; me_change makes that
        ' nested call do nothing.
        If Not me_change Then
            me_change = True

            ' The area comes from the box chosen by the radio buttons; a non-numeric area leaves
            ' 0.05, which passes the 0.003 test, so a count of 5 then gives a part of 0.01.
            Dim ao As Double = 0.05
            If rbtCurArea1.Checked Then
                If IsNumeric(txtCurArea1.Text) Then ao = CDbl(AddinManager.PublishBuilder(txtCurArea1.Text))
            ElseIf IsNumeric(txtCurArea2.Text) Then
                ao = CDbl(AddinManager.PublishBuilder(txtCurArea2.Text))
            End If

            If ao > 0.003 Then
                If sender Is txtXmlArea Then
                    If IsNumeric(txtXmlArea.Text) Then
                        ' The count is the number of whole parts that fit, on the values as typed:
                        ' an area of 125.6 and a part of 5 give 25, and a part of 25.2 gives 4.
                        Dim dv As Double = CDbl(AddinManager.EnableControl(txtXmlArea.Text))
                        ' A part of 0 is skipped: Floor(ao / 0) is infinite and CLng would throw
                        ' OverflowException.
                        If dv <> 0 Then
                            Dim an As Long = CLng(Math.Floor(ao / dv))
                            TextBox1.Text = CStr(an)
                        End If
                    End If
                ElseIf Not CheckBox1.Checked Then
                    If IsNumeric(TextBox1.Text) Then
                        ' Area divided by count: 125.6 with a count of 4 writes 31.4 to
                        ' txtXmlArea.
                        Dim am As Double = ao / CDbl(AddinManager.EnableControl(TextBox1.Text))
                        txtXmlArea.Text = CStr(am)
                    End If
                End If
            End If

            me_change = False
        End If

    End Sub

    Private Sub AreaTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCurArea2.TextChanged, txtCurArea1.TextChanged

        ' Also raised when CommandButton2 fills the area boxes, which happens before it sets the
        ' radio buttons.
        Dim ab As TextBox
        ab = CType(sender, TextBox)

        If Not CheckBox1.Checked AndAlso IsNumeric(ab.Text) Then
            If IsNumeric(TextBox1.Text) Then
                ' me_change stops RecalculateSlope, raised by the txtXmlArea write, from rewriting
                ' TextBox1. This path divides the box that changed, whichever radio button is set,
                ' and only while CheckBox1 is unchecked, as in RecalculateSlope.
                me_change = True
                ' An area of 200 with a count of 8 writes 25.
                Dim am As Double = CDbl(AddinManager.EnableControl(ab.Text)) / CDbl(AddinManager.EnableControl(TextBox1.Text))
                txtXmlArea.Text = CStr(am)
                me_change = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Toggling CheckBox1 recomputes nothing; its state is read only the next time RecalculateSlope
    ''' or AreaTextChanged runs.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click

        Dim md As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim wz As Teigha.DatabaseServices.Database = md.Database
        Dim bw As Editor = md.Editor

        If pickedIndices.Count < 3 Then
            Dim tl As DialogResult
            tl = MessageBox.Show("Pick at least three points first.")
            Return
        End If

        Dim result As Object = WindowFactory.NavigateReference(labelIds, Nothing)
        labelIds.Clear()

        ' Previous labels are handed to WindowFactory.NavigateReference first, then labelIds is
        ' replaced by the ids from WindowStream.NavigateReference, each opened below as a
        ' Polyline.
        labelIds = WindowStream.NavigateReference(Me)

        Dim pl As New List(Of ObjectId)

        Using yc As Transaction = wz.TransactionManager.StartTransaction()
            Try
                Dim yk As Polyline = CType(yc.GetObject(CType(outline.pathPosition, ObjectId), OpenMode.ForRead), Polyline)
                ' Text height is 1/100 of the outline's height, so a 250-unit tall outline gives
                ' 2.5.
                Dim tg As Double = (yk.GeometricExtents.MaxPoint.Y - yk.GeometricExtents.MinPoint.Y) / 100

                For ih As Integer = 0 To labelIds.Count - 1

                    Dim kx As ObjectId = labelIds.Item(ih)
                    Dim hp As Polyline = CType(yc.GetObject(kx, OpenMode.ForRead), Polyline)
                    Dim bct As Extents3d = hp.GeometricExtents

                    Dim bx As BlockTable = CType(yc.GetObject(wz.BlockTableId, OpenMode.ForRead), BlockTable)
                    Dim bz As BlockTableRecord = CType(yc.GetObject(bx(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)

                    Dim gt As New MText
                    gt.SetDatabaseDefaults()
                    ' Centred on the part's extents box: extents from (0,0) to (10,20) place the
                    ' text at (5,10).
                    gt.Location = New Point3d((bct.MaxPoint.X - bct.MinPoint.X) / 2 + bct.MinPoint.X, _
                                              (bct.MaxPoint.Y - bct.MinPoint.Y) / 2 + bct.MinPoint.Y, 0)
                    gt.TextHeight = tg
                    ' The area is shown with two decimals, so 12.345 becomes "A = 12.35".
                    gt.Contents = "A = " & hp.Area.ToString("0.00")
                    gt.BackgroundFill = True
                    gt.Attachment = AttachmentPoint.MiddleCenter

                    Dim du As ObjectId = bz.AppendEntity(gt)
                    yc.AddNewlyCreatedDBObject(gt, True)
                    pl.Add(gt.ObjectId)

                Next

            Catch sl As Exception
            End Try

            ' Exceptions in the loop are caught and ignored, and the commit still runs, so labels
            ' created before a failure are kept.
            yc.Commit()
        End Using

        ' The pick only pauses so the labels can be seen; its result is not read.
        Using ui As EditorUserInteraction = bw.StartUserInteraction(Me)
            Dim dm As New PromptPointOptions(CStr(DatabaseStack.pathPosition & "Pick a point to continue: "))
            dm.AllowNone = False
            dm.UseBasePoint = False
            Dim dr As PromptPointResult = bw.GetPoint(dm)
        End Using

        ' The ids of the MText labels made above go to the same WindowFactory.NavigateReference
        ' call used on labelIds.
        Dim erased As Object = WindowFactory.NavigateReference(pl, Nothing)

        HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.Regen()
        Me.Activate()

    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click

        Dim md As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim wz As Teigha.DatabaseServices.Database = md.Database
        Dim bw As Editor = md.Editor

        Using ui As EditorUserInteraction = bw.StartUserInteraction(Me)
            Using yc As Transaction = wz.TransactionManager.StartTransaction()
                ' Radians are shown in degrees in txtAngle2, so 0.785398 becomes about 45; a
                ' cancelled prompt leaves the box as it was.
                Dim zm As New PromptAngleOptions(CStr("Angle: " & DatabaseStack.pathPosition))
                zm.AllowNone = False
                Dim angleResult As PromptDoubleResult = bw.GetAngle(zm)
                If angleResult.Status = PromptStatus.OK Then
                    Dim xa As Double = angleResult.Value
                    Dim degrees As Double = xa * 180 / Math.PI
                    txtAngle2.Text = CStr(degrees)
                End If
            End Using
        End Using

        Me.Activate()

    End Sub


#Region "Polyline jig"

    ''' <summary>
    ''' Jig for a polyline whose first vertex stays at the picked start point while the trailing
    ''' vertex follows the cursor.
    ''' </summary>
    Private Class PolylineJig
        Inherits EntityJig
        ''' <summary>
        ''' points holds the confirmed points in pick order; currentPoint is the last cursor
        ''' position from Sampler.
        ''' </summary>
        Private points As Point3dCollection = New Point3dCollection()
        Private currentPoint As Point3d

        Public Sub New()
            MyBase.New(New Polyline())
            Dim cl As Polyline = CType(Me.Entity, Polyline)
            cl.SetDatabaseDefaults()
            cl.ColorIndex = 22
            ' The placeholder vertex at (-0.5,-0.5) is both first and last, so Update moves it to
            ' the cursor until the first point is confirmed.
            cl.AddVertexAt(0, New Point2d(-0.5, -0.5), 0, 0, 0)
        End Sub

        ''' <summary>
        ''' Vertex 0 is kept at the start point and the last vertex follows the cursor, so only the
        ''' trailing vertex moves.
        ''' </summary>
        Protected Overrides Function Update() As Boolean
            Dim cl As Polyline = CType(Me.Entity, Polyline)
            If points.Count > 0 Then cl.SetPointAt(0, New Point2d(points.Item(0).X, points.Item(0).Y))
            ' After two AddVertex calls there are three vertices: vertex 0 pinned at the first
            ' point, vertex 1 left where the cursor was when it was confirmed, vertex 2 following
            ' the cursor.
            cl.SetPointAt(cl.NumberOfVertices - 1, New Point2d(currentPoint.X, currentPoint.Y))
            Return True
        End Function

        Public Sub AddVertex()
            ' Confirms the cursor position and adds a new trailing placeholder, which the next
            ' Update moves to the cursor.
            points.Add(currentPoint)
            Dim cl As Polyline = CType(Me.Entity, Polyline)
            cl.AddVertexAt(cl.NumberOfVertices, New Point2d(-0.5, -0.5), 0, 0, 0)
        End Sub

        Public Sub RemoveLastVertex()
            Dim cl As Polyline = CType(Me.Entity, Polyline)
            ' With n confirmed points there are n + 1 vertices, so index points.Count is the
            ' trailing cursor vertex; points itself is not shortened.
            cl.RemoveVertexAt(points.Count)
        End Sub

        ''' <summary>
        ''' Returns the jig's in-memory polyline; nothing in this class adds it to the database.
        ''' </summary>
        Public Function GetEntity() As Teigha.DatabaseServices.Entity
            Return Me.Entity
        End Function

        Protected Overrides Function Sampler(ByVal prompts As JigPrompts) As SamplerStatus
            Dim qo As New JigPromptPointOptions()
            qo.UserInputControls = UserInputControls.Accept3dCoordinates
            ' The first prompt has no base point; later prompts rubber-band from the last
            ' confirmed point.
            If points.Count = 0 Then
                qo.Message = "Start point: "
            ElseIf points.Count > 0 Then
                qo.BasePoint = points.Item(points.Count - 1)
                qo.UseBasePoint = True
                qo.Message = "Next point: "
            Else
                Return SamplerStatus.Cancel
            End If
            Dim qres As PromptPointResult = prompts.AcquirePoint(qo)
            ' An unchanged position returns NoChange so Update is not called; a non-OK status
            ' cancels the jig.
            If currentPoint = qres.Value Then
                Return SamplerStatus.NoChange
            ElseIf qres.Status = PromptStatus.OK Then
                currentPoint = qres.Value
                Return SamplerStatus.OK
            Else
                Return SamplerStatus.Cancel
            End If
        End Function

    End Class

#End Region

End Class
