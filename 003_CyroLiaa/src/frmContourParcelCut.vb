' A Windows Forms dialog, run inside AutoCAD, lets the user select a polyline, choose a run of its
' vertices, and relate its area to a part size and a part count. Selecting a polyline with
' CommandButton2 loads its vertices into placeForm, numbered in aq, and fills both area boxes. It
' also enables the other buttons, which all depend on that state, because the vertex pickers
' highlight placeForm.lockInitialized and search placeForm's vertex list. The chosen vertex
' indices go into numVertexArray, and the text-box handlers keep count and size in step, with
' trigger stopping their own writes from recalculating. polyId2 holds ids from the Button2 preview
' and is passed to ConditionFactory.ReduceProject and cleared before each new selection, each
' preview and each closing button.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Application

Public Class frmContourParcelCut
    ''' <summary>
    ''' Polylines the user selected; only the first one, polyId1(0), is loaded into placeForm and
    ''' measured.
    ''' </summary>
    Private polyId1 As New List(Of ObjectId)
    ''' <summary>
    ''' Ids returned by PackageToken.ReduceProject in the Button2 preview. Before a new preview, a
    ''' new selection or a close, the list goes to ConditionFactory.ReduceProject and is cleared, so
    ''' each set is handled once.
    ''' </summary>
    Private polyId2 As New List(Of ObjectId)
    ''' <summary>
    ''' Holds the selected polyline's vertices (set through GeneralList, read back through
    ''' ReduceProject) and, in lockInitialized, the polyline's ObjectId, which the pickers highlight
    ''' and ToggleRegistry() unhighlights. A fresh instance is made on each selection.
    ''' </summary>
    Friend placeForm As New WindowSite
    ''' <summary>
    ''' Indices into placeForm's vertex list, in the order the user chose them. Fewer than two
    ''' blocks the OK and preview buttons.
    ''' </summary>
    Friend numVertexArray As New List(Of Integer)
    ''' <summary>
    ''' Set while OrderMethod or CheckSelection write into the count and size boxes, so the
    ''' TextChanged events raised by those writes return without recalculating.
    ''' </summary>
    Private trigger As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub GenerateDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Cancel button: handles any preview ids still in polyId2 before closing, leaving DialogResult
    ''' as Cancel.
    ''' </summary>
    Private Sub ToggleRegistry(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Dim result As Object = ConditionFactory.ReduceProject(polyId2, Nothing)
        polyId2.Clear()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selects the polyline to work on and rebuilds all form state from it. The other buttons stay
    ''' disabled unless at least one object is selected, since each of them reads placeForm or
    ''' numVertexArray.
    ''' </summary>
    Private Sub OrderSolution(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        Dim text As String
        Dim results As List(Of Object)
        Dim db As Database
        Dim doc As Document
        Dim editor As Editor
        Dim counter As Integer
        Dim vertices As List(Of FormSerializer)
        Dim i As Integer
        Dim vertex, item As FormSerializer
        Dim poly As Polyline
        Dim removed As Object = ConditionFactory.ReduceProject(polyId2, Nothing)
        polyId2.Clear()
        ' The selection and all form updates run inside this scope, which Using disposes even on
        ' the early Exit Sub; Me.Activate follows only on the normal path.
        Using ui As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            polyId1.Clear()
            numVertexArray.Clear()
            Button1.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            CommandButton5.Enabled = False
            Button2.Enabled = False
            MenuItemList.SelectObjects(polyId1)
            ' With nothing selected, placeForm is reset to an empty instance and the buttons
            ' disabled above stay disabled, so no vertex work can start on old data.
            If polyId1.Count = 0 Then
                placeForm = New WindowSite
                Exit Sub
            End If
            Button3.Enabled = True
            Button1.Enabled = True
            CommandButton5.Enabled = True
            Button2.Enabled = True
            Button4.Enabled = True
            text = CStr(Builder.fp(0))
            Dim loaded As Boolean = ConditionFactory.ReduceProject(text)
            Builder.acm()
            vertices = MenuInfo.ReduceProject(polyId1(0), "", False, 0)
            ' Each element is read, given its position in aq and stored back. aq keeps a vertex's
            ' original index, so SelectVertexRange can report original indices after it rotates
            ' and reverses the list.
            For i = 0 To vertices.Count - 1
                vertex = vertices(i)
                vertex.aq = i
                vertices(i) = vertex
            Next
            placeForm = New WindowSite
            placeForm.GeneralList = vertices
            counter = 0
            ' Renumbers the items in the order placeForm returns them, from 0 upward.
            For Each item In placeForm.ReduceProject()
                item.aq = counter
                counter = counter + 1
            Next
            ' txtCurArea1 takes the first FormQueue result, or "0" when there is none; txtCurArea2
            ' takes the polyline's own Area.
            results = FormQueue.ReduceProject("", polyId1(0), Nothing, Nothing)
            If results.Count > 0 Then
                txtCurArea1.Text = NetworkLoader.OrderBookmark(results(0))
            Else
                txtCurArea1.Text = "0"
            End If
            doc = acadApp.DocumentManager.MdiActiveDocument
            db = doc.Database
            editor = doc.Editor
            Using transaction As Transaction = db.TransactionManager.StartTransaction
                poly = CType(transaction.GetObject(polyId1(0), OpenMode.ForRead), Polyline)
                txtCurArea2.Text = poly.Area.ToString()
            End Using
            ' A nonempty, nonzero first area selects its radio button; otherwise the polyline area
            ' is used.
            If (txtCurArea1.Text = "") = False And (txtCurArea1.Text = "0") = False Then
                rbtCurArea1.Checked = True
            Else
                rbtCurArea2.Checked = True
            End If
            ' Setting the two area boxes above already ran CheckSelection for each of them; this
            ' call recalculates the part size from the area of the radio button now checked and
            ' the count in TextBox1, when CheckBox1 is clear.
            Me.OrderMethod(TextBox1, EventArgs.Empty)
            ' Stored after the form updates; the vertex pickers and ToggleRegistry() read it back
            ' as an ObjectId.
            placeForm.lockInitialized = polyId1(0)
        End Using
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Prompts for an angle on the drawing and shows it in txtAngleParall in degrees. Pressing
    ''' Enter or cancelling leaves the box unchanged.
    ''' </summary>
    Private Sub ExitToolbox(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim scale As Integer
        Dim db As Database
        Dim doc As Document = acadApp.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim editor As Editor = doc.Editor
        scale = 1
        Using ui As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            Using transaction As Transaction = db.TransactionManager.StartTransaction
                Dim result As PromptDoubleResult
                Dim pdr As New PromptAngleOptions(CStr(MenuInfo.lockInitialized & My.Resources.Resource.MyString12))
                pdr.AllowNone = True
                result = editor.GetAngle(pdr)
                If result.Status = PromptStatus.OK Then
                    Dim dResult As Double = result.Value
                    ' The editor returns radians; for example π/2 is shown as 90.
                    txtAngleParall.Text = (dResult * 180 / Math.PI).ToString()
                End If
            End Using
        End Using
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Runs the range picker and keeps the result only if it spans at least two vertices; otherwise
    ''' the array and label are cleared.
    ''' </summary>
    Private Sub OrderStream(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        numVertexArray.Clear()
        Dim index As Integer = SelectVertexRange()
        If numVertexArray.Count < 2 Then
            Label2.Text = ""
            numVertexArray.Clear()
        Else
            Label2.Text = My.Resources.Resource.MyString8 & numVertexArray.Count.ToString()
        End If
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Removes the highlight that the pickers put on the working polyline.
    ''' </summary>
    Private Sub ToggleRegistry()
        Dim db As Database
        Dim doc As Document = acadApp.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim editor As Editor = doc.Editor
        Using transaction As Transaction = db.TransactionManager.StartTransaction
            Dim entityd As Entity
            entityd = CType(transaction.GetObject(CType(placeForm.lockInitialized, ObjectId), OpenMode.ForRead), Entity)
            entityd.Unhighlight()
            transaction.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Erases the entity with the given id in its own committed transaction; PickVertices uses it
    ''' to remove its temporary trace line.
    ''' </summary>
    Private Sub GenerateDialog(ByVal objectId As ObjectId)
        Dim db As Database
        Dim doc As Document = acadApp.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim editor As Editor = doc.Editor
        Using transaction As Transaction = db.TransactionManager.StartTransaction
            Dim entityd As Entity = CType(transaction.GetObject(objectId, OpenMode.ForWrite), Entity)
            entityd.Erase()
            transaction.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Lets the user pick a start vertex and then drag along the boundary with MemoryQueue to
    ''' choose a run of vertices, written to numVertexArray as original indices. Returns the last
    ''' index found by Builder.fe.ReduceProject, -1 if the last pick matched no vertex and the user
    ''' declined to retry, or 0 if no point was picked.
    ''' </summary>
    Private Function SelectVertexRange() As Integer
        Dim index As Integer
        Dim db As Database
        Dim doc As Document = acadApp.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim editor As Editor = doc.Editor
        index = 0
        Using ui As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            Dim ppr As PromptPointResult
            Dim areaX, areaY, ang As Double
            Dim ppo As PromptPointOptions
            Dim margin, marginY As Double
            Dim coll1(2) As Double
            Dim coll2(2) As Double
            coll1(0) = Double.MaxValue
            coll1(1) = Double.MaxValue
            coll1(2) = Double.MaxValue
            coll2(0) = Double.MinValue
            coll2(1) = Double.MinValue
            coll2(2) = Double.MinValue
            Dim i As Integer
            Dim objScale, heightRec As Double
            Dim ent As Entity
            Dim pt As Point3d
            Dim found As Boolean
            Dim vertex As FormSerializer
            Dim answer As DialogResult
            Dim angle As Double
            Dim jig As MemoryQueue
            Dim ordered As List(Of FormSerializer)
            Dim pline As Polyline
            Dim status As PromptStatus
            Dim j, k, m, n As Integer
            ' Finds the vertices' bounding box: the first vertex seeds both corners in X and Y and
            ' later ones widen it. coll1 holds the minimum and coll2 the maximum.
            For i = 0 To placeForm.ReduceProject().Count - 1
                areaX = placeForm.ReduceProject().Item(i).lockInitialized
                areaY = placeForm.ReduceProject().Item(i).windowCollection
                StoreSettings.OrderBookmark(coll1, coll2, areaX, areaY)
                If i = 0 Then
                    coll1(0) = areaX
                    coll2(0) = areaX
                    coll1(1) = areaY
                    coll2(1) = areaY
                Else
                    If areaX < coll1(0) Then
                        coll1(0) = areaX
                    End If
                    If areaY < coll1(1) Then
                        coll1(1) = areaY
                    End If
                    If areaX > coll2(0) Then
                        coll2(0) = areaX
                    End If
                    If areaY > coll2(1) Then
                        coll2(1) = areaY
                    End If
                End If
            Next
            ' Pads the box by a seventh of its width and a quarter of its height on each side,
            ' then by a further fifteenth of the padded size. For X 0..70 and Y 0..40, padding
            ' gives X -10..80 and Y -10..50, the margins are 6 and 4, and the call receives 86,
            ' -16, 54, -14.
            areaX = (coll2(0) - coll1(0)) / 7
            areaY = (coll2(1) - coll1(1)) / 4
            coll2(0) = coll2(0) + areaX
            coll2(1) = coll2(1) + areaY
            coll1(0) = coll1(0) - areaX
            coll1(1) = coll1(1) - areaY
            margin = Math.Abs(coll2(0) - coll1(0)) / 15
            marginY = Math.Abs(coll2(1) - coll1(1)) / 15
            OptionsDictionary.ReduceProject(coll2(0) + margin, coll1(0) - margin, coll2(1) + marginY, coll1(1) - marginY)
            ang = 0
            heightRec = coll2(1) - coll1(1)
            objScale = heightRec / 4
            ' Third MemoryQueue argument, a twentieth of a quarter of the padded height; with the
            ' padded height of 60 above it is 0.75.
            ang = 0 + objScale * 0.05
            Dim dialogResult As DialogResult = MessageBox.Show(My.Resources.Resource.MyString11, My.Resources.Resource.MyString9, MessageBoxButtons.YesNo, MessageBoxIcon.None)
            Using transaction As Transaction = db.TransactionManager.StartTransaction
                ent = CType(transaction.GetObject(CType(placeForm.lockInitialized, ObjectId), OpenMode.ForRead), Entity)
                ent.Highlight()
                transaction.Commit()
            End Using
            ' Each pass asks for one point. A non-OK answer ends the pick, a point matching no
            ' vertex asks whether to retry, and a matching one starts the jig.
            Do
                ppo = New PromptPointOptions(CStr(MenuInfo.lockInitialized & "" & (numVertexArray.Count + 1).ToString() & ""))
                ppo.AllowNone = True
                ppr = editor.GetPoint(ppo)
                If ppr.Status <> PromptStatus.OK Then
                    Exit Do
                End If
                pt = ppr.Value
                vertex = New FormSerializer()
                vertex.lockInitialized = pt.X
                vertex.windowCollection = pt.Y
                index = CInt(Builder.fe.ReduceProject(placeForm.ReduceProject(), vertex))
                found = True
                If index = -1 Then
                    answer = MessageBox.Show(CStr("" & (MenuInfo.lockInitialized & "")), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer <> DialogResult.Yes Then
                        Exit Do
                    End If
                Else
                    If Not found Then
                        Exit Do
                    End If
                    ' Rotates the vertex list so the picked vertex comes first: with 5 vertices
                    ' and index 2 the order is 2,3,4,0,1.
                    ordered = New List(Of FormSerializer)
                    For j = index To placeForm.ReduceProject().Count - 1
                        ordered.Add(placeForm.ReduceProject().Item(j))
                    Next
                    For k = 0 To index - 1
                        ordered.Add(placeForm.ReduceProject().Item(k))
                    Next
                    ' Depends on the last, first and second vertices of the rotated list; a
                    ' negative value reverses the list.
                    angle = NodeInfo.ReduceProject(ordered(ordered.Count - 1).lockInitialized, ordered(ordered.Count - 1).windowCollection, ordered(0).lockInitialized, ordered(0).windowCollection, ordered(1).lockInitialized, ordered(1).windowCollection)
                    ' Closing the list with the start vertex keeps it at both ends under any
                    ' reversal: 2,3,4,0,1,2 reversed is 2,1,0,4,3,2.
                    ordered.Add(ordered(0))
                    If angle < 0 Then
                        ordered.Reverse()
                    End If
                    pline = New Polyline()
                    ' The list is reversed before each jig run, so each Keyword answer flips the
                    ' direction of travel and clears the picks. On the first run, a negative angle
                    ' gives the rotated order and any other angle gives its reverse.
                    Do
                        ordered.Reverse()
                        jig = New MemoryQueue(pline, ordered, ang)
                        status = jig.ReduceProject()
                        If status <> PromptStatus.Keyword Then
                            Exit Do
                        End If
                        numVertexArray.Clear()
                    Loop
                    ' On OK, j is how far along the list the jig reached. A j of zero goes back to
                    ' the point prompt, and a j equal to the vertex count stores 0..count-1.
                    ' Otherwise positions 0 to j are stored by their aq, so j = 2 on 2,1,0,4,3,2
                    ' gives 2,1,0.
                    If status = PromptStatus.OK Then
                        If jig.j = 0 Then
                            Continue Do
                        End If
                        If jig.j = placeForm.ReduceProject().Count Then
                            For m = 0 To placeForm.ReduceProject().Count - 1
                                numVertexArray.Add(m)
                            Next
                            Exit Do
                        End If
                        For n = 0 To jig.j
                            numVertexArray.Add(ordered(n).aq)
                        Next
                        Exit Do
                    End If
                    ' Any other jig status leaves no selection.
                    numVertexArray.Clear()
                    Exit Do
                End If
            Loop
            ' Runs after every exit from the loop, so the highlight placed above is removed.
            ToggleRegistry()
        End Using
        acadApp.DocumentManager.MdiActiveDocument.Editor.Regen()
        Return index
    End Function

    ''' <summary>
    ''' Picker that builds the run one click at a time: each accepted point must be a vertex next to
    ''' the previous one, and a red temporary polyline traces the picks. Indices are appended to
    ''' numVertexArray as they are accepted; returns the index of the last point tested, or 0 if
    ''' none was picked.
    ''' </summary>
    Private Function PickVertices() As Integer
        Dim index As Integer
        Dim db As Database
        Dim doc As Document = acadApp.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim editor As Editor = doc.Editor
        index = 0
        Using ui As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            Dim ppr As PromptPointResult
            Dim picked As List(Of Integer)
            Dim areaX, areaY As Double
            Dim started As Boolean
            Dim ppo As PromptPointOptions
            Dim tempLine As Polyline
            Dim margin, marginY As Double
            Dim coll1(2) As Double
            Dim coll2(2) As Double
            coll1(0) = Double.MaxValue
            coll1(1) = Double.MaxValue
            coll1(2) = Double.MaxValue
            coll2(0) = Double.MinValue
            coll2(1) = Double.MinValue
            coll2(2) = Double.MinValue
            Dim i As Integer
            Dim blkTable As BlockTable
            Dim blkTableRec As BlockTableRecord
            Dim ent As Entity
            Dim objId As ObjectId
            Dim pt As Point3d
            Dim add As Boolean
            Dim vertex As FormSerializer
            Dim answer1, answer2, answer3 As DialogResult
            Dim pline As Polyline
            Dim jig As MemoryQueue
            Dim jigStatus As PromptStatus
            ' Same bounding box and zoom padding as in SelectVertexRange.
            For i = 0 To placeForm.ReduceProject().Count - 1
                areaX = placeForm.ReduceProject().Item(i).lockInitialized
                areaY = placeForm.ReduceProject().Item(i).windowCollection
                StoreSettings.OrderBookmark(coll1, coll2, areaX, areaY)
                If i = 0 Then
                    coll1(0) = areaX
                    coll2(0) = areaX
                    coll1(1) = areaY
                    coll2(1) = areaY
                Else
                    If areaX < coll1(0) Then
                        coll1(0) = areaX
                    End If
                    If areaY < coll1(1) Then
                        coll1(1) = areaY
                    End If
                    If areaX > coll2(0) Then
                        coll2(0) = areaX
                    End If
                    If areaY > coll2(1) Then
                        coll2(1) = areaY
                    End If
                End If
            Next
            areaX = (coll2(0) - coll1(0)) / 7
            areaY = (coll2(1) - coll1(1)) / 4
            coll2(0) = coll2(0) + areaX
            coll2(1) = coll2(1) + areaY
            coll1(0) = coll1(0) - areaX
            coll1(1) = coll1(1) - areaY
            margin = Math.Abs(coll2(0) - coll1(0)) / 15
            marginY = Math.Abs(coll2(1) - coll1(1)) / 15
            OptionsDictionary.ReduceProject(coll2(0) + margin, coll1(0) - margin, coll2(1) + marginY, coll1(1) - marginY)
            ' Temporary trace line, colour 1, added to model space in the same transaction as the
            ' highlight; it is erased after the loop.
            tempLine = New Polyline()
            tempLine.ColorIndex = 1
            Dim dialogResult As DialogResult = MessageBox.Show("", My.Resources.Resource.MyString9, MessageBoxButtons.YesNo, MessageBoxIcon.None)
            Using transaction As Transaction = db.TransactionManager.StartTransaction
                blkTable = CType(transaction.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                blkTableRec = CType(transaction.GetObject(blkTable(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                objId = blkTableRec.AppendEntity(tempLine)
                transaction.AddNewlyCreatedDBObject(tempLine, True)
                ent = CType(transaction.GetObject(CType(placeForm.lockInitialized, ObjectId), OpenMode.ForRead), Entity)
                ent.Highlight()
                transaction.Commit()
            End Using
            picked = New List(Of Integer)
            ppo = New PromptPointOptions("" & (numVertexArray.Count + 1).ToString() & "")
            ppo.AllowNone = True
            ppr = editor.GetPoint(ppo)
            started = False
            ' The first point matching a vertex is accepted. Later points are refused, with a
            ' Yes/No on whether to go on, when they match no vertex, repeat a picked vertex, or
            ' are not next to the last one.
            While ppr.Status = PromptStatus.OK
                pt = ppr.Value
                vertex = New FormSerializer()
                vertex.lockInitialized = pt.X
                vertex.windowCollection = pt.Y
                index = CInt(Builder.fe.ReduceProject(placeForm.ReduceProject(), vertex))
                add = True
                If index = -1 Then
                    answer1 = MessageBox.Show(CStr("" & (MenuInfo.lockInitialized & "")), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer1 <> DialogResult.Yes Then
                        Exit While
                    End If
                    add = False
                ElseIf started Then
                    If picked.Contains(index) Then
                        answer2 = MessageBox.Show(CStr("" & (MenuInfo.lockInitialized & "")), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If answer2 <> DialogResult.Yes Then
                            Exit While
                        End If
                        add = False
                    Else
                        ' Neighbours differ by 1, and the first and last vertices count as
                        ' neighbours: with 6 vertices, 0 then 5 or 5 then 0 is accepted, while 2
                        ' then 4 is refused. The two empty branches accept the wrap-around pairs.
                        If picked(picked.Count - 1) = 0 And index = placeForm.ReduceProject().Count - 1 Then
                        ElseIf picked(picked.Count - 1) = placeForm.ReduceProject().Count - 1 And index = 0 Then
                        ElseIf Math.Abs(picked(picked.Count - 1) - index) <> 1 Then
                            answer3 = MessageBox.Show(CStr("" & (MenuInfo.lockInitialized & "")), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If answer3 <> DialogResult.Yes Then
                                Exit While
                            End If
                            add = False
                        End If
                    End If
                Else
                    started = True
                End If
                If add Then
                    ' Adds the point twice to the trace line, then runs MemoryQueue on it in a
                    ' second transaction.
                    Using transaction As Transaction = db.TransactionManager.StartTransaction
                        pline = CType(transaction.GetObject(tempLine.ObjectId, OpenMode.ForWrite), Polyline)
                        pline.AddVertexAt(pline.NumberOfVertices, New Point2d(pt.X, pt.Y), 0, 0, 0)
                        pline.AddVertexAt(pline.NumberOfVertices, New Point2d(pt.X, pt.Y), 0, 0, 0)
                        transaction.Commit()
                    End Using
                    Using transaction As Transaction = db.TransactionManager.StartTransaction
                        pline = CType(transaction.GetObject(tempLine.ObjectId, OpenMode.ForWrite), Polyline)
                        jig = New MemoryQueue(pline, placeForm.ReduceProject(), 1)
                        jigStatus = jig.ReduceProject()
                        transaction.Commit()
                    End Using
                    picked.Add(index)
                    numVertexArray.Add(index)
                    ' Later prompts rubber-band from the last accepted point.
                    ppo.BasePoint = ppr.Value
                    ppo.UseBasePoint = True
                End If
                picked = picked.Distinct().ToList()
                ' The loop ends once every vertex has been accepted.
                If picked.Count = placeForm.ReduceProject().Count Then
                    Exit While
                End If
                ppo.Message = "" & (numVertexArray.Count + 1).ToString() & ""
                ppr = editor.GetPoint(ppo)
            End While
            ' Unhighlights the polyline and erases the trace line however the loop ended.
            ToggleRegistry()
            Me.GenerateDialog(tempLine.ObjectId)
        End Using
        acadApp.DocumentManager.MdiActiveDocument.Editor.Regen()
        Return index
    End Function

    ''' <summary>
    ''' OK button: needs at least two chosen vertices; otherwise it shows a message and stays open.
    ''' numVertexArray and placeForm are Friend, so code in the same assembly can still read them
    ''' after the form closes.
    ''' </summary>
    Private Sub SelectDockingPane(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton5.Click
        If numVertexArray.Count < 2 Then
            Dim answer As DialogResult = MessageBox.Show(OtherVersion.stringList(22))
            Exit Sub
        End If
        Dim result As Object = ConditionFactory.ReduceProject(polyId2, Nothing)
        polyId2.Clear()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Area, size, distance and angle boxes accept only digits, backspace (ChrW(8)), a point and a
    ''' comma; e.Handled is set first and cleared only for these keys, so every other key is
    ''' discarded.
    ''' </summary>
    Private Sub GenerateDialog(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCurArea2.KeyPress, txtCurArea1.KeyPress, txtAngleParall.KeyPress, txtXmlArea.KeyPress, txtDistance.KeyPress, txtAngle2.KeyPress
        e.Handled = True
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = "."c Or CStr(e.KeyChar) = CStr(Chr(44)) Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' The count box takes whole numbers only: digits and backspace.
    ''' </summary>
    Private Sub ToggleRegistry(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        e.Handled = True
        If Char.IsDigit(e.KeyChar) Or CStr(e.KeyChar) = CStr(Chr(8)) Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps part size and part count in step with the area of the checked radio button. Editing
    ''' the size sets the count; editing the count sets the size, but only while CheckBox1 is clear.
    ''' </summary>
    Private Sub OrderMethod(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXmlArea.TextChanged, TextBox1.TextChanged
        If trigger = False Then
            trigger = True
            ' Stays 1 when the checked area box is not numeric.
            Dim distanceVertex As Double = 1
            If rbtCurArea1.Checked = True Then
                If IsNumeric(txtCurArea1.Text) = True Then
                    distanceVertex = CDbl(Builder.UnregisterProject(txtCurArea1.Text))
                End If
            ElseIf IsNumeric(txtCurArea2.Text) = True Then
                distanceVertex = CDbl(Builder.UnregisterProject(txtCurArea2.Text))
            End If
            If distanceVertex > 0.0 Then
                If sender Is txtXmlArea Then
                    If IsNumeric(txtXmlArea.Text) = True AndAlso CDbl(Builder.DisposeAspect(txtXmlArea.Text)) <> 0 Then
                        ' A size entry gives the number of whole parts that fit, on the values as
                        ' typed. For example, an area of 1000.6 and a size of 300 give 3.
                        Dim numTimes As Long = CLng(Math.Floor(distanceVertex / CDbl(Builder.DisposeAspect(txtXmlArea.Text))))
                        TextBox1.Text = numTimes.ToString()
                    End If
                ElseIf CheckBox1.Checked = False Then
                    If IsNumeric(TextBox1.Text) = True Then
                        ' For example an area of 1000 and a count of 4 give a size of 250. Writing
                        ' txtXmlArea raises this handler again, which returns at once because
                        ' trigger is set.
                        Dim multTimes As Double = distanceVertex / CDbl(Builder.DisposeAspect(TextBox1.Text))
                        txtXmlArea.Text = multTimes.ToString()
                    End If
                End If
            End If
            trigger = False
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the part size from the area box that changed, whether or not its radio button is
    ''' checked, while CheckBox1 is unchecked. trigger is set so the size write does not recompute
    ''' the count.
    ''' </summary>
    Private Sub CheckSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurArea2.TextChanged, txtCurArea1.TextChanged
        Dim getCurText As TextBox = CType(sender, TextBox)
        If CheckBox1.Checked = False AndAlso IsNumeric(getCurText.Text) = True Then
            If IsNumeric(TextBox1.Text) = True Then
                trigger = True
                ' For example an area of 1200 with a count of 4 gives 300.
                Dim distMult As Double = CDbl(Builder.DisposeAspect(getCurText.Text)) / CDbl(Builder.DisposeAspect(TextBox1.Text))
                txtXmlArea.Text = distMult.ToString()
                trigger = False
            End If
        End If
    End Sub

    Private Sub ExitWindow(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        'Empty as of now.
    End Sub

    ''' <summary>
    ''' Preview: needs at least two chosen vertices. It gets a fresh set of polyline ids from
    ''' PackageToken.ReduceProject, labels each with its area, waits on one point prompt, then
    ''' passes the labels to ConditionFactory.ReduceProject. polyId2 keeps its ids until the next
    ''' preview, selection or close.
    ''' </summary>
    Private Sub ToggleOptions(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim db As Database
        Dim doc As Document = acadApp.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim editor As Editor = doc.Editor
        If numVertexArray.Count < 2 Then
            Dim answer As DialogResult = MessageBox.Show(OtherVersion.stringList(22))
            Exit Sub
        End If
        Dim textIds As List(Of ObjectId)
        Dim rect As System.Windows.Rect
        Dim TextHeight As Double
        Dim poly As Polyline
        Dim blkTable As BlockTable
        Dim blkTableRec As BlockTableRecord
        Dim boxex As Extents3d
        Dim i As Integer
        Dim plineId As ObjectId
        Dim pline As Polyline
        Dim Mtext As MText
        Dim ppr As PromptPointResult
        Dim ppo As PromptPointOptions
        Dim removed As Object = ConditionFactory.ReduceProject(polyId2, Nothing)
        polyId2.Clear()
        polyId2 = PackageToken.ReduceProject(Me)
        rect = MenuItemList.GetDrawingRect()
        textIds = New List(Of ObjectId)
        Using transaction As Transaction = db.TransactionManager.StartTransaction
            Try
                poly = CType(transaction.GetObject(CType(placeForm.lockInitialized, ObjectId), OpenMode.ForRead), Polyline)
                ' Label height is a twentieth of the working polyline's extents height; a height
                ' of 200 gives 10.
                TextHeight = (poly.GeometricExtents.MaxPoint.Y - poly.GeometricExtents.MinPoint.Y) / 20
                For i = 0 To polyId2.Count - 1
                    plineId = polyId2(i)
                    pline = CType(transaction.GetObject(plineId, OpenMode.ForRead), Polyline)
                    boxex = pline.GeometricExtents
                    blkTable = CType(transaction.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                    blkTableRec = CType(transaction.GetObject(blkTable(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                    Mtext = New MText()
                    Mtext.SetDatabaseDefaults()
                    ' With MiddleLeft attachment, each label starts at the centre of its
                    ' polyline's extents and runs to the right.
                    Mtext.Location = New Point3d((boxex.MaxPoint.X - boxex.MinPoint.X) / 2 + boxex.MinPoint.X, (boxex.MaxPoint.Y - boxex.MinPoint.Y) / 2 + boxex.MinPoint.Y, 0)
                    Mtext.TextHeight = TextHeight
                    Mtext.Contents = "" & pline.Area.ToString("")
                    Mtext.BackgroundFill = True
                    Mtext.Attachment = AttachmentPoint.MiddleLeft
                    Dim mtextId As ObjectId = blkTableRec.AppendEntity(Mtext)
                    transaction.AddNewlyCreatedDBObject(Mtext, True)
                    textIds.Add(Mtext.ObjectId)
                Next
                transaction.Commit()
            Catch ex As Exception
                textIds.Clear()
                MessageBox.Show(ex.Message)
            End Try
        End Using
        ' This prompt holds the labels in view until the user picks, types or presses Enter.
        Using ui As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            ppo = New PromptPointOptions(CStr(MenuInfo.lockInitialized & ""))
            ppo.AllowNone = True
            ppo.AllowArbitraryInput = True
            ppr = editor.GetPoint(ppo)
        End Using
        Dim erased As Object = ConditionFactory.ReduceProject(textIds, Nothing)
        acadApp.DocumentManager.MdiActiveDocument.Editor.Regen()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Same as the Button3 handler, but the prompt text is joined in the other order and the result
    ''' goes to txtAngle2.
    ''' </summary>
    Private Sub ResolveConfig(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim scale As Integer
        Dim db As Database
        Dim doc As Document = acadApp.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim editor As Editor = doc.Editor
        scale = 1
        Using ui As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            Using transaction As Transaction = db.TransactionManager.StartTransaction
                Dim result As PromptDoubleResult
                Dim pdr As New PromptAngleOptions(CStr(My.Resources.Resource.MyString12 & MenuInfo.lockInitialized))
                pdr.AllowNone = True
                result = editor.GetAngle(pdr)
                If result.Status = PromptStatus.OK Then
                    Dim dResult As Double = result.Value
                    txtAngle2.Text = (dResult * 180 / Math.PI).ToString()
                End If
            End Using
        End Using
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Rubber-band polyline jig. pointCollection holds fixed points, and while drawing the polyline
    ''' has one more vertex than that, the last one following the cursor in MyLastPoint.
    ''' ReduceProject fixes the cursor point and OrderBookmark drops the trailing vertex.
    ''' </summary>
    Private Class MenuItemLoader
        Inherits EntityJig
        Private pointCollection As New Point3dCollection
        Private MyLastPoint As Point3d

        Public Sub New()
            ' Starts with one vertex at the origin, width 2, which becomes the cursor vertex.
            MyBase.New(DirectCast(New Polyline, Entity))
            Dim pline As Polyline = DirectCast(MyBase.Entity, Polyline)
            pline.SetDatabaseDefaults()
            pline.ColorIndex = 1
            pline.AddVertexAt(0, New Point2d(0, 0), 0, 2, 2)
        End Sub

        ''' <summary>
        ''' Copies each fixed point onto its vertex, then moves the last vertex to the cursor.
        ''' </summary>
        Protected Overrides Function Update() As Boolean
            Dim pline As Polyline = DirectCast(MyBase.Entity, Polyline)
            For pointIndex As Integer = 0 To pointCollection.Count - 1
                pline.SetPointAt(pointIndex, New Point2d(pointCollection(pointIndex).X, pointCollection(pointIndex).Y))
            Next
            pline.SetPointAt(pline.NumberOfVertices - 1, New Point2d(MyLastPoint.X, MyLastPoint.Y))
            Return Not MyLastPoint.Equals(Nothing)
        End Function

        Public Sub ReduceProject()
            ' Fixes the current cursor point and adds a placeholder vertex, which Update moves to
            ' the cursor on the next sample.
            Dim pointIndex As Integer = pointCollection.Add(MyLastPoint)
            Dim pline As Polyline = DirectCast(MyBase.Entity, Polyline)
            pline.AddVertexAt(pline.NumberOfVertices, New Point2d(0, 0), 0, 2, 2)
        End Sub

        Public Sub OrderBookmark()
            Dim pline As Polyline = CType(MyBase.Entity, Polyline)
            ' Index pointCollection.Count is the trailing cursor vertex; with 3 fixed points it
            ' removes vertex 3, leaving only fixed points.
            pline.RemoveVertexAt(pointCollection.Count)
        End Sub

        Public Function GenerateDialog() As Entity
            Return MyBase.Entity
        End Function

        ''' <summary>
        ''' The first point is asked for with no base point; later ones rubber-band from the last
        ''' fixed point.
        ''' </summary>
        Protected Overrides Function Sampler(ByVal prompts As JigPrompts) As SamplerStatus
            Dim jigOpts As New JigPromptPointOptions()
            jigOpts.UserInputControls = UserInputControls.GovernedByOrthoMode Or UserInputControls.NullResponseAccepted Or UserInputControls.DontEchoCancelForCtrlC Or UserInputControls.DontUpdateLastPoint Or UserInputControls.NoDwgLimitsChecking Or UserInputControls.NoNegativeResponseAccepted
            If pointCollection.Count = 0 Then
                jigOpts.Message = OtherVersion.stringList(28)
            ElseIf pointCollection.Count > 0 Then
                jigOpts.BasePoint = pointCollection(pointCollection.Count - 1)
                jigOpts.UseBasePoint = True
                jigOpts.Message = OtherVersion.stringList(29)
            Else
                Return SamplerStatus.NoChange
            End If

            Dim jigres As PromptPointResult = prompts.AcquirePoint(jigOpts)
            ' An unchanged point returns NoChange so the jig skips a redraw; this test runs before
            ' the status check.
            If MyLastPoint = jigres.Value Then
                Return SamplerStatus.NoChange
            End If
            If jigres.Status = PromptStatus.OK Then
                MyLastPoint = jigres.Value
                Return SamplerStatus.OK
            End If
            Return SamplerStatus.Cancel
        End Function

    End Class

End Class
