' A Windows Forms dialog, driven from the AutoCAD editor, that takes a boundary picked in the
' drawing, stores its vertices in order in pointTable, and lets the user choose a run of those
' points into selectedIndexes. There are two ways to choose: SelectRegions takes one click and
' then a BitmapSite jig, and SelectRegionsByPath takes click by click while a temporary polyline
' traces the picks. CommandButton2_Click has to run first, because it is the only place that fills
' pointTable and sets BoundaryId, which every later pick and label step opens. Two lengths, one
' from XData and one read from the boundary, feed txtCurArea1 and txtCurArea2. Two scale boxes,
' txtXmlArea and TextBox1, are worked out from each other and from the chosen length, guarded by
' the shared updating flag. Button2_Click draws temporary MText labels over the polylines in
' labelIds and holds them until the user answers a point prompt.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Partial Public Class frmContourParcelCut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the designer controls are built here; pointTable stays an empty StubTable with no
    ''' BoundaryId until CommandButton2_Click fills it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' This holds the entities from the pick in CommandButton2_Click. Items from it give the
    ''' length source, the boundary polyline and the id kept in pointTable.BoundaryId.
    ''' </summary>
    Private selectedIds As New List(Of ObjectId)
    ''' <summary>
    ''' Most handlers start by passing these ids to ImageAttribute.ReduceProject with a default
    ''' ObjectId and then to GroupService.ReduceProject. Button2_Click replaces the list with the
    ''' result of RegistryOptions.ReduceProject(Me) and opens each id as a Polyline.
    ''' </summary>
    Private labelIds As New List(Of ObjectId)
    ''' <summary>
    ''' BoundaryId holds the boundary's ObjectId. ReduceProject() gives the ordered points,
    ''' each with x in lockInitialized, y in windowCollection and its position in aq.
    ''' </summary>
    Friend pointTable As New StubTable
    ''' <summary>
    ''' Holds pointTable positions chosen by the two region pickers: SelectRegions adds the aq of
    ''' points from its rotated list, and SelectRegionsByPath adds matched positions directly. Its
    ''' count sets the Label2 text and is checked against a minimum in CommandButton5_Click and
    ''' Button2_Click.
    ''' </summary>
    Friend selectedIndexes As New List(Of Integer)
    ''' <summary>
    ''' This flag is shared by the two TextChanged handlers. While it holds the set value,
    ''' ScaleInput_TextChanged returns at once, so a box written from code does not start another
    ''' round that writes back into the box being edited.
    ''' </summary>
    Private updating As Boolean = DriveQueue.ReduceProject(107284) <> 0

    Private Sub ConfigContext_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Runs once at form load, before any button can be used, passing ComboBox1 and a
        ' DriveQueue value to ToolbarHelper.ReduceProject.
        ToolbarHelper.ReduceProject(ComboBox1, DriveQueue.ReduceProject(106016))
    End Sub

    Private Sub CommandButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton4.Click
        ' The form's DialogResult is set from a DriveQueue value before the labels are cleared, so
        ' it is already in place when DeviceAttribute.ReduceProject(Me) runs last.
        ViewLayout.ReduceProject(Me, CType(DriveQueue.ReduceProject(106020), DialogResult))
        Dim emptyId As ObjectId
        Dim removed As Object = ImageAttribute.ReduceProject(labelIds, emptyId)
        GroupService.ReduceProject(labelIds)
        DeviceAttribute.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' Starts a fresh pick. Old labels, selected ids and chosen indexes are dropped, the four
    ''' buttons are set, and the user selects into selectedIds. If the selection count equals one
    ''' DriveQueue value, pointTable is emptied and the method returns. Otherwise the buttons are
    ''' set again, the vertices of one selected entity become the numbered points of pointTable, the
    ''' two length boxes are filled, one radio button is checked, and txtXmlArea is recomputed.
    ''' </summary>
    Private Sub CommandButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton2.Click
        Dim handleText As String
        Dim lengths As List(Of Object)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor
        Dim index As Integer
        Dim points As List(Of AssemblyScope)
        Dim i As Integer
        Dim item As AssemblyScope
        Dim pline As Polyline
        Dim emptyId As ObjectId
        Dim removed As Object = ImageAttribute.ReduceProject(labelIds, emptyId)
        GroupService.ReduceProject(labelIds)
        ' The interaction object is disposed when this Using block ends, including on the early
        ' Return below, so the form gets control back on every path.
        Using ui As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
            GroupService.ReduceProject(selectedIds)
            AssemblyLoader.ReduceProject(selectedIndexes)
            ' These four buttons are each set once here, before the selection, and once more after
            ' a selection that passes the count test, with a different DriveQueue value each time.
            StubSet.ReduceProject(Button1, DriveQueue.ReduceProject(106024) <> 0)
            StubSet.ReduceProject(Button3, DriveQueue.ReduceProject(106028) <> 0)
            StubSet.ReduceProject(CommandButton5, DriveQueue.ReduceProject(106032) <> 0)
            StubSet.ReduceProject(Button2, DriveQueue.ReduceProject(106036) <> 0)
            DriveContext.OrderBookmark(selectedIds)
            ' A selection count equal to this value replaces pointTable with an empty table and
            ' leaves BoundaryId unset. Later handlers then find no points, and the boundary they
            ' open is the default ObjectId.
            If StreamAttribute.ReduceProject(selectedIds) = DriveQueue.ReduceProject(106040) Then
                pointTable = New StubTable
                Return
            End If
            StubSet.ReduceProject(Button3, DriveQueue.ReduceProject(106044) <> 0)
            StubSet.ReduceProject(Button1, DriveQueue.ReduceProject(106048) <> 0)
            StubSet.ReduceProject(CommandButton5, DriveQueue.ReduceProject(106052) <> 0)
            StubSet.ReduceProject(Button2, DriveQueue.ReduceProject(106056) <> 0)
            Dim lookup As Object = ContextDictionary.fp
            Dim args As Object() = New Object(DriveQueue.ReduceProject(106060) - 1) {}
            args(DriveQueue.ReduceProject(106064)) = DriveQueue.ReduceProject(106068)
            ' handleText is what BuilderToken.ReduceProject gives for ContextDictionary.fp with an
            ' argument array that has a single slot filled, turned into a string by
            ' ResourceOptions.ReduceProject. ContextDictionary.acm() runs right after.
            handleText = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(lookup, args, Nothing))
            Dim handleFound As Boolean = ImageAttribute.ReduceProject(handleText)
            ContextDictionary.acm()
            ' The vertices come from the entity at a DriveQueue index in selectedIds. The empty
            ' string and the two DriveQueue values go straight to TemplateScope.GetVertices.
            points = TemplateScope.GetVertices(BitmapLoader.ReduceProject(selectedIds, DriveQueue.ReduceProject(106072)), "", DriveQueue.ReduceProject(106076) <> 0, DriveQueue.ReduceProject(106080))
            ' Each vertex is read out, given aq equal to its position in the vertex list, and
            ' written back with ResourceStream.ReduceProject. The stored element therefore carries
            ' the number even if reading it out gave a copy.
            For i = DriveQueue.ReduceProject(106084) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(106088)
                item = ImageService.ReduceProject(points, i)
                item.aq = i
                ResourceStream.ReduceProject(points, i, item)
            Next
            pointTable = New StubTable
            ' The table is loaded from the vertex list, but the loop below numbers aq again in the
            ' order pointTable.ReduceProject() returns. That way aq matches the position that
            ' SelectRegions and SelectRegionsByPath use when they index pointTable.
            pointTable.ReduceProject(points)
            index = DriveQueue.ReduceProject(106096)
            ' aq starts at one DriveQueue value and goes up by another, so in table order the
            ' values form an even sequence no matter what the vertex-list numbers were.
            For Each entry As AssemblyScope In pointTable.ReduceProject()
                entry.aq = index
                index += DriveQueue.ReduceProject(106100)
            Next
            Dim commandName As String = OutlineProvider.ReduceProject(10239)
            Dim firstId As ObjectId = BitmapLoader.ReduceProject(selectedIds, DriveQueue.ReduceProject(106104))
            Dim indexes As List(Of Integer) = Nothing
            Dim values As List(Of Object) = Nothing
            ' XData is read from the first selected entity under the name that
            ' OutlineProvider.ReduceProject(10239) gives. The returned list alone decides what
            ' goes into txtCurArea1.
            lengths = DomainSerializer.ReadXData(commandName, firstId, indexes, values)
            ' If the list has more entries than the DriveQueue threshold, the entry at a
            ' DriveQueue index goes through ConfigTable.OrderBookmark into txtCurArea1. An empty
            ' or short list writes the fallback text instead.
            If SymbolResolver.ReduceProject(lengths) > DriveQueue.ReduceProject(106108) Then
                ActionQueue.ReduceProject(txtCurArea1, ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(lengths, DriveQueue.ReduceProject(106112))))
            Else
                ActionQueue.ReduceProject(txtCurArea1, OutlineProvider.ReduceProject(226))
            End If
            doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            db = SelectionEditor.ReduceProject(doc)
            ed = BitmapService.ReduceProject(doc)
            ' The boundary is opened here only to read ProcessStream.ReduceProject from it into
            ' txtCurArea2. Nothing in this transaction is changed.
            Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                pline = CType(LineInfo.ReduceProject(tr, BitmapLoader.ReduceProject(selectedIds, DriveQueue.ReduceProject(106116)), CType(DriveQueue.ReduceProject(106120), OpenMode)), Polyline)
                ActionQueue.ReduceProject(txtCurArea2, BitmapProvider.ReduceProject(ProcessStream.ReduceProject(pline)))
            End Using
            ' Both DeviceLoader comparisons on txtCurArea1's text must match their DriveQueue
            ' values: one against an empty string and one against the fallback text written above.
            ' When they do, rbtCurArea1 is checked; otherwise rbtCurArea2 is. Because the operator
            ' is And, both comparisons always run.
            If (DeviceLoader.ReduceProject(ReferenceHelper.ReduceProject(txtCurArea1), "", DriveQueue.ReduceProject(106124) <> 0) = DriveQueue.ReduceProject(106128)) = (DriveQueue.ReduceProject(106132) <> 0) And (DeviceLoader.ReduceProject(ReferenceHelper.ReduceProject(txtCurArea1), OutlineProvider.ReduceProject(226), DriveQueue.ReduceProject(106136) <> 0) = DriveQueue.ReduceProject(106140)) = (DriveQueue.ReduceProject(106144) <> 0) Then
                ToolbarList.ReduceProject(rbtCurArea1, DriveQueue.ReduceProject(106148) <> 0)
            Else
                ToolbarList.ReduceProject(rbtCurArea2, DriveQueue.ReduceProject(106152) <> 0)
            End If
            ' The handler is called directly with TextBox1 as sender, so it takes the TextBox1
            ' branch and rewrites txtXmlArea from the new length. It has no effect while updating
            ' holds its set value or while CheckBox1 is set.
            ScaleInput_TextChanged(TextBox1, OptionsDesigner.ReduceProject())
            ' BoundaryId is assigned only on this path, after the length boxes are filled. It is
            ' the id that UnhighlightBoundary, both region pickers and Button2_Click open.
            pointTable.BoundaryId = BitmapLoader.ReduceProject(selectedIds, DriveQueue.ReduceProject(106156))
        End Using
        FileSerializer.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' Gets an angle from the editor and writes it to txtAngle after multiplying by one DriveQueue
    ''' value and dividing by another. A prompt status other than the accepted one leaves txtAngle
    ''' as it was.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Dim status As Integer
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)
        status = DriveQueue.ReduceProject(106160)
        Using ui As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
            Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                Dim angleResult As PromptDoubleResult
                Dim angleOptions As PromptAngleOptions = MemoryConverter.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(28000))))
                TreeNodeSettings.ReduceProject(angleOptions, DriveQueue.ReduceProject(106164) <> 0)
                angleResult = WindowDesigner.ReduceProject(ed, angleOptions)
                If ProcessResolver.ReduceProject(angleResult) = DriveQueue.ReduceProject(106168) Then
                    Dim angle As Double = Aspect.ReduceProject(angleResult)
                    ' Example: an angle a gives a times the first DriveQueue value, divided by the
                    ' second, then formatted by BitmapProvider.ReduceProject.
                    ActionQueue.ReduceProject(txtAngle, BitmapProvider.ReduceProject(angle * DriveQueue.aaa(106172) / DriveQueue.aaa(106180)))
                End If
            End Using
        End Using
        FileSerializer.ReduceProject(Me)
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' The list is emptied before SelectRegions, so Label2 shows only the points picked in this
        ' run, not any left over from earlier runs.
        AssemblyLoader.ReduceProject(selectedIndexes)
        Dim regionIndex As Integer = SelectRegions()
        ' With fewer indexes than the DriveQueue minimum, Label2 gets a fixed message and the list
        ' is emptied again, so no partial selection is kept for CommandButton5_Click or
        ' Button2_Click. Otherwise Label2 shows the count put into text 28029.
        If PcitureLoader.ReduceProject(selectedIndexes) < DriveQueue.ReduceProject(106188) Then
            MenuStack.ReduceProject(Label2, OutlineProvider.ReduceProject(27432))
            AssemblyLoader.ReduceProject(selectedIndexes)
        Else
            MenuStack.ReduceProject(Label2, TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(28029), PluginSerializer.ReduceProject(PcitureLoader.ReduceProject(selectedIndexes))))
        End If
        FileSerializer.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' This opens the boundary recorded in pointTable.BoundaryId and commits at once. It
    ''' is meant to follow the ProcessManager step at the start of the region pickers.
    ''' </summary>
    Private Sub UnhighlightBoundary()
        ' SelectRegions and SelectRegionsByPath call this as their last step inside the
        ' interaction block. The boundary opened at the start of those methods is passed to
        ' GroupResolver.ReduceProject here.
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim boundary As Entity = CType(LineInfo.ReduceProject(tr, CType(pointTable.BoundaryId, ObjectId), CType(DriveQueue.ReduceProject(106192), OpenMode)), Entity)
            GroupResolver.ReduceProject(boundary)
            RegistryAttribute.ReduceProject(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Opens any entity by id in its own transaction, passes it to SelectionOptions.ReduceProject
    ''' and finishes with RegistryAttribute.ReduceProject. SelectRegionsByPath uses it on its path
    ''' polyline after the pick loop ends.
    ''' </summary>
    Private Sub EraseEntity(ByVal id As ObjectId)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim ent As Entity = CType(LineInfo.ReduceProject(tr, id, CType(DriveQueue.ReduceProject(106196), OpenMode)), Entity)
            SelectionOptions.ReduceProject(ent)
            RegistryAttribute.ReduceProject(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Picks a run of boundary points with one click and a jig. The view is zoomed to the
    ''' boundary's points, the boundary is passed to ProcessManager, and a click is matched to a
    ''' pointTable position. The points are then rotated to start at that position and given to
    ''' BitmapSite, whose SelectedIndex says how many of them go into selectedIndexes. Returns the
    ''' last matched position, or the start value if the first prompt is cancelled.
    ''' </summary>
    Private Function SelectRegions() As Integer
        Dim regionIndex As Integer
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)
        regionIndex = DriveQueue.ReduceProject(106200)
        Using ui As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
            Dim pointResult As PromptPointResult
            Dim x As Double, y As Double, offset As Double
            Dim pointOptions As PromptPointOptions
            Dim marginX As Double, marginY As Double
            ' Each array has a DriveQueue size and is seeded with DriveQueue values. The first
            ' point in the loop below overwrites the slots it tests, so the seeds matter only for
            ' slots the loop never writes.
            Dim minValues As Double() = New Double(DriveQueue.ReduceProject(106204) - 1) {}
            Dim maxValues As Double() = New Double(DriveQueue.ReduceProject(106208) - 1) {}
            minValues(DriveQueue.ReduceProject(106212)) = DriveQueue.aaa(106216)
            minValues(DriveQueue.ReduceProject(106224)) = DriveQueue.aaa(106228)
            minValues(DriveQueue.ReduceProject(106236)) = DriveQueue.aaa(106240)
            maxValues(DriveQueue.ReduceProject(106248)) = DriveQueue.aaa(106252)
            maxValues(DriveQueue.ReduceProject(106260)) = DriveQueue.aaa(106264)
            maxValues(DriveQueue.ReduceProject(106272)) = DriveQueue.aaa(106276)
            Dim i As Integer
            Dim item As AssemblyScope
            ' This builds the bounding box. The first point sets both min and max, and each later
            ' point only widens them. Example: points (0,0), (10,5) and (4,-2) leave min (0,-2)
            ' and max (10,5). EditorHelper.UpdateBounds also sees each point before the test.
            For i = DriveQueue.ReduceProject(106284) To MenuItemResolver.ReduceProject(pointTable.ReduceProject()) - DriveQueue.ReduceProject(106288)
                item = ImageService.ReduceProject(pointTable.ReduceProject(), i)
                x = item.lockInitialized
                item = ImageService.ReduceProject(pointTable.ReduceProject(), i)
                y = item.windowCollection
                EditorHelper.UpdateBounds(minValues, maxValues, x, y)
                If i = DriveQueue.ReduceProject(106292) Then
                    minValues(DriveQueue.ReduceProject(106296)) = x
                    maxValues(DriveQueue.ReduceProject(106300)) = x
                    minValues(DriveQueue.ReduceProject(106304)) = y
                    maxValues(DriveQueue.ReduceProject(106308)) = y
                Else
                    If x < minValues(DriveQueue.ReduceProject(106312)) Then
                        minValues(DriveQueue.ReduceProject(106316)) = x
                    End If
                    If y < minValues(DriveQueue.ReduceProject(106320)) Then
                        minValues(DriveQueue.ReduceProject(106324)) = y
                    End If
                    If x > maxValues(DriveQueue.ReduceProject(106328)) Then
                        maxValues(DriveQueue.ReduceProject(106332)) = x
                    End If
                    If y > maxValues(DriveQueue.ReduceProject(106336)) Then
                        maxValues(DriveQueue.ReduceProject(106340)) = y
                    End If
                End If
            Next
            ' Each side of the box is pushed out by its own width or height divided by a
            ' DriveQueue value. With a width of 10 and divisor d, the min moves down by 10/d and
            ' the max moves up by 10/d.
            x = (maxValues(DriveQueue.ReduceProject(106348)) - minValues(DriveQueue.ReduceProject(106352))) / DriveQueue.aaa(106356)
            y = (maxValues(DriveQueue.ReduceProject(106364)) - minValues(DriveQueue.ReduceProject(106368))) / DriveQueue.aaa(106372)
            maxValues(DriveQueue.ReduceProject(106380)) = maxValues(DriveQueue.ReduceProject(106384)) + x
            maxValues(DriveQueue.ReduceProject(106388)) = maxValues(DriveQueue.ReduceProject(106392)) + y
            minValues(DriveQueue.ReduceProject(106396)) = minValues(DriveQueue.ReduceProject(106400)) - x
            minValues(DriveQueue.ReduceProject(106404)) = minValues(DriveQueue.ReduceProject(106408)) - y
            ' The margins come from the widened extents through ClientDesigner.ReduceProject and
            ' another divisor, and they are added once more outside the box. ZoomWindow gets the
            ' first pair of arguments with marginX and the second pair with marginY.
            marginX = ClientDesigner.ReduceProject(maxValues(DriveQueue.ReduceProject(106412)) - minValues(DriveQueue.ReduceProject(106416))) / DriveQueue.aaa(106420)
            marginY = ClientDesigner.ReduceProject(maxValues(DriveQueue.ReduceProject(106428)) - minValues(DriveQueue.ReduceProject(106432))) / DriveQueue.aaa(106436)
            VectorSettings.ZoomWindow(maxValues(DriveQueue.ReduceProject(106444)) + marginX, minValues(DriveQueue.ReduceProject(106448)) - marginX, maxValues(DriveQueue.ReduceProject(106452)) + marginY, minValues(DriveQueue.ReduceProject(106456)) - marginY)
            offset = DriveQueue.aaa(106460)
            Dim span As Double = maxValues(DriveQueue.ReduceProject(106468)) - minValues(DriveQueue.ReduceProject(106472))
            Dim ratio As Double = span / DriveQueue.aaa(106476)
            ' offset is overwritten here with a linear formula: a DriveQueue base plus the box
            ' span divided by one value and multiplied by another. A larger boundary therefore
            ' gives a larger offset to each BitmapSite below.
            offset = DriveQueue.aaa(106484) + ratio * DriveQueue.aaa(106492)
            Dim notice As DialogResult = PartitionSettings.ReduceProject(OutlineProvider.ReduceProject(28058), OutlineProvider.ReduceProject(14278), CType(DriveQueue.ReduceProject(106500), MessageBoxButtons), CType(DriveQueue.ReduceProject(106504), MessageBoxIcon))
            ' The boundary is opened and passed to ProcessManager before the first prompt, and the
            ' change is finished with RegistryAttribute.ReduceProject. UnhighlightBoundary at the
            ' end of the method opens it again for GroupResolver.
            Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                Dim boundary As Entity = CType(LineInfo.ReduceProject(tr, CType(pointTable.BoundaryId, ObjectId), CType(DriveQueue.ReduceProject(106508), OpenMode)), Entity)
                ProcessManager.ReduceProject(boundary)
                RegistryAttribute.ReduceProject(tr)
            End Using
            Dim clearIndexes As Boolean = False
            ' Each pass asks for one point. The loop ends on a prompt status other than the
            ' accepted one, on a declined retry after a miss, when canBuild is false, or after the
            ' jig has run. The only Continue Do comes from the SelectedIndex case below.
            Do
                Dim promptText As Object = DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(28123))
                ' The prompt shows the size of selectedIndexes plus a DriveQueue step, put into
                ' text between the two OutlineProvider strings.
                Dim promptIndex As Integer = PcitureLoader.ReduceProject(selectedIndexes) + DriveQueue.ReduceProject(106512)
                pointOptions = TreeNodeInvoker.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(promptText, PluginSerializer.ReduceProject(promptIndex)), OutlineProvider.ReduceProject(28142))))
                OutlineSerializer.ReduceProject(pointOptions, DriveQueue.ReduceProject(106516) <> 0)
                pointResult = Template.ReduceProject(ed, pointOptions)
                If ProcessResolver.ReduceProject(pointResult) <> DriveQueue.ReduceProject(106520) Then
                    Exit Do
                End If
                Dim pickPoint As Point3d = BookmarkAttribute.ReduceProject(pointResult)
                Dim pick As AssemblyScope = Nothing
                ' Only the x and y of pick are set from the clicked point before it is matched
                ' against pointTable.
                pick.lockInitialized = QueueSet.ReduceProject(pickPoint)
                pick.windowCollection = MethodDictionary.ReduceProject(pickPoint)
                ' regionIndex is the position ContextDictionary.fe returns for the pick among
                ' pointTable's points. One DriveQueue value counts as no match and leads to the
                ' retry question.
                regionIndex = CInt(ContextDictionary.fe.ReduceProject(pointTable.ReduceProject(), pick))
                Dim canBuild As Boolean = DriveQueue.ReduceProject(106524) <> 0
                If regionIndex = DriveQueue.ReduceProject(106528) Then
                    Dim answer As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(14322), DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(348)))), OutlineProvider.ReduceProject(28183), CType(DriveQueue.ReduceProject(106532), MessageBoxButtons), CType(DriveQueue.ReduceProject(106536), MessageBoxIcon))
                    ' Any answer other than the DriveQueue one ends the loop. That answer goes
                    ' back to the prompt with regionIndex still holding the no-match value.
                    If answer <> DriveQueue.ReduceProject(106540) Then
                        Exit Do
                    End If
                Else
                    If Not canBuild Then
                        Exit Do
                    End If
                    ' ordered first takes pointTable's points from regionIndex to the end, then
                    ' the points from a DriveQueue start up to before regionIndex. It therefore
                    ' begins at the matched point and wraps around the boundary, and each element
                    ' keeps its aq.
                    Dim ordered As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                    Dim j As Integer
                    For j = regionIndex To MenuItemResolver.ReduceProject(pointTable.ReduceProject()) - DriveQueue.ReduceProject(106544)
                        DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(pointTable.ReduceProject(), j))
                    Next
                    For j = DriveQueue.ReduceProject(106552) To regionIndex - DriveQueue.ReduceProject(106556)
                        DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(pointTable.ReduceProject(), j))
                    Next
                    Dim last As AssemblyScope = ImageService.ReduceProject(ordered, MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(106564))
                    ' turn is FormInvoker's result on the x and y fields of elements of ordered:
                    ' the last one, one counted back from the end, and ones at DriveQueue
                    ' positions. One element is then added again at the end of ordered.
                    Dim turn As Double = FormInvoker.ReduceProject(last.lockInitialized, ImageService.ReduceProject(ordered, MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(106568)).windowCollection, ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(106572)).lockInitialized, ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(106576)).windowCollection, ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(106580)).lockInitialized, ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(106584)).windowCollection)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(106588)))
                    ' When turn is below the DriveQueue value, DirectoryScope.ReduceProject is
                    ' applied to ordered here. It is also applied at the top of every jig pass, so
                    ' how often ordered goes through it depends on both turn and the number of
                    ' passes.
                    If turn < DriveQueue.aaa(106592) Then
                        DirectoryScope.ReduceProject(ordered)
                    End If
                    Dim path As Polyline = IconSet.ReduceProject()
                    Dim jig As BitmapSite
                    Dim jigStatus As PromptStatus
                    ' Every pass builds a new BitmapSite on the same path polyline, ordered list
                    ' and offset. While Run returns the DriveQueue status that repeats,
                    ' selectedIndexes is emptied and the jig runs again, so only the choices from
                    ' the last run survive.
                    Do
                        DirectoryScope.ReduceProject(ordered)
                        jig = New BitmapSite(path, ordered, offset)
                        jigStatus = jig.Run()
                        If jigStatus <> DriveQueue.ReduceProject(106600) Then
                            Exit Do
                        End If
                        AssemblyLoader.ReduceProject(selectedIndexes)
                    Loop
                    ' Only this status reaches the selection code. Any other status falls through
                    ' to clearIndexes, so selectedIndexes is emptied after the loop.
                    If jigStatus = DriveQueue.ReduceProject(106604) Then
                        ' This value of jig.SelectedIndex sends control back to the outer prompt, so the
                        ' user can pick another point instead of ending the selection.
                        If jig.SelectedIndex = DriveQueue.ReduceProject(106608) Then
                            Continue Do
                        End If
                        ' A jig.SelectedIndex equal to the point count selects every pointTable index
                        ' directly, without going through ordered.
                        If jig.SelectedIndex = MenuItemResolver.ReduceProject(pointTable.ReduceProject()) Then
                            For j = DriveQueue.ReduceProject(106612) To MenuItemResolver.ReduceProject(pointTable.ReduceProject()) - DriveQueue.ReduceProject(106616)
                                FormOptions.ReduceProject(selectedIndexes, j)
                            Next
                            Exit Do
                        End If
                        ' Points of ordered from a DriveQueue start through jig.SelectedIndex are
                        ' added by their aq. This maps each one back to its pointTable position
                        ' even though ordered was rotated.
                        For j = DriveQueue.ReduceProject(106624) To jig.SelectedIndex
                            FormOptions.ReduceProject(selectedIndexes, ImageService.ReduceProject(ordered, j).aq)
                        Next
                        Exit Do
                    End If
                    clearIndexes = True
                    Exit Do
                End If
            Loop
            ' This clearing happens only when the jig ended with a status other than the accepted
            ' one. A cancelled prompt or a declined retry leaves selectedIndexes as it stood.
            If clearIndexes Then
                AssemblyLoader.ReduceProject(selectedIndexes)
            End If
            UnhighlightBoundary()
        End Using
        ' Runs after the interaction block has closed, with the editor of the active document
        ' looked up again.
        CommandContext.ReduceProject(BitmapService.ReduceProject(DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())))
        Return regionIndex
    End Function

    ''' <summary>
    ''' Picks points one click at a time while a temporary polyline traces the clicks. Each click is
    ''' matched to a pointTable position and checked against the positions already picked and
    ''' against the last one. If accepted, two vertices are added to the path, a BitmapSite runs
    ''' over the whole table, and the position is recorded. At the end the boundary is handed back
    ''' through UnhighlightBoundary and the path is passed to EraseEntity. selectedIndexes is not
    ''' emptied here, so new positions are added after any it already holds.
    ''' </summary>
    Private Function SelectRegionsByPath() As Integer
        Dim regionIndex As Integer
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)
        regionIndex = DriveQueue.ReduceProject(106632)
        Using ui As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
            Dim pointResult As PromptPointResult
            Dim picked As List(Of Integer)
            Dim x As Double, y As Double
            Dim onPath As Boolean
            Dim pathOptions As PromptPointOptions
            Dim pathLine As Polyline
            Dim marginX As Double, marginY As Double
            ' The bounding box, the widening and the zoom repeat SelectRegions step for step on
            ' the same pointTable points. This method computes no offset; its jig gets a
            ' DriveQueue value instead.
            Dim minValues As Double() = New Double(DriveQueue.ReduceProject(106636) - 1) {}
            Dim maxValues As Double() = New Double(DriveQueue.ReduceProject(106640) - 1) {}
            minValues(DriveQueue.ReduceProject(106644)) = DriveQueue.aaa(106648)
            minValues(DriveQueue.ReduceProject(106656)) = DriveQueue.aaa(106660)
            minValues(DriveQueue.ReduceProject(106668)) = DriveQueue.aaa(106672)
            maxValues(DriveQueue.ReduceProject(106680)) = DriveQueue.aaa(106684)
            maxValues(DriveQueue.ReduceProject(106692)) = DriveQueue.aaa(106696)
            maxValues(DriveQueue.ReduceProject(106704)) = DriveQueue.aaa(106708)
            Dim i As Integer
            For i = DriveQueue.ReduceProject(106716) To MenuItemResolver.ReduceProject(pointTable.ReduceProject()) - DriveQueue.ReduceProject(106720)
                x = ImageService.ReduceProject(pointTable.ReduceProject(), i).lockInitialized
                y = ImageService.ReduceProject(pointTable.ReduceProject(), i).windowCollection
                EditorHelper.UpdateBounds(minValues, maxValues, x, y)
                If i = DriveQueue.ReduceProject(106724) Then
                    minValues(DriveQueue.ReduceProject(106728)) = x
                    maxValues(DriveQueue.ReduceProject(106732)) = x
                    minValues(DriveQueue.ReduceProject(106736)) = y
                    maxValues(DriveQueue.ReduceProject(106740)) = y
                Else
                    If x < minValues(DriveQueue.ReduceProject(106744)) Then
                        minValues(DriveQueue.ReduceProject(106748)) = x
                    End If
                    If y < minValues(DriveQueue.ReduceProject(106752)) Then
                        minValues(DriveQueue.ReduceProject(106756)) = y
                    End If
                    If x > maxValues(DriveQueue.ReduceProject(106760)) Then
                        maxValues(DriveQueue.ReduceProject(106764)) = x
                    End If
                    If y > maxValues(DriveQueue.ReduceProject(106768)) Then
                        maxValues(DriveQueue.ReduceProject(106772)) = y
                    End If
                End If
            Next
            x = (maxValues(DriveQueue.ReduceProject(106780)) - minValues(DriveQueue.ReduceProject(106784))) / DriveQueue.aaa(106788)
            y = (maxValues(DriveQueue.ReduceProject(106796)) - minValues(DriveQueue.ReduceProject(106800))) / DriveQueue.aaa(106804)
            maxValues(DriveQueue.ReduceProject(106812)) = maxValues(DriveQueue.ReduceProject(106816)) + x
            maxValues(DriveQueue.ReduceProject(106820)) = maxValues(DriveQueue.ReduceProject(106824)) + y
            minValues(DriveQueue.ReduceProject(106828)) = minValues(DriveQueue.ReduceProject(106832)) - x
            minValues(DriveQueue.ReduceProject(106836)) = minValues(DriveQueue.ReduceProject(106840)) - y
            marginX = ClientDesigner.ReduceProject(maxValues(DriveQueue.ReduceProject(106844)) - minValues(DriveQueue.ReduceProject(106848))) / DriveQueue.aaa(106852)
            marginY = ClientDesigner.ReduceProject(maxValues(DriveQueue.ReduceProject(106860)) - minValues(DriveQueue.ReduceProject(106864))) / DriveQueue.aaa(106868)
            VectorSettings.ZoomWindow(maxValues(DriveQueue.ReduceProject(106876)) + marginX, minValues(DriveQueue.ReduceProject(106880)) - marginX, maxValues(DriveQueue.ReduceProject(106884)) + marginY, minValues(DriveQueue.ReduceProject(106888)) - marginY)
            pathLine = IconSet.ReduceProject()
            StreamDesigner.ReduceProject(pathLine, DriveQueue.ReduceProject(106892))
            Dim notice As DialogResult = PartitionSettings.ReduceProject(OutlineProvider.ReduceProject(28202), OutlineProvider.ReduceProject(14278), CType(DriveQueue.ReduceProject(106896), MessageBoxButtons), CType(DriveQueue.ReduceProject(106900), MessageBoxIcon))
            ' pathLine is added to model space and to the transaction together with the boundary's
            ' ProcessManager step, so the path is in the drawing before the first prompt. Later
            ' transactions reopen it through StubQueue.ReduceProject(pathLine).
            Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                Dim bt As BlockTable = CType(LineInfo.ReduceProject(tr, PageFactory.ReduceProject(db), CType(DriveQueue.ReduceProject(106904), OpenMode)), BlockTable)
                Dim btr As BlockTableRecord = CType(LineInfo.ReduceProject(tr, StoreDictionary.ReduceProject(bt, BlockTableRecord.ModelSpace), CType(DriveQueue.ReduceProject(106908), OpenMode)), BlockTableRecord)
                Dim pathId As ObjectId = DriveInfo.ReduceProject(btr, pathLine)
                DiskSettings.ReduceProject(tr, pathLine, DriveQueue.ReduceProject(106912) <> 0)
                Dim boundary As Entity = CType(LineInfo.ReduceProject(tr, CType(pointTable.BoundaryId, ObjectId), CType(DriveQueue.ReduceProject(106916), OpenMode)), Entity)
                ProcessManager.ReduceProject(boundary)
                RegistryAttribute.ReduceProject(tr)
            End Using
            ' picked holds only the positions accepted in this call. The end-of-loop test compares
            ' it, not selectedIndexes, with the table size.
            picked = DeploymentTable.ReduceProject()
            Dim promptText As String = OutlineProvider.ReduceProject(28123)
            Dim promptIndex As Integer = PcitureLoader.ReduceProject(selectedIndexes) + DriveQueue.ReduceProject(106920)
            pathOptions = TreeNodeInvoker.ReduceProject(NetworkContext.ReduceProject(promptText, PluginSerializer.ReduceProject(promptIndex), OutlineProvider.ReduceProject(28142)))
            OutlineSerializer.ReduceProject(pathOptions, DriveQueue.ReduceProject(106924) <> 0)
            pointResult = Template.ReduceProject(ed, pathOptions)
            ' onPath chooses the checks for a matched click. While it is false, a match only sets
            ' it and addVertex keeps its start value from the line above.
            onPath = DriveQueue.ReduceProject(106928) <> 0
            ' The first prompt is issued before the loop. Each pass ends by prompting again, and
            ' the loop continues only while the status equals this DriveQueue value.
            Do While ProcessResolver.ReduceProject(pointResult) = DriveQueue.ReduceProject(107104)
                Dim pickPoint As Point3d = BookmarkAttribute.ReduceProject(pointResult)
                Dim pick As AssemblyScope = Nothing
                pick.lockInitialized = QueueSet.ReduceProject(pickPoint)
                pick.windowCollection = MethodDictionary.ReduceProject(pickPoint)
                regionIndex = CInt(ContextDictionary.fe.ReduceProject(pointTable.ReduceProject(), pick))
                Dim addVertex As Boolean = DriveQueue.ReduceProject(106932) <> 0
                ' A miss asks whether to go on. An answer other than the DriveQueue one ends the
                ' loop; otherwise addVertex takes a DriveQueue value and regionIndex stays at the
                ' no-match value.
                If regionIndex = DriveQueue.ReduceProject(106936) Then
                    Dim answer As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(14322), DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(348)))), OutlineProvider.ReduceProject(28183), CType(DriveQueue.ReduceProject(106940), MessageBoxButtons), CType(DriveQueue.ReduceProject(106944), MessageBoxIcon))
                    If answer <> DriveQueue.ReduceProject(106948) Then
                        Exit Do
                    End If
                    addVertex = DriveQueue.ReduceProject(106952) <> 0
                ElseIf onPath Then
                    ' A position already in picked raises its own question. The answer either ends
                    ' the loop or sets addVertex, so choosing to go on can record that position a
                    ' second time before Distinct removes the repeat.
                    If PackageProvider.ReduceProject(picked, regionIndex) Then
                        Dim answer As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(28283), DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(348)))), OutlineProvider.ReduceProject(28183), CType(DriveQueue.ReduceProject(106956), MessageBoxButtons), CType(DriveQueue.ReduceProject(106960), MessageBoxIcon))
                        If answer <> DriveQueue.ReduceProject(106964) Then
                            Exit Do
                        End If
                        addVertex = DriveQueue.ReduceProject(106968) <> 0
                    ElseIf Not ((AssemblyInvoker.ReduceProject(picked, PcitureLoader.ReduceProject(picked) - DriveQueue.ReduceProject(106984)) = DriveQueue.ReduceProject(106976) And regionIndex = MenuItemResolver.ReduceProject(pointTable.ReduceProject()) - DriveQueue.ReduceProject(106980)) OrElse (AssemblyInvoker.ReduceProject(picked, PcitureLoader.ReduceProject(picked) - DriveQueue.ReduceProject(106984)) = MenuItemResolver.ReduceProject(pointTable.ReduceProject()) - DriveQueue.ReduceProject(106988) And regionIndex = DriveQueue.ReduceProject(106992))) Then
                        ' For any other pair, EditorOptions.ReduceProject of the last pick minus
                        ' regionIndex must equal the DriveQueue value. A different gap raises the
                        ' question, whose answer ends the loop or sets addVertex.
                        If EditorOptions.ReduceProject(AssemblyInvoker.ReduceProject(picked, PcitureLoader.ReduceProject(picked) - DriveQueue.ReduceProject(107004)) - regionIndex) <> DriveQueue.ReduceProject(107008) Then
                            Dim answer As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(28368), DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(348)))), OutlineProvider.ReduceProject(28183), CType(DriveQueue.ReduceProject(107012), MessageBoxButtons), CType(DriveQueue.ReduceProject(107016), MessageBoxIcon))
                            If answer <> DriveQueue.ReduceProject(107020) Then
                                Exit Do
                            End If
                            addVertex = DriveQueue.ReduceProject(107024) <> 0
                        End If
                    End If
                Else
                    onPath = DriveQueue.ReduceProject(107028) <> 0
                End If
                ' Two vertices at the clicked point are appended to the path in one transaction.
                ' Then, in a second transaction, a BitmapSite runs on the path and all of
                ' pointTable with a DriveQueue offset. The position is recorded whatever status
                ' Run returns.
                If addVertex Then
                    Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                        Dim path As Polyline = CType(LineInfo.ReduceProject(tr, StubQueue.ReduceProject(pathLine), CType(DriveQueue.ReduceProject(107032), OpenMode)), Polyline)
                        FunctionLayout.ReduceProject(path, GroupSerializer.ReduceProject(path), New Point2d(QueueSet.ReduceProject(pickPoint), MethodDictionary.ReduceProject(pickPoint)), DriveQueue.aaa(107036), DriveQueue.aaa(107044), DriveQueue.aaa(107052))
                        FunctionLayout.ReduceProject(path, GroupSerializer.ReduceProject(path), New Point2d(QueueSet.ReduceProject(pickPoint), MethodDictionary.ReduceProject(pickPoint)), DriveQueue.aaa(107060), DriveQueue.aaa(107068), DriveQueue.aaa(107076))
                        RegistryAttribute.ReduceProject(tr)
                    End Using
                    Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                        Dim path As Polyline = CType(LineInfo.ReduceProject(tr, StubQueue.ReduceProject(pathLine), CType(DriveQueue.ReduceProject(107084), OpenMode)), Polyline)
                        Dim jig As New BitmapSite(path, pointTable.ReduceProject(), DriveQueue.aaa(107088))
                        Dim jigStatus As PromptStatus = jig.Run()
                        RegistryAttribute.ReduceProject(tr)
                    End Using
                    ' The position goes into both lists, and pathOptions is given the clicked
                    ' point and a flag before the next prompt is built.
                    FormOptions.ReduceProject(picked, regionIndex)
                    FormOptions.ReduceProject(selectedIndexes, regionIndex)
                    OutlineLoader.ReduceProject(pathOptions, BookmarkAttribute.ReduceProject(pointResult))
                    SolutionSettings.ReduceProject(pathOptions, DriveQueue.ReduceProject(107096) <> 0)
                End If
                ' Distinct removes repeats before the count is compared, so picks 2, 3, 3 count as
                ' two. Once every table position has been picked, the loop ends without another
                ' prompt.
                picked = picked.Distinct().ToList()
                If PcitureLoader.ReduceProject(picked) = MenuItemResolver.ReduceProject(pointTable.ReduceProject()) Then
                    Exit Do
                End If
                ' The prompt number comes from selectedIndexes, not picked, so positions kept from
                ' earlier runs raise it too.
                promptIndex = PcitureLoader.ReduceProject(selectedIndexes) + DriveQueue.ReduceProject(107100)
                SymbolQueue.ReduceProject(pathOptions, NetworkContext.ReduceProject(OutlineProvider.ReduceProject(28123), PluginSerializer.ReduceProject(promptIndex), OutlineProvider.ReduceProject(28142)))
                pointResult = Template.ReduceProject(ed, pathOptions)
            Loop
            ' The boundary is handed back before the path goes to EraseEntity, and both happen
            ' while the interaction object is still open.
            UnhighlightBoundary()
            EraseEntity(StubQueue.ReduceProject(pathLine))
        End Using
        CommandContext.ReduceProject(BitmapService.ReduceProject(DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())))
        ' The value is the last regionIndex matched, so it is the no-match value if the final
        ' click missed and the user then stopped.
        Return regionIndex
    End Function

    Private Sub CommandButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton5.Click
        ' With fewer indexes than the DriveQueue minimum, only the message from
        ' PathAttribute.ReduceProject is shown. The labels and the form stay as they are.
        If PcitureLoader.ReduceProject(selectedIndexes) < DriveQueue.ReduceProject(107108) Then
            Dim answer As DialogResult = PathAttribute.ReduceProject(OutlineProvider.ReduceProject(28498))
            Return
        End If
        Dim emptyId As ObjectId
        Dim removed As Object = ImageAttribute.ReduceProject(labelIds, emptyId)
        GroupService.ReduceProject(labelIds)
        ' The labels are cleared before the DialogResult is set, the reverse of the order in
        ' CommandButton4_Click. Both finish with DeviceAttribute.ReduceProject(Me).
        ViewLayout.ReduceProject(Me, CType(DriveQueue.ReduceProject(107112), DialogResult))
        DeviceAttribute.ReduceProject(Me)
    End Sub

    Private Sub NumberBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCurArea2.KeyPress, txtCurArea1.KeyPress, txtAngle.KeyPress, txtXmlArea.KeyPress
        ' ProcessConverter.ReduceProject first gets e with one value. A character then gets the
        ' other value if ReferenceList.ReduceProject accepts it, if it equals either DriveQueue
        ' character code, or if its text matches the DriveQueue string under DeviceLoader. Or is
        ' not short-circuit, so every test runs.
        ProcessConverter.ReduceProject(e, DriveQueue.ReduceProject(107116) <> 0)
        If ReferenceList.ReduceProject(VectorEventArgs.ReduceProject(e)) Or AscW(VectorEventArgs.ReduceProject(e)) = DriveQueue.ReduceProject(107120) Or AscW(VectorEventArgs.ReduceProject(e)) = DriveQueue.ReduceProject(107124) Or DeviceLoader.ReduceProject(NetworkStack.ReduceProject(VectorEventArgs.ReduceProject(e)), PageType.ReduceProject(DriveQueue.ReduceProject(107128)), DriveQueue.ReduceProject(107132) <> 0) = DriveQueue.ReduceProject(107136) Then
            ProcessConverter.ReduceProject(e, DriveQueue.ReduceProject(107140) <> 0)
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Same scheme as NumberBox_KeyPress without the two extra character codes, so TextBox1
        ' accepts a narrower set of keys than the four other numeric boxes.
        ProcessConverter.ReduceProject(e, DriveQueue.ReduceProject(107144) <> 0)
        If ReferenceList.ReduceProject(VectorEventArgs.ReduceProject(e)) Or DeviceLoader.ReduceProject(NetworkStack.ReduceProject(VectorEventArgs.ReduceProject(e)), PageType.ReduceProject(DriveQueue.ReduceProject(107148)), DriveQueue.ReduceProject(107152) <> 0) = DriveQueue.ReduceProject(107156) Then
            ProcessConverter.ReduceProject(e, DriveQueue.ReduceProject(107160) <> 0)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the scale boxes in line with the chosen length. The length comes from txtCurArea1 when
    ''' rbtCurArea1 is checked and from txtCurArea2 otherwise, each only when
    ''' FormInvoker.ReduceProject accepts its text. An edit of txtXmlArea rewrites TextBox1 with a
    ''' whole count. An edit of TextBox1, with CheckBox1 clear, rewrites txtXmlArea with length
    ''' divided by TextBox1.
    ''' </summary>
    Private Sub ScaleInput_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtXmlArea.TextChanged, TextBox1.TextChanged
        If Not updating Then
            ' The flag is set before either box is written. The TextChanged raised by that write
            ' re-enters this handler and returns at once, then the flag is reset at the end.
            updating = DriveQueue.ReduceProject(107164) <> 0
            ' Text that cannot be read leaves length at this DriveQueue value, and the test below
            ' decides whether anything is written at all.
            Dim length As Double = DriveQueue.aaa(107168)
            If ViewTable.ReduceProject(rbtCurArea1) Then
                If FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(txtCurArea1)) Then
                    length = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtCurArea1)))
                End If
            ElseIf FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(txtCurArea2)) Then
                length = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtCurArea2)))
            End If
            ' Only a length above this DriveQueue floor updates either box; otherwise both keep
            ' their text.
            If length > DriveQueue.aaa(107176) Then
                If sender Is txtXmlArea Then
                    If FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(txtXmlArea)) AndAlso NodeDesigner.ReduceProject(ContextDictionary.DisposeAspect(ReferenceHelper.ReduceProject(txtXmlArea))) <> 0 Then
                        ' The count is the number of whole parts that fit, on the values as
                        ' typed, so 1000 and 12 give 83. A divisor of zero writes nothing.
                        Dim count As Long = CLng(Math.Floor(length / NodeDesigner.ReduceProject(ContextDictionary.DisposeAspect(ReferenceHelper.ReduceProject(txtXmlArea)))))
                        ActionQueue.ReduceProject(TextBox1, PluginSerializer.ReduceProject(count))
                    End If
                ElseIf Not RegistryDictionary.ReduceProject(CheckBox1) Then
                    If FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(TextBox1)) Then
                        ' Example: length 1000 and TextBox1 holding 8 write 125 into txtXmlArea,
                        ' formatted by BitmapProvider.ReduceProject.
                        Dim scale As Double = length / NodeDesigner.ReduceProject(ContextDictionary.DisposeAspect(ReferenceHelper.ReduceProject(TextBox1)))
                        ActionQueue.ReduceProject(txtXmlArea, BitmapProvider.ReduceProject(scale))
                    End If
                End If
            End If
            updating = DriveQueue.ReduceProject(107184) <> 0
        End If
    End Sub

    ''' <summary>
    ''' A change to either length box rewrites txtXmlArea while CheckBox1 is clear and both the
    ''' changed box and TextBox1 hold text that FormInvoker.ReduceProject accepts. The radio buttons
    ''' are not consulted.
    ''' </summary>
    Private Sub LengthBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCurArea2.TextChanged, txtCurArea1.TextChanged
        Dim box As TextBox = DirectCast(sender, TextBox)
        If Not RegistryDictionary.ReduceProject(CheckBox1) AndAlso FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(box)) Then
            If FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(TextBox1)) Then
                ' updating is set around the write, so the TextChanged that txtXmlArea raises does
                ' not go on to rewrite TextBox1.
                updating = DriveQueue.ReduceProject(107188) <> 0
                ' Unlike ScaleInput_TextChanged, this divides by the text of the box that
                ' changed, whichever radio button is checked.
                Dim scale As Double = NodeDesigner.ReduceProject(ContextDictionary.DisposeAspect(ReferenceHelper.ReduceProject(box))) / NodeDesigner.ReduceProject(ContextDictionary.DisposeAspect(ReferenceHelper.ReduceProject(TextBox1)))
                ActionQueue.ReduceProject(txtXmlArea, BitmapProvider.ReduceProject(scale))
                updating = DriveQueue.ReduceProject(107192) <> 0
            End If
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckedChanged
        ' StubSet.ReduceProject gets the result of comparing CheckBox1's state with a DriveQueue
        ' value, so every toggle of CheckBox1 flips the value passed for ComboBox1.
        StubSet.ReduceProject(ComboBox1, RegistryDictionary.ReduceProject(CheckBox1) = (DriveQueue.ReduceProject(107196) <> 0))
    End Sub

    ''' <summary>
    ''' Draws labels over the polylines in labelIds, provided selectedIndexes meets the DriveQueue
    ''' minimum. A text height comes from the boundary's vertical extent. Each polyline gets an
    ''' MText at the centre of its extents, holding ProcessStream's value for it inside
    ''' OutlineProvider text, and each label's id goes into newIds. After one point prompt, newIds
    ''' goes through ImageAttribute.ReduceProject.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)
        If PcitureLoader.ReduceProject(selectedIndexes) < DriveQueue.ReduceProject(107200) Then
            Dim answer As DialogResult = PathAttribute.ReduceProject(OutlineProvider.ReduceProject(28498))
            Return
        End If
        Dim newIds As List(Of ObjectId)
        Dim view As System.Windows.Rect
        Dim height As Double
        Dim boundary As Polyline
        Dim bt As BlockTable
        Dim btr As BlockTableRecord
        Dim extents As Extents3d
        Dim i As Integer
        Dim id As ObjectId
        Dim region As Polyline
        Dim areaText As MText
        Dim pointResult As PromptPointResult
        Dim pointOptions As PromptPointOptions
        Dim emptyId As ObjectId
        Dim removed As Object = ImageAttribute.ReduceProject(labelIds, emptyId)
        GroupService.ReduceProject(labelIds)
        ' labelIds is emptied and then replaced with what RegistryOptions.ReduceProject(Me)
        ' returns, and newIds starts as a new list from FileSite.ReduceProject.
        labelIds = RegistryOptions.ReduceProject(Me)
        view = DriveContext.ReduceProject()
        newIds = FileSite.ReduceProject()
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Try
                ' The boundary is opened inside the Try, so an unset or wrong BoundaryId ends up
                ' in the Catch below instead of escaping the handler.
                boundary = CType(LineInfo.ReduceProject(tr, CType(pointTable.BoundaryId, ObjectId), CType(DriveQueue.ReduceProject(107204), OpenMode)), Polyline)
                Dim upperExtents As Extents3d = QueueInfo.ReduceProject(boundary)
                Dim maxPoint As Point3d = DeviceScope.ReduceProject(upperExtents)
                Dim top As Double = MethodDictionary.ReduceProject(maxPoint)
                Dim lowerExtents As Extents3d = QueueInfo.ReduceProject(boundary)
                Dim minPoint As Point3d = ActivityLoader.ReduceProject(lowerExtents)
                ' Example: a boundary whose extents run from 20 to 120 vertically gives a height
                ' of 100 divided by the DriveQueue value, the same for every label.
                height = (top - MethodDictionary.ReduceProject(minPoint)) / DriveQueue.aaa(107208)
                For i = DriveQueue.ReduceProject(107216) To StreamAttribute.ReduceProject(labelIds) - DriveQueue.ReduceProject(107220)
                    id = BitmapLoader.ReduceProject(labelIds, i)
                    ' Each id is cast to Polyline. An id for any other entity type throws, which
                    ' sends control to the Catch and stops the labelling.
                    region = CType(LineInfo.ReduceProject(tr, id, CType(DriveQueue.ReduceProject(107224), OpenMode)), Polyline)
                    extents = QueueInfo.ReduceProject(region)
                    bt = CType(LineInfo.ReduceProject(tr, PageFactory.ReduceProject(db), CType(DriveQueue.ReduceProject(107228), OpenMode)), BlockTable)
                    btr = CType(LineInfo.ReduceProject(tr, StoreDictionary.ReduceProject(bt, BlockTableRecord.ModelSpace), CType(DriveQueue.ReduceProject(107232), OpenMode)), BlockTableRecord)
                    areaText = DialogSerializer.ReduceProject()
                    ToolboxToken.ReduceProject(areaText)
                    ' Each coordinate is min plus (max minus min) over a DriveQueue divisor. With
                    ' min x 10, max x 30 and a divisor of 2, the label sits at x 20.
                    Dim centerX As Double = (QueueSet.ReduceProject(DeviceScope.ReduceProject(extents)) - QueueSet.ReduceProject(ActivityLoader.ReduceProject(extents))) / DriveQueue.aaa(107236) + QueueSet.ReduceProject(ActivityLoader.ReduceProject(extents))
                    Dim centerY As Double = (MethodDictionary.ReduceProject(DeviceScope.ReduceProject(extents)) - MethodDictionary.ReduceProject(ActivityLoader.ReduceProject(extents))) / DriveQueue.aaa(107244) + MethodDictionary.ReduceProject(ActivityLoader.ReduceProject(extents))
                    Dim textPosition As New Point3d(centerX, centerY, DriveQueue.aaa(107252))
                    ConfigLayout.ReduceProject(areaText, textPosition)
                    EmulatorToken.ReduceProject(areaText, height)
                    ' The label text is OutlineProvider text 28557 put together with
                    ' ProcessStream's value for this polyline, formatted with the string from
                    ' OutlineProvider.ReduceProject(28584).
                    TemplateToken.ReduceProject(areaText, TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(28557), ReferenceLayout.ReduceProject(ProcessStream.ReduceProject(region), OutlineProvider.ReduceProject(28584))))
                    PcitureEventArgs.ReduceProject(areaText, DriveQueue.ReduceProject(107260) <> 0)
                    QueueAttribute.ReduceProject(areaText, CType(DriveQueue.ReduceProject(107264), AttachmentPoint))
                    ' Each label is added to model space and to the transaction before its id goes
                    ' into newIds. All labels are finished together by the single
                    ' RegistryAttribute call after the loop.
                    Dim textId As ObjectId = DriveInfo.ReduceProject(btr, areaText)
                    DiskSettings.ReduceProject(tr, areaText, DriveQueue.ReduceProject(107268) <> 0)
                    ToolbarSerializer.ReduceProject(newIds, StubQueue.ReduceProject(areaText))
                Next
                RegistryAttribute.ReduceProject(tr)
            Catch ex As Exception
                ' If any step fails, newIds is emptied, so the call after the prompt gets no label
                ' ids, and only the exception message is shown.
                newIds.Clear()
                MessageBox.Show(ex.Message)
            End Try
        End Using
        Using ui As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
            ' The prompt is built from TemplateScope.lockInitialized and text 28597 with two
            ' DriveQueue flags. It blocks until the user answers, and only then do the labels go
            ' to ImageAttribute.ReduceProject.
            pointOptions = TreeNodeInvoker.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(28597))))
            OutlineSerializer.ReduceProject(pointOptions, DriveQueue.ReduceProject(107276) <> 0)
            GroupHelper.ReduceProject(pointOptions, DriveQueue.ReduceProject(107280) <> 0)
            pointResult = Template.ReduceProject(ed, pointOptions)
        End Using
        Dim erased As Object = ImageAttribute.ReduceProject(newIds, emptyId)
        CommandContext.ReduceProject(BitmapService.ReduceProject(DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())))
        FileSerializer.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' An EntityJig over a new Polyline. The constructor gives it one starting vertex, and Sampler
    ''' reads a point per drag into currentPoint. Update sets one vertex at a DriveQueue index to
    ''' DriveQueue coordinates and the vertex at the count less a step to currentPoint. AddVertex
    ''' and RemoveVertex change the polyline using the points collection.
    ''' </summary>
    Private Class PolylineJig
        Inherits EntityJig
        ''' <summary>
        ''' Sampler reads its size to choose the prompt and base point, AddVertex passes it with
        ''' currentPoint to ToolbarDesigner.ReduceProject, and RemoveVertex uses its size as the
        ''' vertex index.
        ''' </summary>
        Private points As New Point3dCollection
        ''' <summary>
        ''' The last point accepted by Sampler, compared with each new sample so that an unchanged
        ''' point returns early.
        ''' </summary>
        Private currentPoint As Point3d

        Public Sub New()
            MyBase.New(New Polyline())
            Dim pline As Polyline = CType(Me.Entity, Polyline)
            ToolboxToken.ReduceProject(pline)
            ' The polyline is set up through ToolboxToken and StreamDesigner and given one vertex
            ' at DriveQueue coordinates, so it starts with a vertex for Update to set.
            StreamDesigner.ReduceProject(pline, DriveQueue.ReduceProject(107396))
            Dim vertex As New Point2d(DriveQueue.aaa(107404), DriveQueue.aaa(107412))
            FunctionLayout.ReduceProject(pline, DriveQueue.ReduceProject(107400), vertex, DriveQueue.aaa(107420), DriveQueue.aaa(107428), DriveQueue.aaa(107436))
        End Sub

        Protected Overrides Function Update() As Boolean
            Dim pline As Polyline = CType(Me.Entity, Polyline)
            SelectionScope.ReduceProject(pline, DriveQueue.ReduceProject(107288), New Point2d(DriveQueue.aaa(107292), DriveQueue.aaa(107300)))
            ' The index is the vertex count less a DriveQueue step, so this vertex follows
            ' currentPoint as vertices are added.
            SelectionScope.ReduceProject(pline, GroupSerializer.ReduceProject(pline) - DriveQueue.ReduceProject(107308), New Point2d(QueueSet.ReduceProject(currentPoint), MethodDictionary.ReduceProject(currentPoint)))
            Return DriveQueue.ReduceProject(107312) <> 0
        End Function

        Public Sub AddVertex()
            Dim index As Integer = ToolbarDesigner.ReduceProject(points, currentPoint)
            Dim pline As Polyline = CType(Me.Entity, Polyline)
            ' The new vertex goes at the current vertex count with DriveQueue coordinates and
            ' widths. Update then decides where it is shown.
            FunctionLayout.ReduceProject(pline, GroupSerializer.ReduceProject(pline), New Point2d(DriveQueue.aaa(107316), DriveQueue.aaa(107324)), DriveQueue.aaa(107332), DriveQueue.aaa(107340), DriveQueue.aaa(107348))
        End Sub

        Public Sub RemoveVertex()
            Dim pline As Polyline = CType(Me.Entity, Polyline)
            ' The vertex removed is the one whose index equals the size of points.
            NodeScope.ReduceProject(pline, DeviceEditor.ReduceProject(points))
        End Sub

        Public Function GetEntity() As Entity
            Return Me.Entity
        End Function

        Protected Overrides Function Sampler(ByVal prompts As JigPrompts) As SamplerStatus
            Dim options As JigPromptPointOptions = BookmarkCollection.ReduceProject()
            ' Input controls are set from a DriveQueue value before the prompt is chosen.
            MemoryService.ReduceProject(options, CType(DriveQueue.ReduceProject(107356), UserInputControls))
            ' At one DriveQueue size of points only the message is set. Above another size, the
            ' base point becomes the element of points at the size less a step, a flag is set, and
            ' a second message is used. Any other size returns a DriveQueue status with no prompt
            ' at all.
            If DeviceEditor.ReduceProject(points) = DriveQueue.ReduceProject(107360) Then
                SymbolQueue.ReduceProject(options, OutlineProvider.ReduceProject(28688))
            ElseIf DeviceEditor.ReduceProject(points) > DriveQueue.ReduceProject(107364) Then
                PaneHelper.ReduceProject(options, OptionsAttribute.ReduceProject(points, DeviceEditor.ReduceProject(points) - DriveQueue.ReduceProject(107368)))
                ActionType.ReduceProject(options, DriveQueue.ReduceProject(107372) <> 0)
                SymbolQueue.ReduceProject(options, OutlineProvider.ReduceProject(28743))
            Else
                Return CType(DriveQueue.ReduceProject(107376), SamplerStatus)
            End If
            Dim pointResult As PromptPointResult = ProcessDictionary.ReduceProject(prompts, options)
            ' A point equal to currentPoint under EmulatorService returns its own status before
            ' currentPoint is touched, so nothing is redrawn for an unmoved cursor.
            If EmulatorService.ReduceProject(currentPoint, BookmarkAttribute.ReduceProject(pointResult)) Then
                Return CType(DriveQueue.ReduceProject(107380), SamplerStatus)
            End If
            ' Only the accepted status stores the point. Every other status returns the last
            ' DriveQueue value and keeps the previous currentPoint.
            If ProcessResolver.ReduceProject(pointResult) = DriveQueue.ReduceProject(107384) Then
                currentPoint = BookmarkAttribute.ReduceProject(pointResult)
                Return CType(DriveQueue.ReduceProject(107388), SamplerStatus)
            End If
            Return CType(DriveQueue.ReduceProject(107392), SamplerStatus)
        End Function
    End Class

End Class
