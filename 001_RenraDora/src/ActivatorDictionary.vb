' Drives a dialog that divides a closed boundary polyline in the active AutoCAD drawing into
' parts. Picking a boundary loads its numbered vertices into SymbolSet, stores its ObjectId in
' SymbolSet.uriDisposed and reads two candidate areas. The count and spacing boxes are then kept
' consistent with the chosen area. The user picks an order of boundary vertices on screen into
' SymbolIDs, and the preview and OK buttons refuse to run until that list is non-empty. Preview
' partitions from CreatePartitions are tracked in y and erased when the boundary is re-picked, the
' form is cancelled or it is confirmed.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports AcadApplication = Autodesk.AutoCAD.ApplicationServices.Application

Partial Public Class ActivatorDictionary

#Region " Variables Declarations "

    ''' <summary>
    ''' Only runs the designer's initialization; no drawing state is read until a boundary is
    ''' picked.
    ''' </summary>
    Public Sub New()

        ' 此调用是由窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    ''' <summary>
    ''' Receives the ObjectIds filled in by PcitureType.DetachTreeNode when a boundary is picked;
    ''' only its first entry is used afterwards, as the boundary polyline.
    ''' </summary>
    Dim x As New List(Of ObjectId)
    ''' <summary>
    ''' ObjectIds of the preview entities returned by CreatePartitions. Each button that restarts or
    ''' leaves the flow erases them through EraseEntities and clears the list, so no preview
    ''' outlives the next step.
    ''' </summary>
    Dim y As New List(Of ObjectId)
    ''' <summary>
    ''' Holds the renumbered boundary vertices and, in uriDisposed, the boundary ObjectId. A fresh
    ''' instance is made on every pick, so vertices of an earlier boundary are never mixed in.
    ''' </summary>
    Friend SymbolSet As New StubTable
    ''' <summary>
    ''' Vertex order chosen by the user, as indices into SymbolSet.FreeView(). Being Friend, it can
    ''' be read by other code in the same assembly after the dialog closes.
    ''' </summary>
    Friend SymbolIDs As New List(Of Integer)
    ''' <summary>
    ''' Re-entrancy guard. Writing TextBox1 or txtXmlArea from code fires DivisionTextChanged again,
    ''' and this flag makes that nested call do nothing.
    ''' </summary>
    Private isUpdating As Boolean = False
#End Region

