' Helpers for working with the active drawing: one builds and places a filled McTable from a
' two-dimensional string array, and others collect ObjectIds from user selections filtered by
' TypedValue lists. Every routine reaches the document through FileService and MenuInfo and its
' database through ToolboxQueue, and opens any transaction with AspectSet and Component inside a
' Using block. The selection routines append to a caller-supplied ByRef list and never clear it,
' so ids from earlier calls stay in it. One function computes a rectangle around the current view
' target instead of changing the drawing.
Imports Teigha.DatabaseServices
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices

Module MethodLoader

    Friend Sub NavigateReference( _
        ByVal data As String(,), _
        ByVal origin As Teigha.Geometry.Point3d, _
        ByVal scale As Double, _
        ByVal titleText As String, _
        ByVal nameText As String, _
        ByVal rowHeight As Double)

        Dim db As Teigha.DatabaseServices.Database
        Dim dbdocument As Document
        ' lastRow comes from the data array and bounds both the number of inserted rows and the
        ' fill loop further down.
        Dim lastRow As Integer = ActivitySettings.NavigateReference(data, DirectorySet.NavigateReference(102200))
        Dim clientRectangle As Rectangle
        Dim mctable As Multicad.Symbols.Tables.McTable = BookmarkToken.NavigateReference()
        Dim pagesTable As Multicad.Symbols.Tables.McTable.PagesTable = PartitionDesigner.NavigateReference(mctable)
        Dim pageNumber As Integer = DirectorySet.NavigateReference(102204)
        Dim row As Multicad.Symbols.Tables.McTable.Row
        Dim i As Integer
        Dim txt As String
        Dim layer As LayerTableRecord

        Dim insertPoint As Multicad.Geometry.Point3d
        ' The McTable insert point is copied from the three components of the Teigha origin, since
        ' the two libraries use different Point3d types.
        NodeHelper.NavigateReference(insertPoint, ControlHelper.NavigateReference(origin), ImageScope.NavigateReference(origin), DomainSettings.NavigateReference(origin))

        Dim activeRow As Boolean = NodeList.NavigateReference(pagesTable, pageNumber, insertPoint)

        'Масштаб таблицы
        ControlOptions.NavigateReference(DockingPaneInfo.NavigateReference(mctable), scale)

        MenuResolver.NavigateReference(DockingPaneInfo.NavigateReference(mctable), DirectorySet.NavigateReference(102208))
        TreeNodeAttribute.NavigateReference(DockingPaneInfo.NavigateReference(mctable), DirectorySet.NavigateReference(102212))
        ViewStack.NavigateReference(DockingPaneInfo.NavigateReference(mctable), DirectorySet.NavigateReference(102216))
        DialogManager.NavigateReference(DockingPaneInfo.NavigateReference(mctable), DirectorySet.zv(102220))

        ' Rows are inserted for a fixed header count plus lastRow, so the data rows filled in the
        ' loop below fit beneath the header.
        Dim rowsInserted As Boolean = ViewDictionary.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102228), DirectorySet.NavigateReference(102232) + lastRow)
        Dim columnsInserted As Boolean = NetworkQueue.NavigateReference(PaneSite.NavigateReference(mctable), DirectorySet.NavigateReference(102236), DirectorySet.NavigateReference(102240))

        ' The first column width scales with the table scale, so a larger scale widens it
        ' proportionally.
        SolutionInvoker.NavigateReference(DatabaseConverter.NavigateReference(PaneSite.NavigateReference(mctable), DirectorySet.NavigateReference(102244)), scale * DirectorySet.zv(102248))
        ' This width is derived from another column's current width divided by a constant, so it
        ' must run after that column has been sized.
        SolutionInvoker.NavigateReference(DatabaseConverter.NavigateReference(PaneSite.NavigateReference(mctable), DirectorySet.NavigateReference(102256)), ResourceEditor.NavigateReference(DatabaseConverter.NavigateReference(PaneSite.NavigateReference(mctable), DirectorySet.NavigateReference(102260))) / DirectorySet.zv(102264))
        ' This column simply copies another column's width, so it depends on the same ordering.
        SolutionInvoker.NavigateReference(DatabaseConverter.NavigateReference(PaneSite.NavigateReference(mctable), DirectorySet.NavigateReference(102272)), ResourceEditor.NavigateReference(DatabaseConverter.NavigateReference(PaneSite.NavigateReference(mctable), DirectorySet.NavigateReference(102276))))

        ' Every row, header and data alike, gets the same rowHeight.
        For Each row In VectorSerializer.NavigateReference(mctable)
            AspectManager.NavigateReference(row, rowHeight)
        Next

        ' Each of the four blocks fills clientRectangle with four constants and then merges that
        ' region of the table. The rectangle variable is reused, so each merge must follow its own
        ' fill.
        SolutionStream.NavigateReference(clientRectangle, DirectorySet.NavigateReference(102280), DirectorySet.NavigateReference(102284), DirectorySet.NavigateReference(102288), DirectorySet.NavigateReference(102292))
        Dim merged1 As Boolean = EditorDictionary.NavigateReference(mctable, clientRectangle)
        SolutionStream.NavigateReference(clientRectangle, DirectorySet.NavigateReference(102296), DirectorySet.NavigateReference(102300), DirectorySet.NavigateReference(102304), DirectorySet.NavigateReference(102308))
        Dim merged2 As Boolean = EditorDictionary.NavigateReference(mctable, clientRectangle)
        SolutionStream.NavigateReference(clientRectangle, DirectorySet.NavigateReference(102312), DirectorySet.NavigateReference(102316), DirectorySet.NavigateReference(102320), DirectorySet.NavigateReference(102324))
        Dim merged3 As Boolean = EditorDictionary.NavigateReference(mctable, clientRectangle)
        SolutionStream.NavigateReference(clientRectangle, DirectorySet.NavigateReference(102328), DirectorySet.NavigateReference(102332), DirectorySet.NavigateReference(102336), DirectorySet.NavigateReference(102340))
        Dim merged4 As Boolean = EditorDictionary.NavigateReference(mctable, clientRectangle)

        ' Header cells are filled here: titleText goes in as given, and nameText is wrapped
        ' between two strings from DeviceSite.
        ConditionLoader.NavigateReference(ComponentTable.NavigateReference(RegistryOptions.NavigateReference(DeploymentDesigner.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102344))), DirectorySet.NavigateReference(102348)), titleText)
        ConditionLoader.NavigateReference(ComponentTable.NavigateReference(RegistryOptions.NavigateReference(DeploymentDesigner.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102352))), DirectorySet.NavigateReference(102356)), StoreSet.NavigateReference(DeviceSite.NavigateReference(26617), nameText, DeviceSite.NavigateReference(26674)))
        ConditionLoader.NavigateReference(ComponentTable.NavigateReference(RegistryOptions.NavigateReference(DeploymentDesigner.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102360))), DirectorySet.NavigateReference(102364)), DeviceSite.NavigateReference(26681))
        ConditionLoader.NavigateReference(ComponentTable.NavigateReference(RegistryOptions.NavigateReference(DeploymentDesigner.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102368))), DirectorySet.NavigateReference(102372)), DeviceSite.NavigateReference(26754))
        ConditionLoader.NavigateReference(ComponentTable.NavigateReference(RegistryOptions.NavigateReference(DeploymentDesigner.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102376))), DirectorySet.NavigateReference(102380)), DeviceSite.NavigateReference(2139))
        ConditionLoader.NavigateReference(ComponentTable.NavigateReference(RegistryOptions.NavigateReference(DeploymentDesigner.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102384))), DirectorySet.NavigateReference(102388)), DeviceSite.NavigateReference(2142))

        ProcessSerializer.NavigateReference(DirectoryProvider.NavigateReference(mctable), ToolboxLoader.NavigateReference())

        ' Each data index i writes one table row, offset from the header by a constant. The first
        ' cell combines two fields of data at i through MenuType, and the other two cells each
        ' receive one field after ProcessContext is applied to them.
        For i = DirectorySet.NavigateReference(102392) To lastRow Step DirectorySet.NavigateReference(102460)
            txt = MenuType.NavigateReference(ControlStack.NavigateReference(data, DirectorySet.NavigateReference(102396), i), ControlStack.NavigateReference(data, DirectorySet.NavigateReference(102400), i))
            ConditionLoader.NavigateReference(ComponentTable.NavigateReference(RegistryOptions.NavigateReference(DeploymentDesigner.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102404) + i)), DirectorySet.NavigateReference(102408)), txt)
            txt = ControlStack.NavigateReference(data, DirectorySet.NavigateReference(102412), i)
            ProcessContext.NavigateReference(ComponentTable.NavigateReference(RegistryOptions.NavigateReference(DeploymentDesigner.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102416) + i)), DirectorySet.NavigateReference(102420)), DirectorySet.NavigateReference(102424))
            ConditionLoader.NavigateReference(ComponentTable.NavigateReference(RegistryOptions.NavigateReference(DeploymentDesigner.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102428) + i)), DirectorySet.NavigateReference(102432)), txt)
            txt = ControlStack.NavigateReference(data, DirectorySet.NavigateReference(102436), i)
            ProcessContext.NavigateReference(ComponentTable.NavigateReference(RegistryOptions.NavigateReference(DeploymentDesigner.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102440) + i)), DirectorySet.NavigateReference(102444)), DirectorySet.NavigateReference(102448))
            ConditionLoader.NavigateReference(ComponentTable.NavigateReference(RegistryOptions.NavigateReference(DeploymentDesigner.NavigateReference(VectorSerializer.NavigateReference(mctable), DirectorySet.NavigateReference(102452) + i)), DirectorySet.NavigateReference(102456)), txt)
        Next

        'Активный чертеж
        dbdocument = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(dbdocument)
        Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            ' The layer record is looked up by a fixed name from the transaction, and its value
            ' from DockingPaneDictionary is applied to the table.
            layer = TreeNodeResolver.NavigateReference(tr, ServerContext.NavigateReference(ToolboxQueue.NavigateReference(FileService.NavigateReference(MenuInfo.NavigateReference()))), DirectorySet.NavigateReference(102464))
            ImageInfo.NavigateReference(DirectoryProvider.NavigateReference(mctable), DockingPaneDictionary.NavigateReference(layer))
        End Using

        ' Same pair as at the start of PlaceObject's placement, FileSite then StubType, here
        ' applied to the finished table.
        Dim placed As Boolean = FileSite.NavigateReference(DirectoryProvider.NavigateReference(mctable))
        Dim redrawn As Boolean = StubType.NavigateReference(DirectoryProvider.NavigateReference(mctable))

    End Sub

    '-------------------------------------------------------------------------------
    Friend Sub NavigateReference(ByRef ids As List(Of ObjectId), ByRef found As Boolean)
        Dim filterValue As TypedValue
        Dim selFilter As SelectionFilter
        Dim rslt As PromptSelectionResult
        Dim types() As TypedValue
        Dim listMemory As List(Of Object)
        ' cell_inter and listMemory are created once and passed to every GetTableLayout call
        ' below, so state can build up across ids.
        Dim cell_inter As List(Of Integer) = ComponentFactory.NavigateReference()
        listMemory = MemoryCollection.NavigateReference()

        ' выбор объектов
        types = New TypedValue(DirectorySet.NavigateReference(102920) - 1) {}
        AssistantScope.NavigateReference(filterValue, DirectorySet.NavigateReference(102924), DeviceSite.NavigateReference(26817))
        IconCollection.NavigateReference(types, filterValue, DirectorySet.NavigateReference(102928))
        selFilter = DockingPaneOptions.NavigateReference(types)
        Dim dbdocument As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        rslt = ConfigConverter.NavigateReference(DeploymentAttribute.NavigateReference(dbdocument), selFilter)

        ' Only a selection with the expected status is read; on any other status ids stays
        ' unchanged, but the scan below still runs over what it already held.
        If ResourceLayout.NavigateReference(rslt) = DirectorySet.NavigateReference(102932) Then
            Dim ds As HostMgd.EditorInput.SelectionSet = CommandSettings.NavigateReference(rslt)
            Dim db As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(dbdocument)
            Dim objE As Entity
            Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
                For Each item As SelectedObject In ds
                    objE = TreeNodeResolver.NavigateReference(tr, OutlineResolver.NavigateReference(item), DirectorySet.NavigateReference(102936))
                    ' Only entities for which IconDesigner finds a result are kept; other selected
                    ' objects are skipped.
                    If IconDesigner.NavigateReference(objE, DeviceSite.NavigateReference(5611)) IsNot Nothing Then
                        DatabaseResolver.NavigateReference(ids, OutlineResolver.NavigateReference(item))
                    End If
                Next
            End Using
        End If

        ' The loop covers the whole ids list, including entries the caller passed in, and its
        ' bound is fixed on entry.
        For rowCellCurr As Integer = DirectorySet.NavigateReference(102940) To Server.NavigateReference(ids) - DirectorySet.NavigateReference(102944) Step DirectorySet.NavigateReference(102988)
            Dim result As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(9825), BookmarkEventArgs.NavigateReference(ids, rowCellCurr), cell_inter, listMemory)

            ' The test reads items of listMemory after each GetTableLayout call, so the outcome
            ' depends on what that call stores there.
            If IconAttribute.NavigateReference(XmlFileType.NavigateReference(DockingPaneSite.NavigateReference(CommandAttribute.NavigateReference(listMemory, DirectorySet.NavigateReference(102948)), DirectorySet.NavigateReference(102952), DirectorySet.NavigateReference(102956) <> 0), DockingPaneSite.NavigateReference(CommandAttribute.NavigateReference(listMemory, DirectorySet.NavigateReference(102960)), DirectorySet.NavigateReference(102964), DirectorySet.NavigateReference(102968) <> 0))) Then
                If EmulatorType.NavigateReference(CommandAttribute.NavigateReference(listMemory, DirectorySet.NavigateReference(102972)), DirectorySet.NavigateReference(102976), DirectorySet.NavigateReference(102980) <> 0) Then
                    found = DirectorySet.NavigateReference(102984) <> 0
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same selection pattern as above, with two filter values instead of one and no scan
    ''' afterwards. This is the only routine here that passes the transaction to ResourceEventArgs
    ''' before the Using block ends.
    ''' </summary>
    Friend Sub NavigateReference(ByRef ids As List(Of ObjectId))
        Dim db As Teigha.DatabaseServices.Database
        Dim dbdocument As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(dbdocument)
        Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            Dim selFilter As SelectionFilter
            Dim promtRes As PromptSelectionResult
            Dim types As TypedValue()
            Dim SelSet As HostMgd.EditorInput.SelectionSet
            Dim objE As Entity
            Dim item As SelectedObject
            Dim filterValue As TypedValue

            types = New TypedValue(DirectorySet.NavigateReference(102992) - 1) {}
            AssistantScope.NavigateReference(filterValue, DirectorySet.NavigateReference(102996), DeviceSite.NavigateReference(26781))
            IconCollection.NavigateReference(types, filterValue, DirectorySet.NavigateReference(103000))
            AssistantScope.NavigateReference(filterValue, DirectorySet.NavigateReference(103004), DeviceSite.NavigateReference(1158))
            IconCollection.NavigateReference(types, filterValue, DirectorySet.NavigateReference(103008))
            selFilter = DockingPaneOptions.NavigateReference(types)

            promtRes = ConfigConverter.NavigateReference(DeploymentAttribute.NavigateReference(dbdocument), selFilter)

            If ResourceLayout.NavigateReference(promtRes) = DirectorySet.NavigateReference(103012) Then
                SelSet = CommandSettings.NavigateReference(promtRes)
                For Each item In SelSet
                    objE = TreeNodeResolver.NavigateReference(tr, OutlineResolver.NavigateReference(item), DirectorySet.NavigateReference(103016))
                    If IconDesigner.NavigateReference(objE, DeviceSite.NavigateReference(5611)) IsNot Nothing Then
                        DatabaseResolver.NavigateReference(ids, OutlineResolver.NavigateReference(item))
                    End If
                Next
            End If
            ResourceEventArgs.NavigateReference(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Prompts repeatedly until enough ids have been collected or the user declines to retry. Ids
    ''' gathered on earlier passes stay in listId and count toward the limit.
    ''' </summary>
    Friend Sub CloseToolbox(ByRef listId As List(Of ObjectId))
        Dim db As Teigha.DatabaseServices.Database
        Dim dbdocument As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(dbdocument)
        Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            Dim selFilter As SelectionFilter
            Dim types As TypedValue()
            Dim promtSelOption As PromptSelectionOptions
            Dim promtRes As PromptSelectionResult
            Dim dr As DialogResult
            Dim SelSet As HostMgd.EditorInput.SelectionSet
            Dim objE As Entity
            Dim item As SelectedObject
            Dim filterValue As TypedValue

            types = New TypedValue(DirectorySet.NavigateReference(103020) - 1) {}
            AssistantScope.NavigateReference(filterValue, DirectorySet.NavigateReference(103024), DeviceSite.NavigateReference(26781))
            IconCollection.NavigateReference(types, filterValue, DirectorySet.NavigateReference(103028))
            AssistantScope.NavigateReference(filterValue, DirectorySet.NavigateReference(103032), DeviceSite.NavigateReference(5882))
            IconCollection.NavigateReference(types, filterValue, DirectorySet.NavigateReference(103036))

            selFilter = DockingPaneOptions.NavigateReference(types)
            ' The prompt options get three flags, a message string from DeviceSite and a fourth
            ' flag before the loop, and the same options are reused on every pass.
            promtSelOption = SolutionTable.NavigateReference()
            TemplateScope.NavigateReference(promtSelOption, DirectorySet.NavigateReference(103040) <> 0)
            ConditionSet.NavigateReference(promtSelOption, DirectorySet.NavigateReference(103044) <> 0)
            EmulatorToken.NavigateReference(promtSelOption, DirectorySet.NavigateReference(103048) <> 0)
            LineOptions.NavigateReference(promtSelOption, DeviceSite.NavigateReference(26826))
            DiskEventArgs.NavigateReference(promtSelOption, DirectorySet.NavigateReference(103052) <> 0)

            Do
                promtRes = ConditionManager.NavigateReference(DeploymentAttribute.NavigateReference(dbdocument), promtSelOption, selFilter)

                If ResourceLayout.NavigateReference(promtRes) = DirectorySet.NavigateReference(103056) Then
                    SelSet = CommandSettings.NavigateReference(promtRes)
                    For Each item In SelSet
                        objE = TreeNodeResolver.NavigateReference(tr, OutlineResolver.NavigateReference(item), DirectorySet.NavigateReference(103060))
                        DatabaseResolver.NavigateReference(listId, OutlineResolver.NavigateReference(item))
                        ' Leaves as soon as the count passes the limit, even partway through a
                        ' selection set. The Using block still disposes the transaction on this
                        ' exit.
                        If Server.NavigateReference(listId) > DirectorySet.NavigateReference(103064) Then
                            Exit Sub
                        End If
                    Next
                End If

                ' The dialog is shown after every pass that did not exit, including successful
                ' passes that stayed under the limit. The loop repeats only while its result
                ' equals the constant below.
                dr = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(26909), DatabaseStack.pathPosition), DeviceSite.NavigateReference(14252))), DeviceSite.NavigateReference(26962), DirectorySet.NavigateReference(103068), DirectorySet.NavigateReference(103072))

            Loop While dr = DirectorySet.NavigateReference(103076)
        End Using
    End Sub

    '-------------------------------------------------------------------------------
    ' Определяет размеры видового экрана
    ' возвращает Xmin - Ymin - ширину - высоту
    Friend Function NavigateReference() As System.Windows.Rect
        ' The rectangle is built around the view target that DatabaseEditor reports for the active
        ' McDocument's view, with its extent taken from the ViewTableRecord's two dimensions.
        Dim dbdocument As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim isPerspective As Boolean
        Dim mcDoc As Multicad.DatabaseServices.McDocument
        Dim dimX, x2, y2, x1, y1 As Double
        Dim posCamera, posTarget As Multicad.Geometry.Point3d
        Dim Lens As Double
        Dim scrView As Multicad.AplicationServices.NativeView

        Dim viewTable As ViewTableRecord = AssistantTable.NavigateReference(DeploymentAttribute.NavigateReference(dbdocument))

        mcDoc = TextFileEditor.NavigateReference()
        scrView = ToolbarList.NavigateReference(mcDoc)

        Dim direction As Multicad.Geometry.Vector3d

        ' posTarget is read only after this call, so the bounds below are built from whatever
        ' DatabaseEditor leaves in it.
        Dim res As Boolean = DatabaseEditor.NavigateReference(scrView, posCamera, posTarget, direction, isPerspective, Lens)

        'Размеры видового экрана
        dimX = ConfigTable.NavigateReference(viewTable)
        Dim dimY As Double = XmlFile.NavigateReference(viewTable)

        ' The X bounds use dimY and the Y bounds use dimX, each divided by a constant, on either
        ' side of the target.
        x1 = EditorSet.NavigateReference(posTarget) - dimY / DirectorySet.zv(103080)
        x2 = EditorSet.NavigateReference(posTarget) + dimY / DirectorySet.zv(103088)
        y1 = ServerHelper.NavigateReference(posTarget) - dimX / DirectorySet.zv(103096)
        y2 = ServerHelper.NavigateReference(posTarget) + dimX / DirectorySet.zv(103104)

        Dim p1 As System.Windows.Point
        ActivityToken.NavigateReference(p1, x1, y1)
        Dim p2 As System.Windows.Point
        ActivityToken.NavigateReference(p2, x2, y2)

        Dim viewRect As System.Windows.Rect
        ' The rectangle is built from two opposite corners, so its origin and size follow from p1
        ' and p2.
        XmlFileLayout.NavigateReference(viewRect, p1, p2)

        Return viewRect
    End Function

    '-------------------------------------------------------------------------------
    Friend Sub PublishBuilder(ByRef listId As List(Of ObjectId))
        Dim db As Teigha.DatabaseServices.Database
        Dim dbdocument As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(dbdocument)
        Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            Dim selFilter As SelectionFilter
            Dim types As TypedValue()
            Dim promtSelOption As PromptSelectionOptions
            Dim promtRes As PromptSelectionResult
            Dim dr As DialogResult
            Dim SelSet As HostMgd.EditorInput.SelectionSet
            Dim item As SelectedObject
            Dim filterValue As TypedValue

            types = New TypedValue(DirectorySet.NavigateReference(103112) - 1) {}
            AssistantScope.NavigateReference(filterValue, DirectorySet.NavigateReference(103116), DeviceSite.NavigateReference(26781))
            IconCollection.NavigateReference(types, filterValue, DirectorySet.NavigateReference(103120))

            selFilter = DockingPaneOptions.NavigateReference(types)
            promtSelOption = SolutionTable.NavigateReference()
            TemplateScope.NavigateReference(promtSelOption, DirectorySet.NavigateReference(103124) <> 0)
            ConditionSet.NavigateReference(promtSelOption, DirectorySet.NavigateReference(103128) <> 0)
            EmulatorToken.NavigateReference(promtSelOption, DirectorySet.NavigateReference(103132) <> 0)
            LineOptions.NavigateReference(promtSelOption, DeviceSite.NavigateReference(26993))
            DiskEventArgs.NavigateReference(promtSelOption, DirectorySet.NavigateReference(103136) <> 0)

            Do
                promtRes = ConditionManager.NavigateReference(DeploymentAttribute.NavigateReference(dbdocument), promtSelOption, selFilter)

                If ResourceLayout.NavigateReference(promtRes) = DirectorySet.NavigateReference(103140) Then
                    SelSet = CommandSettings.NavigateReference(promtRes)
                    For Each item In SelSet
                        ' Ids are added without opening the entities, unlike the other selection
                        ' routines, so nothing is filtered beyond the TypedValue filter.
                        DatabaseResolver.NavigateReference(listId, OutlineResolver.NavigateReference(item))
                    Next
                    Exit Sub
                End If

                dr = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(26909), DatabaseStack.pathPosition), DeviceSite.NavigateReference(14252))), DeviceSite.NavigateReference(26962), DirectorySet.NavigateReference(103144), DirectorySet.NavigateReference(103148))

            Loop While dr = DirectorySet.NavigateReference(103152)
        End Using
    End Sub

End Module
