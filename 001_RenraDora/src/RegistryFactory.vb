' Runs a staged pass over room outlines from a SymbolService: outlines become StubTable rooms with
' vertex lists, a vertex index may be stored per outline, the segment list is numbered and turned
' into new objects or rewritten block attributes, attachments are drawn, stored area and length
' values may be recalculated per layer group, and a summary goes to a RegistryType form.
' ReduceProject(SymbolService) runs these steps in that order and passes the segment list, method
' list and progress counters down. LineLoader shows progress, and LineLoader.fz is tested before
' long steps. DomainSerializer.ReduceProject fills key and value lists from an entity, and
' DomainSerializer.OrderBookmark stores them back.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Partial Module RegistryFactory
    ''' <summary>
    ''' Runs the whole pass for one SymbolService. Setup reads the boundary ids and picks Flag_w
    ''' from modeText. Everything after that sits inside one guard on modeText, so when that guard
    ''' fails the sub returns without touching the drawing and without showing a form. Each Exit Sub
    ''' below first closes the LineLoader display with its no-argument call. The summary form
    ''' appears only when the end of the guarded block is reached.
    ''' </summary>
    Friend Sub ReduceProject(ByVal o As SymbolService)
        Dim methodList As List(Of MethodProvider)
        Dim allRooms As List(Of StubTable)
        Dim segList As List(Of AssemblyScope)
        ' lastValue starts at the Double default and changes only when a summary row passes the
        ' test further down. Each later row, whether a room or a child, is then tested against the
        ' last passing row's value, so the result depends on the order in which rows are visited.
        Dim lastValue As Double
        Dim settingText As String
        Dim modeText As String
        Dim progressPos As Long
        Dim firstSegment As AssemblyScope
        Dim values As List(Of Object)
        Dim keys As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ent As Entity
        Dim RightNum As RegistryType
        ' Flag_w is set once from modeText by the three-way choice below. It is then handed with
        ' every boundary entity to StreamDesigner, so all outlines get the same value.
        Dim Flag_w As Integer
        Dim roomCount As Integer
        Dim labelIndex As Integer
        Dim caption As String
        Dim progressMax As Long
        Dim tempFile As String
        ' objCount is taken from list_Obj after the EmulatorProvider filter. It is used only in
        ' the closing summary text.
        Dim objCount As Integer
        Dim infoFile As String
        ' The list from FileSite is replaced twice before it is read: first by the SymbolService's
        ' own list, then by the EmulatorProvider result over that list.
        Dim list_Obj As List(Of ObjectId) = FileSite.ReduceProject()
        Dim args As Object()
        settingText = ""
        ' keys and values are passed to DomainSerializer.OrderBookmark for each boundary in the
        ' loop below. The later stages use their own lists, which DomainSerializer.ReduceProject
        ' refills per entity.
        keys = DeploymentTable.ReduceProject()
        values = MemoryAttribute.ReduceProject()
        allRooms = PaneSite.ReduceProject()
        ' Most choices below compare modeText with looked-up settings: the Flag_w value, the main
        ' guard, the vertex reads, the draw path and the optional layer recalculation.
        modeText = o.strSelectMethod
        ContextDictionary.UncheckView()
        '获取所有形体
        list_Obj = o.lstInsertsRenamed
        '只读房间外框
        list_Obj = EmulatorProvider.ReduceProject(list_Obj)
        Dim points As Point3dCollection
        Dim attrValues As List(Of Object)
        Dim attrKeys As List(Of Integer)
        Dim lineSegs As List(Of AssemblyScope)
        Dim newIds As List(Of ObjectId)
        Dim drawnSegs As List(Of AssemblyScope)
        Dim seg As AssemblyScope
        Dim nextIndex As Integer
        Dim attrs As Dictionary(Of String, Object)
        Dim otherSeg As AssemblyScope
        Dim roomList As List(Of StubTable)
        Dim parts As String()
        Dim separators As String()
        Dim area As Double
        '确定窗户计算的模式
        args = New Object(DriveQueue.ReduceProject(122556) - 1) {}
        args(DriveQueue.ReduceProject(122560)) = DriveQueue.ReduceProject(122564)
        If DockingPaneLayout.ReduceProject(modeText, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(122568) <> 0) Then
            Flag_w = DriveQueue.ReduceProject(122572)
        Else
            args = New Object(DriveQueue.ReduceProject(122576) - 1) {}
            args(DriveQueue.ReduceProject(122580)) = DriveQueue.ReduceProject(122584)
            If DockingPaneLayout.ReduceProject(modeText, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(122588) <> 0) Then
                Flag_w = DriveQueue.ReduceProject(122592)
            Else
                Flag_w = DriveQueue.ReduceProject(122596)
            End If
        End If
        Dim emptyId As ObjectId
        ' DeviceLoader compares modeText with an empty string. All the work, the summary included,
        ' runs only when that comparison differs from the DriveQueue value it is tested against.
        ' Otherwise the sub ends with nothing done.
        If DeviceLoader.ReduceProject(modeText, "", DriveQueue.ReduceProject(122600) <> 0) <> DriveQueue.ReduceProject(122604) Then
            ImageAttribute.ReduceProject(modeText)
            objCount = StreamAttribute.ReduceProject(list_Obj)
            ImageAttribute.ReduceProject(modeText, list_Obj)
            ImageAttribute.ReduceProject(modeText, list_Obj, emptyId)
            args = New Object(DriveQueue.ReduceProject(122608) - 1) {}
            args(DriveQueue.ReduceProject(122612)) = DriveQueue.ReduceProject(122616)
            ' roomCount comes from DiskInfo over a looked-up setting. It is used only as an
            ' argument to OptionsSerializer.
            roomCount = DiskInfo.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
            ' doc and db are fetched once here. Every transaction in the boundary loop reuses
            ' them.
            doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            db = SelectionEditor.ReduceProject(doc)
            ' progressMax starts from a DriveQueue value and grows by each outline's segment count
            ' in the loop below. The numbering display opened after the loop therefore knows its
            ' full length before it starts.
            progressMax = DriveQueue.ReduceProject(122620)
            segList = SelectionDictionary.ReduceProject()
            firstSegment = Nothing
            args = New Object(DriveQueue.ReduceProject(122624) - 1) {}
            args(DriveQueue.ReduceProject(122628)) = DriveQueue.ReduceProject(122632)
            settingText = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
            ' This methodList goes only to OptionsSerializer. After the boundary loop it is
            ' replaced with a ContextDictionary result from another setting, and the drawing
            ' stages get that second list.
            methodList = XmlFileSet.ReduceProject(ContextDictionary.ReduceProject(settingText))
            '新建块
            caption = OutlineProvider.ReduceProject(13631)
            ' The first progress display runs over the boundaries. Its limit is derived from
            ' list_Obj's count and a DriveQueue offset.
            LineLoader.ReduceProject(caption, DriveQueue.ReduceProject(122636), CLng(StreamAttribute.ReduceProject(list_Obj) - DriveQueue.ReduceProject(122640)))
            args = New Object(DriveQueue.ReduceProject(122644) - 1) {}
            args(DriveQueue.ReduceProject(122648)) = DriveQueue.ReduceProject(122652)
            settingText = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
            ImageAttribute.ReduceProject(settingText)
            segList = PcitureCollection.ReduceProject(settingText, DriveQueue.ReduceProject(122656) <> 0)
            OptionsSerializer.ReduceProject(list_Obj, roomCount, segList, methodList, caption)
            ' One new StubTable is appended per boundary, and entry j is fetched right after. This
            ' keeps allRooms aligned with list_Obj only when the list from PaneSite starts with no
            ' entries.
            For j As Integer = DriveQueue.ReduceProject(122660) To StreamAttribute.ReduceProject(list_Obj) - DriveQueue.ReduceProject(122664) Step DriveQueue.ReduceProject(122708)
                ' Each boundary gets its own transaction. This loop is outside every Try block, so
                ' an exception here is not caught in this sub.
                Using trans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                    points = TextFileEventArgs.ReduceProject()
                    ' The entity is opened with an OpenMode taken from DriveQueue. StreamDesigner
                    ' then applies Flag_w, so the mode choice affects every boundary the same way.
                    ent = CType(LineInfo.ReduceProject(trans, BitmapLoader.ReduceProject(list_Obj, j), CType(DriveQueue.ReduceProject(122668), OpenMode)), Entity)
                    StreamDesigner.ReduceProject(ent, Flag_w)
                    StubToken.ReduceProject(allRooms, New StubTable())
                    '将外图信息存储在房间信息中
                    ConfigScope.ReduceProject(allRooms, j).BoundaryId = BitmapLoader.ReduceProject(list_Obj, j)
                    lineSegs = SelectionDictionary.ReduceProject()
                    ImageAttribute.ReduceProject(modeText)
                    ' The outline's vertex list is read with modeText passed along, unlike the
                    ' other GetVertices calls in this module, which pass an empty string.
                    lineSegs = TemplateScope.GetVertices(BitmapLoader.ReduceProject(list_Obj, j), modeText, DriveQueue.ReduceProject(122672) <> 0, DriveQueue.ReduceProject(122676))
                    ' When the vertex count passes the DriveQueue test, the entry at a fixed index
                    ' is compared with the entry counted back from the end, on both
                    ' lockInitialized and windowCollection. Only when both match is
                    ' RegistryService given the list and an index counted from the end. And
                    ' evaluates both comparisons.
                    If MenuItemResolver.ReduceProject(lineSegs) > DriveQueue.ReduceProject(122680) Then
                        otherSeg = ImageService.ReduceProject(lineSegs, DriveQueue.ReduceProject(122684))
                        If otherSeg.lockInitialized = ImageService.ReduceProject(lineSegs, MenuItemResolver.ReduceProject(lineSegs) - DriveQueue.ReduceProject(122688)).lockInitialized And ImageService.ReduceProject(lineSegs, DriveQueue.ReduceProject(122692)).windowCollection = ImageService.ReduceProject(lineSegs, MenuItemResolver.ReduceProject(lineSegs) - DriveQueue.ReduceProject(122696)).windowCollection Then
                            RegistryService.ReduceProject(lineSegs, MenuItemResolver.ReduceProject(lineSegs) - DriveQueue.ReduceProject(122700))
                        End If
                    End If
                    ' The room receives the vertex list as it stands after that check. The count
                    ' less a DriveQueue offset is then added to progressMax.
                    ConfigScope.ReduceProject(allRooms, j).ReduceProject(lineSegs)
                    progressMax = progressMax + (MenuItemResolver.ReduceProject(lineSegs) - DriveQueue.ReduceProject(122704))
                    '记录实体值
                    DomainSerializer.OrderBookmark(BitmapLoader.ReduceProject(list_Obj, j), keys, values)
                    DomainSerializer.OrderBookmark(BitmapLoader.ReduceProject(list_Obj, j), keys, values)
                    ' Every transaction in this module goes to RegistryAttribute.ReduceProject at
                    ' the end of its normal path, before End Using disposes it.
                    RegistryAttribute.ReduceProject(trans)
                End Using
            Next
            args = New Object(DriveQueue.ReduceProject(122712) - 1) {}
            args(DriveQueue.ReduceProject(122716)) = DriveQueue.ReduceProject(122720)
            settingText = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
            ' segList is loaded again here from a further setting. OptionsSerializer may therefore
            ' have seen different contents than the numbering, block and drawing stages that use
            ' this list.
            segList = PcitureCollection.ReduceProject(settingText, DriveQueue.ReduceProject(122724) <> 0)
            args = New Object(DriveQueue.ReduceProject(122728) - 1) {}
            args(DriveQueue.ReduceProject(122732)) = DriveQueue.ReduceProject(122736)
            settingText = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
            methodList = ContextDictionary.ReduceProject(settingText)

            Try
                ' The vertex-choice function runs over all rooms with a mode taken from
                ' o.TypeParcel, and it returns the list it was given. If it throws, a message
                ' built around EmulatorInfo's text is shown, PartitionOptions runs, the display
                ' closes and the sub ends.
                allRooms = ReduceProject(allRooms, LineEventArgs.ReduceProject(o.TypeParcel))
            Catch exc1 As Exception
                ConditionService.ReduceProject(exc1)
                PartitionSettings.ReduceProject(NetworkContext.ReduceProject(OutlineProvider.ReduceProject(36263), EmulatorInfo.ReduceProject(), OutlineProvider.ReduceProject(36330)), _
                                                OutlineProvider.ReduceProject(36369), _
                                                CType(DriveQueue.ReduceProject(122740), System.Windows.Forms.MessageBoxButtons), _
                                                CType(DriveQueue.ReduceProject(122744), System.Windows.Forms.MessageBoxIcon))
                PartitionOptions.ReduceProject()
                LineLoader.ReduceProject()
                Exit Sub
            End Try

            args = New Object(DriveQueue.ReduceProject(122748) - 1) {}
            args(DriveQueue.ReduceProject(122752)) = DriveQueue.ReduceProject(122756)
            infoFile = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
            DeploymentCollection.ReduceProject(infoFile)

            '获取临时文件名
            args = New Object(DriveQueue.ReduceProject(122760) - 1) {}
            args(DriveQueue.ReduceProject(122764)) = DriveQueue.ReduceProject(122768)
            ' tempFile's name comes from ConfigTable.OrderBookmark over a looked-up setting. It
            ' then goes to both DeploymentCollection calls in turn, as infoFile did just above.
            tempFile = ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
            DeploymentCollection.ReduceProject(tempFile)
            DeploymentCollection.acy(tempFile)

            labelIndex = DriveQueue.ReduceProject(122772)
            caption = OutlineProvider.ReduceProject(13678)
            ' This check comes before the numbering display opens. A stop requested during the
            ' boundary stage is therefore seen here, before any numbering work.
            If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(122776) <> 0, DriveQueue.ReduceProject(122780) <> 0) Then
                LineLoader.ReduceProject()
                Exit Sub
            End If
            ' The numbering display is sized with the progressMax summed in the boundary loop.
            ' progressPos then restarts from a DriveQueue value before the numbering call moves
            ' it.
            LineLoader.ReduceProject(caption, DriveQueue.ReduceProject(122784), progressMax)
            progressPos = DriveQueue.ReduceProject(122788)
            Try
                drawnSegs = SelectionDictionary.ReduceProject()
                ' progressPos gets its updated value back; labelIndex keeps its start value. The
                ' two optional counters are given DriveQueue results, so their final values
                ' are thrown away after numbering.
                ReduceProject(allRooms, labelIndex, caption, progressMax, progressPos, segList, o.bolAllReferences, (If(RegistryDictionary.ReduceProject(o.chkNotRename), 1, 0)) = DriveQueue.ReduceProject(122792), DriveQueue.ReduceProject(122796), DriveQueue.ReduceProject(122800))
                caption = OutlineProvider.ReduceProject(13810)
                ' This display counts segList entries, and the loop below moves it once per
                ' segment.
                LineLoader.ReduceProject(caption, DriveQueue.ReduceProject(122804), CLng(MenuItemResolver.ReduceProject(segList)))
                newIds = FileSite.ReduceProject()
                ' seg is a copy of the list entry. It is written back into segList at index i at
                ' the end of each pass, so a new seg.ar or the ay value set by ReduceProject(seg)
                ' reaches the list.
                For i As Integer = DriveQueue.ReduceProject(122808) To MenuItemResolver.ReduceProject(segList) - DriveQueue.ReduceProject(122812) Step DriveQueue.ReduceProject(122844)
                    ContextDictionary.acm()
                    seg = ImageService.ReduceProject(segList, i)
                    LineLoader.ReduceProject(caption, DriveQueue.ReduceProject(122816), CLng(MenuItemResolver.ReduceProject(segList)), CLng(i))
                    If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(122820) <> 0, DriveQueue.ReduceProject(122824) <> 0) Then
                        LineLoader.ReduceProject()
                        Exit Sub
                    End If
                    ' A segment is handled only when seg.ay holds and the DeviceLoader comparison
                    ' of seg.au with seg.av, as 1 or 0, equals a DriveQueue value. The equality
                    ' binds before And, and And does not short-circuit, so DeviceLoader runs even
                    ' when seg.ay is False.
                    If seg.ay And (If(DeviceLoader.ReduceProject(seg.au, seg.av, DriveQueue.ReduceProject(122828) <> 0) = DriveQueue.ReduceProject(122832), 1, 0)) = DriveQueue.ReduceProject(122836) Then
                        ' If ServerTable's test on seg.ar and WindowEditor's value passes,
                        ' PcitureCollection builds a new object from the dictionary held in
                        ' seg.ax; its id replaces seg.ar and joins newIds. Otherwise
                        ' ReduceProject(seg) rewrites the existing block reference's attribute.
                        If ServerTable.ReduceProject(CType(seg.ar, ObjectId), WindowEditor.ReduceProject()) Then
                            attrs = CType(seg.ax, Dictionary(Of String, Object))
                            ' Dictionary entries are read by OutlineProvider keys. One entry is
                            ' read twice, once through ProjectManager and once through
                            ' ConfigTable.OrderBookmark. The empty strings fill argument slots
                            ' that get no value on this path.
                            seg.ar = PcitureCollection.ReduceProject(seg, ResourceOptions.ReduceProject(SymbolDesigner.ReduceProject(attrs, OutlineProvider.ReduceProject(13725))), ProjectManager.ReduceProject(SymbolDesigner.ReduceProject(attrs, OutlineProvider.ReduceProject(13744))), seg.au, BitmapProvider.ReduceProject(seg.lockInitialized), BitmapProvider.ReduceProject(seg.windowCollection), "", "", ResourceOptions.ReduceProject(SymbolDesigner.ReduceProject(attrs, OutlineProvider.ReduceProject(13763))), "", "", ResourceOptions.ReduceProject(SymbolDesigner.ReduceProject(attrs, OutlineProvider.ReduceProject(13786))), ResourceOptions.ReduceProject(SymbolDesigner.ReduceProject(attrs, OutlineProvider.ReduceProject(13795))), ConfigTable.OrderBookmark(SymbolDesigner.ReduceProject(attrs, OutlineProvider.ReduceProject(13744))), "", "", "")
                            ToolbarSerializer.ReduceProject(newIds, CType(seg.ar, ObjectId))
                        Else
                            ReduceProject(seg)
                        End If
                        ' When OrderBookmark gives an index other than the value it is tested
                        ' against, the entry at that index takes seg.au, goes through the same
                        ' attribute rewrite and is stored back at its own index.
                        nextIndex = CInt(OrderBookmark(segList, seg))
                        If nextIndex <> DriveQueue.ReduceProject(122840) Then
                            otherSeg = ImageService.ReduceProject(segList, nextIndex)
                            otherSeg.au = seg.au
                            ReduceProject(otherSeg)
                            ResourceStream.ReduceProject(segList, nextIndex, otherSeg)
                        End If
                    End If
                    ResourceStream.ReduceProject(segList, i, seg)
                Next
                args = New Object(DriveQueue.ReduceProject(122848) - 1) {}
                args(DriveQueue.ReduceProject(122852)) = DriveQueue.ReduceProject(122856)
                ' Only after the loop are the ids in newIds handed, with emptyId and a looked-up
                ' setting, to ImageAttribute.
                ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), newIds, emptyId)
            Catch exc As Exception
                ConditionService.ReduceProject(exc)
                PartitionOptions.ReduceProject()
                LineLoader.ReduceProject()
                PathAttribute.ReduceProject(PluginHelper.ReduceProject(exc))
                Exit Sub
            End Try
            caption = OutlineProvider.ReduceProject(36388)
            ' progressPos restarts while progressMax is kept, so the drawing display has the
            ' length of the numbering stage.
            progressPos = DriveQueue.ReduceProject(122860)

            args = New Object(DriveQueue.ReduceProject(122864) - 1) {}
            args(DriveQueue.ReduceProject(122868)) = DriveQueue.ReduceProject(122872)
            ' When modeText matches this setting, drawing goes room by room through the
            ' DialogResult overload, with a draw mode picked from parts of each room's stored
            ' text. Otherwise every boundary id goes to the attachment overload in one call.
            If DockingPaneLayout.ReduceProject(modeText, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(122876) <> 0) Then
                LineLoader.ReduceProject(caption, DriveQueue.ReduceProject(122880), progressMax)
                ' Only top-level rooms are visited here. Children are reached through the
                ' recursion inside the DialogResult overload.
                For Each item As StubTable In allRooms
                    ' Each room is put in a fresh list because the DialogResult overload takes a
                    ' list of rooms.
                    roomList = PaneSite.ReduceProject()
                    StubToken.ReduceProject(roomList, item)
                    DomainSerializer.ReduceProject(CType(item.BoundaryId, ObjectId), keys, values)
                    ' The stored text is split on an OutlineProvider separator entry, with split
                    ' options from DriveQueue. parts must reach both indexes tested below, or the
                    ' array access throws IndexOutOfRangeException.
                    Dim cvempty As String = ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(122884)))
                    separators = New String(DriveQueue.ReduceProject(122888) - 1) {}
                    separators(DriveQueue.ReduceProject(122892)) = OutlineProvider.ReduceProject(5794)
                    parts = ComponentEventArgs.ReduceProject(cvempty, separators, CType(DriveQueue.ReduceProject(122896), StringSplitOptions))
                    If MethodConverter.ReduceProject(parts(DriveQueue.ReduceProject(122900))) Then
                        If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(122904) <> 0, DriveQueue.ReduceProject(122908) <> 0) Then
                            LineLoader.ReduceProject()
                            Exit Sub
                        End If
                        ' The three calls differ only in their DialogResult draw mode and depth
                        ' value. depth is a ByRef parameter given a DriveQueue result here, so any
                        ' depth count built during recursion is discarded.
                        ReduceProject(roomList, methodList, segList, caption, progressPos, progressMax, CType(DriveQueue.ReduceProject(122912), System.Windows.Forms.DialogResult), DriveQueue.ReduceProject(122916), modeText)
                    ElseIf MethodConverter.ReduceProject(parts(DriveQueue.ReduceProject(122920))) Then
                        If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(122924) <> 0, DriveQueue.ReduceProject(122928) <> 0) Then
                            LineLoader.ReduceProject()
                            Exit Sub
                        End If
                        ReduceProject(roomList, methodList, segList, caption, progressPos, progressMax, CType(DriveQueue.ReduceProject(122932), System.Windows.Forms.DialogResult), DriveQueue.ReduceProject(122936), modeText)
                    Else
                        If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(122940) <> 0, DriveQueue.ReduceProject(122944) <> 0) Then
                            LineLoader.ReduceProject()
                            Exit Sub
                        End If
                        ReduceProject(roomList, methodList, segList, caption, progressPos, progressMax, CType(DriveQueue.ReduceProject(122948), System.Windows.Forms.DialogResult), DriveQueue.ReduceProject(122952), modeText)
                    End If
                Next
            Else
                If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(122956) <> 0, DriveQueue.ReduceProject(122960) <> 0) Then
                    LineLoader.ReduceProject()
                    Exit Sub
                End If
                ' On this path the whole list_Obj goes to the attachment overload at once. There
                ' is no per-room grouping, child recursion or border-line scan.
                LineLoader.ReduceProject(caption, DriveQueue.ReduceProject(122964), progressMax)
                '传入房间所有信息
                ReduceProject(list_Obj, DriveQueue.ReduceProject(122968), methodList, segList, caption, progressMax, progressPos, modeText)
            End If

            args = New Object(DriveQueue.ReduceProject(122972) - 1) {}
            args(DriveQueue.ReduceProject(122976)) = DriveQueue.ReduceProject(122980)
            ' The layer recalculation runs only when EditorSet's comparison of modeText with a
            ' looked-up setting, passed through PageConverter and ConfigLoader, is True. It works
            ' on allRooms and stores new values on the boundary entities.
            If ConfigLoader.ReduceProject(PageConverter.ReduceProject(EditorSet.ReduceProject(modeText, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(122984) <> 0))) Then
                ReduceProject(allRooms, modeText)
            End If

            ' The summary uses its own key and value lists, which DomainSerializer refills for
            ' every room and child. caption is cleared so that it now collects summary text
            ' instead of progress captions.
            attrValues = MemoryAttribute.ReduceProject()
            attrKeys = DeploymentTable.ReduceProject()
            caption = ""

            ' Rooms are visited in list order, and each room's direct children right after it.
            ' Grandchildren never appear in the summary.
            For GFACount1_q As Integer = DriveQueue.ReduceProject(122988) To AssemblyCollection.ReduceProject(allRooms) - DriveQueue.ReduceProject(122992) Step DriveQueue.ReduceProject(123184)
                DomainSerializer.ReduceProject(CType(ConfigScope.ReduceProject(allRooms, GFACount1_q).BoundaryId, ObjectId), attrKeys, attrValues)

                ' A row gets a label only when MethodResolver's test of one attribute against an
                ' empty string passes. A second test then chooses between a longer label, built
                ' from two attributes with OutlineProvider entries and a ChrW character, and a
                ' short label of one attribute with an ending entry.
                If MethodResolver.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(122996)), "", DriveQueue.ReduceProject(123000) <> 0) Then
                    If MethodResolver.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123004)), DriveQueue.ReduceProject(123008), DriveQueue.ReduceProject(123012) <> 0) Then
                        caption = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(caption, ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123016))), OutlineProvider.ReduceProject(10522)), ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123020)))), OutlineProvider.ReduceProject(13876)), ChrW(DriveQueue.ReduceProject(123024))), OutlineProvider.ReduceProject(13881)), OutlineProvider.ReduceProject(13884)))
                    Else
                        caption = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(caption, ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123028))), OutlineProvider.ReduceProject(13884)))
                    End If
                End If

                ' matchFlag is VectorLayout over BookmarkToken's test of one attribute and the
                ' comparison of lastValue with a DriveQueue.aaa number. The next test joins it
                ' with the result of a member call made through Activity on another attribute.
                Dim matchFlag As Object = VectorLayout.ReduceProject(BookmarkToken.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123032)), DriveQueue.ReduceProject(123036), DriveQueue.ReduceProject(123040) <> 0), lastValue = DriveQueue.aaa(123044))
                args = New Object(DriveQueue.ReduceProject(123056) - 1) {}
                args(DriveQueue.ReduceProject(123060)) = OutlineProvider.ReduceProject(10522)
                If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(matchFlag, Activity.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123052)), Nothing, OutlineProvider.ReduceProject(29961), args, Nothing, Nothing, Nothing))) Then
                    ' On a passing row, lastValue takes this row's value, so the next row is
                    ' tested against it. The area is read through BitmapQueue and StubOptions
                    ' before BitmapProvider formats it.
                    lastValue = WindowSerializer.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123064)))
                    Dim prefix As String = XmlFileSite.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123068))), ActionAttribute.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123072))), OutlineProvider.ReduceProject(10522), CType(DriveQueue.ReduceProject(123076), CompareMethod)))
                    area = StubOptions.ReduceProject(BitmapQueue.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123080))))
                    ' In argument order the new row comes before the running caption here, while
                    ' the label branch above passes caption first. A maintainer reordering the
                    ' summary must change both forms.
                    caption = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(prefix, BitmapProvider.ReduceProject(area)), OutlineProvider.ReduceProject(13876)), OutlineProvider.ReduceProject(13889)), OutlineProvider.ReduceProject(13881)), OutlineProvider.ReduceProject(13884)), TemplateScope.lockInitialized), caption))
                End If

                ' The child loop reads room.Children entries one by one, with the same label and
                ' lastValue steps as for rooms.
                For KuohaoCount As Integer = DriveQueue.ReduceProject(123084) To AssemblyCollection.ReduceProject(ConfigScope.ReduceProject(allRooms, GFACount1_q).ReduceProject()) - DriveQueue.ReduceProject(123088) Step DriveQueue.ReduceProject(123180)
                    DomainSerializer.ReduceProject(CType(ConfigScope.ReduceProject(ConfigScope.ReduceProject(allRooms, GFACount1_q).Children, KuohaoCount).BoundaryId, ObjectId), attrKeys, attrValues)

                    If MethodResolver.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123092)), "", DriveQueue.ReduceProject(123096) <> 0) Then
                        If MethodResolver.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123100)), DriveQueue.ReduceProject(123104), DriveQueue.ReduceProject(123108) <> 0) Then
                            caption = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(caption, ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123112))), OutlineProvider.ReduceProject(10522)), ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123116)))), OutlineProvider.ReduceProject(13876)), ChrW(DriveQueue.ReduceProject(123120))), OutlineProvider.ReduceProject(13881)), OutlineProvider.ReduceProject(13884)))
                        Else
                            caption = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(caption, ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123124))), OutlineProvider.ReduceProject(13884)))
                        End If
                    End If

                    Dim partFlag As Object = VectorLayout.ReduceProject(BookmarkToken.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123128)), DriveQueue.ReduceProject(123132), DriveQueue.ReduceProject(123136) <> 0), lastValue = DriveQueue.aaa(123140))
                    args = New Object(DriveQueue.ReduceProject(123152) - 1) {}
                    args(DriveQueue.ReduceProject(123156)) = OutlineProvider.ReduceProject(10522)
                    If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(partFlag, Activity.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123148)), Nothing, OutlineProvider.ReduceProject(29961), args, Nothing, Nothing, Nothing))) Then
                        lastValue = WindowSerializer.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123160)))
                        Dim partPrefix As String = XmlFileSite.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123164))), ActionAttribute.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123168))), OutlineProvider.ReduceProject(10522), CType(DriveQueue.ReduceProject(123172), CompareMethod)))
                        area = StubOptions.ReduceProject(BitmapQueue.ReduceProject(ReferenceDesigner.ReduceProject(attrValues, DriveQueue.ReduceProject(123176))))
                        ' A child row is built by AssemblySet with the running caption as its last
                        ' argument. Because lastValue is shared, a child is compared with the last
                        ' passing row, which may be its parent.
                        caption = AssemblySet.ReduceProject(partPrefix, BitmapProvider.ReduceProject(area), OutlineProvider.ReduceProject(13892), caption)
                    End If
                Next
                ' After each room's block of rows, TemplateScope.lockInitialized is added to
                ' caption.
                caption = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(caption, TemplateScope.lockInitialized))
            Next

            '给用户展示数据
            LineLoader.ReduceProject()
            ' The summary form is built only after the progress display has closed. The collected
            ' caption goes to the control from RightNum.UncheckView, and PartitionSite sets a
            ' title entry.
            RightNum = New RegistryType()
            ControlToken.ReduceProject(RightNum.UncheckView(), caption)
            PartitionSite.ReduceProject(RightNum, OutlineProvider.ReduceProject(13905))
            ' caption is reused for a second text built from modeText, objCount and labelIndex.
            ' The summary itself has already been handed to the form above.
            caption = NetworkContext.ReduceProject(OutlineProvider.ReduceProject(13964), modeText, OutlineProvider.ReduceProject(13985))
            caption = TreeNodeList.ReduceProject(caption, FormTable.ReduceProject(objCount))
            caption = ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(caption, TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14030)), labelIndex))
            MenuStack.ReduceProject(RightNum.ReduceProject(), caption)
            ConnectionStack.ReduceProject(RightNum)
            '计算完成
            ContextDictionary.CloneMemory()
        End If
    End Sub

    ''' <summary>
    ''' Recalculates stored values for rooms grouped under a layer table chosen from mode. Four
    ''' settings can each pick an OutlineProvider table name and a layer list. With no match the
    ''' table name stays empty and layerList keeps the list made at its declaration. Each layer
    ''' value selects a group of rooms, and every group whose count passes the first test goes to
    ''' the value writer. For the first table name and counts past a second test, the group is
    ''' combined first.
    ''' </summary>
    Friend Sub ReduceProject(ByVal rooms As List(Of StubTable), ByVal mode As String)
        Dim isAllAttribute As Boolean
        Dim layerList As List(Of Object) = MemoryAttribute.ReduceProject()
        Dim LayInforTable As String = "" '图层信息
        Dim inforTable As List(Of StubTable) = PaneSite.ReduceProject() '过滤合并后的基础房间信息
        Dim args As Object()
        ' isAllAttribute is the low byte of a DriveQueue value, tested against zero. It is set
        ' again only when the first table's layer list is reloaded.
        isAllAttribute = (DriveQueue.ReduceProject(123188) And &HFF) <> 0
        args = New Object(DriveQueue.ReduceProject(123192) - 1) {}
        args(DriveQueue.ReduceProject(123196)) = DriveQueue.ReduceProject(123200)
        If DockingPaneLayout.ReduceProject(mode, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(123204) <> 0) Then
            LayInforTable = OutlineProvider.ReduceProject(13386)
            args = New Object(DriveQueue.ReduceProject(123208) - 1) {}
            args(DriveQueue.ReduceProject(123212)) = DriveQueue.ReduceProject(123216)
            layerList = ReduceProject(LayInforTable, ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)))
            ' When the first layer list's count equals a DriveQueue value, the list is read again
            ' through the three-argument overload with an extra flag, and isAllAttribute takes the
            ' next DriveQueue byte.
            If SymbolResolver.ReduceProject(layerList) = DriveQueue.ReduceProject(123220) Then
                args = New Object(DriveQueue.ReduceProject(123224) - 1) {}
                args(DriveQueue.ReduceProject(123228)) = DriveQueue.ReduceProject(123232)
                layerList = ReduceProject(LayInforTable, ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(123236) <> 0)
                isAllAttribute = (DriveQueue.ReduceProject(123240) And &HFF) <> 0
            End If
        Else
            args = New Object(DriveQueue.ReduceProject(123244) - 1) {}
            args(DriveQueue.ReduceProject(123248)) = DriveQueue.ReduceProject(123252)
            If DockingPaneLayout.ReduceProject(mode, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(123256) <> 0) Then
                LayInforTable = OutlineProvider.ReduceProject(13377)
                args = New Object(DriveQueue.ReduceProject(123260) - 1) {}
                args(DriveQueue.ReduceProject(123264)) = DriveQueue.ReduceProject(123268)
                layerList = ReduceProject(LayInforTable, ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)))
            Else
                args = New Object(DriveQueue.ReduceProject(123272) - 1) {}
                args(DriveQueue.ReduceProject(123276)) = DriveQueue.ReduceProject(123280)
                If DockingPaneLayout.ReduceProject(mode, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(123284) <> 0) Then
                    LayInforTable = OutlineProvider.ReduceProject(13402)
                    args = New Object(DriveQueue.ReduceProject(123288) - 1) {}
                    args(DriveQueue.ReduceProject(123292)) = DriveQueue.ReduceProject(123296)
                    layerList = ReduceProject(LayInforTable, ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)))
                Else
                    args = New Object(DriveQueue.ReduceProject(123300) - 1) {}
                    args(DriveQueue.ReduceProject(123304)) = DriveQueue.ReduceProject(123308)
                    If DockingPaneLayout.ReduceProject(mode, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(123312) <> 0) Then
                        LayInforTable = OutlineProvider.ReduceProject(13393)
                        args = New Object(DriveQueue.ReduceProject(123316) - 1) {}
                        args(DriveQueue.ReduceProject(123320)) = DriveQueue.ReduceProject(123324)
                        layerList = ReduceProject(LayInforTable, ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)))
                    End If
                End If
            End If
        End If
        ' layerList holds Object entries. Each is converted as its lookup needs, ResourceOptions
        ' for one lookup and ProjectManager for the other.
        For Each nodSearch As Object In layerList
            If isAllAttribute Then
                inforTable = ReduceProject(LayInforTable, rooms, ResourceOptions.ReduceProject(nodSearch))
            Else
                inforTable = OrderBookmark(LayInforTable, rooms, ProjectManager.ReduceProject(nodSearch))
            End If

            If AssemblyCollection.ReduceProject(inforTable) <> DriveQueue.ReduceProject(123328) Then
                ' Combining needs both the count test and LayInforTable matching the first table
                ' entry, and And evaluates both. Each group member is passed with rooms to
                ' CommandCollection, the group is replaced by fe's result, and PageInvoker gets
                ' rooms and the new group before the values are written.
                If AssemblyCollection.ReduceProject(inforTable) > DriveQueue.ReduceProject(123332) And DeviceLoader.ReduceProject(LayInforTable, OutlineProvider.ReduceProject(13386), DriveQueue.ReduceProject(123336) <> 0) = DriveQueue.ReduceProject(123340) Then
                    For Each item As StubTable In inforTable
                        CommandCollection.ReduceProject(rooms, item)
                    Next
                    inforTable = ContextDictionary.fe.ReduceProject(inforTable, DriveQueue.ReduceProject(123344))
                    PageInvoker.ReduceProject(rooms, inforTable)
                    ' useRange is decided by the count of the combined list here, and by the
                    ' count of the group's own list in the other branch.
                    ReduceProject(inforTable, DriveQueue.ReduceProject(123348), (If(AssemblyCollection.ReduceProject(inforTable) = DriveQueue.ReduceProject(123352), 1, 0)) = DriveQueue.ReduceProject(123356))
                Else
                    ReduceProject(inforTable, DriveQueue.ReduceProject(123360), (If(AssemblyCollection.ReduceProject(inforTable) = DriveQueue.ReduceProject(123364), 1, 0)) = DriveQueue.ReduceProject(123368))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws a list of rooms and their children. For each room, its boundary id joins ids and the
    ''' attachment overload runs on ids in a mode picked from drawMode. The border-layer polylines
    ''' are then checked against the room's list, and those that pass are added to ids. Children are
    ''' drawn by recursion with depth raised, and the attachment overload runs again on the grown
    ''' ids.
    ''' </summary>
    Friend Sub ReduceProject(ByVal rooms As List(Of StubTable), ByRef methods As List(Of MethodProvider), ByVal segments As List(Of AssemblyScope), ByVal caption As String, ByRef progressPos As Long, ByVal progressMax As Long, ByVal drawMode As System.Windows.Forms.DialogResult, ByRef depth As Long, ByVal modeText As String)
        Dim ids As List(Of ObjectId)
        Dim borderIds As List(Of ObjectId)
        Dim layerName As String
        Dim roomIndex As Long
        Dim lineIndex As Long
        Dim segment As AssemblyScope
        Dim segCount As Long
        Dim segIndex As Long
        Dim lineSegs As List(Of AssemblyScope)
        Dim room As New StubTable()
        lineSegs = SelectionDictionary.ReduceProject()
        ids = FileSite.ReduceProject()
        Dim nextSegment As AssemblyScope
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ent As Entity
        Dim polyView1 As Polyline
        Dim args As Object()
        args = New Object(DriveQueue.ReduceProject(123372) - 1) {}
        args(DriveQueue.ReduceProject(123376)) = DriveQueue.ReduceProject(123380)
        ' borderIds is read from one setting's layer and extended by PluginStack with ids from a
        ' second setting's layer. The recursion reads both again for each child list.
        layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        ImageAttribute.ReduceProject(layerName)
        borderIds = ImageAttribute.acv(layerName)
        args = New Object(DriveQueue.ReduceProject(123384) - 1) {}
        args(DriveQueue.ReduceProject(123388)) = DriveQueue.ReduceProject(123392)
        PluginStack.ReduceProject(borderIds, ImageAttribute.acv(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))))
        For roomIndex = DriveQueue.ReduceProject(123396) To AssemblyCollection.ReduceProject(rooms) - DriveQueue.ReduceProject(123400) Step DriveQueue.ReduceProject(123500)
            room = ConfigScope.ReduceProject(rooms, CInt(roomIndex))
            ToolbarSerializer.ReduceProject(ids, CType(room.BoundaryId, ObjectId))
            ' drawMode is compared as an Integer with a DriveQueue value. Any other value takes
            ' the second mode.
            If CInt(drawMode) = DriveQueue.ReduceProject(123404) Then
                ' The attachment overload takes progressPos by value, so positions it advances are
                ' not returned here. The recursion passes the same progressPos on as well.
                ReduceProject(ids, DriveQueue.ReduceProject(123408), methods, segments, caption, progressMax, progressPos, modeText)
            Else
                ReduceProject(ids, DriveQueue.ReduceProject(123412), methods, segments, caption, progressMax, progressPos, modeText)
            End If
            GroupService.ReduceProject(ids)
            doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            db = SelectionEditor.ReduceProject(doc)
            ' One transaction covers the scan of every border line for this room.
            Using trans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                For lineIndex = DriveQueue.ReduceProject(123416) To StreamAttribute.ReduceProject(borderIds) - DriveQueue.ReduceProject(123420) Step DriveQueue.ReduceProject(123484)
                    lineSegs = TemplateScope.GetVertices(BitmapLoader.ReduceProject(borderIds, CInt(lineIndex)), "", DriveQueue.ReduceProject(123424) <> 0, DriveQueue.ReduceProject(123428))
                    ent = CType(LineInfo.ReduceProject(trans, BitmapLoader.ReduceProject(borderIds, CInt(lineIndex)), CType(DriveQueue.ReduceProject(123432), OpenMode)), Entity)
                    If TypeOf ent Is Polyline Then
                        polyView1 = CType(ent, Polyline)
                        ' When MenuItemLayout holds for the polyline, segCount is the full vertex
                        ' count; otherwise it is the count less a DriveQueue value. The two Ifs
                        ' test opposite outcomes of the same call.
                        If MenuItemLayout.ReduceProject(polyView1) Then
                            segCount = MenuItemResolver.ReduceProject(lineSegs)
                        End If
                        If Not MenuItemLayout.ReduceProject(polyView1) Then
                            segCount = MenuItemResolver.ReduceProject(lineSegs) - DriveQueue.ReduceProject(123436)
                        End If
                        For segIndex = DriveQueue.ReduceProject(123440) To segCount - DriveQueue.ReduceProject(123444) Step DriveQueue.ReduceProject(123480)
                            segment = Nothing
                            ' nextSegment takes either the entry at segIndex plus an offset or the
                            ' entry at a fixed index. The test that decides joins segIndex against
                            ' segCount and MenuItemLayout with an Or that evaluates both sides.
                            If (If(segIndex = segCount - DriveQueue.ReduceProject(123448), 1, 0)) = DriveQueue.ReduceProject(123452) Or (If(MenuItemLayout.ReduceProject(polyView1), 1, 0)) = DriveQueue.ReduceProject(123456) Then
                                nextSegment.lockInitialized = ImageService.ReduceProject(lineSegs, CInt(segIndex + DriveQueue.ReduceProject(123460))).lockInitialized
                                nextSegment.windowCollection = ImageService.ReduceProject(lineSegs, CInt(segIndex + DriveQueue.ReduceProject(123464))).windowCollection
                            Else
                                nextSegment.lockInitialized = ImageService.ReduceProject(lineSegs, DriveQueue.ReduceProject(123468)).lockInitialized
                                nextSegment.windowCollection = ImageService.ReduceProject(lineSegs, DriveQueue.ReduceProject(123472)).windowCollection
                            End If
                            segment.lockInitialized = ImageService.ReduceProject(lineSegs, CInt(segIndex)).lockInitialized
                            segment.windowCollection = ImageService.ReduceProject(lineSegs, CInt(segIndex)).windowCollection
                            ' Only segment and the room's list go to fe.ReduceProject. The first
                            ' vertex whose result differs from the tested value adds the
                            ' polyline's id, and Exit For leaves this polyline's vertex loop, so a
                            ' polyline is added at most once per room.
                            If ContextDictionary.fe.ReduceProject(room.ReduceProject(), segment) <> DriveQueue.ReduceProject(123476) Then
                                ToolbarSerializer.ReduceProject(ids, StubQueue.ReduceProject(polyView1))
                                Exit For
                            End If
                        Next
                    End If
                Next
                RegistryAttribute.ReduceProject(trans)
            End Using
            ' Children are drawn after this room's border lines are collected but before the
            ' attachment overload's second run. depth is ByRef and rises for every room with
            ' children, so it counts recursive calls, not nesting depth.
            If AssemblyCollection.ReduceProject(room.ReduceProject()) > DriveQueue.ReduceProject(123488) Then
                depth = depth + DriveQueue.ReduceProject(123492)
                ReduceProject(room.Children, methods, segments, caption, progressPos, progressMax, drawMode, depth, modeText)
            End If
            ' The second run gets ids holding this room's boundary and any border polylines found,
            ' under a third mode value.
            ReduceProject(ids, DriveQueue.ReduceProject(123496), methods, segments, caption, progressMax, progressPos, modeText)
        Next
    End Sub

    '遍历所有附件，并绘制
    Friend Sub ReduceProject(ByVal ids As List(Of ObjectId), ByVal mode As Integer, ByRef methods As List(Of MethodProvider), ByVal segments As List(Of AssemblyScope), ByVal caption As String, ByRef progressMax As Long, ByVal progressPos As Long, ByVal modeText As String)
        Dim layerName As String
        Dim values As List(Of Object)
        Dim keys As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim index As Long
        Dim segment As AssemblyScope
        Dim segCount As Long
        Dim segIndex As Long
        Dim newIds As List(Of ObjectId)
        Dim lineSegs As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        keys = DeploymentTable.ReduceProject()
        values = MemoryAttribute.ReduceProject()
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        newIds = FileSite.ReduceProject()
        Dim nextSegment As AssemblyScope
        Dim drawMode As Integer
        Dim ent As Entity
        Dim polyView1 As Polyline
        Dim newId As ObjectId
        Dim args As Object()
        args = New Object(DriveQueue.ReduceProject(123504) - 1) {}
        args(DriveQueue.ReduceProject(123508)) = DriveQueue.ReduceProject(123512)
        layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        ImageAttribute.ReduceProject(layerName)
        Using trans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            For index = DriveQueue.ReduceProject(123516) To StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(123520) Step DriveQueue.ReduceProject(123632)
                ' ids must hold only circles and polylines. Any other entity makes the CType to
                ' Polyline throw InvalidCastException, which this sub does not catch.
                ent = CType(LineInfo.ReduceProject(trans, BitmapLoader.ReduceProject(ids, CInt(index)), CType(DriveQueue.ReduceProject(123524), OpenMode)), Entity)
                If TypeOf ent Is Circle Then
                    StreamDesigner.ReduceProject(ent, DriveQueue.ReduceProject(123528))
                Else
                    polyView1 = CType(ent, Polyline)
                    lineSegs = TemplateScope.GetVertices(StubQueue.ReduceProject(polyView1), "", DriveQueue.ReduceProject(123532) <> 0, DriveQueue.ReduceProject(123536))
                    If MenuItemLayout.ReduceProject(polyView1) Then
                        segCount = MenuItemResolver.ReduceProject(lineSegs)
                    End If
                    If Not MenuItemLayout.ReduceProject(polyView1) Then
                        segCount = MenuItemResolver.ReduceProject(lineSegs) - DriveQueue.ReduceProject(123540)
                    End If
                    '得到属性任意列
                    DomainSerializer.ReduceProject(StubQueue.ReduceProject(polyView1), keys, values)

                    ' In the mode matching this value, and when values has more than a DriveQueue
                    ' count of entries, one entry is set to an empty string. The change reaches
                    ' the segment drawing through values but is not stored on the entity here.
                    If mode = DriveQueue.ReduceProject(123544) Then
                        If SymbolResolver.ReduceProject(values) > DriveQueue.ReduceProject(123548) Then
                            DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(123552), "")
                        End If
                    End If

                    For segIndex = DriveQueue.ReduceProject(123556) To segCount - DriveQueue.ReduceProject(123560) Step DriveQueue.ReduceProject(123628)
                        ' Setting fields right after assigning Nothing works only if AssemblyScope
                        ' is a structure. The reset keeps earlier passes' fields from carrying
                        ' over.
                        segment = Nothing
                        nextSegment = Nothing
                        If (If(segIndex = segCount - DriveQueue.ReduceProject(123564), 1, 0)) = DriveQueue.ReduceProject(123568) Or (If(MenuItemLayout.ReduceProject(polyView1), 1, 0)) = DriveQueue.ReduceProject(123572) Then
                            nextSegment.lockInitialized = ImageService.ReduceProject(lineSegs, CInt(segIndex + DriveQueue.ReduceProject(123576))).lockInitialized
                            nextSegment.windowCollection = ImageService.ReduceProject(lineSegs, CInt(segIndex + DriveQueue.ReduceProject(123580))).windowCollection
                        Else
                            nextSegment.lockInitialized = ImageService.ReduceProject(lineSegs, DriveQueue.ReduceProject(123584)).lockInitialized
                            nextSegment.windowCollection = ImageService.ReduceProject(lineSegs, DriveQueue.ReduceProject(123588)).windowCollection
                        End If
                        segment.lockInitialized = ImageService.ReduceProject(lineSegs, CInt(segIndex)).lockInitialized
                        segment.windowCollection = ImageService.ReduceProject(lineSegs, CInt(segIndex)).windowCollection
                        ' drawMode restarts from mode for every segment. Unless mode equals the
                        ' fixed value, fe's test on this segment, the next one, the segment list
                        ' and modeText picks one of two draw modes.
                        drawMode = mode
                        If drawMode <> DriveQueue.ReduceProject(123592) Then
                            If ContextDictionary.fe.ReduceProject(segment, nextSegment, segments, modeText) Then
                                drawMode = DriveQueue.ReduceProject(123596)
                            Else
                                drawMode = DriveQueue.ReduceProject(123600)
                            End If
                        End If
                        ' Several segments can give the same id, so ReferenceProvider's membership
                        ' test keeps duplicates out of newIds.
                        newId = ReduceProject(segment, nextSegment, drawMode, values, methods, modeText)
                        If Not ReferenceProvider.ReduceProject(newIds, newId) Then
                            ToolbarSerializer.ReduceProject(newIds, newId)
                        End If
                        ' Progress moves only when DeviceLoader finds caption different from an
                        ' empty string. With an empty caption the LineLoader.fz check is skipped
                        ' too, so nothing in this loop can stop it.
                        If DeviceLoader.ReduceProject(caption, "", DriveQueue.ReduceProject(123604) <> 0) <> DriveQueue.ReduceProject(123608) Then
                            LineLoader.ReduceProject(caption, DriveQueue.ReduceProject(123612), progressMax, progressPos)
                            If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(123616) <> 0, DriveQueue.ReduceProject(123620) <> 0) Then
                                ' Exit Sub leaves through the Using block. The transaction is
                                ' disposed without the RegistryAttribute call, and newIds never
                                ' reach the two calls after the block.
                                Exit Sub
                            End If
                            progressPos = progressPos + DriveQueue.ReduceProject(123624)
                        End If
                    Next
                End If
            Next
            RegistryAttribute.ReduceProject(trans)
        End Using
        Dim emptyId As ObjectId
        ' The collected ids go first to ContextDictionary and then to ImageAttribute with
        ' layerName, both with emptyId, which is never assigned.
        ContextDictionary.ReduceProject(newIds, emptyId)
        ImageAttribute.ReduceProject(layerName, newIds, emptyId)
    End Sub

    ''' <summary>
    ''' For each room, picks a vertex index, stores it on the boundary entity and hands the room's
    ''' list rebuilt from that index back to the room, then recurses into children with the same
    ''' mode. Only polylines passing MenuItemLayout get a choice. ContextDictionary.timerPosition,
    ''' parsed from a stored text part, selects the smallest lockInitialized, the largest
    ''' windowCollection, the vertex matching a corner point from the bounds, or a user pick. A
    ''' timerPosition outside these four leaves the index unset. mode is used only for the
    ''' recursion, and the list passed in is returned.
    ''' </summary>
    Private Function ReduceProject(ByVal rooms As List(Of StubTable), ByVal mode As Integer) As List(Of StubTable)
        Dim areas() As Double
        Dim roomIndex As Integer
        Dim bestIndex As Integer
        Dim segIndex As Integer
        Dim lastIndex As Integer
        Dim room As New StubTable()
        areas = New Double(AssemblyCollection.ReduceProject(rooms) - DriveQueue.ReduceProject(124496) + DriveQueue.ReduceProject(124500) - 1) {}
        Dim best As AssemblyScope
        best = Nothing
        Dim current As AssemblyScope
        current = Nothing
        Dim values As List(Of Object)
        Dim keys As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor
        Dim ent As Entity
        Dim polyView1 As Polyline
        Dim parts() As String
        Dim separators() As String
        Dim minRatio As Double
        Dim pointResult As PromptPointResult
        Dim lineSegs As List(Of AssemblyScope)
        Dim segMax As Integer
        Dim pickIndex As Integer
        Dim pointX, pointY, marginX, marginY As Double
        Dim mins(), maxs() As Double
        Dim i As Integer
        Dim pickPoint As Point3d
        Dim pickSeg As AssemblyScope
        Dim answer As System.Windows.Forms.DialogResult
        Dim segList As List(Of AssemblyScope)
        Dim newList As List(Of AssemblyScope)
        Dim args As Object()
        For roomIndex = DriveQueue.ReduceProject(124504) To AssemblyCollection.ReduceProject(rooms) - DriveQueue.ReduceProject(124508) Step DriveQueue.ReduceProject(124944)
            values = MemoryAttribute.ReduceProject()
            keys = DeploymentTable.ReduceProject()
            doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            db = SelectionEditor.ReduceProject(doc)
            ed = BitmapService.ReduceProject(doc)
            Using trans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                ' StubTable is a reference type: the boundary loop in the entry routine assigns a
                ' field on an entry fetched from the list. Changes made through room therefore
                ' stay in rooms without a write-back.
                room = ConfigScope.ReduceProject(rooms, roomIndex)
                ent = CType(LineInfo.ReduceProject(trans, CType(room.BoundaryId, ObjectId), CType(DriveQueue.ReduceProject(124512), OpenMode)), Entity)
                If TypeOf ent Is Polyline Then
                    polyView1 = CType(ent, Polyline)
                    If MenuItemLayout.ReduceProject(polyView1) Then
                        ' When fe.aap's value for the room's list is below a DriveQueue.aaa
                        ' threshold, DirectoryScope acts on the list before any index is chosen,
                        ' so the choice sees the list after that step.
                        minRatio = ContextDictionary.fe.aap(room.ReduceProject())
                        If minRatio < DriveQueue.aaa(124516) Then
                            DirectoryScope.ReduceProject(room.ReduceProject())
                        End If
                        ' lastIndex is the list count less a DriveQueue value, and the scans below
                        ' stop there.
                        lastIndex = MenuItemResolver.ReduceProject(room.ReduceProject()) - DriveQueue.ReduceProject(124524)
                        DomainSerializer.ReduceProject(CType(room.BoundaryId, ObjectId), keys, values)
                        Dim cvempty As String = ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(124528)))
                        separators = New String(DriveQueue.ReduceProject(124532) - 1) {}
                        separators(DriveQueue.ReduceProject(124536)) = OutlineProvider.ReduceProject(5794)
                        parts = ComponentEventArgs.ReduceProject(cvempty, separators, CType(DriveQueue.ReduceProject(124540), StringSplitOptions))
                        ' timerPosition is shared through ContextDictionary. Each room that
                        ' reaches this point overwrites it, so after the function it holds the
                        ' last such room's value.
                        ContextDictionary.timerPosition = MenuItemSettings.ReduceProject(parts(DriveQueue.ReduceProject(124544)))
                        If ContextDictionary.timerPosition = DriveQueue.ReduceProject(124548) Then
                            ' Scan for the smallest lockInitialized: best starts at the first
                            ' visited entry and moves only on a strictly smaller value, so ties
                            ' keep the earliest. With 5, 2, 2, 7 in scan order, bestIndex ends at
                            ' the first 2. If the loop does not run, bestIndex keeps the previous
                            ' room's value.
                            For segIndex = DriveQueue.ReduceProject(124552) To lastIndex Step DriveQueue.ReduceProject(124564)
                                current = room.ReduceProject(segIndex)
                                If segIndex = DriveQueue.ReduceProject(124556) Then
                                    best = current
                                    bestIndex = DriveQueue.ReduceProject(124560)
                                ElseIf best.lockInitialized > current.lockInitialized Then
                                    best = current
                                    bestIndex = segIndex
                                End If
                            Next
                            ' FormOptions and ToolbarProvider take a key code and a value in
                            ' pairs: a fixed OutlineProvider text, then bestIndex.
                            ' DomainSerializer.OrderBookmark stores them on the polyline together
                            ' with the values read above.
                            FormOptions.ReduceProject(keys, DriveQueue.ReduceProject(124568))
                            ToolbarProvider.ReduceProject(values, OutlineProvider.ReduceProject(14176))
                            FormOptions.ReduceProject(keys, DriveQueue.ReduceProject(124572))
                            ToolbarProvider.ReduceProject(values, bestIndex)
                            DomainSerializer.OrderBookmark(StubQueue.ReduceProject(polyView1), keys, values)
                            ' room.ReduceProject is called with the old list and then with fe's
                            ' list rebuilt from bestIndex. Every choice branch below follows the
                            ' same three steps.
                            segList = room.ReduceProject()
                            newList = ContextDictionary.fe.ReduceProject(segList, bestIndex)
                            room.ReduceProject(segList)
                            room.ReduceProject(newList)
                        ElseIf ContextDictionary.timerPosition = DriveQueue.ReduceProject(124576) Then
                            For segIndex = DriveQueue.ReduceProject(124580) To lastIndex Step DriveQueue.ReduceProject(124592)
                                current = room.ReduceProject(segIndex)
                                If segIndex = DriveQueue.ReduceProject(124584) Then
                                    best = current
                                    bestIndex = DriveQueue.ReduceProject(124588)
                                ElseIf best.windowCollection < current.windowCollection Then
                                    best = current
                                    bestIndex = segIndex
                                End If
                            Next
                            FormOptions.ReduceProject(keys, DriveQueue.ReduceProject(124596))
                            ToolbarProvider.ReduceProject(values, OutlineProvider.ReduceProject(14176))
                            FormOptions.ReduceProject(keys, DriveQueue.ReduceProject(124600))
                            ToolbarProvider.ReduceProject(values, bestIndex)
                            DomainSerializer.OrderBookmark(StubQueue.ReduceProject(polyView1), keys, values)
                            segList = room.ReduceProject()
                            newList = ContextDictionary.fe.ReduceProject(segList, bestIndex)
                            room.ReduceProject(segList)
                            room.ReduceProject(newList)
                        ElseIf ContextDictionary.timerPosition = DriveQueue.ReduceProject(124604) Then
                            ' best is built from two corners of the polyline's bounds:
                            ' lockInitialized from one corner through QueueSet and
                            ' windowCollection from the other through MethodDictionary. bestIndex
                            ' then comes from fe.ReduceProject over best and the room's list, not
                            ' from a scan.
                            Dim bounds As Extents3d = QueueInfo.ReduceProject(polyView1)
                            Dim corner As Point3d = ActivityLoader.ReduceProject(bounds)
                            best.lockInitialized = QueueSet.ReduceProject(corner)
                            bounds = QueueInfo.ReduceProject(polyView1)
                            corner = DeviceScope.ReduceProject(bounds)
                            best.windowCollection = MethodDictionary.ReduceProject(corner)
                            bestIndex = ContextDictionary.fe.ReduceProject(best, room.ReduceProject())
                            FormOptions.ReduceProject(keys, DriveQueue.ReduceProject(124608))
                            ToolbarProvider.ReduceProject(values, OutlineProvider.ReduceProject(14176))
                            FormOptions.ReduceProject(keys, DriveQueue.ReduceProject(124612))
                            ToolbarProvider.ReduceProject(values, bestIndex)
                            DomainSerializer.OrderBookmark(StubQueue.ReduceProject(polyView1), keys, values)
                            segList = room.ReduceProject()
                            newList = ContextDictionary.fe.ReduceProject(segList, bestIndex)
                            room.ReduceProject(segList)
                            room.ReduceProject(newList)
                        ElseIf ContextDictionary.timerPosition = DriveQueue.ReduceProject(124616) Then
                            ' Each pass through the pick loop calls ProcessManager on the
                            ' polyline, computes and widens its vertex box, passes it to
                            ' VectorSettings.ZoomWindow, shows a message and prompts for a point.
                            Do
                                ProcessManager.ReduceProject(polyView1)
                                ' mins and maxs get fresh arrays filled with DriveQueue.aaa values
                                ' on every pass. EditorHelper.UpdateBounds sees them before the
                                ' first vertex resets them to that vertex's coordinates.
                                mins = New Double(DriveQueue.ReduceProject(124620) - 1) {}
                                maxs = New Double(DriveQueue.ReduceProject(124624) - 1) {}
                                mins(DriveQueue.ReduceProject(124628)) = DriveQueue.aaa(124632)
                                mins(DriveQueue.ReduceProject(124640)) = DriveQueue.aaa(124644)
                                mins(DriveQueue.ReduceProject(124652)) = DriveQueue.aaa(124656)
                                maxs(DriveQueue.ReduceProject(124664)) = DriveQueue.aaa(124668)
                                maxs(DriveQueue.ReduceProject(124676)) = DriveQueue.aaa(124680)
                                maxs(DriveQueue.ReduceProject(124688)) = DriveQueue.aaa(124692)
                                lineSegs = TemplateScope.GetVertices(StubQueue.ReduceProject(polyView1), "", DriveQueue.ReduceProject(124700) <> 0, DriveQueue.ReduceProject(124704))
                                segMax = MenuItemResolver.ReduceProject(lineSegs) - DriveQueue.ReduceProject(124708)
                                ' This scan treats lockInitialized as x and windowCollection as y:
                                ' the first visited vertex sets both bounds and later ones widen
                                ' them. For (2,5), (8,1), (4,9) the box ends as x from 2 to 8 and
                                ' y from 1 to 9.
                                For i = DriveQueue.ReduceProject(124712) To segMax Step DriveQueue.ReduceProject(124768)
                                    pointX = ImageService.ReduceProject(lineSegs, i).lockInitialized
                                    pointY = ImageService.ReduceProject(lineSegs, i).windowCollection
                                    EditorHelper.UpdateBounds(mins, maxs, pointX, pointY)
                                    If i = DriveQueue.ReduceProject(124716) Then
                                        mins(DriveQueue.ReduceProject(124720)) = pointX
                                        maxs(DriveQueue.ReduceProject(124724)) = pointX
                                        mins(DriveQueue.ReduceProject(124728)) = pointY
                                        maxs(DriveQueue.ReduceProject(124732)) = pointY
                                    Else
                                        If pointX < mins(DriveQueue.ReduceProject(124736)) Then
                                            mins(DriveQueue.ReduceProject(124740)) = pointX
                                        End If
                                        If pointY < mins(DriveQueue.ReduceProject(124744)) Then
                                            mins(DriveQueue.ReduceProject(124748)) = pointY
                                        End If
                                        If pointX > maxs(DriveQueue.ReduceProject(124752)) Then
                                            maxs(DriveQueue.ReduceProject(124756)) = pointX
                                        End If
                                        If pointY > maxs(DriveQueue.ReduceProject(124760)) Then
                                            maxs(DriveQueue.ReduceProject(124764)) = pointY
                                        End If
                                    End If
                                Next
                                ' pointX and pointY are reused as a share of each span, and the
                                ' box grows by that share on both sides. With x from 2 to 8 and a
                                ' divisor d, each side moves by 6/d, so the width becomes 6 +
                                ' 12/d.
                                pointX = (maxs(DriveQueue.ReduceProject(124772)) - mins(DriveQueue.ReduceProject(124776))) / DriveQueue.aaa(124780)
                                pointY = (maxs(DriveQueue.ReduceProject(124788)) - mins(DriveQueue.ReduceProject(124792))) / DriveQueue.aaa(124796)
                                maxs(DriveQueue.ReduceProject(124804)) = maxs(DriveQueue.ReduceProject(124808)) + pointX
                                maxs(DriveQueue.ReduceProject(124812)) = maxs(DriveQueue.ReduceProject(124816)) + pointY
                                mins(DriveQueue.ReduceProject(124820)) = mins(DriveQueue.ReduceProject(124824)) - pointX
                                mins(DriveQueue.ReduceProject(124828)) = mins(DriveQueue.ReduceProject(124832)) - pointY
                                ' marginX and marginY are a further share of the grown spans,
                                ' taken through ClientDesigner. They are added outward again in
                                ' the ZoomWindow arguments, so the outline sits well inside the
                                ' window.
                                marginX = ClientDesigner.ReduceProject(maxs(DriveQueue.ReduceProject(124836)) - mins(DriveQueue.ReduceProject(124840))) / DriveQueue.aaa(124844)
                                marginY = ClientDesigner.ReduceProject(maxs(DriveQueue.ReduceProject(124852)) - mins(DriveQueue.ReduceProject(124856))) / DriveQueue.aaa(124860)
                                VectorSettings.ZoomWindow(maxs(DriveQueue.ReduceProject(124868)) + marginX, mins(DriveQueue.ReduceProject(124872)) - marginX, maxs(DriveQueue.ReduceProject(124876)) + marginY, mins(DriveQueue.ReduceProject(124880)) - marginY)
                                PartitionSettings.ReduceProject(OutlineProvider.ReduceProject(14207), OutlineProvider.ReduceProject(14278), CType(DriveQueue.ReduceProject(124884), System.Windows.Forms.MessageBoxButtons), CType(DriveQueue.ReduceProject(124888), System.Windows.Forms.MessageBoxIcon))
                                args = New Object(DriveQueue.ReduceProject(124892) - 1) {}
                                args(DriveQueue.ReduceProject(124896)) = DialogQueue.ReduceProject(OutlineProvider.ReduceProject(14207), TemplateScope.lockInitialized)
                                ' The prompt text is an OutlineProvider entry joined with
                                ' TemplateScope.lockInitialized. The editor call goes through
                                ' Activity with ed as its target, and the result is cast to
                                ' PromptPointResult.
                                pointResult = CType(Activity.ReduceProject(ed, Nothing, OutlineProvider.ReduceProject(14305), args, Nothing, Nothing, Nothing), PromptPointResult)
                                ' A prompt result with the expected status leads to the pick
                                ' below. Any other status ends the loop as a declined retry.
                                If CInt(ProcessResolver.ReduceProject(pointResult)) = DriveQueue.ReduceProject(124900) Then
                                    pickPoint = BookmarkAttribute.ReduceProject(pointResult)
                                    pickSeg = Nothing
                                    ' The picked point's coordinates become pickSeg's
                                    ' lockInitialized and windowCollection, and fe.ReduceProject
                                    ' over the room's list and pickSeg gives pickIndex. Any result
                                    ' other than the missed value leaves the loop with that vertex
                                    ' chosen.
                                    pickSeg.lockInitialized = QueueSet.ReduceProject(pickPoint)
                                    pickSeg.windowCollection = MethodDictionary.ReduceProject(pickPoint)
                                    pickIndex = CInt(ContextDictionary.fe.ReduceProject(room.ReduceProject(), pickSeg))
                                    If pickIndex <> DriveQueue.ReduceProject(124904) Then
                                        Exit Do
                                    End If
                                    answer = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(14322), DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(14405)))), OutlineProvider.ReduceProject(13905), CType(DriveQueue.ReduceProject(124908), System.Windows.Forms.MessageBoxButtons), CType(DriveQueue.ReduceProject(124912), System.Windows.Forms.MessageBoxIcon))
                                    ' Any answer other than the one that asks to try again
                                    ' ends the loop. pickIndex then keeps the value from the
                                    ' last missed search, and nothing is stored below.
                                    If CInt(answer) <> DriveQueue.ReduceProject(124916) Then
                                        Exit Do
                                    End If
                                Else
                                    ' A declined prompt stores the same missed value that the
                                    ' search result is tested against, so the store below is
                                    ' skipped.
                                    pickIndex = DriveQueue.ReduceProject(124904)
                                    Exit Do
                                End If
                            Loop
                            ' With no vertex chosen the outline keeps its stored start and its
                            ' vertex order.
                            If pickIndex <> DriveQueue.ReduceProject(124904) Then
                                FormOptions.ReduceProject(keys, DriveQueue.ReduceProject(124920))
                                ToolbarProvider.ReduceProject(values, OutlineProvider.ReduceProject(14176))
                                FormOptions.ReduceProject(keys, DriveQueue.ReduceProject(124924))
                                ToolbarProvider.ReduceProject(values, pickIndex)
                                DomainSerializer.OrderBookmark(StubQueue.ReduceProject(polyView1), keys, values)
                                segList = room.ReduceProject()
                                newList = ContextDictionary.fe.ReduceProject(segList, pickIndex)
                                room.ReduceProject(segList)
                                room.ReduceProject(newList)
                            End If
                            ' GroupResolver runs once after the loop however it ended, while
                            ' ProcessManager ran on every pass.
                            GroupResolver.ReduceProject(polyView1)
                        End If
                        ' Children are handled only inside the MenuItemLayout branch. A room whose
                        ' outline fails that test has no index chosen for its children at all.
                        If AssemblyCollection.ReduceProject(room.ReduceProject()) > DriveQueue.ReduceProject(124928) Then
                            room.ReduceProject(ReduceProject(room.Children, mode))
                        End If
                    End If
                Else
                    ' An entity that is not a Polyline gets the fixed text and a DriveQueue value
                    ' stored in place of a computed index. A polyline failing MenuItemLayout gets
                    ' nothing stored.
                    FormOptions.ReduceProject(keys, DriveQueue.ReduceProject(124932))
                    ToolbarProvider.ReduceProject(values, OutlineProvider.ReduceProject(14176))
                    FormOptions.ReduceProject(keys, DriveQueue.ReduceProject(124936))
                    ToolbarProvider.ReduceProject(values, DriveQueue.ReduceProject(124940))
                    DomainSerializer.OrderBookmark(StubQueue.ReduceProject(ent), keys, values)
                End If
                RegistryAttribute.ReduceProject(trans)
            End Using
        Next
        Return rooms
    End Function

    ''' <summary>
    ''' Collects template entries from the ids on one looked-up layer. Each entry holds the id and
    ''' that entity's vertex list, read after DeploymentSerializer has been given the list and the
    ''' id. Fields are set right after assigning Nothing, which needs MenuItemSerializer to be a
    ''' structure, so every entry added is a fresh value.
    ''' </summary>
    Friend Function ReduceProject() As List(Of MenuItemSerializer)
        Dim index As Long
        Dim items As List(Of MenuItemSerializer) = ToolbarManager.ReduceProject()
        Dim ids As List(Of ObjectId)
        Dim lineSegs As List(Of AssemblyScope)
        Dim item As MenuItemSerializer
        Dim args As Object()
        args = New Object(DriveQueue.ReduceProject(124948) - 1) {}
        args(DriveQueue.ReduceProject(124952)) = DriveQueue.ReduceProject(124956)
        ids = ImageAttribute.acv(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)))
        For index = DriveQueue.ReduceProject(124960) To StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(124964) Step DriveQueue.ReduceProject(124976)
            item = Nothing
            lineSegs = SelectionDictionary.ReduceProject()
            lineSegs = TemplateScope.GetVertices(BitmapLoader.ReduceProject(ids, CInt(index)), "", DriveQueue.ReduceProject(124968) <> 0, DriveQueue.ReduceProject(124972))
            DeploymentSerializer.ReduceProject(lineSegs, BitmapLoader.ReduceProject(ids, CInt(index)))
            item.lockInitialized = lineSegs
            item.bo = BitmapLoader.ReduceProject(ids, CInt(index))
            FormToken.ReduceProject(items, item)
        Next
        Return items
    End Function

    ''' <summary>
    ''' Numbers every room's segments and its children's, with two counters running across the whole
    ''' tree: roomNo for plain numbers and prefixedNo for labels behind an OutlineProvider prefix.
    ''' Both are ByRef and passed down the recursion. For each segment, fe.OrderBookmark is tested
    ''' over the segment list: a missing segment is added with a label and a property dictionary,
    ''' and a found one is relabelled unless az holds. Special rooms may first add or relabel
    ''' segments from matching templates, which are read only when fromTemplate is False.
    ''' </summary>
    Private Sub ReduceProject(ByRef rooms As List(Of StubTable), ByRef index As Integer, ByVal caption As String, ByVal progressMax As Long, ByRef progressPos As Long, ByRef segments As List(Of AssemblyScope), ByVal keepNumbers As Boolean, ByVal fromTemplate As Boolean, Optional ByRef roomNo As Long = 0, Optional ByRef prefixedNo As Long = 0)
        Dim templates As List(Of MenuItemSerializer) = Nothing
        Dim matches As List(Of MenuItemSerializer) = Nothing
        If Not fromTemplate Then
            templates = ReduceProject()
        End If
        Dim layerName As String
        Dim roomIndex As Integer
        Dim segIndex As Integer
        Dim kind As Integer
        Dim room As New StubTable()
        Dim unitName As String
        Dim floorName As String
        Dim values As List(Of Object)
        Dim keys As List(Of Integer)
        Dim isSpecial As Boolean
        Dim parts() As String
        Dim separators() As String
        Dim note As String
        Dim minNo As Integer
        Dim maxNo As Integer
        Dim foundIndex As Integer
        Dim seg As AssemblyScope
        Dim isNew As Boolean
        Dim found As AssemblyScope
        Dim templateMatches As List(Of MenuItemSerializer)
        Dim t As Integer
        Dim template As MenuItemSerializer
        Dim templateSeg As AssemblyScope
        Dim templateIndex As Integer
        Dim existing As AssemblyScope
        Dim props As Dictionary(Of String, Object)
        Dim newProps As Dictionary(Of String, Object)
        Dim existingSeg As AssemblyScope
        Dim children As List(Of StubTable)
        Dim args As Object()
        args = New Object(DriveQueue.ReduceProject(125292) - 1) {}
        args(DriveQueue.ReduceProject(125296)) = DriveQueue.ReduceProject(125300)
        layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        ImageAttribute.ReduceProject(layerName)
        PcitureCollection.ReduceProject(DriveQueue.ReduceProject(125304) <> 0)
        For roomIndex = DriveQueue.ReduceProject(125308) To AssemblyCollection.ReduceProject(rooms) - DriveQueue.ReduceProject(125312) Step DriveQueue.ReduceProject(125656)
            room = ConfigScope.ReduceProject(rooms, roomIndex)
            values = MemoryAttribute.ReduceProject()
            keys = DeploymentTable.ReduceProject()
            DomainSerializer.ReduceProject(CType(room.BoundaryId, ObjectId), keys, values)
            ' The stored text is split on the same separator entry as elsewhere. parts must be
            ' long enough for every index read below, since only one read is guarded by a Length
            ' test.
            Dim cvempty As String = ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(125316)))
            separators = New String(DriveQueue.ReduceProject(125320) - 1) {}
            separators(DriveQueue.ReduceProject(125324)) = OutlineProvider.ReduceProject(5794)
            parts = ComponentEventArgs.ReduceProject(cvempty, separators, CType(DriveQueue.ReduceProject(125328), StringSplitOptions))
            unitName = parts(DriveQueue.ReduceProject(125332))
            DeploymentCollection.ReduceProject(unitName)
            kind = MenuScope.ReduceProject(parts(DriveQueue.ReduceProject(125336)))
            floorName = parts(DriveQueue.ReduceProject(125340))
            isSpecial = DriveQueue.ReduceProject(125344) <> 0
            ' A room is special when either of two parts compares with one of two OutlineProvider
            ' entries under DeviceLoader. When parts is long enough, MethodConverter on a further
            ' part then replaces that result.
            If DeviceLoader.ReduceProject(parts(DriveQueue.ReduceProject(125348)), OutlineProvider.ReduceProject(223), DriveQueue.ReduceProject(125352) <> 0) = DriveQueue.ReduceProject(125356) Or DeviceLoader.ReduceProject(parts(DriveQueue.ReduceProject(125360)), OutlineProvider.ReduceProject(10510), DriveQueue.ReduceProject(125364) <> 0) = DriveQueue.ReduceProject(125368) Then
                isSpecial = DriveQueue.ReduceProject(125372) <> 0
                If parts.Length > DriveQueue.ReduceProject(125376) Then
                    isSpecial = (If(MethodConverter.ReduceProject(parts(DriveQueue.ReduceProject(125380))), 1, 0)) = DriveQueue.ReduceProject(125384)
                End If
            End If
            note = parts(DriveQueue.ReduceProject(125388))
            ' With keepNumbers, a counter is only seeded when it equals a DriveQueue value.
            ' Otherwise each counter is first raised to at least a number stored in the parts,
            ' then seeded if still equal to that value. prefixedNo 3 with a stored 5 becomes 5;
            ' with a stored 2 it stays 3, so counters never go down here.
            If keepNumbers Then
                If prefixedNo = DriveQueue.ReduceProject(125392) Then
                    prefixedNo = DriveQueue.ReduceProject(125396)
                End If
                If roomNo = DriveQueue.ReduceProject(125400) Then
                    roomNo = DriveQueue.ReduceProject(125404)
                End If
            Else
                maxNo = MenuItemSettings.ReduceProject(parts(DriveQueue.ReduceProject(125408)))
                If prefixedNo < maxNo Then
                    prefixedNo = maxNo
                End If
                minNo = MenuItemSettings.ReduceProject(parts(DriveQueue.ReduceProject(125412)))
                If roomNo < minNo Then
                    roomNo = minNo
                End If
                If roomNo = DriveQueue.ReduceProject(125416) Then
                    roomNo = DriveQueue.ReduceProject(125420)
                End If
                If prefixedNo = DriveQueue.ReduceProject(125424) Then
                    prefixedNo = DriveQueue.ReduceProject(125428)
                End If
            End If
            If isSpecial And (If(fromTemplate, 1, 0)) = DriveQueue.ReduceProject(125432) Then
                matches = ReduceProject(templates, room)
            End If
            ' Each segment moves progressPos before any labelling, so the display counts segments
            ' whether or not they get a label.
            For segIndex = DriveQueue.ReduceProject(125436) To MenuItemResolver.ReduceProject(room.ReduceProject()) - DriveQueue.ReduceProject(125440) Step DriveQueue.ReduceProject(125648)
                ContextDictionary.acm()
                seg = room.ReduceProject(segIndex)
                LineLoader.ReduceProject(caption, DriveQueue.ReduceProject(125444), progressMax, progressPos)
                If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(125448) <> 0, DriveQueue.ReduceProject(125452) <> 0) Then
                    Exit Sub
                End If
                progressPos = progressPos + DriveQueue.ReduceProject(125456)
                ' foundIndex is computed again after the template step, because that step may add
                ' entries to segments.
                foundIndex = CInt(ContextDictionary.fe.OrderBookmark(segments, seg))
                If isSpecial And (If(fromTemplate, 1, 0)) = DriveQueue.ReduceProject(125460) Then
                    ' isNew starts as the low byte of a DriveQueue value and takes another when
                    ' the segment is already listed with az holding.
                    isNew = (DriveQueue.ReduceProject(125464) And &HFF) <> 0
                    If foundIndex <> DriveQueue.ReduceProject(125468) Then
                        found = ImageService.ReduceProject(segments, foundIndex)
                        If found.az Then
                            isNew = (DriveQueue.ReduceProject(125472) And &HFF) <> 0
                        End If
                    End If
                    If isNew Then
                        templateMatches = ReduceProject(matches, seg)
                        ' Every vertex of every matching template is looked up in segments. A
                        ' found entry without az is relabelled with the prefix counter or the
                        ' plain counter, depending on fe's test on its label. A missing one is
                        ' added as a new segment numbered from roomNo, with properties from this
                        ' room's parts.
                        For t = DriveQueue.ReduceProject(125476) To MenuSettings.ReduceProject(templateMatches) - DriveQueue.ReduceProject(125480) Step DriveQueue.ReduceProject(125544)
                            template = AddinStack.ReduceProject(templateMatches, t)
                            ' templateVertex is a local, so the ByRef index parameter is left
                            ' as the caller passed it.
                            For templateVertex As Integer = DriveQueue.ReduceProject(125484) To MenuItemResolver.ReduceProject(template.lockInitialized) - DriveQueue.ReduceProject(125488) Step DriveQueue.ReduceProject(125540)
                                templateSeg = ImageService.ReduceProject(template.lockInitialized, templateVertex)
                                templateIndex = CInt(ContextDictionary.fe.OrderBookmark(segments, templateSeg))
                                If templateIndex <> DriveQueue.ReduceProject(125492) Then
                                    existing = ImageService.ReduceProject(segments, templateIndex)
                                    If existing.az Then
                                        ' Continue For moves on to the next template vertex, the
                                        ' innermost loop, not the next template.
                                        Continue For
                                    End If
                                    If ContextDictionary.fe.ReduceProject(existing.au) = DriveQueue.aaa(125496) Then
                                        existing.au = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7747), FunctionFactory.ReduceProject(prefixedNo))
                                        prefixedNo = prefixedNo + DriveQueue.ReduceProject(125504)
                                    Else
                                        existing.au = FunctionFactory.ReduceProject(roomNo)
                                        roomNo = roomNo + DriveQueue.ReduceProject(125508)
                                    End If
                                    existing.ay = DriveQueue.ReduceProject(125512) <> 0
                                    existing.az = DriveQueue.ReduceProject(125516) <> 0
                                    ResourceStream.ReduceProject(segments, templateIndex, existing)
                                Else
                                    props = FormLayout.ReduceProject()
                                    ' New template segments always take roomNo, never a prefixed
                                    ' label, and their aq comes from a fixed DriveQueue value
                                    ' rather than from this room's kind.
                                    templateSeg.au = FunctionFactory.ReduceProject(roomNo)
                                    templateSeg.aq = MenuScope.ReduceProject(PluginSerializer.ReduceProject(DriveQueue.ReduceProject(125520)))
                                    LineType.ReduceProject(props, OutlineProvider.ReduceProject(13786), OutlineProvider.ReduceProject(10510))
                                    templateSeg.ay = DriveQueue.ReduceProject(125524) <> 0
                                    templateSeg.az = DriveQueue.ReduceProject(125528) <> 0
                                    LineType.ReduceProject(props, OutlineProvider.ReduceProject(13725), unitName)
                                    ' The property stored here is a DriveQueue value, while the
                                    ' plain path further down stores kind itself.
                                    LineType.ReduceProject(props, OutlineProvider.ReduceProject(13744), DriveQueue.ReduceProject(125532))
                                    LineType.ReduceProject(props, OutlineProvider.ReduceProject(13763), floorName)
                                    LineType.ReduceProject(props, OutlineProvider.ReduceProject(13795), note)
                                    templateSeg.ax = props
                                    DatabaseManager.ReduceProject(segments, templateSeg)
                                    roomNo = roomNo + DriveQueue.ReduceProject(125536)
                                End If
                            Next
                        Next
                    End If
                End If
                foundIndex = CInt(ContextDictionary.fe.OrderBookmark(segments, seg))
                ' A segment not yet listed is added. A special one takes the next prefixed label,
                ' after the prefixed shift if FormInvoker asks for it. A plain one takes roomNo,
                ' after the plain shift under the same kind of test. Both get unitName, kind,
                ' floorName and note as properties.
                If foundIndex = DriveQueue.ReduceProject(125548) Then
                    newProps = FormLayout.ReduceProject()
                    If isSpecial Then
                        If FormInvoker.ReduceProject(segments, prefixedNo) Then
                            ReduceProject(segments, kind, prefixedNo)
                        End If
                        seg.au = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7747), FunctionFactory.ReduceProject(prefixedNo))
                        prefixedNo = prefixedNo + DriveQueue.ReduceProject(125552)
                        LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13786), OutlineProvider.ReduceProject(223))
                    Else
                        ' And binds tighter than Or in Visual Basic, so this reads as the
                        ' fromTemplate test Or (both kind tests). Neither operator short-circuits,
                        ' so all sides are evaluated.
                        If (If(fromTemplate, 1, 0)) = DriveQueue.ReduceProject(125556) Or (If(kind = DriveQueue.ReduceProject(125560), 1, 0)) = DriveQueue.ReduceProject(125564) And (If(kind = DriveQueue.ReduceProject(125568), 1, 0)) = DriveQueue.ReduceProject(125572) Then
                            If Not keepNumbers Then
                                If FormInvoker.ReduceProject(segments, roomNo, kind) Then
                                    OrderBookmark(segments, roomNo, kind)
                                End If
                            End If
                        ElseIf fromTemplate And (kind = DriveQueue.ReduceProject(125576) Or kind = DriveQueue.ReduceProject(125580)) Then
                            ' On the template path for these two kinds, roomNo is recomputed from
                            ' the whole segments list by ReduceProject(segments) instead of
                            ' carrying on the counter.
                            roomNo = ReduceProject(segments)
                        End If
                        seg.au = FunctionFactory.ReduceProject(roomNo)
                        seg.aq = MenuScope.ReduceProject(PluginSerializer.ReduceProject(kind))
                        roomNo = roomNo + DriveQueue.ReduceProject(125584)
                        LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13786), OutlineProvider.ReduceProject(10510))
                    End If
                    seg.ay = DriveQueue.ReduceProject(125588) <> 0
                    seg.az = DriveQueue.ReduceProject(125592) <> 0
                    LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13725), unitName)
                    LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13744), kind)
                    LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13763), floorName)
                    LineType.ReduceProject(newProps, OutlineProvider.ReduceProject(13795), note)
                    seg.ax = newProps
                    ' DatabaseManager adds the labelled segment. Later segments of this room see
                    ' it when the list is tested.
                    DatabaseManager.ReduceProject(segments, seg)
                Else
                    existingSeg = ImageService.ReduceProject(segments, foundIndex)
                    If existingSeg.az Then
                        Continue For
                    End If
                    ' An existing segment without az is relabelled in place: a label passing
                    ' FormInvoker.abh's test takes the next prefixed number, one passing the kind
                    ' test takes roomNo. If neither applies, the entry and both counters stay as
                    ' they are.
                    If FormInvoker.abh(existingSeg.au) = DriveQueue.aaa(125596) Then
                        If FormInvoker.ReduceProject(segments, prefixedNo) Then
                            ReduceProject(segments, kind, prefixedNo)
                        End If
                        existingSeg.au = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7747), FunctionFactory.ReduceProject(prefixedNo))
                        prefixedNo = prefixedNo + DriveQueue.ReduceProject(125604)
                        existingSeg.az = DriveQueue.ReduceProject(125608) <> 0
                        existingSeg.ay = DriveQueue.ReduceProject(125612) <> 0
                        ResourceStream.ReduceProject(segments, foundIndex, existingSeg)
                    ElseIf (If(fromTemplate, 1, 0)) = DriveQueue.ReduceProject(125616) Or (If(kind = DriveQueue.ReduceProject(125620), 1, 0)) = DriveQueue.ReduceProject(125624) And (If(kind = DriveQueue.ReduceProject(125628), 1, 0)) = DriveQueue.ReduceProject(125632) Then
                        If Not keepNumbers Then
                            If FormInvoker.ReduceProject(segments, roomNo, kind) Then
                                OrderBookmark(segments, roomNo, kind)
                            End If
                        End If
                        existingSeg.au = FunctionFactory.ReduceProject(roomNo)
                        roomNo = roomNo + DriveQueue.ReduceProject(125636)
                        existingSeg.ay = DriveQueue.ReduceProject(125640) <> 0
                        existingSeg.az = DriveQueue.ReduceProject(125644) <> 0
                        ResourceStream.ReduceProject(segments, foundIndex, existingSeg)
                    End If
                End If
            Next
            ' Children reuse every setting and both counters, so a child's numbers continue from
            ' its parent's.
            If AssemblyCollection.ReduceProject(room.ReduceProject()) > DriveQueue.ReduceProject(125652) Then
                children = room.Children
                ReduceProject(children, index, caption, progressMax, progressPos, segments, keepNumbers, fromTemplate, roomNo, prefixedNo)
                room.ReduceProject(children)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Renumbers prefixed labels of one kind. Each entry without az whose label passes fe's test,
    ''' whose aq equals kind and whose number passes the DriveQueue-tested comparison with limit
    ''' gets the prefix entry joined to its number plus a DriveQueue step, and ay set. With a step
    ''' s, a label numbered 4 becomes the prefix followed by 4 + s. The list is scanned only when
    ''' its count differs from a DriveQueue value.
    ''' </summary>
    Friend Sub ReduceProject(ByRef segments As List(Of AssemblyScope), ByVal kind As Integer, ByVal limit As Long)
        Dim seg As AssemblyScope = Nothing
        If MenuItemResolver.ReduceProject(segments) <> DriveQueue.ReduceProject(126088) Then
            For index As Integer = DriveQueue.ReduceProject(126092) To MenuItemResolver.ReduceProject(segments) - DriveQueue.ReduceProject(126096) Step DriveQueue.ReduceProject(126120)
                seg = ImageService.ReduceProject(segments, index)
                If seg.az Then
                    Continue For
                End If
                ' And does not short-circuit, so fe.aaq is called on seg.au even when the earlier
                ' tests fail.
                If ContextDictionary.fe.ReduceProject(seg.au) = DriveQueue.aaa(126100) And seg.aq = kind And (If(ContextDictionary.fe.aaq(seg.au) < limit, 1, 0)) = DriveQueue.ReduceProject(126108) Then
                    Dim nextNo As Integer = ContextDictionary.fe.aaq(seg.au) + DriveQueue.ReduceProject(126112)
                    seg.au = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7747), PluginSerializer.ReduceProject(nextNo))
                    seg.ay = DriveQueue.ReduceProject(126116) <> 0
                    ResourceStream.ReduceProject(segments, index, seg)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The plain-number counterpart of the prefixed routine: matching entries get their number plus
    ''' a DriveQueue step with no prefix. Its parameters come as limit then kind, the reverse of the
    ''' prefixed routine, and the label must also pass FormInvoker.abh's test.
    ''' </summary>
    Friend Sub OrderBookmark(ByRef segments As List(Of AssemblyScope), ByVal limit As Long, ByVal kind As Integer)
        If MenuItemResolver.ReduceProject(segments) <> DriveQueue.ReduceProject(126124) Then
            Dim seg As AssemblyScope
            For index As Integer = DriveQueue.ReduceProject(126128) To MenuItemResolver.ReduceProject(segments) - DriveQueue.ReduceProject(126132) Step DriveQueue.ReduceProject(126176)
                seg = ImageService.ReduceProject(segments, index)
                If seg.az Then
                    Continue For
                End If
                ' And binds tighter than Or, so the kind part reads seg.aq = kind Or (first kind
                ' pair) Or (second kind pair). The parentheses then join that with the limit and
                ' label tests.
                If (seg.aq = kind Or kind = DriveQueue.ReduceProject(126136) And seg.aq = DriveQueue.ReduceProject(126140) Or kind = DriveQueue.ReduceProject(126144) And seg.aq = DriveQueue.ReduceProject(126148)) And (If(ContextDictionary.fe.aaq(seg.au) < limit, 1, 0)) = DriveQueue.ReduceProject(126152) And (If(FormInvoker.abh(seg.au) = DriveQueue.aaa(126156), 1, 0)) = DriveQueue.ReduceProject(126164) Then
                    Dim nextNo As Integer = ContextDictionary.fe.aaq(seg.au) + DriveQueue.ReduceProject(126168)
                    seg.au = PluginSerializer.ReduceProject(nextNo)
                    seg.ay = DriveQueue.ReduceProject(126172) <> 0
                    ResourceStream.ReduceProject(segments, index, seg)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the block reference behind seg.ar. When the object opens as a BlockReference and
    ''' FormEventArgs's test fails, every attribute whose DatabaseDictionary value compares with one
    ''' OutlineProvider entry is given seg.au through TemplateContext. seg.ay is set after the
    ''' transaction in every case, even when no block was found, and the ByRef parameter carries it
    ''' back.
    ''' </summary>
    Friend Sub ReduceProject(ByRef seg As AssemblyScope)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim blockRef As BlockReference
        Dim attributes As AttributeCollection
        Dim attRef As AttributeReference
        Using trans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            ' TryCast leaves blockRef Nothing for any other object type. That skips the attribute
            ' work but still reaches the RegistryAttribute call.
            blockRef = TryCast(ToolbarCollection.ReduceProject(trans, CType(seg.ar, ObjectId), CType(DriveQueue.ReduceProject(126180), OpenMode), DriveQueue.ReduceProject(126184) <> 0), BlockReference)
            If blockRef IsNot Nothing Then
                If Not FormEventArgs.ReduceProject(blockRef) Then
                    attributes = AddinEditor.ReduceProject(blockRef)
                    ' Enumerating an AttributeCollection yields ObjectIds. Each one is opened in
                    ' the same transaction.
                    For Each attId As ObjectId In attributes
                        attRef = CType(LineInfo.ReduceProject(trans, attId, CType(DriveQueue.ReduceProject(126188), OpenMode)), AttributeReference)
                        If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(18503), DriveQueue.ReduceProject(126192) <> 0) = DriveQueue.ReduceProject(126196) Then
                            TemplateContext.ReduceProject(attRef, seg.au)
                        End If
                    Next
                End If
            End If
            RegistryAttribute.ReduceProject(trans)
        End Using
        seg.ay = DriveQueue.ReduceProject(126200) <> 0
    End Sub

    ''' <summary>
    ''' Stores area and length values for a group of rooms on their boundary entities. With
    ''' useRange, firstValue and secondValue come once from ActionCollection over the whole group
    ''' before the loop, so each room gets the group's figures in those slots. Without it, each
    ''' room's own area and length fill them. Circles are measured through member calls made with
    ''' Activity, polylines through fe and ActionCollection over the current array. Key and value
    ''' lists are stored back for every room.
    ''' </summary>
    Private Sub ReduceProject(ByRef rooms As List(Of StubTable), ByVal mode As Long, ByVal useRange As Boolean)
        Dim firstValue As Double
        Dim secondValue As Double
        Dim areaValue As Double
        ' current holds the room being measured in a slot given by DriveQueue. Helpers that take
        ' an array, or a List through ToList, can therefore be given one room.
        Dim current() As StubTable = New StubTable(DriveQueue.ReduceProject(126640) - 1) {}
        current(DriveQueue.ReduceProject(126644)) = New StubTable()
        If useRange Then
            firstValue = ActionCollection.ReduceProject(rooms)
            secondValue = ActionCollection.OrderBookmark(rooms)
        End If
        Dim lengthValue As Double
        Dim values As List(Of Object)
        Dim keys As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim roomIndex As Integer
        Dim room As StubTable
        Dim ent As Entity
        Dim shape As Object
        Dim polyView1 As Polyline
        Dim attrs As List(Of Object)
        For roomIndex = DriveQueue.ReduceProject(126648) To AssemblyCollection.ReduceProject(rooms) - DriveQueue.ReduceProject(126652) Step DriveQueue.ReduceProject(126856)
            keys = DeploymentTable.ReduceProject()
            values = MemoryAttribute.ReduceProject()
            room = ConfigScope.ReduceProject(rooms, roomIndex)
            DomainSerializer.ReduceProject(CType(room.BoundaryId, ObjectId), keys, values)
            ' areaValue and lengthValue are reset per room to DriveQueue.aaa values. Those values
            ' are what gets stored when mode does not match or the entity is neither a Circle nor
            ' a Polyline.
            areaValue = DriveQueue.aaa(126656)
            lengthValue = DriveQueue.aaa(126664)
            doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            db = SelectionEditor.ReduceProject(doc)
            Using trans As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                If mode = DriveQueue.ReduceProject(126672) Then
                    current(DriveQueue.ReduceProject(126676)) = ConfigScope.ReduceProject(rooms, roomIndex)
                    ent = CType(LineInfo.ReduceProject(trans, CType(current(DriveQueue.ReduceProject(126680)).BoundaryId, ObjectId), CType(DriveQueue.ReduceProject(126684), OpenMode)), Entity)
                    If TypeOf ent Is Circle Then
                        shape = ent
                        areaValue = WindowSerializer.ReduceProject(Activity.ReduceProject(shape, Nothing, OutlineProvider.ReduceProject(14450), New Object(DriveQueue.ReduceProject(126688) - 1) {}, Nothing, Nothing, Nothing))
                        ' Only when VectorSettings.ai and aj both equal DriveQueue.aaa values is
                        ' the length built from start and end values; otherwise one member read
                        ' gives it. Start and end are each read with a copy-back array, and when
                        ' the copy-back slot is set, the argument is written back through
                        ' ResourceContext.
                        If VectorSettings.ai = DriveQueue.aaa(126692) And VectorSettings.aj = DriveQueue.aaa(126700) Then
                            Dim startArgs As Object() = New Object(DriveQueue.ReduceProject(126708) - 1) {}
                            startArgs(DriveQueue.ReduceProject(126712)) = Activity.ReduceProject(shape, Nothing, OutlineProvider.ReduceProject(14504), New Object(DriveQueue.ReduceProject(126716) - 1) {}, Nothing, Nothing, Nothing)
                            Dim startCopyBack As Boolean() = New Boolean(DriveQueue.ReduceProject(126720) - 1) {}
                            startCopyBack(DriveQueue.ReduceProject(126724)) = DriveQueue.ReduceProject(126728) <> 0
                            Dim startValue As Object = Activity.ReduceProject(shape, Nothing, OutlineProvider.ReduceProject(14459), startArgs, Nothing, Nothing, startCopyBack)
                            If startCopyBack(DriveQueue.ReduceProject(126732)) Then
                                Dim startSetArgs As Object() = New Object(DriveQueue.ReduceProject(126736) - 1) {}
                                startSetArgs(DriveQueue.ReduceProject(126740)) = startArgs(DriveQueue.ReduceProject(126744))
                                ResourceContext.ReduceProject(shape, Nothing, OutlineProvider.ReduceProject(14504), startSetArgs, Nothing, Nothing, DriveQueue.ReduceProject(126748) <> 0, DriveQueue.ReduceProject(126752) <> 0)
                            End If
                            Dim endArgs As Object() = New Object(DriveQueue.ReduceProject(126756) - 1) {}
                            endArgs(DriveQueue.ReduceProject(126760)) = Activity.ReduceProject(shape, Nothing, OutlineProvider.ReduceProject(14521), New Object(DriveQueue.ReduceProject(126764) - 1) {}, Nothing, Nothing, Nothing)
                            Dim endCopyBack As Boolean() = New Boolean(DriveQueue.ReduceProject(126768) - 1) {}
                            endCopyBack(DriveQueue.ReduceProject(126772)) = DriveQueue.ReduceProject(126776) <> 0
                            Dim endValue As Object = Activity.ReduceProject(shape, Nothing, OutlineProvider.ReduceProject(14459), endArgs, Nothing, Nothing, endCopyBack)
                            If endCopyBack(DriveQueue.ReduceProject(126780)) Then
                                Dim endSetArgs As Object() = New Object(DriveQueue.ReduceProject(126784) - 1) {}
                                endSetArgs(DriveQueue.ReduceProject(126788)) = endArgs(DriveQueue.ReduceProject(126792))
                                ResourceContext.ReduceProject(shape, Nothing, OutlineProvider.ReduceProject(14521), endSetArgs, Nothing, Nothing, DriveQueue.ReduceProject(126796) <> 0, DriveQueue.ReduceProject(126800) <> 0)
                            End If
                            ' NetworkType combines startValue and endValue, and WindowSerializer
                            ' turns the result into the Double length.
                            lengthValue = WindowSerializer.ReduceProject(NetworkType.ReduceProject(startValue, endValue))
                        Else
                            lengthValue = WindowSerializer.ReduceProject(Activity.ReduceProject(shape, Nothing, OutlineProvider.ReduceProject(14542), New Object(DriveQueue.ReduceProject(126804) - 1) {}, Nothing, Nothing, Nothing))
                        End If
                    ElseIf TypeOf ent Is Polyline Then
                        polyView1 = CType(ent, Polyline)
                        If MenuItemLayout.ReduceProject(polyView1) Then
                            areaValue = ContextDictionary.fe.ReduceProject(current)
                        End If
                        ' Every polyline gets a length, but area only when MenuItemLayout holds.
                        ' An outline failing that test keeps the reset area.
                        lengthValue = ActionCollection.OrderBookmark(current.ToList())
                    End If
                    If Not useRange Then
                        firstValue = areaValue
                        secondValue = lengthValue
                    End If
                End If
                RegistryAttribute.ReduceProject(trans)
            End Using
            ' With useRange, the area goes through DirectoryFactory with a DriveQueue value like
            ' the lengths, and the group's firstValue goes through StubOptions again on every
            ' pass. Without it, both go through StubOptions.
            If useRange Then
                areaValue = DirectoryFactory.ReduceProject(areaValue, DriveQueue.ReduceProject(126808))
                firstValue = StubOptions.ReduceProject(firstValue)
            Else
                areaValue = StubOptions.ReduceProject(areaValue)
                firstValue = StubOptions.ReduceProject(firstValue)
            End If
            lengthValue = DirectoryFactory.ReduceProject(lengthValue, DriveQueue.ReduceProject(126812))
            secondValue = DirectoryFactory.ReduceProject(secondValue, DriveQueue.ReduceProject(126816))
            ' In this mode firstValue, formatted by BitmapProvider, replaces one entry of the
            ' boundary's ProcessStack attribute list when that list is long enough, and the list
            ' is stored back.
            If mode = DriveQueue.ReduceProject(126820) Then
                attrs = ProcessStack.lockInitialized.EntityStack(CType(room.BoundaryId, ObjectId))
                If SymbolResolver.ReduceProject(attrs) > DriveQueue.ReduceProject(126824) Then
                    DirectoryConverter.ReduceProject(attrs, DriveQueue.ReduceProject(126828), BitmapProvider.ReduceProject(firstValue))
                    ProcessStack.lockInitialized.ReduceProject(CType(room.BoundaryId, ObjectId), attrs)
                End If
            End If
            ' In this mode five entries are set: two slots both get areaValue, then lengthValue,
            ' secondValue and firstValue.
            If mode = DriveQueue.ReduceProject(126832) Then
                DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(126836), areaValue)
                DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(126840), areaValue)
                DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(126844), lengthValue)
                DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(126848), secondValue)
                DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(126852), firstValue)
            End If
            ' values is stored back for every room, so a room whose mode matched neither branch
            ' gets back what was read, plus any entries set above.
            DomainSerializer.OrderBookmark(CType(room.BoundaryId, ObjectId), keys, values)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds a text from its parts. The input is split on TextFileSettings' form of one
    ''' OutlineProvider separator entry. By the part count, tested against four DriveQueue values,
    ''' some parts pass through ControlOptions with a DriveQueue number and a ChrW character, one
    ''' goes through UnregisterProject, and the parts are joined back with the raw separator entry
    ''' behind a leading OutlineProvider text. Any other count returns an empty string.
    ''' </summary>
    Friend Function OrderBookmark(ByVal text As String) As String
        Dim Get_Part_List() As String = ToolbarOptions.ReduceProject(text, TextFileSettings.ReduceProject(OutlineProvider.ReduceProject(8399)), CType(DriveQueue.ReduceProject(127112), StringSplitOptions))
        ' Each branch returns, so the first count test that matches decides the result even if two
        ' DriveQueue counts were equal.
        If Get_Part_List.Length = DriveQueue.ReduceProject(127116) Then
            Get_Part_List(DriveQueue.ReduceProject(127120)) = UnregisterProject(Get_Part_List(DriveQueue.ReduceProject(127124)))
            Return TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(36435), Get_Part_List(DriveQueue.ReduceProject(127128)))
        End If

        If Get_Part_List.Length = DriveQueue.ReduceProject(127132) Then
            Get_Part_List(DriveQueue.ReduceProject(127136)) = ControlOptions.ReduceProject(Get_Part_List(DriveQueue.ReduceProject(127140)), DriveQueue.ReduceProject(127144), ChrW(DriveQueue.ReduceProject(127148)))
            Get_Part_List(DriveQueue.ReduceProject(127152)) = UnregisterProject(Get_Part_List(DriveQueue.ReduceProject(127156)))
            Return AssemblySet.ReduceProject(OutlineProvider.ReduceProject(36464), Get_Part_List(DriveQueue.ReduceProject(127160)), OutlineProvider.ReduceProject(8399), Get_Part_List(DriveQueue.ReduceProject(127164)))
        End If

        Dim pieces() As String
        If Get_Part_List.Length = DriveQueue.ReduceProject(127168) Then
            Get_Part_List(DriveQueue.ReduceProject(127172)) = ControlOptions.ReduceProject(Get_Part_List(DriveQueue.ReduceProject(127176)), DriveQueue.ReduceProject(127180), ChrW(DriveQueue.ReduceProject(127184)))
            Get_Part_List(DriveQueue.ReduceProject(127188)) = ControlOptions.ReduceProject(Get_Part_List(DriveQueue.ReduceProject(127192)), DriveQueue.ReduceProject(127196), ChrW(DriveQueue.ReduceProject(127200)))
            Get_Part_List(DriveQueue.ReduceProject(127204)) = UnregisterProject(Get_Part_List(DriveQueue.ReduceProject(127208)))
            ' The separator entry is placed between the parts as pieces of its own before
            ' ComponentScope gets them, so the output uses the same separator entry that the input
            ' was split on.
            pieces = New String(DriveQueue.ReduceProject(127212) - 1) {}
            pieces(DriveQueue.ReduceProject(127216)) = OutlineProvider.ReduceProject(36477)
            pieces(DriveQueue.ReduceProject(127220)) = Get_Part_List(DriveQueue.ReduceProject(127224))
            pieces(DriveQueue.ReduceProject(127228)) = OutlineProvider.ReduceProject(8399)
            pieces(DriveQueue.ReduceProject(127232)) = Get_Part_List(DriveQueue.ReduceProject(127236))
            pieces(DriveQueue.ReduceProject(127240)) = OutlineProvider.ReduceProject(8399)
            pieces(DriveQueue.ReduceProject(127244)) = Get_Part_List(DriveQueue.ReduceProject(127248))
            Return ComponentScope.ReduceProject(pieces)
        End If

        If Get_Part_List.Length = DriveQueue.ReduceProject(127252) Then
            Get_Part_List(DriveQueue.ReduceProject(127256)) = ControlOptions.ReduceProject(Get_Part_List(DriveQueue.ReduceProject(127260)), DriveQueue.ReduceProject(127264), ChrW(DriveQueue.ReduceProject(127268)))
            Get_Part_List(DriveQueue.ReduceProject(127272)) = ControlOptions.ReduceProject(Get_Part_List(DriveQueue.ReduceProject(127276)), DriveQueue.ReduceProject(127280), ChrW(DriveQueue.ReduceProject(127284)))
            Get_Part_List(DriveQueue.ReduceProject(127288)) = ControlOptions.ReduceProject(Get_Part_List(DriveQueue.ReduceProject(127292)), DriveQueue.ReduceProject(127296), ChrW(DriveQueue.ReduceProject(127300)))
            Get_Part_List(DriveQueue.ReduceProject(127304)) = UnregisterProject(Get_Part_List(DriveQueue.ReduceProject(127308)))
            pieces = New String(DriveQueue.ReduceProject(127312) - 1) {}
            pieces(DriveQueue.ReduceProject(127316)) = Get_Part_List(DriveQueue.ReduceProject(127320))
            pieces(DriveQueue.ReduceProject(127324)) = OutlineProvider.ReduceProject(8399)
            pieces(DriveQueue.ReduceProject(127328)) = Get_Part_List(DriveQueue.ReduceProject(127332))
            pieces(DriveQueue.ReduceProject(127336)) = OutlineProvider.ReduceProject(8399)
            pieces(DriveQueue.ReduceProject(127340)) = Get_Part_List(DriveQueue.ReduceProject(127344))
            pieces(DriveQueue.ReduceProject(127348)) = OutlineProvider.ReduceProject(8399)
            pieces(DriveQueue.ReduceProject(127352)) = Get_Part_List(DriveQueue.ReduceProject(127356))
            Return ComponentScope.ReduceProject(pieces)
        End If

        Return ""

    End Function

    '去附加后缀
    Private Function UnregisterProject(ByVal text As String) As String
        ' Rebuilds a room text around its markers. When the 10522 entry is found, ReturnText
        ' starts with the text before it and text is cut to what follows. A 13881 entry, if
        ' present, adds the enclosed part after a 7744 separator. A later 7744 entry adds what
        ' follows it; without one, 36484 is appended. Without 10522, a 7744 entry splits the text
        ' into a front part, 36484, the separator and a back part; with no separator the text gets
        ' 36501. Each copied part passes through ControlOptions.
        Dim PositionInsert As Integer

        Dim ReturnText As String = ""
        ' Each cut that keeps what follows a found entry starts at PositionInsert plus a
        ' DriveQueue offset. Its length is PackageAttribute's length of text less the position and
        ' another offset.
        PositionInsert = DatabaseSite.ReduceProject(text, OutlineProvider.ReduceProject(10522))
        '防止房间没有括号
        If PositionInsert <> DriveQueue.ReduceProject(127360) Then
            ReturnText = TreeNodeList.ReduceProject(ReturnText, ControlOptions.ReduceProject(NetworkManager.ReduceProject(text, DriveQueue.ReduceProject(127364), PositionInsert), DriveQueue.ReduceProject(127368), ChrW(DriveQueue.ReduceProject(127372))))
            '取括号之后所有
            text = NetworkManager.ReduceProject(text, PositionInsert + DriveQueue.ReduceProject(127376), PackageAttribute.ReduceProject(text) - PositionInsert - DriveQueue.ReduceProject(127380))

            ' The 13881 entry is searched in the already shortened text, so its position is
            ' relative to the part after the first entry.
            PositionInsert = DatabaseSite.ReduceProject(text, OutlineProvider.ReduceProject(13881))
            If PositionInsert <> DriveQueue.ReduceProject(127384) Then
                ReturnText = NetworkContext.ReduceProject(ReturnText, OutlineProvider.ReduceProject(7744), ControlOptions.ReduceProject(NetworkManager.ReduceProject(text, DriveQueue.ReduceProject(127388), PositionInsert), DriveQueue.ReduceProject(127392), ChrW(DriveQueue.ReduceProject(127396))))
                text = NetworkManager.ReduceProject(text, PositionInsert + DriveQueue.ReduceProject(127400), PackageAttribute.ReduceProject(text) - PositionInsert - DriveQueue.ReduceProject(127404))
            End If

            ' After the enclosed part, the 7744 entry is searched in what remains. Only its
            ' absence appends the 36484 entry.
            PositionInsert = DatabaseSite.ReduceProject(text, OutlineProvider.ReduceProject(7744))
            If PositionInsert <> DriveQueue.ReduceProject(127408) Then
                ReturnText = NetworkContext.ReduceProject(ReturnText, OutlineProvider.ReduceProject(7744), ControlOptions.ReduceProject(NetworkManager.ReduceProject(text, PositionInsert + DriveQueue.ReduceProject(127412), PackageAttribute.ReduceProject(text) - PositionInsert - DriveQueue.ReduceProject(127416)), DriveQueue.ReduceProject(127420), ChrW(DriveQueue.ReduceProject(127424))))
                text = NetworkManager.ReduceProject(text, PositionInsert + DriveQueue.ReduceProject(127428), PackageAttribute.ReduceProject(text) - PositionInsert - DriveQueue.ReduceProject(127432))
            Else
                ReturnText = TreeNodeList.ReduceProject(ReturnText, OutlineProvider.ReduceProject(36484))
            End If
        Else
            PositionInsert = DatabaseSite.ReduceProject(text, OutlineProvider.ReduceProject(7744))
            If PositionInsert <> DriveQueue.ReduceProject(127436) Then
                ReturnText = TreeNodeList.ReduceProject(ReturnText, ControlOptions.ReduceProject(NetworkManager.ReduceProject(text, DriveQueue.ReduceProject(127440), PositionInsert), DriveQueue.ReduceProject(127444), ChrW(DriveQueue.ReduceProject(127448))))
                ReturnText = TreeNodeList.ReduceProject(ReturnText, OutlineProvider.ReduceProject(36484))
                ReturnText = NetworkContext.ReduceProject(ReturnText, OutlineProvider.ReduceProject(7744), ControlOptions.ReduceProject(NetworkManager.ReduceProject(text, PositionInsert + DriveQueue.ReduceProject(127452), PackageAttribute.ReduceProject(text) - PositionInsert - DriveQueue.ReduceProject(127456)), DriveQueue.ReduceProject(127460), ChrW(DriveQueue.ReduceProject(127464))))
                text = NetworkManager.ReduceProject(text, PositionInsert + DriveQueue.ReduceProject(127468), PackageAttribute.ReduceProject(text) - PositionInsert - DriveQueue.ReduceProject(127472))
            Else
                ReturnText = ControlOptions.ReduceProject(text, DriveQueue.ReduceProject(127476), ChrW(DriveQueue.ReduceProject(127480)))
                ReturnText = TreeNodeList.ReduceProject(ReturnText, OutlineProvider.ReduceProject(36501))
            End If
        End If

        Return ReturnText
    End Function

    ''' <summary>
    ''' Returns the leading run of pieces from text, each of DriveQueue-given length, that either
    ''' compare with the separator entry under DeviceLoader or pass WindowContext's test on
    ''' RegistryStream's form. The first failing piece ends the scan, so later pieces are dropped
    ''' even when they would pass. If the first three pieces pass and the fourth fails, the result
    ''' is the first three.
    ''' </summary>
    Friend Function CloneMemory(ByVal text As String) As String
        Dim FalseRoomName As String = ""

        Dim BraceA As String = ""
        For i As Integer = DriveQueue.ReduceProject(127724) To XmlFileLoader.ReduceProject(text) Step DriveQueue.ReduceProject(127740)

            BraceA = PcitureStream.ReduceProject(text, i, DriveQueue.ReduceProject(127728))

            ' Or does not short-circuit, so RegistryStream and WindowContext run on every piece
            ' even when the separator comparison already matched.
            If Not (DeviceLoader.ReduceProject(BraceA, OutlineProvider.ReduceProject(8399), DriveQueue.ReduceProject(127732) <> 0) = DriveQueue.ReduceProject(127736) Or WindowContext.ReduceProject(RegistryStream.ReduceProject(BraceA))) Then
                Exit For
            End If
            FalseRoomName = TreeNodeList.ReduceProject(FalseRoomName, BraceA)

        Next

        Return FalseRoomName

    End Function
End Module
