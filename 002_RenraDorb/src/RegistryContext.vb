' Runs a multi-stage pass over drawing entities given as ObjectIds. It records each entity with
' its vertex list, chooses and applies a start vertex, and assigns counter-derived values to
' vertices in a shared List(Of ConfigStream) driven by two running counters. It then writes those
' values into matching block attributes, obtains one ObjectId per pair of consecutive vertices and
' groups them, and builds a report string. The NavigateReference overload that takes an
' XmlFileManager drives every stage in a fixed order, and each later stage reads the lists the
' earlier ones filled. State moves through ByRef parameters and shared lists rather than module
' fields, and FunctionLayout.GetTableLayout and SetTableLayout serve as the per-entity store that
' the stages read and update. Several helpers recurse into each OutlineSettings entry's nested
' list, so nested entries go through the same code as top-level ones, and the string helpers at
' the end shorten delimited names piece by piece.
Imports System.Windows.Forms
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices
Imports Teigha.Geometry

Partial Module RegistryContext

    ''' <summary>
    ''' Drives the pass for one input. Everything after the early setup runs only inside the
    ''' EmulatorSite test on lay_name. Inside it the order is: record entities and vertex lists,
    ''' pick start vertices, assign counter values, write them to blocks, connect vertex pairs,
    ''' optionally regroup, then build and hand over the report. Each stage uses what the previous
    ''' one left in illegibleCount and pickedPts, so reordering the stages changes the results.
    ''' Every Exit Sub in the body returns without calling AddinManager.ReduceSelection, which is
    ''' reached only when the whole body completes.
    ''' </summary>
    Friend Sub NavigateReference(input As XmlFileManager)
        ' componscol is replaced twice by AddinManager lookups keyed by group_By and is then
        ' handed ByRef to the connecting helpers, which may change the list they receive.
        Dim componscol As List(Of MenuItemDictionary)
        ' illegibleCount is the per-entity list at the centre of the pass. The first loop adds one
        ' OutlineSettings per entity, the start-vertex function reorders each entry's vertices,
        ' the counter-assigning helper reads it, and the report loop walks it and its nested
        ' entries at the end.
        Dim illegibleCount As List(Of OutlineSettings)
        ' pickedPts is the shared list that the counter-assigning helper fills through a ByRef
        ' parameter. The block-writing loop then reads each entry by index and stores changed
        ' entries back with QueueManager, and the connecting stage receives the same list.
        Dim pickedPts As List(Of ConfigStream)
        ' d1 and pline_DtoRadius are used only by the report loop at the end. d1 keeps its value
        ' from one element or nested entry to the next because it is overwritten only when the
        ' IconAttribute test passes.
        Dim d1 As Double
        Dim pline_DtoRadius As Double
        ' counter_main is the index of three separate loops over different lists (localAttributes,
        ' pickedPts and illegibleCount), so its value after one loop means nothing to the next.
        Dim counter_main As Integer
        Dim counter_sc As Integer
        Dim str As String

        'Create GroupBY Search Object
        Dim localAttributes As List(Of ObjectId) = StoreTable.NavigateReference()
        ' group_By is reassigned from several AddinContext lookups. Each value is used as a group
        ' name or lookup key right after it is set, and earlier values are not kept.
        Dim group_By As String = ""
        ' cur_orientation and cur_network are the pair of lists that FunctionLayout fills for one
        ' ObjectId. The first loop reuses the same pair for every entity, and each GetTableLayout
        ' there is followed by SetTableLayout on the same id before the next entity overwrites the
        ' pair.
        Dim cur_orientation As List(Of Integer) = ComponentFactory.NavigateReference()
        Dim cur_network As List(Of Object) = MemoryCollection.NavigateReference()
        illegibleCount = ReferenceEditor.NavigateReference()
        ' lay_name is compared with AddinContext values in several places: to pick location, to
        ' gate the whole pass, to choose how connecting runs, and to decide on regrouping. It is
        ' also passed as the orientation string to the connecting helpers and placed in the report
        ' header.
        Dim lay_name As String = input.strCreat

        ' This call comes before input.CreatId is read, and it is paired with
        ' AddinManager.ReduceSelection at the very end of the pass.
        Call AddinManager.OrderFile()
        ' localAttributes first holds the list created at its declaration. That list is dropped
        ' here in favour of input.CreatId, which ActionSite then replaces again.
        localAttributes = input.CreatId
        ' From here on the pass works on the list returned by ActionSite, not on the raw input.CreatId
        ' list.
        localAttributes = ActionSite.NavigateReference(localAttributes)

        Dim location As Integer
        ' location is fixed once per pass from lay_name. Two EmulatorType comparisons against
        ' AddinContext values pick the first two DirectorySet values, anything else falls through
        ' to a third, and PluginDictionary receives the result for every entity in the first loop.
        If EmulatorType.NavigateReference(lay_name, AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(122584)}, Nothing), DirectorySet.NavigateReference(122588) <> 0) Then
            location = DirectorySet.NavigateReference(122592)
        ElseIf EmulatorType.NavigateReference(lay_name, AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(122604)}, Nothing), DirectorySet.NavigateReference(122608) <> 0) Then
            location = DirectorySet.NavigateReference(122612)
        Else
            location = DirectorySet.NavigateReference(122616)
        End If

        Dim networkId As ObjectId
        ' The whole pass sits inside this test, which compares lay_name with the empty string
        ' through EmulatorSite. When the result equals the DirectorySet value on the right, the
        ' sub ends with nothing done.
        If EmulatorSite.NavigateReference(lay_name, "", DirectorySet.NavigateReference(122620) <> 0) <> DirectorySet.NavigateReference(122624) Then
            ' The group named by lay_name is created before the entities are moved into it. The
            ' two MoveToGroup calls pass the same list and differ only by the networkId argument.
            Call WindowFactory.AddGroup(lay_name)
            ' pathSymbol captures the entity count before any processing. It is used only at the
            ' end, where QueueOptions turns it into text for the report header.
            Dim pathSymbol As Integer = Server.NavigateReference(localAttributes)
            Call WindowFactory.MoveToGroup(lay_name, localAttributes)
            Call WindowFactory.MoveToGroup(lay_name, localAttributes, networkId)
            ' start_edit is derived from an AddinContext value through AspectAttribute and reaches
            ' only the PluginQueue call below.
            Dim start_edit As Integer = AspectAttribute.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(122636)}, Nothing))
            ' The active document and its database are looked up once here. Every pass of the
            ' first loop opens its own disposable scope from this database.
            Dim lockstocktype As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
            Dim holeNNN As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(lockstocktype)
            ' startup_value starts from a DirectorySet value and grows by each entity's vertex
            ' count in the first loop. Later stages give it to DiskFactory as the total for the
            ' progress display.
            Dim startup_value As Long = DirectorySet.NavigateReference(122640)
            pickedPts = DeviceLoader.NavigateReference()
            Dim emitPostMessage As New ConfigStream

            ' This AddinContext lookup yields the key for the first componscol. The same pattern
            ' with other DirectorySet keys supplies every later group name and key in this sub.
            group_By = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(122652)}, Nothing))
            componscol = ActionSet.NavigateReference(AddinManager.NavigateReference(group_By))
            str = DeviceSite.NavigateReference(9006)
            ' The progress range here is the entity count less a DirectorySet value, with str as
            ' its message.
            Call DiskFactory.NavigateReference(str, DirectorySet.NavigateReference(122656), Server.NavigateReference(localAttributes) - DirectorySet.NavigateReference(122660))
            group_By = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(122672)}, Nothing))
            ' A second group is created, and DirectoryInvoker refills pickedPts for that group
            ' name, replacing the list DeviceLoader returned just above.
            Call WindowFactory.AddGroup(group_By)
            pickedPts = DirectoryInvoker.NavigateReference(CObj(group_By), DirectorySet.NavigateReference(122676) <> 0)
            ' PluginQueue receives the entity list, start_edit, the refilled pickedPts, componscol
            ' and the progress text before any per-entity work starts.
            Call PluginQueue.NavigateReference(localAttributes, start_edit, pickedPts, componscol, str)

            ' For each entity, the loop opens it as an Entity and passes it with location to
            ' PluginDictionary. It then appends a new OutlineSettings, sets that entry's
            ' pathPosition to the entity's ObjectId, attaches the vertex list and round-trips the
            ' table layout. The same index counter_main addresses both localAttributes and
            ' illegibleCount, so the loop relies on illegibleCount gaining exactly one entry per
            ' pass and being aligned with localAttributes when the loop starts.
            For counter_main = DirectorySet.NavigateReference(122680) To Server.NavigateReference(localAttributes) - DirectorySet.NavigateReference(122684) Step DirectorySet.NavigateReference(122728)
                ' alfa is built from the database once per entity and disposed by the Using block
                ' at the end of each pass. ResourceEventArgs is called on it as the last step
                ' inside the block.
                Using alfa = AspectSet.NavigateReference(Component.NavigateReference(holeNNN))
                    Dim geometry As Point3dCollection = ClientToken.NavigateReference()
                    ' DirectCast throws if the opened object is not an Entity. Nothing in this
                    ' loop catches the exception, so such an object ends the whole sub.
                    Dim browsePeople As Entity = DirectCast(TreeNodeResolver.NavigateReference(alfa, BookmarkEventArgs.NavigateReference(localAttributes, counter_main), CType(DirectorySet.NavigateReference(122688), OpenMode)), Entity)
                    Call PluginDictionary.NavigateReference(browsePeople, location)
                    Call MenuQueue.NavigateReference(illegibleCount, New OutlineSettings())
                    ConnectionLoader.NavigateReference(illegibleCount, counter_main).pathPosition = BookmarkEventArgs.NavigateReference(localAttributes, counter_main)

                    Dim polyPoints As List(Of ConfigStream) = DeviceLoader.NavigateReference()
                    ' AddGroup is called again with lay_name on every pass, before the vertex list
                    ' is read under that same name.
                    Call WindowFactory.AddGroup(lay_name)
                    ' polyPoints is replaced by the vertex list that DatabaseStack reads for this
                    ' entity with lay_name and two DirectorySet options. The list DeviceLoader
                    ' created on the previous line is discarded.
                    polyPoints = DatabaseStack.NavigateReference(BookmarkEventArgs.NavigateReference(localAttributes, counter_main), lay_name, DirectorySet.NavigateReference(122692) <> 0, DirectorySet.NavigateReference(122696))
                    ' When the list is longer than a DirectorySet count, the entry at a fixed
                    ' start index is compared with an entry counted back from the end. If both
                    ' pathPosition and uriCache match, AddinResolver removes an end entry, so the
                    ' repeated point is kept only once.
                    If PluginProvider.NavigateReference(polyPoints) > DirectorySet.NavigateReference(122700) Then
                        Dim firstPoint As ConfigStream = BuilderCollection.NavigateReference(polyPoints, DirectorySet.NavigateReference(122704))
                        ' The two comparisons are joined with And rather than AndAlso, so both
                        ' sides are evaluated every time. Every index used must therefore be in
                        ' range for the list even when the first comparison is False.
                        If firstPoint.pathPosition = BuilderCollection.NavigateReference(polyPoints, PluginProvider.NavigateReference(polyPoints) - DirectorySet.NavigateReference(122708)).pathPosition And BuilderCollection.NavigateReference(polyPoints, DirectorySet.NavigateReference(122712)).uriCache = BuilderCollection.NavigateReference(polyPoints, PluginProvider.NavigateReference(polyPoints) - DirectorySet.NavigateReference(122716)).uriCache Then
                            Call AddinResolver.NavigateReference(polyPoints, PluginProvider.NavigateReference(polyPoints) - DirectorySet.NavigateReference(122720))
                        End If
                    End If

                    ' The final vertex list, possibly shortened above, is stored on the entity's
                    ' OutlineSettings. Later stages read it from there rather than from the
                    ' drawing.
                    ConnectionLoader.NavigateReference(illegibleCount, counter_main).NavigateReference = polyPoints
                    ' startup_value grows by the vertex count less a DirectorySet value. Example:
                    ' with two entities of 4 and 6 vertices and a subtracted value k, the total
                    ' grows by (4 − k) + (6 − k), which is 10 − 2k.
                    startup_value = startup_value + (PluginProvider.NavigateReference(polyPoints) - DirectorySet.NavigateReference(122724))

                    ' The layout is read into the shared pair of lists and written straight back
                    ' to the same ObjectId. GetTableLayout must fill the pair before
                    ' SetTableLayout sees it, because the lists still hold the previous entity's
                    ' values.
                    Call FunctionLayout.GetTableLayout(BookmarkEventArgs.NavigateReference(localAttributes, counter_main), cur_orientation, cur_network)
                    Call FunctionLayout.SetTableLayout(BookmarkEventArgs.NavigateReference(localAttributes, counter_main), cur_orientation, cur_network)

                    Call ResourceEventArgs.NavigateReference(alfa)
                End Using
            Next

            ' pickedPts is refilled from DirectoryInvoker for a new group name, and componscol is
            ' replaced by an AddinManager lookup. Both happen before the counter-assigning stage,
            ' which receives both lists.
            group_By = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(122740)}, Nothing))
            pickedPts = DirectoryInvoker.NavigateReference(CObj(group_By), DirectorySet.NavigateReference(122744) <> 0)
            group_By = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(122756)}, Nothing))
            componscol = AddinManager.NavigateReference(group_By)
            ' The start-vertex function reorders each entry's vertices and may ask the user to
            ' pick a point; its second argument comes from input.TypeParcel through
            ' PackageAttribute. Any exception it raises shows a message box built from DeviceSite
            ' text and LineEditor, and then the sub ends.
            Try
                illegibleCount = NavigateReference(illegibleCount, PackageAttribute.NavigateReference(input.TypeParcel))
            Catch ex As Exception
                ' The dialog result is not read; whichever button the user presses, the sub
                ' returns right after.
                Dim ref_retVal As DialogResult = PluginEventArgs.NavigateReference(StoreSet.NavigateReference(DeviceSite.NavigateReference(36456), LineEditor.NavigateReference(), DeviceSite.NavigateReference(36523)), DeviceSite.NavigateReference(36562), CType(DirectorySet.NavigateReference(122760), MessageBoxButtons), CType(DirectorySet.NavigateReference(122764), MessageBoxIcon))
                Exit Sub
            End Try

            ' blockName and layerFilter come from AddinContext lookups and are passed to
            ' ActionTable. The return values of TableExists and FindTableId are not stored, so
            ' these calls matter here only for what they do inside ActionTable.
            Dim blockName As String = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(122776)}, Nothing))
            Call ActionTable.TableExists(blockName)
            Dim layerFilter As String = SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(122788)}, Nothing))
            Call ActionTable.TableExists(layerFilter)
            Call ActionTable.FindTableId(layerFilter)
            ' networkType is handed to the counter-assigning helper as its ByRef counter argument.
            ' It is later appended, as an object, to the report header.
            Dim networkType As Integer = DirectorySet.NavigateReference(122792)
            str = DeviceSite.NavigateReference(9053)
            ' When the EmulatorType test on DiskFactory.ez holds, the sub returns before the
            ' progress display is set up. The same test is repeated before every long step below.
            If EmulatorType.NavigateReference(DiskFactory.ez, CObj(DirectorySet.NavigateReference(122796) <> 0), DirectorySet.NavigateReference(122800) <> 0) Then
                Exit Sub
            End If
            ' The progress total here is startup_value, the vertex total from the first loop.
            Call DiskFactory.NavigateReference(str, DirectorySet.NavigateReference(122804), startup_value)
            ' obj_networkCount is passed ByRef as the progress position. The counter-assigning
            ' helper adds a DirectorySet step to it once per vertex it visits, at every recursion
            ' level.
            Dim obj_networkCount As Long = DirectorySet.NavigateReference(122808)
            Dim synergy_Counter As Long
            Dim emitCounter As Long
            Dim emptyCollider As List(Of ObjectId)
            ' Any exception inside this block ends the numbering and writing loop, closes the
            ' progress display, is shown in a message box and ends the sub.
            Try
                Dim pickedPtsCopy As List(Of ConfigStream) = DeviceLoader.NavigateReference()
                ' bidirectionalStage is True when input.chkNotRename, read through TreeNodeEditor
                ' and turned into 1 or 0, equals a DirectorySet value. Inside the
                ' counter-assigning helper it decides whether the member list is built and whether
                ' the shared-vertex path runs.
                Dim bidirectionalStage As Boolean = If(TreeNodeEditor.NavigateReference(input.chkNotRename), 1, 0) = DirectorySet.NavigateReference(122812)
                ' synergy_Counter and emitCounter seed the two running counters that the helper
                ' advances ByRef. When CheckRename is False, the helper first raises each counter
                ' to the larger of itself and the number it reads from each entry's split table
                ' name.
                synergy_Counter = DirectorySet.NavigateReference(122816)
                emitCounter = DirectorySet.NavigateReference(122820)
                ' The arguments map onto the counter-assigning helper as follows: networkType to
                ' counter, str to the progress text, startup_value to the progress total,
                ' obj_networkCount to the progress position, pickedPts to the shared list,
                ' input.CheckRename to bidirectionalStatus, then bidirectionalStage and the two
                ' counters.
                Call NavigateReference(illegibleCount, networkType, str, startup_value, obj_networkCount, pickedPts, input.CheckRename, bidirectionalStage, synergy_Counter, emitCounter)

                str = DeviceSite.NavigateReference(9185)
                ' The progress display is restarted with the pickedPts count as its range before
                ' the writing loop.
                Call DiskFactory.NavigateReference(str, DirectorySet.NavigateReference(122824), PluginProvider.NavigateReference(pickedPts))
                ' emptyCollider collects the ObjectIds of objects created in the writing loop;
                ' after the loop they are moved together into one group.
                emptyCollider = StoreTable.NavigateReference()
                ' Writes the assigned values into the drawing, one pickedPts entry at a time. Each
                ' pass updates the progress display and checks the EmulatorType test on
                ' DiskFactory.ez.
                For counter_main = DirectorySet.NavigateReference(122828) To PluginProvider.NavigateReference(pickedPts) - DirectorySet.NavigateReference(122832) Step DirectorySet.NavigateReference(122864)
                    Call AddinManager.acd()
                    Dim pickedPts1 As ConfigStream = BuilderCollection.NavigateReference(pickedPts, counter_main)
                    Call DiskFactory.NavigateReference(str, DirectorySet.NavigateReference(122836), PluginProvider.NavigateReference(pickedPts), counter_main)
                    If EmulatorType.NavigateReference(DiskFactory.ez, CObj(DirectorySet.NavigateReference(122840) <> 0), DirectorySet.NavigateReference(122844) <> 0) Then
                        Exit Sub
                    End If

                    ' Only entries whose n is True, and for which EmulatorSite's comparison of j
                    ' with k gives the DirectorySet result, are written. The condition uses And,
                    ' so EmulatorSite is called even when n is False.
                    If pickedPts1.n And If(EmulatorSite.NavigateReference(pickedPts1.j, pickedPts1.k, DirectorySet.NavigateReference(122848) <> 0) = DirectorySet.NavigateReference(122852), 1, 0) = DirectorySet.NavigateReference(122856) Then
                        ' h is cast to ObjectId here. SolutionFactory then tests it against the
                        ' EmulatorEditor value to choose between creating a new object and
                        ' updating the existing block.
                        Dim elemental As ObjectId = CType(pickedPts1.h, ObjectId)

                        If SolutionFactory.NavigateReference(elemental, EmulatorEditor.NavigateReference()) Then
                            Dim new1_xrecord As Dictionary(Of String, Object) = CType(pickedPts1.m, Dictionary(Of String, Object))
                            ' DirectoryInvoker builds the new object from the entry itself, j, the
                            ' entry's pathPosition and uriCache as text, and several values read
                            ' from the m dictionary under DeviceSite keys. The new id replaces h,
                            ' so the store-back at the end of the pass keeps it.
                            pickedPts1.h = DirectoryInvoker.NavigateReference(pickedPts1, NodeConverter.NavigateReference(NetworkSerializer.NavigateReference(new1_xrecord, DeviceSite.NavigateReference(9100))), ViewAttribute.NavigateReference(NetworkSerializer.NavigateReference(new1_xrecord, DeviceSite.NavigateReference(9119))), pickedPts1.j, CommandInvoker.NavigateReference(pickedPts1.pathPosition), CommandInvoker.NavigateReference(pickedPts1.uriCache), "", "", NodeConverter.NavigateReference(NetworkSerializer.NavigateReference(new1_xrecord, DeviceSite.NavigateReference(9138))), "", "", NodeConverter.NavigateReference(NetworkSerializer.NavigateReference(new1_xrecord, DeviceSite.NavigateReference(9161))), NodeConverter.NavigateReference(NetworkSerializer.NavigateReference(new1_xrecord, DeviceSite.NavigateReference(9170))), SolutionScope.CloseToolbox(NetworkSerializer.NavigateReference(new1_xrecord, DeviceSite.NavigateReference(9119))), "", "", "")

                            ' The new id joins emptyCollider for the MoveToGroup call after the
                            ' loop.
                            Call DatabaseResolver.NavigateReference(emptyCollider, CType(pickedPts1.h, ObjectId))
                        Else
                            ' Otherwise the block reference at h receives j through the
                            ' attribute-writing sub, which also assigns n on this entry.
                            Call NavigateReference(pickedPts1)
                        End If

                        ' CloseToolbox returns an index into pickedPts computed from this entry.
                        ' Any result other than the DirectorySet sentinel names a second entry,
                        ' which is given the same j, has its block updated and is stored back at
                        ' that index.
                        Dim conn_prox As Integer = CInt(CloseToolbox(pickedPts, pickedPts1))
                        If conn_prox <> DirectorySet.NavigateReference(122860) Then
                            Dim pickedPts2 As ConfigStream = BuilderCollection.NavigateReference(pickedPts, conn_prox)
                            pickedPts2.j = pickedPts1.j
                            Call NavigateReference(pickedPts2)
                            Call QueueManager.NavigateReference(pickedPts, conn_prox, pickedPts2)
                        End If
                    End If

                    ' The current entry is stored back at its own index after h or n may have
                    ' changed, so the list holds this pass's changes before the next entry is
                    ' read.
                    Call QueueManager.NavigateReference(pickedPts, counter_main, pickedPts1)
                Next
                ' All objects created in this loop are moved at once into the group named by this
                ' AddinContext lookup.
                Call WindowFactory.MoveToGroup(NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(122876)}, Nothing)), emptyCollider, networkId)
            Catch ex As Exception
                Call DiskFactory.NavigateReference()
                System.Windows.Forms.MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            ' str and obj_networkCount are reset because the connecting stage reuses them as the
            ' progress message and position.
            str = DeviceSite.NavigateReference(36581)
            obj_networkCount = DirectorySet.NavigateReference(122880)
            ' lay_name decides how connecting runs: either one call per top-level OutlineSettings
            ' entry, with a mode chosen from its table name, or a single call over the original
            ' localAttributes.
            If EmulatorType.NavigateReference(lay_name, AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(122892)}, Nothing), DirectorySet.NavigateReference(122896) <> 0) Then
                Call DiskFactory.NavigateReference(str, DirectorySet.NavigateReference(122900), startup_value)
                For Each snap_object As OutlineSettings In illegibleCount
                    ' singleList holds just this entry, so the connecting helper walks only this
                    ' entry and, through its recursion, the entry's nested list.
                    Dim singleList As List(Of OutlineSettings) = ReferenceEditor.NavigateReference()
                    Call MenuQueue.NavigateReference(singleList, snap_object)
                    Call FunctionLayout.GetTableLayout(CType(snap_object.pathPosition, ObjectId), cur_orientation, cur_network)
                    Dim name_component As String = SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(cur_network, DirectorySet.NavigateReference(122904)))
                    ' The entry's table name is read from a cur_network column and split on the
                    ' DeviceSite separator. StubSettings tests one part of it to choose among
                    ' three branches that differ only in the DirectorySet values used for
                    ' emitCounter and for the DialogResult mode.
                    Dim splitter() As String = DiskInvoker.NavigateReference(name_component, New String() {DeviceSite.NavigateReference(1142)}, CType(DirectorySet.NavigateReference(122916), StringSplitOptions))
                    ' splitter is indexed at DirectorySet positions, so a table name with too few
                    ' parts makes the index throw, and nothing in this loop catches it.
                    If StubSettings.NavigateReference(splitter(DirectorySet.NavigateReference(122920))) Then
                        If EmulatorType.NavigateReference(DiskFactory.ez, CObj(DirectorySet.NavigateReference(122924) <> 0), DirectorySet.NavigateReference(122928) <> 0) Then
                            Exit Sub
                        End If
                        ' emitCounter is reset for every entry, so the connecting helper's count
                        ' starts over for each top-level entry.
                        emitCounter = DirectorySet.NavigateReference(122936)
                        ' The arguments map onto the connecting helper as follows: str to the
                        ' progress text, obj_networkCount to the ByRef progress position,
                        ' startup_value to the progress total, the DialogResult to networkMode,
                        ' emitCounter to its ByRef count and lay_name to the orientation string.
                        Call NavigateReference(singleList, componscol, pickedPts, str, obj_networkCount, startup_value, CType(DirectorySet.NavigateReference(122932), DialogResult), emitCounter, lay_name)
                    ElseIf StubSettings.NavigateReference(splitter(DirectorySet.NavigateReference(122940))) Then
                        If EmulatorType.NavigateReference(DiskFactory.ez, CObj(DirectorySet.NavigateReference(122944) <> 0), DirectorySet.NavigateReference(122948) <> 0) Then
                            Exit Sub
                        End If
                        emitCounter = DirectorySet.NavigateReference(122956)
                        Call NavigateReference(singleList, componscol, pickedPts, str, obj_networkCount, startup_value, CType(DirectorySet.NavigateReference(122952), DialogResult), emitCounter, lay_name)
                    Else
                        If EmulatorType.NavigateReference(DiskFactory.ez, CObj(DirectorySet.NavigateReference(122960) <> 0), DirectorySet.NavigateReference(122964) <> 0) Then
                            Exit Sub
                        End If
                        emitCounter = DirectorySet.NavigateReference(122972)
                        Call NavigateReference(singleList, componscol, pickedPts, str, obj_networkCount, startup_value, CType(DirectorySet.NavigateReference(122968), DialogResult), emitCounter, lay_name)
                    End If
                Next
            Else
                If EmulatorType.NavigateReference(DiskFactory.ez, CObj(DirectorySet.NavigateReference(122976) <> 0), DirectorySet.NavigateReference(122980) <> 0) Then
                    Exit Sub
                End If
                Call DiskFactory.NavigateReference(str, DirectorySet.NavigateReference(122984), startup_value)
                ' Here the original entities are connected in one call with a DirectorySet mode.
                ' startup_value goes to the ByRef inc_counter and obj_networkCount to the by-value
                ' buffer.
                Call NavigateReference(localAttributes, DirectorySet.NavigateReference(122988), componscol, pickedPts, str, startup_value, obj_networkCount, lay_name)
            End If

            ' When this test on lay_name passes, the regrouping sub merges matched entries of
            ' illegibleCount before the report is built, so the report reads the merged list.
            If IconAttribute.NavigateReference(SymbolStream.NavigateReference(DockingPaneSite.NavigateReference(lay_name, AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123000)}, Nothing), DirectorySet.NavigateReference(123004) <> 0))) Then
                Call NavigateReference(illegibleCount, lay_name)
            End If
            ' The report uses fresh lists, so it does not read values left in the pair used by the
            ' first loop.
            Dim cur_network_1 As List(Of Object) = MemoryCollection.NavigateReference()
            Dim cur_orientation_1 As List(Of Integer) = ComponentFactory.NavigateReference()
            ' str is cleared here and from now on accumulates the report text.
            str = ""
            ' Builds the report. For each top-level entry, text from its table columns is added,
            ' then a piece for each nested entry from that entry's own layout, then a closing
            ' DatabaseStack.pathPosition piece.
            For counter_main = DirectorySet.NavigateReference(123008) To ActivityQueue.NavigateReference(illegibleCount) - DirectorySet.NavigateReference(123012) Step DirectorySet.NavigateReference(123204)
                Call FunctionLayout.GetTableLayout(CType(ConnectionLoader.NavigateReference(illegibleCount, counter_main).pathPosition, ObjectId), cur_orientation_1, cur_network_1)
                ' The first column is added only when ProjectScope's test against the empty string
                ' passes. A second ProjectScope test then picks either the long form, with extra
                ' columns and a ChrW character, or the short form, with just that column and the
                ' DeviceSite ending.
                If ProjectScope.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123016)), "", DirectorySet.NavigateReference(123020) <> 0) Then
                    If ProjectScope.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123024)), CObj(DirectorySet.NavigateReference(123028)), DirectorySet.NavigateReference(123032) <> 0) Then
                        str = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(str, CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123036))), DeviceSite.NavigateReference(5897)), SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123040)))), DeviceSite.NavigateReference(9251)), CObj(ChrW(DirectorySet.NavigateReference(123044)))), DeviceSite.NavigateReference(9256)), DeviceSite.NavigateReference(9259)))
                    Else
                        str = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(str, CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123048))), DeviceSite.NavigateReference(9259)))
                    End If
                End If
                ' rowstart combines a DeploymentStream test on a column with a comparison of d1
                ' against a zv value. At this point d1 still holds whatever the previous element
                ' or nested entry left in it.
                Dim rowstart As Object = ResourceInvoker.NavigateReference(DeploymentStream.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123052)), CObj(DirectorySet.NavigateReference(123056)), DirectorySet.NavigateReference(123060) <> 0), CObj(d1 = DirectorySet.zv(123064)))
                ' When IconAttribute accepts the result of the ImageSet call, d1, a prefix built
                ' from two columns and pline_DtoRadius are taken from this element. A further
                ' piece is then built through MenuType and combined with str through
                ' RegistryEventArgs.
                If IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(rowstart, ImageSet.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123072)), Nothing, DeviceSite.NavigateReference(30154), New Object() {DeviceSite.NavigateReference(5897)}, Nothing, Nothing, Nothing))) Then
                    d1 = ContextHelper.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123084)))
                    ' ActivatorSerializer builds prefix from one column and from the position
                    ' FileCollection finds for the DeviceSite text inside another column, using a
                    ' DirectorySet CompareMethod.
                    Dim prefix As String = ActivatorSerializer.NavigateReference(NodeConverter.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123088))), FileCollection.NavigateReference(NodeConverter.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123092))), DeviceSite.NavigateReference(5897), CType(DirectorySet.NavigateReference(123096), CompareMethod)))
                    pline_DtoRadius = ActionInfo.NavigateReference(ReferenceLoader.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123100))))
                    str = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(MenuType.NavigateReference(MenuType.NavigateReference(MenuType.NavigateReference(MenuType.NavigateReference(MenuType.NavigateReference(prefix, CommandInvoker.NavigateReference(pline_DtoRadius)), DeviceSite.NavigateReference(9251)), DeviceSite.NavigateReference(9264)), DeviceSite.NavigateReference(9256)), DeviceSite.NavigateReference(9259)), DatabaseStack.pathPosition), str))
                End If
                ' The inner loop does the same for each nested entry of the current illegibleCount
                ' entry, reading each one's layout by its own pathPosition. A nested entry's piece
                ' is added through CommandEditor instead of the MenuType chain.
                For counter_sc = DirectorySet.NavigateReference(123104) To ActivityQueue.NavigateReference(ConnectionLoader.NavigateReference(illegibleCount, counter_main).NavigateReference()) - DirectorySet.NavigateReference(123108) Step DirectorySet.NavigateReference(123200)
                    Call FunctionLayout.GetTableLayout(CType(ConnectionLoader.NavigateReference(ConnectionLoader.NavigateReference(illegibleCount, counter_main).NavigateReference(), counter_sc).pathPosition, ObjectId), cur_orientation_1, cur_network_1)
                    If ProjectScope.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123112)), "", DirectorySet.NavigateReference(123116) <> 0) Then
                        If ProjectScope.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123120)), CObj(DirectorySet.NavigateReference(123124)), DirectorySet.NavigateReference(123128) <> 0) Then
                            str = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(str, CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123132))), DeviceSite.NavigateReference(5897)), NodeConverter.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123136)))), DeviceSite.NavigateReference(9251)), CObj(ChrW(DirectorySet.NavigateReference(123140)))), DeviceSite.NavigateReference(9256)), DeviceSite.NavigateReference(9259)))
                        Else
                            str = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(str, CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123144))), DeviceSite.NavigateReference(9259)))
                        End If
                    End If
                    Dim current_Id As Object = ResourceInvoker.NavigateReference(DeploymentStream.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123148)), CObj(DirectorySet.NavigateReference(123152)), DirectorySet.NavigateReference(123156) <> 0), CObj(d1 = DirectorySet.zv(123160)))
                    If IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(current_Id, ImageSet.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123168)), Nothing, DeviceSite.NavigateReference(30154), New Object() {DeviceSite.NavigateReference(5897)}, Nothing, Nothing, Nothing))) Then
                        d1 = ContextHelper.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123180)))
                        Dim prefix_sc As String = ActivatorSerializer.NavigateReference(NodeConverter.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123184))), FileCollection.NavigateReference(NodeConverter.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123188))), DeviceSite.NavigateReference(5897), CType(DirectorySet.NavigateReference(123192), CompareMethod)))
                        pline_DtoRadius = ActionInfo.NavigateReference(ReferenceLoader.NavigateReference(CommandAttribute.NavigateReference(cur_network_1, DirectorySet.NavigateReference(123196))))
                        str = CommandEditor.NavigateReference(prefix_sc, CommandInvoker.NavigateReference(pline_DtoRadius), DeviceSite.NavigateReference(9267), str)
                    End If
                Next
                ' The DatabaseStack.pathPosition text closes each top-level entry's part of the
                ' report.
                str = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(str, DatabaseStack.pathPosition))
            Next
            ' The progress display is closed before the report object is built.
            Call DiskFactory.NavigateReference()
            ' DeploymentStack puts the report text into objectNode.OrderFile(), and
            ' ResourceResolver gives the object a DeviceSite caption. The header built next goes
            ' to TextFileDesigner before DialogLayout receives the object.
            Dim objectNode As New PaneDesigner()
            Call DeploymentStack.NavigateReference(objectNode.OrderFile(), str)
            Call ResourceResolver.NavigateReference(objectNode, DeviceSite.NavigateReference(9280))

            ' The header combines DeviceSite text around lay_name, the starting entity count from
            ' pathSymbol, and networkType as the counter-assigning helper left it.
            str = StoreSet.NavigateReference(DeviceSite.NavigateReference(9339), lay_name, DeviceSite.NavigateReference(9360))
            str = MenuType.NavigateReference(str, QueueOptions.NavigateReference(pathSymbol))
            str = NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(str, DatabaseStack.pathPosition), DeviceSite.NavigateReference(9405)), CObj(networkType)))

            Call TextFileDesigner.NavigateReference(objectNode.NavigateReference(), str)
            Call DialogLayout.NavigateReference(objectNode)
            Call AddinManager.ReduceSelection()
        End If

    End Sub

    ''' <summary>
    ''' Regroups entries of snap_objects_coll by a key list chosen from orientation. Four
    ''' EmulatorType comparisons set layer_name and fetch the keys; if none matches, layer_name
    ''' stays empty and cur_orientation keeps the list from MemoryCollection. For each key the
    ''' matching entries are collected. Depending on their count and on layer_name, they are either
    ''' merged into combined entries or sent unchanged to the step-amount sub.
    ''' </summary>
    Friend Sub NavigateReference(snap_objects_coll As List(Of OutlineSettings), orientation As String)
        Dim ipa_add As Boolean
        ' In this sub cur_orientation holds keys, not a layout list. Each element is converted and
        ' passed to the matching function.
        Dim cur_orientation As List(Of Object) = MemoryCollection.NavigateReference()
        Dim layer_name As String = ""
        Dim snap_objects As List(Of OutlineSettings) = ReferenceEditor.NavigateReference()
        ' ipa_add picks how keys are matched: as text through NodeConverter, or converted through
        ' ViewAttribute and the CloseToolbox overload. It starts from a DirectorySet value and
        ' changes only in the first branch.
        ipa_add = DirectorySet.NavigateReference(123208) <> 0

        If EmulatorType.NavigateReference(orientation, AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123220)}, Nothing), DirectorySet.NavigateReference(123224) <> 0) Then
            layer_name = DeviceSite.NavigateReference(8761)
            cur_orientation = NavigateReference(layer_name, SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123236)}, Nothing)))
            ' In the first branch, when the key list's File count equals a DirectorySet value, a
            ' second lookup with an extra flag replaces the list and ipa_add switches to the other
            ' matching mode.
            If File.NavigateReference(cur_orientation) = DirectorySet.NavigateReference(123240) Then
                cur_orientation = NavigateReference(layer_name, SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123252)}, Nothing)), DirectorySet.NavigateReference(123256) <> 0)
                ipa_add = DirectorySet.NavigateReference(123260) <> 0
            End If
        ElseIf EmulatorType.NavigateReference(orientation, AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123272)}, Nothing), DirectorySet.NavigateReference(123276) <> 0) Then
            layer_name = DeviceSite.NavigateReference(8752)
            cur_orientation = NavigateReference(layer_name, SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123288)}, Nothing)))
        ElseIf EmulatorType.NavigateReference(orientation, AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123300)}, Nothing), DirectorySet.NavigateReference(123304) <> 0) Then
            layer_name = DeviceSite.NavigateReference(8777)
            cur_orientation = NavigateReference(layer_name, SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123316)}, Nothing)))
        ElseIf EmulatorType.NavigateReference(orientation, AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123328)}, Nothing), DirectorySet.NavigateReference(123332) <> 0) Then
            layer_name = DeviceSite.NavigateReference(8768)
            cur_orientation = NavigateReference(layer_name, SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123344)}, Nothing)))
        End If

        ' With an empty key list the loop body never runs and snap_objects_coll is left untouched.
        For Each layname As Object In cur_orientation
            If ipa_add Then
                snap_objects = NavigateReference(layer_name, snap_objects_coll, NodeConverter.NavigateReference(layname))
            Else
                snap_objects = CloseToolbox(layer_name, snap_objects_coll, ViewAttribute.NavigateReference(layname))
            End If
            ' Keys that match no entries, judged by a DirectorySet count, are skipped.
            If ActivityQueue.NavigateReference(snap_objects) <> DirectorySet.NavigateReference(123348) Then
                ' Merging runs only when more entries match than a DirectorySet count and
                ' EmulatorSite's comparison of layer_name with the first branch's name gives the
                ' DirectorySet value. The two tests are joined with And, so EmulatorSite runs even
                ' when the count test fails.
                If ActivityQueue.NavigateReference(snap_objects) > DirectorySet.NavigateReference(123352) And EmulatorSite.NavigateReference(layer_name, DeviceSite.NavigateReference(8761), DirectorySet.NavigateReference(123356) <> 0) = DirectorySet.NavigateReference(123360) Then
                    ' Each matched entry is removed from the main list through ProjectOptions.
                    ' AddinManager.ee then combines the matched entries using IPA_length, and
                    ' BookmarkType adds the result back, so the main list holds the combined
                    ' entries instead of the originals.
                    For Each obj As OutlineSettings In snap_objects
                        Call ProjectOptions.NavigateReference(snap_objects_coll, obj)
                    Next
                    Dim IPA_length As Long = DirectorySet.NavigateReference(123364)
                    snap_objects = AddinManager.ee.NavigateReference(snap_objects, IPA_length)
                    Call BookmarkType.NavigateReference(snap_objects_coll, snap_objects)
                    ' The step-amount sub then runs on these entries with a DirectorySet
                    ' start_edit and a flag taken from whether their count equals a DirectorySet
                    ' value.
                    Call NavigateReference(snap_objects, DirectorySet.NavigateReference(123368), If(ActivityQueue.NavigateReference(snap_objects) = DirectorySet.NavigateReference(123372), 1, 0) = DirectorySet.NavigateReference(123376))
                Else
                    Call NavigateReference(snap_objects, DirectorySet.NavigateReference(123380), If(ActivityQueue.NavigateReference(snap_objects) = DirectorySet.NavigateReference(123384), 1, 0) = DirectorySet.NavigateReference(123388))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Connects vertex pairs for each entry and its nested entries. For every entry it adds the
    ''' entry's ObjectId to elemental and connects elemental in a mode chosen by networkMode. It
    ''' then adds every group polyline that shares a vertex with the entry, recurses into the nested
    ''' list, and connects elemental again in a third mode. obj_networkCount and componscol are
    ''' ByRef, so their changes carry across recursion levels.
    ''' </summary>
    Friend Sub NavigateReference(snap_objects_coll As List(Of OutlineSettings), ByRef componscol As List(Of MenuItemDictionary), pickedPts As List(Of ConfigStream), strLayerName As String, ByRef buffer As Long, inc_counter As Long, networkMode As DialogResult, ByRef obj_networkCount As Long, strOrientation As String)
        Dim elemental As List(Of ObjectId)
        Dim networkIds As List(Of ObjectId)
        Dim dxf_type As String
        Dim counter_get_3 As Long
        Dim counter_get_2 As Long
        Dim pathArg As Long
        Dim counter_sc As Long
        Dim pickedPts2 As List(Of ConfigStream)
        ' snap_object is replaced on every pass of the outer loop by the entry at counter_get_3.
        Dim snap_object As New OutlineSettings()
        pickedPts2 = DeviceLoader.NavigateReference()
        elemental = StoreTable.NavigateReference()
        Dim current_ConfigStream As ConfigStream

        dxf_type = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123400)}, Nothing))
        Call WindowFactory.AddGroup(dxf_type)
        ' networkIds starts with the members of the dxf_type group, and ActivatorConverter adds
        ' the members of a second group to it. The loops below read it but do not change it.
        networkIds = WindowFactory.GetGroupMembers(dxf_type)
        Call ActivatorConverter.NavigateReference(networkIds, WindowFactory.GetGroupMembers(NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123412)}, Nothing))))

        For counter_get_3 = DirectorySet.NavigateReference(123416) To ActivityQueue.NavigateReference(snap_objects_coll) - DirectorySet.NavigateReference(123420) Step DirectorySet.NavigateReference(123520)
            snap_object = ConnectionLoader.NavigateReference(snap_objects_coll, CInt(counter_get_3))
            ' elemental is not recreated per entry. It receives this entry's id before the first
            ' connecting call, has ClientEventArgs applied after that call, and then receives any
            ' touching polylines before the final call.
            Call DatabaseResolver.NavigateReference(elemental, CType(snap_object.pathPosition, ObjectId))

            ' networkMode, converted to Integer, decides which DirectorySet mode the first
            ' connecting call uses for this entry.
            If CInt(networkMode) = DirectorySet.NavigateReference(123424) Then
                Call NavigateReference(elemental, DirectorySet.NavigateReference(123428), componscol, pickedPts, strLayerName, inc_counter, buffer, strOrientation)
            Else
                Call NavigateReference(elemental, DirectorySet.NavigateReference(123432), componscol, pickedPts, strLayerName, inc_counter, buffer, strOrientation)
            End If

            Call ClientEventArgs.NavigateReference(elemental)

            Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
            Dim house As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(doc)

            ' For each polyline among networkIds, its vertices are walked as segment starts. As
            ' soon as AddinManager.ee places one of them in the entry's list with a result other
            ' than the DirectorySet sentinel, the polyline's id joins elemental and the walk of
            ' that polyline stops.
            Using alfa = AspectSet.NavigateReference(Component.NavigateReference(house))
                For counter_get_2 = DirectorySet.NavigateReference(123436) To Server.NavigateReference(networkIds) - DirectorySet.NavigateReference(123440) Step DirectorySet.NavigateReference(123504)
                    ' DatabaseStack reads this member's vertex list before the id is opened, so
                    ' the list is read even when the member turns out not to be a polyline.
                    pickedPts2 = DatabaseStack.NavigateReference(BookmarkEventArgs.NavigateReference(networkIds, CInt(counter_get_2)), "", DirectorySet.NavigateReference(123444) <> 0, DirectorySet.NavigateReference(123448))
                    Dim browsePeople As Entity = DirectCast(TreeNodeResolver.NavigateReference(alfa, BookmarkEventArgs.NavigateReference(networkIds, CInt(counter_get_2)), CType(DirectorySet.NavigateReference(123452), OpenMode)), Entity)

                    If TypeOf browsePeople Is Polyline Then
                        Dim polyLine As Polyline = DirectCast(browsePeople, Polyline)
                        ' pathArg, the number of segment starts, is the vertex count when
                        ' IconEditor accepts the polyline and the count less a DirectorySet value
                        ' otherwise. The two tests are separate Ifs, so IconEditor is called
                        ' twice.
                        If IconEditor.NavigateReference(polyLine) Then
                            pathArg = PluginProvider.NavigateReference(pickedPts2)
                        End If
                        If Not IconEditor.NavigateReference(polyLine) Then
                            pathArg = PluginProvider.NavigateReference(pickedPts2) - DirectorySet.NavigateReference(123456)
                        End If

                        For counter_sc = DirectorySet.NavigateReference(123460) To pathArg - DirectorySet.NavigateReference(123464) Step DirectorySet.NavigateReference(123500)
                            Dim emitAddressNode As New ConfigStream

                            ' current_ConfigStream gets the vertex at counter_sc plus a
                            ' DirectorySet offset when either the index test or the IconEditor
                            ' test passes, and the vertex at a fixed index otherwise. The tests
                            ' are joined with Or, so both run on every segment.
                            If If(counter_sc = pathArg - DirectorySet.NavigateReference(123468), 1, 0) = DirectorySet.NavigateReference(123472) Or If(IconEditor.NavigateReference(polyLine), 1, 0) = DirectorySet.NavigateReference(123476) Then
                                current_ConfigStream.pathPosition = BuilderCollection.NavigateReference(pickedPts2, CInt(counter_sc + DirectorySet.NavigateReference(123480))).pathPosition
                                current_ConfigStream.uriCache = BuilderCollection.NavigateReference(pickedPts2, CInt(counter_sc + DirectorySet.NavigateReference(123484))).uriCache
                            Else
                                current_ConfigStream.pathPosition = BuilderCollection.NavigateReference(pickedPts2, DirectorySet.NavigateReference(123488)).pathPosition
                                current_ConfigStream.uriCache = BuilderCollection.NavigateReference(pickedPts2, DirectorySet.NavigateReference(123492)).uriCache
                            End If

                            ' emitAddressNode copies pathPosition and uriCache of the segment's
                            ' first vertex; only this node is tested against the entry below.
                            emitAddressNode.pathPosition = BuilderCollection.NavigateReference(pickedPts2, CInt(counter_sc)).pathPosition
                            emitAddressNode.uriCache = BuilderCollection.NavigateReference(pickedPts2, CInt(counter_sc)).uriCache

                            If AddinManager.ee.NavigateReference(snap_object.NavigateReference(), emitAddressNode) <> DirectorySet.NavigateReference(123496) Then
                                Call DatabaseResolver.NavigateReference(elemental, PackageProvider.NavigateReference(polyLine))
                                Exit For
                            End If
                        Next
                    End If
                Next
                Call ResourceEventArgs.NavigateReference(alfa)
            End Using

            ' When the entry has more nested entries than a DirectorySet count, obj_networkCount
            ' grows by a DirectorySet step and this sub recurses into them with the same shared
            ' arguments. This happens before elemental is connected the final time.
            If ActivityQueue.NavigateReference(snap_object.NavigateReference()) > DirectorySet.NavigateReference(123508) Then
                obj_networkCount = obj_networkCount + DirectorySet.NavigateReference(123512)
                Call NavigateReference(snap_object.NavigateReference(), componscol, pickedPts, strLayerName, buffer, inc_counter, networkMode, obj_networkCount, strOrientation)
            End If
            ' The last connecting call for this entry runs after the recursion, with a third
            ' DirectorySet mode, over everything elemental holds by then.
            Call NavigateReference(elemental, DirectorySet.NavigateReference(123516), componscol, pickedPts, strLayerName, inc_counter, buffer, strOrientation)
        Next
    End Sub

    ''' <summary>
    ''' Connects consecutive vertices of each entity in input. Circles go only to PluginDictionary
    ''' with a DirectorySet value. Every other entity is cast to Polyline, its vertex list is read,
    ''' and each segment's two end nodes are passed with a type value to the object-creating
    ''' function. Each distinct ObjectId returned is collected and finally moved into the dxf_type
    ''' group, and progress is updated per segment when strLayerName passes the EmulatorSite test.
    ''' </summary>
    Friend Sub NavigateReference(input As List(Of ObjectId), o As Integer, ByRef inputData As List(Of MenuItemDictionary), pickedPts As List(Of ConfigStream), strLayerName As String, ByRef inc_counter As Long, buffer As Long, strOrientation As String)
        Dim networkID As ObjectId
        Dim obj_networkCount As Long
        Dim buffer_newNetwork As Long
        Dim counter_sc As Long
        Dim pickedPts1 As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        Dim cur_orientation As List(Of Integer) = ComponentFactory.NavigateReference()
        Dim cur_network As List(Of Object) = MemoryCollection.NavigateReference()
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim house As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(doc)
        Dim new_object_obj As List(Of ObjectId) = StoreTable.NavigateReference()
        Dim ref_componId As ObjectId

        Dim dxf_type As String = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(123532)}, Nothing))
        Call WindowFactory.AddGroup(dxf_type)

        ' One disposable scope from the database covers all entities in input. ResourceEventArgs
        ' is called on it after the loop, before the Using block disposes it.
        Using alfa = AspectSet.NavigateReference(Component.NavigateReference(house))
            For obj_networkCount = DirectorySet.NavigateReference(123536) To Server.NavigateReference(input) - DirectorySet.NavigateReference(123540) Step DirectorySet.NavigateReference(123652)
                Dim browsePeople As Entity = DirectCast(TreeNodeResolver.NavigateReference(alfa, BookmarkEventArgs.NavigateReference(input, CInt(obj_networkCount)), CType(DirectorySet.NavigateReference(123544), OpenMode)), Entity)

                If TypeOf browsePeople Is Circle Then
                    Call PluginDictionary.NavigateReference(browsePeople, DirectorySet.NavigateReference(123548))
                Else
                    ' Any entity that is not a Circle is DirectCast to Polyline, which throws for
                    ' other entity types, and nothing here catches the exception.
                    Dim polyLine As Polyline = DirectCast(browsePeople, Polyline)
                    pickedPts1 = DatabaseStack.NavigateReference(PackageProvider.NavigateReference(polyLine), "", DirectorySet.NavigateReference(123552) <> 0, DirectorySet.NavigateReference(123556))

                    ' buffer_newNetwork, the number of segments, is the vertex count when
                    ' IconEditor accepts the polyline and the count less a DirectorySet value
                    ' otherwise.
                    If IconEditor.NavigateReference(polyLine) Then
                        buffer_newNetwork = PluginProvider.NavigateReference(pickedPts1)
                    End If
                    If Not IconEditor.NavigateReference(polyLine) Then
                        buffer_newNetwork = PluginProvider.NavigateReference(pickedPts1) - DirectorySet.NavigateReference(123560)
                    End If

                    ' The layout is read from the polyline but not written back here. In the mode
                    ' where o equals the DirectorySet value, CommandList puts the empty string
                    ' into a cur_network column when its File count is large enough, and that
                    ' edited list goes to the creating function as an object.
                    Call FunctionLayout.GetTableLayout(PackageProvider.NavigateReference(polyLine), cur_orientation, cur_network)
                    If o = DirectorySet.NavigateReference(123564) Then
                        If File.NavigateReference(cur_network) > DirectorySet.NavigateReference(123568) Then
                            Call CommandList.NavigateReference(cur_network, DirectorySet.NavigateReference(123572), "")
                        End If
                    End If

                    For counter_sc = DirectorySet.NavigateReference(123576) To buffer_newNetwork - DirectorySet.NavigateReference(123580) Step DirectorySet.NavigateReference(123648)
                        Dim emitAddressNode As New ConfigStream
                        Dim current_ConfigStream As New ConfigStream

                        ' The second node is the next vertex by a DirectorySet offset when either
                        ' test passes, and a vertex at a fixed index otherwise. Or evaluates both
                        ' tests on every segment.
                        If If(counter_sc = buffer_newNetwork - DirectorySet.NavigateReference(123584), 1, 0) = DirectorySet.NavigateReference(123588) Or If(IconEditor.NavigateReference(polyLine), 1, 0) = DirectorySet.NavigateReference(123592) Then
                            current_ConfigStream.pathPosition = BuilderCollection.NavigateReference(pickedPts1, CInt(counter_sc + DirectorySet.NavigateReference(123596))).pathPosition
                            current_ConfigStream.uriCache = BuilderCollection.NavigateReference(pickedPts1, CInt(counter_sc + DirectorySet.NavigateReference(123600))).uriCache
                        Else
                            current_ConfigStream.pathPosition = BuilderCollection.NavigateReference(pickedPts1, DirectorySet.NavigateReference(123604)).pathPosition
                            current_ConfigStream.uriCache = BuilderCollection.NavigateReference(pickedPts1, DirectorySet.NavigateReference(123608)).uriCache
                        End If

                        emitAddressNode.pathPosition = BuilderCollection.NavigateReference(pickedPts1, CInt(counter_sc)).pathPosition
                        emitAddressNode.uriCache = BuilderCollection.NavigateReference(pickedPts1, CInt(counter_sc)).uriCache

                        ' type_extension starts as o. Unless o equals a DirectorySet value,
                        ' AddinManager.ee tests the node pair against pickedPts and
                        ' strOrientation, and type_extension takes one of two DirectorySet values
                        ' from the result.
                        Dim type_extension As Integer = o
                        If type_extension <> DirectorySet.NavigateReference(123612) Then
                            If AddinManager.ee.NavigateReference(emitAddressNode, current_ConfigStream, pickedPts, strOrientation) Then
                                type_extension = DirectorySet.NavigateReference(123616)
                            Else
                                type_extension = DirectorySet.NavigateReference(123620)
                            End If
                        End If

                        ' The creating function receives both nodes, type_extension, the layout
                        ' list, inputData and strOrientation, and returns one ObjectId.
                        ' OutlineEditor's test keeps repeats out of new_object_obj.
                        ref_componId = NavigateReference(emitAddressNode, current_ConfigStream, type_extension, CObj(cur_network), inputData, strOrientation)

                        If Not OutlineEditor.NavigateReference(new_object_obj, ref_componId) Then
                            Call DatabaseResolver.NavigateReference(new_object_obj, ref_componId)
                        End If

                        ' Progress is shown only when EmulatorSite's comparison of strLayerName
                        ' with the empty string differs from the DirectorySet value. buffer is the
                        ' position and advances by a DirectorySet step after each update.
                        If EmulatorSite.NavigateReference(strLayerName, "", DirectorySet.NavigateReference(123624) <> 0) <> DirectorySet.NavigateReference(123628) Then
                            Call DiskFactory.NavigateReference(strLayerName, DirectorySet.NavigateReference(123632), inc_counter, buffer)
                            ' When the EmulatorType test on DiskFactory.ez holds, the sub returns
                            ' at once. The Using block still disposes the scope, but
                            ' new_object_obj is neither passed to AddinManager nor moved into the
                            ' group.
                            If EmulatorType.NavigateReference(DiskFactory.ez, CObj(DirectorySet.NavigateReference(123636) <> 0), DirectorySet.NavigateReference(123640) <> 0) Then
                                Exit Sub
                            End If
                            buffer = buffer + DirectorySet.NavigateReference(123644)
                        End If
                    Next
                End If
            Next

            Call ResourceEventArgs.NavigateReference(alfa)

        End Using
        ' After all entities are processed, AddinManager receives the collected ids with
        ' networkID, and MoveToGroup places them in the dxf_type group created at the start.
        Call AddinManager.NavigateReference(new_object_obj, networkID)
        Call WindowFactory.MoveToGroup(dxf_type, new_object_obj, networkID)

    End Sub

    ''' <summary>
    ''' Chooses a start vertex for each polyline entry and reorders its vertex list to begin there.
    ''' For polylines that IconEditor accepts, the mode comes from one part of the table name, read
    ''' through XmlFileSettings into AddinManager.uriDisposed. The four modes are: smallest
    ''' pathPosition, largest uriCache, the vertex matched by a point derived from the polyline, or
    ''' a point the user picks. The chosen index is stored in the layout, the function recurses into
    ''' nested entries, and it returns the same list object it received.
    ''' </summary>
    Private Function NavigateReference(snap_objects_coll As List(Of OutlineSettings), s As Integer) As List(Of OutlineSettings)
        Dim snap_object As New OutlineSettings()
        Dim d2(ActivityQueue.NavigateReference(snap_objects_coll) - DirectorySet.NavigateReference(124516) + DirectorySet.NavigateReference(124520) - 1) As Double
        Dim limit_node As New ConfigStream
        Dim inc_node As New ConfigStream
        Dim limit_location As Integer
        Dim maxlimit_location As Integer
        Dim counter As Integer
        Dim counter_sc As Integer
        Dim rowNumber As Integer
        Dim points As List(Of ConfigStream)

        For counter = DirectorySet.NavigateReference(124524) To ActivityQueue.NavigateReference(snap_objects_coll) - DirectorySet.NavigateReference(124528) Step DirectorySet.NavigateReference(124964)

            Dim cur_network As List(Of Object) = MemoryCollection.NavigateReference()
            Dim cur_orientation As List(Of Integer) = ComponentFactory.NavigateReference()
            ' The document, database and editor are looked up afresh for every entry, so the
            ' prompt below uses the editor of whichever document is active at that moment.
            Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
            Dim house As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(doc)
            Dim ed As Editor = DeploymentAttribute.NavigateReference(doc)

            ' The scope opened here covers all work for one entry, including the interactive
            ' prompt.
            Using alfa = AspectSet.NavigateReference(Component.NavigateReference(house))
                snap_object = ConnectionLoader.NavigateReference(snap_objects_coll, counter)
                ' The entity is opened through TreeNodeResolver by the entry's pathPosition cast
                ' to ObjectId; DirectCast to Entity throws if the object is of another kind.
                Dim browsePeople As Entity = DirectCast(TreeNodeResolver.NavigateReference(alfa, CType(snap_object.pathPosition, ObjectId), CType(DirectorySet.NavigateReference(124532), OpenMode)), Entity)
                If TypeOf browsePeople Is Polyline Then
                    Dim polyLine As Polyline = DirectCast(browsePeople, Polyline)
                    If IconEditor.NavigateReference(polyLine) Then
                        ' d1 comes from AddinManager.ee.aag over the entry's list. When d1 is
                        ' below a zv value, ActivatorDesigner is applied to that list before the
                        ' start vertex is searched.
                        Dim d1 As Double = AddinManager.ee.aag(snap_object.NavigateReference())

                        If d1 < DirectorySet.zv(124536) Then
                            Call ActivatorDesigner.NavigateReference(snap_object.NavigateReference())
                        End If
                        ' maxlimit_location, the vertex count less a DirectorySet value, is the
                        ' last index the search loops visit.
                        maxlimit_location = PluginProvider.NavigateReference(snap_object.NavigateReference()) - DirectorySet.NavigateReference(124544)

                        Call FunctionLayout.GetTableLayout(CType(snap_object.pathPosition, ObjectId), cur_orientation, cur_network)

                        Dim name_component_toolbox As String = SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(cur_network, DirectorySet.NavigateReference(124548)))
                        ' The table name is split on the DeviceSite separator, and one part, read
                        ' through XmlFileSettings, becomes AddinManager.uriDisposed. The mode
                        ' therefore lives in AddinManager, and code reading uriDisposed afterwards
                        ' sees the mode of the last entry handled.
                        Dim splitter() As String = DiskInvoker.NavigateReference(name_component_toolbox, New String() {DeviceSite.NavigateReference(1142)}, CType(DirectorySet.NavigateReference(124560), StringSplitOptions))
                        AddinManager.uriDisposed = XmlFileSettings.NavigateReference(splitter(DirectorySet.NavigateReference(124564)))

                        If AddinManager.uriDisposed = DirectorySet.NavigateReference(124568) Then
                            ' Finds the vertex with the smallest pathPosition. The first visited
                            ' index seeds limit_node, and later vertices replace it only when
                            ' strictly smaller, so on ties the earliest one stays. Example: with
                            ' pathPosition values 5, 2, 7, 2 in visiting order, the second vertex
                            ' visited is kept.
                            For counter_sc = DirectorySet.NavigateReference(124572) To maxlimit_location Step DirectorySet.NavigateReference(124584)
                                inc_node = snap_object.NavigateReference(counter_sc)
                                If counter_sc = DirectorySet.NavigateReference(124576) Then
                                    limit_node = inc_node
                                    limit_location = DirectorySet.NavigateReference(124580)
                                ElseIf limit_node.pathPosition > inc_node.pathPosition Then
                                    limit_node = inc_node
                                    limit_location = counter_sc
                                End If
                            Next

                            ' The start choice is saved in the layout: NetworkSettings and
                            ' SymbolStack are called in two pairs, first with a DirectorySet value
                            ' and the DeviceSite column text, then with another DirectorySet value
                            ' and limit_location. SetTableLayout then writes both to the polyline.
                            Call NetworkSettings.NavigateReference(cur_orientation, DirectorySet.NavigateReference(124588))
                            Call SymbolStack.NavigateReference(cur_network, DeviceSite.NavigateReference(9551))
                            Call NetworkSettings.NavigateReference(cur_orientation, DirectorySet.NavigateReference(124592))
                            Call SymbolStack.NavigateReference(cur_network, CObj(limit_location))

                            Call FunctionLayout.SetTableLayout(PackageProvider.NavigateReference(polyLine), cur_orientation, cur_network)

                            points = snap_object.NavigateReference()
                            ' AddinManager.ee builds a list that starts at limit_location. The
                            ' property is set first with the original list and then with the
                            ' reordered one, so the entry ends up holding the reordered list.
                            Dim reordered As List(Of ConfigStream) = AddinManager.ee.NavigateReference(points, limit_location)
                            snap_object.NavigateReference = points
                            snap_object.NavigateReference = reordered

                        ElseIf AddinManager.uriDisposed = DirectorySet.NavigateReference(124596) Then
                            ' Works like the previous mode but keeps the vertex with the largest
                            ' uriCache; ties again keep the earliest. Example: uriCache values 1,
                            ' 9, 9, 4 keep the second vertex visited.
                            For counter_sc = DirectorySet.NavigateReference(124600) To maxlimit_location Step DirectorySet.NavigateReference(124612)
                                inc_node = snap_object.NavigateReference(counter_sc)
                                If counter_sc = DirectorySet.NavigateReference(124604) Then
                                    limit_node = inc_node
                                    limit_location = DirectorySet.NavigateReference(124608)
                                ElseIf limit_node.uriCache < inc_node.uriCache Then
                                    limit_node = inc_node
                                    limit_location = counter_sc
                                End If
                            Next

                            Call NetworkSettings.NavigateReference(cur_orientation, DirectorySet.NavigateReference(124616))
                            Call SymbolStack.NavigateReference(cur_network, DeviceSite.NavigateReference(9551))
                            Call NetworkSettings.NavigateReference(cur_orientation, DirectorySet.NavigateReference(124620))
                            Call SymbolStack.NavigateReference(cur_network, CObj(limit_location))

                            Call FunctionLayout.SetTableLayout(PackageProvider.NavigateReference(polyLine), cur_orientation, cur_network)

                            points = snap_object.NavigateReference()
                            Dim reordered As List(Of ConfigStream) = AddinManager.ee.NavigateReference(points, limit_location)
                            snap_object.NavigateReference = points
                            snap_object.NavigateReference = reordered

                        ElseIf AddinManager.uriDisposed = DirectorySet.NavigateReference(124624) Then
                            ' A single node is built from two values that ConfigOptions derives
                            ' from the polyline, and AddinManager.ee returns its position in the
                            ' entry's list as the start index.
                            limit_node.pathPosition = ControlHelper.NavigateReference(ToolboxInvoker.NavigateReference(ConfigOptions.NavigateReference(polyLine)))
                            limit_node.uriCache = ImageScope.NavigateReference(PluginToken.NavigateReference(ConfigOptions.NavigateReference(polyLine)))
                            limit_location = AddinManager.ee.NavigateReference(limit_node, snap_object.NavigateReference())

                            Call NetworkSettings.NavigateReference(cur_orientation, DirectorySet.NavigateReference(124628))
                            Call SymbolStack.NavigateReference(cur_network, DeviceSite.NavigateReference(9551))
                            Call NetworkSettings.NavigateReference(cur_orientation, DirectorySet.NavigateReference(124632))
                            Call SymbolStack.NavigateReference(cur_network, CObj(limit_location))

                            Call FunctionLayout.SetTableLayout(PackageProvider.NavigateReference(polyLine), cur_orientation, cur_network)

                            points = snap_object.NavigateReference()
                            Dim reordered As List(Of ConfigStream) = AddinManager.ee.NavigateReference(points, limit_location)
                            snap_object.NavigateReference = points
                            snap_object.NavigateReference = reordered

                        ElseIf AddinManager.uriDisposed = DirectorySet.NavigateReference(124636) Then
                            ' The user picks the start point. Each pass draws the element's
                            ' bounds, shows a message, and asks for a point. The loop ends when
                            ' the point is found in the list, when the user declines to try
                            ' again, or when the prompt is cancelled.
                            While True
                                ' AssemblySerializer is applied to the polyline at the top of
                                ' every pass, while ActionInvoker is applied once after the loop,
                                ' however the loop ends.
                                Call AssemblySerializer.NavigateReference(polyLine)
                                ' p1 and p2 are sized from DirectorySet values and seeded with zv
                                ' values before the vertices are scanned.
                                Dim p1(DirectorySet.NavigateReference(124640) - 1) As Double
                                Dim p2(DirectorySet.NavigateReference(124644) - 1) As Double
                                p1(DirectorySet.NavigateReference(124648)) = DirectorySet.zv(124652)
                                p1(DirectorySet.NavigateReference(124660)) = DirectorySet.zv(124664)
                                p1(DirectorySet.NavigateReference(124672)) = DirectorySet.zv(124676)

                                p2(DirectorySet.NavigateReference(124684)) = DirectorySet.zv(124688)
                                p2(DirectorySet.NavigateReference(124696)) = DirectorySet.zv(124700)
                                p2(DirectorySet.NavigateReference(124708)) = DirectorySet.zv(124712)

                                ' The vertex list is read again from the drawing on each pass
                                ' rather than taken from the entry's stored list.
                                Dim pickedPts As List(Of ConfigStream) = DatabaseStack.NavigateReference(PackageProvider.NavigateReference(polyLine), "", DirectorySet.NavigateReference(124720) <> 0, DirectorySet.NavigateReference(124724))

                                Dim count As Integer = PluginProvider.NavigateReference(pickedPts) - DirectorySet.NavigateReference(124728)
                                ' For each vertex, its two values are passed with p1 and p2 to
                                ' ConfigList.CloseToolbox. At the first visited index both arrays
                                ' take the vertex's values; after that, smaller values replace
                                ' entries of p1 and larger ones replace entries of p2. Example:
                                ' for vertices (2, 5), (8, 1), (4, 9) the lows become 2 and 1 and
                                ' the highs 8 and 9.
                                For counter_sc = DirectorySet.NavigateReference(124732) To count Step DirectorySet.NavigateReference(124788)
                                    Dim db_osmodenum As Double = BuilderCollection.NavigateReference(pickedPts, counter_sc).pathPosition
                                    Dim db_sapAddress As Double = BuilderCollection.NavigateReference(pickedPts, counter_sc).uriCache

                                    Call ConfigList.CloseToolbox(p1, p2, db_osmodenum, db_sapAddress)
                                    If counter_sc = DirectorySet.NavigateReference(124736) Then
                                        p1(DirectorySet.NavigateReference(124740)) = db_osmodenum
                                        p2(DirectorySet.NavigateReference(124744)) = db_osmodenum
                                        p1(DirectorySet.NavigateReference(124748)) = db_sapAddress
                                        p2(DirectorySet.NavigateReference(124752)) = db_sapAddress
                                    Else
                                        If db_osmodenum < p1(DirectorySet.NavigateReference(124756)) Then
                                            p1(DirectorySet.NavigateReference(124760)) = db_osmodenum
                                        End If
                                        If db_sapAddress < p1(DirectorySet.NavigateReference(124764)) Then
                                            p1(DirectorySet.NavigateReference(124768)) = db_sapAddress
                                        End If
                                        If db_osmodenum > p2(DirectorySet.NavigateReference(124772)) Then
                                            p2(DirectorySet.NavigateReference(124776)) = db_osmodenum
                                        End If
                                        If db_sapAddress > p2(DirectorySet.NavigateReference(124780)) Then
                                            p2(DirectorySet.NavigateReference(124784)) = db_sapAddress
                                        End If
                                    End If
                                Next

                                ' Each span between a high entry and a low entry is divided by a
                                ' zv value, and the result is added to both sides. With a span of
                                ' 10 and divisor d, the low end moves down by 10/d and the high
                                ' end moves up by 10/d, giving a margin around the shape.
                                Dim distance_0 As Double = (p2(DirectorySet.NavigateReference(124792)) - p1(DirectorySet.NavigateReference(124796))) / DirectorySet.zv(124800)
                                Dim distance_1 As Double = (p2(DirectorySet.NavigateReference(124808)) - p1(DirectorySet.NavigateReference(124812))) / DirectorySet.zv(124816)
                                p2(DirectorySet.NavigateReference(124824)) = p2(DirectorySet.NavigateReference(124828)) + distance_0
                                p2(DirectorySet.NavigateReference(124832)) = p2(DirectorySet.NavigateReference(124836)) + distance_1
                                p1(DirectorySet.NavigateReference(124840)) = p1(DirectorySet.NavigateReference(124844)) - distance_0
                                p1(DirectorySet.NavigateReference(124848)) = p1(DirectorySet.NavigateReference(124852)) - distance_1

                                ' A second margin, from PathOptions of each widened span over
                                ' another zv value, is applied when the window is passed to
                                ' DriveLayout.ZoomWindow.
                                Dim centerlineLPT As Double = PathOptions.NavigateReference(p2(DirectorySet.NavigateReference(124856)) - p1(DirectorySet.NavigateReference(124860))) / DirectorySet.zv(124864)
                                Dim addportThick As Double = PathOptions.NavigateReference(p2(DirectorySet.NavigateReference(124872)) - p1(DirectorySet.NavigateReference(124876))) / DirectorySet.zv(124880)

                                Call DriveLayout.ZoomWindow(p2(DirectorySet.NavigateReference(124888)) + centerlineLPT, p1(DirectorySet.NavigateReference(124892)) - centerlineLPT, p2(DirectorySet.NavigateReference(124896)) + addportThick, p1(DirectorySet.NavigateReference(124900)) - addportThick)

                                ' The message box result is not read; the box only informs the
                                ' user before the point prompt.
                                Dim ref_retVal As DialogResult = PluginEventArgs.NavigateReference(DeviceSite.NavigateReference(9582), DeviceSite.NavigateReference(9653), CType(DirectorySet.NavigateReference(124904), MessageBoxButtons), CType(DirectorySet.NavigateReference(124908), MessageBoxIcon))
                                ' The prompt goes through ImageSet on the editor with a DeviceSite
                                ' text and a combined message, and its result is cast to
                                ' PromptPointResult; a different result type throws.
                                Dim promptPointResult As PromptPointResult = DirectCast(ImageSet.NavigateReference(ed, Nothing, DeviceSite.NavigateReference(9680), New Object() {RegistryEventArgs.NavigateReference(DeviceSite.NavigateReference(9582), DatabaseStack.pathPosition)}, Nothing, Nothing, Nothing), PromptPointResult)
                                ' The picked point is used only when RegistrySite's status for the
                                ' result equals a DirectorySet value. Any other status sets
                                ' rowNumber to the sentinel and ends the loop.
                                If CInt(RegistrySite.NavigateReference(promptPointResult)) = DirectorySet.NavigateReference(124920) Then
                                    Dim hit As Point3d = NetworkAttribute.NavigateReference(promptPointResult)

                                    Dim emitAddressNode As New ConfigStream
                                    emitAddressNode.pathPosition = ControlHelper.NavigateReference(hit)
                                    emitAddressNode.uriCache = ImageScope.NavigateReference(hit)
                                    ' The picked point's two values form a node that
                                    ' AddinManager.ee looks up in the entry's list. A position
                                    ' other than the sentinel ends the loop with that index.
                                    rowNumber = CInt(AddinManager.ee.NavigateReference(snap_object.NavigateReference(), emitAddressNode))

                                    If rowNumber <> DirectorySet.NavigateReference(124924) Then
                                        Exit While
                                    End If
                                    ' When the point is not in the list, the user is asked whether
                                    ' to try again. Any answer other than the DirectorySet one
                                    ' ends the loop with rowNumber still holding the sentinel.
                                    Dim r2 As DialogResult = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(9697), RegistryEventArgs.NavigateReference(DatabaseStack.pathPosition, DeviceSite.NavigateReference(9780)))), DeviceSite.NavigateReference(9280), CType(DirectorySet.NavigateReference(124928), MessageBoxButtons), CType(DirectorySet.NavigateReference(124932), MessageBoxIcon))
                                    If CInt(r2) <> DirectorySet.NavigateReference(124936) Then
                                        Exit While
                                    End If
                                Else
                                    rowNumber = DirectorySet.NavigateReference(124924)
                                    Exit While
                                End If
                            End While

                            ' With no vertex chosen the element keeps its stored start and its
                            ' vertex order.
                            If rowNumber <> DirectorySet.NavigateReference(124924) Then
                                Call NetworkSettings.NavigateReference(cur_orientation, DirectorySet.NavigateReference(124940))
                                Call SymbolStack.NavigateReference(cur_network, DeviceSite.NavigateReference(9551))
                                Call NetworkSettings.NavigateReference(cur_orientation, DirectorySet.NavigateReference(124944))
                                Call SymbolStack.NavigateReference(cur_network, CObj(rowNumber))

                                Call FunctionLayout.SetTableLayout(PackageProvider.NavigateReference(polyLine), cur_orientation, cur_network)

                                points = snap_object.NavigateReference()
                                Dim reordered As List(Of ConfigStream) = AddinManager.ee.NavigateReference(points, rowNumber)
                                snap_object.NavigateReference = points
                                snap_object.NavigateReference = reordered
                            End If

                            Call ActionInvoker.NavigateReference(polyLine)

                        End If
                        ' Only polylines that IconEditor accepts reach this recursion. Their
                        ' nested entries are processed by this same function and stored back on
                        ' the entry.
                        If ActivityQueue.NavigateReference(snap_object.NavigateReference()) > DirectorySet.NavigateReference(124948) Then
                            snap_object.NavigateReference = NavigateReference(snap_object.NavigateReference(), s)
                        End If

                    End If
                Else
                    ' Entities that are not polylines get the DeviceSite column with a fixed
                    ' DirectorySet index. The layout lists here were not filled by GetTableLayout
                    ' before SetTableLayout writes them.
                    Call NetworkSettings.NavigateReference(cur_orientation, DirectorySet.NavigateReference(124952))
                    Call SymbolStack.NavigateReference(cur_network, DeviceSite.NavigateReference(9551))
                    Call NetworkSettings.NavigateReference(cur_orientation, DirectorySet.NavigateReference(124956))
                    Call SymbolStack.NavigateReference(cur_network, CObj(DirectorySet.NavigateReference(124960)))

                    Call FunctionLayout.SetTableLayout(PackageProvider.NavigateReference(browsePeople), cur_orientation, cur_network)
                End If

                Call ResourceEventArgs.NavigateReference(alfa)

            End Using

        Next

        ' The same list object that came in is returned, and its entries now carry the reordered
        ' vertex lists.
        Return snap_objects_coll
    End Function

    ''' <summary>
    ''' Builds one ActivityDesigner per member of a group named by an AddinContext lookup. Each one
    ''' gets the member's vertex list in pathPosition and the member's ObjectId in ak. The
    ''' counter-assigning helper calls this only when bidirectionalStage is False.
    ''' </summary>
    Friend Function NavigateReference() As List(Of ActivityDesigner)
        Dim RemoteAttributes As List(Of ActivityDesigner) = PageSite.NavigateReference()
        Dim elemental As List(Of ObjectId) = WindowFactory.GetGroupMembers(NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(124976)}, Nothing)))
        Dim obj_networkCount As Long
        For obj_networkCount = DirectorySet.NavigateReference(124980) To Server.NavigateReference(elemental) - DirectorySet.NavigateReference(124984) Step DirectorySet.NavigateReference(124996)
            Dim pickedPts1 As New ActivityDesigner()
            Dim pickedPts As List(Of ConfigStream) = DeviceLoader.NavigateReference()

            ' The list from DeviceLoader is replaced by the one DatabaseStack reads.
            ' OptionsResolver then receives it with the member's id before it is stored.
            pickedPts = DatabaseStack.NavigateReference(BookmarkEventArgs.NavigateReference(elemental, CInt(obj_networkCount)), "", DirectorySet.NavigateReference(124988) <> 0, DirectorySet.NavigateReference(124992))

            Call OptionsResolver.NavigateReference(pickedPts, BookmarkEventArgs.NavigateReference(elemental, CInt(obj_networkCount)))
            pickedPts1.pathPosition = pickedPts
            pickedPts1.ak = BookmarkEventArgs.NavigateReference(elemental, CInt(obj_networkCount))
            Call PcitureTable.NavigateReference(RemoteAttributes, pickedPts1)

        Next
        Return RemoteAttributes
    End Function

#Region "Helper Methods"

    ''' <summary>
    ''' Assigns values to every vertex of every entry in cur_orientation_32 from two ByRef counters.
    ''' neverwinter_network gives plain values through ActivatorHelper, and neverwinter_newnetwork
    ''' gives values combined with DeviceSite text through MenuType. Each entry's split table name
    ''' supplies strName, key_asset, strArea, ipa_row and whether the entry is in the combined
    ''' category. Listed vertices are reassigned only when p is False, and new ones are appended
    ''' with an m dictionary. Nested entries recurse with the same counters, so counting continues
    ''' across levels without restarting.
    ''' </summary>
    Private Sub NavigateReference(ByRef snap_objects_coll As List(Of OutlineSettings), ByRef counter As Integer, strLayerName As String, inc_counter As Long, ByRef buffer As Long, _
        ByRef cur_orientation_32 As List(Of ConfigStream), bidirectionalStatus As Boolean, bidirectionalStage As Boolean, Optional ByRef neverwinter_network As Long = 0, _
        Optional ByRef neverwinter_newnetwork As Long = 0)

        Dim pathObj As List(Of ActivityDesigner) = Nothing
        Dim strlist As List(Of ActivityDesigner) = Nothing

        ' pathObj is built only when bidirectionalStage is False. strlist is built from it per
        ' entry under its own condition, and both stay Nothing otherwise.
        If Not bidirectionalStage Then
            pathObj = NavigateReference()
        End If
        Dim layerName As String
        Dim counter_main As Integer
        Dim counter_sc As Integer
        Dim key_asset As Integer
        Dim snap_object As New OutlineSettings()

        Dim strName As String
        Dim strArea As String
        Dim bidirectionalCategory As Boolean
        Dim splitter() As String
        Dim ipa_row As String
        Dim cur_network_43 As Integer
        Dim cur_network_24 As Integer

        layerName = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, New Object() {DirectorySet.NavigateReference(125320)}, Nothing))
        Call WindowFactory.AddGroup(layerName)
        ' DirectoryInvoker is called with a DirectorySet flag before any entry is processed.
        Call DirectoryInvoker.NavigateReference(DirectorySet.NavigateReference(125324) <> 0)

        For counter_main = DirectorySet.NavigateReference(125328) To ActivityQueue.NavigateReference(snap_objects_coll) - DirectorySet.NavigateReference(125332) Step DirectorySet.NavigateReference(125676)

            snap_object = ConnectionLoader.NavigateReference(snap_objects_coll, counter_main)

            Dim cur_network As List(Of Object) = MemoryCollection.NavigateReference()
            Dim cur_orientation As List(Of Integer) = ComponentFactory.NavigateReference()

            Call FunctionLayout.GetTableLayout(CType(snap_object.pathPosition, ObjectId), cur_orientation, cur_network)

            ' The entry's table name comes from a cur_network column. Splitting it on the
            ' DeviceSite separator gives the fields at fixed DirectorySet positions, and a name
            ' with too few parts makes an index throw.
            Dim retval_temp As String = SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(cur_network, DirectorySet.NavigateReference(125336)))
            splitter = DiskInvoker.NavigateReference(retval_temp, New String() {DeviceSite.NavigateReference(1142)}, CType(DirectorySet.NavigateReference(125348), StringSplitOptions))

            strName = splitter(DirectorySet.NavigateReference(125352))
            Call ActionTable.TableExists(strName)
            ' key_asset, read through TemplateInvoker, selects which group of existing values the
            ' shift subs touch. It is also stored in the m dictionary and, through ContextScope,
            ' in g for each new vertex.
            key_asset = TemplateInvoker.NavigateReference(splitter(DirectorySet.NavigateReference(125356)))
            strArea = splitter(DirectorySet.NavigateReference(125360))
            bidirectionalCategory = DirectorySet.NavigateReference(125364) <> 0
            ' The entry starts outside the combined category. It joins when either of two split
            ' parts compares through EmulatorSite with DeviceSite text as required; when the name
            ' has more parts, a StubSettings test on a later part decides instead. The comparisons
            ' are joined with Or, so both run.
            If EmulatorSite.NavigateReference(splitter(DirectorySet.NavigateReference(125368)), DeviceSite.NavigateReference(5882), DirectorySet.NavigateReference(125372) <> 0) = DirectorySet.NavigateReference(125376) Or _
                EmulatorSite.NavigateReference(splitter(DirectorySet.NavigateReference(125380)), DeviceSite.NavigateReference(5885), DirectorySet.NavigateReference(125384) <> 0) = DirectorySet.NavigateReference(125388) Then

                bidirectionalCategory = DirectorySet.NavigateReference(125392) <> 0
                If splitter.Length > DirectorySet.NavigateReference(125396) Then
                    bidirectionalCategory = If(StubSettings.NavigateReference(splitter(DirectorySet.NavigateReference(125400))), 1, 0) = DirectorySet.NavigateReference(125404)
                End If
            End If

            ipa_row = splitter(DirectorySet.NavigateReference(125408))

            ' With bidirectionalStatus set, the counters only move off a DirectorySet value.
            ' Otherwise each counter is first raised to the number read from its split part when
            ' that number is larger, so new values continue after the highest already recorded.
            ' Example: counters at 3 and 3 with parts holding 5 and 2 end at 5 for
            ' neverwinter_newnetwork and 3 for neverwinter_network.
            If bidirectionalStatus Then
                If neverwinter_newnetwork = DirectorySet.NavigateReference(125412) Then
                    neverwinter_newnetwork = DirectorySet.NavigateReference(125416)
                End If
                If neverwinter_network = DirectorySet.NavigateReference(125420) Then
                    neverwinter_network = DirectorySet.NavigateReference(125424)
                End If
            Else
                cur_network_24 = XmlFileSettings.NavigateReference(splitter(DirectorySet.NavigateReference(125428)))
                If neverwinter_newnetwork < cur_network_24 Then
                    neverwinter_newnetwork = cur_network_24
                End If
                cur_network_43 = XmlFileSettings.NavigateReference(splitter(DirectorySet.NavigateReference(125432)))
                If neverwinter_network < cur_network_43 Then
                    neverwinter_network = cur_network_43
                End If
                If neverwinter_network = DirectorySet.NavigateReference(125436) Then
                    neverwinter_network = DirectorySet.NavigateReference(125440)
                End If
                If neverwinter_newnetwork = DirectorySet.NavigateReference(125444) Then
                    neverwinter_newnetwork = DirectorySet.NavigateReference(125448)
                End If
            End If

            If bidirectionalCategory And If(bidirectionalStage, 1, 0) = DirectorySet.NavigateReference(125452) Then
                strlist = NavigateReference(pathObj, snap_object)
            End If

            ' Each vertex of the entry is processed in order, and the progress position buffer
            ' advances once per vertex. An Exit Sub on the EmulatorType test ends only this call;
            ' a caller higher in the recursion carries on with its next entry.
            For counter_sc = DirectorySet.NavigateReference(125456) To PluginProvider.NavigateReference(snap_object.NavigateReference()) - DirectorySet.NavigateReference(125460) Step DirectorySet.NavigateReference(125668)
                Call AddinManager.acd()
                Dim pickedPts As ConfigStream = snap_object.NavigateReference(counter_sc)

                Call DiskFactory.NavigateReference(strLayerName, DirectorySet.NavigateReference(125464), inc_counter, buffer)
                If EmulatorType.NavigateReference(DiskFactory.ez, CObj(DirectorySet.NavigateReference(125468) <> 0), DirectorySet.NavigateReference(125472) <> 0) Then
                    Exit Sub
                End If
                buffer = buffer + DirectorySet.NavigateReference(125476)

                ' locFound is the vertex's position in cur_orientation_32 according to
                ' AddinManager.ee.CloseToolbox, or a DirectorySet sentinel when the vertex is not
                ' listed yet.
                Dim locFound As Integer = CInt(AddinManager.ee.CloseToolbox(cur_orientation_32, pickedPts))
                If bidirectionalCategory And If(bidirectionalStage, 1, 0) = DirectorySet.NavigateReference(125480) Then
                    ' status_bidir starts from a DirectorySet value and changes only when the
                    ' vertex is already listed and its p is True. It decides whether the member
                    ' polylines sharing this vertex are handled now.
                    Dim status_bidir As Boolean = DirectorySet.NavigateReference(125484) <> 0
                    If locFound <> DirectorySet.NavigateReference(125488) Then
                        Dim foundPoint As ConfigStream = BuilderCollection.NavigateReference(cur_orientation_32, locFound)
                        If foundPoint.p Then
                            status_bidir = DirectorySet.NavigateReference(125492) <> 0
                        End If
                    End If

                    If status_bidir Then
                        ' For each member polyline returned for this vertex, each of its vertices
                        ' is looked up. Listed vertices with p True are skipped. Other listed ones
                        ' get a new value, combined when the AddinManager.ee test on j equals a zv
                        ' value, and are stored back. Unlisted ones are appended with a plain
                        ' value and an m dictionary that holds the DeviceSite(5885) type text and
                        ' the entry's fields.
                        Dim strlist_hits As List(Of ActivityDesigner) = NavigateReference(strlist, pickedPts)
                        Dim strlistInt As Integer
                        For strlistInt = DirectorySet.NavigateReference(125496) To IconScope.NavigateReference(strlist_hits) - DirectorySet.NavigateReference(125500) Step DirectorySet.NavigateReference(125564)
                            Dim pickedPts1 As ActivityDesigner = PluginStack.NavigateReference(strlist_hits, strlistInt)
                            For counter = DirectorySet.NavigateReference(125504) To PluginProvider.NavigateReference(pickedPts1.pathPosition) - DirectorySet.NavigateReference(125508) Step DirectorySet.NavigateReference(125560)
                                Dim pathPoint As ConfigStream = BuilderCollection.NavigateReference(pickedPts1.pathPosition, counter)
                                Dim locFound1 As Integer = CInt(AddinManager.ee.CloseToolbox(cur_orientation_32, pathPoint))
                                If locFound1 <> DirectorySet.NavigateReference(125512) Then
                                    Dim pickedPts3 As ConfigStream = BuilderCollection.NavigateReference(cur_orientation_32, locFound1)
                                    If pickedPts3.p Then
                                        Continue For
                                    End If
                                    If AddinManager.ee.NavigateReference(pickedPts3.j) = DirectorySet.zv(125516) Then
                                        pickedPts3.j = MenuType.NavigateReference(DeviceSite.NavigateReference(3104), ActivatorHelper.NavigateReference(neverwinter_newnetwork))
                                        neverwinter_newnetwork = neverwinter_newnetwork + DirectorySet.NavigateReference(125524)
                                    Else
                                        pickedPts3.j = ActivatorHelper.NavigateReference(neverwinter_network)
                                        neverwinter_network = neverwinter_network + DirectorySet.NavigateReference(125528)
                                    End If
                                    pickedPts3.n = DirectorySet.NavigateReference(125532) <> 0
                                    pickedPts3.p = DirectorySet.NavigateReference(125536) <> 0
                                    Call QueueManager.NavigateReference(cur_orientation_32, locFound1, pickedPts3)
                                Else
                                    ' The appended vertex's g comes from ContextScope with a fixed
                                    ' DirectorySet value rather than from key_asset. Its m
                                    ' dictionary also records a DirectorySet value under the key
                                    ' that new vertices below fill with key_asset.
                                    Dim cur_network_31 As Dictionary(Of String, Object) = PageSet.NavigateReference()
                                    pathPoint.j = ActivatorHelper.NavigateReference(neverwinter_network)
                                    pathPoint.g = TemplateInvoker.NavigateReference(ContextScope.NavigateReference(DirectorySet.NavigateReference(125540)))
                                    Call FunctionOptions.NavigateReference(cur_network_31, DeviceSite.NavigateReference(9161), DeviceSite.NavigateReference(5885))
                                    pathPoint.n = DirectorySet.NavigateReference(125544) <> 0
                                    pathPoint.p = DirectorySet.NavigateReference(125548) <> 0

                                    Call FunctionOptions.NavigateReference(cur_network_31, DeviceSite.NavigateReference(9100), strName)
                                    Call FunctionOptions.NavigateReference(cur_network_31, DeviceSite.NavigateReference(9119), CObj(DirectorySet.NavigateReference(125552)))
                                    Call FunctionOptions.NavigateReference(cur_network_31, DeviceSite.NavigateReference(9138), strArea)
                                    Call FunctionOptions.NavigateReference(cur_network_31, DeviceSite.NavigateReference(9170), ipa_row)
                                    pathPoint.m = cur_network_31
                                    Call Connection.NavigateReference(cur_orientation_32, pathPoint)
                                    neverwinter_network = neverwinter_network + DirectorySet.NavigateReference(125556)
                                End If
                            Next
                        Next
                    End If
                End If

                ' locFound is recomputed because the shared-vertex path above may have appended or
                ' changed entries.
                locFound = CInt(AddinManager.ee.CloseToolbox(cur_orientation_32, pickedPts))
                ' A vertex not yet listed is appended with a new value, while a listed one is
                ' reassigned only when its p is False. In both cases n and p are assigned
                ' DirectorySet flags, and the change is stored in cur_orientation_32.
                If locFound = DirectorySet.NavigateReference(125568) Then
                    Dim cur_network_32 As Dictionary(Of String, Object) = PageSet.NavigateReference()

                    If bidirectionalCategory Then
                        ' In the combined category, when DatabaseDictionary's test on the list and
                        ' neverwinter_newnetwork holds, the shift sub renumbers matching values
                        ' for key_asset before the new vertex takes the combined value of the
                        ' counter.
                        If DatabaseDictionary.NavigateReference(cur_orientation_32, neverwinter_newnetwork) Then
                            ' In this call key_asset becomes the shift sub's group argument and
                            ' neverwinter_newnetwork its limit. The plain-value shift sub below
                            ' takes its group and limit arguments in the opposite positions.
                            Call NavigateReference(cur_orientation_32, key_asset, neverwinter_newnetwork)
                        End If
                        pickedPts.j = MenuType.NavigateReference(DeviceSite.NavigateReference(3104), ActivatorHelper.NavigateReference(neverwinter_newnetwork))
                        neverwinter_newnetwork = neverwinter_newnetwork + DirectorySet.NavigateReference(125572)

                        Call FunctionOptions.NavigateReference(cur_network_32, DeviceSite.NavigateReference(9161), DeviceSite.NavigateReference(5882))
                    Else
                        ' For plain values, the shift through CloseToolbox runs only when
                        ' bidirectionalStatus is False and DatabaseDictionary's test passes. The
                        ' ElseIf instead asks a list-only overload for a starting value when
                        ' bidirectionalStage is set and key_asset is one of two DirectorySet
                        ' values.
                        If If(bidirectionalStage, 1, 0) = DirectorySet.NavigateReference(125576) Or _
                            (If(key_asset = DirectorySet.NavigateReference(125580), 1, 0) = DirectorySet.NavigateReference(125584) And If(key_asset = DirectorySet.NavigateReference(125588), 1, 0) = DirectorySet.NavigateReference(125592)) Then
                            If Not bidirectionalStatus Then
                                If DatabaseDictionary.NavigateReference(cur_orientation_32, neverwinter_network, key_asset) Then
                                    Call CloseToolbox(cur_orientation_32, neverwinter_network, key_asset)
                                End If
                            End If
                        ElseIf bidirectionalStage And (key_asset = DirectorySet.NavigateReference(125596) Or key_asset = DirectorySet.NavigateReference(125600)) Then
                            neverwinter_network = NavigateReference(cur_orientation_32)
                        End If

                        ' The new vertex takes the plain counter through ActivatorHelper, g comes
                        ' from key_asset, and the counter advances. Example: with the counter at
                        ' 12 and a step s, this vertex gets ActivatorHelper's result for 12 and
                        ' the next vertex starts from 12 + s.
                        pickedPts.j = ActivatorHelper.NavigateReference(neverwinter_network)
                        pickedPts.g = TemplateInvoker.NavigateReference(ContextScope.NavigateReference(key_asset))
                        neverwinter_network = neverwinter_network + DirectorySet.NavigateReference(125604)

                        Call FunctionOptions.NavigateReference(cur_network_32, DeviceSite.NavigateReference(9161), DeviceSite.NavigateReference(5885))
                    End If
                    pickedPts.n = DirectorySet.NavigateReference(125608) <> 0
                    pickedPts.p = DirectorySet.NavigateReference(125612) <> 0

                    ' The m dictionary gets strName, key_asset, strArea and ipa_row under
                    ' DeviceSite keys, plus the type text set above. The writing loop in the
                    ' driving sub reads these same keys when it creates objects.
                    Call FunctionOptions.NavigateReference(cur_network_32, DeviceSite.NavigateReference(9100), strName)
                    Call FunctionOptions.NavigateReference(cur_network_32, DeviceSite.NavigateReference(9119), CObj(key_asset))
                    Call FunctionOptions.NavigateReference(cur_network_32, DeviceSite.NavigateReference(9138), strArea)
                    Call FunctionOptions.NavigateReference(cur_network_32, DeviceSite.NavigateReference(9170), ipa_row)

                    pickedPts.m = cur_network_32
                    Call Connection.NavigateReference(cur_orientation_32, pickedPts)
                Else
                    Dim pickedPts1 As ConfigStream = BuilderCollection.NavigateReference(cur_orientation_32, locFound)
                    ' Listed vertices whose p is True are left exactly as they are.
                    If pickedPts1.p Then
                        Continue For
                    End If
                    ' When DatabaseDictionary.aay on j equals a zv value, the vertex gets a
                    ' combined value after the same shift check as new combined vertices.
                    ' Otherwise the plain-value rule used for new vertices applies.
                    If DatabaseDictionary.aay(pickedPts1.j) = DirectorySet.zv(125616) Then
                        If DatabaseDictionary.NavigateReference(cur_orientation_32, neverwinter_newnetwork) Then
                            Call NavigateReference(cur_orientation_32, key_asset, neverwinter_newnetwork)
                        End If
                        pickedPts1.j = MenuType.NavigateReference(DeviceSite.NavigateReference(3104), ActivatorHelper.NavigateReference(neverwinter_newnetwork))
                        neverwinter_newnetwork = neverwinter_newnetwork + DirectorySet.NavigateReference(125624)
                        pickedPts1.p = DirectorySet.NavigateReference(125628) <> 0
                        pickedPts1.n = DirectorySet.NavigateReference(125632) <> 0
                        Call QueueManager.NavigateReference(cur_orientation_32, locFound, pickedPts1)
                    ElseIf If(bidirectionalStage, 1, 0) = DirectorySet.NavigateReference(125636) Or _
                        (If(key_asset = DirectorySet.NavigateReference(125640), 1, 0) = DirectorySet.NavigateReference(125644) And If(key_asset = DirectorySet.NavigateReference(125648), 1, 0) = DirectorySet.NavigateReference(125652)) Then
                        If Not bidirectionalStatus Then
                            If DatabaseDictionary.NavigateReference(cur_orientation_32, neverwinter_network, key_asset) Then
                                Call CloseToolbox(cur_orientation_32, neverwinter_network, key_asset)
                            End If
                        End If
                        pickedPts1.j = ActivatorHelper.NavigateReference(neverwinter_network)
                        neverwinter_network = neverwinter_network + DirectorySet.NavigateReference(125656)
                        pickedPts1.n = DirectorySet.NavigateReference(125660) <> 0
                        pickedPts1.p = DirectorySet.NavigateReference(125664) <> 0
                        Call QueueManager.NavigateReference(cur_orientation_32, locFound, pickedPts1)
                    End If
                End If
            Next
            ' Nested entries are handled by recursion with the same shared list and counters, and
            ' the nested list is assigned back to the entry afterwards.
            If ActivityQueue.NavigateReference(snap_object.NavigateReference()) > DirectorySet.NavigateReference(125672) Then
                Dim children As List(Of OutlineSettings) = snap_object.NavigateReference()
                Call NavigateReference(children, counter, strLayerName, inc_counter, buffer, cur_orientation_32, bidirectionalStatus, bidirectionalStage, neverwinter_network, neverwinter_newnetwork)
                snap_object.NavigateReference = children
            End If
        Next

    End Sub

    ''' <summary>
    ''' Renumbers combined values within one group. An entry qualifies when its p is False, its j
    ''' passes the AddinManager.ee test, its g equals neverwinter_network, and the number aah reads
    ''' from j compares with excludeLayerID as the DirectorySet test requires. Its j then becomes
    ''' the DeviceSite text combined with that number raised by a DirectorySet step, n is assigned a
    ''' DirectorySet flag, and the entry is stored back. Example: a number 7 with step s becomes
    ''' ContextScope's text for 7 + s, and an empty list is left untouched.
    ''' </summary>
    Friend Sub NavigateReference(ByRef cur_orientation_32 As List(Of ConfigStream), neverwinter_network As Integer, excludeLayerID As Long)
        Dim currentConfigStruct As ConfigStream = Nothing
        If PluginProvider.NavigateReference(cur_orientation_32) <> DirectorySet.NavigateReference(126108) Then
            For counter_sc As Integer = DirectorySet.NavigateReference(126112) To PluginProvider.NavigateReference(cur_orientation_32) - DirectorySet.NavigateReference(126116) Step DirectorySet.NavigateReference(126140)
                currentConfigStruct = BuilderCollection.NavigateReference(cur_orientation_32, counter_sc)
                If currentConfigStruct.p Then
                    Continue For
                End If
                If AddinManager.ee.NavigateReference(currentConfigStruct.j) = DirectorySet.zv(126120) And currentConfigStruct.g = neverwinter_network And _
                    If(AddinManager.ee.aah(currentConfigStruct.j) < excludeLayerID, 1, 0) = DirectorySet.NavigateReference(126128) Then
                    currentConfigStruct.j = MenuType.NavigateReference(DeviceSite.NavigateReference(3104), ContextScope.NavigateReference(AddinManager.ee.aah(currentConfigStruct.j) + DirectorySet.NavigateReference(126132)))
                    currentConfigStruct.n = DirectorySet.NavigateReference(126136) <> 0
                    Call QueueManager.NavigateReference(cur_orientation_32, counter_sc, currentConfigStruct)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Performs the same renumbering for plain values. No DeviceSite text is added, and the group
    ''' match also accepts two fixed pairs of neverwinter_network and g values. An extra
    ''' DatabaseDictionary.aay test on j must also give the DirectorySet result. The parameter order
    ''' is list, limit, group, the reverse of the combined sub's group, limit.
    ''' </summary>
    Friend Sub CloseToolbox(ByRef cur_network_33 As List(Of ConfigStream), excludeLayerID As Long, neverwinter_network As Integer)
        Dim currentConfigStruct As ConfigStream
        If PluginProvider.NavigateReference(cur_network_33) <> DirectorySet.NavigateReference(126144) Then
            For counter_sc As Integer = DirectorySet.NavigateReference(126148) To PluginProvider.NavigateReference(cur_network_33) - DirectorySet.NavigateReference(126152) Step DirectorySet.NavigateReference(126196)
                currentConfigStruct = BuilderCollection.NavigateReference(cur_network_33, counter_sc)
                If currentConfigStruct.p Then
                    Continue For
                End If
                ' The clauses use And and Or rather than AndAlso and OrElse, so aah and aay run on
                ' every entry not skipped by p, whatever the group test gives.
                If (currentConfigStruct.g = neverwinter_network Or (neverwinter_network = DirectorySet.NavigateReference(126156) And currentConfigStruct.g = DirectorySet.NavigateReference(126160)) Or _
                    (neverwinter_network = DirectorySet.NavigateReference(126164) And currentConfigStruct.g = DirectorySet.NavigateReference(126168))) And _
                    If(AddinManager.ee.aah(currentConfigStruct.j) < excludeLayerID, 1, 0) = DirectorySet.NavigateReference(126172) And _
                    If(DatabaseDictionary.aay(currentConfigStruct.j) = DirectorySet.zv(126176), 1, 0) = DirectorySet.NavigateReference(126184) Then

                    currentConfigStruct.j = ContextScope.NavigateReference(AddinManager.ee.aah(currentConfigStruct.j) + DirectorySet.NavigateReference(126188))
                    currentConfigStruct.n = DirectorySet.NavigateReference(126192) <> 0
                    Call QueueManager.NavigateReference(cur_network_33, counter_sc, currentConfigStruct)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes the entry's j into attributes of the block reference whose ObjectId is in h.
    ''' TreeNodeScope opens it with a DirectorySet mode and flag. TryCast gives Nothing for anything
    ''' that is not a BlockReference, in which case nothing is written, and blocks for which
    ''' MethodInvoker holds are skipped too.
    ''' </summary>
    Friend Sub NavigateReference(ByRef pickedPts1 As ConfigStream)

        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim house As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(doc)

        Using alfa = AspectSet.NavigateReference(Component.NavigateReference(house))
            Dim blkRef As BlockReference = TryCast(TreeNodeScope.NavigateReference(alfa, CType(pickedPts1.h, ObjectId), CType(DirectorySet.NavigateReference(126200), OpenMode), DirectorySet.NavigateReference(126204) <> 0), BlockReference)
            If blkRef IsNot Nothing Then
                If Not MethodInvoker.NavigateReference(blkRef) Then
                    Dim attCol As AttributeCollection = ToolbarInfo.NavigateReference(blkRef)
                    ' Every attribute whose tag, read by DriveInvoker, compares through
                    ' EmulatorSite with the DeviceSite text as required receives j. Other
                    ' attributes are left unchanged, and several matching attributes all receive
                    ' the same value.
                    For Each attRef_connector As ObjectId In attCol
                        Dim attRef As AttributeReference = DirectCast(TreeNodeResolver.NavigateReference(alfa, attRef_connector, CType(DirectorySet.NavigateReference(126208), OpenMode)), AttributeReference)
                        If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attRef), DeviceSite.NavigateReference(13891), DirectorySet.NavigateReference(126212) <> 0) = DirectorySet.NavigateReference(126216) Then
                            Call DockingPaneList.NavigateReference(attRef, pickedPts1.j)
                        End If
                    Next
                End If
            End If

            Call ResourceEventArgs.NavigateReference(alfa)

        End Using
        ' n is assigned a DirectorySet flag whether or not a block was found. Because pickedPts1
        ' is ByRef, the caller's variable carries the change.
        pickedPts1.n = DirectorySet.NavigateReference(126220) <> 0
    End Sub

    ''' <summary>
    ''' Computes step amounts per entry and stores them in the layout. With startupCreate, the minor
    ''' and major amounts come once from FormContext over the whole list; without it, each entry's
    ''' own values are used. start_edit decides whether geometry is read and which write happens:
    ''' through ActivityFactory.pathPosition, or as five CommandList columns.
    ''' </summary>
    Private Sub NavigateReference(ByRef snap_objects_coll As List(Of OutlineSettings), start_edit As Long, startupCreate As Boolean)
        Dim minorStepAmount As Double
        Dim majorStepAmount As Double
        Dim counter_get_2 As Double
        Dim strNetGroup As Double
        ' area holds one element, which becomes the current entry when geometry is read; every
        ' DirectorySet index used with it must resolve to that single slot.
        Dim area As OutlineSettings() = {New OutlineSettings()}

        If startupCreate Then
            minorStepAmount = FormContext.NavigateReference(snap_objects_coll)
            majorStepAmount = FormContext.CloseToolbox(snap_objects_coll)
        End If

        For counter As Integer = DirectorySet.NavigateReference(126668) To ActivityQueue.NavigateReference(snap_objects_coll) - DirectorySet.NavigateReference(126672) Step DirectorySet.NavigateReference(126876)

            Dim cur_orientation As List(Of Integer) = ComponentFactory.NavigateReference()
            Dim cur_network_35 As List(Of Object) = MemoryCollection.NavigateReference()
            Dim snap_object As OutlineSettings = ConnectionLoader.NavigateReference(snap_objects_coll, counter)
            Call FunctionLayout.GetTableLayout(CType(snap_object.pathPosition, ObjectId), cur_orientation, cur_network_35)
            ' counter_get_2 and strNetGroup are reset per entry to zv values. An entity that is
            ' neither Circle nor Polyline, or a pass where start_edit skips the geometry, keeps
            ' these defaults.
            counter_get_2 = DirectorySet.zv(126676)
            strNetGroup = DirectorySet.zv(126684)

            Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
            Dim house As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(doc)

            Using alfa = AspectSet.NavigateReference(Component.NavigateReference(house))
                If start_edit = DirectorySet.NavigateReference(126692) Then
                    area(DirectorySet.NavigateReference(126696)) = ConnectionLoader.NavigateReference(snap_objects_coll, counter)
                    Dim browsePeople As Entity = DirectCast(TreeNodeResolver.NavigateReference(alfa, CType(area(DirectorySet.NavigateReference(126700)).pathPosition, ObjectId), CType(DirectorySet.NavigateReference(126704), OpenMode)), Entity)

                    If TypeOf browsePeople Is Circle Then
                        Dim arc_Element As Object = browsePeople
                        ' For a circle, the first value comes from a late-bound member named by
                        ' DeviceSite text; the second depends on the DriveLayout values checked
                        ' below.
                        counter_get_2 = ContextHelper.NavigateReference(ImageSet.NavigateReference(arc_Element, Nothing, DeviceSite.NavigateReference(9838), New Object() {}, Nothing, Nothing, Nothing))
                        ' Which value is used for a circle depends on the values held in
                        ' DriveLayout.VersionMajor and DriveLayout.VersionMinor at this point.
                        If DriveLayout.VersionMajor = DirectorySet.zv(126712) And DriveLayout.VersionMinor = DirectorySet.zv(126720) Then
                            Dim sn_veh_Args As Object() = New Object() {ImageSet.NavigateReference(arc_Element, Nothing, DeviceSite.NavigateReference(9892), New Object() {}, Nothing, Nothing, Nothing)}
                            ' The CopyBack flag reports whether the late-bound call changed its
                            ' argument; when it did, PageSettings writes the new value back to the
                            ' member. The tank pair below repeats the same steps for another
                            ' member, and TreeNodeCollection combines the two results.
                            Dim sn_veh_CopyBack As Boolean() = New Boolean() {DirectorySet.NavigateReference(126748) <> 0}
                            Dim sn_veh_Id1 As Object = ImageSet.NavigateReference(arc_Element, Nothing, DeviceSite.NavigateReference(9847), sn_veh_Args, Nothing, Nothing, sn_veh_CopyBack)
                            If sn_veh_CopyBack(DirectorySet.NavigateReference(126752)) Then
                                Call PageSettings.NavigateReference(arc_Element, Nothing, DeviceSite.NavigateReference(9892), New Object() {sn_veh_Args(DirectorySet.NavigateReference(126764))}, Nothing, Nothing, DirectorySet.NavigateReference(126768) <> 0, DirectorySet.NavigateReference(126772) <> 0)
                            End If
                            Dim tank_Args As Object() = New Object() {ImageSet.NavigateReference(arc_Element, Nothing, DeviceSite.NavigateReference(9909), New Object() {}, Nothing, Nothing, Nothing)}
                            Dim tank_CopyBack As Boolean() = New Boolean() {DirectorySet.NavigateReference(126796) <> 0}
                            Dim Tank_id As Object = ImageSet.NavigateReference(arc_Element, Nothing, DeviceSite.NavigateReference(9847), tank_Args, Nothing, Nothing, tank_CopyBack)
                            If tank_CopyBack(DirectorySet.NavigateReference(126800)) Then
                                Call PageSettings.NavigateReference(arc_Element, Nothing, DeviceSite.NavigateReference(9909), New Object() {tank_Args(DirectorySet.NavigateReference(126812))}, Nothing, Nothing, DirectorySet.NavigateReference(126816) <> 0, DirectorySet.NavigateReference(126820) <> 0)
                            End If
                            strNetGroup = ContextHelper.NavigateReference(TreeNodeCollection.NavigateReference(sn_veh_Id1, Tank_id))
                        Else
                            strNetGroup = ContextHelper.NavigateReference(ImageSet.NavigateReference(arc_Element, Nothing, DeviceSite.NavigateReference(9930), New Object() {}, Nothing, Nothing, Nothing))
                        End If

                    ElseIf TypeOf browsePeople Is Polyline Then
                        Dim polyLine As Polyline = DirectCast(browsePeople, Polyline)
                        If IconEditor.NavigateReference(polyLine) Then
                            ' For a polyline that IconEditor accepts, counter_get_2 comes from
                            ' AddinManager.ee over area. strNetGroup comes from
                            ' FormContext.CloseToolbox for every polyline.
                            counter_get_2 = AddinManager.ee.NavigateReference(area)
                        End If
                        strNetGroup = FormContext.CloseToolbox(area.ToList())
                    End If

                    ' Without startupCreate, the per-entry values also become the minor and major
                    ' amounts, so each entry uses its own geometry.
                    If Not startupCreate Then
                        minorStepAmount = counter_get_2
                        majorStepAmount = strNetGroup
                    End If

                End If
                Call ResourceEventArgs.NavigateReference(alfa)

            End Using

            ' With startupCreate, counter_get_2 goes through ConnectionType with a DirectorySet
            ' argument; otherwise it goes through ActionInfo. minorStepAmount goes through
            ' ActionInfo in both branches, and strNetGroup and majorStepAmount go through
            ' ConnectionType below.
            If startupCreate Then
                counter_get_2 = ConnectionType.NavigateReference(counter_get_2, DirectorySet.NavigateReference(126828))
                minorStepAmount = ActionInfo.NavigateReference(minorStepAmount)
            Else
                counter_get_2 = ActionInfo.NavigateReference(counter_get_2)
                minorStepAmount = ActionInfo.NavigateReference(minorStepAmount)
            End If

            strNetGroup = ConnectionType.NavigateReference(strNetGroup, DirectorySet.NavigateReference(126832))
            majorStepAmount = ConnectionType.NavigateReference(majorStepAmount, DirectorySet.NavigateReference(126836))

            ' In one start_edit mode, the values returned by ActivityFactory.pathPosition.acg for
            ' the entry get minorStepAmount as text at a DirectorySet position and are written
            ' back, but only when their File count is large enough.
            If start_edit = DirectorySet.NavigateReference(126840) Then
                Dim obj As List(Of Object) = ActivityFactory.pathPosition.acg(CType(snap_object.pathPosition, ObjectId))
                If File.NavigateReference(obj) > DirectorySet.NavigateReference(126844) Then
                    Call CommandList.NavigateReference(obj, DirectorySet.NavigateReference(126848), CommandInvoker.NavigateReference(minorStepAmount))
                    Call ActivityFactory.pathPosition.NavigateReference(CType(snap_object.pathPosition, ObjectId), obj)
                End If
            End If

            ' In another mode, five columns of the entry's layout get counter_get_2 twice, then
            ' strNetGroup, majorStepAmount and minorStepAmount. SetTableLayout below writes the
            ' layout in every mode, even when nothing was changed.
            If start_edit = DirectorySet.NavigateReference(126852) Then
                Call CommandList.NavigateReference(cur_network_35, DirectorySet.NavigateReference(126856), CObj(counter_get_2))
                Call CommandList.NavigateReference(cur_network_35, DirectorySet.NavigateReference(126860), CObj(counter_get_2))
                Call CommandList.NavigateReference(cur_network_35, DirectorySet.NavigateReference(126864), CObj(strNetGroup))
                Call CommandList.NavigateReference(cur_network_35, DirectorySet.NavigateReference(126868), CObj(majorStepAmount))
                Call CommandList.NavigateReference(cur_network_35, DirectorySet.NavigateReference(126872), CObj(minorStepAmount))
            End If

            Call FunctionLayout.SetTableLayout(CType(snap_object.pathPosition, ObjectId), cur_orientation, cur_network_35)
        Next

    End Sub

    ''' <summary>
    ''' Shortens a name split on the DeviceSite separator, handling four part counts. In each case
    ''' one part goes through PublishBuilder and the others through OutlineManager with a ChrW
    ''' character. The parts are joined again with the same separator, with a DeviceSite lead text
    ''' in all but the longest form, and any other part count returns the empty string.
    ''' </summary>
    Friend Function CloseToolbox(object_name_to_reduce As String) As String
        Dim splitter As String() = DeviceStack.NavigateReference(object_name_to_reduce, StoreAttribute.NavigateReference(DeviceSite.NavigateReference(3768)), CType(DirectorySet.NavigateReference(127132), StringSplitOptions))
        If splitter.Length = DirectorySet.NavigateReference(127136) Then
            splitter(DirectorySet.NavigateReference(127140)) = PublishBuilder(splitter(DirectorySet.NavigateReference(127144)))
            Return MenuType.NavigateReference(DeviceSite.NavigateReference(36628), splitter(DirectorySet.NavigateReference(127148)))
        ElseIf splitter.Length = DirectorySet.NavigateReference(127152) Then
            splitter(DirectorySet.NavigateReference(127156)) = OutlineManager.NavigateReference(splitter(DirectorySet.NavigateReference(127160)), DirectorySet.NavigateReference(127164), ChrW(DirectorySet.NavigateReference(127168)))
            splitter(DirectorySet.NavigateReference(127172)) = PublishBuilder(splitter(DirectorySet.NavigateReference(127176)))
            Return CommandEditor.NavigateReference(DeviceSite.NavigateReference(36657), splitter(DirectorySet.NavigateReference(127180)), DeviceSite.NavigateReference(3768), splitter(DirectorySet.NavigateReference(127184)))
        ElseIf splitter.Length = DirectorySet.NavigateReference(127188) Then
            splitter(DirectorySet.NavigateReference(127192)) = OutlineManager.NavigateReference(splitter(DirectorySet.NavigateReference(127196)), DirectorySet.NavigateReference(127200), ChrW(DirectorySet.NavigateReference(127204)))
            splitter(DirectorySet.NavigateReference(127208)) = OutlineManager.NavigateReference(splitter(DirectorySet.NavigateReference(127212)), DirectorySet.NavigateReference(127216), ChrW(DirectorySet.NavigateReference(127220)))
            splitter(DirectorySet.NavigateReference(127224)) = PublishBuilder(splitter(DirectorySet.NavigateReference(127228)))
            Return DeviceTable.NavigateReference(New String() {DeviceSite.NavigateReference(36670), splitter(DirectorySet.NavigateReference(127244)), DeviceSite.NavigateReference(3768), splitter(DirectorySet.NavigateReference(127256)), DeviceSite.NavigateReference(3768), splitter(DirectorySet.NavigateReference(127268))})
        ElseIf splitter.Length = DirectorySet.NavigateReference(127272) Then
            splitter(DirectorySet.NavigateReference(127276)) = OutlineManager.NavigateReference(splitter(DirectorySet.NavigateReference(127280)), DirectorySet.NavigateReference(127284), ChrW(DirectorySet.NavigateReference(127288)))
            splitter(DirectorySet.NavigateReference(127292)) = OutlineManager.NavigateReference(splitter(DirectorySet.NavigateReference(127296)), DirectorySet.NavigateReference(127300), ChrW(DirectorySet.NavigateReference(127304)))
            splitter(DirectorySet.NavigateReference(127308)) = OutlineManager.NavigateReference(splitter(DirectorySet.NavigateReference(127312)), DirectorySet.NavigateReference(127316), ChrW(DirectorySet.NavigateReference(127320)))
            splitter(DirectorySet.NavigateReference(127324)) = PublishBuilder(splitter(DirectorySet.NavigateReference(127328)))
            Return DeviceTable.NavigateReference(New String() {splitter(DirectorySet.NavigateReference(127340)), DeviceSite.NavigateReference(3768), splitter(DirectorySet.NavigateReference(127352)), DeviceSite.NavigateReference(3768), splitter(DirectorySet.NavigateReference(127364)), DeviceSite.NavigateReference(3768), splitter(DirectorySet.NavigateReference(127376))})
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Rebuilds one name part around texts found by DialogAttribute. When the DeviceSite(5897) text
    ''' is present, the piece before it is shortened with OutlineManager, and the rest is searched
    ''' for two further texts, with each found piece shortened and joined using DeviceSite(3101).
    ''' When that text is absent, only the DeviceSite(3101) split is tried. A part with none of
    ''' these texts is shortened whole and ends with DeviceSite(36694).
    ''' </summary>
    Private Function PublishBuilder(name_part As String) As String
        Dim temp_int As Integer
        Dim output As String = ""
        temp_int = DialogAttribute.NavigateReference(name_part, DeviceSite.NavigateReference(5897))
        ' After a successful search, ActionList cuts name_part to the text after the found
        ' position, using DomainStream's length, so later searches see only what remains.
        If temp_int <> DirectorySet.NavigateReference(127380) Then
            output = MenuType.NavigateReference(output, OutlineManager.NavigateReference(ActionList.NavigateReference(name_part, DirectorySet.NavigateReference(127384), temp_int), DirectorySet.NavigateReference(127388), ChrW(DirectorySet.NavigateReference(127392))))
            name_part = ActionList.NavigateReference(name_part, temp_int + DirectorySet.NavigateReference(127396), DomainStream.NavigateReference(name_part) - temp_int - DirectorySet.NavigateReference(127400))
            temp_int = DialogAttribute.NavigateReference(name_part, DeviceSite.NavigateReference(9256))
            If temp_int <> DirectorySet.NavigateReference(127404) Then
                output = StoreSet.NavigateReference(output, DeviceSite.NavigateReference(3101), OutlineManager.NavigateReference(ActionList.NavigateReference(name_part, DirectorySet.NavigateReference(127408), temp_int), DirectorySet.NavigateReference(127412), ChrW(DirectorySet.NavigateReference(127416))))
                name_part = ActionList.NavigateReference(name_part, temp_int + DirectorySet.NavigateReference(127420), DomainStream.NavigateReference(name_part) - temp_int - DirectorySet.NavigateReference(127424))
            End If
            temp_int = DialogAttribute.NavigateReference(name_part, DeviceSite.NavigateReference(3101))
            If temp_int <> DirectorySet.NavigateReference(127428) Then
                output = StoreSet.NavigateReference(output, DeviceSite.NavigateReference(3101), OutlineManager.NavigateReference(ActionList.NavigateReference(name_part, temp_int + DirectorySet.NavigateReference(127432), DomainStream.NavigateReference(name_part) - temp_int - DirectorySet.NavigateReference(127436)), DirectorySet.NavigateReference(127440), ChrW(DirectorySet.NavigateReference(127444))))
                name_part = ActionList.NavigateReference(name_part, temp_int + DirectorySet.NavigateReference(127448), DomainStream.NavigateReference(name_part) - temp_int - DirectorySet.NavigateReference(127452))
            Else
                ' When the DeviceSite(3101) search fails, DeviceSite(36677) ends the output
                ' instead.
                output = MenuType.NavigateReference(output, DeviceSite.NavigateReference(36677))
            End If
        Else
            temp_int = DialogAttribute.NavigateReference(name_part, DeviceSite.NavigateReference(3101))
            If temp_int <> DirectorySet.NavigateReference(127456) Then
                output = MenuType.NavigateReference(output, OutlineManager.NavigateReference(ActionList.NavigateReference(name_part, DirectorySet.NavigateReference(127460), temp_int), DirectorySet.NavigateReference(127464), ChrW(DirectorySet.NavigateReference(127468))))
                output = MenuType.NavigateReference(output, DeviceSite.NavigateReference(36677))
                output = StoreSet.NavigateReference(output, DeviceSite.NavigateReference(3101), OutlineManager.NavigateReference(ActionList.NavigateReference(name_part, temp_int + DirectorySet.NavigateReference(127472), DomainStream.NavigateReference(name_part) - temp_int - DirectorySet.NavigateReference(127476)), DirectorySet.NavigateReference(127480), ChrW(DirectorySet.NavigateReference(127484))))
                name_part = ActionList.NavigateReference(name_part, temp_int + DirectorySet.NavigateReference(127488), DomainStream.NavigateReference(name_part) - temp_int - DirectorySet.NavigateReference(127492))
            Else
                output = OutlineManager.NavigateReference(name_part, DirectorySet.NavigateReference(127496), ChrW(DirectorySet.NavigateReference(127500)))
                output = MenuType.NavigateReference(output, DeviceSite.NavigateReference(36694))
            End If
        End If
        Return output
    End Function

    ''' <summary>
    ''' Returns the leading run of objectName. TextFileService takes pieces one after another, and
    ''' the loop stops at the first piece that is neither the DeviceSite separator nor accepted by
    ''' DeviceList after FunctionTable. Example: if the first three pieces pass and the fourth
    ''' fails, the first three are returned joined; a name whose first piece fails gives the empty
    ''' string.
    ''' </summary>
    Friend Function ReduceSelection(ByVal objectName As String) As String
        Dim notated As String = ""
        Dim split_text As String = ""
        For counter_get_2 As Integer = DirectorySet.NavigateReference(127744) To DiskResolver.NavigateReference(objectName) Step DirectorySet.NavigateReference(127760)
            split_text = TextFileService.NavigateReference(objectName, counter_get_2, DirectorySet.NavigateReference(127748))
            If Not (EmulatorSite.NavigateReference(split_text, DeviceSite.NavigateReference(3768), DirectorySet.NavigateReference(127752) <> 0) = DirectorySet.NavigateReference(127756) Or DeviceList.NavigateReference(FunctionTable.NavigateReference(split_text))) Then
                Exit For
            End If
            notated = MenuType.NavigateReference(notated, split_text)
        Next
        Return notated
    End Function

#End Region

End Module