#Region " Form Procedures "

    ''' <summary>
    ''' Setting SelectedIndex to 0 needs the combo to hold at least one item from the designer.
    ''' </summary>
    Private Sub ActivatorDictionary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Cancel path: the preview partitions are removed before closing, so nothing drawn by this
    ''' dialog stays in the drawing.
    ''' </summary>
    Private Sub CommandButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        EraseEntities(y, ObjectId.Null)
        y.Clear()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picks a boundary and reloads all state from it. The action buttons are disabled first and
    ''' re-enabled only once the pick yields at least one id, so the order, angle, preview and OK
    ''' actions never run against an empty x.
    ''' </summary>
    Private Sub CommandButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        EraseEntities(y, ObjectId.Null)
        y.Clear()
        Using currentEditor As EditorUserInteraction = AcadApplication.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(Me)
            x.Clear()
            SymbolIDs.Clear()
            Button1.Enabled = False
            Button3.Enabled = False
            CommandButton5.Enabled = False
            Button2.Enabled = False
            PcitureType.DetachTreeNode(x)
            ' No selection: SymbolSet is reset so an earlier boundary's vertices are not reused,
            ' and the action buttons stay disabled.
            If x.Count = 0 Then
                SymbolSet = New StubTable()
                Return
            End If
            Button3.Enabled = True
            Button1.Enabled = True
            CommandButton5.Enabled = True
            Button2.Enabled = True

            Dim settingPath As String = CStr(ContextDictionary.fp(0))
            Dim isEmpty As Boolean = String.IsNullOrEmpty(settingPath)
            ContextDictionary.acm()

            ' Vertices of the first picked entity are numbered 0, 1, 2 and so on in the order they
            ' are returned. Each element is written back after it changes, because for a structure
            ' element, changing the indexed copy alone would not update the list.
            Dim vertices As List(Of AssemblyScope) = GetPolylineVertices(x(0), "", False, 0)
            For i As Integer = 0 To vertices.Count - 1
                Dim vertex As AssemblyScope = vertices(i)
                vertex.aq = i
                vertices(i) = vertex
            Next
            ' After the list is handed to SymbolSet, the items it exposes are numbered again in
            ' the order FreeView() returns them. Later vertex indices refer to that order.
            SymbolSet = New StubTable()
            SymbolSet.FreeView(vertices)
            Dim num As Integer = 0
            For Each item As AssemblyScope In SymbolSet.FreeView()
                item.aq = num
                num += 1
            Next

            Dim typeList As List(Of Integer) = Nothing
            Dim valueList As List(Of Object) = Nothing
            ' The area stored in the boundary's AREA_SPLIT extended data, if present, fills
            ' txtCurArea1. Without that data the box shows 0.
            Dim xdata As List(Of Object) = DomainSerializer.ReadXData("AREA_SPLIT", x(0), typeList, valueList)
            If xdata.Count > 0 Then
                txtCurArea1.Text = PathLoader.DetachTreeNode(xdata(0))
            Else
                txtCurArea1.Text = "0"
            End If

            Dim doc As Document = AcadApplication.DocumentManager.MdiActiveDocument
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
            Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
            ' The polyline's own area fills txtCurArea2. The cast requires the first picked entity
            ' to be a Polyline and throws InvalidCastException otherwise.
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim boundary As Polyline = CType(tr.GetObject(x(0), OpenMode.ForRead), Polyline)
                Dim area As Double = boundary.Area
                txtCurArea2.Text = area.ToString()
            End Using

            ' A non-empty, non-zero stored area takes precedence over the drawn area. A stored 250
            ' selects rbtCurArea1, while a stored 0 falls back to the polyline area through
            ' rbtCurArea2.
            If txtCurArea1.Text <> "" And txtCurArea1.Text <> "0" Then
                rbtCurArea1.Checked = True
            Else
                rbtCurArea2.Checked = True
            End If
            ' Recomputes the spacing from the current count against the selected area. Passing
            ' TextBox1 as sender selects the count-to-spacing branch.
            DivisionTextChanged(TextBox1, EventArgs.Empty)
            ' Other methods read this back with CType(..., ObjectId), so it must hold an ObjectId
            ' before the order, preview or highlight code runs.
            SymbolSet.uriDisposed = x(0)
        End Using
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Asks for an angle in the drawing and shows it in degrees. GetAngle returns radians, so a
    ''' pick of π/2 becomes 90. Pressing Enter with no input (AllowNone) or cancelling leaves
    ''' txtAngle unchanged.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim doc As Document = AcadApplication.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
        Using currentEditor As EditorUserInteraction = AcadApplication.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(Me)
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim pao As New PromptAngleOptions(CStr(ComponentInvoker.uriDisposed & "指定角度: "))
                pao.AllowNone = True
                Dim pdr As PromptDoubleResult = ed.GetAngle(pao)
                If pdr.Status = PromptStatus.OK Then
                    Dim rad As Double = pdr.Value
                    Dim deg As Double = rad * 180 / Math.PI
                    txtAngle.Text = deg.ToString()
                End If
            End Using
        End Using
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Runs the on-screen order selection and reports the outcome in Label2. With nothing chosen,
    ''' the label goes back to its default text; otherwise it shows the count, for example 已选:4 for
    ''' four vertices.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SymbolIDs.Clear()
        Dim result As Integer = SelectOrder()
        If SymbolIDs.Count < 1 Then
            Label2.Text = "叠层"
            SymbolIDs.Clear()
        Else
            Label2.Text = "已选:" & SymbolIDs.Count.ToString()
        End If
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Confirm path: an order must exist. The preview is erased before the form closes with OK,
    ''' which leaves SymbolSet and SymbolIDs in place for code that reads them after the dialog.
    ''' </summary>
    Private Sub CommandButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton5.Click
        If SymbolIDs.Count < 1 Then
            MessageBox.Show("请先选择排列顺序。")
            Return
        End If
        EraseEntities(y, ObjectId.Null)
        y.Clear()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only digits, backspace (8), minus (45) and the period (46) get through; every other key is
    ''' swallowed by setting Handled. Pasted text and a second minus or period are not blocked here,
    ''' and the handlers below test IsNumeric before converting.
    ''' </summary>
    Private Sub DecimalKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCurArea2.KeyPress, txtCurArea1.KeyPress, txtAngle.KeyPress, txtXmlArea.KeyPress
        e.Handled = True
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = ChrW(45) Or CStr(e.KeyChar) = Chr(46) Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' The count box accepts only digits and backspace, so a typed count is a non-negative whole
    ''' number.
    ''' </summary>
    Private Sub IntegerKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        e.Handled = True
        If Char.IsDigit(e.KeyChar) Or CStr(e.KeyChar) = Chr(8) Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps count and spacing consistent: editing the spacing recomputes the count, and editing
    ''' the count recomputes the spacing. The total comes from whichever area box its radio button
    ''' selects. Nothing is changed when that total is zero, negative or not numeric.
    ''' </summary>
    Private Sub DivisionTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXmlArea.TextChanged, TextBox1.TextChanged
        If Not isUpdating Then
            isUpdating = True
            Dim total As Double = 0
            If rbtCurArea1.Checked Then
                If IsNumeric(txtCurArea1.Text) Then
                    total = CDbl(ContextDictionary.HideDatabase(txtCurArea1.Text))
                End If
            ElseIf IsNumeric(txtCurArea2.Text) Then
                total = CDbl(ContextDictionary.HideDatabase(txtCurArea2.Text))
            End If
            If total > 0 Then
                If sender Is txtXmlArea Then
                    If IsNumeric(txtXmlArea.Text) AndAlso CDbl(ContextDictionary.ConnectAssembly(txtXmlArea.Text)) <> 0 Then
                        ' An edited spacing gives the number of whole spacings that fit, on the
                        ' values as typed. An area of 1000 with spacing 300 gives 3.
                        Dim count As Long = CLng(Math.Floor(total / CDbl(ContextDictionary.ConnectAssembly(txtXmlArea.Text))))
                        TextBox1.Text = count.ToString()
                    End If
                ElseIf Not CheckBox1.Checked Then
                    If IsNumeric(TextBox1.Text) Then
                        Dim spacing As Double = total / CDbl(ContextDictionary.ConnectAssembly(TextBox1.Text))
                        txtXmlArea.Text = spacing.ToString()
                    End If
                End If
            End If
            ' Cleared at the end of the guarded block, so later user edits are handled again.
            isUpdating = False
        End If
    End Sub

    Private Sub AreaTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurArea2.TextChanged, txtCurArea1.TextChanged
        Dim box As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' This uses the area box that changed, whichever radio button is selected, and only while
        ' CheckBox1 is unchecked. Setting isUpdating keeps the spacing written here from
        ' recalculating the count.
        If Not CheckBox1.Checked AndAlso IsNumeric(box.Text) Then
            If IsNumeric(TextBox1.Text) Then
                isUpdating = True
                ' The spacing is the changed area divided by the count, so an area of 600 with
                ' count 3 gives 200.
                Dim spacing As Double = CDbl(ContextDictionary.ConnectAssembly(box.Text)) / CDbl(ContextDictionary.ConnectAssembly(TextBox1.Text))
                txtXmlArea.Text = spacing.ToString()
                isUpdating = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' ComboBox1 is usable only while CheckBox1 is checked, which is the same state in which count
    ''' changes stop rewriting the spacing.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ComboBox1.Enabled = (CheckBox1.Checked = True)
    End Sub

    ''' <summary>
    ''' Preview: rebuilds the partitions from the form through CreatePartitions and labels each part
    ''' with its area at the centre of its extents. It then waits for the user and erases the
    ''' labels, while the partitions stay in y for later cleanup.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim doc As Document = AcadApplication.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
        If SymbolIDs.Count < 1 Then
            MessageBox.Show("请先选择排列顺序。")
            Return
        End If
        Dim labelIds As List(Of ObjectId)
        Dim view As System.Windows.Rect
        Dim textHeight As Double
        Dim boundary As Polyline
        Dim bt As BlockTable
        Dim btr As BlockTableRecord
        Dim ext As Extents3d
        Dim id As ObjectId
        Dim part As Polyline
        Dim mt As MText
        Dim ppr As PromptPointResult
        Dim ppo As PromptPointOptions
        Dim emptyId As ObjectId
        ' emptyId is never assigned, so it holds ObjectId.Null, as in the other EraseEntities
        ' calls.
        EraseEntities(y, emptyId)
        y.Clear()
        ' CreatePartitions receives the form itself. Its returned ids replace the previous
        ' preview, which has just been erased.
        y = CreatePartitions(Me)
        view = System.Windows.Rect.Empty
        labelIds = New List(Of ObjectId)
        ' Any exception ends the label loop early. Its message is shown and nothing is committed,
        ' so no label is left for the erase below.
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Try
                boundary = CType(tr.GetObject(CType(SymbolSet.uriDisposed, ObjectId), OpenMode.ForRead), Polyline)
                ' Text height scales with the boundary at one thirtieth of its height, so a
                ' boundary 600 units tall gives labels 20 units high.
                textHeight = (boundary.GeometricExtents.MaxPoint.Y - boundary.GeometricExtents.MinPoint.Y) / 30
                For i As Integer = 0 To y.Count - 1
                    id = y(i)
                    part = CType(tr.GetObject(id, OpenMode.ForRead), Polyline)
                    ext = part.GeometricExtents
                    ' The block table and model space are opened on every part, inside the one
                    ' transaction.
                    bt = CType(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                    btr = CType(tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                    mt = New MText()
                    mt.SetDatabaseDefaults()
                    ' The location is the midpoint of the part's extents, and MiddleCenter
                    ' attachment centres the text there. Extents of X 0..100 and Y 0..40 place it
                    ' at (50, 20).
                    mt.Location = New Point3d((ext.MaxPoint.X - ext.MinPoint.X) / 2 + ext.MinPoint.X, (ext.MaxPoint.Y - ext.MinPoint.Y) / 2 + ext.MinPoint.Y, 0)
                    mt.TextHeight = textHeight
                    ' The area is formatted with two decimals, so 1234.5 is shown as 1234.50 after
                    ' the prefix.
                    mt.Contents = "面积:" & part.Area.ToString("0.00")
                    mt.BackgroundFill = True
                    mt.Attachment = AttachmentPoint.MiddleCenter
                    Dim newId As ObjectId = btr.AppendEntity(mt)
                    tr.AddNewlyCreatedDBObject(mt, True)
                    labelIds.Add(mt.ObjectId)
                Next
                tr.Commit()
            Catch ex As Exception
                labelIds.Clear()
                MessageBox.Show(ex.Message)
            End Try
        End Using
        ' A point prompt holds the labels on screen. Enter, typed text and a pick all continue,
        ' since AllowNone and AllowArbitraryInput accept them and the result is not examined.
        Using currentEditor As EditorUserInteraction = AcadApplication.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(Me)
            ppo = New PromptPointOptions(CStr(ComponentInvoker.uriDisposed & "按回车键继续: "))
            ppo.AllowNone = True
            ppo.AllowArbitraryInput = True
            ppr = ed.GetPoint(ppo)
        End Using
        ' The labels are removed, and Regen redraws the view without them. The partitions in y
        ' stay until the next rebuild, cancel or OK.
        EraseEntities(labelIds, emptyId)
        AcadApplication.DocumentManager.MdiActiveDocument.Editor.Regen()
        Me.Activate()
    End Sub

#End Region

#Region " Custom Procedures "

    ''' <summary>
    ''' Undoes the highlight that the pick routines place on the boundary stored in
    ''' SymbolSet.uriDisposed. Highlighting only affects the display, so opening the entity for read
    ''' is enough.
    ''' </summary>
    Private Sub UnhighlightBoundary()
        Dim s_doc As Document = AcadApplication.DocumentManager.MdiActiveDocument
        Dim s_db As Autodesk.AutoCAD.DatabaseServices.Database = s_doc.Database
        Dim s_ed As Autodesk.AutoCAD.EditorInput.Editor = s_doc.Editor
        Using s_tr As Transaction = s_db.TransactionManager.StartTransaction()
            Dim s_br As Entity = CType(s_tr.GetObject(CType(SymbolSet.uriDisposed, ObjectId), OpenMode.ForRead), Entity)
            s_br.Unhighlight()
            s_tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Erases one entity in its own committed transaction; PickPoints uses it to remove its
    ''' temporary polyline.
    ''' </summary>
    Private Sub EraseEntity(ByVal id As ObjectId)
        Dim s_doc As Document = AcadApplication.DocumentManager.MdiActiveDocument
        Dim s_db As Autodesk.AutoCAD.DatabaseServices.Database = s_doc.Database
        Dim s_ed As Autodesk.AutoCAD.EditorInput.Editor = s_doc.Editor
        Using s_tr As Transaction = s_db.TransactionManager.StartTransaction()
            Dim s_br As Entity = CType(s_tr.GetObject(id, OpenMode.ForWrite), Entity)
            s_br.Erase()
            s_tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' The user chooses a start vertex on the boundary, and the vertices are rotated so it comes
    ''' first and ordered by the turn direction at it. BitmapSite then chooses how far along the
    ''' boundary to go, and SymbolIDs receives the result. Returns the last matched start index, or
    ''' -1 if no picked point matched.
    ''' </summary>
    Private Function SelectOrder() As Integer
        Dim startIndex As Integer
        Dim doc As Document = AcadApplication.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
        startIndex = -1
        Using currentEditor As EditorUserInteraction = AcadApplication.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(Me)
            Dim ppr As PromptPointResult
            Dim px, py, lineWidth As Double
            Dim ppo As PromptPointOptions
            Dim halfX, halfY As Double
            Dim minPt(2) As Double
            Dim maxPt(2) As Double
            minPt(0) = 100000000
            minPt(1) = 100000000
            minPt(2) = 100000000
            maxPt(0) = -100000000
            maxPt(1) = -100000000
            maxPt(2) = -100000000
            Dim stepSize, range As Double
            Dim ent As Entity
            Dim pickPt As Point3d
            Dim isValid As Boolean
            Dim target As AssemblyScope
            Dim answer As System.Windows.Forms.DialogResult
            Dim direction As Double
            Dim jig As BitmapSite
            Dim orderList As List(Of AssemblyScope)
            Dim jigLine As Polyline
            Dim jigStatus As PromptStatus
            Dim pt As AssemblyScope
            ' Computes the X and Y bounding box of the vertices. The first vertex sets both
            ' corners, so the 1e8 starting values reach only the ConnectionTable.DetachTreeNode
            ' call made before that.
            For i As Integer = 0 To SymbolSet.FreeView().Count - 1
                pt = SymbolSet.FreeView()(i)
                px = pt.uriDisposed
                pt = SymbolSet.FreeView()(i)
                py = pt.uriLength
                ConnectionTable.DetachTreeNode(minPt, maxPt, px, py)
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
            ' The box grows by half its size on each side, which doubles its span: X 0..100
            ' becomes -50..150.
            px = (maxPt(0) - minPt(0)) / 2
            py = (maxPt(1) - minPt(1)) / 2
            maxPt(0) = maxPt(0) + px
            maxPt(1) = maxPt(1) + py
            minPt(0) = minPt(0) - px
            minPt(1) = minPt(1) - py
            ' Display receives another half of the grown span on each side, so an original 0..100
            ' ends as -150..250, four times the vertex span.
            halfX = Math.Abs(maxPt(0) - minPt(0)) / 2
            halfY = Math.Abs(maxPt(1) - minPt(1)) / 2
            Display(maxPt(0) + halfX, minPt(0) - halfX, maxPt(1) + halfY, minPt(1) - halfY)
            lineWidth = 1
            ' The jig line width grows with height: 0.5 plus half of one hundredth of the grown Y
            ' range. A grown range of 200 gives 0.5 + 1 = 1.5.
            range = maxPt(1) - minPt(1)
            stepSize = range / 100
            lineWidth = 0.5 + stepSize * 0.5
            MessageBox.Show("请在边界上点选起始点。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Highlights the boundary so the user can see where to pick; UnhighlightBoundary
            ' reverses this after the loop.
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                ent = CType(tr.GetObject(CType(SymbolSet.uriDisposed, ObjectId), OpenMode.ForRead), Entity)
                ent.Highlight()
                tr.Commit()
            End Using
            Do
                ' Each pass asks for a start point; Enter or cancel leaves the loop.
                ppo = New PromptPointOptions(CStr(ComponentInvoker.uriDisposed & "请选择第" & (SymbolIDs.Count + 1).ToString() & "点: "))
                ppo.AllowNone = True
                ppr = ed.GetPoint(ppo)
                If ppr.Status <> PromptStatus.OK Then
                    Exit Do
                End If
                pickPt = ppr.Value
                target = New AssemblyScope
                target.uriDisposed = pickPt.X
                target.uriLength = pickPt.Y
                ' A result of -1 counts as a miss, reported as a point off the boundary. Any other
                ' value is used as an index into FreeView().
                startIndex = CInt(ContextDictionary.fe.FreeView(SymbolSet.FreeView(), target))
                isValid = True
                ' After a miss the user may try again. Answering No ends the selection with
                ' startIndex still -1.
                If startIndex = -1 Then
                    answer = MessageBox.Show(CStr("所选点不在边界上。" & (ComponentInvoker.uriDisposed & "是否重新选择？")), "警告", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    If answer <> System.Windows.Forms.DialogResult.Yes Then
                        Exit Do
                    End If
                Else
                    If Not isValid Then
                        Exit Do
                    End If
                    ' Rotates the vertices so the matched one comes first: with 5 vertices and
                    ' start 2, the order is 2, 3, 4, 0, 1.
                    orderList = New List(Of AssemblyScope)
                    For idx As Integer = startIndex To SymbolSet.FreeView().Count - 1
                        orderList.Add(SymbolSet.FreeView()(idx))
                    Next
                    For idx As Integer = 0 To startIndex - 1
                        orderList.Add(SymbolSet.FreeView()(idx))
                    Next
                    pt = orderList(orderList.Count - 1)
                    ' GetTurnDirection gets the last, first and second points of the rotated list.
                    ' The first vertex is then appended again to close the loop, and a negative
                    ' result reverses the list, so 2,3,4,0,1,2 becomes 2,1,0,4,3,2.
                    direction = GetTurnDirection(pt.uriDisposed, orderList(orderList.Count - 1).uriLength, orderList(0).uriDisposed, orderList(0).uriLength, orderList(1).uriDisposed, orderList(1).uriLength)
                    orderList.Add(orderList(0))
                    If direction < 0 Then
                        orderList.Reverse()
                    End If
                    jigLine = New Polyline()
                    ' The list is reversed at the top of every pass, so each keyword reply from
                    ' the jig clears SymbolIDs and reruns the jig in the opposite direction. Any
                    ' other status ends this inner loop.
                    Do
                        orderList.Reverse()
                        jig = New BitmapSite(jigLine, orderList, lineWidth)
                        jigStatus = jig.Run()
                        If jigStatus <> PromptStatus.Keyword Then
                            Exit Do
                        End If
                        SymbolIDs.Clear()
                    Loop
                    ' On OK, a SelectedIndex of 0 asks for a new start point. An index equal to
                    ' the vertex count takes every vertex in stored order 0..n-1 instead of along
                    ' the chosen path.
                    If jigStatus = PromptStatus.OK Then
                        If jig.SelectedIndex = 0 Then
                            Continue Do
                        End If
                        If jig.SelectedIndex = SymbolSet.FreeView().Count Then
                            For idx As Integer = 0 To SymbolSet.FreeView().Count - 1
                                SymbolIDs.Add(idx)
                            Next
                            Exit Do
                        End If
                        ' This stores SelectedIndex+1 entries, from the start vertex along the chosen
                        ' direction. It maps them back through aq, which was set when the boundary
                        ' was loaded.
                        For idx As Integer = 0 To jig.SelectedIndex
                            SymbolIDs.Add(orderList(idx).aq)
                        Next
                        Exit Do
                    End If
                    ' A jig result that is neither OK nor a keyword discards the order and ends
                    ' the selection.
                    SymbolIDs.Clear()
                    Exit Do
                End If
            Loop
            ' The boundary is unhighlighted after every way out of the loop, and the view is
            ' regenerated once the interaction has ended.
            UnhighlightBoundary()
        End Using
        AcadApplication.DocumentManager.MdiActiveDocument.Editor.Regen()
        Return startIndex
    End Function

    ''' <summary>
    ''' Order entry by clicking vertices one at a time. Each click must match a boundary vertex and
    ''' must not repeat an earlier pick. After the first click, each one must also be adjacent to
    ''' the previous pick. Accepted picks extend a temporary polyline and are added to both picked
    ''' and SymbolIDs. The loop ends on Enter, on a declined retry, or once every vertex is picked.
    ''' </summary>
    Private Function PickPoints() As Integer
        Dim pointIndex As Integer
        Dim doc As Document = AcadApplication.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
        pointIndex = -1
        Using currentEditor As EditorUserInteraction = AcadApplication.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(Me)
            Dim ppr As PromptPointResult
            Dim picked As List(Of Integer)
            Dim px, py As Double
            Dim started As Boolean
            Dim ppo As PromptPointOptions
            Dim pline As Polyline
            Dim halfX, halfY As Double
            Dim minPt(2) As Double
            Dim maxPt(2) As Double
            minPt(0) = 100000000
            minPt(1) = 100000000
            minPt(2) = 100000000
            maxPt(0) = -100000000
            maxPt(1) = -100000000
            maxPt(2) = -100000000
            Dim bt As BlockTable
            Dim btr As BlockTableRecord
            Dim ent As Entity
            Dim plId As ObjectId
            Dim pickPt As Point3d
            Dim canAdd As Boolean
            Dim target As AssemblyScope
            Dim answer As System.Windows.Forms.DialogResult
            Dim pl As Polyline
            Dim jig As BitmapSite
            Dim jigStatus As PromptStatus
            ' Computes the same grown bounding box and zoom as SelectOrder.
            For i As Integer = 0 To SymbolSet.FreeView().Count - 1
                px = SymbolSet.FreeView()(i).uriDisposed
                py = SymbolSet.FreeView()(i).uriLength
                ConnectionTable.DetachTreeNode(minPt, maxPt, px, py)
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
            halfX = Math.Abs(maxPt(0) - minPt(0)) / 2
            halfY = Math.Abs(maxPt(1) - minPt(1)) / 2
            Display(maxPt(0) + halfX, minPt(0) - halfX, maxPt(1) + halfY, minPt(1) - halfY)
            ' Temporary trace polyline in colour 1, added to model space so accepted picks show on
            ' screen; it is erased through EraseEntity after the loop.
            pline = New Polyline()
            pline.ColorIndex = 1
            MessageBox.Show("请在边界上依次点选各点。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                bt = CType(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                btr = CType(tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                plId = btr.AppendEntity(pline)
                tr.AddNewlyCreatedDBObject(pline, True)
                ent = CType(tr.GetObject(CType(SymbolSet.uriDisposed, ObjectId), OpenMode.ForRead), Entity)
                ent.Highlight()
                tr.Commit()
            End Using
            picked = New List(Of Integer)
            Dim promptText As String = "请选择第"
            ' The prompt number continues from any order already in SymbolIDs, because this
            ' routine appends to it without clearing it.
            Dim nextNo As Integer = SymbolIDs.Count + 1
            ppo = New PromptPointOptions(promptText & nextNo.ToString() & "点: ")
            ppo.AllowNone = True
            ppr = ed.GetPoint(ppo)
            started = False
            While ppr.Status = PromptStatus.OK
                pickPt = ppr.Value
                target = New AssemblyScope
                target.uriDisposed = pickPt.X
                target.uriLength = pickPt.Y
                pointIndex = CInt(ContextDictionary.fe.FreeView(SymbolSet.FreeView(), target))
                canAdd = True
                If pointIndex = -1 Then
                    answer = MessageBox.Show(CStr("所选点不在边界上。" & (ComponentInvoker.uriDisposed & "是否重新选择？")), "警告", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    If answer <> System.Windows.Forms.DialogResult.Yes Then
                        Exit While
                    End If
                    canAdd = False
                ElseIf started Then
                    ' Duplicates are checked first, then adjacency, and the two empty branches
                    ' that follow accept the wrap between vertex 0 and the last vertex. With 6
                    ' vertices, 5 after 0, 0 after 5 and 4 after 3 all pass, while 0 after 3 is
                    ' refused.
                    If picked.Contains(pointIndex) Then
                        answer = MessageBox.Show(CStr("该点已经选择过。" & (ComponentInvoker.uriDisposed & "是否重新选择？")), "警告", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                        If answer <> System.Windows.Forms.DialogResult.Yes Then
                            Exit While
                        End If
                        canAdd = False
                    ElseIf picked(picked.Count - 1) = 0 And pointIndex = SymbolSet.FreeView().Count - 1 Then
                    ElseIf picked(picked.Count - 1) = SymbolSet.FreeView().Count - 1 And pointIndex = 0 Then
                    ElseIf Math.Abs(picked(picked.Count - 1) - pointIndex) <> 1 Then
                        answer = MessageBox.Show(CStr("所选点与上一点不相邻。" & (ComponentInvoker.uriDisposed & "是否重新选择？")), "警告", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                        If answer <> System.Windows.Forms.DialogResult.Yes Then
                            Exit While
                        End If
                        canAdd = False
                    End If
                Else
                    ' The first accepted point only sets started, with no adjacency test.
                    started = True
                End If
                If canAdd Then
                    Using tr2 As Transaction = db.TransactionManager.StartTransaction()
                        pl = CType(tr2.GetObject(pline.ObjectId, OpenMode.ForWrite), Polyline)
                        ' Each accepted pick adds two vertices at the same position to the end of
                        ' the trace polyline.
                        pl.AddVertexAt(pl.NumberOfVertices, New Point2d(pickPt.X, pickPt.Y), 0, 0, 0)
                        pl.AddVertexAt(pl.NumberOfVertices, New Point2d(pickPt.X, pickPt.Y), 0, 0, 0)
                        tr2.Commit()
                    End Using
                    Using tr3 As Transaction = db.TransactionManager.StartTransaction()
                        pl = CType(tr3.GetObject(pline.ObjectId, OpenMode.ForRead), Polyline)
                        ' BitmapSite runs on the trace polyline with the full vertex list and
                        ' width 0; its returned status is not examined.
                        jig = New BitmapSite(pl, SymbolSet.FreeView(), 0)
                        jigStatus = jig.Run()
                        tr3.Commit()
                    End Using
                    picked.Add(pointIndex)
                    SymbolIDs.Add(pointIndex)
                    ' Later prompts use the accepted point as their base point, which draws a
                    ' rubber-band line from it.
                    ppo.BasePoint = ppr.Value
                    ppo.UseBasePoint = True
                End If
                ' Distinct drops repeats before the comparison, and the loop stops once as many
                ' vertices are picked as the boundary has.
                picked = picked.Distinct().ToList()
                If picked.Count = SymbolSet.FreeView().Count Then
                    Exit While
                End If
                nextNo = SymbolIDs.Count + 1
                ppo.Message = "请选择第" & nextNo.ToString() & "点: "
                ppr = ed.GetPoint(ppo)
            End While
            ' Cleanup after any exit from the loop: the highlight is removed and the trace
            ' polyline is erased.
            UnhighlightBoundary()
            EraseEntity(pline.ObjectId)
        End Using
        AcadApplication.DocumentManager.MdiActiveDocument.Editor.Regen()
        Return pointIndex
    End Function

#End Region

    ''' <summary>
    ''' Point jig that drags the last vertex of a colour-1 polyline while points are picked. Update
    ''' keeps vertex 0 at the origin and moves the last vertex to the cursor. AddPoint records the
    ''' current point and appends a new vertex, and Sampler changes its prompt once a point has been
    ''' recorded.
    ''' </summary>
    Private Class ConnectionStream
        Inherits EntityJig
        ''' <summary>
        ''' Points fixed by AddPoint. Their count chooses the prompt and the vertex that
        ''' RemoveLastVertex removes.
        ''' </summary>
        Private points As New Point3dCollection
        Private currentPoint As Point3d

        Public Sub New()
            MyBase.New(New Polyline())
            Dim pl As Polyline = CType(Me.Entity, Polyline)
            pl.SetDatabaseDefaults()
            pl.ColorIndex = 1
            pl.AddVertexAt(0, New Point2d(0, 0), 0, 0, 0)
        End Sub

        ''' <summary>
        ''' Only vertex 0 and the last vertex are set here. Earlier vertices keep the position they
        ''' held when AddPoint appended a new vertex after them.
        ''' </summary>
        Protected Overrides Function Update() As Boolean
            Dim pl As Polyline = CType(Me.Entity, Polyline)
            pl.SetPointAt(0, New Point2d(0, 0))
            pl.SetPointAt(pl.NumberOfVertices - 1, New Point2d(currentPoint.X, currentPoint.Y))
            Return True
        End Function

        ''' <summary>
        ''' Freezes the dragged position: the current last vertex keeps currentPoint, and a new last
        ''' vertex at (0,0) is appended to follow the cursor.
        ''' </summary>
        Public Sub AddPoint()
            Dim CurNo As Integer = points.Add(currentPoint)
            Dim pl As Polyline = CType(Me.Entity, Polyline)
            pl.AddVertexAt(pl.NumberOfVertices, New Point2d(0, 0), 0, 0, 0)
        End Sub

        ''' <summary>
        ''' With n recorded points the polyline has n+1 vertices, so index points.Count is the last
        ''' vertex. The first AddPoint, for example, leaves 1 point and 2 vertices, and index 1 is
        ''' removed.
        ''' </summary>
        Public Sub RemoveLastVertex()
            Dim pl As Polyline = CType(Me.Entity, Polyline)
            pl.RemoveVertexAt(points.Count)
        End Sub

        Public Function GetEntity() As Entity
            Return Me.Entity
        End Function

        ''' <summary>
        ''' The first prompt has no base point. Later prompts rubber-band from the last recorded
        ''' point and offer the A and E options.
        ''' </summary>
        Protected Overrides Function Sampler(ByVal prompts As JigPrompts) As SamplerStatus
            Dim jigOpts As New JigPromptPointOptions()
            jigOpts.UserInputControls = (UserInputControls.Accept3dCoordinates Or UserInputControls.NoNegativeResponseAccepted)
            If points.Count = 0 Then
                jigOpts.Message = "第一个角点："
            ElseIf points.Count > 0 Then
                jigOpts.BasePoint = points(points.Count - 1)
                jigOpts.UseBasePoint = True
                jigOpts.Message = "下一点 [自动弦线(A)/结束(E)]<结束>: "
            Else
                Return SamplerStatus.Cancel
            End If
            Dim res As PromptPointResult = prompts.AcquirePoint(jigOpts)
            ' NoChange is returned while the cursor stays on the same point, which skips a
            ' needless Update. Any status other than OK cancels the drag.
            If currentPoint = res.Value Then
                Return SamplerStatus.NoChange
            End If

            If res.Status = PromptStatus.OK Then
                currentPoint = res.Value
                Return SamplerStatus.OK
            End If
            Return SamplerStatus.Cancel
        End Function

    End Class

End Class
