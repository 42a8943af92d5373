' Turns a sequence of ServerSite points into entities and per-point blocks in the open drawing,
' steered by settings read through AssemblySet.ep. The loop groups consecutive points using
' pointCounter: one branch opens a group, one extends it, and the last closes it by creating an
' entity from the gathered points with PageLayout.SearchServer. Block inserts go through the
' private function, and its results are kept with blockIds. This lets the closing step write the
' new entity's id into a matching attribute of each queued block. Entity ids collect in lineIds
' and are passed on together after the loop.
Partial Friend Module PageTable
    ''' <summary>
    ''' site.t and site.u are the coordinates, passed as x and y to the block function; uriLength
    ''' and urlID feed string tests. count travels ByRef down to the block function, which adds to
    ''' it for every block it records.
    ''' </summary>
    Private Sub NavigateCondition(ByVal points As ServerSite(), ByRef count As Long, ByVal layerName As String, ByVal xValues As Double(), ByVal yValues As Double(), ByVal context As ContextInvoker)
        Dim emptyRect As System.Windows.Rect = Nothing
        Dim testPoint As System.Windows.Point = Nothing
        Dim itemEnumerator As List(Of AspectContext).Enumerator = Nothing
        Dim attEnumerator As IEnumerator = Nothing
        Dim nullId As Teigha.DatabaseServices.ObjectId = Nothing
        Dim createdItems As List(Of AspectContext)
        Dim attStr As String
        Dim blockId As Teigha.DatabaseServices.ObjectId
        Dim blockIds As List(Of Teigha.DatabaseServices.ObjectId)
        Dim lineType As Integer
        Dim canInsert As Boolean
        Dim isInside As Boolean
        Dim pointSet As SelectionSet
        Dim site As ServerSite
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim defaultType As Object
        Dim startNew As Boolean
        Dim pointCounter As Integer
        ' lineIds outlives every group. pointSet.Points and blockIds hold only the current group
        ' and are passed to SolutionFactory when it closes. codes and values are paired buffers
        ' for DomainStream.
        Dim lineIds As List(Of Teigha.DatabaseServices.ObjectId) = MenuItemOptions.NavigateCondition()
        pointSet = New SelectionSet()
        codes = TreeNodeStream.NavigateCondition()
        values = EmulatorConverter.NavigateCondition()
        blockIds = MenuItemOptions.NavigateCondition()
        createdItems = ClientList.NavigateCondition()
        Dim layer As String
        Dim inArea As Boolean
        Dim pointItem As AspectContext
        Dim closed As Boolean
        Dim listItem As AspectContext
        Dim lineId As Teigha.DatabaseServices.ObjectId
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As HostMgd.ApplicationServices.Document
        Dim tr As Teigha.DatabaseServices.Transaction
        Dim attributes As Teigha.DatabaseServices.AttributeCollection
        Dim blockRef As Teigha.DatabaseServices.BlockReference
        Dim attRef As Teigha.DatabaseServices.AttributeReference
        Dim attId As Teigha.DatabaseServices.ObjectId
        Dim args As Object() = New Object(ConditionFactory.NavigateCondition(66636) - 1) {}
        args(ConditionFactory.NavigateCondition(66640)) = ConditionFactory.NavigateCondition(66644)
        ' attStr first holds a setting from AssemblySet.ep. It only seeds createdItems, which
        ' replaces the list built above, and is then overwritten with layerName for the rest of
        ' the method.
        attStr = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing))
        Dim isAttStr As Boolean = BitmapTable.NavigateCondition(attStr)
        createdItems = EmulatorLoader.NavigateCondition(CObj(attStr), ConditionFactory.NavigateCondition(66648) <> 0)

        attStr = layerName
        Dim isAttStr2 As Boolean = BitmapTable.NavigateCondition(attStr)
        args = New Object(ConditionFactory.NavigateCondition(66652) - 1) {}
        args(ConditionFactory.NavigateCondition(66656)) = ConditionFactory.NavigateCondition(66660)
        ' defaultType starts from a setting and is overridden by the first of three settings that
        ' layerName matches. When startNew is false, VectorToken turns it into the entity type.
        defaultType = VectorToken.NavigateCondition(ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing))
        args = New Object(ConditionFactory.NavigateCondition(66664) - 1) {}
        args(ConditionFactory.NavigateCondition(66668)) = ConditionFactory.NavigateCondition(66672)
        If VectorConverter.NavigateCondition(attStr, ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing), ConditionFactory.NavigateCondition(66676) <> 0) Then
            defaultType = ConditionFactory.NavigateCondition(66680)
        Else
            args = New Object(ConditionFactory.NavigateCondition(66684) - 1) {}
            args(ConditionFactory.NavigateCondition(66688)) = ConditionFactory.NavigateCondition(66692)
            If VectorConverter.NavigateCondition(attStr, ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing), ConditionFactory.NavigateCondition(66696) <> 0) Then
                defaultType = ConditionFactory.NavigateCondition(66700)
            Else
                args = New Object(ConditionFactory.NavigateCondition(66704) - 1) {}
                args(ConditionFactory.NavigateCondition(66708)) = ConditionFactory.NavigateCondition(66712)
                If VectorConverter.NavigateCondition(attStr, ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing), ConditionFactory.NavigateCondition(66716) <> 0) Then
                    defaultType = ConditionFactory.NavigateCondition(66720)
                End If
            End If
        End If

        args = New Object(ConditionFactory.NavigateCondition(66724) - 1) {}
        args(ConditionFactory.NavigateCondition(66728)) = ConditionFactory.NavigateCondition(66732)
        ' Five settings are each compared with layerName and the results are folded together with
        ' CommandType. If OutlineFactory accepts the combined result, BitmapTable is called for
        ' layerName before any point is handled.
        Dim match1 As Object = Window.NavigateCondition(attStr, ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing), ConditionFactory.NavigateCondition(66736) <> 0)
        args = New Object(ConditionFactory.NavigateCondition(66740) - 1) {}
        args(ConditionFactory.NavigateCondition(66744)) = ConditionFactory.NavigateCondition(66748)
        Dim match2 As Object = CommandType.NavigateCondition(match1, Window.NavigateCondition(attStr, ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing), ConditionFactory.NavigateCondition(66752) <> 0))
        args = New Object(ConditionFactory.NavigateCondition(66756) - 1) {}
        args(ConditionFactory.NavigateCondition(66760)) = ConditionFactory.NavigateCondition(66764)
        Dim match3 As Object = CommandType.NavigateCondition(match2, Window.NavigateCondition(attStr, ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing), ConditionFactory.NavigateCondition(66768) <> 0))
        args = New Object(ConditionFactory.NavigateCondition(66772) - 1) {}
        args(ConditionFactory.NavigateCondition(66776)) = ConditionFactory.NavigateCondition(66780)
        Dim match4 As Object = CommandType.NavigateCondition(match3, Window.NavigateCondition(attStr, ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing), ConditionFactory.NavigateCondition(66784) <> 0))
        args = New Object(ConditionFactory.NavigateCondition(66788) - 1) {}
        args(ConditionFactory.NavigateCondition(66792)) = ConditionFactory.NavigateCondition(66796)
        If OutlineFactory.NavigateCondition(CommandType.NavigateCondition(match4, Window.NavigateCondition(attStr, ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing), ConditionFactory.NavigateCondition(66800) <> 0))) Then
            BitmapTable.NavigateCondition(layerName, ConditionFactory.NavigateCondition(66804) <> 0)
        End If

        ' canInsert and layer are read once. canInsert gates every block insert in the loop, and
        ' layer is the target passed to PageLayout.SearchServer for each group.
        canInsert = MethodInfo.NavigateCondition(context.CloseContext())
        args = New Object(ConditionFactory.NavigateCondition(66808) - 1) {}
        args(ConditionFactory.NavigateCondition(66812)) = ConditionFactory.NavigateCondition(66816)
        layer = DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing))
        Dim isLayer As Boolean = MenuItemConverter.NavigateCondition(layer)
        ' startNew, pointCounter and isInside form the group state. They are set here, change
        ' while a group is built, and return to table values after each group closes at the end of
        ' the Else branch.
        startNew = (ConditionFactory.NavigateCondition(66820) And &HFF) <> 0
        pointCounter = ConditionFactory.NavigateCondition(66824)
        isInside = (ConditionFactory.NavigateCondition(66828) And &HFF) <> 0
        ' The start, bound and step all come from the table. The later branches compare i with
        ' points.Length minus a table value to recognise the closing index.
        For i As Long = ConditionFactory.NavigateCondition(66832) To points.Length - ConditionFactory.NavigateCondition(66836) Step ConditionFactory.NavigateCondition(67120)
            site = points(CInt(i))
            pointItem = New AspectContext()
            ' pathHeader and messageEnabled carry x and y, the same way the block function stores
            ' x and y in the items it records.
            pointItem.pathHeader = site.t
            pointItem.messageEnabled = site.u
            ' inArea starts from a table value. It changes only when context.range differs from
            ' the default Rect in emptyRect and the point fails the ActionFactory test against it.
            inArea = ConditionFactory.NavigateCondition(66840) <> 0
            If Not PcitureDesigner.NavigateCondition(context.range, emptyRect) Then
                TreeNode.NavigateCondition(testPoint, pointItem.pathHeader, pointItem.messageEnabled)
                If Not ActionFactory.NavigateCondition(context.range, testPoint) Then
                    inArea = ConditionFactory.NavigateCondition(66844) <> 0
                Else
                    ' isInside is assigned here or in the Else just below, and no failing point
                    ' reassigns it. Once one point of a group passes, or the range is the default,
                    ' it keeps that value until the group resets.
                    isInside = (ConditionFactory.NavigateCondition(66848) And &HFF) <> 0
                End If
            Else
                isInside = (ConditionFactory.NavigateCondition(66852) And &HFF) <> 0
            End If

            ' Opening branch, taken while pointCounter holds its reset value; startNew is reset
            ' first.
            If pointCounter = ConditionFactory.NavigateCondition(66856) Then
                startNew = (ConditionFactory.NavigateCondition(66860) And &HFF) <> 0
                ' A point that matches the fixed coordinates and the uriLength test is skipped
                ' without advancing pointCounter, so the next point is again treated as an opening
                ' point.
                If site.t = ConditionFactory.zw(66864) And site.u = ConditionFactory.zw(66872) And TemplateQueue.NavigateCondition(site.uriLength, "", ConditionFactory.NavigateCondition(66880) <> 0) = ConditionFactory.NavigateCondition(66884) Then
                    Continue For
                End If
                ' If urlID compares to the fixed string with the expected result, startNew is
                ' assigned. The middle branch repeats this test, so any point those two branches
                ' accept can set it.
                If TemplateQueue.NavigateCondition(site.urlID, TreeNodeSerializer.NavigateCondition(1167), ConditionFactory.NavigateCondition(66888) <> 0) = ConditionFactory.NavigateCondition(66892) Then
                    startNew = (ConditionFactory.NavigateCondition(66896) And &HFF) <> 0
                End If
                ' Every accepted point is given to FunctionStream with pointSet.Points, whether or
                ' not it lies in the area. Only points with both inArea and canInsert also get a
                ' block, and the returned id goes to TemplateFactory with blockIds.
                FunctionStream.NavigateCondition(pointSet.Points, pointItem)
                If inArea And canInsert Then
                    blockId = NavigateCondition(site.uriLength, site.t, site.u, site.z, createdItems, site.ab, count, layerName, Emulator.NavigateCondition(site.v), Emulator.NavigateCondition(site.w), MethodInfo.NavigateCondition(context.SaveTreeNode()))
                    TemplateFactory.NavigateCondition(blockIds, blockId)
                End If
                pointCounter += ConditionFactory.NavigateCondition(66900)
            ElseIf If(site.t = pointSet.NavigateCondition(ConditionFactory.NavigateCondition(66904)).pathHeader And site.u = pointSet.NavigateCondition(ConditionFactory.NavigateCondition(66908)).messageEnabled, 1, 0) = ConditionFactory.NavigateCondition(66912) And If(site.t = ConditionFactory.zw(66916) And site.u = ConditionFactory.zw(66924) And TemplateQueue.NavigateCondition(site.uriLength, "", ConditionFactory.NavigateCondition(66932) <> 0) = ConditionFactory.NavigateCondition(66936), 1, 0) = ConditionFactory.NavigateCondition(66940) And If(i = points.Length - ConditionFactory.NavigateCondition(66944), 1, 0) = ConditionFactory.NavigateCondition(66948) Then
                If TemplateQueue.NavigateCondition(site.urlID, TreeNodeSerializer.NavigateCondition(1167), ConditionFactory.NavigateCondition(66952) <> 0) = ConditionFactory.NavigateCondition(66956) Then
                    startNew = (ConditionFactory.NavigateCondition(66960) And &HFF) <> 0
                End If
                FunctionStream.NavigateCondition(pointSet.Points, pointItem)
                If inArea And canInsert Then
                    blockId = NavigateCondition(site.uriLength, site.t, site.u, site.z, createdItems, site.ab, count, layerName, Emulator.NavigateCondition(site.v), Emulator.NavigateCondition(site.w), MethodInfo.NavigateCondition(context.SaveTreeNode()))
                    TemplateFactory.NavigateCondition(blockIds, blockId)
                End If
                pointCounter += ConditionFactory.NavigateCondition(66964)
            Else
                ' Closing branch. The current point is added, with its block, only when i is at
                ' the closing index and matches the referenced item. Otherwise the group closes
                ' with the points gathered so far and the current point is dropped, because the
                ' loop moves on to the next i.
                If i = points.Length - ConditionFactory.NavigateCondition(66968) And If(site.t = pointSet.NavigateCondition(ConditionFactory.NavigateCondition(66972)).pathHeader, 1, 0) = ConditionFactory.NavigateCondition(66976) And If(site.u = pointSet.NavigateCondition(ConditionFactory.NavigateCondition(66980)).messageEnabled, 1, 0) = ConditionFactory.NavigateCondition(66984) Then
                    FunctionStream.NavigateCondition(pointSet.Points, pointItem)
                    If inArea And canInsert Then
                        blockId = NavigateCondition(site.uriLength, site.t, site.u, site.z, createdItems, site.ab, count, layerName, Emulator.NavigateCondition(site.v), Emulator.NavigateCondition(site.w), MethodInfo.NavigateCondition(context.SaveTreeNode()))
                        TemplateFactory.NavigateCondition(blockIds, blockId)
                    End If
                End If
                ' closed is settled in three steps: a default, then the comparison of the site
                ' with the referenced item, then a setting that, when it matches, forces its own
                ' value whatever the points are.
                closed = ConditionFactory.NavigateCondition(66988) <> 0
                If site.t = pointSet.NavigateCondition(ConditionFactory.NavigateCondition(66992)).pathHeader And site.u = pointSet.NavigateCondition(ConditionFactory.NavigateCondition(66996)).messageEnabled Then
                    closed = ConditionFactory.NavigateCondition(67000) <> 0
                Else
                    closed = ConditionFactory.NavigateCondition(67004) <> 0
                End If
                args = New Object(ConditionFactory.NavigateCondition(67008) - 1) {}
                args(ConditionFactory.NavigateCondition(67012)) = ConditionFactory.NavigateCondition(67016)
                If VectorConverter.NavigateCondition(ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing), CObj(ConditionFactory.NavigateCondition(67020) <> 0), ConditionFactory.NavigateCondition(67024) <> 0) Then
                    closed = ConditionFactory.NavigateCondition(67028) <> 0
                End If
                ' When startNew is set, a fixed table type is used; otherwise the type comes from
                ' defaultType, which was chosen from layerName.
                If startNew Then
                    lineType = ConditionFactory.NavigateCondition(67032)
                Else
                    lineType = VectorToken.NavigateCondition(defaultType)
                End If
                ' With a default range, every gathered point's pathHeader and messageEnabled go to
                ' Config.SearchServer along with xValues and yValues. The enumerator is disposed
                ' in Finally, so it is released even if a call inside the loop throws.
                If PcitureDesigner.NavigateCondition(context.range, emptyRect) Then
                    Try
                        itemEnumerator = ActivityInfo.NavigateCondition(pointSet.Points)
                        While EditorInfo.NavigateCondition(itemEnumerator)
                            listItem = BitmapSite.NavigateCondition(itemEnumerator)
                            Config.SearchServer(xValues, yValues, listItem.pathHeader, listItem.messageEnabled)
                        End While
                    Finally
                        itemEnumerator.Dispose()
                    End Try
                End If
                ' Only groups with isInside produce an entity. Other groups reach the reset below
                ' without one, and their queued block ids go with them.
                If isInside Then
                    lineId = PageLayout.SearchServer(pointSet.Points, layer, lineType, closed)
                    ' The new entity is tagged through BitmapTable with a setting string for
                    ' startNew groups, or otherwise with attStr, which still holds layerName.
                    If startNew Then
                        args = New Object(ConditionFactory.NavigateCondition(67036) - 1) {}
                        args(ConditionFactory.NavigateCondition(67040)) = ConditionFactory.NavigateCondition(67044)
                        BitmapTable.NavigateCondition(Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing)), CType(Nothing, List(Of Teigha.DatabaseServices.ObjectId)), lineId)
                    Else
                        BitmapTable.NavigateCondition(attStr, CType(Nothing, List(Of Teigha.DatabaseServices.ObjectId)), lineId)
                    End If
                    ' codes and values persist across groups, so these calls see whatever the
                    ' previous group left in them.
                    DomainStream.NavigateCondition(lineId, codes, values)
                    DomainStream.NavigateCondition(lineId, codes, values)
                    ' The attribute step runs only when blockIds' count differs from a table value
                    ' and layerName matches a setting. All queued blocks are then handled in one
                    ' transaction on the current document's database.
                    If XmlFileResolver.NavigateCondition(blockIds) <> ConditionFactory.NavigateCondition(67048) Then
                        args = New Object(ConditionFactory.NavigateCondition(67052) - 1) {}
                        args(ConditionFactory.NavigateCondition(67056)) = ConditionFactory.NavigateCondition(67060)
                        If VectorConverter.NavigateCondition(attStr, ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing), ConditionFactory.NavigateCondition(67064) <> 0) Then
                            doc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
                            db = PartitionScope.NavigateCondition(doc)
                            tr = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(db))
                            Try
                                For j As Integer = ConditionFactory.NavigateCondition(67068) To XmlFileResolver.NavigateCondition(blockIds) - ConditionFactory.NavigateCondition(67072) Step ConditionFactory.NavigateCondition(67092)
                                    ' Each id is opened through TextFileQueue in a table mode and
                                    ' cast to BlockReference. If an exception is raised here,
                                    ' DriveSerializer is skipped, but the outer Finally still
                                    ' hands tr to OutlineDictionary.
                                    blockRef = DirectCast(TextFileQueue.NavigateCondition(tr, TextFileInvoker.NavigateCondition(blockIds, j), CType(ConditionFactory.NavigateCondition(67076), Teigha.DatabaseServices.OpenMode)), Teigha.DatabaseServices.BlockReference)
                                    attributes = ActivatorFactory.NavigateCondition(blockRef)
                                    Try
                                        attEnumerator = EditorOptions.NavigateCondition(attributes)
                                        While PluginCollection.NavigateCondition(attEnumerator)
                                            Dim current As Object = LineManager.NavigateCondition(attEnumerator)
                                            Dim currentId As Teigha.DatabaseServices.ObjectId
                                            ' A Nothing entry from the enumerator becomes the
                                            ' default ObjectId held in nullId instead of being
                                            ' cast.
                                            If current Is Nothing Then
                                                currentId = nullId
                                            Else
                                                currentId = DirectCast(current, Teigha.DatabaseServices.ObjectId)
                                            End If
                                            attId = currentId
                                            attRef = DirectCast(TextFileQueue.NavigateCondition(tr, attId, CType(ConditionFactory.NavigateCondition(67080), Teigha.DatabaseServices.OpenMode)), Teigha.DatabaseServices.AttributeReference)
                                            ' The attribute is chosen by comparing DomainType's
                                            ' result with a fixed string; the match receives
                                            ' lineId's text.
                                            If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(attRef), TreeNodeSerializer.NavigateCondition(10601), ConditionFactory.NavigateCondition(67084) <> 0) = ConditionFactory.NavigateCondition(67088) Then
                                                DirectoryToken.NavigateCondition(attRef, lineId.ToString())
                                                ' Exit While stops at the first matching attribute,
                                                ' so at most one attribute per block is written.
                                                Exit While
                                            End If
                                        End While
                                    Finally
                                        ' Only an enumerator that implements IDisposable is handed
                                        ' to OutlineDictionary, once for each block.
                                        If TypeOf attEnumerator Is IDisposable Then
                                            OutlineDictionary.NavigateCondition(TryCast(attEnumerator, IDisposable))
                                        End If
                                    End Try
                                Next
                                ' DriveSerializer receives the transaction only after all the
                                ' blocks are handled.
                                DriveSerializer.NavigateCondition(tr)
                            Finally
                                If tr IsNot Nothing Then
                                    OutlineDictionary.NavigateCondition(tr)
                                End If
                            End Try
                        End If
                    End If
                    ' IconService and MemoryStream are applied to the buffers. MemoryLayout and
                    ' ReferenceLoader then add two code/value pairs, which DomainStream applies to
                    ' lineId as the entity's last write.
                    IconService.NavigateCondition(codes)
                    MemoryStream.NavigateCondition(values)
                    MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(67096))
                    ReferenceLoader.NavigateCondition(values, TreeNodeSerializer.NavigateCondition(9551))
                    MemoryLayout.NavigateCondition(codes, ConditionFactory.NavigateCondition(67100))
                    ReferenceLoader.NavigateCondition(values, CObj(ConditionFactory.NavigateCondition(67104)))
                    DomainStream.NavigateCondition(lineId, codes, values)
                    ' The entity id is kept with lineIds, the only collection carried past the
                    ' group reset.
                    TemplateFactory.NavigateCondition(lineIds, lineId)
                End If
                ' Reset for the next group: pointSet.Points and blockIds go to SolutionFactory,
                ' and the flags and counter return to their starting table values.
                isInside = (ConditionFactory.NavigateCondition(67108) And &HFF) <> 0
                SolutionFactory.NavigateCondition(pointSet.Points)
                SolutionFactory.NavigateCondition(blockIds)
                pointCounter = ConditionFactory.NavigateCondition(67112)
                startNew = (ConditionFactory.NavigateCondition(67116) And &HFF) <> 0
            End If
        Next
        ' lineIds is passed to BitmapTable only when its count exceeds a table value.
        If XmlFileResolver.NavigateCondition(lineIds) > ConditionFactory.NavigateCondition(67124) Then
            BitmapTable.NavigateCondition(lineIds)
        End If
    End Sub

    ''' <summary>
    ''' Inserts one point's block through Config.NavigateCondition, using the point's name,
    ''' coordinates, height, code, texts and withProps. When PcitureProvider accepts the id against
    ''' the MenuItemEventArgs value, an AspectContext holding x, y and the id in h is handed to
    ''' FunctionStream with items, and count grows by a table step. items and count are ByRef, so
    ''' the caller's createdItems and count see these changes.
    ''' </summary>
    Private Function NavigateCondition(ByVal pointName As String, ByVal x As Double, ByVal y As Double, ByVal height As String, ByRef items As List(Of AspectContext), ByVal code As String, ByRef count As Long, ByVal layerName As String, ByVal xText As String, ByVal yText As String, ByVal withProps As Boolean) As Teigha.DatabaseServices.ObjectId
        Dim blockId As Teigha.DatabaseServices.ObjectId = Config.NavigateCondition(pointName, x, y, ConditionFactory.zw(67128), ConditionFactory.zw(67136), height, items, code, layerName, xText, yText, withProps, "", ConditionFactory.NavigateCondition(67144), "", "")
        Dim result As Teigha.DatabaseServices.ObjectId
        Dim newItem As AspectContext
        If PcitureProvider.NavigateCondition(blockId, MenuItemEventArgs.NavigateCondition()) Then
            newItem = New AspectContext()
            newItem.pathHeader = x
            newItem.messageEnabled = y
            newItem.h = blockId
            FunctionStream.NavigateCondition(items, newItem)
            count = count + ConditionFactory.NavigateCondition(67148)
        End If

        Dim args As Object() = New Object(ConditionFactory.NavigateCondition(67152) - 1) {}
        args(ConditionFactory.NavigateCondition(67156)) = ConditionFactory.NavigateCondition(67160)
        ' The block id is returned only when layerName matches a setting. Otherwise the
        ' MenuItemEventArgs value is returned, and the caller queues that value with blockIds in
        ' place of the real id.
        If VectorConverter.NavigateCondition(layerName, ReferenceOptions.NavigateCondition(AssemblySet.ep, args, Nothing), ConditionFactory.NavigateCondition(67164) <> 0) Then
            result = blockId
        Else
            result = MenuItemEventArgs.NavigateCondition()
        End If
        Return result
    End Function
End Module
