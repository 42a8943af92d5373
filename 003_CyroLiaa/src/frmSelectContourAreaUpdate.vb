' Dialog that takes a polyline picked in the active AutoCAD drawing, builds its vertex list, shows
' an area difference and lets the user choose a run of vertices before closing with OK.
' CommandButton2 has to run first: it fills subWindowList, TargetWindowSite, InsertingWindowList
' and LineCollection and enables Button1, Button2 and Button4, and the other handlers read that
' shared state. Button1 and Button2 pick the vertex run again, this time interactively, into
' LineCollection. The area boxes keep txtXmlArea equal to the searched area minus the current
' area. CommandButton5 and Button4 check that difference and the optional angle, then store the
' results in DynamicPreview and LevelHeight. Each editor interaction runs inside an
' EditorUserInteraction obtained from OptionsDictionary.ReduceProject for this form.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports System.Windows.Forms
Imports AcApp = Autodesk.AutoCAD.ApplicationServices.Application

Public Class frmSelectContourAreaUpdate
    ''' <summary>
    ''' Ids filled by MenuItemList.SelectObjects. Only entry 0 is ever read; it is the object whose
    ''' vertices, stored AREA values and polyline area fill the form.
    ''' </summary>
    Dim subWindowList As List(Of ObjectId) = New List(Of ObjectId)
    ''' <summary>
    ''' Angle in radians, set from txtAngle in degrees times π / 180 only when Panel1 is enabled and
    ''' CheckBox1 is checked. For example, 90 becomes about 1.5708.
    ''' </summary>
    Friend LevelHeight As Double = 0
    ''' <summary>
    ''' Set to True by CommandButton5 and Button4 once validation passes, and to False when a typed
    ''' angle is taken into LevelHeight instead.
    ''' </summary>
    Friend DynamicPreview As Boolean = False
    ''' <summary>
    ''' Holds the selected object id in lockInitialized and the deduplicated vertex list in
    ''' GeneralList. The picking routines read vertices through ReduceProject(), with X in
    ''' lockInitialized and Y in windowCollection.
    ''' </summary>
    Friend TargetWindowSite As WindowSite = New WindowSite
    ''' <summary>
    ''' Separate list copy of the vertex list built in CommandButton2. CommandButton5 and Button4
    ''' rebuild GeneralList from a fresh copy of it.
    ''' </summary>
    Friend InsertingWindowList As List(Of FormSerializer) = New List(Of FormSerializer)
    ''' <summary>
    ''' Passed to UCSMatrix in several handlers, and replaced by the result of SetUcs in Button4.
    ''' </summary>
    Friend CurrentUcs As ObjectId
    ''' <summary>
    ''' Indices of the chosen vertices. CommandButton2 fills it with vertices that matched nothing
    ''' known; Button1 and Button2 refill it from clicks.
    ''' </summary>
    Friend LineCollection As List(Of Integer) = New List(Of Integer)
    ''' <summary>
    ''' True when the chosen indices do not form one unbroken run, or when there are none. It picks
    ''' the Label5 text and decides whether Panel1 is enabled.
    ''' </summary>
    Friend isCancelWindowMoved As Boolean = False

    Public Sub New()

        InitializeComponent()

        ' Changing this state raises rbtCurArea1_CheckedChanged, which enables txtCurArea1 and
        ' recomputes txtXmlArea.
        Me.rbtCurArea1.Checked = True

    End Sub

    ''' <summary>
    ''' Shared key filter for the area and angle boxes. Every key is rejected first, then digits,
    ''' backspace (8), Enter (13) and the period (46) are let back through. The minus sign is not
    ''' among them, so typed values here cannot be negative.
    ''' </summary>
    Private Sub NumericText_KeyPress(ByVal o As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCurArea1.KeyPress, txtSearchedArea.KeyPress, txtCurArea2.KeyPress, txtAngle.KeyPress

        e.Handled = True

        If Char.IsDigit(e.KeyChar) _
            Or e.KeyChar = ChrW(8) _
            Or e.KeyChar = ChrW(13) _
            Or CStr(e.KeyChar) = Chr(46) Then

            e.Handled = False

        End If

    End Sub

    Private Sub CommandButton2_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles CommandButton2.Click

        Dim CheckSameInterface = UCSMatrix(Nothing, Me.CurrentUcs)

        Using oEditor As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)

            ' Clears the lists and flag from any earlier run, so a new selection starts from empty
            ' lists and an unbroken state.
            Me.subWindowList.Clear()
            Me.LineCollection.Clear()
            Me.isCancelWindowMoved = False

            MenuItemList.SelectObjects(Me.subWindowList)

            ' With nothing selected, the action buttons are disabled and TargetWindowSite is
            ' replaced with an empty one, so no later handler works on the previous object's
            ' vertices.
            If Me.subWindowList.Count = 0 Then

                Me.Button1.Enabled = False
                Me.Button4.Enabled = False
                Me.Button2.Enabled = False
                Me.TargetWindowSite = New WindowSite()
                Exit Sub

            End If

            Me.Button2.Enabled = True
            Me.Button4.Enabled = True
            Me.Button1.Enabled = True

            Dim WindowLayer As String = CStr(Builder.fp(0))

            Dim isLayerExists As Boolean = OtherVersion.CreateLayer(WindowLayer)

            Builder.acm()

            ' Points already stored on that layer. A vertex that matches one of them is replaced
            ' below by the stored entry.
            Dim WindowSite_L As List(Of FormSerializer) = GetWindowPointList(WindowLayer, True)

            ' Vertex list of the first selected object, as FormSerializer entries.
            Dim WindowPoints As List(Of FormSerializer) = MenuInfo.ReduceProject(Me.subWindowList(0), "", False, 0)

            Dim WindowList As List(Of FormSerializer) = New List(Of FormSerializer)

            WindowList.Clear()

            Me.TargetWindowSite = New WindowSite()

            ' Each vertex is copied into a new entry with a new aw object and urlInstance 0, then
            ' checked against WindowList and, on -1, against the layer points. Only vertices that
            ' match neither are added to LineCollection, by their index here. Example: vertices A,
            ' B, A, C with only B on the layer give WindowList A, B (layer entry), C and
            ' LineCollection {0, 3}.
            For i As Integer = 0 To WindowPoints.Count - 1

                Dim w As New FormSerializer
                w.lockInitialized = WindowPoints(i).lockInitialized
                w.windowCollection = WindowPoints(i).windowCollection
                w.aw = New Object
                w.urlInstance = 0

                Dim p As Integer = CInt(Builder.fe.OrderBookmark(WindowList, w))

                If p = -1 Then

                    p = CInt(Builder.fe.OrderBookmark(WindowSite_L, w))

                    If p = -1 Then

                        Me.LineCollection.Add(i)
                        WindowList.Add(w)

                    Else

                        WindowList.Add(WindowSite_L(p))

                    End If

                End If

            Next

            ' aq records each entry's final position in WindowList. SearchWindowByPoint later adds
            ' ComparePoint(j).aq to map its rotated copy back to these positions.
            For j As Integer = 0 To WindowList.Count - 1

                Dim p_c As FormSerializer = WindowList(j)

                p_c.aq = j

                WindowList(j) = p_c

            Next

            Me.TargetWindowSite.GeneralList = WindowList

            ' GeneralList and InsertingWindowList hold the same entries but are separate List
            ' objects, so adding or removing items in one leaves the other unchanged.
            Me.InsertingWindowList = New List(Of FormSerializer)(WindowList)

            Dim AreaAppName As String = "AREA"

            ' Values stored under "AREA" for the object. When at least two come back, the first
            ' fills the current area and the second the searched area; otherwise both show "0".
            Dim RecV_List As List(Of Object) = FormQueue.ReduceProject(AreaAppName, Me.subWindowList(0), Nothing, Nothing)

            If RecV_List.Count > 1 Then

                Me.txtCurArea1.Text = CStr(RecV_List(0))
                Me.txtSearchedArea.Text = CStr(RecV_List(1))

            Else

                Me.txtCurArea1.Text = "0"
                Me.txtSearchedArea.Text = "0"

            End If

            Dim oDb As Database
            Dim oDoc As Document = AcApp.DocumentManager.MdiActiveDocument
            oDb = oDoc.Database

            ' The polyline's own area, rounded to 2 places, always goes to txtCurArea2; for
            ' example, 12.3456 becomes 12.35. If the first selection is not a Polyline, CType
            ' throws here.
            Using oTrans As Transaction = oDb.TransactionManager.StartTransaction()

                Dim subpoly As Polyline = CType(oTrans.GetObject(Me.subWindowList(0), OpenMode.ForRead), Polyline)

                Me.txtCurArea2.Text = CStr(Math.Round(subpoly.Area, 2))

            End Using

            ' The stored current area is used when it is neither empty nor "0"; otherwise the
            ' measured area is chosen. Either change of radio state raises
            ' rbtCurArea1_CheckedChanged, which recomputes the difference.
            If (Me.txtCurArea1.Text = "") = False And (Me.txtCurArea1.Text = "0") = False Then

                Me.rbtCurArea1.Checked = True

            Else

                Me.rbtCurArea2.Checked = True

            End If

            ' The object id is kept so SearchWindowByPoint and PickWindowPoint can highlight it
            ' while the user clicks.
            Me.TargetWindowSite.lockInitialized = Me.subWindowList(0)

        End Using

        '判别线形类型

        Me.LineCollection = Me.LineCollection.Distinct.ToList

        ' The gap test below compares neighbours, so it needs the deduplicated indices in
        ' ascending order.
        Me.LineCollection.Sort()

        ' No new vertices means there is no run, so the state is marked broken.
        If Me.LineCollection.Count = 0 Then

            Me.isCancelWindowMoved = True

        Else

            ' Neighbours must differ by exactly 1. One gap is accepted only when the run wraps from
            ' index 0 to the last index. Example: 6 points, {0, 1, 5} and {0, 1, 4, 5} count as
            ' unbroken.
            Dim gapSeen As Boolean = False
            For i As Integer = 1 To Me.LineCollection.Count - 1

                If Math.Abs(Me.LineCollection(i - 1) - Me.LineCollection(i)) <> 1 Then

                    ' Only the first gap can be excused, and only when the run touches both index
                    ' 0 and the last index. With 6 points, {0, 2, 5} excuses the 0→2 gap and then
                    ' fails at 2→5.
                    If Not gapSeen And Me.LineCollection(0) = 0 And Me.LineCollection(Me.LineCollection.Count - 1) = Me.TargetWindowSite.ReduceProject().Count - 1 Then

                        gapSeen = True
                        Continue For

                    End If

                    Me.isCancelWindowMoved = True
                    Exit For

                End If

            Next i

        End If

        ' Panel1 is enabled only for an unbroken run of at least two indices. CommandButton5 and
        ' Button4 read the angle only while it is enabled.
        Me.Panel1.Enabled = False

        ' With one index or none, CommandButton5 is disabled and Label5 keeps its previous text.
        If Me.LineCollection.Count > 1 Then

            If Me.isCancelWindowMoved Then

                Me.Label5.Text = "折断线形"

            Else

                Me.Label5.Text = "绘制上部"

                Me.Panel1.Enabled = True

            End If

            Me.CommandButton5.Enabled = True

        Else

            Me.CommandButton5.Enabled = False

        End If

        ' Shows the number of distinct new vertex indices, for example 3 for {0, 1, 2}.
        Me.Label2.Text = "找到同类型窗体个数：" & CStr(Me.LineCollection.Count)

        ' Brings the form back to the front after the editor interaction.
        Me.Activate()

    End Sub

    Private Sub CommandButton4_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles CommandButton4.Click

        Dim CheckSameInterface = UCSMatrix(Nothing, Me.CurrentUcs)

        ' Cancel closes without touching the fields, so they keep whatever the last selection
        ' left.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds LineCollection through SearchWindowByPoint, which writes the chosen indices itself.
    ''' The index it returns is not needed for the result here.
    ''' </summary>
    Private Sub Button1_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.LineCollection.Clear()

        Dim AtIndex As Integer = Me.SearchWindowByPoint()

        ' More than one pick always counts as broken. A single pick is treated as none, and both
        ' reset the labels.
        If Me.LineCollection.Count > 1 Then

            Me.isCancelWindowMoved = True

            ' A run found by clicking always leaves Panel1 disabled and Label5 on the broken-line
            ' text, so the angle is never read after Button1.
            Me.Panel1.Enabled = False

            Me.Label2.Text = "找到同类型窗体个数：" & CStr(Me.LineCollection.Count)

            Me.CommandButton5.Enabled = True

            Me.LineCollection.Sort()

            Me.Label5.Text = "折断线形"

        Else

            Me.Label5.Text = ""

            ' Clearing drops a lone index, and with CommandButton5 disabled the dialog cannot
            ' finish on a single vertex.
            Me.LineCollection.Clear()

            Me.Label2.Text = "没有可点击的窗"

            Me.CommandButton5.Enabled = False

        End If

        Me.Activate()

    End Sub

    '找不到窗户时直接搜索总的

    Private Function SearchWindowByPoint() As Integer

        ' Zooms to the vertex extents, highlights the object, then repeatedly asks for a start
        ' vertex and runs MemoryQueue from it around the outline. The indices MemoryQueue accepts
        ' go into LineCollection, and the index of the last matched click is returned, or -1.
        Dim AtIndex As Integer
        Dim TraceBackMenu As Database
        Dim oDoc As Document = AcApp.DocumentManager.MdiActiveDocument
        TraceBackMenu = oDoc.Database
        Dim oEd As Editor = oDoc.Editor
        AtIndex = -1

        Using oEditor As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)

            ' Index 0 holds X and index 1 holds Y; index 2 stays 0. MapBound is the minimum corner
            ' and SubMapBound the maximum corner.
            Dim MapBound(2) As Double, SubMapBound(2) As Double

            MapBound(0) = 0
            MapBound(1) = 0
            MapBound(2) = 0
            SubMapBound(0) = 0
            SubMapBound(1) = 0
            SubMapBound(2) = 0

            ' The first vertex seeds both corners and later vertices widen them. Example: (0,0),
            ' (10,0) and (10,5) give minimum (0,0) and maximum (10,5).
            For i As Integer = 0 To Me.TargetWindowSite.ReduceProject().Count - 1

                Dim r_x As Double = Me.TargetWindowSite.ReduceProject()(i).lockInitialized
                Dim r_y As Double = Me.TargetWindowSite.ReduceProject()(i).windowCollection

                StoreSettings.OrderBookmark(MapBound, SubMapBound, r_x, r_y)

                If i = 0 Then

                    MapBound(0) = r_x
                    SubMapBound(0) = r_x
                    MapBound(1) = r_y
                    SubMapBound(1) = r_y

                Else

                    If r_x < MapBound(0) Then

                        MapBound(0) = r_x

                    End If

                    If r_y < MapBound(1) Then

                        MapBound(1) = r_y

                    End If

                    If r_x > SubMapBound(0) Then

                        SubMapBound(0) = r_x

                    End If

                    If r_y > SubMapBound(1) Then

                        SubMapBound(1) = r_y

                    End If

                End If

            Next

            ' Each side is padded by a tenth of its span, then the zoom adds a tenth of the padded
            ' span. Example: X from 0 to 10 pads to -1..11 and zooms to -2.2..12.2. A zero span on
            ' an axis gets no padding.
            Dim Offset As Double = (SubMapBound(0) - MapBound(0)) / 10
            Dim MinfixOffset As Double = (SubMapBound(1) - MapBound(1)) / 10

            SubMapBound(0) = SubMapBound(0) + Offset
            SubMapBound(1) = SubMapBound(1) + MinfixOffset
            MapBound(0) = MapBound(0) - Offset
            MapBound(1) = MapBound(1) - MinfixOffset

            Dim aVx As Double = Math.Abs(SubMapBound(0) - MapBound(0)) / 10
            Dim aVY As Double = Math.Abs(SubMapBound(1) - MapBound(1)) / 10

            ZoomWindow(SubMapBound(0) + aVx, MapBound(0) - aVx, SubMapBound(1) + aVY, MapBound(1) - aVY)

            ' maxMeter = 50 + (padded Y span / 100) * 10, so a padded Y span of 200 gives 70. The
            ' value is passed to MemoryQueue.
            Dim maxMeter, dsm, maxDetector As Double

            maxMeter = 0

            dsm = SubMapBound(1) - MapBound(1)

            maxDetector = dsm / 100

            maxMeter = 50 + maxDetector * 10

            Dim TipsResult As DialogResult = MessageBox.Show("请在图中点选窗户所在位置", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Using oTrans As Transaction = TraceBackMenu.TransactionManager.StartTransaction()

                Dim searchedLine As Entity
                ' The object stays highlighted through the whole pick loop. It is unhighlighted in
                ' a second transaction after the loop.
                searchedLine = CType(oTrans.GetObject(CType(Me.TargetWindowSite.lockInitialized, ObjectId), OpenMode.ForWrite), Entity)
                searchedLine.Highlight()

                oTrans.Commit()

            End Using

            Dim HasWindow As Boolean

            ' The prompt number is LineCollection.Count + 1. Any status other than OK, including
            ' Enter (AllowNone) or Esc, ends the loop.
            Do

                Dim LoadScreen As Object = MenuInfo.lockInitialized & "请点选第"
                Dim AtCount As Integer = Me.LineCollection.Count + 1
                Dim SearchQueue As New PromptPointOptions(CStr(LoadScreen & CStr(AtCount) & "个窗户点："))
                SearchQueue.AllowNone = True
                Dim SearchWindow As PromptPointResult = oEd.GetPoint(SearchQueue)

                If SearchWindow.Status <> PromptStatus.OK Then

                    Exit Do

                End If

                Dim FindPoint As Point3d = SearchWindow.Value

                Dim p1 As New FormSerializer
                p1.lockInitialized = FindPoint.X
                p1.windowCollection = FindPoint.Y

                AtIndex = CInt(Builder.fe.ReduceProject(Me.TargetWindowSite.ReduceProject(), p1))

                HasWindow = True

                ' -1 means the click matched no vertex. Yes prompts again, and any other answer
                ' ends the loop with AtIndex at -1.
                If AtIndex = -1 Then

                    Dim ReportResult As DialogResult = MessageBox.Show(CStr("没有找到对应的窗点，" & (MenuInfo.lockInitialized & "是否重新选择？")), "警告", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

                    If ReportResult <> DialogResult.Yes Then

                        Exit Do

                    End If

                Else

                    If Not HasWindow Then

                        Exit Do

                    End If

                    ' Rotates the vertex list so it starts at the clicked vertex. Example: with 5
                    ' vertices and AtIndex 2, the order is 2, 3, 4, 0, 1.
                    Dim ComparePoint = New List(Of FormSerializer)

                    For I As Integer = AtIndex To Me.TargetWindowSite.ReduceProject().Count - 1

                        ComparePoint.Add(Me.TargetWindowSite.ReduceProject()(I))

                    Next

                    For I As Integer = 0 To AtIndex - 1

                        ComparePoint.Add(Me.TargetWindowSite.ReduceProject()(I))

                    Next

                    Dim LastPoint As FormSerializer = ComparePoint(ComparePoint.Count - 1)

                    ' GetAngle takes the last, first and second points of the rotated list. With
                    ' the start appended and the reversal at the top of the inner loop, an angle
                    ' under 180 leaves the net order forward (2,3,4,0,1,2), and any other angle
                    ' leaves it backward (2,1,0,4,3,2).
                    Dim MindDirector As Double = GetAngle(LastPoint.lockInitialized, ComparePoint(ComparePoint.Count - 1).windowCollection, ComparePoint(0).lockInitialized, ComparePoint(0).windowCollection, ComparePoint(1).lockInitialized, ComparePoint(1).windowCollection)

                    ComparePoint.Add(ComparePoint(0))

                    If MindDirector < 180 Then

                        ComparePoint.Reverse()

                    End If

                    Dim xpl As Polyline = WindowService.MoveWindow()
                    Dim SearchDialog As MemoryQueue
                    Dim WindowWords As PromptStatus

                    ' Each Keyword status from MemoryQueue flips the direction and clears
                    ' LineCollection before running again. Any other status leaves this loop.
                    Do

                        ComparePoint.Reverse()

                        SearchDialog = New MemoryQueue(xpl, ComparePoint, maxMeter)
                        WindowWords = SearchDialog.ReduceProject()

                        If WindowWords <> PromptStatus.Keyword Then

                            Exit Do

                        End If

                        Me.LineCollection.Clear()

                    Loop

                    ' On OK, j = 0 goes back to the click prompt, and j equal to the vertex count
                    ' takes every index. Otherwise the aq values of entries 0 to j are added; for
                    ' example, j = 2 adds three entries.
                    If WindowWords = PromptStatus.OK Then

                        If SearchDialog.j = 0 Then

                            Continue Do

                        End If

                        If SearchDialog.j = Me.TargetWindowSite.ReduceProject().Count Then

                            For j As Integer = 0 To Me.TargetWindowSite.ReduceProject().Count - 1

                                Me.LineCollection.Add(j)

                            Next

                            Exit Do

                        End If

                        For j As Integer = 0 To SearchDialog.j

                            Me.LineCollection.Add(ComparePoint(j).aq)

                        Next

                        Exit Do

                    End If

                    ' A status other than OK or Keyword discards the picks and ends the loop.
                    Me.LineCollection.Clear()

                    Exit Do

                End If

            Loop

            ' Every Exit Do reaches this point, so the highlight is removed however the loop
            ' ended.
            Using oTrans As Transaction = TraceBackMenu.TransactionManager.StartTransaction()

                Dim currentCenter As Entity
                currentCenter = CType(oTrans.GetObject(CType(Me.TargetWindowSite.lockInitialized, ObjectId), OpenMode.ForWrite), Entity)
                currentCenter.Unhighlight()
                oTrans.Commit()

            End Using

        End Using

        AcApp.DocumentManager.MdiActiveDocument.Editor.Regen()

        ' Button1 ignores this value; the result it uses is LineCollection.
        Return AtIndex

    End Function

    ''' <summary>
    ''' Asks for one vertex click and returns its index, or -1 when the user declines, cancels or
    ''' refuses to pick again. With ChooseUp, the click must also be next to an index already in
    ''' LineCollection. SearchUp only turns the opening message into a Yes/No question.
    ''' </summary>
    Private Function PickWindowPoint(ByVal LoadScreen As String,
                                     Optional ByVal ChooseUp As Boolean = False,
                                     Optional ByVal SearchUp As Boolean = False) As Integer

        Dim Margin As Integer
        Dim TraceBackMenu As Database
        Dim oDoc As Document = AcApp.DocumentManager.MdiActiveDocument
        TraceBackMenu = oDoc.Database
        Dim oEd As Editor = oDoc.Editor
        Margin = -1

        Using oEditor As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)

            Using oTrans As Transaction = TraceBackMenu.TransactionManager.StartTransaction()

                Dim PromptResult As PromptPointResult

                Dim oEnt As Entity
                ' The highlight is removed on each return path below: both early returns and the
                ' normal end.
                oEnt = CType(oTrans.GetObject(CType(Me.TargetWindowSite.lockInitialized, ObjectId), OpenMode.ForRead), Entity)
                oEnt.Highlight()

                ' Same extent and padding arithmetic as SearchWindowByPoint. MapBoundX holds the
                ' minimum X and Y, and MapBoundY holds the maximum X and Y.
                Dim MapBoundX(2) As Double
                Dim MapBoundY(2) As Double

                MapBoundX(0) = 0
                MapBoundX(1) = 0
                MapBoundX(2) = 0
                MapBoundY(0) = 0
                MapBoundY(1) = 0
                MapBoundY(2) = 0

                For i As Integer = 0 To Me.TargetWindowSite.ReduceProject().Count - 1

                    Dim r_x As Double = Me.TargetWindowSite.ReduceProject()(i).lockInitialized
                    Dim r_y As Double = Me.TargetWindowSite.ReduceProject()(i).windowCollection

                    StoreSettings.OrderBookmark(MapBoundX, MapBoundY, r_x, r_y)

                    If i = 0 Then

                        MapBoundX(0) = r_x
                        MapBoundY(0) = r_x
                        MapBoundX(1) = r_y
                        MapBoundY(1) = r_y

                    Else

                        If r_x < MapBoundX(0) Then

                            MapBoundX(0) = r_x

                        End If

                        If r_y < MapBoundX(1) Then

                            MapBoundX(1) = r_y

                        End If

                        If r_x > MapBoundY(0) Then

                            MapBoundY(0) = r_x

                        End If

                        If r_y > MapBoundY(1) Then

                            MapBoundY(1) = r_y

                        End If

                    End If

                Next

                Dim Offset As Double = (MapBoundY(0) - MapBoundX(0)) / 10
                Dim MinfixOffset As Double = (MapBoundY(1) - MapBoundX(1)) / 10

                MapBoundY(0) = MapBoundY(0) + Offset
                MapBoundY(1) = MapBoundY(1) + MinfixOffset
                MapBoundX(0) = MapBoundX(0) - Offset
                MapBoundX(1) = MapBoundX(1) - MinfixOffset

                Dim aVx As Double = Math.Abs(MapBoundY(0) - MapBoundX(0)) / 10

                Dim aVY As Double = Math.Abs(MapBoundY(1) - MapBoundX(1)) / 10

                ZoomWindow(MapBoundY(0) + aVx, MapBoundX(0) - aVx, MapBoundY(1) + aVY, MapBoundX(1) - aVY)

                ' Answering No returns -1 at once, which Button2 takes as the end of picking.
                If ChooseUp Or SearchUp Then

                    Dim SearchWindow As DialogResult = MessageBox.Show(LoadScreen, "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If SearchWindow <> DialogResult.Yes Then

                        oEnt.Unhighlight()
                        Return -1

                    End If

                Else

                    Dim LoadResult As DialogResult = MessageBox.Show(LoadScreen, "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                Do

                    PromptResult = oEd.GetPoint(MenuInfo.lockInitialized & LoadScreen)

                    If PromptResult.Status = PromptStatus.OK Then

                        Dim StartPoint_t As Point3d
                        StartPoint_t = PromptResult.Value
                        Dim StartCmd As New FormSerializer

                        StartCmd.lockInitialized = StartPoint_t.X
                        StartCmd.windowCollection = StartPoint_t.Y

                        Margin = CInt(Builder.fe.ReduceProject(Me.TargetWindowSite.ReduceProject(), StartCmd))

                        If Margin = -1 Then

                            Dim DirMapX As DialogResult = MessageBox.Show(CStr("没有找到对应的窗点，" & (MenuInfo.lockInitialized & "是否重新选择？")), "警告", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

                            If DirMapX = DialogResult.Yes Then

                                Continue Do

                            End If

                            oEnt.Unhighlight()
                            Return -1

                        End If

                        ' Without ChooseUp, any matched vertex is accepted.
                        If Not ChooseUp Then

                            Exit Do

                        End If

                        ' A click is accepted when: nothing is picked yet; it wraps between first
                        ' pick 0 and the last vertex, or between a last pick on the last vertex
                        ' and 0; it is one away from the latest pick; or it neighbours any earlier
                        ' pick. With 6 vertices and picks {0, 1}, 5 and 2 pass, but 3 does not.
                        If Me.LineCollection.Count = 0 Then

                            Exit Do

                        End If

                        If Me.LineCollection(0) = 0 And Margin = Me.TargetWindowSite.ReduceProject().Count - 1 Then

                            Exit Do

                        End If

                        If Me.LineCollection(Me.LineCollection.Count - 1) = Me.TargetWindowSite.ReduceProject().Count - 1 And Margin = 0 Then

                            Exit Do

                        End If

                        If Math.Abs(Me.LineCollection(Me.LineCollection.Count - 1) - Margin) = 1 Then

                            Exit Do

                        End If

                        If Me.LineCollection.Contains(Margin - 1) Or Me.LineCollection.Contains(Margin + 1) Then

                            Exit Do

                        End If

                        ' Yes returns to the point prompt; any other answer returns -1.
                        Dim NearResult As DialogResult = MessageBox.Show(CStr("所选点与已选点不相邻，" & (MenuInfo.lockInitialized & "是否重新选择？")), "警告", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

                        If NearResult <> DialogResult.Yes Then

                            Margin = -1

                            Exit Do

                        End If

                    Else

                        ' Enter or Esc at the point prompt ends picking with -1.
                        Margin = -1

                        Exit Do

                    End If

                Loop

                oEnt.Unhighlight()

            End Using

        End Using

        Return Margin

    End Function

    Private Sub CommandButton5_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles CommandButton5.Click

        ' The text passed through Builder.UnregisterProject must be numeric. An empty or
        ' non-numeric difference stops here with a message.
        If Trim(Me.txtXmlArea.Text) = "" OrElse Not IsNumeric(Builder.UnregisterProject(Me.txtXmlArea.Text)) Then

            Dim ProgressResult As DialogResult = MessageBox.Show("请输入标准面积！")

            Exit Sub

        End If

        ' A zero difference is refused, so the current area has to differ from the searched area.
        If CDbl(Builder.UnregisterProject(Me.txtXmlArea.Text)) = 0 Then

            Dim ProgressResult As DialogResult = MessageBox.Show("标准面积不能为0！")

            Exit Sub

        End If

        Me.DynamicPreview = True

        ' The angle is read only while Panel1 is enabled and CheckBox1 is checked. Degrees become
        ' radians, for example 45 becomes about 0.7854.
        If Me.Panel1.Enabled Then

            If Me.CheckBox1.Checked Then

                If Not IsNumeric(Me.txtAngle.Text) Then

                    Dim AdResult As DialogResult = MessageBox.Show("角度必须为数字！")

                    Exit Sub

                End If

                Me.DynamicPreview = False
                Me.LevelHeight = Math.PI * CDbl(Builder.UnregisterProject(Me.txtAngle.Text)) / 180

            End If

        End If

        Dim R = UCSMatrix(Nothing, Me.CurrentUcs)

        ' A fresh copy of InsertingWindowList replaces GeneralList before the form closes with OK.
        Me.TargetWindowSite.GeneralList = New List(Of FormSerializer)(Me.InsertingWindowList)

        Me.DialogResult = DialogResult.OK

        Me.Close()

    End Sub

    ''' <summary>
    ''' txtXmlArea is reset to "0" first and overwritten only when both inputs are numeric. It
    ''' becomes searched minus current, with current taken from txtCurArea1 or txtCurArea2 according
    ''' to the radio button. Example: searched 120 and current 100.5 give 19.5.
    ''' </summary>
    Private Sub AreaText_TextChanged(ByVal o As Object, ByVal e As System.EventArgs) Handles txtCurArea1.TextChanged, txtSearchedArea.TextChanged, txtCurArea2.TextChanged

        Me.txtXmlArea.Text = "0"

        Dim t As Double, b, t1 As Double, b1 As Double, d As Double

        If Me.rbtCurArea1.Checked Then
            If IsNumeric(Me.txtCurArea1.Text) And IsNumeric(Me.txtSearchedArea.Text) Then
                t = CDbl(Builder.UnregisterProject(Me.txtCurArea1.Text))
                b = CDbl(Builder.UnregisterProject(Me.txtSearchedArea.Text))
                d = b - t
                Me.txtXmlArea.Text = CStr(d)
            End If
        Else
            If IsNumeric(Me.txtCurArea2.Text) And IsNumeric(Me.txtSearchedArea.Text) Then
                t1 = CDbl(Builder.UnregisterProject(Me.txtCurArea2.Text))
                b1 = CDbl(Builder.UnregisterProject(Me.txtSearchedArea.Text))
                d = b1 - t1
                Me.txtXmlArea.Text = CStr(d)
            End If
        End If

    End Sub

    Private Sub rbtCurArea1_CheckedChanged(ByVal o As Object, ByVal e As System.EventArgs) Handles rbtCurArea1.CheckedChanged

        Me.txtCurArea1.Enabled = Me.rbtCurArea1.Checked

        ' Unchecking also raises CheckedChanged, so switching to rbtCurArea2 recomputes through
        ' this handler too.
        Me.AreaText_TextChanged(New Object, New System.EventArgs)

    End Sub

    '单选按钮B

    Private Sub rbtCurArea2_CheckedChanged(ByVal o As Object, ByVal e As System.EventArgs) Handles rbtCurArea2.CheckedChanged

        ' Only toggles the box; the recompute comes from rbtCurArea1_CheckedChanged, which fires
        ' on the same switch.
        Me.txtCurArea2.Enabled = Me.rbtCurArea2.Checked

    End Sub

    ''' <summary>
    ''' When the text is neither a number nor a lone "-", or contains a space, the character before
    ''' the caret is removed. The removal changes Text and raises this handler again, so it repeats
    ''' until the text is valid. With the caret at 0, Remove throws and the inner catch leaves the
    ''' text unchanged.
    ''' </summary>
    Private Sub txtXmlArea_TextChanged(ByVal o As Object, ByVal e As System.EventArgs) Handles txtXmlArea.TextChanged

        Dim c As TextBox
        Dim x As Exception = New Exception()

        c = CType(o, TextBox)

        Try

            If c.Text <> "-" Then

                Dim currentWidth As Double = CDbl(Builder.UnregisterProject(c.Text))

                If c.Text.Contains(" ") Then Throw x

            End If

        Catch ex As Exception

            Try
                Dim position As Integer = c.SelectionStart - 1
                c.Text = c.Text.Remove(position, 1)
                c.SelectionStart = position
                c.SelectionLength = 0
            Catch ex1 As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Works like NumericText_KeyPress, but also lets '-' (45) through and refuses a second period.
    ''' </summary>
    Private Sub txtXmlArea_KeyPress(ByVal o As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXmlArea.KeyPress

        e.Handled = True

        If Char.IsDigit(e.KeyChar) _
            Or e.KeyChar = ChrW(8) _
            Or e.KeyChar = ChrW(13) _
            Or e.KeyChar = ChrW(45) _
            Or CStr(e.KeyChar) = Chr(46) Then

            If (e.KeyChar = "."c) And o.Text.Contains("."c) Then

                Exit Sub

            End If

            e.Handled = False

        End If

    End Sub

    '点击按钮'替换'

    Private Sub Button2_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Picks vertices one at a time with the adjacency check until PickWindowPoint returns -1,
        ' or until every vertex is picked, in which case -1 is added directly. Distinct drops a
        ' repeated click, so the loop goes on while the last entry is not -1.
        Me.LineCollection.Clear()

        Dim SearchDialog As Integer

        Do

            If Me.LineCollection.Count = Me.TargetWindowSite.ReduceProject().Count Then

                Me.LineCollection.Add(-1)

            Else

                Me.LineCollection.Add(Me.PickWindowPoint("请点选第" & CStr(Me.LineCollection.Count + 1) & "个窗户点：", True, True))

                Me.LineCollection = Me.LineCollection.Distinct.ToList

            End If

            SearchDialog = Me.LineCollection(Me.LineCollection.Count - 1)

        Loop While SearchDialog <> -1

        ' The loop always leaves -1 as the last entry, so this removal leaves only real indices.
        If Me.LineCollection.Count > 0 Then

            Me.LineCollection.RemoveAt(Me.LineCollection.Count - 1)

            ' Picks were already checked for adjacency, so two or more are taken as an unbroken
            ' run, and Panel1 is enabled so the angle can be used.
            If Me.LineCollection.Count > 1 Then

                Me.isCancelWindowMoved = False

                Me.Panel1.Enabled = True

                Me.Label5.Text = "绘制上部"

                Me.Label2.Text = "找到同类型窗体个数：" & CStr(Me.LineCollection.Count)

                Me.CommandButton5.Enabled = True

                Me.LineCollection.Sort()

            Else

                Me.Label5.Text = ""

                Me.Label2.Text = "没有可点击的窗"

                Me.CommandButton5.Enabled = False

            End If

        End If

        Me.Activate()

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal o As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        ' The angle box and the angle-picking button follow the checkbox.
        Me.txtAngle.Enabled = Me.CheckBox1.Checked
        Me.Button3.Enabled = Me.CheckBox1.Checked

    End Sub

    ''' <summary>
    ''' Lets the user give the angle in the drawing. GetAngle returns radians and the box shows
    ''' degrees, so π/2 shows as 90. Enter or Esc leaves the box unchanged.
    ''' </summary>
    Private Sub Button3_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim TraceBackMenu As Database
        Dim oDoc As Document = AcApp.DocumentManager.MdiActiveDocument
        TraceBackMenu = oDoc.Database
        Dim oEd As Editor = oDoc.Editor

        Using TransactionSet As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)

            Using oTrans As Transaction = TraceBackMenu.TransactionManager.StartTransaction()

                Dim rJDir As PromptDoubleResult
                Dim AngleOptions As New PromptAngleOptions(CStr(MenuInfo.lockInitialized & "请指定角度："))

                AngleOptions.AllowNone = True

                rJDir = oEd.GetAngle(AngleOptions)

                If rJDir.Status = PromptStatus.OK Then

                    Dim Angle As Double = rJDir.Value

                    Me.txtAngle.Text = CStr(Angle * 180 / Math.PI)

                End If

            End Using

        End Using

        Me.Activate()

    End Sub

    ''' <summary>
    ''' Applies the same checks as CommandButton5, then sets a UCS through SetUcs and asks for an
    ''' insertion point. The form stays open.
    ''' </summary>
    Private Sub Button4_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles Button4.Click

        If Trim(Me.txtXmlArea.Text) = "" OrElse Not IsNumeric(Builder.UnregisterProject(Me.txtXmlArea.Text)) Then

            Dim ProgressResult As DialogResult = MessageBox.Show("请输入标准面积！")
            Exit Sub

        End If

        If CDbl(Builder.UnregisterProject(Me.txtXmlArea.Text)) = 0 Then

            Dim ProgressResult As DialogResult = MessageBox.Show("标准面积不能为0！")
            Exit Sub

        End If

        Me.DynamicPreview = True

        If Me.Panel1.Enabled Then

            If Me.CheckBox1.Checked Then

                If Not IsNumeric(Me.txtAngle.Text) Then

                    Dim AdResult As DialogResult = MessageBox.Show("角度必须为数字！")
                    Exit Sub

                End If

                Me.DynamicPreview = False
                Me.LevelHeight = Math.PI * CDbl(Builder.UnregisterProject(Me.txtAngle.Text)) / 180

            End If

        End If

        Dim R = UCSMatrix(Nothing, Me.CurrentUcs)

        Me.TargetWindowSite.GeneralList = New List(Of FormSerializer)(Me.InsertingWindowList)

        Me.CurrentUcs = SetUcs(Me, False)

        Dim TraceBackStream As Document = AcApp.DocumentManager.MdiActiveDocument

        Dim editor As Editor = TraceBackStream.Editor

        Using transactionSet As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)

            Dim UserInputPrompt As PromptPointResult
            Dim SearchDialog As New PromptPointOptions(CStr(MenuInfo.lockInitialized & "请指定插入点："))

            SearchDialog.AllowNone = True
            SearchDialog.AllowArbitraryInput = True

            UserInputPrompt = editor.GetPoint(SearchDialog)

        End Using

        ' GeneralList is rebuilt from InsertingWindowList again after the point prompt, just as
        ' before it.
        Me.TargetWindowSite.GeneralList = New List(Of FormSerializer)(Me.InsertingWindowList)

        Me.Activate()

    End Sub

End Class
