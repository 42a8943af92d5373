' Reads a delimited text file to choose a mode and hands record loading to AddinManager.ej. It
' then walks a series of PartitionContext records as point groups. Consecutive records collect in
' a pending list, and each one can place a block through InsertBlock. A group is closed into an
' outline entity when a record breaks the run or the last record is reached. Each outline is moved
' into a named group, given table data, and its id is written into an attribute of the blocks
' placed for it. PlaceBlocks depends on pending, insertedIds, state and the flags being reset
' after each group, while insertedItems keeps growing across every group in one call.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports Teigha.Runtime
Imports HostMgd.ApplicationServices
Imports System.IO
Imports RenraDor.b.b
Imports RenraDor.Resources
Imports System.Web.Script.Serialization

Module ClientOptions
    ''' <summary>
    ''' Initialised once, from ContextLoader.NavigateReference, when the module is first accessed.
    ''' </summary>
    Private openDialog As OpenFileDialog = ContextLoader.NavigateReference()

    ''' <summary>
    ''' Reads filePath only when DomainStream's measure of it exceeds a DirectorySet threshold. The
    ''' file's lines are split, and the state branch picks mode on the first pass that reaches it.
    ''' The reader is then closed, and total, records, filePath and mode go to AddinManager.ej,
    ''' which gets total and records by reference. If the threshold test fails, nothing is read and
    ''' total and records stay as the caller passed them.
    ''' </summary>
    Public Sub NavigateReference(ByRef total As Long, ByRef records As PartitionContext(), ByRef typeName As String, ByVal filePath As String)
        ' Starts at the Integer default of zero; the branch below exits the loop the first time it
        ' runs, so the field checks run at most once.
        Dim state As Integer
        Dim fields As Object
        ' Value kept when neither field comparison below succeeds, or when the file yields no
        ' lines.
        Dim mode As Integer = DirectorySet.NavigateReference(66524)

        If DomainStream.NavigateReference(filePath) > DirectorySet.NavigateReference(66528) Then
            ' The reader is built with the option object from OutlineOptions and is closed in the
            ' Finally block even if splitting or comparing throws.
            Dim reader As StreamReader = GroupSerializer.NavigateReference(filePath, OutlineOptions.NavigateReference())
            Try
                Dim line As String = ""
                ' Ends when StreamSettings returns Nothing at end of file, or when the state
                ' branch exits after its single pass.
                While (True)
                    line = StreamSettings.NavigateReference(reader)
                    If line Is Nothing Then Exit While
                    ' Splits the line on the DeviceSite separator with a DirectorySet limit and
                    ' compare method; fields stays Object, so the indexing below goes through
                    ' late-bound AddinContext calls.
                    fields = NodeStack.NavigateReference(line, DeviceSite.NavigateReference(1142), DirectorySet.NavigateReference(66532), CType(DirectorySet.NavigateReference(66536), CompareMethod))

                    If state = DirectorySet.NavigateReference(66540) Then
                        Dim firstArgs As Object()
                        Dim secondArgs As Object()
                        ' Two line shapes are told apart by the upper bound of fields: more than a
                        ' set count here, exactly a set count below. Each compares two fields as
                        ' text and changes mode when ResourceInvoker's result tests true.
                        If ActivitySettings.NavigateReference(CType(fields, Array), DirectorySet.NavigateReference(66544)) > DirectorySet.NavigateReference(66548) Then
                            firstArgs = New Object(DirectorySet.NavigateReference(66552) - 1) {}
                            firstArgs(DirectorySet.NavigateReference(66556)) = DirectorySet.NavigateReference(66560)
                            ' Each field is fetched late-bound by index and converted to text with
                            ' an empty fallback before the two are compared.
                            Dim firstValue As Object = DeploymentStream.NavigateReference(AddinContext.NavigateReference(fields, firstArgs, Nothing), "", DirectorySet.NavigateReference(66564) <> 0)
                            secondArgs = New Object(DirectorySet.NavigateReference(66568) - 1) {}
                            secondArgs(DirectorySet.NavigateReference(66572)) = DirectorySet.NavigateReference(66576)
                            If IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(firstValue, DeploymentStream.NavigateReference(AddinContext.NavigateReference(fields, secondArgs, Nothing), "", DirectorySet.NavigateReference(66580) <> 0))) Then
                                mode = DirectorySet.NavigateReference(66584)
                            End If
                        End If
                        ' This test runs after the first one, so if both pass for the same line,
                        ' this branch's mode value is the one kept.
                        If ActivitySettings.NavigateReference(CType(fields, Array), DirectorySet.NavigateReference(66588)) = DirectorySet.NavigateReference(66592) Then
                            secondArgs = New Object(DirectorySet.NavigateReference(66596) - 1) {}
                            secondArgs(DirectorySet.NavigateReference(66600)) = DirectorySet.NavigateReference(66604)
                            Dim firstValue As Object = DeploymentStream.NavigateReference(AddinContext.NavigateReference(fields, secondArgs, Nothing), "", DirectorySet.NavigateReference(66608) <> 0)
                            firstArgs = New Object(DirectorySet.NavigateReference(66612) - 1) {}
                            firstArgs(DirectorySet.NavigateReference(66616)) = DirectorySet.NavigateReference(66620)
                            If IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(firstValue, DeploymentStream.NavigateReference(AddinContext.NavigateReference(fields, firstArgs, Nothing), "", DirectorySet.NavigateReference(66624) <> 0))) Then
                                mode = DirectorySet.NavigateReference(66628)
                            End If
                        End If
                        ' Moving state off its start value and leaving the loop means no later
                        ' line is compared. Only the first line that reaches this branch decides
                        ' mode.
                        state = DirectorySet.NavigateReference(66632)
                        Exit While
                    End If
                End While
            Finally
                ' CommandQueue closes the reader on every exit path, including exceptions from the
                ' split or the comparisons.
                If reader IsNot Nothing Then CommandQueue.NavigateReference(reader)
            End Try
            ' Runs only inside the threshold check and after the reader is closed; mode carries
            ' the first-line result or its initial value.
            AddinManager.ej.NavigateReference(total, records, filePath, mode)
        End If
    End Sub

    ''' <summary>
    ''' Turns records into outline groups. Points collect in pending, and blocks are inserted for
    ''' records whose pointInside holds when canInsert is true. When a run ends, an outline is built
    ''' on layerName, grouped, given table data, and linked back from its blocks. count is passed by
    ''' reference into InsertBlock. xValues and yValues are handed each pending point only when
    ''' options.myRegion equals emptyArea.
    ''' </summary>
    Private Sub PlaceBlocks(ByVal records As PartitionContext(), ByRef count As Long, ByVal typeName As String, ByVal xValues As Double(), ByVal yValues As Double(), ByVal options As WindowInfo)
        Dim emptyArea As System.Windows.Rect
        Dim location As System.Windows.Point
        Dim insertedItems As List(Of ConfigStream)
        Dim currentName As String
        Dim insertedId As ObjectId
        Dim insertedIds As List(Of ObjectId)
        Dim colorIndex As Integer
        Dim canInsert As Boolean
        Dim inArea As Boolean
        Dim pending As OutlineSettings
        Dim record As PartitionContext
        Dim objects As List(Of Object)
        Dim numbers As List(Of Integer)
        Dim i As Integer
        Dim styleValue As Object
        Dim useDefault As Boolean
        Dim state As Integer
        ' Collects the id of every outline created; all of them go to BitmapTable together after
        ' the loop.
        Dim groupIds As List(Of ObjectId) = StoreTable.NavigateReference()
        ' Points of the group being built; emptied after each group closes, so no points carry
        ' into the next group.
        pending = New OutlineSettings()
        numbers = ComponentFactory.NavigateReference()
        objects = MemoryCollection.NavigateReference()
        ' insertedIds is per group and cleared when a group closes; insertedItems, reassigned
        ' below, is shared by every InsertBlock call in this run.
        insertedIds = StoreTable.NavigateReference()
        insertedItems = DeviceLoader.NavigateReference()

        Dim layerName As String
        Dim pointInside As Boolean
        Dim item As ConfigStream
        Dim closeShape As Boolean
        Dim outlineId As ObjectId
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim trans As Transaction
        Dim attributes As AttributeCollection
        Dim blockRef As BlockReference
        Dim attrRef As AttributeReference
        Dim attributeId As ObjectId
        Dim args As Object()
        Dim pattern As Object

        args = New Object(DirectorySet.NavigateReference(66636) - 1) {}
        args(DirectorySet.NavigateReference(66640)) = DirectorySet.NavigateReference(66644)
        ' The first group name comes from a setting in AddinManager.ep. The items DirectoryInvoker
        ' loads for it become the list InsertBlock appends to.
        currentName = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
        WindowFactory.AddGroup(currentName)
        insertedItems = DirectoryInvoker.NavigateReference(CObj(currentName), DirectorySet.NavigateReference(66648) <> 0)
        ' From here currentName is the caller's typeName, and every style, group and linking check
        ' below compares against it.
        currentName = typeName
        WindowFactory.AddGroup(currentName)
        args = New Object(DirectorySet.NavigateReference(66652) - 1) {}
        args(DirectorySet.NavigateReference(66656)) = DirectorySet.NavigateReference(66660)
        ' Starting colour source read from settings. The chain below replaces it with a fixed
        ' DirectorySet value when typeName matches one of three configured names, and the first
        ' match wins.
        styleValue = ViewAttribute.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))

        args = New Object(DirectorySet.NavigateReference(66664) - 1) {}
        args(DirectorySet.NavigateReference(66668)) = DirectorySet.NavigateReference(66672)
        If EmulatorType.NavigateReference(currentName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(66676) <> 0) Then
            styleValue = DirectorySet.NavigateReference(66680)
        Else
            args = New Object(DirectorySet.NavigateReference(66684) - 1) {}
            args(DirectorySet.NavigateReference(66688)) = DirectorySet.NavigateReference(66692)
            If EmulatorType.NavigateReference(currentName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(66696) <> 0) Then
                styleValue = DirectorySet.NavigateReference(66700)
            Else
                args = New Object(DirectorySet.NavigateReference(66704) - 1) {}
                args(DirectorySet.NavigateReference(66708)) = DirectorySet.NavigateReference(66712)
                If EmulatorType.NavigateReference(currentName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(66716) <> 0) Then
                    styleValue = DirectorySet.NavigateReference(66720)
                End If
            End If
        End If

        args = New Object(DirectorySet.NavigateReference(66724) - 1) {}
        args(DirectorySet.NavigateReference(66728)) = DirectorySet.NavigateReference(66732)
        ' pattern folds together, through XmlFileType, the results of comparing currentName with
        ' five configured names. If the combined result tests true, the typeName group's
        ' selectable flag is set from a DirectorySet value.
        pattern = DockingPaneSite.NavigateReference(currentName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(66736) <> 0)
        args = New Object(DirectorySet.NavigateReference(66740) - 1) {}
        args(DirectorySet.NavigateReference(66744)) = DirectorySet.NavigateReference(66748)
        pattern = XmlFileType.NavigateReference(pattern, DockingPaneSite.NavigateReference(currentName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(66752) <> 0))
        args = New Object(DirectorySet.NavigateReference(66756) - 1) {}
        args(DirectorySet.NavigateReference(66760)) = DirectorySet.NavigateReference(66764)
        pattern = XmlFileType.NavigateReference(pattern, DockingPaneSite.NavigateReference(currentName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(66768) <> 0))
        args = New Object(DirectorySet.NavigateReference(66772) - 1) {}
        args(DirectorySet.NavigateReference(66776)) = DirectorySet.NavigateReference(66780)
        pattern = XmlFileType.NavigateReference(pattern, DockingPaneSite.NavigateReference(currentName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(66784) <> 0))
        args = New Object(DirectorySet.NavigateReference(66788) - 1) {}
        args(DirectorySet.NavigateReference(66792)) = DirectorySet.NavigateReference(66796)
        If IconAttribute.NavigateReference(XmlFileType.NavigateReference(pattern, DockingPaneSite.NavigateReference(currentName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(66800) <> 0))) Then
            WindowFactory.SetGroupSelectable(typeName, DirectorySet.NavigateReference(66804) <> 0)
        End If
        ' Read once for the whole run: when false, no record gets a block, though outlines are
        ' still built.
        canInsert = TreeNodeEditor.NavigateReference(options.DisposeEmulator())

        args = New Object(DirectorySet.NavigateReference(66808) - 1) {}
        args(DirectorySet.NavigateReference(66812)) = DirectorySet.NavigateReference(66816)
        ' Outline layer name comes from settings and is passed to ActionTable.TableExists before
        ' any outline is drawn on it.
        layerName = SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
        ActionTable.TableExists(layerName)
        ' Each flag keeps only the low byte of a DirectorySet value, so any nonzero low byte gives
        ' True; for example &H100 And &HFF is 0, giving False.
        useDefault = (DirectorySet.NavigateReference(66820) And &HFF) <> 0
        state = DirectorySet.NavigateReference(66824)
        inArea = (DirectorySet.NavigateReference(66828) And &HFF) <> 0

        ' Walked by index rather than For Each because the branches compare index with the last
        ' position to flush the final group.
        For index As Long = DirectorySet.NavigateReference(66832) To records.Length - DirectorySet.NavigateReference(66836) Step DirectorySet.NavigateReference(67120)

            record = records(index)
            item = New ConfigStream()
            ' Only the record's t and u are kept as the pending point; its other fields go
            ' straight to InsertBlock.
            item.pathPosition = record.t
            item.uriCache = record.u
            pointInside = DirectorySet.NavigateReference(66840) <> 0

            ' emptyArea is never assigned, so it holds the default Rect. For any other region, the
            ' point is tested for containment: an outside point updates pointInside, which gates
            ' block insertion, and an inside point updates inArea, which gates outline creation.
            ' For an empty region, inArea is updated for every record.
            If Not AddinFactory.NavigateReference(options.myRegion, emptyArea) Then
                ActivityToken.NavigateReference(location, item.pathPosition, item.uriCache)
                If Not Selection.NavigateReference(options.myRegion, location) Then
                    pointInside = DirectorySet.NavigateReference(66844) <> 0
                Else
                    inArea = (DirectorySet.NavigateReference(66848) And &HFF) <> 0
                End If
            Else
                inArea = (DirectorySet.NavigateReference(66852) And &HFF) <> 0
            End If

            ' Group start: resets useDefault, skips marker records whose t, u and containerSet
            ' equal fixed values, then seeds pending with this point.
            If state = DirectorySet.NavigateReference(66856) Then
                useDefault = (DirectorySet.NavigateReference(66860) And &HFF) <> 0

                ' A skipped marker leaves state unchanged, so the next record is again handled as
                ' a group start.
                If record.t = DirectorySet.zv(66864) And record.u = DirectorySet.zv(66872) And EmulatorSite.NavigateReference(record.containerSet, "", DirectorySet.NavigateReference(66880) <> 0) = DirectorySet.NavigateReference(66884) Then Continue For

                ' The cancelToken text decides whether this group uses the fixed default colour
                ' and group name instead of styleValue and currentName.
                If EmulatorSite.NavigateReference(record.cancelToken, DeviceSite.NavigateReference(1167), DirectorySet.NavigateReference(66888) <> 0) = DirectorySet.NavigateReference(66892) Then
                    useDefault = (DirectorySet.NavigateReference(66896) And &HFF) <> 0
                End If

                Connection.NavigateReference(pending.NavigateReference(), item)
                If pointInside And canInsert Then
                    ' Block name, position, text fields and the copy option come from the record
                    ' and options. Whatever InsertBlock returns is added to insertedIds so the
                    ' outline id can later be written into it.
                    insertedId = InsertBlock(record.containerSet, record.t, record.u, record.z, insertedItems, record.ab, count, typeName, NodeConverter.NavigateReference(record.v), NodeConverter.NavigateReference(record.w), TreeNodeEditor.NavigateReference(options.CopyResource()))
                    DatabaseResolver.NavigateReference(insertedIds, insertedId)
                End If
                ' Leaving the start value sends the following records to the continuation and
                ' closing branches.
                state += DirectorySet.NavigateReference(66900)

            ElseIf If(record.t = pending.NavigateReference(DirectorySet.NavigateReference(66904)).pathPosition And record.u = pending.NavigateReference(DirectorySet.NavigateReference(66908)).uriCache, 1, 0) = DirectorySet.NavigateReference(66912) And If(record.t = DirectorySet.zv(66916) And record.u = DirectorySet.zv(66924) And EmulatorSite.NavigateReference(record.containerSet, "", DirectorySet.NavigateReference(66932) <> 0) = DirectorySet.NavigateReference(66936), 1, 0) = DirectorySet.NavigateReference(66940) And If(index = records.Length - DirectorySet.NavigateReference(66944), 1, 0) = DirectorySet.NavigateReference(66948) Then

                ' Continuation branch. The ElseIf runs three tests: whether the record repeats
                ' pending's first point, whether it is a marker, and whether it is the last index.
                ' When each matches its DirectorySet value, the group continues here; any other
                ' record goes to the closing branch.
                If EmulatorSite.NavigateReference(record.cancelToken, DeviceSite.NavigateReference(1167), DirectorySet.NavigateReference(66952) <> 0) = DirectorySet.NavigateReference(66956) Then
                    useDefault = (DirectorySet.NavigateReference(66960) And &HFF) <> 0
                End If

                ' Each continuation point joins pending even when no block is placed, so the
                ' outline keeps the full shape of the run.
                Connection.NavigateReference(pending.NavigateReference(), item)
                If pointInside And canInsert Then
                    insertedId = InsertBlock(record.containerSet, record.t, record.u, record.z, insertedItems, record.ab, count, typeName, NodeConverter.NavigateReference(record.v), NodeConverter.NavigateReference(record.w), TreeNodeEditor.NavigateReference(options.CopyResource()))

                    DatabaseResolver.NavigateReference(insertedIds, insertedId)
                End If

                ' state keeps counting; only its start value is tested, so any later count keeps
                ' the group open.
                state += DirectorySet.NavigateReference(66964)
            Else
                ' On the last index, the record is tested against pending's first point. When both
                ' tests match their expected values, it joins the group and may get a block before
                ' the outline is built, so the final group is not cut short.
                If index = records.Length - DirectorySet.NavigateReference(66968) And If(record.t = pending.NavigateReference(DirectorySet.NavigateReference(66972)).pathPosition, 1, 0) = DirectorySet.NavigateReference(66976) And If(record.u = pending.NavigateReference(DirectorySet.NavigateReference(66980)).uriCache, 1, 0) = DirectorySet.NavigateReference(66984) Then
                    'End Of Transactions
                    Connection.NavigateReference(pending.NavigateReference(), item)
                    If pointInside And canInsert Then
                        insertedId = InsertBlock(record.containerSet, record.t, record.u, record.z, insertedItems, record.ab, count, typeName, NodeConverter.NavigateReference(record.v), NodeConverter.NavigateReference(record.w), TreeNodeEditor.NavigateReference(options.CopyResource()))
                        DatabaseResolver.NavigateReference(insertedIds, insertedId)
                    End If
                End If

                ' closeShape first reflects whether the closing record returned to pending's first
                ' point; the settings check below can then override it.
                closeShape = DirectorySet.NavigateReference(66988) <> 0
                If record.t = pending.NavigateReference(DirectorySet.NavigateReference(66992)).pathPosition And record.u = pending.NavigateReference(DirectorySet.NavigateReference(66996)).uriCache Then
                    closeShape = DirectorySet.NavigateReference(67000) <> 0
                Else
                    closeShape = DirectorySet.NavigateReference(67004) <> 0
                End If

                args = New Object(DirectorySet.NavigateReference(67008) - 1) {}
                args(DirectorySet.NavigateReference(67012)) = DirectorySet.NavigateReference(67016)
                If EmulatorType.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing), CObj(DirectorySet.NavigateReference(67020) <> 0), DirectorySet.NavigateReference(67024) <> 0) Then
                    closeShape = DirectorySet.NavigateReference(67028) <> 0
                End If

                ' The colour index is chosen per group by the cancelToken check made when the
                ' group was built.
                If useDefault Then
                    colorIndex = DirectorySet.NavigateReference(67032)
                Else
                    colorIndex = ViewAttribute.NavigateReference(styleValue)
                End If
                ' With an empty region, every pending point is passed with xValues and yValues to
                ' ConfigList.CloseToolbox before the outline is created.
                If AddinFactory.NavigateReference(options.myRegion, emptyArea) Then
                    For Each current As ConfigStream In pending.NavigateReference()
                        ConfigList.CloseToolbox(xValues, yValues, current.pathPosition, current.uriCache)
                    Next
                End If

                ' No outline is created when inArea was not updated by any point in the group.
                If inArea Then
                    ' DatabaseStack builds the outline from pending's points on layerName with the
                    ' chosen colour, closed or open according to closeShape. It returns the id
                    ' used for grouping, table data and attribute links.
                    outlineId = DatabaseStack.CloseToolbox(pending.NavigateReference(), layerName, colorIndex, closeShape)

                    If useDefault Then
                        args = New Object(DirectorySet.NavigateReference(67036) - 1) {}
                        args(DirectorySet.NavigateReference(67040)) = DirectorySet.NavigateReference(67044)
                        WindowFactory.MoveToGroup(NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing)), CType(Nothing, List(Of ObjectId)), outlineId)
                    Else
                        WindowFactory.MoveToGroup(currentName, CType(Nothing, List(Of ObjectId)), outlineId)
                    End If

                    ' Table data is read and written straight back right after creation, before it
                    ' is replaced further down.
                    FunctionLayout.GetTableLayout(outlineId, numbers, objects)
                    FunctionLayout.SetTableLayout(outlineId, numbers, objects)

                    ' Each block placed in this group gets the outline's id written into its first
                    ' attribute whose tag matches. Only the first match per block is written,
                    ' because of the Exit For below.
                    If Server.NavigateReference(insertedIds) <> DirectorySet.NavigateReference(67048) Then
                        ' Linking runs only when currentName matches a configured name, and then
                        ' inside one transaction started on the active document's database.
                        args = New Object(DirectorySet.NavigateReference(67052) - 1) {}
                        args(DirectorySet.NavigateReference(67056)) = DirectorySet.NavigateReference(67060)
                        If EmulatorType.NavigateReference(currentName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(67064) <> 0) Then
                            doc = FileService.NavigateReference(MenuInfo.NavigateReference())
                            db = ToolboxQueue.NavigateReference(doc)
                            trans = AspectSet.NavigateReference(Component.NavigateReference(db))

                            Try
                                ' Each id is opened through the transaction with a DirectorySet
                                ' open mode and cast to BlockReference; an id of any other kind
                                ' makes the cast throw, and the Finally still disposes the
                                ' transaction.
                                For i = DirectorySet.NavigateReference(67068) To Server.NavigateReference(insertedIds) - DirectorySet.NavigateReference(67072) Step DirectorySet.NavigateReference(67092)

                                    blockRef = CType(TreeNodeResolver.NavigateReference(trans, BookmarkEventArgs.NavigateReference(insertedIds, i),
                                                                                            CType(DirectorySet.NavigateReference(67076), _
                                               Teigha.DatabaseServices.OpenMode)), BlockReference)

                                    attributes = ToolbarInfo.NavigateReference(blockRef)
                                    For Each attributeId In attributes
                                        attrRef = CType(TreeNodeResolver.NavigateReference(trans, attributeId, CType(DirectorySet.NavigateReference(67080), Teigha.DatabaseServices.OpenMode)), AttributeReference)
                                        ' Tags are compared with the DeviceSite text using a
                                        ' DirectorySet compare flag.
                                        If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attrRef), DeviceSite.NavigateReference(10601), DirectorySet.NavigateReference(67084) <> 0) = DirectorySet.NavigateReference(67088) Then
                                            DockingPaneList.NavigateReference(attrRef, outlineId.ToString())
                                            Exit For
                                        End If
                                    Next

                                Next i
                                ' Commits only after every block is processed. An exception before
                                ' this point skips the commit and leaves the attribute writes
                                ' uncommitted when the transaction is disposed.
                                ResourceEventArgs.NavigateReference(trans)
                            Finally
                                If trans IsNot Nothing Then CommandQueue.NavigateReference(trans)
                            End Try

                        End If

                    End If

                    ' numbers and objects are emptied and refilled with two number/object pairs,
                    ' which become the outline's final table data.
                    EditorEventArgs.NavigateReference(numbers)
                    ToolbarManager.NavigateReference(objects)
                    NetworkSettings.NavigateReference(numbers, DirectorySet.NavigateReference(67096))
                    SymbolStack.NavigateReference(objects, DeviceSite.NavigateReference(9551))
                    NetworkSettings.NavigateReference(numbers, DirectorySet.NavigateReference(67100))
                    SymbolStack.NavigateReference(objects, CObj(DirectorySet.NavigateReference(67104)))
                    FunctionLayout.SetTableLayout(outlineId, numbers, objects)

                    ' Recorded whether or not any block was linked, so every outline built reaches
                    ' BitmapTable.
                    DatabaseResolver.NavigateReference(groupIds, outlineId)

                End If

                ' Per-group state is reset so the next record opens a new group; insertedItems is
                ' deliberately left as is.
                inArea = (DirectorySet.NavigateReference(67108) And &HFF) <> 0
                AddinLayout.NavigateReference(pending.NavigateReference())
                insertedIds.Clear()
                state = DirectorySet.NavigateReference(67112)
                useDefault = (DirectorySet.NavigateReference(67116) And &HFF) <> 0

            End If
        Next index

        ' Handed over in one call, only when the count of outline ids exceeds a DirectorySet
        ' threshold.
        If Server.NavigateReference(groupIds) > DirectorySet.NavigateReference(67124) Then
            BitmapTable.NavigateCondition(groupIds)
        End If

    End Sub

    ''' <summary>
    ''' Places one block through ConfigList. When ProjectLoader's check of the new id against
    ''' EmulatorEditor's value passes, the block's x, y and id are added to items and count goes up
    ''' by one. Both are ByRef, so the caller's shared list and counter keep these changes. When
    ''' typeName matches a configured name the new id is returned; otherwise EmulatorEditor's value
    ''' is returned, even though the block was placed and counted.
    ''' </summary>
    Private Function InsertBlock(ByVal name As String, ByVal xPos As Double, ByVal yPos As Double, ByVal zText As String, ByRef items As List(Of ConfigStream), ByVal label As String, ByRef count As Long, ByVal typeName As String, ByVal firstValue As String, ByVal secondValue As String, ByVal copyFlag As Boolean) As ObjectId
        ' Fixed DirectorySet values fill the two numeric slots after the position and one later
        ' slot; empty strings fill the remaining text parameters.
        Dim newId As ObjectId = ConfigList.NavigateReference(name, xPos, yPos, DirectorySet.zv(67128), DirectorySet.zv(67136), zText, items, label, typeName, firstValue, secondValue, copyFlag, "", DirectorySet.NavigateReference(67144), "", "")
        Dim entry As ConfigStream

        If ProjectLoader.NavigateReference(newId, EmulatorEditor.NavigateReference()) Then
            entry = New ConfigStream()
            entry.pathPosition = xPos
            entry.uriCache = yPos
            entry.h = newId
            Connection.NavigateReference(items, entry)
            count += DirectorySet.NavigateReference(67148)

        End If
        ' The return choice depends only on typeName, not on whether the insertion succeeded.
        Dim args As Object() = New Object(DirectorySet.NavigateReference(67152) - 1) {}
        args(DirectorySet.NavigateReference(67156)) = DirectorySet.NavigateReference(67160)
        If EmulatorType.NavigateReference(typeName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(67164) <> 0) Then
            Return newId
        Else
            Return EmulatorEditor.NavigateReference()
        End If

    End Function

End Module
