' A Windows Forms dialog that works against the active AutoCAD drawing through the selection held
' in selectedObjects. CommandButton2_Click reads the selection, turns the selected object's vertex
' rows and the savedStubs read from fp into one ordered list in existingstring, prefills the area
' boxes from XData and the polyline length, and records in rButtonsIdxs the positions of rows that
' had no saved match. Button1_Click and Button2_Click rebuild rButtonsIdxs from on-screen picks:
' PickFirstRow uses a BitmapSite jig, while PickStubIndex takes single points and can require each
' new position to continue the existing run. Both first zoom to the rows' bounding box. txtXmlArea
' holds the difference worked out from the area boxes, and CommandButton5_Click and Button4_Click
' validate it and the optional angle, reload existingstring from rowprties and pass the form on.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports System.Runtime.InteropServices

Public Class Form
    ''' <summary>
    ''' Filled by DriveContext.OrderBookmark in CommandButton2_Click. Entries taken from it through
    ''' BitmapLoader supply the vertex rows, the XData entity, the polyline measured into
    ''' txtCurArea2 and existingstring.BoundaryId.
    ''' </summary>
    Private selectedObjects As New List(Of ObjectId)
    ''' <summary>
    ''' Written only by CommandButton5_Click and Button4_Click, and only when Panel1 and CheckBox1
    ''' are both on. The new value is the txtAngle value scaled by the ratio of two DriveQueue.aaa
    ''' constants; otherwise the initial value stays.
    ''' </summary>
    Friend option_text_size As Double = DriveQueue.aaa(109428)
    ''' <summary>
    ''' Reset at the start of the option step in CommandButton5_Click and Button4_Click, and set
    ''' again only once txtAngle passes its FormInvoker check.
    ''' </summary>
    Friend option_line_width As Boolean = DriveQueue.ReduceProject(109436) <> 0
    ''' <summary>
    ''' Ordered rows for the current selection, rebuilt by CommandButton2_Click. PickFirstRow,
    ''' PickStubIndex and the contiguity scan in CommandButton2_Click all treat the numbers in
    ''' rButtonsIdxs as positions in this list, and every point pick is resolved against it.
    ''' </summary>
    Friend existingstring As New StubTable
    ''' <summary>
    ''' Taken from the same stamped list that existingstring receives in CommandButton2_Click.
    ''' CommandButton5_Click and Button4_Click pass it back into existingstring through
    ''' ProcessAttribute before handing the form on.
    ''' </summary>
    Friend rowprties As New List(Of AssemblyScope)
    ''' <summary>
    ''' Assigned only in Button4_Click, from Line.ApplyFormPoints. CommandButton2_Click,
    ''' CommandButton4_Click, CommandButton5_Click and Button4_Click each pass it to
    ''' ImageAttribute.ReduceProject.
    ''' </summary>
    Friend lyrId As ObjectId
    ''' <summary>
    ''' Positions of the chosen rows. The vertex loop in CommandButton2_Click, PickFirstRow and
    ''' Button2_Click fill it. CommandButton2_Click and Button2_Click run Distinct on it and pass it
    ''' through FileSet, and its count drives Label2, Label5, Panel1 and CommandButton5.
    ''' </summary>
    Friend rButtonsIdxs As New List(Of Integer)
    ''' <summary>
    ''' Re-seeded and then decided by the contiguity scan in CommandButton2_Click, and set directly
    ''' by Button1_Click and Button2_Click. In CommandButton2_Click it chooses the Label5 text and
    ''' whether Panel1 gets its second Enabled value.
    ''' </summary>
    Friend flg_chg_const_col_try As Boolean = DriveQueue.ReduceProject(109440) <> 0

    Public Sub New()
        InitializeComponent()
        ' Set after InitializeComponent so the radio button exists. When the value changes, this
        ' raises rbtCurArea1_CheckedChanged, which syncs txtCurArea1.Enabled and recomputes
        ' txtXmlArea.
        rbtCurArea1.Checked = DriveQueue.ReduceProject(109444) <> 0
    End Sub

    ''' <summary>
    ''' Shared key filter for the three area boxes and txtAngle. Unlike txtXmlArea_KeyPress, it does
    ''' not check the character against the text already in the box.
    ''' </summary>
    Private Sub txtCurArea1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCurArea1.KeyPress, txtSearchedArea.KeyPress, txtCurArea2.KeyPress, txtAngle.KeyPress
        ' e always receives this first ProcessConverter setting, so a key that fails every test
        ' below keeps it.
        ProcessConverter.ReduceProject(e, DriveQueue.ReduceProject(108084) <> 0)
        ' A second setting is applied when any test passes: the ReferenceList test, either of two
        ' fixed characters, or the DeviceLoader comparison of the key's text form. Or evaluates
        ' all of them even after one passes.
        If ReferenceList.ReduceProject(VectorEventArgs.ReduceProject(e)) Or VectorEventArgs.ReduceProject(e) = ChrW(DriveQueue.ReduceProject(108088)) Or VectorEventArgs.ReduceProject(e) = ChrW(DriveQueue.ReduceProject(108092)) _
            Or DeviceLoader.ReduceProject(NetworkStack.ReduceProject(VectorEventArgs.ReduceProject(e)), PageType.ReduceProject(DriveQueue.ReduceProject(108096)), DriveQueue.ReduceProject(108100) <> 0) = DriveQueue.ReduceProject(108104) Then
            ProcessConverter.ReduceProject(e, DriveQueue.ReduceProject(108108) <> 0)
        End If
    End Sub

    ''' <summary>
    ''' Selection step. All drawing prompts and reads run inside one StartUserInteraction scope. The
    ''' rButtonsIdxs post-processing and the label updates run after that scope has closed.
    ''' </summary>
    Private Sub CommandButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        Dim tr As Object = ImageAttribute.ReduceProject(Nothing, lyrId)
        Using ui As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
            ' Both lists and the flag are handled before DriveContext.OrderBookmark reads the new
            ' selection. From here on, rButtonsIdxs is extended only by the vertex loop below.
            GroupService.ReduceProject(selectedObjects)
            AssemblyLoader.ReduceProject(rButtonsIdxs)
            flg_chg_const_col_try = DriveQueue.ReduceProject(108112) <> 0
            DriveContext.OrderBookmark(selectedObjects)
            ' A selection count equal to this lookup ends the handler. Button1, Button4 and
            ' Button2 get their no-selection values, and existingstring is replaced by a fresh
            ' StubTable, so no rows from an earlier selection remain.
            If StreamAttribute.ReduceProject(selectedObjects) = DriveQueue.ReduceProject(108116) Then
                Button1.Enabled = DriveQueue.ReduceProject(108120) <> 0
                Button4.Enabled = DriveQueue.ReduceProject(108124) <> 0
                Button2.Enabled = DriveQueue.ReduceProject(108128) <> 0
                existingstring = New StubTable()
                Exit Sub
            End If
            Button2.Enabled = DriveQueue.ReduceProject(108132) <> 0
            Button4.Enabled = DriveQueue.ReduceProject(108136) <> 0
            Button1.Enabled = DriveQueue.ReduceProject(108140) <> 0

            ' fp is produced by calling BuilderToken on ContextDictionary.fp with an argument
            ' array sized and filled from DriveQueue lookups. PcitureCollection reads savedStubs
            ' from it only after ContextDictionary.acm() has run.
            Dim fpSource As Object = ContextDictionary.fp
            Dim fpArgs(DriveQueue.ReduceProject(108144) - 1) As Object
            fpArgs(DriveQueue.ReduceProject(108148)) = DriveQueue.ReduceProject(108152)
            Dim fp As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fpSource, fpArgs, Nothing))
            Dim fileFound As Boolean = ImageAttribute.ReduceProject(fp)
            ContextDictionary.acm()

            Dim savedStubs As List(Of AssemblyScope) = PcitureCollection.ReduceProject(fp, DriveQueue.ReduceProject(108156) <> 0)
            ' GetVertices gives the vertex rows of the object BitmapLoader picks from the
            ' selection. Their lockInitialized and windowCollection are later treated as X and Y
            ' by the bounding box and the point probes.
            Dim objectIdList1 As List(Of AssemblyScope) = TemplateScope.GetVertices(BitmapLoader.ReduceProject(selectedObjects, DriveQueue.ReduceProject(108160)), "", DriveQueue.ReduceProject(108164) <> 0, DriveQueue.ReduceProject(108168))
            Dim objsInFileIdCollection As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            ClientSite.ReduceProject(objsInFileIdCollection)
            existingstring = New StubTable()
            ' Each vertex row becomes a probe holding its coordinates plus WindowEditor and
            ' DriveQueue.aaa values. A probe already matched in objsInFileIdCollection by
            ' ContextDictionary.fe.OrderBookmark adds nothing, so a repeated vertex yields one
            ' row. Otherwise a matching saved stub is appended. When there is no saved match, the
            ' probe itself is appended and its loop position n goes into rButtonsIdxs.
            For n As Integer = DriveQueue.ReduceProject(108172) To MenuItemResolver.ReduceProject(objectIdList1) - DriveQueue.ReduceProject(108176) Step DriveQueue.ReduceProject(108196)
                Dim temp As New AssemblyScope
                temp.lockInitialized = ImageService.ReduceProject(objectIdList1, n).lockInitialized
                temp.windowCollection = ImageService.ReduceProject(objectIdList1, n).windowCollection
                temp.aw = WindowEditor.ReduceProject()
                temp.urlInstance = DriveQueue.aaa(108180)
                Dim ind As Integer = CInt(ContextDictionary.fe.OrderBookmark(objsInFileIdCollection, temp))

                If ind = DriveQueue.ReduceProject(108188) Then
                    ind = CInt(ContextDictionary.fe.OrderBookmark(savedStubs, temp))
                    If ind = DriveQueue.ReduceProject(108192) Then
                        FormOptions.ReduceProject(rButtonsIdxs, n)
                        DatabaseManager.ReduceProject(objsInFileIdCollection, temp)
                    Else
                        DatabaseManager.ReduceProject(objsInFileIdCollection, ImageService.ReduceProject(savedStubs, ind))
                    End If
                End If
            Next

            ' Stamps each row's aq with its final position and writes the row back through
            ' ResourceStream. PickFirstRow reads aq to turn a choice in its rotated rows list back
            ' into a position in existingstring.
            For n As Integer = DriveQueue.ReduceProject(108200) To MenuItemResolver.ReduceProject(objsInFileIdCollection) - DriveQueue.ReduceProject(108204) Step DriveQueue.ReduceProject(108208)
                Dim stb As AssemblyScope = ImageService.ReduceProject(objsInFileIdCollection, n)
                stb.aq = n
                ResourceStream.ReduceProject(objsInFileIdCollection, n, stb)
            Next
            ' existingstring and rowprties both receive the list after stamping, so both see the
            ' same aq values.
            existingstring.ReduceProject(objsInFileIdCollection)
            rowprties = ProcessAttribute.ReduceProject(objsInFileIdCollection)

            ' XData is read from the entity BitmapLoader picks, using the OutlineProvider string
            ' 10239 as the first argument to ReadXData.
            Dim sht_ent As String = OutlineProvider.ReduceProject(10239)
            Dim firstId As ObjectId = BitmapLoader.ReduceProject(selectedObjects, DriveQueue.ReduceProject(108212))
            Dim colIdxs As List(Of Integer) = Nothing
            Dim colValues As List(Of Object) = Nothing
            Dim objectIdList As List(Of Object) = DomainSerializer.ReadXData(sht_ent, firstId, colIdxs, colValues)

            ' With more values than the lookup threshold, two of them prefill txtCurArea1 and
            ' txtSearchedArea. Otherwise both get OutlineProvider string 226, the same placeholder
            ' txtCurArea1_TextChanged writes into txtXmlArea when it cannot compute. Changing
            ' either text raises that handler.
            If SymbolResolver.ReduceProject(objectIdList) > DriveQueue.ReduceProject(108216) Then
                txtCurArea1.Text = ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(objectIdList, DriveQueue.ReduceProject(108220)))
                txtSearchedArea.Text = ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(objectIdList, DriveQueue.ReduceProject(108224)))
            Else
                txtCurArea1.Text = OutlineProvider.ReduceProject(226)
                txtSearchedArea.Text = OutlineProvider.ReduceProject(226)
            End If

            Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(doc)
            Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)

            ' The polyline opened here supplies the length shown in txtCurArea2. When that text
            ' changes, txtCurArea1_TextChanged recomputes txtXmlArea.
            Using t As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                Dim pLine As Polyline = LineInfo.ReduceProject(t, BitmapLoader.ReduceProject(selectedObjects, DriveQueue.ReduceProject(108228)), DriveQueue.ReduceProject(108232))
                Dim lineLength As Double = DirectoryFactory.ReduceProject(ProcessStream.ReduceProject(pLine), DriveQueue.ReduceProject(108236))
                txtCurArea2.Text = BitmapProvider.ReduceProject(lineLength)
            End Using
            ' rbtCurArea1 is chosen only when txtCurArea1 passes both DeviceLoader comparisons:
            ' one against the empty string and one against the OutlineProvider string 226
            ' placeholder. Otherwise rbtCurArea2 is chosen, making the polyline length in
            ' txtCurArea2 the source.
            If (DeviceLoader.ReduceProject(ReferenceHelper.ReduceProject(txtCurArea1), "", DriveQueue.ReduceProject(108240) <> 0) = DriveQueue.ReduceProject(108244)) = (DriveQueue.ReduceProject(108248) <> 0) _
                And (DeviceLoader.ReduceProject(ReferenceHelper.ReduceProject(txtCurArea1), OutlineProvider.ReduceProject(226), DriveQueue.ReduceProject(108252) <> 0) = DriveQueue.ReduceProject(108256)) = (DriveQueue.ReduceProject(108260) <> 0) Then
                rbtCurArea1.Checked = DriveQueue.ReduceProject(108264) <> 0
            Else
                rbtCurArea2.Checked = DriveQueue.ReduceProject(108268) <> 0
            End If

            ' existingstring.BoundaryId must hold the selected line's ObjectId, because
            ' PickFirstRow and PickStubIndex cast it back to open the line.
            existingstring.BoundaryId = BitmapLoader.ReduceProject(selectedObjects, DriveQueue.ReduceProject(108272))
        End Using

        ' Distinct keeps the first copy of each position, so a position repeated by the vertex
        ' loop reaches FileSet and the scan only once.
        rButtonsIdxs = rButtonsIdxs.Distinct().ToList()
        FileSet.ReduceProject(rButtonsIdxs)
        ' When the count equals this lookup, the flag is set directly and the scan is skipped.
        ' Otherwise neighbouring entries are compared through EditorOptions of their difference.
        ' The first break not covered by the single exemption sets the flag and ends the scan;
        ' with no such break, the flag keeps the value it was re-seeded with inside the
        ' interaction scope.
        If PcitureLoader.ReduceProject(rButtonsIdxs) = DriveQueue.ReduceProject(108276) Then
            flg_chg_const_col_try = DriveQueue.ReduceProject(108280) <> 0
        Else
            Dim gapSeen As Boolean = False
            For n As Integer = DriveQueue.ReduceProject(108284) To PcitureLoader.ReduceProject(rButtonsIdxs) - DriveQueue.ReduceProject(108288) Step DriveQueue.ReduceProject(108316)
                If EditorOptions.ReduceProject(AssemblyInvoker.ReduceProject(rButtonsIdxs, n - DriveQueue.ReduceProject(108292)) - AssemblyInvoker.ReduceProject(rButtonsIdxs, n)) <> DriveQueue.ReduceProject(108296) Then
                    ' The one gap let through has a fixed value at a fixed position of
                    ' rButtonsIdxs and its last element at the end of existingstring. A
                    ' selection that wraps across the end of the list therefore does not set the
                    ' flag.
                    If Not gapSeen And AssemblyInvoker.ReduceProject(rButtonsIdxs, DriveQueue.ReduceProject(108300)) = DriveQueue.ReduceProject(108304) And AssemblyInvoker.ReduceProject(rButtonsIdxs, PcitureLoader.ReduceProject(rButtonsIdxs) - 1) = MenuItemResolver.ReduceProject(existingstring.ReduceProject()) - DriveQueue.ReduceProject(108308) Then
                        ' gapSeen lets only one break through. Any further break falls through to
                        ' the flag assignment.
                        gapSeen = True
                        Continue For
                    End If
                    flg_chg_const_col_try = DriveQueue.ReduceProject(108312) <> 0
                    Exit For
                End If
            Next
        End If

        ' Panel1 gets a default Enabled value here. The flag-false branch below overwrites it;
        ' otherwise it stands.
        Panel1.Enabled = DriveQueue.ReduceProject(108320) <> 0

        ' Label5 and the second Panel1 value are touched only when rButtonsIdxs holds more entries
        ' than this lookup. Otherwise only CommandButton5.Enabled changes.
        If PcitureLoader.ReduceProject(rButtonsIdxs) > DriveQueue.ReduceProject(108324) Then
            If flg_chg_const_col_try Then
                Label5.Text = OutlineProvider.ReduceProject(29535)
            Else
                Label5.Text = OutlineProvider.ReduceProject(29572)
                Panel1.Enabled = DriveQueue.ReduceProject(108328) <> 0
            End If
            CommandButton5.Enabled = DriveQueue.ReduceProject(108332) <> 0
        Else
            CommandButton5.Enabled = DriveQueue.ReduceProject(108336) <> 0
        End If

        ' Label2 shows the count formatted into OutlineProvider string 28029.
        ' FileSerializer.ReduceProject(Me) also closes Button1_Click, Button2_Click, Button3_Click
        ' and Button4_Click.
        Dim colCount As Integer = PcitureLoader.ReduceProject(rButtonsIdxs)
        Label2.Text = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(28029), PluginSerializer.ReduceProject(colCount))
        FileSerializer.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' Passes the form on through ViewLayout with its own DriveQueue mode value and then
    ''' DeviceAttribute. It skips the validation and the existingstring reload that
    ''' CommandButton5_Click performs before the same pair of calls.
    ''' </summary>
    Private Sub CommandButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
        Dim tr As Object = ImageAttribute.ReduceProject(Nothing, lyrId)
        ViewLayout.ReduceProject(Me, DriveQueue.ReduceProject(108340))
        DeviceAttribute.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' Starts rButtonsIdxs afresh through AssemblyLoader and fills it with PickFirstRow. The UI is
    ''' then set from the resulting count against two thresholds, and only the highest branch sets
    ''' the flag, enables Panel1 and passes the list through FileSet.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        AssemblyLoader.ReduceProject(rButtonsIdxs)
        Dim fnd_dwgobj As Integer = PickFirstRow()
        ' In the middle branch, rButtonsIdxs goes through AssemblyLoader once more, the same call
        ' that opens this handler. The lowest branch leaves the list as PickFirstRow left it.
        If PcitureLoader.ReduceProject(rButtonsIdxs) > DriveQueue.ReduceProject(108344) Then
            If PcitureLoader.ReduceProject(rButtonsIdxs) > DriveQueue.ReduceProject(108348) Then
                flg_chg_const_col_try = DriveQueue.ReduceProject(108352) <> 0
                Panel1.Enabled = DriveQueue.ReduceProject(108356) <> 0
                Dim colCount As Integer = PcitureLoader.ReduceProject(rButtonsIdxs)
                Label2.Text = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(28029), PluginSerializer.ReduceProject(colCount))
                CommandButton5.Enabled = DriveQueue.ReduceProject(108360) <> 0
                FileSet.ReduceProject(rButtonsIdxs)
                Label5.Text = OutlineProvider.ReduceProject(29535)
            Else
                Label5.Text = ""
                AssemblyLoader.ReduceProject(rButtonsIdxs)
                Label2.Text = OutlineProvider.ReduceProject(27432)
                CommandButton5.Enabled = DriveQueue.ReduceProject(108364) <> 0
            End If
        Else
            Label5.Text = ""
            Label2.Text = OutlineProvider.ReduceProject(27432)
            CommandButton5.Enabled = DriveQueue.ReduceProject(108364) <> 0
        End If
        FileSerializer.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' Zooms the view to the rows of existingstring, shows a message, then loops on point prompts.
    ''' A resolved point rebuilds rows starting at that row and runs a BitmapSite jig. The jig's
    ''' SelectedIndex decides which positions go into rButtonsIdxs, mapped back through each row's
    ''' aq. Returns the last resolved index, or the initial lookup value if no point resolved.
    ''' </summary>
    Private Function PickFirstRow() As Integer
        Dim idx As Integer
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)
        ' idx keeps this lookup value if no point ever resolves, and that value is returned.
        idx = DriveQueue.ReduceProject(108368)
        Using ui As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
            Dim ptRes As PromptPointResult
            Dim x, y, textHeight As Double
            Dim ptOpts As PromptPointOptions
            Dim marginX, marginY As Double
            ' minPt and maxPt are sized from lookups and seeded from DriveQueue.aaa. Inside the
            ' row loop the seeds are replaced by a row's coordinates when i equals the DriveQueue
            ' seed index, so they survive only when existingstring has no rows.
            Dim minPt(DriveQueue.ReduceProject(108372) - 1) As Double
            Dim maxPt(DriveQueue.ReduceProject(108376) - 1) As Double
            minPt(DriveQueue.ReduceProject(108380)) = DriveQueue.aaa(108384)
            minPt(DriveQueue.ReduceProject(108392)) = DriveQueue.aaa(108396)
            minPt(DriveQueue.ReduceProject(108404)) = DriveQueue.aaa(108408)
            maxPt(DriveQueue.ReduceProject(108416)) = DriveQueue.aaa(108420)
            maxPt(DriveQueue.ReduceProject(108428)) = DriveQueue.aaa(108432)
            maxPt(DriveQueue.ReduceProject(108440)) = DriveQueue.aaa(108444)
            For i As Integer = DriveQueue.ReduceProject(108452) To MenuItemResolver.ReduceProject(existingstring.ReduceProject()) - DriveQueue.ReduceProject(108456) Step DriveQueue.ReduceProject(108512)
                Dim stub As AssemblyScope = ImageService.ReduceProject(existingstring.ReduceProject(), i)
                x = stub.lockInitialized
                stub = ImageService.ReduceProject(existingstring.ReduceProject(), i)
                y = stub.windowCollection
                ' EditorHelper.UpdateBounds gets each point before the inline min/max update. For
                ' example, rows at (1,5), (4,2) and (3,9), with the first as the seed row, give a
                ' box from (1,2) to (4,9).
                EditorHelper.UpdateBounds(minPt, maxPt, x, y)
                If i = DriveQueue.ReduceProject(108460) Then
                    minPt(DriveQueue.ReduceProject(108464)) = x
                    maxPt(DriveQueue.ReduceProject(108468)) = x
                    minPt(DriveQueue.ReduceProject(108472)) = y
                    maxPt(DriveQueue.ReduceProject(108476)) = y
                Else
                    If x < minPt(DriveQueue.ReduceProject(108480)) Then
                        minPt(DriveQueue.ReduceProject(108484)) = x
                    End If
                    If y < minPt(DriveQueue.ReduceProject(108488)) Then
                        minPt(DriveQueue.ReduceProject(108492)) = y
                    End If
                    If x > maxPt(DriveQueue.ReduceProject(108496)) Then
                        maxPt(DriveQueue.ReduceProject(108500)) = x
                    End If
                    If y > maxPt(DriveQueue.ReduceProject(108504)) Then
                        maxPt(DriveQueue.ReduceProject(108508)) = y
                    End If
                End If
            Next
            ' The box is grown on each side by its own extent divided by a DriveQueue.aaa
            ' constant. ZoomWindow then adds a further margin taken from the grown extent, so rows
            ' on the edge stay inside the view.
            x = (maxPt(DriveQueue.ReduceProject(108516)) - minPt(DriveQueue.ReduceProject(108520))) / DriveQueue.aaa(108524)
            y = (maxPt(DriveQueue.ReduceProject(108532)) - minPt(DriveQueue.ReduceProject(108536))) / DriveQueue.aaa(108540)
            maxPt(DriveQueue.ReduceProject(108548)) = maxPt(DriveQueue.ReduceProject(108552)) + x
            maxPt(DriveQueue.ReduceProject(108556)) = maxPt(DriveQueue.ReduceProject(108560)) + y
            minPt(DriveQueue.ReduceProject(108564)) = minPt(DriveQueue.ReduceProject(108568)) - x
            minPt(DriveQueue.ReduceProject(108572)) = minPt(DriveQueue.ReduceProject(108576)) - y
            marginX = ClientDesigner.ReduceProject(maxPt(DriveQueue.ReduceProject(108580)) - minPt(DriveQueue.ReduceProject(108584))) / DriveQueue.aaa(108588)
            marginY = ClientDesigner.ReduceProject(maxPt(DriveQueue.ReduceProject(108596)) - minPt(DriveQueue.ReduceProject(108600))) / DriveQueue.aaa(108604)
            VectorSettings.ZoomWindow(maxPt(DriveQueue.ReduceProject(108612)) + marginX, minPt(DriveQueue.ReduceProject(108616)) - marginX, maxPt(DriveQueue.ReduceProject(108620)) + marginY, minPt(DriveQueue.ReduceProject(108624)) - marginY)
            textHeight = DriveQueue.aaa(108628)
            Dim height As Double = maxPt(DriveQueue.ReduceProject(108636)) - minPt(DriveQueue.ReduceProject(108640))
            Dim scale As Double = height / DriveQueue.aaa(108644)
            ' textHeight is a DriveQueue.aaa base plus the grown box height, divided by one
            ' constant and multiplied by another. It is handed to every BitmapSite built below.
            textHeight = DriveQueue.aaa(108652) + scale * DriveQueue.aaa(108660)
            PartitionSettings.ReduceProject(OutlineProvider.ReduceProject(28058), OutlineProvider.ReduceProject(14278), DriveQueue.ReduceProject(108668), DriveQueue.ReduceProject(108672))
            ' This transaction only applies ProcessManager to the boundary entity. The matching
            ' GroupResolver call runs in a second transaction after the pick loop, so the entity
            ' stays in that state for the whole prompt sequence.
            Using t As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                Dim ent As Entity = LineInfo.ReduceProject(t, CType(existingstring.BoundaryId, ObjectId), DriveQueue.ReduceProject(108676))
                ProcessManager.ReduceProject(ent)
                RegistryAttribute.ReduceProject(t)
            End Using

            Dim clearColumns As Boolean = False
            ' A non-OK point ends the loop. A point matching no row offers a retry. A matched
            ' point goes through the jig, and most jig outcomes end the loop; a SelectedIndex
            ' equal to the sentinel re-prompts instead.
            Do
                Dim prefix As Object = DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(28123))
                ' The column number in the prompt is the current rButtonsIdxs count plus a lookup
                ' offset. It is wrapped in OutlineProvider strings 28123 and 28142, the same
                ' wording Button2_Click passes to PickStubIndex.
                Dim nextCol As Integer = PcitureLoader.ReduceProject(rButtonsIdxs) + DriveQueue.ReduceProject(108680)
                ptOpts = TreeNodeInvoker.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(prefix, PluginSerializer.ReduceProject(nextCol)), OutlineProvider.ReduceProject(28142))))
                OutlineSerializer.ReduceProject(ptOpts, DriveQueue.ReduceProject(108684) <> 0)
                ptRes = Template.ReduceProject(ed, ptOpts)
                If ProcessResolver.ReduceProject(ptRes) <> DriveQueue.ReduceProject(108688) Then
                    Exit Do
                End If
                Dim pt As Point3d = BookmarkAttribute.ReduceProject(ptRes)
                Dim probe As New AssemblyScope
                probe.lockInitialized = QueueSet.ReduceProject(pt)
                probe.windowCollection = MethodDictionary.ReduceProject(pt)
                ' The probe carries X in lockInitialized and Y in windowCollection, the fields the
                ' bounding box reads. It is matched against existingstring by
                ' ContextDictionary.fe.
                idx = CInt(ContextDictionary.fe.ReduceProject(existingstring.ReduceProject(), probe))
                Dim allowed As Boolean = DriveQueue.ReduceProject(108692) <> 0
                If idx = DriveQueue.ReduceProject(108696) Then
                    Dim retry As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(14322), DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(348)))), OutlineProvider.ReduceProject(28183), DriveQueue.ReduceProject(108700), DriveQueue.ReduceProject(108704))
                    If retry <> DriveQueue.ReduceProject(108708) Then
                        Exit Do
                    End If
                Else
                    If Not allowed Then
                        Exit Do
                    End If
                    ' rows lists existingstring from idx to the end and then the entries before
                    ' idx, so it starts at the picked row and wraps past the end.
                    Dim rows As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                    For i As Integer = idx To MenuItemResolver.ReduceProject(existingstring.ReduceProject()) - DriveQueue.ReduceProject(108712) Step DriveQueue.ReduceProject(108716)
                        DatabaseManager.ReduceProject(rows, ImageService.ReduceProject(existingstring.ReduceProject(), i))
                    Next
                    For i As Integer = DriveQueue.ReduceProject(108720) To idx - DriveQueue.ReduceProject(108724) Step DriveQueue.ReduceProject(108728)
                        DatabaseManager.ReduceProject(rows, ImageService.ReduceProject(existingstring.ReduceProject(), i))
                    Next
                    Dim lastRow As AssemblyScope = ImageService.ReduceProject(rows, MenuItemResolver.ReduceProject(rows) - DriveQueue.ReduceProject(108732))
                    ' gap is computed by FormInvoker from the last row and two rows at lookup
                    ' positions before the extra entry is appended. Below the DriveQueue.aaa
                    ' threshold, rows goes through DirectoryScope once more than the jig loop
                    ' alone would apply.
                    Dim gap As Double = FormInvoker.ReduceProject(lastRow.lockInitialized, ImageService.ReduceProject(rows, MenuItemResolver.ReduceProject(rows) - DriveQueue.ReduceProject(108736)).windowCollection, ImageService.ReduceProject(rows, DriveQueue.ReduceProject(108740)).lockInitialized, ImageService.ReduceProject(rows, DriveQueue.ReduceProject(108744)).windowCollection, ImageService.ReduceProject(rows, DriveQueue.ReduceProject(108748)).lockInitialized, ImageService.ReduceProject(rows, DriveQueue.ReduceProject(108752)).windowCollection)
                    ' One of rows' own entries is appended again, so rows is one longer than
                    ' existingstring. That is how SelectedIndex can equal existingstring's count
                    ' below.
                    DatabaseManager.ReduceProject(rows, ImageService.ReduceProject(rows, DriveQueue.ReduceProject(108756)))
                    If gap < DriveQueue.aaa(108760) Then
                        DirectoryScope.ReduceProject(rows)
                    End If
                    Dim pline As Polyline = IconSet.ReduceProject()
                    Dim jig As BitmapSite
                    Dim jigStatus As PromptStatus
                    ' DirectoryScope runs on rows at the top of every pass, so each retry gives a
                    ' new BitmapSite a rows list that has had one more DirectoryScope call.
                    ' Between passes, rButtonsIdxs goes through AssemblyLoader.
                    Do
                        DirectoryScope.ReduceProject(rows)
                        jig = New BitmapSite(pline, rows, textHeight)
                        jigStatus = jig.Run()
                        If jigStatus <> DriveQueue.ReduceProject(108768) Then
                            Exit Do
                        End If
                        AssemblyLoader.ReduceProject(rButtonsIdxs)
                    Loop
                    ' Only a jig status equal to this lookup records anything; any other status
                    ' falls through to clearColumns.
                    If jigStatus = DriveQueue.ReduceProject(108772) Then
                        If jig.SelectedIndex = DriveQueue.ReduceProject(108776) Then
                            Continue Do
                        End If
                        ' A SelectedIndex equal to existingstring's count records every position
                        ' in one loop and ends the prompt loop.
                        If jig.SelectedIndex = MenuItemResolver.ReduceProject(existingstring.ReduceProject()) Then
                            For i As Integer = DriveQueue.ReduceProject(108780) To MenuItemResolver.ReduceProject(existingstring.ReduceProject()) - DriveQueue.ReduceProject(108784) Step DriveQueue.ReduceProject(108788)
                                FormOptions.ReduceProject(rButtonsIdxs, i)
                            Next
                            Exit Do
                        End If
                        ' Otherwise the aq of each rows entry up to SelectedIndex is recorded,
                        ' turning rotated positions back into existingstring positions.
                        For i As Integer = DriveQueue.ReduceProject(108792) To jig.SelectedIndex Step DriveQueue.ReduceProject(108796)
                            FormOptions.ReduceProject(rButtonsIdxs, ImageService.ReduceProject(rows, i).aq)
                        Next
                        Exit Do
                    End If
                    ' clearColumns makes the code after the loop pass rButtonsIdxs through
                    ' AssemblyLoader.
                    clearColumns = True
                    Exit Do
                End If
            Loop
            If clearColumns Then
                AssemblyLoader.ReduceProject(rButtonsIdxs)
            End If

            ' Applies GroupResolver to the boundary entity, pairing with the ProcessManager call
            ' before the loop, then finishes with RegistryAttribute as the first transaction did.
            Using t As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                Dim ent As Entity = LineInfo.ReduceProject(t, CType(existingstring.BoundaryId, ObjectId), DriveQueue.ReduceProject(108800))
                GroupResolver.ReduceProject(ent)
                RegistryAttribute.ReduceProject(t)
            End Using
        End Using
        ' Runs after the interaction scope has closed, on the editor of the current document.
        CommandContext.ReduceProject(BitmapService.ReduceProject(DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())))
        Return idx
    End Function

    ''' <summary>
    ''' Prompts for one point and resolves it to a position in existingstring, zooming to the rows
    ''' first as PickFirstRow does. message is shown in a dialog and reused in the point prompt.
    ''' With checkNeighbours, a new position must continue the run in rButtonsIdxs or the user must
    ''' confirm it. Refused and cancelled paths return lookup values instead of a position, and each
    ''' exit calls GroupResolver on the boundary entity.
    ''' </summary>
    Private Function PickStubIndex(ByVal message As String, Optional ByVal checkNeighbours As Boolean = False, Optional ByVal askFirst As Boolean = False) As Integer
        Dim idx As Integer
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)
        idx = DriveQueue.ReduceProject(108804)
        Using ui As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
            Using t As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                Dim ptRes As PromptPointResult
                Dim x, y As Double
                ' The whole function runs inside one transaction holding the boundary entity. A
                ' Return inside the Using blocks still disposes the transaction and the
                ' interaction scope.
                Dim ent As Entity = LineInfo.ReduceProject(t, CType(existingstring.BoundaryId, ObjectId), DriveQueue.ReduceProject(108808))
                ProcessManager.ReduceProject(ent)
                Dim marginX, marginY As Double
                Dim minPt(DriveQueue.ReduceProject(108812) - 1) As Double
                Dim maxPt(DriveQueue.ReduceProject(108816) - 1) As Double
                minPt(DriveQueue.ReduceProject(108820)) = DriveQueue.aaa(108824)
                minPt(DriveQueue.ReduceProject(108832)) = DriveQueue.aaa(108836)
                minPt(DriveQueue.ReduceProject(108844)) = DriveQueue.aaa(108848)
                maxPt(DriveQueue.ReduceProject(108856)) = DriveQueue.aaa(108860)
                maxPt(DriveQueue.ReduceProject(108868)) = DriveQueue.aaa(108872)
                maxPt(DriveQueue.ReduceProject(108880)) = DriveQueue.aaa(108884)
                For i As Integer = DriveQueue.ReduceProject(108892) To MenuItemResolver.ReduceProject(existingstring.ReduceProject()) - DriveQueue.ReduceProject(108896) Step DriveQueue.ReduceProject(108952)
                    x = ImageService.ReduceProject(existingstring.ReduceProject(), i).lockInitialized
                    y = ImageService.ReduceProject(existingstring.ReduceProject(), i).windowCollection
                    ' Same bounding-box and margin logic as in PickFirstRow, fed by the same
                    ' fields. A change to one zoom calculation needs the same change in the other.
                    EditorHelper.UpdateBounds(minPt, maxPt, x, y)
                    If i = DriveQueue.ReduceProject(108900) Then
                        minPt(DriveQueue.ReduceProject(108904)) = x
                        maxPt(DriveQueue.ReduceProject(108908)) = x
                        minPt(DriveQueue.ReduceProject(108912)) = y
                        maxPt(DriveQueue.ReduceProject(108916)) = y
                    Else
                        If x < minPt(DriveQueue.ReduceProject(108920)) Then
                            minPt(DriveQueue.ReduceProject(108924)) = x
                        End If
                        If y < minPt(DriveQueue.ReduceProject(108928)) Then
                            minPt(DriveQueue.ReduceProject(108932)) = y
                        End If
                        If x > maxPt(DriveQueue.ReduceProject(108936)) Then
                            maxPt(DriveQueue.ReduceProject(108940)) = x
                        End If
                        If y > maxPt(DriveQueue.ReduceProject(108944)) Then
                            maxPt(DriveQueue.ReduceProject(108948)) = y
                        End If
                    End If
                Next
                x = (maxPt(DriveQueue.ReduceProject(108956)) - minPt(DriveQueue.ReduceProject(108960))) / DriveQueue.aaa(108964)
                y = (maxPt(DriveQueue.ReduceProject(108972)) - minPt(DriveQueue.ReduceProject(108976))) / DriveQueue.aaa(108980)
                maxPt(DriveQueue.ReduceProject(108988)) = maxPt(DriveQueue.ReduceProject(108992)) + x
                maxPt(DriveQueue.ReduceProject(108996)) = maxPt(DriveQueue.ReduceProject(109000)) + y
                minPt(DriveQueue.ReduceProject(109004)) = minPt(DriveQueue.ReduceProject(109008)) - x
                minPt(DriveQueue.ReduceProject(109012)) = minPt(DriveQueue.ReduceProject(109016)) - y
                marginX = ClientDesigner.ReduceProject(maxPt(DriveQueue.ReduceProject(109020)) - minPt(DriveQueue.ReduceProject(109024))) / DriveQueue.aaa(109028)
                marginY = ClientDesigner.ReduceProject(maxPt(DriveQueue.ReduceProject(109036)) - minPt(DriveQueue.ReduceProject(109040))) / DriveQueue.aaa(109044)
                VectorSettings.ZoomWindow(maxPt(DriveQueue.ReduceProject(109052)) + marginX, minPt(DriveQueue.ReduceProject(109056)) - marginX, maxPt(DriveQueue.ReduceProject(109060)) + marginY, minPt(DriveQueue.ReduceProject(109064)) - marginY)
                ' With either flag set, the dialog is a question. Any answer other than the lookup
                ' calls GroupResolver and returns early. Without a flag, the message is only
                ' shown.
                If checkNeighbours Or askFirst Then
                    Dim answer As DialogResult = PartitionSettings.ReduceProject(message, OutlineProvider.ReduceProject(14278), DriveQueue.ReduceProject(109068), DriveQueue.ReduceProject(109072))
                    If answer <> DriveQueue.ReduceProject(109076) Then
                        GroupResolver.ReduceProject(ent)
                        Return DriveQueue.ReduceProject(109080)
                    End If
                Else
                    PartitionSettings.ReduceProject(message, OutlineProvider.ReduceProject(14278), DriveQueue.ReduceProject(109084), DriveQueue.ReduceProject(109088))
                End If

                ' accepted decides the result. Each exit from the loop without it turns idx into
                ' the lookup value below.
                Dim accepted As Boolean = False
                Do
                    Dim promptArgs(DriveQueue.ReduceProject(109092) - 1) As Object
                    promptArgs(DriveQueue.ReduceProject(109096)) = DialogQueue.ReduceProject(TemplateScope.lockInitialized, message)
                    ' The point is requested through Activity.ReduceProject with OutlineProvider
                    ' string 14305 and the message prefixed by TemplateScope.lockInitialized. A
                    ' status other than the lookup leaves the loop unaccepted.
                    ptRes = Activity.ReduceProject(ed, Nothing, OutlineProvider.ReduceProject(14305), promptArgs, Nothing, Nothing, Nothing)
                    If ProcessResolver.ReduceProject(ptRes) = DriveQueue.ReduceProject(109100) Then
                        Dim pt As Point3d = BookmarkAttribute.ReduceProject(ptRes)
                        Dim probe As New AssemblyScope
                        probe.lockInitialized = QueueSet.ReduceProject(pt)
                        probe.windowCollection = MethodDictionary.ReduceProject(pt)
                        idx = CInt(ContextDictionary.fe.ReduceProject(existingstring.ReduceProject(), probe))
                        ' A point matching no row offers a retry. Retry re-prompts; any other
                        ' answer calls GroupResolver and returns a lookup value.
                        If idx = DriveQueue.ReduceProject(109104) Then
                            Dim retry As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(14322), DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(348)))), OutlineProvider.ReduceProject(28183), DriveQueue.ReduceProject(109108), DriveQueue.ReduceProject(109112))
                            If retry = DriveQueue.ReduceProject(109116) Then
                                Continue Do
                            End If
                            GroupResolver.ReduceProject(ent)
                            Return DriveQueue.ReduceProject(109120)
                        End If
                        ' Accepted when checking is off. Also accepted when the pick wraps at
                        ' either end: the entry at one lookup index equals the lookup and idx is
                        ' the last row, or the last entry is the last row and idx is the lookup.
                        ' Also when EditorOptions of the last entry minus idx equals the lookup,
                        ' or when rButtonsIdxs holds idx minus or plus the offset. OrElse stops at
                        ' the first true test.
                        If Not checkNeighbours _
                            OrElse (AssemblyInvoker.ReduceProject(rButtonsIdxs, DriveQueue.ReduceProject(109124)) = DriveQueue.ReduceProject(109128) And idx = MenuItemResolver.ReduceProject(existingstring.ReduceProject()) - DriveQueue.ReduceProject(109132)) _
                            OrElse (AssemblyInvoker.ReduceProject(rButtonsIdxs, PcitureLoader.ReduceProject(rButtonsIdxs) - DriveQueue.ReduceProject(109136)) = MenuItemResolver.ReduceProject(existingstring.ReduceProject()) - DriveQueue.ReduceProject(109140) And idx = DriveQueue.ReduceProject(109144)) _
                            OrElse EditorOptions.ReduceProject(AssemblyInvoker.ReduceProject(rButtonsIdxs, PcitureLoader.ReduceProject(rButtonsIdxs) - DriveQueue.ReduceProject(109148)) - idx) = DriveQueue.ReduceProject(109152) _
                            OrElse (PackageProvider.ReduceProject(rButtonsIdxs, idx - DriveQueue.ReduceProject(109156)) Or PackageProvider.ReduceProject(rButtonsIdxs, idx + DriveQueue.ReduceProject(109160))) Then
                            accepted = True
                            Exit Do
                        End If
                        ' When no test passes, the user is asked to confirm. The lookup answer
                        ' re-prompts for a point; any other answer leaves the loop unaccepted.
                        Dim confirm As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(29613), DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(348)))), OutlineProvider.ReduceProject(28183), DriveQueue.ReduceProject(109164), DriveQueue.ReduceProject(109168))
                        If confirm <> DriveQueue.ReduceProject(109172) Then
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Loop
                If Not accepted Then
                    idx = DriveQueue.ReduceProject(109176)
                End If
                GroupResolver.ReduceProject(ent)
            End Using
        End Using
        Return idx
    End Function

    Private Sub CommandButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton5.Click
        ' Checks run in order: empty or non-numeric text, a value equal to the rejected constant, then the angle
        ' only when Panel1 and CheckBox1 are both on. The first two failures leave both options
        ' unchanged. An angle failure exits after option_line_width has already been reset.
        If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(ReferenceHelper.ReduceProject(txtXmlArea)), "", DriveQueue.ReduceProject(109180) <> 0) = DriveQueue.ReduceProject(109184) OrElse Not IsNumeric(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtXmlArea))) Then
            PathAttribute.ReduceProject(OutlineProvider.ReduceProject(29720))
            Exit Sub
        End If

        If FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtXmlArea))) = DriveQueue.aaa(109188) Then
            PathAttribute.ReduceProject(OutlineProvider.ReduceProject(29777))
            Exit Sub
        End If

        option_line_width = DriveQueue.ReduceProject(109196) <> 0

        If EditorConverter.ReduceProject(Panel1) Then
            If RegistryDictionary.ReduceProject(CheckBox1) Then
                If Not FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(txtAngle)) Then
                    PathAttribute.ReduceProject(OutlineProvider.ReduceProject(29870))
                    Exit Sub
                End If
                option_line_width = DriveQueue.ReduceProject(109200) <> 0
                ' The scaling is the same formula Button4_Click uses, applied to the txtAngle text
                ' after it passed FormInvoker.
                option_text_size = DriveQueue.aaa(109204) * FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtAngle))) / DriveQueue.aaa(109212)
            End If
        End If

        Dim temp_obj As Object = ImageAttribute.ReduceProject(Nothing, lyrId)
        ' existingstring is reloaded from rowprties before ViewLayout and DeviceAttribute receive
        ' the form.
        existingstring.ReduceProject(ProcessAttribute.ReduceProject(rowprties))
        ViewLayout.ReduceProject(Me, DriveQueue.ReduceProject(109220))
        DeviceAttribute.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' txtXmlArea is first reset to the OutlineProvider string 226 placeholder, and is overwritten
    ''' only when both operands pass FormInvoker. The result is txtSearchedArea minus the active
    ''' source: txtCurArea1 when rbtCurArea1 is on, otherwise txtCurArea2. For example, 12.5 and 40
    ''' give 27.5, formatted by BitmapProvider.
    ''' </summary>
    Private Sub txtCurArea1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurArea1.TextChanged, txtSearchedArea.TextChanged, txtCurArea2.TextChanged
        txtXmlArea.Text = OutlineProvider.ReduceProject(226)
        ' And evaluates both FormInvoker checks, and with rbtCurArea1 on, edits in txtCurArea2
        ' still recompute from txtCurArea1.
        If ViewTable.ReduceProject(rbtCurArea1) Then
            If FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(txtCurArea1)) And FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(txtSearchedArea)) Then
                Dim llx As Double = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtCurArea1)))
                Dim ulx As Double = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtSearchedArea)))
                Dim width As Double = ulx - llx
                txtXmlArea.Text = BitmapProvider.ReduceProject(width)
            End If
        ElseIf FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(txtCurArea2)) And FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(txtSearchedArea)) Then
            Dim llx As Double = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtCurArea2)))
            Dim ulx As Double = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtSearchedArea)))
            Dim width As Double = ulx - llx
            txtXmlArea.Text = BitmapProvider.ReduceProject(width)
        End If
    End Sub

    Private Sub rbtCurArea1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtCurArea1.CheckedChanged
        txtCurArea1.Enabled = ViewTable.ReduceProject(rbtCurArea1)
        ' Calls the width handler directly with sender and args built by helpers, so switching the
        ' source recomputes txtXmlArea. rbtCurArea2_CheckedChanged makes no such call.
        Me.txtCurArea1_TextChanged(XmlFileCollection.ReduceProject(ConnectionOptions.ReduceProject()), OptionsDesigner.ReduceProject())
    End Sub

    Private Sub rbtCurArea2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtCurArea2.CheckedChanged
        txtCurArea2.Enabled = ViewTable.ReduceProject(rbtCurArea2)
    End Sub

    ''' <summary>
    ''' Validates txtXmlArea after each change, whether typed or written by txtCurArea1_TextChanged.
    ''' </summary>
    Private Sub txtXmlArea_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXmlArea.TextChanged
        Dim tbx As TextBox
        Dim ErrMsg As Exception = DiskResolver.ReduceProject()
        tbx = DirectCast(sender, TextBox)
        Try
            ' ErrMsg is created before the Try and thrown when StoreStream's test of the text
            ' against OutlineProvider string 12900 holds. That throw and any exception from the
            ' conversion both reach the outer Catch.
            If DeviceLoader.ReduceProject(ReferenceHelper.ReduceProject(tbx), OutlineProvider.ReduceProject(6492), DriveQueue.ReduceProject(109224) <> 0) <> DriveQueue.ReduceProject(109228) Then
                Dim value As Double = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(tbx)))
                If StoreStream.ReduceProject(ReferenceHelper.ReduceProject(tbx), OutlineProvider.ReduceProject(12900)) Then
                    Throw ErrMsg
                End If
            End If
        Catch ex As Exception
            Try
                ' The repair rebuilds the text through StubSerializer at one lookup before
                ' StreamContext's position, puts that position back with Control.ReduceProject and
                ' applies NetworkSettings. Assigning tbx.Text raises this handler again for the
                ' shortened text, and failures inside the repair are swallowed.
                Dim pos As Integer = StreamContext.ReduceProject(tbx) - DriveQueue.ReduceProject(109232)
                tbx.Text = StubSerializer.ReduceProject(ReferenceHelper.ReduceProject(tbx), pos, DriveQueue.ReduceProject(109236))
                Control.ReduceProject(tbx, pos)
                NetworkSettings.ReduceProject(tbx, DriveQueue.ReduceProject(109240))
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Same character filter as the shared KeyPress handler plus one more fixed character.
    ''' </summary>
    Private Sub txtXmlArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXmlArea.KeyPress
        ProcessConverter.ReduceProject(e, DriveQueue.ReduceProject(109244) <> 0)
        If ReferenceList.ReduceProject(VectorEventArgs.ReduceProject(e)) Or VectorEventArgs.ReduceProject(e) = ChrW(DriveQueue.ReduceProject(109248)) Or VectorEventArgs.ReduceProject(e) = ChrW(DriveQueue.ReduceProject(109252)) _
            Or VectorEventArgs.ReduceProject(e) = ChrW(DriveQueue.ReduceProject(109256)) _
            Or DeviceLoader.ReduceProject(NetworkStack.ReduceProject(VectorEventArgs.ReduceProject(e)), PageType.ReduceProject(DriveQueue.ReduceProject(109260)), DriveQueue.ReduceProject(109264) <> 0) = DriveQueue.ReduceProject(109268) Then
            ' For an accepted key that equals the separator, the box's current text is fetched and
            ' searched through two late-bound Activity calls. e gets its second setting only when
            ' ConfigLoader's test of VectorLayout's combined result fails.
            Dim isSeparator As Object = VectorEventArgs.ReduceProject(e) = ChrW(DriveQueue.ReduceProject(109272))
            Dim currentText As Object = Activity.ReduceProject(sender, Nothing, OutlineProvider.ReduceProject(17282), New Object(DriveQueue.ReduceProject(109276) - 1) {}, Nothing, Nothing, Nothing)
            Dim searchArgs(DriveQueue.ReduceProject(109280) - 1) As Object
            searchArgs(DriveQueue.ReduceProject(109284)) = ChrW(DriveQueue.ReduceProject(109288))
            If Not ConfigLoader.ReduceProject(VectorLayout.ReduceProject(isSeparator, Activity.ReduceProject(currentText, Nothing, OutlineProvider.ReduceProject(29961), searchArgs, Nothing, Nothing, Nothing))) Then
                ProcessConverter.ReduceProject(e, DriveQueue.ReduceProject(109292) <> 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Collects positions one pick at a time. When every row is already recorded, a lookup value is
    ''' appended instead of prompting; otherwise PickStubIndex is asked, with neighbour checking and
    ''' asking first set from lookups.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        AssemblyLoader.ReduceProject(rButtonsIdxs)
        Dim colNo As Integer
        Dim lastIdx As Integer
        Do
            If PcitureLoader.ReduceProject(rButtonsIdxs) = MenuItemResolver.ReduceProject(existingstring.ReduceProject()) Then
                FormOptions.ReduceProject(rButtonsIdxs, DriveQueue.ReduceProject(109296))
            Else
                colNo = PcitureLoader.ReduceProject(rButtonsIdxs) + DriveQueue.ReduceProject(109300)
                FormOptions.ReduceProject(rButtonsIdxs, PickStubIndex(NetworkContext.ReduceProject(OutlineProvider.ReduceProject(28123), PluginSerializer.ReduceProject(colNo), OutlineProvider.ReduceProject(28142)), DriveQueue.ReduceProject(109304) <> 0, DriveQueue.ReduceProject(109308) <> 0))
                ' Distinct runs after every pick, keeping the first copy, so re-picking a recorded
                ' position leaves the previous entry last.
                rButtonsIdxs = rButtonsIdxs.Distinct().ToList()
            End If
            ' The loop repeats until the last element equals the DriveQueue end value, which is
            ' why a repeated pick simply prompts again.
            lastIdx = AssemblyInvoker.ReduceProject(rButtonsIdxs, PcitureLoader.ReduceProject(rButtonsIdxs) - DriveQueue.ReduceProject(109312))
        Loop While lastIdx <> DriveQueue.ReduceProject(109316)

        If PcitureLoader.ReduceProject(rButtonsIdxs) > DriveQueue.ReduceProject(109320) Then
            ' ConnectionScope acts on the position counted back from the end, where the loop left
            ' its terminating value.
            ConnectionScope.ReduceProject(rButtonsIdxs, PcitureLoader.ReduceProject(rButtonsIdxs) - DriveQueue.ReduceProject(109324))
            ' Only with enough entries left are the flag, Panel1, the labels and CommandButton5
            ' set for columns, and the list passed through FileSet. Otherwise the labels return to
            ' their empty state.
            If PcitureLoader.ReduceProject(rButtonsIdxs) > DriveQueue.ReduceProject(109328) Then
                flg_chg_const_col_try = DriveQueue.ReduceProject(109332) <> 0
                Panel1.Enabled = DriveQueue.ReduceProject(109336) <> 0
                Label5.Text = OutlineProvider.ReduceProject(29572)
                colNo = PcitureLoader.ReduceProject(rButtonsIdxs)
                Label2.Text = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(28029), PluginSerializer.ReduceProject(colNo))
                CommandButton5.Enabled = DriveQueue.ReduceProject(109340) <> 0
                FileSet.ReduceProject(rButtonsIdxs)
            Else
                Label5.Text = ""
                Label2.Text = OutlineProvider.ReduceProject(27432)
                CommandButton5.Enabled = DriveQueue.ReduceProject(109344) <> 0
            End If
        End If
        FileSerializer.ReduceProject(Me)
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' txtAngle and Button3 are enabled together, so the angle can be typed or picked only
        ' while CheckBox1 is on. CommandButton5_Click and Button4_Click read txtAngle only when
        ' this box and Panel1 are both on.
        txtAngle.Enabled = RegistryDictionary.ReduceProject(CheckBox1)
        Button3.Enabled = RegistryDictionary.ReduceProject(CheckBox1)
    End Sub

    ''' <summary>
    ''' Prompts for an angle in the drawing and writes it to txtAngle, scaled by the ratio of two
    ''' DriveQueue.aaa constants. A non-OK result leaves txtAngle as it was. txtAngle is in no
    ''' TextChanged Handles list, so txtXmlArea is not recomputed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim res As Integer
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim dwg As Autodesk.AutoCAD.ApplicationServices.Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(dwg)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(dwg)
        res = DriveQueue.ReduceProject(109348)
        Using ui As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
            Using t As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                Dim pRes As PromptDoubleResult
                ' The prompt text is OutlineProvider string 28000 prefixed by
                ' TemplateScope.lockInitialized. TreeNodeSettings applies a lookup flag to the
                ' options before WindowDesigner shows them.
                Dim pts As PromptAngleOptions = MemoryConverter.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(28000))))
                TreeNodeSettings.ReduceProject(pts, DriveQueue.ReduceProject(109352) <> 0)
                pRes = WindowDesigner.ReduceProject(ed, pts)
                If ProcessResolver.ReduceProject(pRes) = DriveQueue.ReduceProject(109356) Then
                    Dim ang As Double = Aspect.ReduceProject(pRes)
                    Dim ang_degrees As Double = ang * DriveQueue.aaa(109360) / DriveQueue.aaa(109368)
                    txtAngle.Text = BitmapProvider.ReduceProject(ang_degrees)
                End If
            End Using
        End Using
        FileSerializer.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' Repeats the checks and option updates of CommandButton5_Click step for step. The two
    ''' handlers differ only in what happens after existingstring is reloaded.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(ReferenceHelper.ReduceProject(txtXmlArea)), "", DriveQueue.ReduceProject(109376) <> 0) = DriveQueue.ReduceProject(109380) OrElse Not IsNumeric(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtXmlArea))) Then
            PathAttribute.ReduceProject(OutlineProvider.ReduceProject(29720))
            Exit Sub
        End If

        If FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtXmlArea))) = DriveQueue.aaa(109384) Then
            PathAttribute.ReduceProject(OutlineProvider.ReduceProject(29777))
            Exit Sub
        End If

        option_line_width = DriveQueue.ReduceProject(109392) <> 0

        If EditorConverter.ReduceProject(Panel1) Then
            If RegistryDictionary.ReduceProject(CheckBox1) Then
                If Not FormInvoker.ReduceProject(ReferenceHelper.ReduceProject(txtAngle)) Then
                    PathAttribute.ReduceProject(OutlineProvider.ReduceProject(29870))
                    Exit Sub
                End If
                option_line_width = DriveQueue.ReduceProject(109396) <> 0
                option_text_size = DriveQueue.aaa(109400) * FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(txtAngle))) / DriveQueue.aaa(109408)
            End If
        End If

        Dim temp_obj As Object = ImageAttribute.ReduceProject(Nothing, lyrId)
        existingstring.ReduceProject(ProcessAttribute.ReduceProject(rowprties))
        ' Line.ApplyFormPoints receives the form with its existingstring freshly reloaded, and its
        ' result becomes lyrId for the next handler that passes lyrId to ImageAttribute.
        lyrId = Line.ApplyFormPoints(Me, DriveQueue.ReduceProject(109416) <> 0)
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)
        ' A point prompt with OutlineProvider string 28597 runs in its own interaction scope after
        ' ApplyFormPoints returns, with two option flags set by OutlineSerializer and GroupHelper.
        Using ui As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
            Dim pPointRes As PromptPointResult
            Dim pPointOpts As PromptPointOptions = TreeNodeInvoker.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(28597))))
            OutlineSerializer.ReduceProject(pPointOpts, DriveQueue.ReduceProject(109420) <> 0)
            GroupHelper.ReduceProject(pPointOpts, DriveQueue.ReduceProject(109424) <> 0)
            pPointRes = Template.ReduceProject(ed, pPointOpts)
        End Using
        ' existingstring is reloaded from rowprties a second time, after the prompt, so
        ' FileSerializer receives the form holding the rowprties rows whatever ran in between.
        existingstring.ReduceProject(ProcessAttribute.ReduceProject(rowprties))
        FileSerializer.ReduceProject(Me)
    End Sub

End Class
