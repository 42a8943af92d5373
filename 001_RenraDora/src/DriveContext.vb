Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports System.Windows.Forms

Friend Module DriveContext

    ''' <summary>
    ''' Builds a table from objPointArr and inserts it into the drawing. A Table object is created,
    ''' linked to the active drawing's database, sized and positioned at basePoint, and styled with
    ''' values scaled by scaleFactor. It then gets merged ranges, fixed header text and one row of
    ''' three cells per data index, and finally goes into a block table record inside a transaction,
    ''' where every cell is aligned and scaled. The sequence matters because the size set early must
    ''' already cover every row index written later.
    ''' </summary>
    Friend Sub ReduceProject(ByVal objPointArr As String(,), _
                             ByVal basePoint As Point3d, _
                             ByVal scaleFactor As Double, _
                             ByVal frameName As String, _
                             ByVal frameFilePath As String, _
                             ByVal minVertextDist As Double)
        ' Starts as Nothing. Each CommandType call fills it before the GroupQueue call that
        ' follows it, so one variable carries each of the four ranges in turn.
        Dim aveCh As CellRange
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        ' Derived from objPointArr. It sets the requested table size, the upper bound of the data
        ' loop and the upper bound of the row-formatting loop, so all three grow together with the
        ' point array.
        Dim ColumnCou As Integer

        Dim acBlkTabl As BlockTable
        Dim acBlkTablRec As BlockTableRecord

        ' The table exists before the document is resolved. It is handed a value from the
        ' drawing's database before any size, position or content is set on it.
        Dim objTable As Table = ConnectionTable.ReduceProject()
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)

        ProcessLoader.ReduceProject(objTable, ClientEditor.ReduceProject(db))

        ' The later row loops depend on this count, so it has to be computed before the table is
        ' sized.
        ColumnCou = WindowCollection.ReduceProject(objPointArr, DriveQueue.ReduceProject(0))
        FileOptions.ReduceProject(objTable, basePoint)
        ' The first dimension is a constant plus ColumnCou, so the table grows by one for each
        ' counted data entry. Fewer would make the data loop below write past the table's end.
        ActionInvoker.ReduceProject(objTable, DriveQueue.ReduceProject(4) + ColumnCou, DriveQueue.ReduceProject(8))
        MenuTable.ReduceProject(objTable, CBool(DriveQueue.ReduceProject(12)))

        ' Only this setting depends on scaleFactor. The constant read through DriveQueue.aaa is
        ' multiplied by it, so a scaleFactor of 2 doubles the value that is set.
        MemorySettings.ReduceProject(objTable, DriveQueue.ReduceProject(16), scaleFactor * DriveQueue.aaa(20))
        ' These two settings are not taken from arguments. They are derived from values that
        ' MemorySerializer reads back from the same table, one divided by a constant and one
        ' copied unchanged, so they reflect the table's state at this point.
        MemorySettings.ReduceProject(objTable, DriveQueue.ReduceProject(28), MemorySerializer.ReduceProject(objTable, DriveQueue.ReduceProject(32)) / DriveQueue.aaa(36))
        MemorySettings.ReduceProject(objTable, DriveQueue.ReduceProject(44), MemorySerializer.ReduceProject(objTable, DriveQueue.ReduceProject(48)))

        ' Four ranges are built the same way, each from four constants, and applied one after
        ' another. Their order only matters where ranges overlap.
        CommandType.ReduceProject(aveCh, DriveQueue.ReduceProject(52), DriveQueue.ReduceProject(56), DriveQueue.ReduceProject(60), DriveQueue.ReduceProject(64))
        GroupQueue.ReduceProject(objTable, aveCh)
        CommandType.ReduceProject(aveCh, DriveQueue.ReduceProject(68), DriveQueue.ReduceProject(72), DriveQueue.ReduceProject(76), DriveQueue.ReduceProject(80))
        GroupQueue.ReduceProject(objTable, aveCh)
        CommandType.ReduceProject(aveCh, DriveQueue.ReduceProject(84), DriveQueue.ReduceProject(88), DriveQueue.ReduceProject(92), DriveQueue.ReduceProject(96))
        GroupQueue.ReduceProject(objTable, aveCh)
        CommandType.ReduceProject(aveCh, DriveQueue.ReduceProject(100), DriveQueue.ReduceProject(104), DriveQueue.ReduceProject(108), DriveQueue.ReduceProject(112))
        GroupQueue.ReduceProject(objTable, aveCh)

        BookmarkQueue.ReduceProject(objTable, DriveQueue.ReduceProject(116), DriveQueue.ReduceProject(120))

        ' Fixed cells take their text here. frameName goes into one cell. Several cells get the
        ' same text from OutlineProvider index 1, which the data loop also uses as its fallback
        ' for empty entries.
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(124), DriveQueue.ReduceProject(128), frameName)
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(132), DriveQueue.ReduceProject(136), OutlineProvider.ReduceProject(1))
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(140), DriveQueue.ReduceProject(144), OutlineProvider.ReduceProject(1))
        ' This cell's text is built by NetworkContext from frameFilePath with two fixed strings
        ' around it, so a change to the path only changes this cell.
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(148), DriveQueue.ReduceProject(152), NetworkContext.ReduceProject(OutlineProvider.ReduceProject(4), frameFilePath, OutlineProvider.ReduceProject(61)))
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(156), DriveQueue.ReduceProject(160), OutlineProvider.ReduceProject(1))
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(164), DriveQueue.ReduceProject(168), OutlineProvider.ReduceProject(1))
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(172), DriveQueue.ReduceProject(176), OutlineProvider.ReduceProject(68))
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(180), DriveQueue.ReduceProject(184), OutlineProvider.ReduceProject(141))
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(188), DriveQueue.ReduceProject(192), OutlineProvider.ReduceProject(1))
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(196), DriveQueue.ReduceProject(200), OutlineProvider.ReduceProject(1))
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(204), DriveQueue.ReduceProject(208), OutlineProvider.ReduceProject(168))
        DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(212), DriveQueue.ReduceProject(216), OutlineProvider.ReduceProject(171))

        Dim ObjectListOptions As Integer = DriveQueue.ReduceProject(220)
        Dim tmp As String
        ' Runs once per data index, from a constant start up to ColumnCou inclusive. Each pass
        ' writes three cells in the row found by adding xLoop to a constant row offset.
        For xLoop As Integer = ObjectListOptions To ColumnCou Step DriveQueue.ReduceProject(288)
            ' The first cell joins two entries of objPointArr for the same index xLoop through
            ' TreeNodeList.
            tmp = TreeNodeList.ReduceProject(MemoryLoader.ReduceProject(objPointArr, DriveQueue.ReduceProject(224), xLoop), MemoryLoader.ReduceProject(objPointArr, DriveQueue.ReduceProject(228), xLoop))
            ' The joined text is compared with an empty string. When the comparison gives the
            ' checked result, the shared fallback text is written instead, so blank cells show the
            ' same marker as the header placeholders.
            If DeviceLoader.ReduceProject(tmp, "", CBool(DriveQueue.ReduceProject(232))) = DriveQueue.ReduceProject(236) Then tmp = OutlineProvider.ReduceProject(1)

            DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(240) + xLoop, DriveQueue.ReduceProject(244), tmp)

            ' The second and third cells each copy a single column of objPointArr, with the same
            ' empty-string fallback applied.
            tmp = MemoryLoader.ReduceProject(objPointArr, DriveQueue.ReduceProject(248), xLoop)
            If DeviceLoader.ReduceProject(tmp, "", CBool(DriveQueue.ReduceProject(252))) = DriveQueue.ReduceProject(256) Then tmp = OutlineProvider.ReduceProject(1)

            DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(260) + xLoop, DriveQueue.ReduceProject(264), tmp)

            tmp = MemoryLoader.ReduceProject(objPointArr, DriveQueue.ReduceProject(268), xLoop)
            If DeviceLoader.ReduceProject(tmp, "", CBool(DriveQueue.ReduceProject(272))) = DriveQueue.ReduceProject(276) Then tmp = OutlineProvider.ReduceProject(1)

            DriveLoader.ReduceProject(objTable, DriveQueue.ReduceProject(280) + xLoop, DriveQueue.ReduceProject(284), tmp)
        Next

        TemplateList.ReduceProject(objTable)

        ' The transaction comes from the document through DeviceContext and StoreSite. Every
        ' database object opened below belongs to it and is released when the Using block ends.
        Using acLyrTrans As Transaction = StoreSite.ReduceProject(DeviceContext.ReduceProject(doc))
            acBlkTabl = CType(LineInfo.ReduceProject(acLyrTrans, PageFactory.ReduceProject(SelectionEditor.ReduceProject(doc)), CType(DriveQueue.ReduceProject(292), OpenMode)), BlockTable)

            ' The record that receives the table is opened with a mode cast from a constant.
            ' DriveInfo then adds the table to it and returns the new ObjectId.
            acBlkTablRec = CType(LineInfo.ReduceProject(acLyrTrans, ToolbarDictionary.ReduceProject(db), CType(DriveQueue.ReduceProject(296), OpenMode)), BlockTableRecord)
            Dim acEntIdTab As ObjectId = DriveInfo.ReduceProject(acBlkTablRec, objTable)
            ' The new table is passed to DiskSettings together with the transaction, so it is tied
            ' to the transaction before its cells are formatted.
            DiskSettings.ReduceProject(acLyrTrans, objTable, CBool(DriveQueue.ReduceProject(300)))

            ' The row bound again uses ColumnCou, so the formatting covers the same rows the data
            ' loop filled. Columns run between two constant bounds.
            For rowIndex As Integer = DriveQueue.ReduceProject(304) To DriveQueue.ReduceProject(308) + ColumnCou - DriveQueue.ReduceProject(312) Step DriveQueue.ReduceProject(332)
                For columnIndex As Integer = DriveQueue.ReduceProject(316) To DriveQueue.ReduceProject(328) Step DriveQueue.ReduceProject(324)
                    ' Every visited cell gets the same alignment cast from a constant, then
                    ' BuilderEditor scales it with the same scaleFactor used for the style setting
                    ' above.
                    PaneCollection.ReduceProject(objTable, rowIndex, columnIndex, CType(DriveQueue.ReduceProject(320), CellAlignment))
                    BuilderEditor.ReduceProject(objTable, rowIndex, columnIndex, scaleFactor)
                Next
            Next

            ToolboxConverter.ReduceProject(objTable, DriveQueue.aaa(336))
            ' minVertextDist reaches the table only here, after all cells have been formatted.
            ConnectionToken.ReduceProject(objTable, minVertextDist)

            ' The active document is looked up again rather than reusing doc, and a value derived
            ' from its database is applied to the table.
            BookmarkInfo.ReduceProject(objTable, ResourceEventArgs.ReduceProject(SelectionEditor.ReduceProject(DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject()))))
            ' Disposing an uncommitted AutoCAD transaction discards its changes, so the table
            ' stays in the drawing only if this call ends the transaction successfully before the
            ' Using block closes.
            RegistryAttribute.ReduceProject(acLyrTrans)
        End Using

    End Sub

    ''' <summary>
    ''' Selects entities matching a two-value filter and appends their ids to selectObjectArr. It
    ''' then reads XData from every id in the list. sortByAxisX is only ever set to one constant, so
    ''' the caller's value remains unless some entity's XData passes both tests.
    ''' </summary>
    Friend Sub ReduceProject(ByRef selectObjectArr As List(Of ObjectId), ByRef sortByAxisX As Boolean)
        Dim objFilt As SelectionFilter
        Dim PSR As PromptSelectionResult
        Dim objectArr As TypedValue()
        Dim virtualListOptions As List(Of Object)
        ' Both lists are filled by DomainSerializer.ReadXData for each entity, and the tests below
        ' index into virtualListOptions.
        Dim selectListOptions As List(Of Integer) = DeploymentTable.ReduceProject()
        virtualListOptions = MemoryAttribute.ReduceProject()
        ' The array length is a constant, and two typed values are placed at constant positions in
        ' it.
        objectArr = New TypedValue(DriveQueue.ReduceProject(788) - 1) {}
        Dim doc As Document
        Dim SSETUsed As SelectionSet

        Dim typedValueItem As TypedValue
        ReferenceStack.ReduceProject(typedValueItem, DriveQueue.ReduceProject(792), OutlineProvider.ReduceProject(229))
        ViewDesigner.ReduceProject(objectArr, typedValueItem, DriveQueue.ReduceProject(796))
        ' This typed value uses the same OutlineProvider string that is later passed to ReadXData,
        ' so the filter and the XData read refer to the same name.
        ReferenceStack.ReduceProject(typedValueItem, DriveQueue.ReduceProject(800), OutlineProvider.ReduceProject(195))
        ViewDesigner.ReduceProject(objectArr, typedValueItem, DriveQueue.ReduceProject(804))

        objFilt = AssemblyOptions.ReduceProject(objectArr)
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        PSR = PluginType.ReduceProject(BitmapService.ReduceProject(doc), objFilt)
        ' Ids are only added when the prompt status equals the checked constant. On any other
        ' status the list keeps only what the caller passed in.
        If PcitureAttribute.ReduceProject(PSR) = DriveQueue.ReduceProject(808) Then
            SSETUsed = MemoryStack.ReduceProject(PSR)
            For Each id As SelectedObject In SSETUsed
                ' Ids are appended and the list is not cleared first, so ids already in the
                ' caller's list stay and are also read in the loop below.
                ToolbarSerializer.ReduceProject(selectObjectArr, OutlineSite.ReduceProject(id))
            Next
        End If

        ' Covers every entry of selectObjectArr, including any the caller had already placed
        ' there.
        For soloSeriesIndex As Integer = DriveQueue.ReduceProject(812) To StreamAttribute.ReduceProject(selectObjectArr) - DriveQueue.ReduceProject(816) Step DriveQueue.ReduceProject(860)
            Dim entityData As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(195), BitmapLoader.ReduceProject(selectObjectArr, soloSeriesIndex), selectListOptions, virtualListOptions)
            ' Two entries of virtualListOptions are each compared with a constant, and MenuLoader
            ' combines the results. Only when ConfigLoader accepts that combination is a third
            ' entry tested.
            If ConfigLoader.ReduceProject(MenuLoader.ReduceProject(EditorSet.ReduceProject(ReferenceDesigner.ReduceProject(virtualListOptions, DriveQueue.ReduceProject(820)), DriveQueue.ReduceProject(824), CBool(DriveQueue.ReduceProject(828))), EditorSet.ReduceProject(ReferenceDesigner.ReduceProject(virtualListOptions, DriveQueue.ReduceProject(832)), DriveQueue.ReduceProject(836), CBool(DriveQueue.ReduceProject(840))))) Then
                If DockingPaneLayout.ReduceProject(ReferenceDesigner.ReduceProject(virtualListOptions, DriveQueue.ReduceProject(844)), DriveQueue.ReduceProject(848), CBool(DriveQueue.ReduceProject(852))) Then
                    sortByAxisX = CBool(DriveQueue.ReduceProject(856))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns a rectangle around the current view's centre. The first distance read from the view
    ''' record is applied to X and the one named viewR to Y, each divided by a constant.
    ''' </summary>
    Friend Function ReduceProject() As System.Windows.Rect
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim DataRange As Point2d
        Dim viewCenter, p2X, p2Y, p1X, p1Y As Double
        ' The view record comes from the active document's editor, so the rectangle follows
        ' whatever view is current when this is called.
        Dim viewRecord As ViewTableRecord = PageSite.ReduceProject(BitmapService.ReduceProject(doc))
        DataRange = SymbolSite.ReduceProject(viewRecord)
        viewCenter = DatabaseList.ReduceProject(viewRecord)
        Dim viewR As Double = PageOptions.ReduceProject(viewRecord)

        ' For example, with a centre at (100, 50), viewR of 40 and divisor d, the X bounds become
        ' 100 − 40/d and 100 + 40/d.
        p1X = MenuEditor.ReduceProject(DataRange) - viewR / DriveQueue.aaa(948)
        p2X = MenuEditor.ReduceProject(DataRange) + viewR / DriveQueue.aaa(956)
        ' viewCenter is used as the vertical distance. With the same centre, a value of 20 and
        ' divisor d gives Y bounds of 50 − 20/d and 50 + 20/d.
        p1Y = ConfigHelper.ReduceProject(DataRange) - viewCenter / DriveQueue.aaa(964)
        p2Y = ConfigHelper.ReduceProject(DataRange) + viewCenter / DriveQueue.aaa(972)

        Dim pickpt1 As New System.Windows.Point
        OptionsLayout.ReduceProject(pickpt1, p1X, p1Y)
        Dim pickpt2 As New System.Windows.Point
        OptionsLayout.ReduceProject(pickpt2, p2X, p2Y)
        Dim rt As New System.Windows.Rect
        ' DeviceSite builds the rectangle from the two corner points calculated above.
        DeviceSite.ReduceProject(rt, pickpt1, pickpt2)

        Return rt
    End Function

    ''' <summary>
    ''' Collects ids of entities that match a three-value filter, without an options object, and
    ''' appends them to selectObjectArr without clearing it first.
    ''' </summary>
    Friend Sub ReduceProject(ByRef selectObjectArr As List(Of ObjectId))
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)

        ' The transaction is started from the database's transaction source, and the only thing
        ' done with it is to hand it to RegistryAttribute before it is disposed.
        Using acLyrTrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim objectArr(DriveQueue.ReduceProject(864) - 1) As TypedValue
            Dim typedValueItem As TypedValue
            ReferenceStack.ReduceProject(typedValueItem, DriveQueue.ReduceProject(868), OutlineProvider.ReduceProject(174))
            ViewDesigner.ReduceProject(objectArr, typedValueItem, DriveQueue.ReduceProject(872))
            ReferenceStack.ReduceProject(typedValueItem, DriveQueue.ReduceProject(876), OutlineProvider.ReduceProject(226))
            ViewDesigner.ReduceProject(objectArr, typedValueItem, DriveQueue.ReduceProject(880))
            ReferenceStack.ReduceProject(typedValueItem, DriveQueue.ReduceProject(884), OutlineProvider.ReduceProject(195))
            ViewDesigner.ReduceProject(objectArr, typedValueItem, DriveQueue.ReduceProject(888))

            Dim objFilt As SelectionFilter = AssemblyOptions.ReduceProject(objectArr)

            Dim PSR As PromptSelectionResult = PluginType.ReduceProject(BitmapService.ReduceProject(doc), objFilt)
            ' Ids are added only on the checked prompt status. Any other outcome leaves the list
            ' unchanged.
            If PcitureAttribute.ReduceProject(PSR) = DriveQueue.ReduceProject(892) Then
                Dim SSETUsed As SelectionSet = MemoryStack.ReduceProject(PSR)
                For Each id As SelectedObject In SSETUsed
                    ToolbarSerializer.ReduceProject(selectObjectArr, OutlineSite.ReduceProject(id))
                Next
            End If
            RegistryAttribute.ReduceProject(acLyrTrans)
        End Using

    End Sub

    ''' <summary>
    ''' Prompts with configured selection options until the user selects something or declines to
    ''' retry. The selected ids are appended to bookmarkObjectArr.
    ''' </summary>
    Friend Sub OrderBookmark(ByRef bookmarkObjectArr As List(Of ObjectId))
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using acLyrTrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim objectArr(DriveQueue.ReduceProject(896) - 1) As TypedValue
            Dim typedValueItem As TypedValue
            ReferenceStack.ReduceProject(typedValueItem, DriveQueue.ReduceProject(900), OutlineProvider.ReduceProject(174))
            ViewDesigner.ReduceProject(objectArr, typedValueItem, DriveQueue.ReduceProject(904))
            ReferenceStack.ReduceProject(typedValueItem, DriveQueue.ReduceProject(908), OutlineProvider.ReduceProject(223))
            ViewDesigner.ReduceProject(objectArr, typedValueItem, DriveQueue.ReduceProject(912))

            Dim objFilt As SelectionFilter = AssemblyOptions.ReduceProject(objectArr)
            ' The five settings below, four flags and a message from OutlineProvider, all come
            ' from constants.
            Dim optUsed As PromptSelectionOptions = ServerOptions.ReduceProject()

            TreeNodeTable.ReduceProject(optUsed, CBool(DriveQueue.ReduceProject(916)))
            DeploymentInfo.ReduceProject(optUsed, CBool(DriveQueue.ReduceProject(920)))
            AspectHelper.ReduceProject(optUsed, CBool(DriveQueue.ReduceProject(924)))
            ActivityEventArgs.ReduceProject(optUsed, OutlineProvider.ReduceProject(238))
            AspectCollection.ReduceProject(optUsed, CBool(DriveQueue.ReduceProject(928)))

            Dim msgr As DialogResult
            ' Each pass prompts again. Success appends the ids and leaves the method. Failure
            ' shows a message box, and the loop repeats only if the dialog result equals the
            ' checked constant.
            Do
                Dim PSR As PromptSelectionResult = PathHelper.ReduceProject(BitmapService.ReduceProject(doc), optUsed, objFilt)
                If PcitureAttribute.ReduceProject(PSR) = DriveQueue.ReduceProject(932) Then
                    Dim SSETUsed As SelectionSet = MemoryStack.ReduceProject(PSR)
                    For Each id As SelectedObject In SSETUsed
                        ToolbarSerializer.ReduceProject(bookmarkObjectArr, OutlineSite.ReduceProject(id))
                    Next
                    ' Leaving inside the Using block still disposes the transaction, and no commit
                    ' is made on this path.
                    Exit Sub
                Else
                    ' The message text is built by joining two OutlineProvider strings with
                    ' TemplateScope.lockInitialized. Buttons and icon are cast from constants.
                    msgr = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(295), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(348))), OutlineProvider.ReduceProject(369), CType(DriveQueue.ReduceProject(936), MessageBoxButtons), CType(DriveQueue.ReduceProject(940), MessageBoxIcon))
                End If
            Loop While msgr = DriveQueue.ReduceProject(944)
        End Using
    End Sub

    ''' <summary>
    ''' Uses the same retry-until-selected flow as OrderBookmark, but with a one-value filter and a
    ''' different prompt message. Results are appended to objectListOptions.
    ''' </summary>
    Friend Sub UnregisterProject(ByRef objectListOptions As List(Of ObjectId))
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Using acLyrTrans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Dim objectArr(DriveQueue.ReduceProject(980) - 1) As TypedValue
            Dim typedValueItem As TypedValue
            ReferenceStack.ReduceProject(typedValueItem, DriveQueue.ReduceProject(984), OutlineProvider.ReduceProject(174))
            ViewDesigner.ReduceProject(objectArr, typedValueItem, DriveQueue.ReduceProject(988))

            Dim objFilt As SelectionFilter = AssemblyOptions.ReduceProject(objectArr)
            Dim optUsed As PromptSelectionOptions = ServerOptions.ReduceProject()

            TreeNodeTable.ReduceProject(optUsed, CBool(DriveQueue.ReduceProject(992)))
            DeploymentInfo.ReduceProject(optUsed, CBool(DriveQueue.ReduceProject(996)))
            AspectHelper.ReduceProject(optUsed, CBool(DriveQueue.ReduceProject(1000)))
            ActivityEventArgs.ReduceProject(optUsed, OutlineProvider.ReduceProject(400))
            AspectCollection.ReduceProject(optUsed, CBool(DriveQueue.ReduceProject(1004)))

            Dim msgr As DialogResult
            Do
                Dim PSR As PromptSelectionResult = PathHelper.ReduceProject(BitmapService.ReduceProject(doc), optUsed, objFilt)
                If PcitureAttribute.ReduceProject(PSR) = DriveQueue.ReduceProject(1008) Then
                    Dim SSETUsed As SelectionSet = MemoryStack.ReduceProject(PSR)
                    For Each id As SelectedObject In SSETUsed
                        ToolbarSerializer.ReduceProject(objectListOptions, OutlineSite.ReduceProject(id))
                    Next
                    Exit Sub
                Else
                    msgr = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(295), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(348))), OutlineProvider.ReduceProject(369), CType(DriveQueue.ReduceProject(1012), MessageBoxButtons), CType(DriveQueue.ReduceProject(1016), MessageBoxIcon))
                End If
            Loop While msgr = DriveQueue.ReduceProject(1020)
        End Using
    End Sub

End Module

''' <summary>
''' A drag jig that redraws a frame polyline from a list of points while the cursor moves. Sampler
''' records the cursor in lastPoint. WorldDraw uses that point to choose an index into the list,
''' rebuilds the polyline around it and stores the result in SelectedIndex.
''' </summary>
Friend Class BitmapSite
    Inherits Autodesk.AutoCAD.EditorInput.DrawJig

    ''' <summary>
    ''' The point list given to the constructor is kept as passed, so changes made by the caller to
    ''' that list show up in later redraws.
    ''' </summary>
    Private lockInitialized As List(Of AssemblyScope)
    ''' <summary>
    ''' Written only by Sampler and read by WorldDraw, this is the only link between the two
    ''' overrides.
    ''' </summary>
    Private lastPoint As Point3d
    Private framePolyline As Polyline

    ''' <summary>
    ''' Starts at a constant, and WorldDraw replaces it only when the lookup returns something other
    ''' than the sentinel. It therefore still holds the start value if no usable position was found.
    ''' </summary>
    Public SelectedIndex As Integer = DriveQueue.ReduceProject(1096)

    Sub New(ByVal basePolyline As Polyline, ByVal points As List(Of AssemblyScope), ByVal lineWidth As Double)
        framePolyline = New Polyline
        ToolboxToken.ReduceProject(framePolyline)
        StreamDesigner.ReduceProject(framePolyline, DriveQueue.ReduceProject(1100))
        lockInitialized = points
        ' One call per entry of points, each passing lineWidth as both width arguments, so the
        ' polyline starts with as many vertices as the list holds.
        For he As Integer = DriveQueue.ReduceProject(1104) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(1108) Step DriveQueue.ReduceProject(1132)
            FunctionLayout.ReduceProject(framePolyline, DriveQueue.ReduceProject(1112), New Point2d(ImageService.ReduceProject(points, DriveQueue.ReduceProject(1116)).lockInitialized, ImageService.ReduceProject(points, DriveQueue.ReduceProject(1120)).windowCollection), DriveQueue.aaa(1124), lineWidth, lineWidth)
        Next
    End Sub

    Protected Overrides Function WorldDraw(ByVal workingplace As Autodesk.AutoCAD.GraphicsInterface.WorldDraw) As Boolean
        Dim func As ClientEventArgs = ContextDictionary.fe
        Dim tempFrame As AssemblyScope = Nothing
        ' A temporary frame value is filled from the two coordinates of lastPoint, and func
        ' compares it with the stored list.
        With tempFrame
            .lockInitialized = QueueSet.ReduceProject(lastPoint)
            .windowCollection = MethodDictionary.ReduceProject(lastPoint)
        End With
        ' The index returned by func decides everything below. When it equals the sentinel, the
        ' polyline is drawn unchanged from the previous frame.
        Dim SserializerRowName As Integer = CInt(func.ReduceProject(lockInitialized, tempFrame))
        Dim vertex As Point2d
        If SserializerRowName <> DriveQueue.ReduceProject(1024) Then
            ' Each vertex of the polyline, from a constant start up to the list count less a
            ' constant, is reset from the point list before the tail is rewritten.
            For he As Integer = DriveQueue.ReduceProject(1028) To MenuItemResolver.ReduceProject(lockInitialized) - DriveQueue.ReduceProject(1032) Step DriveQueue.ReduceProject(1044)
                EmulatorTable.ReduceProject(vertex, ImageService.ReduceProject(lockInitialized, DriveQueue.ReduceProject(1036)).lockInitialized, ImageService.ReduceProject(lockInitialized, DriveQueue.ReduceProject(1040)).windowCollection)
                SelectionScope.ReduceProject(framePolyline, he, vertex)
            Next he

            ' A special result is changed into the list count less a constant, so that value
            ' stands for the end of the list rather than an exact position.
            If SserializerRowName = DriveQueue.ReduceProject(1048) Then SserializerRowName = MenuItemResolver.ReduceProject(lockInitialized) - DriveQueue.ReduceProject(1052)

            ' The write position starts from the polyline's vertex count less a constant and goes
            ' down by a constant each pass. List points from the chosen index onward therefore
            ' fill the polyline from its far end.
            Dim FrameRowName As Integer = GroupSerializer.ReduceProject(framePolyline) - DriveQueue.ReduceProject(1056)
            For SserializerCol As Integer = SserializerRowName To DriveQueue.ReduceProject(1068) Step DriveQueue.ReduceProject(1064)
                EmulatorTable.ReduceProject(vertex, ImageService.ReduceProject(lockInitialized, SserializerCol).lockInitialized, ImageService.ReduceProject(lockInitialized, SserializerCol).windowCollection)
                SelectionScope.ReduceProject(framePolyline, FrameRowName, vertex)
                FrameRowName = FrameRowName - DriveQueue.ReduceProject(1060)
            Next
            ' Set only inside this branch, so Run's caller reads the index from the last frame
            ' that produced a result other than the sentinel.
            SelectedIndex = SserializerRowName
        End If
        ' The draw result is not used, and the return value is a constant whatever was drawn.
        Dim drawn As Boolean = MenuService.ReduceProject(FormDictionary.ReduceProject(workingplace), framePolyline)
        Return CBool(DriveQueue.ReduceProject(1072))
    End Function

    ''' <summary>
    ''' Gets a cursor point with a prompt and input controls set from constants. It updates
    ''' lastPoint only when a new point arrives with the accepted status.
    ''' </summary>
    Protected Overrides Function Sampler(ByVal prompts As JigPrompts) As SamplerStatus
        Dim jigOptions As JigPromptPointOptions = BookmarkCollection.ReduceProject()
        MemoryService.ReduceProject(jigOptions, CType(DriveQueue.ReduceProject(1076), UserInputControls))
        SymbolQueue.ReduceProject(jigOptions, ResourceOptions.ReduceProject(DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(479))))
        Dim jigResults As PromptPointResult = ProcessDictionary.ReduceProject(prompts, jigOptions)
        ' A point equal to lastPoint returns early with its own status and leaves the shared state
        ' untouched.
        If EmulatorService.ReduceProject(lastPoint, BookmarkAttribute.ReduceProject(jigResults)) Then
            Return CType(DriveQueue.ReduceProject(1080), SamplerStatus)
        End If
        ' Only the accepted result status moves lastPoint. Any other status falls through to the
        ' final return without changing it.
        If ProcessResolver.ReduceProject(jigResults) = DriveQueue.ReduceProject(1084) Then
            lastPoint = BookmarkAttribute.ReduceProject(jigResults)
            Return CType(DriveQueue.ReduceProject(1088), SamplerStatus)
        End If
        Return CType(DriveQueue.ReduceProject(1092), SamplerStatus)
    End Function

    ''' <summary>
    ''' Runs the drag on the active document's editor and returns only the prompt status. The
    ''' chosen index is left in SelectedIndex.
    ''' </summary>
    Public Function Run() As PromptStatus
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = BitmapService.ReduceProject(doc)
        ' Drag drives Sampler and WorldDraw repeatedly until the user finishes, and its result
        ' status is returned.
        Return ProcessResolver.ReduceProject(NetworkSet.ReduceProject(ed, Me))
    End Function

End Class
