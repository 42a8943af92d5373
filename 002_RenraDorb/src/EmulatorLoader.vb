' Creates, inserts, edits and reads block definitions with attributes through the Teigha database
' API. The first function defines a marker block made of a circle and fourteen stacked attribute
' definitions. SearchServer defines a cross-shaped block with four attribute definitions. The
' overloads taking an AspectContext insert a named block at that context's position and fill its
' attribute references by tag; other routines rewrite or read attribute values on an existing
' reference. Each procedure takes the active document and its database, opens a transaction
' through PluginEventArgs and, on its normal path, passes the transaction to DriveSerializer
' before the Using block ends. The routines agree only through tag keys fetched from
' TreeNodeSerializer, so a key changed where a block is defined must also change wherever that tag
' is read or written.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry

Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput

Imports System.Windows.Forms

''' <summary>
''' The module keeps no fields. Each procedure fetches the document, database and transaction
''' afresh, so the procedures carry no state between calls and need no call order. What ties them
''' together is the set of attribute tags: the marker block's tags are the ones the group readers,
''' the fourteen-value insert overload and the update subs look for.
''' </summary>
Module EmulatorLoader

    ''' <summary>
    ''' Defines the block named by TreeNodeSerializer(9232) only if it is not yet in the block
    ''' table, so calls after the first do nothing but open and close a transaction. The argument
    ''' ari is not read. On the normal path the result is ConditionFactory(88628) compared with
    ''' zero. When StreamInvoker refuses, the result comes from ConditionFactory(88036) instead.
    ''' </summary>
    Function NavigateCondition(ByVal ari As Boolean) As Boolean
        Dim tId1 As ObjectId
        Dim pt, pt1 As Point3d
        Dim db As Teigha.DatabaseServices.Database
        ' Same chain as every procedure here: BitmapLoader gives the source, XmlFileCollection the
        ' document, PartitionScope its database and DeviceScope its editor. ed is taken but not
        ' used again in this function.
        Dim acDoc As Document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        db = PartitionScope.NavigateCondition(acDoc)
        Dim ed As Editor = DeviceScope.NavigateCondition(acDoc)

        ' All objects opened or added below live in this transaction. The Using block disposes it
        ' even on the early Return that follows.
        Using acTrans As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))
            Dim acBlkTbl As BlockTable
            Dim acCirc As Circle
            Dim acLyrTbl As LayerTable
            Dim acLyrTblRec As LayerTableRecord
            Dim acAttDef As AttributeDefinition
            Dim acBlkTblRec As BlockTableRecord
            Dim oBlkRef As BlockReference
            Dim acBlkTblRec2 As BlockTableRecord
            Dim attHeight As Double
            Dim colorIndex As Short
            Dim coords() As Double
            Dim circleRadius As Double
            Dim layerName, layerName2 As String

            ' This gate runs before the block table is opened. When StreamInvoker.OrderGroup
            ' rejects QueueManager.pathHeader, the function returns early, so no block, layer or
            ' circle is created.
            If Not StreamInvoker.OrderGroup(QueueManager.pathHeader) Then
                Return ConditionFactory.NavigateCondition(88036) <> 0
            End If

            ' Opens the block table through TextFileQueue with the transaction, the table id from
            ' DockingPaneSet and a ConditionFactory mode. The later existence test and the record
            ' added to the table both rely on this object.
            acBlkTbl = TextFileQueue.NavigateCondition(acTrans, DockingPaneSet.NavigateCondition(db), ConditionFactory.NavigateCondition(88040))
            ' Checking SymbolType first keeps the block from being defined twice. Adding a second
            ' record under the same name would not be reached, because everything that builds the
            ' definition sits inside this branch.
            If Not SymbolType.NavigateCondition(acBlkTbl, TreeNodeSerializer.NavigateCondition(9232)) Then
                Dim bOk As Boolean = PageLayout.NavigateCondition()
                ' The radius and the text height are each stored as text: the value comes from
                ' AssemblySet.ep, passes through Emulator and AssemblySet.HideTreeNode, and
                ' NodeConverter turns it into a Double. Nothing here checks the parsed numbers, so
                ' a zero or negative value is used as it comes.
                circleRadius = NodeConverter.NavigateCondition(AssemblySet.HideTreeNode(Emulator.NavigateCondition(AssemblySet.ep(ConditionFactory.NavigateCondition(88052)))))
                attHeight = NodeConverter.NavigateCondition(AssemblySet.HideTreeNode(Emulator.NavigateCondition(AssemblySet.ep(ConditionFactory.NavigateCondition(88064)))))
                ' The first layer name comes from AssemblySet.ep through
                ' DiskCollection.SearchServer. MenuItemConverter is asked for that layer before
                ' the layer table is opened, so FormSettings can then find it by name.
                layerName = DiskCollection.SearchServer(AssemblySet.ep(ConditionFactory.NavigateCondition(88076)))
                Dim layerCreated As Boolean = MenuItemConverter.NavigateCondition(layerName)
                ' tId1 keeps what AddinStream reports for the database before ServerTable is
                ' handed the new layer. It is handed back to ServerTable after the transaction, so
                ' the database ends up as it was found. When the block already exists, tId1 is
                ' never assigned and keeps the default ObjectId.
                tId1 = AddinStream.NavigateCondition(db)
                acLyrTbl = TextFileQueue.NavigateCondition(acTrans, PackageToken.NavigateCondition(db), ConditionFactory.NavigateCondition(88080))
                ' ServerTable gets the id of the first layer here, before any geometry is added.
                ServerTable.NavigateCondition(db, FormSettings.NavigateCondition(acLyrTbl, layerName))
                acLyrTblRec = TextFileQueue.NavigateCondition(acTrans, FormSettings.NavigateCondition(acLyrTbl, layerName), ConditionFactory.NavigateCondition(88084))
                ' The layer record is opened again through TextFileQueue with its own mode. Its
                ' colour is set from two ConditionFactory values combined by PackageService.
                EmulatorTable.NavigateCondition(acLyrTblRec, PackageService.NavigateCondition(ConditionFactory.NavigateCondition(88088), ConditionFactory.NavigateCondition(88092)))

                ' The new record must be named through DockingPaneEditor before
                ' DockingPaneCollection adds it to the table. The block table goes through Stub
                ' between those two steps. The add returns blockDefId, and BuilderSettings then
                ' registers the record with the transaction.
                acBlkTblRec2 = StoreInvoker.NavigateCondition()
                DockingPaneEditor.NavigateCondition(acBlkTblRec2, TreeNodeSerializer.NavigateCondition(9232))
                Stub.NavigateCondition(acBlkTbl)
                Dim blockDefId As ObjectId = DockingPaneCollection.NavigateCondition(acBlkTbl, acBlkTblRec2)
                BuilderSettings.NavigateCondition(acTrans, acBlkTblRec2, ConditionFactory.NavigateCondition(88096) <> 0)
                ' ToolboxInfo opens the record id from StoreType in another ConditionFactory mode.
                ' The result goes into acBlkTblRec, which this function does not use further; the
                ' circle and the attributes go into acBlkTblRec2.
                acBlkTblRec = ToolboxInfo.NavigateCondition(StoreType.NavigateCondition(db), ConditionFactory.NavigateCondition(88100))

                Try
                    ' Reopens the new definition by its name. If this lookup throws, the exception
                    ' is swallowed and acBlkTblRec2 still holds the record built above, so the
                    ' entities that follow are still added to it.
                    acBlkTblRec2 = ToolboxInfo.NavigateCondition(FormSettings.NavigateCondition(acBlkTbl, TreeNodeSerializer.NavigateCondition(9232)), ConditionFactory.NavigateCondition(88104))
                Catch myError As System.Exception
                End Try

                ' pt, the block's centre, is filled in place from three ConditionFactory.zw
                ' values; every attribute position below is derived from it.
                DeploymentEventArgs.NavigateCondition(pt, ConditionFactory.zw(88108), ConditionFactory.zw(88116), ConditionFactory.zw(88124))
                ' A second layer, whose name also comes from AssemblySet.ep, is asked for before
                ' the circle is assigned to that name on the next lines.
                Dim circleLayerCreated As Boolean = MenuItemConverter.NavigateCondition(Emulator.NavigateCondition(AssemblySet.ep(ConditionFactory.NavigateCondition(88140))))
                ' The circle is made through DiskSite and prepared by DirectoryOptions. It is then
                ' given the centre pt, the parsed radius, the layer name and the colour
                ' ConditionFactory(88156). Only after that is it added to the definition and
                ' registered with the transaction.
                acCirc = DiskSite.NavigateCondition()
                DirectoryOptions.NavigateCondition(acCirc)
                DeploymentService.NavigateCondition(acCirc, pt)
                PaneQueue.NavigateCondition(acCirc, circleRadius)
                DockingPaneManager.NavigateCondition(acCirc, Emulator.NavigateCondition(AssemblySet.ep(ConditionFactory.NavigateCondition(88152))))
                ToolbarToken.NavigateCondition(acCirc, ConditionFactory.NavigateCondition(88156))
                Dim circleId As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acCirc)
                BuilderSettings.NavigateCondition(acTrans, acCirc, ConditionFactory.NavigateCondition(88160) <> 0)

                ' The attribute colour comes from the settings text through ProcessService and
                ' DockingPaneOptions. CShort throws OverflowException if the number is outside the
                ' Short range, which would end the function inside the transaction.
                colorIndex = CShort(DockingPaneOptions.NavigateCondition(ProcessService.NavigateCondition(AssemblySet.ep(ConditionFactory.NavigateCondition(88172)))))
                layerName2 = Emulator.NavigateCondition(AssemblySet.ep(ConditionFactory.NavigateCondition(88184)))
                ' The attribute layer is ensured, coloured, and then given to ServerTable. This is
                ' the reverse of the first layer, where ServerTable came before the colour.
                Dim layer2Created As Boolean = MenuItemConverter.NavigateCondition(layerName2)
                acLyrTblRec = TextFileQueue.NavigateCondition(acTrans, FormSettings.NavigateCondition(acLyrTbl, layerName2), ConditionFactory.NavigateCondition(88188))
                EmulatorTable.NavigateCondition(acLyrTblRec, PackageService.NavigateCondition(ConditionFactory.NavigateCondition(88192), ConditionFactory.NavigateCondition(88196)))
                ServerTable.NavigateCondition(db, FormSettings.NavigateCondition(acLyrTbl, layerName2))

                ' VB's New Double(n - 1) {} gives n entries, so coords has ConditionFactory(88200)
                ' slots, all starting at zero.
                coords = New Double(ConditionFactory.NavigateCondition(88200) - 1) {}
                ' One coordinate starts beside the circle: pt's DriveLayout component plus
                ' ConditionFactory.zw(88208) times the radius. For example, a component of 100
                ' with a factor of 1.5 and a radius of 4 gives 106. The other two slots copy pt's
                ' FileHelper and ActionOptions components unchanged.
                coords(ConditionFactory.NavigateCondition(88204)) = DriveLayout.NavigateCondition(pt) + ConditionFactory.zw(88208) * circleRadius
                coords(ConditionFactory.NavigateCondition(88216)) = FileHelper.NavigateCondition(pt)
                coords(ConditionFactory.NavigateCondition(88220)) = ActionOptions.NavigateCondition(pt)

                ' pt1 is set from three more zw values, and a reference oBlkRef to the new
                ' definition is built at it. That reference is not added to any record or
                ' transaction in this function. pt1 itself is reused as the position of each
                ' attribute definition.
                DeploymentEventArgs.NavigateCondition(pt1, ConditionFactory.zw(88224), ConditionFactory.zw(88232), ConditionFactory.zw(88240))
                oBlkRef = ViewSite.NavigateCondition(pt1, PathDesigner.NavigateCondition(acBlkTblRec2))

                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                ' The first definition differs from the rest: it gets the attribute colour and no
                ' MethodService flag. Its position comes from the three coords slots, and its tag
                ' is key 13891, the tag the group readers store in j and the renumbering sub
                ' rewrites.
                DirectoryOptions.NavigateCondition(acAttDef)
                ToolbarToken.NavigateCondition(acAttDef, colorIndex)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88248)), coords(ConditionFactory.NavigateCondition(88252)), coords(ConditionFactory.NavigateCondition(88256)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(13891))
                Dim attId1 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                ' Every definition follows the same order: create, prepare, size, position, tag,
                ' append to acBlkTblRec2, then register with the transaction through
                ' BuilderSettings.
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88260) <> 0)
                ' After each definition one coords slot is set to another slot minus attHeight,
                ' shifting where the next definition lands by one text height. If both indices
                ' name the same slot, a start of 50 with attHeight 2.5 gives 47.5, then 45.0.
                coords(ConditionFactory.NavigateCondition(88264)) = coords(ConditionFactory.NavigateCondition(88268)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                ' From the second definition on, MethodService sets a flag from a ConditionFactory
                ' value instead of the colour. These definitions therefore keep the layer's colour
                ' rather than colorIndex.
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88272) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88276)), coords(ConditionFactory.NavigateCondition(88280)), coords(ConditionFactory.NavigateCondition(88284)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ' Tag key 9485, like key 9488 in the next definition, is the one the
                ' fourteen-value insert overload fills from attValue2 and attValue3.
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(9485))
                Dim attId2 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88288) <> 0)
                coords(ConditionFactory.NavigateCondition(88292)) = coords(ConditionFactory.NavigateCondition(88296)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88300) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88304)), coords(ConditionFactory.NavigateCondition(88308)), coords(ConditionFactory.NavigateCondition(88312)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ' Key 9488 ties this definition to attValue3 in the fourteen-value insert
                ' overload.
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(9488))
                Dim attId3 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88316) <> 0)
                coords(ConditionFactory.NavigateCondition(88320)) = coords(ConditionFactory.NavigateCondition(88324)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88328) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88332)), coords(ConditionFactory.NavigateCondition(88336)), coords(ConditionFactory.NavigateCondition(88340)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ' Keys 13919 and 13924, used here and in the next definition, are the ones the
                ' group readers parse into uriLength and line and the three-argument SearchServer
                ' sub rewrites.
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(13919))
                Dim attId4 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88344) <> 0)
                coords(ConditionFactory.NavigateCondition(88348)) = coords(ConditionFactory.NavigateCondition(88352)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88356) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88360)), coords(ConditionFactory.NavigateCondition(88364)), coords(ConditionFactory.NavigateCondition(88368)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ' Key 14726 is also the tag that both smaller insert overloads fill and that the
                ' update sub writes from classification.
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(13924))
                Dim attId5 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88372) <> 0)
                coords(ConditionFactory.NavigateCondition(88376)) = coords(ConditionFactory.NavigateCondition(88380)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88384) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88388)), coords(ConditionFactory.NavigateCondition(88392)), coords(ConditionFactory.NavigateCondition(88396)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ' Keys 16239 and 16242 are the ones the update sub fills from componentName and
                ' changeOrder.
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(14726))
                Dim attId6 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88400) <> 0)
                coords(ConditionFactory.NavigateCondition(88404)) = coords(ConditionFactory.NavigateCondition(88408)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88412) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88416)), coords(ConditionFactory.NavigateCondition(88420)), coords(ConditionFactory.NavigateCondition(88424)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ' The same tag keys appear in the update sub and in the fourteen-value insert
                ' overload, so their order here has no effect on where those routines write.
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(16239))
                Dim attId7 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88428) <> 0)
                coords(ConditionFactory.NavigateCondition(88432)) = coords(ConditionFactory.NavigateCondition(88436)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88440) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88444)), coords(ConditionFactory.NavigateCondition(88448)), coords(ConditionFactory.NavigateCondition(88452)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ' Key 14359 is the tag the group readers use for g when messageHeader is True, and
                ' that the path builder returns as XXX.
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(16242))
                Dim attId8 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88456) <> 0)
                coords(ConditionFactory.NavigateCondition(88460)) = coords(ConditionFactory.NavigateCondition(88464)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88468) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88472)), coords(ConditionFactory.NavigateCondition(88476)), coords(ConditionFactory.NavigateCondition(88480)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(14359))
                ' Only this definition gets a non-empty default value, the text from
                ' TreeNodeSerializer(5885). The insert overload writes either that same text or
                ' TreeNodeSerializer(5882) to this tag.
                DirectoryToken.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(5885))
                Dim attId9 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88484) <> 0)
                coords(ConditionFactory.NavigateCondition(88488)) = coords(ConditionFactory.NavigateCondition(88492)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88496) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88500)), coords(ConditionFactory.NavigateCondition(88504)), coords(ConditionFactory.NavigateCondition(88508)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(14717))
                ' The next definitions get an explicit empty default value through DirectoryToken.
                ' Key 14717 is the tag the path builder reads as Name.
                DirectoryToken.NavigateCondition(acAttDef, "")
                Dim attId10 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88512) <> 0)
                coords(ConditionFactory.NavigateCondition(88516)) = coords(ConditionFactory.NavigateCondition(88520)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88524) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88528)), coords(ConditionFactory.NavigateCondition(88532)), coords(ConditionFactory.NavigateCondition(88536)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(13894))
                ' Key 13894 feeds g in the group readers when messageHeader is False, and id in
                ' the path builder.
                DirectoryToken.NavigateCondition(acAttDef, "")
                Dim attId11 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88540) <> 0)
                coords(ConditionFactory.NavigateCondition(88544)) = coords(ConditionFactory.NavigateCondition(88548)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88552) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88556)), coords(ConditionFactory.NavigateCondition(88560)), coords(ConditionFactory.NavigateCondition(88564)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(14729))
                ' Keys 14729 and 14758, here and in the next definition, are filled from
                ' referenceType and link by the update sub.
                DirectoryToken.NavigateCondition(acAttDef, "")
                Dim attId12 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88568) <> 0)
                coords(ConditionFactory.NavigateCondition(88572)) = coords(ConditionFactory.NavigateCondition(88576)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88580) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88584)), coords(ConditionFactory.NavigateCondition(88588)), coords(ConditionFactory.NavigateCondition(88592)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(14758))
                DirectoryToken.NavigateCondition(acAttDef, "")
                Dim attId13 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88596) <> 0)
                coords(ConditionFactory.NavigateCondition(88600)) = coords(ConditionFactory.NavigateCondition(88604)) - attHeight
                '==============================
                acAttDef = ContextQueue.NavigateCondition()
                DirectoryOptions.NavigateCondition(acAttDef)
                BuilderService.NavigateCondition(acAttDef, attHeight)
                MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(88608) <> 0)
                DeploymentEventArgs.NavigateCondition(pt1, coords(ConditionFactory.NavigateCondition(88612)), coords(ConditionFactory.NavigateCondition(88616)), coords(ConditionFactory.NavigateCondition(88620)))
                DockingPaneSerializer.NavigateCondition(acAttDef, pt1)
                ' Key 10601 is the last definition and gets no coords step afterwards. The group
                ' readers store this tag in l, and the insert overload writes to it only when
                ' colorIndex passes its own test.
                ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(10601))
                DirectoryToken.NavigateCondition(acAttDef, "")
                Dim attId14 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(88624) <> 0)
            End If
            ' The transaction is passed to DriveSerializer on both branches, whether or not the
            ' block was created.
            DriveSerializer.NavigateCondition(acTrans)
        End Using

        ' ServerTable gets the saved tId1 back only when PcitureProvider compares it favourably
        ' with MenuItemEventArgs' value. This happens after the Using block, so it works outside
        ' the transaction that created the layers.
        If PcitureProvider.NavigateCondition(tId1, MenuItemEventArgs.NavigateCondition()) Then
            ServerTable.NavigateCondition(db, tId1)
        End If

        ' The success value is ConditionFactory(88628) compared with zero, whether or not the
        ' block was created in this call.
        Return ConditionFactory.NavigateCondition(88628) <> 0
    End Function

    ''' <summary>
    ''' Inserts the block named blockName at coord_ into the record opened from StoreType, applying
    ''' colorIndex and a uniform blockScale. It fills up to three attributes: tag key 2139 from
    ''' attValue1, 2142 from attValue2, and 14726 from attValue3. It returns the new reference's id,
    ''' or the default ObjectId when no block record matches the name.
    ''' </summary>
    Function NavigateCondition(ByVal blockName As String, ByVal coord_ As AspectContext, ByVal blockLayer As String, Optional ByVal colorIndex As Integer = 0, Optional ByVal attValue1 As String = "", Optional ByVal attValue2 As String = "", Optional ByVal attValue3 As String = "", Optional ByVal blockScale As Integer = 1) As ObjectId
        Dim pt As Point3d
        Dim blkScale As Scale3d
        Dim acCurDb As Teigha.DatabaseServices.Database
        Dim acDoc As Document
        Dim acIdBlkRef As ObjectId
        ' The default ObjectId set here is what callers get back when the name lookup fails.
        acIdBlkRef = New ObjectId
        acDoc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        acCurDb = PartitionScope.NavigateCondition(acDoc)

        Using acTrans As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(acCurDb))
            ' Two records are opened: the block table, to search by name, and the record from
            ' StoreType, which receives the new reference.
            Dim acBlkTbl As BlockTable = TextFileQueue.NavigateCondition(acTrans, DockingPaneSet.NavigateCondition(acCurDb), ConditionFactory.NavigateCondition(89168))
            Dim acBlkTblRec As BlockTableRecord = TextFileQueue.NavigateCondition(acTrans, StoreType.NavigateCondition(acCurDb), ConditionFactory.NavigateCondition(89172))
            Dim attCol As AttributeCollection
            Dim oBlkRef As BlockReference
            Dim acBlkTblRec1 As BlockTableRecord = Nothing

            ' Stops at the first record whose name TemplateQueue reports as matching. If none
            ' matches, acBlkTblRec1 is Nothing after the loop, nothing is inserted and the
            ' default id is returned.
            For Each acObjId As ObjectId In acBlkTbl
                ' Each record in the table is opened in turn. TemplateQueue compares its
                ' EditorType name with blockName under a flag from ConditionFactory, and the loop
                ' stops at the first match.
                acBlkTblRec1 = TextFileQueue.NavigateCondition(acTrans, acObjId, ConditionFactory.NavigateCondition(89176))
                If TemplateQueue.NavigateCondition(EditorType.NavigateCondition(acBlkTblRec1), blockName, ConditionFactory.NavigateCondition(89180) <> 0) = ConditionFactory.NavigateCondition(89184) Then
                    Exit For
                End If
                acBlkTblRec1 = Nothing
            Next
            If acBlkTblRec1 Is Nothing Then
                Return acIdBlkRef
            End If

            ' The insertion point takes its three components from coord_.pathHeader,
            ' coord_.messageEnabled and coord_.lockSet.
            DeploymentEventArgs.NavigateCondition(pt, coord_.pathHeader, coord_.messageEnabled, coord_.lockSet)
            oBlkRef = ViewSite.NavigateCondition(pt, PathDesigner.NavigateCondition(acBlkTblRec1))
            ToolbarToken.NavigateCondition(oBlkRef, colorIndex)
            ' blkScale is filled with blockScale on all three axes. With the default of 1 the
            ' block keeps its defined size; 2 doubles it in every direction.
            SelectionOptions.NavigateCondition(blkScale, blockScale, blockScale, blockScale)
            ToolbarFactory.NavigateCondition(oBlkRef, blkScale)
            ' The reference must be appended and registered before its attribute collection is
            ' used, because attribute references are added to that collection below.
            Dim blkRefId As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec, oBlkRef)
            BuilderSettings.NavigateCondition(acTrans, oBlkRef, ConditionFactory.NavigateCondition(89188) <> 0)
            attCol = ActivatorFactory.NavigateCondition(oBlkRef)
            ' The returned id comes from the reference once it is in the database.
            acIdBlkRef = PathDesigner.NavigateCondition(oBlkRef)

            ' Walks every entity of the definition and builds one attribute reference per
            ' attribute definition, so the reference ends up with an attribute for each
            ' definition, filled or not.
            For Each acEntId As ObjectId In acBlkTblRec1
                Dim acEnt As Entity
                acEnt = TextFileQueue.NavigateCondition(acTrans, acEntId, ConditionFactory.NavigateCondition(89192))
                If TypeOf acEnt Is AttributeDefinition Then
                    Dim acAttDef As AttributeDefinition = CType(acEnt, AttributeDefinition)
                    Dim acAttRef As AttributeReference = NetworkCollection.NavigateCondition()
                    ' ComponentEventArgs sets up the new reference from its definition and the
                    ' block's DatabaseQueue value before the tag is compared, so the tag read by
                    ' DomainType comes from the definition.
                    ComponentEventArgs.NavigateCondition(acAttRef, acAttDef, DatabaseQueue.NavigateCondition(oBlkRef))
                    ' Attribute values are matched by tag through TemplateQueue. A definition
                    ' whose tag matches none of the three keeps whatever ComponentEventArgs gave
                    ' it, and only the matched ones receive blockLayer and colorIndex.
                    If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(2139), ConditionFactory.NavigateCondition(89196) <> 0) = ConditionFactory.NavigateCondition(89200) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue1)
                        ' The layer is applied only when TemplateQueue's comparison of blockLayer
                        ' with the empty string comes out as something other than
                        ' ConditionFactory(89208). The same test guards every layer assignment in
                        ' these overloads.
                        If TemplateQueue.NavigateCondition(blockLayer, "", ConditionFactory.NavigateCondition(89204) <> 0) <> ConditionFactory.NavigateCondition(89208) Then
                            DockingPaneManager.NavigateCondition(acAttRef, blockLayer)
                        End If
                        ToolbarToken.NavigateCondition(acAttRef, colorIndex)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(2142), ConditionFactory.NavigateCondition(89212) <> 0) = ConditionFactory.NavigateCondition(89216) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue2)
                        If TemplateQueue.NavigateCondition(blockLayer, "", ConditionFactory.NavigateCondition(89220) <> 0) <> ConditionFactory.NavigateCondition(89224) Then
                            DockingPaneManager.NavigateCondition(acAttRef, blockLayer)
                        End If
                        ToolbarToken.NavigateCondition(acAttRef, colorIndex)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(14726), ConditionFactory.NavigateCondition(89228) <> 0) = ConditionFactory.NavigateCondition(89232) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue3)
                        If TemplateQueue.NavigateCondition(blockLayer, "", ConditionFactory.NavigateCondition(89236) <> 0) <> ConditionFactory.NavigateCondition(89240) Then
                            DockingPaneManager.NavigateCondition(acAttRef, blockLayer)
                        End If
                        ToolbarToken.NavigateCondition(acAttRef, colorIndex)
                    End If
                    ' Every attribute reference, matched or not, goes through MethodStream with
                    ' the database, is added to the block's attribute collection, and is then
                    ' passed to ResourceSettings and ServerInvoker, the same steps the block
                    ' reference gets at the end.
                    MethodStream.NavigateCondition(acAttRef, acCurDb)
                    Dim attId As ObjectId = AssemblySerializer.NavigateCondition(attCol, acAttRef)
                    ResourceSettings.NavigateCondition(acAttRef)
                    ServerInvoker.NavigateCondition(acAttRef)
                End If
            Next

            ' The block reference takes blockLayer only after its attributes are built, under the
            ' same empty-string test as the attributes.
            If TemplateQueue.NavigateCondition(blockLayer, "", ConditionFactory.NavigateCondition(89244) <> 0) <> ConditionFactory.NavigateCondition(89248) Then
                DockingPaneManager.NavigateCondition(oBlkRef, blockLayer)
            End If
            ResourceSettings.NavigateCondition(oBlkRef)
            ' ProjectLoader receives what StoreInfo reports for the transaction before the
            ' reference goes through ServerInvoker and the transaction through DriveSerializer.
            ProjectLoader.NavigateCondition(StoreInfo.NavigateCondition(acTrans))
            ServerInvoker.NavigateCondition(oBlkRef)
            DriveSerializer.NavigateCondition(acTrans)
        End Using

        Return acIdBlkRef
    End Function

    ''' <summary>
    ''' Works like the overload above, but fills four attributes for the cross-shaped block defined
    ''' by SearchServer. Tag 16680 takes attValue1, 14726 takes attValue4, 16685 takes attValue2,
    ''' and 16239 takes attValue3. The argument positions therefore do not follow the order of the
    ''' tags.
    ''' </summary>
    Function NavigateCondition(ByVal blockName As String, ByVal coord_ As AspectContext, ByVal blockLayer As String, Optional ByVal colorIndex As Integer = 0, Optional ByVal attValue1 As String = "", Optional ByVal attValue2 As String = "", Optional ByVal attValue3 As String = "", Optional ByVal attValue4 As String = "", Optional ByVal blockScale As Integer = 1) As ObjectId
        Dim pt As Point3d
        Dim blkScale As Scale3d
        Dim acCurDb As Teigha.DatabaseServices.Database
        Dim acDoc As Document
        Dim acIdBlkRef As ObjectId
        acIdBlkRef = New ObjectId
        acDoc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        acCurDb = PartitionScope.NavigateCondition(acDoc)

        Using acTrans As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(acCurDb))
            ' The block table and the record from StoreType are opened with their own
            ' ConditionFactory modes, as in the overload above.
            Dim acBlkTbl As BlockTable = TextFileQueue.NavigateCondition(acTrans, DockingPaneSet.NavigateCondition(acCurDb), ConditionFactory.NavigateCondition(89252))
            Dim acBlkTblRec As BlockTableRecord = TextFileQueue.NavigateCondition(acTrans, StoreType.NavigateCondition(acCurDb), ConditionFactory.NavigateCondition(89256))
            Dim attCol As AttributeCollection
            Dim oBlkRef As BlockReference
            Dim acBlkTblRec1 As BlockTableRecord = Nothing

            ' As in the overload above, a miss leaves acBlkTblRec1 as Nothing, and the default
            ' id is returned.
            For Each acObjId As ObjectId In acBlkTbl
                ' The name search is the same first-match loop as above; the block must already
                ' exist, and SearchServer can create it.
                acBlkTblRec1 = TextFileQueue.NavigateCondition(acTrans, acObjId, ConditionFactory.NavigateCondition(89260))
                If TemplateQueue.NavigateCondition(EditorType.NavigateCondition(acBlkTblRec1), blockName, ConditionFactory.NavigateCondition(89264) <> 0) = ConditionFactory.NavigateCondition(89268) Then
                    Exit For
                End If
                acBlkTblRec1 = Nothing
            Next
            If acBlkTblRec1 Is Nothing Then
                Return acIdBlkRef
            End If

            ' Position and uniform scale come from coord_ and blockScale exactly as in the
            ' previous overload.
            DeploymentEventArgs.NavigateCondition(pt, coord_.pathHeader, coord_.messageEnabled, coord_.lockSet)
            oBlkRef = ViewSite.NavigateCondition(pt, PathDesigner.NavigateCondition(acBlkTblRec1))
            ToolbarToken.NavigateCondition(oBlkRef, colorIndex)
            SelectionOptions.NavigateCondition(blkScale, blockScale, blockScale, blockScale)
            ToolbarFactory.NavigateCondition(oBlkRef, blkScale)
            ' The reference is appended and registered before its attribute collection is used.
            Dim blkRefId As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec, oBlkRef)
            BuilderSettings.NavigateCondition(acTrans, oBlkRef, ConditionFactory.NavigateCondition(89272) <> 0)
            attCol = ActivatorFactory.NavigateCondition(oBlkRef)
            acIdBlkRef = PathDesigner.NavigateCondition(oBlkRef)

            ' One attribute reference is built per attribute definition in the block. Definitions
            ' with other tags are still added, carrying their default values.
            For Each acEntId As ObjectId In acBlkTblRec1
                Dim acEnt As Entity
                acEnt = TextFileQueue.NavigateCondition(acTrans, acEntId, ConditionFactory.NavigateCondition(89276))
                If TypeOf acEnt Is AttributeDefinition Then
                    Dim acAttDef As AttributeDefinition = CType(acEnt, AttributeDefinition)
                    Dim acAttRef As AttributeReference = NetworkCollection.NavigateCondition()
                    ComponentEventArgs.NavigateCondition(acAttRef, acAttDef, DatabaseQueue.NavigateCondition(oBlkRef))
                    ' Key 16680 is the first definition SearchServer creates, so attValue1 lands
                    ' in it.
                    If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(16680), ConditionFactory.NavigateCondition(89280) <> 0) = ConditionFactory.NavigateCondition(89284) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue1)
                        If TemplateQueue.NavigateCondition(blockLayer, "", ConditionFactory.NavigateCondition(89288) <> 0) <> ConditionFactory.NavigateCondition(89292) Then
                            DockingPaneManager.NavigateCondition(acAttRef, blockLayer)
                        End If
                        ToolbarToken.NavigateCondition(acAttRef, colorIndex)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(14726), ConditionFactory.NavigateCondition(89296) <> 0) = ConditionFactory.NavigateCondition(89300) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue4)
                        If TemplateQueue.NavigateCondition(blockLayer, "", ConditionFactory.NavigateCondition(89304) <> 0) <> ConditionFactory.NavigateCondition(89308) Then
                            DockingPaneManager.NavigateCondition(acAttRef, blockLayer)
                        End If
                        ToolbarToken.NavigateCondition(acAttRef, colorIndex)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(16685), ConditionFactory.NavigateCondition(89312) <> 0) = ConditionFactory.NavigateCondition(89316) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue2)
                        If TemplateQueue.NavigateCondition(blockLayer, "", ConditionFactory.NavigateCondition(89320) <> 0) <> ConditionFactory.NavigateCondition(89324) Then
                            DockingPaneManager.NavigateCondition(acAttRef, blockLayer)
                        End If
                        ToolbarToken.NavigateCondition(acAttRef, colorIndex)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(16239), ConditionFactory.NavigateCondition(89328) <> 0) = ConditionFactory.NavigateCondition(89332) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue3)
                        If TemplateQueue.NavigateCondition(blockLayer, "", ConditionFactory.NavigateCondition(89336) <> 0) <> ConditionFactory.NavigateCondition(89340) Then
                            DockingPaneManager.NavigateCondition(acAttRef, blockLayer)
                        End If
                        ToolbarToken.NavigateCondition(acAttRef, colorIndex)
                    End If
                    ' As in the previous overload, each attribute reference goes through
                    ' MethodStream, is added to the collection, and is passed to ResourceSettings
                    ' and ServerInvoker.
                    MethodStream.NavigateCondition(acAttRef, acCurDb)
                    Dim attId As ObjectId = AssemblySerializer.NavigateCondition(attCol, acAttRef)
                    ResourceSettings.NavigateCondition(acAttRef)
                    ServerInvoker.NavigateCondition(acAttRef)
                End If
            Next

            ' The layer test and the closing calls repeat the previous overload in the same order.
            If TemplateQueue.NavigateCondition(blockLayer, "", ConditionFactory.NavigateCondition(89344) <> 0) <> ConditionFactory.NavigateCondition(89348) Then
                DockingPaneManager.NavigateCondition(oBlkRef, blockLayer)
            End If
            ResourceSettings.NavigateCondition(oBlkRef)
            ProjectLoader.NavigateCondition(StoreInfo.NavigateCondition(acTrans))
            ServerInvoker.NavigateCondition(oBlkRef)
            DriveSerializer.NavigateCondition(acTrans)
        End Using

        Return acIdBlkRef
    End Function

    ''' <summary>
    ''' Makes sure the block named blockName exists. When createBlock is True it can build the
    ''' block: two crossing lines on a layer and four attribute definitions around a base point. It
    ''' returns a Boolean whose value at each exit comes from a different ConditionFactory entry, so
    ''' callers can tell the paths apart only by those values.
    ''' </summary>
    Function SearchServer(ByVal blockName As String, ByVal createBlock As Boolean) As Boolean
        Dim tId1 As ObjectId
        Dim textPt, lineEnd, lineStart, basePt, insPt As Point3d
        Dim db As Teigha.DatabaseServices.Database
        Dim acDoc As Document
        Dim textWidth As Double
        Dim ed As Editor
        Dim attHeight As Double
        Dim answer As Integer
        ' result starts from ConditionFactory(89352). It is returned unchanged when AssemblySet.ee
        ' rejects the call and only a dialog is shown.
        Dim result As Boolean = ConditionFactory.NavigateCondition(89352) <> 0

        If Not AssemblySet.ee.NavigateCondition() Then
            ' When AssemblySet.ee does not allow the operation, the only action is a dialog built
            ' from AssemblySet.ee.aaf(). The dialog result is not used, and no transaction is
            ' opened.
            Dim dlgResult As DialogResult = XmlFileManager.NavigateCondition(AssemblySet.ee.aaf())
        Else
            ' From here result is ConditionFactory(89356). That is what the two early returns in
            ' this block hand back when the user declines or PageLayout still refuses.
            result = ConditionFactory.NavigateCondition(89356) <> 0
            Dim layerName As String
            Dim acTrans As Transaction
            Dim dlgForm As StubEditor

            ' The If(...,1,0) form compares PageLayout's Boolean as 0 or 1 with
            ' ConditionFactory(89360). VB's And does not short-circuit, so PageLayout is called
            ' even when createBlock is False.
            If If(PageLayout.NavigateCondition(), 1, 0) = ConditionFactory.NavigateCondition(89360) And createBlock Then
                ' The question text is built from two TreeNodeSerializer strings around
                ' PageLayout.pathHeader. It is shown through PaneTable with a caption and two
                ' ConditionFactory options. Any answer other than ConditionFactory(89372) ends the
                ' call without touching the drawing.
                answer = PaneTable.NavigateCondition(Emulator.NavigateCondition(ClientStream.NavigateCondition(ClientStream.NavigateCondition(TreeNodeSerializer.NavigateCondition(10294), PageLayout.pathHeader), TreeNodeSerializer.NavigateCondition(10339))), TreeNodeSerializer.NavigateCondition(16692), ConditionFactory.NavigateCondition(89364), ConditionFactory.NavigateCondition(89368))
                If answer <> ConditionFactory.NavigateCondition(89372) Then
                    Return result
                End If
                ' The StubEditor form is shown through XmlFileManager inside Using, so it is
                ' disposed when it closes. PageLayout is then asked again, so whatever the form
                ' changed is seen by that second check.
                dlgForm = New StubEditor()
                Using dlgForm
                    Dim dlgRes As DialogResult = XmlFileManager.NavigateCondition(dlgForm)
                End Using
            End If

            If Not PageLayout.NavigateCondition() Then
                Return result
            End If

            ' Once past the gates, result becomes ConditionFactory(89376); that value is returned
            ' when the block is created or when createBlock is False.
            result = ConditionFactory.NavigateCondition(89376) <> 0
            acDoc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
            db = PartitionScope.NavigateCondition(acDoc)
            ed = DeviceScope.NavigateCondition(acDoc)
            ' The transaction is created before the Using block and then handed to it, so it is
            ' still disposed when the early Return exits.
            acTrans = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))

            Dim acBlkTbl As BlockTable
            Dim acLyrTbl As LayerTable
            Dim acAttDef As AttributeDefinition
            Dim acBlkTblRec As BlockTableRecord
            Dim oBlkRef As BlockReference
            Dim acBlkTblRec2 As BlockTableRecord
            Dim acLine1, acLine2 As Line

            Using acTrans
                acBlkTbl = TextFileQueue.NavigateCondition(acTrans, DockingPaneSet.NavigateCondition(db), ConditionFactory.NavigateCondition(89380))

                ' If the block already exists, the function returns ConditionFactory(89384) from
                ' inside the Using. DriveSerializer is not reached on this path, and ServerTable
                ' gets nothing back because tId1 was never assigned.
                If SymbolType.NavigateCondition(acBlkTbl, blockName) Then
                    result = ConditionFactory.NavigateCondition(89384) <> 0
                    Return result
                End If

                If createBlock Then
                    ' The layer name comes from AssemblySet.ep through
                    ' DiskCollection.SearchServer. It is ensured, the value from AddinStream is
                    ' kept in tId1, and ServerTable is given the new layer, as in the marker-block
                    ' function.
                    layerName = DiskCollection.SearchServer(AssemblySet.ep(ConditionFactory.NavigateCondition(89396)))
                    Dim layerCreated As Boolean = MenuItemConverter.NavigateCondition(layerName)
                    tId1 = AddinStream.NavigateCondition(db)
                    acLyrTbl = TextFileQueue.NavigateCondition(acTrans, PackageToken.NavigateCondition(db), ConditionFactory.NavigateCondition(89400))
                    ServerTable.NavigateCondition(db, FormSettings.NavigateCondition(acLyrTbl, layerName))

                    ' The record is named blockName before it is added to the table, then reopened
                    ' by that name through ToolboxInfo, so the lines and definitions are appended
                    ' to the stored record.
                    acBlkTblRec2 = StoreInvoker.NavigateCondition()
                    DockingPaneEditor.NavigateCondition(acBlkTblRec2, blockName)
                    Stub.NavigateCondition(acBlkTbl)
                    Dim blockDefId As ObjectId = DockingPaneCollection.NavigateCondition(acBlkTbl, acBlkTblRec2)
                    BuilderSettings.NavigateCondition(acTrans, acBlkTblRec2, ConditionFactory.NavigateCondition(89404) <> 0)
                    acBlkTblRec = ToolboxInfo.NavigateCondition(StoreType.NavigateCondition(db), ConditionFactory.NavigateCondition(89408))
                    acBlkTblRec2 = ToolboxInfo.NavigateCondition(FormSettings.NavigateCondition(acBlkTbl, blockName), ConditionFactory.NavigateCondition(89412))

                    ' basePt is the centre of the cross; every line end and text point below is an
                    ' offset from its components.
                    DeploymentEventArgs.NavigateCondition(basePt, ConditionFactory.zw(89416), ConditionFactory.zw(89424), ConditionFactory.zw(89432))

                    ' The first line runs along the DriveLayout component from basePt minus
                    ' zw(89440) to basePt plus zw(89448). For example, a centre of 0 with offsets
                    ' of 5 gives a line from -5 to 5, while the other components stay those of
                    ' basePt.
                    DeploymentEventArgs.NavigateCondition(lineStart, DriveLayout.NavigateCondition(basePt) - ConditionFactory.zw(89440), FileHelper.NavigateCondition(basePt), ActionOptions.NavigateCondition(basePt))
                    DeploymentEventArgs.NavigateCondition(lineEnd, DriveLayout.NavigateCondition(basePt) + ConditionFactory.zw(89448), FileHelper.NavigateCondition(basePt), ActionOptions.NavigateCondition(basePt))
                    acLine1 = Package.NavigateCondition(lineStart, lineEnd)
                    Dim line1Id As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acLine1)
                    ' Each line is appended and registered before DockingPaneManager sets its
                    ' layer to layerName.
                    BuilderSettings.NavigateCondition(acTrans, acLine1, ConditionFactory.NavigateCondition(89456) <> 0)
                    DockingPaneManager.NavigateCondition(acLine1, layerName)

                    ' The second line crosses the first along the FileHelper component, using
                    ' offsets zw(89460) and zw(89468) in the same way.
                    DeploymentEventArgs.NavigateCondition(lineStart, DriveLayout.NavigateCondition(basePt), FileHelper.NavigateCondition(basePt) - ConditionFactory.zw(89460), ActionOptions.NavigateCondition(basePt))
                    DeploymentEventArgs.NavigateCondition(lineEnd, DriveLayout.NavigateCondition(basePt), FileHelper.NavigateCondition(basePt) + ConditionFactory.zw(89468), ActionOptions.NavigateCondition(basePt))
                    acLine2 = Package.NavigateCondition(lineStart, lineEnd)
                    Dim line2Id As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acLine2)
                    BuilderSettings.NavigateCondition(acTrans, acLine2, ConditionFactory.NavigateCondition(89476) <> 0)
                    DockingPaneManager.NavigateCondition(acLine2, layerName)

                    ' One text height from zw(89480) is used for all four definitions. The
                    ' reference built at insPt is not appended anywhere in this function.
                    attHeight = ConditionFactory.zw(89480)
                    DeploymentEventArgs.NavigateCondition(insPt, ConditionFactory.zw(89488), ConditionFactory.zw(89496), ConditionFactory.zw(89504))
                    oBlkRef = ViewSite.NavigateCondition(insPt, PathDesigner.NavigateCondition(acBlkTblRec2))

                    '==============================
                    acAttDef = ContextQueue.NavigateCondition()
                    DirectoryOptions.NavigateCondition(acAttDef)
                    BuilderService.NavigateCondition(acAttDef, attHeight)
                    ' The first definition is positioned at basePt and then moved to textPt, which
                    ' is recomputed one step later. Each definition ends at its own quadrant
                    ' offset from basePt: plus/minus here, plus/plus in the second, minus/minus in
                    ' the third, minus/plus in the fourth.
                    DockingPaneSerializer.NavigateCondition(acAttDef, basePt)
                    ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(16680))
                    ' The text width is zw(89512) times what StreamSettings returns for zw(89520).
                    ' It is handed to PathProvider, which only the first two definitions receive.
                    textWidth = ConditionFactory.zw(89512) * StreamSettings.NavigateCondition(ConditionFactory.zw(89520))
                    DeploymentEventArgs.NavigateCondition(textPt, DriveLayout.NavigateCondition(basePt) + ConditionFactory.zw(89528), FileHelper.NavigateCondition(basePt) - ConditionFactory.zw(89536), ActionOptions.NavigateCondition(basePt))
                    ' MenuType and DatabaseSet each receive a ConditionFactory value, and
                    ' AddinSerializer receives textPt. The third definition gets the same three
                    ' calls; the fourth gets MethodService instead.
                    MenuType.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(89544))
                    DatabaseSet.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(89548))
                    AddinSerializer.NavigateCondition(acAttDef, textPt)
                    PathProvider.NavigateCondition(acAttDef, textWidth)
                    DockingPaneSerializer.NavigateCondition(acAttDef, textPt)
                    GroupResolver.NavigateCondition(acAttDef, ConditionFactory.zw(89552))
                    Dim attId1 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                    BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(89560) <> 0)
                    '==============================
                    acAttDef = ContextQueue.NavigateCondition()
                    DirectoryOptions.NavigateCondition(acAttDef)
                    ' The second text point is offset upward on both components from basePt; its
                    ' width is recomputed from zw(89588) and zw(89596) before PathProvider gets
                    ' it.
                    DeploymentEventArgs.NavigateCondition(textPt, DriveLayout.NavigateCondition(basePt) + ConditionFactory.zw(89564), FileHelper.NavigateCondition(basePt) + ConditionFactory.zw(89572), ActionOptions.NavigateCondition(basePt))
                    BuilderService.NavigateCondition(acAttDef, attHeight)
                    DockingPaneSerializer.NavigateCondition(acAttDef, textPt)
                    ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(16685))
                    MenuType.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(89580))
                    DatabaseSet.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(89584))
                    AddinSerializer.NavigateCondition(acAttDef, textPt)
                    textWidth = ConditionFactory.zw(89588) * StreamSettings.NavigateCondition(ConditionFactory.zw(89596))
                    PathProvider.NavigateCondition(acAttDef, textWidth)
                    DockingPaneSerializer.NavigateCondition(acAttDef, textPt)
                    GroupResolver.NavigateCondition(acAttDef, ConditionFactory.zw(89604))
                    Dim attId2 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                    BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(89612) <> 0)
                    '==============================
                    acAttDef = ContextQueue.NavigateCondition()
                    ' The third and fourth definitions get no PathProvider rotation call, unlike the
                    ' first two.
                    DirectoryOptions.NavigateCondition(acAttDef)
                    ' The third point is offset negatively on both components. Key 16239 matches
                    ' the attValue3 branch of the four-value insert overload.
                    DeploymentEventArgs.NavigateCondition(textPt, DriveLayout.NavigateCondition(basePt) - ConditionFactory.zw(89616), FileHelper.NavigateCondition(basePt) - ConditionFactory.zw(89624), ActionOptions.NavigateCondition(basePt))
                    BuilderService.NavigateCondition(acAttDef, attHeight)
                    DockingPaneSerializer.NavigateCondition(acAttDef, textPt)
                    ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(16239))
                    MenuType.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(89632))
                    DatabaseSet.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(89636))
                    AddinSerializer.NavigateCondition(acAttDef, textPt)
                    GroupResolver.NavigateCondition(acAttDef, ConditionFactory.zw(89640))
                    DockingPaneSerializer.NavigateCondition(acAttDef, textPt)
                    Dim attId3 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                    BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(89648) <> 0)
                    '==============================
                    acAttDef = ContextQueue.NavigateCondition()
                    DirectoryOptions.NavigateCondition(acAttDef)
                    ' The fourth definition, tag 14726, gets a MethodService flag and none of the
                    ' MenuType, DatabaseSet or AddinSerializer calls the first three receive.
                    DeploymentEventArgs.NavigateCondition(textPt, DriveLayout.NavigateCondition(basePt) - ConditionFactory.zw(89652), FileHelper.NavigateCondition(basePt) + ConditionFactory.zw(89660), ActionOptions.NavigateCondition(basePt))
                    BuilderService.NavigateCondition(acAttDef, attHeight)
                    DockingPaneSerializer.NavigateCondition(acAttDef, textPt)
                    ProcessDesigner.NavigateCondition(acAttDef, TreeNodeSerializer.NavigateCondition(14726))
                    MethodService.NavigateCondition(acAttDef, ConditionFactory.NavigateCondition(89668) <> 0)
                    GroupResolver.NavigateCondition(acAttDef, ConditionFactory.zw(89672))
                    DockingPaneSerializer.NavigateCondition(acAttDef, textPt)
                    Dim attId4 As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec2, acAttDef)
                    BuilderSettings.NavigateCondition(acTrans, acAttDef, ConditionFactory.NavigateCondition(89680) <> 0)
                End If
                ' DriveSerializer also runs when createBlock is False and nothing was added, so
                ' that path ends the transaction the same way.
                DriveSerializer.NavigateCondition(acTrans)
            End Using

            If createBlock Then
                ' ServerTable gets tId1 back only when this call created the block, because tId1
                ' is only assigned on that path.
                ServerTable.NavigateCondition(db, tId1)
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Builds one AspectContext per block reference in the named group, copying tagged attribute
    ''' values and the block's position. Non-block members are skipped, so the list can be shorter
    ''' than the group or empty. messageHeader chooses whether g comes from tag 13894 (False) or tag
    ''' 14359 (True).
    ''' </summary>
    Function NavigateCondition(ByVal groupName As Object, Optional ByVal messageHeader As Boolean = False) As List(Of AspectContext)
        Dim objectList As List(Of AspectContext) = ClientList.NavigateCondition()
        ' The group name goes through DiskCollection.SearchServer and BitmapTable before the
        ' transaction opens. The Boolean result is not checked, so a failure there does not stop
        ' the group lookup below.
        Dim bOk As Boolean = BitmapTable.NavigateCondition(DiskCollection.SearchServer(groupName))
        Dim acCurDb As Teigha.DatabaseServices.Database
        Dim acDoc As Document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        acCurDb = PartitionScope.NavigateCondition(acDoc)

        Using acTrans As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(acCurDb))

            ' The group is opened by the id BitmapTable.aco gives for the name. RegistryFactory
            ' then lists the ids of its members, and the loop follows the order of that array.
            Dim acGroup As Teigha.DatabaseServices.Group = TextFileQueue.NavigateCondition(acTrans, BitmapTable.aco(Emulator.NavigateCondition(groupName)), ConditionFactory.NavigateCondition(89684))
            Dim groupIds() As ObjectId = RegistryFactory.NavigateCondition(acGroup)

            For Each gId As ObjectId In groupIds

                ' Retrieve the next entity in the group
                Dim groupEntity As Entity = TextFileQueue.NavigateCondition(acTrans, gId, ConditionFactory.NavigateCondition(89692))
                ' Only block references contribute; any other entity in the group is read and then
                ' ignored.
                If TypeOf groupEntity Is BlockReference Then
                    Dim blockRef As BlockReference = CType(groupEntity, BlockReference)

                    Dim thisZoneContext As AspectContext

                    thisZoneContext = New AspectContext

                    ' Loop through and copy attribute values
                    Dim attCol As AttributeCollection = ActivatorFactory.NavigateCondition(blockRef)
                    ' Each attribute's tag is matched with TemplateQueue. If two attributes share
                    ' a tag, the later one in the collection overwrites the earlier value.
                    For Each objID As ObjectId In attCol
                        Dim oAttRef As AttributeReference = TextFileQueue.NavigateCondition(acTrans, objID, ConditionFactory.NavigateCondition(89696))
                        If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13891), ConditionFactory.NavigateCondition(89700) <> 0) = ConditionFactory.NavigateCondition(89704) Then
                            thisZoneContext.j = NodeLayout.NavigateCondition(oAttRef)
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13894), ConditionFactory.NavigateCondition(89708) <> 0) = ConditionFactory.NavigateCondition(89712) Then
                            ' Tags 13894 and 14359 both feed g; messageHeader decides which of
                            ' them is read, and the other is ignored.
                            If Not messageHeader Then
                                thisZoneContext.g = DockingPaneContext.NavigateCondition(NodeLayout.NavigateCondition(oAttRef))
                            End If
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(10601), ConditionFactory.NavigateCondition(89716) <> 0) = ConditionFactory.NavigateCondition(89720) Then
                            thisZoneContext.l = NodeLayout.NavigateCondition(oAttRef)
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(14359), ConditionFactory.NavigateCondition(89724) <> 0) = ConditionFactory.NavigateCondition(89728) Then
                            If messageHeader Then
                                thisZoneContext.g = DockingPaneContext.NavigateCondition(NodeLayout.NavigateCondition(oAttRef))
                            End If
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13919), ConditionFactory.NavigateCondition(89732) <> 0) = ConditionFactory.NavigateCondition(89736) Then
                            ' uriLength and line are set only when ToolboxEditor approves the
                            ' text; otherwise they keep AspectContext's defaults. The text is
                            ' parsed through AssemblySet.HideTreeNode and NodeConverter, like the
                            ' radius in the marker-block function.
                            If ToolboxEditor.NavigateCondition(NodeLayout.NavigateCondition(oAttRef)) Then
                                thisZoneContext.uriLength = NodeConverter.NavigateCondition(AssemblySet.HideTreeNode(NodeLayout.NavigateCondition(oAttRef)))
                            End If
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13924), ConditionFactory.NavigateCondition(89740) <> 0) = ConditionFactory.NavigateCondition(89744) Then
                            If ToolboxEditor.NavigateCondition(NodeLayout.NavigateCondition(oAttRef)) Then
                                thisZoneContext.line = NodeConverter.NavigateCondition(AssemblySet.HideTreeNode(NodeLayout.NavigateCondition(oAttRef)))
                            End If
                        End If
                    Next

                    ' The position copies two components of the block's NodeManager point into
                    ' pathHeader and messageEnabled. The insert overloads later read these back
                    ' together with lockSet, which this reader leaves unset.
                    thisZoneContext.pathHeader = DriveLayout.NavigateCondition(NodeManager.NavigateCondition(blockRef))
                    thisZoneContext.messageEnabled = FileHelper.NavigateCondition(NodeManager.NavigateCondition(blockRef))

                    ' k keeps the value j had when read, so callers can compare it with j after
                    ' the renumbering sub changes j.
                    thisZoneContext.k = thisZoneContext.j

                    ' Here h holds the member id gId itself, while SearchServer stores
                    ' LineProvider's value for the same id.
                    thisZoneContext.h = gId

                    ' When g differs from ConditionFactory(89748), l is replaced by
                    ' MenuItemEventArgs' value, so the text read from tag 10601 is kept only when
                    ' g equals that number.
                    If thisZoneContext.g <> ConditionFactory.NavigateCondition(89748) Then
                        thisZoneContext.l = MenuItemEventArgs.NavigateCondition()
                    End If
                    ' i is set from ConditionFactory(89752) for every entry before FunctionStream
                    ' adds the context to the list.
                    thisZoneContext.i = ConditionFactory.NavigateCondition(89752)
                    FunctionStream.NavigateCondition(objectList, thisZoneContext)
                End If

            Next

            ' The transaction only reads here; DriveSerializer closes it the same way as in the
            ' writing routines.
            DriveSerializer.NavigateCondition(acTrans)

        End Using

        Return objectList

    End Function

    ''' <summary>
    ''' Does the same as the group reader above, with the same tags, messageHeader rule and position
    ''' copy. The one difference is that h is set from LineProvider applied to the member id instead
    ''' of the id itself.
    ''' </summary>
    Function SearchServer(ByVal groupName As Object, Optional ByVal messageHeader As Boolean = False) As List(Of AspectContext)
        Dim objectList As List(Of AspectContext) = ClientList.NavigateCondition()
        Dim bOk As Boolean = BitmapTable.NavigateCondition(DiskCollection.SearchServer(groupName))
        Dim acCurDb As Teigha.DatabaseServices.Database
        Dim acDoc As Document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        acCurDb = PartitionScope.NavigateCondition(acDoc)

        Using acTrans As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(acCurDb))

            ' The group is looked up by the id BitmapTable.aco gives for the name passed through
            ' Emulator, as above.
            Dim acGroup As Teigha.DatabaseServices.Group = TextFileQueue.NavigateCondition(acTrans, BitmapTable.aco(Emulator.NavigateCondition(groupName)), ConditionFactory.NavigateCondition(89760))
            Dim groupIds() As ObjectId = RegistryFactory.NavigateCondition(acGroup)

            For Each gId As ObjectId In groupIds

                ' Retrieve the next entity in the group
                Dim groupEntity As Entity = TextFileQueue.NavigateCondition(acTrans, gId, ConditionFactory.NavigateCondition(89768))
                If TypeOf groupEntity Is BlockReference Then
                    Dim blockRef As BlockReference = CType(groupEntity, BlockReference)

                    Dim thisZoneContext As AspectContext

                    thisZoneContext = New AspectContext

                    ' Loop through and copy attribute values
                    Dim attCol As AttributeCollection = ActivatorFactory.NavigateCondition(blockRef)
                    ' Tag handling matches the other reader, so a change to one tag mapping must
                    ' be made in both.
                    For Each objID As ObjectId In attCol
                        Dim oAttRef As AttributeReference = TextFileQueue.NavigateCondition(acTrans, objID, ConditionFactory.NavigateCondition(89772))
                        If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13891), ConditionFactory.NavigateCondition(89776) <> 0) = ConditionFactory.NavigateCondition(89780) Then
                            thisZoneContext.j = NodeLayout.NavigateCondition(oAttRef)
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13894), ConditionFactory.NavigateCondition(89784) <> 0) = ConditionFactory.NavigateCondition(89788) Then
                            If Not messageHeader Then
                                thisZoneContext.g = DockingPaneContext.NavigateCondition(NodeLayout.NavigateCondition(oAttRef))
                            End If
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(10601), ConditionFactory.NavigateCondition(89792) <> 0) = ConditionFactory.NavigateCondition(89796) Then
                            thisZoneContext.l = NodeLayout.NavigateCondition(oAttRef)
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(14359), ConditionFactory.NavigateCondition(89800) <> 0) = ConditionFactory.NavigateCondition(89804) Then
                            If messageHeader Then
                                thisZoneContext.g = DockingPaneContext.NavigateCondition(NodeLayout.NavigateCondition(oAttRef))
                            End If
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13919), ConditionFactory.NavigateCondition(89808) <> 0) = ConditionFactory.NavigateCondition(89812) Then
                            If ToolboxEditor.NavigateCondition(NodeLayout.NavigateCondition(oAttRef)) Then
                                thisZoneContext.uriLength = NodeConverter.NavigateCondition(AssemblySet.HideTreeNode(NodeLayout.NavigateCondition(oAttRef)))
                            End If
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13924), ConditionFactory.NavigateCondition(89816) <> 0) = ConditionFactory.NavigateCondition(89820) Then
                            If ToolboxEditor.NavigateCondition(NodeLayout.NavigateCondition(oAttRef)) Then
                                thisZoneContext.line = NodeConverter.NavigateCondition(AssemblySet.HideTreeNode(NodeLayout.NavigateCondition(oAttRef)))
                            End If
                        End If
                    Next

                    thisZoneContext.pathHeader = DriveLayout.NavigateCondition(NodeManager.NavigateCondition(blockRef))
                    thisZoneContext.messageEnabled = FileHelper.NavigateCondition(NodeManager.NavigateCondition(blockRef))

                    thisZoneContext.k = thisZoneContext.j

                    ' h is the only field that differs between the two group readers.
                    thisZoneContext.h = LineProvider.NavigateCondition(gId)

                    ' l is replaced by MenuItemEventArgs' value unless g equals
                    ' ConditionFactory(89824), as in the other reader.
                    If thisZoneContext.g <> ConditionFactory.NavigateCondition(89824) Then
                        thisZoneContext.l = MenuItemEventArgs.NavigateCondition()
                    End If
                    thisZoneContext.i = ConditionFactory.NavigateCondition(89828)
                    FunctionStream.NavigateCondition(objectList, thisZoneContext)
                End If

            Next

            DriveSerializer.NavigateCondition(acTrans)

        End Using

        Return objectList

    End Function

    ''' <summary>
    ''' Inserts the marker block named by TreeNodeSerializer(9232) at coord_ and fills its fourteen
    ''' attributes from attValue1 to attValue14. Each value is written only when its own
    ''' empty-string test passes, so values that fail the test leave the definition's default. The
    ''' scale comes from three ConditionFactory values rather than a parameter. colorIndex defaults
    ''' to 1 here, not 0 as in the other overloads.
    ''' </summary>
    Function NavigateCondition(ByVal coord_ As AspectContext, ByVal blockLayer As String, Optional ByVal colorIndex As Integer = 1, Optional ByVal attValue1 As String = "", Optional ByVal attValue2 As String = "", Optional ByVal attValue3 As String = "", Optional ByVal attValue4 As String = "", Optional ByVal attValue5 As String = "", Optional ByVal attValue6 As String = "", Optional ByVal attValue7 As String = "", Optional ByVal attValue8 As String = "", Optional ByVal attValue9 As String = "", Optional ByVal attValue10 As String = "", Optional ByVal attValue11 As String = "", Optional ByVal attValue12 As String = "", Optional ByVal attValue13 As String = "", Optional ByVal attValue14 As String = "") As ObjectId
        Dim pt As Point3d
        Dim blkScale As Scale3d
        Dim acCurDb As Teigha.DatabaseServices.Database
        Dim acDoc As Document
        Dim acIdBlkRef As ObjectId
        acIdBlkRef = New ObjectId
        acDoc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        acCurDb = PartitionScope.NavigateCondition(acDoc)

        Using acTrans As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(acCurDb))
            Dim acBlkTbl As BlockTable
            Dim acBlkTblRec As BlockTableRecord
            Dim attCol As AttributeCollection

            ' The name uses the same TreeNodeSerializer key as the marker-block function, so this
            ' overload finds the block only after that function has created it.
            Dim CoincBlkName As String = TreeNodeSerializer.NavigateCondition(9232)

            acBlkTbl = TextFileQueue.NavigateCondition(acTrans, DockingPaneSet.NavigateCondition(acCurDb), ConditionFactory.NavigateCondition(89836))
            ' The block table and the record from StoreType are opened first; the reference is
            ' appended to the latter.
            acBlkTblRec = TextFileQueue.NavigateCondition(acTrans, StoreType.NavigateCondition(acCurDb), ConditionFactory.NavigateCondition(89840))

            Dim oBlkRef As BlockReference
            Dim acBlkTblRec1 As BlockTableRecord = Nothing

            ' Each non-matching record is passed to ServerInvoker and the variable is cleared. If
            ' no name matches, acBlkTblRec1 is Nothing after the loop, nothing is inserted and the
            ' default id is returned, as in the overloads above.
            For Each acObjId As ObjectId In acBlkTbl
                acBlkTblRec1 = TextFileQueue.NavigateCondition(acTrans, acObjId, ConditionFactory.NavigateCondition(89844))

                If TemplateQueue.NavigateCondition(EditorType.NavigateCondition(acBlkTblRec1), CoincBlkName, ConditionFactory.NavigateCondition(89848) <> 0) = ConditionFactory.NavigateCondition(89852) Then
                    Exit For
                End If
                ServerInvoker.NavigateCondition(acBlkTblRec1)

                acBlkTblRec1 = Nothing
            Next
            If acBlkTblRec1 Is Nothing Then
                Return acIdBlkRef
            End If

            ' The position comes from pathHeader, messageEnabled and lockSet, so a context
            ' produced by the group readers carries the first two components.
            DeploymentEventArgs.NavigateCondition(pt, coord_.pathHeader, coord_.messageEnabled, coord_.lockSet)

            oBlkRef = ViewSite.NavigateCondition(pt, PathDesigner.NavigateCondition(acBlkTblRec1))
            ToolbarToken.NavigateCondition(oBlkRef, colorIndex)
            ' Each axis of blkScale has its own zw value, so the block can be scaled unevenly,
            ' unlike the uniform blockScale of the other overloads.
            SelectionOptions.NavigateCondition(blkScale, ConditionFactory.zw(89856), ConditionFactory.zw(89864), ConditionFactory.zw(89872))
            ToolbarFactory.NavigateCondition(oBlkRef, blkScale)
            ' The reference is appended and registered before its attribute collection is used.
            Dim blkRefId As ObjectId = PaneHelper.NavigateCondition(acBlkTblRec, oBlkRef)
            BuilderSettings.NavigateCondition(acTrans, oBlkRef, ConditionFactory.NavigateCondition(89880) <> 0)
            attCol = ActivatorFactory.NavigateCondition(oBlkRef)
            acIdBlkRef = PathDesigner.NavigateCondition(oBlkRef)

            For Each acEntId As ObjectId In acBlkTblRec1
                Dim acEnt As Entity
                acEnt = TextFileQueue.NavigateCondition(acTrans, acEntId, ConditionFactory.NavigateCondition(89884))
                ' Circles in the definition fall into an empty branch; only attribute definitions
                ' produce attribute references.
                If TypeOf acEnt Is Circle Then
                ElseIf TypeOf acEnt Is AttributeDefinition Then
                    Dim acAttDef As AttributeDefinition = CType(acEnt, AttributeDefinition)
                    Dim acAttRef As AttributeReference = NetworkCollection.NavigateCondition()
                    ComponentEventArgs.NavigateCondition(acAttRef, acAttDef, DatabaseQueue.NavigateCondition(oBlkRef))
                    ' Each branch pairs the tag test with an empty-string test on its value,
                    ' written as If(...,1,0) compared with a ConditionFactory number. VB's And
                    ' evaluates both sides, so TemplateQueue is called on the value even when the
                    ' tag differs. If the value test fails, the chain moves on and that attribute
                    ' keeps its default.
                    If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(13891), ConditionFactory.NavigateCondition(89888) <> 0) = ConditionFactory.NavigateCondition(89892) And If(TemplateQueue.NavigateCondition(attValue1, "", ConditionFactory.NavigateCondition(89896) <> 0) = ConditionFactory.NavigateCondition(89900), 1, 0) = ConditionFactory.NavigateCondition(89904) Then
                        ' The j tag does not get attValue1 as given. TextFileConverter receives
                        ' attValue1 with the same TreeNodeSerializer(3104) text as both its second
                        ' and third arguments, and its result is what is stored.
                        DirectoryToken.NavigateCondition(acAttRef, TextFileConverter.NavigateCondition(attValue1, TreeNodeSerializer.NavigateCondition(3104), TreeNodeSerializer.NavigateCondition(3104)))
                        If TemplateQueue.NavigateCondition(blockLayer, "", ConditionFactory.NavigateCondition(89908) <> 0) <> ConditionFactory.NavigateCondition(89912) Then
                            DockingPaneManager.NavigateCondition(acAttRef, blockLayer)
                        End If
                        ToolbarToken.NavigateCondition(acAttRef, colorIndex)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(9485), ConditionFactory.NavigateCondition(89916) <> 0) = ConditionFactory.NavigateCondition(89920) And If(TemplateQueue.NavigateCondition(attValue2, "", ConditionFactory.NavigateCondition(89924) <> 0) = ConditionFactory.NavigateCondition(89928), 1, 0) = ConditionFactory.NavigateCondition(89932) Then
                        ' Tags 9485 through 16242 take their values as given and, unlike the first
                        ' tag, get neither blockLayer nor colorIndex.
                        DirectoryToken.NavigateCondition(acAttRef, attValue2)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(9488), ConditionFactory.NavigateCondition(89936) <> 0) = ConditionFactory.NavigateCondition(89940) And If(TemplateQueue.NavigateCondition(attValue3, "", ConditionFactory.NavigateCondition(89944) <> 0) = ConditionFactory.NavigateCondition(89948), 1, 0) = ConditionFactory.NavigateCondition(89952) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue3)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(13919), ConditionFactory.NavigateCondition(89956) <> 0) = ConditionFactory.NavigateCondition(89960) And If(TemplateQueue.NavigateCondition(attValue4, "", ConditionFactory.NavigateCondition(89964) <> 0) = ConditionFactory.NavigateCondition(89968), 1, 0) = ConditionFactory.NavigateCondition(89972) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue4)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(13924), ConditionFactory.NavigateCondition(89976) <> 0) = ConditionFactory.NavigateCondition(89980) And If(TemplateQueue.NavigateCondition(attValue5, "", ConditionFactory.NavigateCondition(89984) <> 0) = ConditionFactory.NavigateCondition(89988), 1, 0) = ConditionFactory.NavigateCondition(89992) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue5)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(14726), ConditionFactory.NavigateCondition(89996) <> 0) = ConditionFactory.NavigateCondition(90000) And If(TemplateQueue.NavigateCondition(attValue6, "", ConditionFactory.NavigateCondition(90004) <> 0) = ConditionFactory.NavigateCondition(90008), 1, 0) = ConditionFactory.NavigateCondition(90012) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue6)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(16239), ConditionFactory.NavigateCondition(90016) <> 0) = ConditionFactory.NavigateCondition(90020) And If(TemplateQueue.NavigateCondition(attValue7, "", ConditionFactory.NavigateCondition(90024) <> 0) = ConditionFactory.NavigateCondition(90028), 1, 0) = ConditionFactory.NavigateCondition(90032) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue7)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(16242), ConditionFactory.NavigateCondition(90036) <> 0) = ConditionFactory.NavigateCondition(90040) And If(TemplateQueue.NavigateCondition(attValue8, "", ConditionFactory.NavigateCondition(90044) <> 0) = ConditionFactory.NavigateCondition(90048), 1, 0) = ConditionFactory.NavigateCondition(90052) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue8)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(14359), ConditionFactory.NavigateCondition(90056) <> 0) = ConditionFactory.NavigateCondition(90060) Then
                        If ToolboxEditor.aaz(attValue1) = ConditionFactory.zw(90064) Then
                            DirectoryToken.NavigateCondition(acAttRef, TreeNodeSerializer.NavigateCondition(5882))
                        Else
                            DirectoryToken.NavigateCondition(acAttRef, TreeNodeSerializer.NavigateCondition(5885))
                        End If
                        If TemplateQueue.NavigateCondition(attValue9, "", ConditionFactory.NavigateCondition(90072) <> 0) <> ConditionFactory.NavigateCondition(90076) Then
                            DirectoryToken.NavigateCondition(acAttRef, attValue9)
                        End If
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(14717), ConditionFactory.NavigateCondition(90080) <> 0) = ConditionFactory.NavigateCondition(90084) And If(TemplateQueue.NavigateCondition(attValue10, "", ConditionFactory.NavigateCondition(90088) <> 0) = ConditionFactory.NavigateCondition(90092), 1, 0) = ConditionFactory.NavigateCondition(90096) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue10)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(13894), ConditionFactory.NavigateCondition(90100) <> 0) = ConditionFactory.NavigateCondition(90104) And If(TemplateQueue.NavigateCondition(attValue11, "", ConditionFactory.NavigateCondition(90108) <> 0) = ConditionFactory.NavigateCondition(90112), 1, 0) = ConditionFactory.NavigateCondition(90116) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue11)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(14729), ConditionFactory.NavigateCondition(90120) <> 0) = ConditionFactory.NavigateCondition(90124) And If(TemplateQueue.NavigateCondition(attValue12, "", ConditionFactory.NavigateCondition(90128) <> 0) = ConditionFactory.NavigateCondition(90132), 1, 0) = ConditionFactory.NavigateCondition(90136) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue12)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(14758), ConditionFactory.NavigateCondition(90140) <> 0) = ConditionFactory.NavigateCondition(90144) And If(TemplateQueue.NavigateCondition(attValue13, "", ConditionFactory.NavigateCondition(90148) <> 0) = ConditionFactory.NavigateCondition(90152), 1, 0) = ConditionFactory.NavigateCondition(90156) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue13)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(acAttRef), TreeNodeSerializer.NavigateCondition(10601), ConditionFactory.NavigateCondition(90160) <> 0) = ConditionFactory.NavigateCondition(90164) And If(TemplateQueue.NavigateCondition(attValue14, "", ConditionFactory.NavigateCondition(90168) <> 0) = ConditionFactory.NavigateCondition(90172), 1, 0) = ConditionFactory.NavigateCondition(90176) And colorIndex = ConditionFactory.NavigateCondition(90180) Then
                        DirectoryToken.NavigateCondition(acAttRef, attValue14)
                    End If
                    ' Every attribute reference, filled or not, goes through MethodStream, is
                    ' added to the collection and passed to ResourceSettings and ServerInvoker.
                    ' acAttRef is then cleared.
                    MethodStream.NavigateCondition(acAttRef, acCurDb)
                    Dim attId As ObjectId = AssemblySerializer.NavigateCondition(attCol, acAttRef)
                    ResourceSettings.NavigateCondition(acAttRef)
                    ServerInvoker.NavigateCondition(acAttRef)
                    acAttRef = Nothing
                End If
            Next

            ' The layer goes only to the block reference here, not to the attribute references,
            ' apart from the j tag handled above.
            If TemplateQueue.NavigateCondition(blockLayer, "", ConditionFactory.NavigateCondition(90184) <> 0) <> ConditionFactory.NavigateCondition(90188) Then
                DockingPaneManager.NavigateCondition(oBlkRef, blockLayer)
            End If
            ResourceSettings.NavigateCondition(oBlkRef)
            ProjectLoader.NavigateCondition(StoreInfo.NavigateCondition(acTrans))
            ServerInvoker.NavigateCondition(oBlkRef)
            ' Besides the reference and the transaction, the record and block table also go
            ' through ServerInvoker before the local variables are cleared. DriveSerializer still
            ' receives the transaction afterwards.
            ServerInvoker.NavigateCondition(acBlkTblRec)
            ServerInvoker.NavigateCondition(acBlkTbl)
            acBlkTblRec = Nothing
            acBlkTbl = Nothing
            oBlkRef = Nothing
            attCol = Nothing
            DriveSerializer.NavigateCondition(acTrans)
            ServerInvoker.NavigateCondition(acTrans)
        End Using

        Return acIdBlkRef
    End Function

    ''' <summary>
    ''' Rewrites up to six attributes of an existing block reference by tag. Tag 14726 takes
    ''' classification, 16239 componentName, 16242 changeOrder, 14717 constructionPhase, 14729
    ''' referenceType and 14758 link. An argument is written only when its empty-string test passes,
    ''' so leaving it at its default keeps the stored value.
    ''' </summary>
    Sub NavigateCondition(ByVal idBlkRef As ObjectId, Optional ByVal classification As String = "", Optional ByVal componentName As String = "", Optional ByVal changeOrder As String = "", Optional ByVal constructionPhase As String = "", Optional ByVal referenceType As String = "", Optional ByVal link As String = "")
        Dim acCurDb As Teigha.DatabaseServices.Database
        Dim acDoc As Document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        acCurDb = PartitionScope.NavigateCondition(acDoc)

        Using acTrans As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(acCurDb))
            Dim oBlkRef As BlockReference

            ' AssemblyStack opens the id with a mode and a flag from ConditionFactory and may
            ' return Nothing. In that case the transaction is still closed and nothing changes.
            oBlkRef = AssemblyStack.NavigateCondition(acTrans, idBlkRef, ConditionFactory.NavigateCondition(90192), ConditionFactory.NavigateCondition(90196) <> 0)

            ' Process if the block reference is found
            If Not oBlkRef Is Nothing Then

                ' A reference for which StoreToken returns True falls into the empty branch and is
                ' left unchanged.
                If StoreToken.NavigateCondition(oBlkRef) Then
                Else

                    ' Ahora iteramos a través de las referencias de atributos
                    Dim oAttRefs As AttributeCollection = ActivatorFactory.NavigateCondition(oBlkRef)

                    For Each oObjID As ObjectId In oAttRefs

                        Dim oAttRef As AttributeReference = TextFileQueue.NavigateCondition(acTrans, oObjID, ConditionFactory.NavigateCondition(90200))
                        ' The tag and value tests are combined with a non-short-circuit And. An
                        ' attribute whose tag matches but whose value is skipped is still compared
                        ' with the later tags, but cannot match them because the tags differ.
                        If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(14726), ConditionFactory.NavigateCondition(90204) <> 0) = ConditionFactory.NavigateCondition(90208) And If(TemplateQueue.NavigateCondition(classification, "", ConditionFactory.NavigateCondition(90212) <> 0) = ConditionFactory.NavigateCondition(90216), 1, 0) = ConditionFactory.NavigateCondition(90220) Then
                            DirectoryToken.NavigateCondition(oAttRef, classification)
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(16239), ConditionFactory.NavigateCondition(90224) <> 0) = ConditionFactory.NavigateCondition(90228) And If(TemplateQueue.NavigateCondition(componentName, "", ConditionFactory.NavigateCondition(90232) <> 0) = ConditionFactory.NavigateCondition(90236), 1, 0) = ConditionFactory.NavigateCondition(90240) Then
                            DirectoryToken.NavigateCondition(oAttRef, componentName)
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(16242), ConditionFactory.NavigateCondition(90244) <> 0) = ConditionFactory.NavigateCondition(90248) And If(TemplateQueue.NavigateCondition(changeOrder, "", ConditionFactory.NavigateCondition(90252) <> 0) = ConditionFactory.NavigateCondition(90256), 1, 0) = ConditionFactory.NavigateCondition(90260) Then
                            DirectoryToken.NavigateCondition(oAttRef, changeOrder)
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(14717), ConditionFactory.NavigateCondition(90264) <> 0) = ConditionFactory.NavigateCondition(90268) And If(TemplateQueue.NavigateCondition(constructionPhase, "", ConditionFactory.NavigateCondition(90272) <> 0) = ConditionFactory.NavigateCondition(90276), 1, 0) = ConditionFactory.NavigateCondition(90280) Then
                            DirectoryToken.NavigateCondition(oAttRef, constructionPhase)
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(14729), ConditionFactory.NavigateCondition(90284) <> 0) = ConditionFactory.NavigateCondition(90288) And If(TemplateQueue.NavigateCondition(referenceType, "", ConditionFactory.NavigateCondition(90292) <> 0) = ConditionFactory.NavigateCondition(90296), 1, 0) = ConditionFactory.NavigateCondition(90300) Then
                            DirectoryToken.NavigateCondition(oAttRef, referenceType)
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(14758), ConditionFactory.NavigateCondition(90304) <> 0) = ConditionFactory.NavigateCondition(90308) And If(TemplateQueue.NavigateCondition(link, "", ConditionFactory.NavigateCondition(90312) <> 0) = ConditionFactory.NavigateCondition(90316), 1, 0) = ConditionFactory.NavigateCondition(90320) Then
                            DirectoryToken.NavigateCondition(oAttRef, link)
                        End If
                    Next
                End If

            End If

            ' Both DriveSerializer and ServerInvoker receive the transaction before the Using
            ' block disposes it.
            DriveSerializer.NavigateCondition(acTrans)
            ServerInvoker.NavigateCondition(acTrans)
        End Using
    End Sub

    ''' <summary>
    ''' A two-argument form of the update sub: classification goes to tag 13919 and componentName to
    ''' tag 13924. These are the two tags the group readers parse into uriLength and line, not the
    ''' tags the six-argument sub writes under the same argument names.
    ''' </summary>
    Sub SearchServer(ByVal idBlkRef As ObjectId, Optional ByVal classification As String = "", Optional ByVal componentName As String = "")
        Dim acCurDb As Teigha.DatabaseServices.Database
        Dim acDoc As Document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        acCurDb = PartitionScope.NavigateCondition(acDoc)

        Using acTrans As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(acCurDb))
            Dim oBlkRef As BlockReference

            ' A missing reference gives Nothing, and then only the transaction calls run.
            oBlkRef = AssemblyStack.NavigateCondition(acTrans, idBlkRef, ConditionFactory.NavigateCondition(90324), ConditionFactory.NavigateCondition(90328) <> 0)

            ' Process if the block reference is found
            If Not oBlkRef Is Nothing Then

                ' As in the six-argument sub, a reference for which StoreToken returns True is
                ' left unchanged.
                If StoreToken.NavigateCondition(oBlkRef) Then
                Else

                    ' Ahora iteramos a través de las referencias de atributos
                    Dim oAttRefs As AttributeCollection = ActivatorFactory.NavigateCondition(oBlkRef)

                    For Each oObjID As ObjectId In oAttRefs

                        Dim oAttRef As AttributeReference = TextFileQueue.NavigateCondition(acTrans, oObjID, ConditionFactory.NavigateCondition(90332))

                        ' Each value is written only when its empty-string test passes, so one
                        ' field can be updated without touching the other.
                        If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13919), ConditionFactory.NavigateCondition(90336) <> 0) = ConditionFactory.NavigateCondition(90340) And If(TemplateQueue.NavigateCondition(classification, "", ConditionFactory.NavigateCondition(90344) <> 0) = ConditionFactory.NavigateCondition(90348), 1, 0) = ConditionFactory.NavigateCondition(90352) Then
                            DirectoryToken.NavigateCondition(oAttRef, classification)
                        ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13924), ConditionFactory.NavigateCondition(90356) <> 0) = ConditionFactory.NavigateCondition(90360) And If(TemplateQueue.NavigateCondition(componentName, "", ConditionFactory.NavigateCondition(90364) <> 0) = ConditionFactory.NavigateCondition(90368), 1, 0) = ConditionFactory.NavigateCondition(90372) Then
                            DirectoryToken.NavigateCondition(oAttRef, componentName)
                        End If
                    Next
                End If

            End If

            DriveSerializer.NavigateCondition(acTrans)
            ServerInvoker.NavigateCondition(acTrans)
        End Using
    End Sub

    ''' <summary>
    ''' Renumbers the j value of some contexts in objectList. An entry qualifies when AssemblySet.ee
    ''' gives zw(90388) for its j and AssemblySet.ee.aai on j is below idFence. For each such entry,
    ''' tag 13891 on its block gets a new number built from aai(j), and the context is stored back
    ''' with that new text.
    ''' </summary>
    Sub NavigateCondition(ByRef objectList As List(Of AspectContext), ByVal idFence As Long)

        Dim db As Teigha.DatabaseServices.Database
        Dim acDoc As Document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        db = PartitionScope.NavigateCondition(acDoc)
        Dim j As Long
        Dim thisContext As AspectContext

        Using acTrans As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))

            ' An empty list, judged by Assistant's count against ConditionFactory(90376), skips
            ' the loop but still closes the transaction.
            If Assistant.NavigateCondition(objectList) <> ConditionFactory.NavigateCondition(90376) Then
                Dim oBlkRef As BlockReference
                Dim oAttRefs As AttributeCollection
                Dim oAttRef As AttributeReference

                ' VB evaluates the To and Step expressions once, when the loop starts. The range
                ' runs from ConditionFactory(90380) to the count minus ConditionFactory(90384), so
                ' FileService writing entries back does not change the bounds.
                For j = ConditionFactory.NavigateCondition(90380) To Assistant.NavigateCondition(objectList) - ConditionFactory.NavigateCondition(90384) Step ConditionFactory.NavigateCondition(90424)
                    thisContext = QueueCollection.NavigateCondition(objectList, CInt(j))
                    ' VB's And evaluates both sides, so AssemblySet.ee.aai is called on j even
                    ' when the first test fails. The comparison with idFence means only entries
                    ' whose number is below the fence are changed.
                    If AssemblySet.ee.NavigateCondition(thisContext.j) = ConditionFactory.zw(90388) And If(AssemblySet.ee.aai(thisContext.j) < idFence, 1, 0) = ConditionFactory.NavigateCondition(90396) Then
                        ' The block is opened from h, the id the group readers stored. A context
                        ' filled by SearchServer holds LineProvider's value there instead of the
                        ' member id.
                        oBlkRef = AssemblyStack.NavigateCondition(acTrans, thisContext.h, ConditionFactory.NavigateCondition(90400), ConditionFactory.NavigateCondition(90404) <> 0)
                        If Not oBlkRef Is Nothing Then

                            If StoreToken.NavigateCondition(oBlkRef) Then
                            Else
                                ' Ahora iteramos a través de las referencias de atributos
                                oAttRefs = ActivatorFactory.NavigateCondition(oBlkRef)

                                For Each oObjID As ObjectId In oAttRefs
                                    oAttRef = TextFileQueue.NavigateCondition(acTrans, oObjID, ConditionFactory.NavigateCondition(90408))

                                    ' Only the first attribute with tag 13891 is changed; Exit For
                                    ' stops the search once it is written.
                                    If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13891), ConditionFactory.NavigateCondition(90412) <> 0) = ConditionFactory.NavigateCondition(90416) Then
                                        ' The new text is QueueLayout applied to
                                        ' TreeNodeSerializer(3104) and PackageCollection's
                                        ' rendering of aai(j) plus ConditionFactory(90420). It is
                                        ' derived from the old j, so running the sub twice moves
                                        ' the number twice.
                                        DirectoryToken.NavigateCondition(oAttRef, QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(3104), PackageCollection.NavigateCondition(AssemblySet.ee.aai(thisContext.j) + ConditionFactory.NavigateCondition(90420))))
                                        ' j is read back from the attribute instead of using the
                                        ' computed text, so the context holds exactly what the
                                        ' drawing now stores.
                                        thisContext.j = NodeLayout.NavigateCondition(oAttRef)
                                        ' FileService puts the changed context back at index j.
                                        ' Without this step the list would keep the old j even
                                        ' though the drawing was updated.
                                        FileService.NavigateCondition(objectList, CInt(j), thisContext)
                                        Exit For
                                    End If

                                Next
                            End If
                        End If

                    End If
                Next
            End If

            DriveSerializer.NavigateCondition(acTrans)
        End Using

    End Sub

    ''' <summary>
    ''' Writes DiskSettings' text for consistency into the first attribute with tag 13891 on the
    ''' block whose id is idFence. It does nothing when the reference cannot be opened or when
    ''' StoreToken returns True for it.
    ''' </summary>
    Sub NavigateCondition(ByVal idFence As ObjectId, ByVal consistency As Long)
        Dim db As Teigha.DatabaseServices.Database
        Dim acDoc As Document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        db = PartitionScope.NavigateCondition(acDoc)

        Using acTrans As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))

            ' AssemblyStack may return Nothing for this id; that case skips straight to
            ' DriveSerializer.
            Dim oBlkRef As BlockReference = AssemblyStack.NavigateCondition(acTrans, idFence, ConditionFactory.NavigateCondition(90428), ConditionFactory.NavigateCondition(90432) <> 0)
            If Not oBlkRef Is Nothing Then

                If StoreToken.NavigateCondition(oBlkRef) Then
                Else
                    ' Ahora iteramos a través de las referencias de atributos
                    Dim oAttRefs As AttributeCollection = ActivatorFactory.NavigateCondition(oBlkRef)

                    For Each oObjID As ObjectId In oAttRefs

                        Dim oAttRef As AttributeReference
                        oAttRef = TextFileQueue.NavigateCondition(acTrans, oObjID, ConditionFactory.NavigateCondition(90436))

                        ' Exit For limits the change to the first attribute with this tag, even if
                        ' the block carries several.
                        If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13891), ConditionFactory.NavigateCondition(90440) <> 0) = ConditionFactory.NavigateCondition(90444) Then
                            DirectoryToken.NavigateCondition(oAttRef, DiskSettings.NavigateCondition(consistency))
                            Exit For
                        End If

                    Next
                End If

            End If
            DriveSerializer.NavigateCondition(acTrans)
        End Using

    End Sub

    ''' <summary>
    ''' Reads four tagged values from the block reference idFence and returns them as one string
    ''' through PageToken. The order is id (tag 13894), Zone (14726), XXX (14359) and Name (14717),
    ''' with TreeNodeSerializer(1142) between them. If the entity is not a block reference, or a tag
    ''' is absent, that part stays empty and the separators remain.
    ''' </summary>
    Function NavigateCondition(ByVal idFence As ObjectId) As String
        Dim msg As String = ""
        Dim db As Teigha.DatabaseServices.Database
        Dim acDoc As Document
        Dim documentPath As String
        Dim Zone As String = ""
        Dim Name As String = ""
        Dim acTrans As Transaction
        Dim XXX As String = ""
        Dim id As String = ""

        acDoc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        db = PartitionScope.NavigateCondition(acDoc)
        acTrans = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))

        Using acTrans
            Dim oBlkRef As Entity
            ' The id is opened as a general Entity so that the type test below decides whether any
            ' attributes are read.
            oBlkRef = TextFileQueue.NavigateCondition(acTrans, idFence, ConditionFactory.NavigateCondition(90448))

            If TypeOf oBlkRef Is BlockReference Then

                Dim objBtr As BlockReference = CType(oBlkRef, BlockReference)
                ' Ahora iteramos a través de las referencias de atributos
                Dim oAttCol As AttributeCollection = ActivatorFactory.NavigateCondition(objBtr)
                For Each oObjId As ObjectId In oAttCol
                    Dim oAttRef As AttributeReference = TextFileQueue.NavigateCondition(acTrans, oObjId, ConditionFactory.NavigateCondition(90452))
                    ' For a repeated tag, the last attribute in the collection wins, because each
                    ' match overwrites the variable.
                    If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(13894), ConditionFactory.NavigateCondition(90456) <> 0) = ConditionFactory.NavigateCondition(90460) Then
                        id = NodeLayout.NavigateCondition(oAttRef)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(14359), ConditionFactory.NavigateCondition(90464) <> 0) = ConditionFactory.NavigateCondition(90468) Then
                        XXX = NodeLayout.NavigateCondition(oAttRef)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(14717), ConditionFactory.NavigateCondition(90472) <> 0) = ConditionFactory.NavigateCondition(90476) Then
                        Name = NodeLayout.NavigateCondition(oAttRef)
                    ElseIf TemplateQueue.NavigateCondition(DomainType.NavigateCondition(oAttRef), TreeNodeSerializer.NavigateCondition(14726), ConditionFactory.NavigateCondition(90480) <> 0) = ConditionFactory.NavigateCondition(90484) Then
                        Zone = NodeLayout.NavigateCondition(oAttRef)
                    End If
                Next
            End If
            ' The transaction only reads; it is closed through DriveSerializer before the string
            ' is built.
            DriveSerializer.NavigateCondition(acTrans)
        End Using

        ' The seven-part array alternates the values with the TreeNodeSerializer(1142) text. For
        ' values A, B, C and D, PageToken receives A, sep, B, sep, C, sep, D, so changing the
        ' order here changes the returned path.
        documentPath = PageToken.NavigateCondition(New String() {id, TreeNodeSerializer.NavigateCondition(1142), Zone, TreeNodeSerializer.NavigateCondition(1142), XXX, TreeNodeSerializer.NavigateCondition(1142), Name})

        Return documentPath
    End Function

End Module
