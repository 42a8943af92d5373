' Labels and measures a tree of StubTable entries in the active AutoCAD drawing, and stores the
' results in per-object records held as parallel lists of codes and values. The large label
' routine walks one level of the tree at a time. For each entry it reads the object's existing
' record with DomainSerializer.ReduceProject, builds the label from the token's options, measures
' circles and polylines inside a transaction, and writes the record back with
' DomainSerializer.OrderBookmark. It then recurses into Children, passing its own label down as
' the prefix. The Double functions supply the totals, and the Long functions scan the records of
' objects found by a token-chosen name to derive a number for a label. The remaining routines
' rewrite stored fields across a whole tree, and gather distinct polygon vertices into a shared
' point list with progress and cancel support.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ActionCollection

    ''' <summary>
    ''' Handles one level of the tree. The level parameter is compared with a fixed value to spot
    ''' the top call, and only that call measures geometry and applies numbering. Deeper calls start
    ''' from the parent's label, passed in as prefix. The token supplies every option read here:
    ''' TypeParcel, rbtExistXdata, rbtNewXdata, chkWithoutNumer, cboNumbers and TextBox2.
    ''' </summary>
    Public Sub ReduceProject(ByRef stubs As List(Of StubTable), ByVal level As Long, ByVal prefix As String, ByVal token As SolutionToken)
        Dim totalLength As Double, totalArea As Double, itemLength As Double
        Dim baseText As String, labelText As String
        Dim stubArray() As StubTable
        Dim index As Long
        Dim mode As Integer
        Dim itemArea As Double
        Dim currentStub As New StubTable
        stubArray = New StubTable(DriveQueue.ReduceProject(67976) - 1) {}
        stubArray(DriveQueue.ReduceProject(67980)) = New StubTable
        ' The label starts empty. At the top level it is built from the mode; at deeper levels it
        ' is replaced by prefix in the Else branch below.
        labelText = ""
        ' The text from TextBox2 becomes the head of every label stored below, which are written
        ' as TreeNodeList.ReduceProject(baseText, currentText).
        baseText = ReferenceHelper.ReduceProject(token.TextBox2)
        Dim sequenceNumber As Long
        Dim currentText As String
        Dim childLevel As Long
        ' Everything up to the matching Else runs only for the top-level call, so the mode-based
        ' suffixes and numbering are decided once per tree.
        If level = DriveQueue.ReduceProject(67984) Then
            OrderBookmark(stubs, token)
            ' mode comes from the TypeParcel control. It selects the label suffix, the numbering
            ' branch in the item loop, and whether totals are summed up front or taken per item.
            mode = LineEventArgs.ReduceProject(token.TypeParcel)
            If mode = DriveQueue.ReduceProject(67988) Or mode = DriveQueue.ReduceProject(67992) Then
                If ViewTable.ReduceProject(token.rbtExistXdata) Then
                    If RegistryDictionary.ReduceProject(token.chkWithoutNumer) And mode = DriveQueue.ReduceProject(67996) Then
                        ' Each suffix branch has the same shape. The label is tested by
                        ' DeviceLoader.ReduceProject against one fixed text, and the branch's own
                        ' suffix is combined in only when the result differs from a fixed value.
                        If DeviceLoader.ReduceProject(TextFileContext.ReduceProject(labelText, DriveQueue.ReduceProject(68000)), OutlineProvider.ReduceProject(8399), CBool(DriveQueue.ReduceProject(68004))) <> DriveQueue.ReduceProject(68008) Then
                            labelText = TreeNodeList.ReduceProject(labelText, OutlineProvider.ReduceProject(8399))
                        End If
                    End If
                ElseIf DeviceLoader.ReduceProject(TextFileContext.ReduceProject(labelText, DriveQueue.ReduceProject(68012)), OutlineProvider.ReduceProject(8399), CBool(DriveQueue.ReduceProject(68016))) <> DriveQueue.ReduceProject(68020) Then
                    labelText = TreeNodeList.ReduceProject(labelText, OutlineProvider.ReduceProject(13386))
                End If
            ElseIf mode = DriveQueue.ReduceProject(68024) Then
                ' This mode and the next one have no xdata-dependent choice; each has a single
                ' suffix of its own.
                If DeviceLoader.ReduceProject(TextFileContext.ReduceProject(labelText, DriveQueue.ReduceProject(68028)), OutlineProvider.ReduceProject(8399), CBool(DriveQueue.ReduceProject(68032))) <> DriveQueue.ReduceProject(68036) Then
                    labelText = TreeNodeList.ReduceProject(labelText, OutlineProvider.ReduceProject(13377))
                End If
            ElseIf mode = DriveQueue.ReduceProject(68040) Then
                If DeviceLoader.ReduceProject(TextFileContext.ReduceProject(labelText, DriveQueue.ReduceProject(68044)), OutlineProvider.ReduceProject(8399), CBool(DriveQueue.ReduceProject(68048))) <> DriveQueue.ReduceProject(68052) Then
                    labelText = TreeNodeList.ReduceProject(labelText, OutlineProvider.ReduceProject(13402))
                End If
            ElseIf mode = DriveQueue.ReduceProject(68056) Or mode = DriveQueue.ReduceProject(68060) Then
                If ViewTable.ReduceProject(token.rbtExistXdata) Then
                    If DeviceLoader.ReduceProject(TextFileContext.ReduceProject(labelText, DriveQueue.ReduceProject(68064)), OutlineProvider.ReduceProject(8405), CBool(DriveQueue.ReduceProject(68068))) <> DriveQueue.ReduceProject(68072) Then
                        labelText = TreeNodeList.ReduceProject(labelText, OutlineProvider.ReduceProject(8405))
                    End If
                ElseIf DeviceLoader.ReduceProject(TextFileContext.ReduceProject(labelText, DriveQueue.ReduceProject(68076)), OutlineProvider.ReduceProject(8405), CBool(DriveQueue.ReduceProject(68080))) <> DriveQueue.ReduceProject(68084) Then
                    labelText = TreeNodeList.ReduceProject(labelText, OutlineProvider.ReduceProject(13393))
                End If
            End If
            sequenceNumber = LineEventArgs.ReduceProject(token.cboNumbers) + DriveQueue.ReduceProject(68088)
            ' The extra numbering call runs only at the top level, when EditorConverter accepts
            ' cboNumbers and mode passes the If-expression test. It is given the item count, the
            ' starting number and the label built so far.
            If EditorConverter.ReduceProject(token.cboNumbers) And If(mode = DriveQueue.ReduceProject(68092), 1, 0) = DriveQueue.ReduceProject(68096) And level = DriveQueue.ReduceProject(68100) Then
                Call ReduceProject(AssemblyCollection.ReduceProject(stubs), sequenceNumber, labelText, token)
            End If
            ' For these two modes, the starting number is folded into the shared label once,
            ' instead of being added per item.
            If (mode = DriveQueue.ReduceProject(68104) Or mode = DriveQueue.ReduceProject(68108)) And level = DriveQueue.ReduceProject(68112) Then
                labelText = TreeNodeList.ReduceProject(labelText, DatabaseOptions.ReduceProject(sequenceNumber))
            End If
            ' These mode rewrites happen after the label is built, so the item loop below sees the
            ' remapped mode, not the one read from TypeParcel.
            If mode = DriveQueue.ReduceProject(68116) And level = DriveQueue.ReduceProject(68120) Then
                mode = DriveQueue.ReduceProject(68124)
            End If
            If mode = DriveQueue.ReduceProject(68128) And level = DriveQueue.ReduceProject(68132) Then
                ' When the item count differs from a fixed value, the number joins the label and
                ' the mode changes one way; otherwise it changes another way. This lets the same
                ' selection branch differently depending on how many entries are present.
                If AssemblyCollection.ReduceProject(stubs) <> DriveQueue.ReduceProject(68136) Then
                    labelText = TreeNodeList.ReduceProject(labelText, DatabaseOptions.ReduceProject(sequenceNumber))
                    mode = DriveQueue.ReduceProject(68140)
                Else
                    mode = DriveQueue.ReduceProject(68144)
                End If
            End If
        Else
            ' Below the top level, the label starts as the parent's final currentText, so a
            ' child's label extends its parent's.
            labelText = prefix
        End If
        If mode = DriveQueue.ReduceProject(68148) Or mode = DriveQueue.ReduceProject(68152) Then
            totalLength = ReduceProject(stubs)
            totalArea = OrderBookmark(stubs)
        End If
        Dim newValues As List(Of Object), oldValues As List(Of Object)
        Dim newCodes As List(Of Integer), oldCodes As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim tr As Transaction
        Dim slot As Integer
        Dim ent As Entity
        Dim circleObj As Object
        Dim pline As Polyline
        Dim dataList As List(Of Object)
        For index = DriveQueue.ReduceProject(68156) To AssemblyCollection.ReduceProject(stubs) - DriveQueue.ReduceProject(68160) Step DriveQueue.ReduceProject(68840)
            ' Fresh lists are made for every item, so values read or built for one entry never
            ' carry into the next.
            newCodes = DeploymentTable.ReduceProject()
            newValues = MemoryAttribute.ReduceProject()
            oldCodes = DeploymentTable.ReduceProject()
            oldValues = MemoryAttribute.ReduceProject()
            currentText = labelText
            currentStub = ConfigScope.ReduceProject(stubs, CInt(index))
            ' The entry's existing record fills oldCodes/oldValues. Later, the size of oldValues
            ' decides whether that record is updated in place or replaced by a new one.
            Call DomainSerializer.ReduceProject(currentStub.BoundaryId, oldCodes, oldValues)
            ' These starting values stay in place for entities that are neither circles nor
            ' polylines, and for polylines that fail the MenuItemLayout test.
            itemLength = DriveQueue.aaa(68164)
            itemArea = DriveQueue.aaa(68172)
            ' newCodes gets 26 codes in a fixed order. The value slots set later by
            ' DirectoryConverter.ReduceProject must line up with these positions, so adding,
            ' removing or reordering a code shifts every value written to newValues.
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68180))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68184))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68188))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68192))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68196))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68200))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68204))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68208))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68212))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68216))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68220))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68224))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68228))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68232))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68236))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68240))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68244))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68248))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68252))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68256))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68260))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68264))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68268))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68272))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68276))
            Call FormOptions.ReduceProject(newCodes, DriveQueue.ReduceProject(68280))
            ' newValues starts with two fixed entries, then the loop pads it with empty strings.
            ' Every later write to newValues replaces a slot by index rather than appending.
            Call ToolbarProvider.ReduceProject(newValues, OutlineProvider.ReduceProject(195))
            Call ToolbarProvider.ReduceProject(newValues, DriveQueue.ReduceProject(68284))
            For slot = DriveQueue.ReduceProject(68288) To DriveQueue.ReduceProject(68296) Step DriveQueue.ReduceProject(68292)
                Call ToolbarProvider.ReduceProject(newValues, "")
            Next
            If mode = DriveQueue.ReduceProject(68300) And level = DriveQueue.ReduceProject(68304) Then
                If ViewTable.ReduceProject(token.rbtExistXdata) Then
                    currentText = NetworkContext.ReduceProject(OutlineProvider.ReduceProject(10522), FunctionFactory.ReduceProject(OrderBookmark(TreeNodeList.ReduceProject(baseText, OutlineProvider.ReduceProject(10522)), token)), OutlineProvider.ReduceProject(13881))
                Else
                    currentText = AssemblySet.ReduceProject(currentText, OutlineProvider.ReduceProject(10522), FunctionFactory.ReduceProject(OrderBookmark(TreeNodeList.ReduceProject(currentText, OutlineProvider.ReduceProject(10522)), token)), OutlineProvider.ReduceProject(13881))
                End If
            ElseIf mode = DriveQueue.ReduceProject(68308) And level = DriveQueue.ReduceProject(68312) Then
                ' With rbtExistXdata, the number is not added to the label, but sequenceNumber
                ' still advances. This keeps the numbering in step with the entry's position
                ' either way.
                If Not ViewTable.ReduceProject(token.rbtExistXdata) Then
                    currentText = TreeNodeList.ReduceProject(currentText, FunctionFactory.ReduceProject(sequenceNumber))
                End If
                sequenceNumber += DriveQueue.ReduceProject(68316)
            ElseIf mode = DriveQueue.ReduceProject(68320) And level = DriveQueue.ReduceProject(68324) Then
                ' This mode always adds the running number to each item's label.
                currentText = TreeNodeList.ReduceProject(currentText, FunctionFactory.ReduceProject(sequenceNumber))
                sequenceNumber += DriveQueue.ReduceProject(68328)
            ElseIf mode = DriveQueue.ReduceProject(68332) And level = DriveQueue.ReduceProject(68336) Then
                If ViewTable.ReduceProject(token.rbtExistXdata) Then
                    currentText = NetworkContext.ReduceProject(OutlineProvider.ReduceProject(10522), FunctionFactory.ReduceProject(OrderBookmark(TreeNodeList.ReduceProject(baseText, OutlineProvider.ReduceProject(10522)), token)), OutlineProvider.ReduceProject(13881))
                Else
                    currentText = AssemblySet.ReduceProject(currentText, OutlineProvider.ReduceProject(10522), FunctionFactory.ReduceProject(OrderBookmark(TreeNodeList.ReduceProject(currentText, OutlineProvider.ReduceProject(10522)), token)), OutlineProvider.ReduceProject(13881))
                End If
            End If
            ' Document, database and transaction are fetched again for each item. The transaction
            ' is disposed by the Using block at the end of the item.
            doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
            db = SelectionEditor.ReduceProject(doc)
            tr = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            Using tr
                ' Geometry is read only at the top level. Deeper entries skip measurement, and
                ' only their labels are extended with a number.
                If level = DriveQueue.ReduceProject(68340) Then
                    stubArray(DriveQueue.ReduceProject(68344)) = ConfigScope.ReduceProject(stubs, CInt(index))
                    ent = LineInfo.ReduceProject(tr, stubArray(DriveQueue.ReduceProject(68348)).BoundaryId, DriveQueue.ReduceProject(68352))
                    ' For a circle, itemLength comes from a late-bound read of one named member
                    ' through Activity.ReduceProject. Its arguments are the target, member name,
                    ' argument array and copy-back flags.
                    If TypeOf ent Is Circle Then
                        circleObj = ent
                        itemLength = WindowSerializer.ReduceProject(Activity.ReduceProject(circleObj, Nothing, OutlineProvider.ReduceProject(14450), New Object(DriveQueue.ReduceProject(68356) - 1) {}, Nothing, Nothing, Nothing))
                        If VectorSettings.ai = DriveQueue.aaa(68360) And VectorSettings.aj = DriveQueue.aaa(68368) Then
                            ' firstArgs holds the value read from one member, and that value is
                            ' passed as the argument to another member. The copy-back flag is set
                            ' before the call. If it is still set afterwards, the possibly changed
                            ' argument is written back to the same member through
                            ' ResourceContext.ReduceProject.
                            Dim firstName As String = OutlineProvider.ReduceProject(14459)
                            Dim firstArgs As Object() = New Object(DriveQueue.ReduceProject(68376) - 1) {}
                            firstArgs(DriveQueue.ReduceProject(68380)) = XmlFileCollection.ReduceProject(Activity.ReduceProject(circleObj, Nothing, OutlineProvider.ReduceProject(14504), New Object(DriveQueue.ReduceProject(68384) - 1) {}, Nothing, Nothing, Nothing))
                            Dim firstCopyBack As Boolean() = New Boolean(DriveQueue.ReduceProject(68388) - 1) {}
                            firstCopyBack(DriveQueue.ReduceProject(68392)) = CBool(DriveQueue.ReduceProject(68396))
                            Dim firstValue As Object = Activity.ReduceProject(circleObj, Nothing, firstName, firstArgs, Nothing, Nothing, firstCopyBack)
                            If firstCopyBack(DriveQueue.ReduceProject(68400)) Then
                                Dim firstSetArgs As Object() = New Object(DriveQueue.ReduceProject(68404) - 1) {}
                                firstSetArgs(DriveQueue.ReduceProject(68408)) = XmlFileCollection.ReduceProject(firstArgs(DriveQueue.ReduceProject(68412)))
                                Call ResourceContext.ReduceProject(circleObj, Nothing, OutlineProvider.ReduceProject(14504), firstSetArgs, Nothing, Nothing, CBool(DriveQueue.ReduceProject(68416)), CBool(DriveQueue.ReduceProject(68420)))
                            End If
                            ' This repeats the same read, call and write-back pattern with a
                            ' second member as the argument source.
                            Dim secondName As String = OutlineProvider.ReduceProject(14459)
                            Dim secondArgs As Object() = New Object(DriveQueue.ReduceProject(68424) - 1) {}
                            secondArgs(DriveQueue.ReduceProject(68428)) = XmlFileCollection.ReduceProject(Activity.ReduceProject(circleObj, Nothing, OutlineProvider.ReduceProject(14521), New Object(DriveQueue.ReduceProject(68432) - 1) {}, Nothing, Nothing, Nothing))
                            Dim secondCopyBack As Boolean() = New Boolean(DriveQueue.ReduceProject(68436) - 1) {}
                            secondCopyBack(DriveQueue.ReduceProject(68440)) = CBool(DriveQueue.ReduceProject(68444))
                            Dim secondValue As Object = Activity.ReduceProject(circleObj, Nothing, secondName, secondArgs, Nothing, Nothing, secondCopyBack)
                            If secondCopyBack(DriveQueue.ReduceProject(68448)) Then
                                Dim secondSetArgs As Object() = New Object(DriveQueue.ReduceProject(68452) - 1) {}
                                secondSetArgs(DriveQueue.ReduceProject(68456)) = XmlFileCollection.ReduceProject(secondArgs(DriveQueue.ReduceProject(68460)))
                                Call ResourceContext.ReduceProject(circleObj, Nothing, OutlineProvider.ReduceProject(14521), secondSetArgs, Nothing, Nothing, CBool(DriveQueue.ReduceProject(68464)), CBool(DriveQueue.ReduceProject(68468)))
                            End If
                            ' itemArea combines both call results with NetworkType.ReduceProject,
                            ' converted by WindowSerializer.
                            itemArea = WindowSerializer.ReduceProject(NetworkType.ReduceProject(firstValue, secondValue))
                        Else
                            itemArea = WindowSerializer.ReduceProject(Activity.ReduceProject(circleObj, Nothing, OutlineProvider.ReduceProject(14542), New Object(DriveQueue.ReduceProject(68472) - 1) {}, Nothing, Nothing, Nothing))
                        End If
                    ElseIf TypeOf ent Is Polyline Then
                        ' For a polyline, itemLength changes only when MenuItemLayout accepts it.
                        ' itemArea comes from OrderBookmark over stubArray, and that function also
                        ' adds the results for the stub's Children.
                        pline = DirectCast(ent, Polyline)
                        If MenuItemLayout.ReduceProject(pline) Then
                            itemLength = ContextDictionary.fe.ReduceProject(stubArray)
                        End If
                        itemArea = OrderBookmark(stubArray.ToList())
                    End If
                    If If(mode = DriveQueue.ReduceProject(68476), 1, 0) = DriveQueue.ReduceProject(68480) And If(mode = DriveQueue.ReduceProject(68484), 1, 0) = DriveQueue.ReduceProject(68488) Then
                        totalLength = itemLength
                        totalArea = itemArea
                    End If
                ElseIf ViewTable.ReduceProject(token.rbtExistXdata) Then
                    ' At deeper levels, the label gets a fixed separator and a number from
                    ' ReduceProject(text, token), which scans existing records. With
                    ' rbtExistXdata, the lookup text joins baseText and currentText; otherwise
                    ' currentText and the separator are used.
                    currentText = NetworkContext.ReduceProject(currentText, OutlineProvider.ReduceProject(7744), FunctionFactory.ReduceProject(ReduceProject(NetworkContext.ReduceProject(baseText, currentText, OutlineProvider.ReduceProject(7744)), token)))
                Else
                    currentText = NetworkContext.ReduceProject(currentText, OutlineProvider.ReduceProject(7744), FunctionFactory.ReduceProject(ReduceProject(TreeNodeList.ReduceProject(currentText, OutlineProvider.ReduceProject(7744)), token)))
                End If
                ' RegistryAttribute.ReduceProject receives the transaction before the Using block
                ' disposes it.
                Call RegistryAttribute.ReduceProject(tr)
            End Using

            ' When the entry already has a record and one stored field passes the DeviceLoader
            ' test after trimming and character removal, that stored text replaces the label
            ' computed above.
            If SymbolResolver.ReduceProject(oldValues) > DriveQueue.ReduceProject(68492) Then
                If DeviceLoader.ReduceProject(ConfigEventArgs.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(oldValues, DriveQueue.ReduceProject(68496))), OutlineProvider.ReduceProject(1), ""), "", CBool(DriveQueue.ReduceProject(68500))) <> DriveQueue.ReduceProject(68504) Then
                    currentText = ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(oldValues, DriveQueue.ReduceProject(68508)))
                End If
            End If
            ' These 12 writes fill fixed slots of the new record with fixed values before the
            ' label and measurement slots are set.
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68512), DriveQueue.ReduceProject(68516))
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68520), DriveQueue.ReduceProject(68524))
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68528), DriveQueue.ReduceProject(68532))
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68536), DriveQueue.ReduceProject(68540))
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68544), DriveQueue.ReduceProject(68548))
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68552), DriveQueue.ReduceProject(68556))
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68560), DriveQueue.ReduceProject(68564))
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68568), DriveQueue.ReduceProject(68572))
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68576), DriveQueue.ReduceProject(68580))
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68584), DriveQueue.ReduceProject(68588))
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68592), DriveQueue.ReduceProject(68596))
            Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68600), DriveQueue.ReduceProject(68604))
            ' itemLength goes through DirectoryFactory with a fixed argument in these two modes
            ' and through StubOptions otherwise. totalLength always uses StubOptions, and both
            ' areas use DirectoryFactory.
            If mode = DriveQueue.ReduceProject(68608) Or mode = DriveQueue.ReduceProject(68612) Then
                itemLength = DirectoryFactory.ReduceProject(itemLength, DriveQueue.ReduceProject(68616))
                totalLength = StubOptions.ReduceProject(totalLength)
            Else
                itemLength = StubOptions.ReduceProject(itemLength)
                totalLength = StubOptions.ReduceProject(totalLength)
            End If
            itemArea = DirectoryFactory.ReduceProject(itemArea, DriveQueue.ReduceProject(68620))
            totalArea = DirectoryFactory.ReduceProject(totalArea, DriveQueue.ReduceProject(68624))
            ' At the top level, a list kept per boundary in ProcessStack.lockInitialized also
            ' receives totalLength, converted by BitmapProvider. It is written back only when that
            ' list already has entries.
            If level = DriveQueue.ReduceProject(68628) Then
                dataList = ProcessStack.lockInitialized.EntityStack(currentStub.BoundaryId)
                If SymbolResolver.ReduceProject(dataList) > DriveQueue.ReduceProject(68632) Then
                    Call DirectoryConverter.ReduceProject(dataList, DriveQueue.ReduceProject(68636), BitmapProvider.ReduceProject(totalLength))
                    Call ProcessStack.lockInitialized.ReduceProject(currentStub.BoundaryId, dataList)
                End If
            End If
            ' With the token's rbtNewXdata flag set, an existing record is updated in
            ' place and written back with its own codes, which keeps the fields this routine
            ' does not touch. Without an existing record, a fresh one is built from the new
            ' codes.
            If ViewTable.ReduceProject(token.rbtNewXdata) Then
                If SymbolResolver.ReduceProject(oldValues) > DriveQueue.ReduceProject(68640) Then
                    ' Both label slots of the existing record get baseText followed by the item
                    ' label.
                    Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68644), TreeNodeList.ReduceProject(baseText, currentText))
                    Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68648), TreeNodeList.ReduceProject(baseText, currentText))
                    If level = DriveQueue.ReduceProject(68652) Then
                        Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68656), itemLength)
                        ' This slot takes itemLength only when its stored value passes the
                        ' DockingPaneLayout test against a fixed value; otherwise it keeps what
                        ' was stored.
                        Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68660), XmlFileCollection.ReduceProject(If(DockingPaneLayout.ReduceProject(ReferenceDesigner.ReduceProject(oldValues, DriveQueue.ReduceProject(68664)), DriveQueue.ReduceProject(68668), CBool(DriveQueue.ReduceProject(68672))), itemLength, ReferenceDesigner.ReduceProject(oldValues, DriveQueue.ReduceProject(68676)))))
                        Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68680), itemArea)
                        Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68684), totalArea)
                        Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68688), totalLength)
                    End If
                    ' The record is written back with the codes it was read with, so its layout is
                    ' preserved.
                    Call DomainSerializer.OrderBookmark(currentStub.BoundaryId, oldCodes, oldValues)
                Else
                    Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68692), TreeNodeList.ReduceProject(baseText, currentText))
                    Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68696), TreeNodeList.ReduceProject(baseText, currentText))
                    If level = DriveQueue.ReduceProject(68700) Then
                        Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68704), itemLength)
                        Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68708), itemLength)
                        Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68712), itemArea)
                        Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68716), totalArea)
                        Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68720), totalLength)
                    End If
                    Call DomainSerializer.OrderBookmark(currentStub.BoundaryId, newCodes, newValues)
                End If
            ElseIf SymbolResolver.ReduceProject(oldValues) > DriveQueue.ReduceProject(68724) Then
                ' Without rbtNewXdata, an existing record has its label slots rewritten only when
                ' one stored field passes the DockingPaneLayout test. In that case a separate slot
                ' also receives baseText alone.
                If DockingPaneLayout.ReduceProject(ReferenceDesigner.ReduceProject(oldValues, DriveQueue.ReduceProject(68728)), "", CBool(DriveQueue.ReduceProject(68732))) Then
                    Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68736), baseText)
                    Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68740), TreeNodeList.ReduceProject(baseText, currentText))
                    Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68744), TreeNodeList.ReduceProject(baseText, currentText))
                End If
                ' Measurements are written only when the combined test of a stored field and the
                ' top-level condition passes, so deeper entries with existing records normally
                ' keep their stored values.
                If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(EditorSet.ReduceProject(ReferenceDesigner.ReduceProject(oldValues, DriveQueue.ReduceProject(68748)), DriveQueue.ReduceProject(68752), CBool(DriveQueue.ReduceProject(68756))), level = DriveQueue.ReduceProject(68760))) Then
                    Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68764), itemLength)
                    Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68768), XmlFileCollection.ReduceProject(If(DockingPaneLayout.ReduceProject(ReferenceDesigner.ReduceProject(oldValues, DriveQueue.ReduceProject(68772)), DriveQueue.ReduceProject(68776), CBool(DriveQueue.ReduceProject(68780))), itemLength, ReferenceDesigner.ReduceProject(oldValues, DriveQueue.ReduceProject(68784)))))
                    Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68788), itemArea)
                    Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68792), totalArea)
                    Call DirectoryConverter.ReduceProject(oldValues, DriveQueue.ReduceProject(68796), totalLength)
                End If
                Call DomainSerializer.OrderBookmark(currentStub.BoundaryId, oldCodes, oldValues)
            Else
                ' An entry with no existing record gets a fresh record, the same way as in the
                ' rbtNewXdata branch.
                Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68800), TreeNodeList.ReduceProject(baseText, currentText))
                Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68804), TreeNodeList.ReduceProject(baseText, currentText))
                If level = DriveQueue.ReduceProject(68808) Then
                    Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68812), itemLength)
                    Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68816), itemLength)
                    Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68820), itemArea)
                    Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68824), totalArea)
                    Call DirectoryConverter.ReduceProject(newValues, DriveQueue.ReduceProject(68828), totalLength)
                End If
                Call DomainSerializer.OrderBookmark(currentStub.BoundaryId, newCodes, newValues)
            End If
            ' Entries with children recurse with the level advanced by a fixed step and this
            ' item's final label as the prefix, so numbering and labels nest. The processed
            ' children list is then handed back to the stub.
            If AssemblyCollection.ReduceProject(currentStub.Children) > DriveQueue.ReduceProject(68832) Then
                childLevel = level + DriveQueue.ReduceProject(68836)
                Dim children As List(Of StubTable) = currentStub.Children
                Call ReduceProject(children, childLevel, currentText, token)
                currentStub.ReduceProject(children)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks a tree and, for every stub, rewrites two slots of its record: a joined status text and
    ''' the stub's cg value. The record is written back with its own codes, and the walk then
    ''' descends into the children with the same token.
    ''' </summary>
    Public Sub ReduceProject(ByVal stubs As List(Of StubTable), ByVal token As SolutionToken)
        ' One pair of lists is reused for every stub at this level. Each recursive call makes its
        ' own pair.
        Dim values As List(Of Object) = MemoryAttribute.ReduceProject()
        Dim codes As List(Of Integer) = DeploymentTable.ReduceProject()
        Dim index As Integer
        For index = DriveQueue.ReduceProject(68856) To AssemblyCollection.ReduceProject(stubs) - DriveQueue.ReduceProject(68860) Step DriveQueue.ReduceProject(68900)
            Call DomainSerializer.ReduceProject(ConfigScope.ReduceProject(stubs, index).BoundaryId, codes, values)
            ' The text parts are timerPosition's text, a fixed separator, the rbtExistXdata flag
            ' as text, the separator again, and the CheckBox2 flag as text.
            ' ComponentScope.ReduceProject joins them into one stored value.
            Dim parts As String() = New String(DriveQueue.ReduceProject(68868) - 1) {}
            parts(DriveQueue.ReduceProject(68872)) = PluginSerializer.ReduceProject(ContextDictionary.timerPosition)
            parts(DriveQueue.ReduceProject(68876)) = OutlineProvider.ReduceProject(5794)
            Dim loadFlag As Boolean = ViewTable.ReduceProject(token.rbtExistXdata)
            parts(DriveQueue.ReduceProject(68880)) = DriveManager.ReduceProject(loadFlag)
            parts(DriveQueue.ReduceProject(68884)) = OutlineProvider.ReduceProject(5794)
            Dim selectionFlag As Boolean = RegistryDictionary.ReduceProject(token.CheckBox2)
            parts(DriveQueue.ReduceProject(68888)) = DriveManager.ReduceProject(selectionFlag)
            Call DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(68864), ComponentScope.ReduceProject(parts))
            Call DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(68892), ConfigScope.ReduceProject(stubs, index).cg)
            Call DomainSerializer.OrderBookmark(ConfigScope.ReduceProject(stubs, index).BoundaryId, codes, values)
            ' The test uses the count of what the stub's own ReduceProject returns, but the
            ' recursion passes its Children list.
            If AssemblyCollection.ReduceProject(ConfigScope.ReduceProject(stubs, index).ReduceProject()) > DriveQueue.ReduceProject(68896) Then
                Call ReduceProject(ConfigScope.ReduceProject(stubs, index).Children, token)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rewrites one slot of every stub's record in a tree from pieces of a stored text field. Three
    ''' backward scans look for three fixed marker texts, and style together with the scan results
    ''' picks which pieces are stored. counter is shared across the whole walk because it is passed
    ''' ByRef.
    ''' </summary>
    Public Sub ReduceProject(ByRef stubs As List(Of StubTable), ByRef counter As Long, ByVal style As Long)
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim index As Long, charIndex As Long
        Dim foundFirst As Boolean, foundSecond As Boolean
        Dim headText As String
        Dim current As New StubTable
        codes = DeploymentTable.ReduceProject()
        values = MemoryAttribute.ReduceProject()
        Dim firstPart As String
        Dim secondPart As String = ""
        Dim character As String
        For index = DriveQueue.ReduceProject(68904) To AssemblyCollection.ReduceProject(stubs) - DriveQueue.ReduceProject(68908) Step DriveQueue.ReduceProject(69092)
            headText = ""
            firstPart = ""
            secondPart = ""
            ' The found flags and all three text pieces are reset for each stub, so a marker found
            ' in one entry never affects the next.
            foundFirst = CBool(DriveQueue.ReduceProject(68912))
            foundSecond = CBool(DriveQueue.ReduceProject(68916))
            current = ConfigScope.ReduceProject(stubs, CInt(index))
            Call DomainSerializer.ReduceProject(current.BoundaryId, codes, values)
            ' The scan runs from the field's trimmed length minus a fixed offset back toward the
            ' start. Each single character from PcitureStream is placed in front of firstPart. The
            ' loop stops at the first marker match, and the marker is included in firstPart, so
            ' firstPart holds the tail of the field from its last marker onward.
            For charIndex = PackageAttribute.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(68920)))) - DriveQueue.ReduceProject(68924) To DriveQueue.ReduceProject(68952) Step DriveQueue.ReduceProject(68948)
                character = PcitureStream.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(68928))), CInt(charIndex), DriveQueue.ReduceProject(68932))
                If DeviceLoader.ReduceProject(character, OutlineProvider.ReduceProject(10522), CBool(DriveQueue.ReduceProject(68936))) = DriveQueue.ReduceProject(68940) Then
                    firstPart = TreeNodeList.ReduceProject(character, firstPart)
                    foundFirst = CBool(DriveQueue.ReduceProject(68944))
                    Exit For
                End If
                firstPart = TreeNodeList.ReduceProject(character, firstPart)
            Next
            ' This is the same backward scan with a second marker, building secondPart and
            ' foundSecond.
            For charIndex = PackageAttribute.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(68956)))) - DriveQueue.ReduceProject(68960) To DriveQueue.ReduceProject(68988) Step DriveQueue.ReduceProject(68984)
                character = PcitureStream.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(68964))), CInt(charIndex), DriveQueue.ReduceProject(68968))
                If DeviceLoader.ReduceProject(character, OutlineProvider.ReduceProject(7744), CBool(DriveQueue.ReduceProject(68972))) = DriveQueue.ReduceProject(68976) Then
                    secondPart = TreeNodeList.ReduceProject(character, secondPart)
                    foundSecond = CBool(DriveQueue.ReduceProject(68980))
                    Exit For
                End If
                secondPart = TreeNodeList.ReduceProject(character, secondPart)
            Next
            ' The third scan looks for another marker. It does not collect characters; on a match,
            ' headText becomes the field's leading text cut by XmlFileSite.ReduceProject at the
            ' match position minus a fixed offset. Without a match, headText stays empty.
            For charIndex = PackageAttribute.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(68992)))) - DriveQueue.ReduceProject(68996) To DriveQueue.ReduceProject(69028) Step DriveQueue.ReduceProject(69024)
                character = PcitureStream.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(69000))), CInt(charIndex), DriveQueue.ReduceProject(69004))
                If DeviceLoader.ReduceProject(character, OutlineProvider.ReduceProject(8399), CBool(DriveQueue.ReduceProject(69008))) = DriveQueue.ReduceProject(69012) Then
                    headText = XmlFileSite.ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(69016))), CInt(charIndex - DriveQueue.ReduceProject(69020)))
                    Exit For
                End If
            Next
            ' If the first marker was never found, firstPart holds the whole scanned field, and
            ' the stored value becomes headText followed by it.
            If Not foundFirst Then
                Call DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(69032), TreeNodeList.ReduceProject(headText, firstPart))
            ElseIf style = DriveQueue.ReduceProject(69036) And If(foundSecond, 1, 0) = DriveQueue.ReduceProject(69040) And If(DeviceLoader.ReduceProject(headText, "", CBool(DriveQueue.ReduceProject(69044))) = DriveQueue.ReduceProject(69048), 1, 0) = DriveQueue.ReduceProject(69052) Then
                Call DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(69056), headText)
            ElseIf foundSecond And style = DriveQueue.ReduceProject(69060) And If(DeviceLoader.ReduceProject(headText, "", CBool(DriveQueue.ReduceProject(69064))) = DriveQueue.ReduceProject(69068), 1, 0) = DriveQueue.ReduceProject(69072) Then
                Call DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(69076), TreeNodeList.ReduceProject(headText, secondPart))
            Else
                Call DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(69080), firstPart)
            End If
            Call DomainSerializer.OrderBookmark(current.BoundaryId, codes, values)
            If AssemblyCollection.ReduceProject(current.Children) > DriveQueue.ReduceProject(69084) Then
                ' counter is bumped once for each stub that has children, before descending, and
                ' the callee keeps adding to the same variable.
                counter += DriveQueue.ReduceProject(69088)
                Dim children As List(Of StubTable) = current.Children
                Call ReduceProject(children, counter, style)
                current.ReduceProject(children)
            End If
        Next
    End Sub

    Public Function ReduceProject(ByVal text As String, ByVal token As SolutionToken) As Long
        Dim ids As List(Of ObjectId)
        Dim fileName As String
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        codes = DeploymentTable.ReduceProject()
        values = MemoryAttribute.ReduceProject()
        Dim index As Integer
        Dim points As List(Of AssemblyScope)
        Dim key As String
        Dim offset As Long
        Dim tr As Transaction
        Dim ent As Entity
        Dim item As AssemblyScope
        ' fileName has a default from ContextDictionary.fp. The following If blocks are separate,
        ' not ElseIf, so when TypeParcel matches, the last matching block decides the name; with
        ' no match, the default stands.
        Dim args As Object() = New Object(DriveQueue.ReduceProject(69236) - 1) {}
        args(DriveQueue.ReduceProject(69240)) = DriveQueue.ReduceProject(69244)
        fileName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(69248) Then
            args = New Object(DriveQueue.ReduceProject(69252) - 1) {}
            args(DriveQueue.ReduceProject(69256)) = DriveQueue.ReduceProject(69260)
            fileName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(69264) Then
            args = New Object(DriveQueue.ReduceProject(69268) - 1) {}
            args(DriveQueue.ReduceProject(69272)) = DriveQueue.ReduceProject(69276)
            fileName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(69280) Then
            args = New Object(DriveQueue.ReduceProject(69284) - 1) {}
            args(DriveQueue.ReduceProject(69288)) = DriveQueue.ReduceProject(69292)
            fileName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(69296) Then
            args = New Object(DriveQueue.ReduceProject(69300) - 1) {}
            args(DriveQueue.ReduceProject(69304)) = DriveQueue.ReduceProject(69308)
            fileName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If
        ' The object ids to scan come from ImageAttribute.acv for the chosen name.
        ids = ImageAttribute.acv(fileName)
        points = SelectionDictionary.ReduceProject()
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        tr = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Using tr
            For index = DriveQueue.ReduceProject(69316) To StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(69320) Step DriveQueue.ReduceProject(69344)
                ent = LineInfo.ReduceProject(tr, BitmapLoader.ReduceProject(ids, index), DriveQueue.ReduceProject(69324))
                ' codes and values are reused for every id and refilled by
                ' DomainSerializer.ReduceProject each time.
                Call DomainSerializer.ReduceProject(BitmapLoader.ReduceProject(ids, index), codes, values)
                ' Objects whose record has no more codes than a fixed count are skipped.
                If PcitureLoader.ReduceProject(codes) > DriveQueue.ReduceProject(69328) Then
                    key = ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(69332)))
                    If StoreStream.ReduceProject(key, text) Then
                        item = New AssemblyScope
                        ' Each match becomes a point whose au holds the converted offset and whose
                        ' aq holds a fixed value. The final fe.ReduceProject call works only from
                        ' these points.
                        offset = ContextDictionary.fe.ReduceProject(key, text) - DriveQueue.ReduceProject(69336)
                        item.au = DatabaseOptions.ReduceProject(offset)
                        item.aq = DriveQueue.ReduceProject(69340)
                        Call DatabaseManager.ReduceProject(points, item)
                    End If
                End If
            Next
            Call RegistryAttribute.ReduceProject(tr)
        End Using
        ' The result comes from fe.ReduceProject over the collected points with fixed settings.
        Return ContextDictionary.fe.ReduceProject(points, DriveQueue.ReduceProject(69348), CBool(DriveQueue.ReduceProject(69352)), DriveQueue.ReduceProject(69356), CBool(DriveQueue.ReduceProject(69360)))
    End Function

    Public Function OrderBookmark(ByVal text As String, ByVal token As SolutionToken) As Long
        Dim ids As List(Of ObjectId)
        Dim fileName As String
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        codes = DeploymentTable.ReduceProject()
        values = MemoryAttribute.ReduceProject()
        Dim index As Integer
        Dim points As List(Of AssemblyScope)
        Dim key As String
        Dim offset As Long
        Dim tr As Transaction
        Dim ent As Entity
        Dim item As AssemblyScope
        Dim args As Object() = New Object(DriveQueue.ReduceProject(69376) - 1) {}
        args(DriveQueue.ReduceProject(69380)) = DriveQueue.ReduceProject(69384)
        fileName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(69388) Then
            args = New Object(DriveQueue.ReduceProject(69392) - 1) {}
            args(DriveQueue.ReduceProject(69396)) = DriveQueue.ReduceProject(69400)
            fileName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(69404) Then
            args = New Object(DriveQueue.ReduceProject(69408) - 1) {}
            args(DriveQueue.ReduceProject(69412)) = DriveQueue.ReduceProject(69416)
            fileName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(69420) Then
            args = New Object(DriveQueue.ReduceProject(69424) - 1) {}
            args(DriveQueue.ReduceProject(69428)) = DriveQueue.ReduceProject(69432)
            fileName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If
        If LineEventArgs.ReduceProject(token.TypeParcel) = DriveQueue.ReduceProject(69436) Then
            args = New Object(DriveQueue.ReduceProject(69440) - 1) {}
            args(DriveQueue.ReduceProject(69444)) = DriveQueue.ReduceProject(69448)
            fileName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If
        ids = ImageAttribute.acv(fileName)
        points = SelectionDictionary.ReduceProject()
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        tr = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Using tr
            For index = DriveQueue.ReduceProject(69452) To StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(69456) Step DriveQueue.ReduceProject(69480)
                ent = LineInfo.ReduceProject(tr, BitmapLoader.ReduceProject(ids, index), DriveQueue.ReduceProject(69460))
                Call DomainSerializer.ReduceProject(BitmapLoader.ReduceProject(ids, index), codes, values)
                If PcitureLoader.ReduceProject(codes) > DriveQueue.ReduceProject(69464) Then
                    key = ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(values, DriveQueue.ReduceProject(69468)))
                    If StoreStream.ReduceProject(key, text) Then
                        item = New AssemblyScope
                        offset = ContextDictionary.fe.OrderBookmark(key, text) - DriveQueue.ReduceProject(69472)
                        item.au = DatabaseOptions.ReduceProject(offset)
                        item.aq = DriveQueue.ReduceProject(69476)
                        Call DatabaseManager.ReduceProject(points, item)
                    End If
                End If
            Next
            Call RegistryAttribute.ReduceProject(tr)
        End Using
        Return ContextDictionary.fe.ReduceProject(points, DriveQueue.ReduceProject(69484), CBool(DriveQueue.ReduceProject(69488)), DriveQueue.ReduceProject(69492), CBool(DriveQueue.ReduceProject(69496)))
    End Function

    ''' <summary>
    ''' Sums a value over one level of entries, without descending into Children. Circles add
    ''' ProcessStream.ReduceProject of the circle. Polylines add fe.ReduceProject over stubArray
    ''' only when MenuItemLayout accepts them, and other entity types add nothing.
    ''' </summary>
    Public Function ReduceProject(ByVal stubs As List(Of StubTable)) As Double
        Dim result As Double, total As Double
        Dim stubArray As StubTable() = New StubTable(DriveQueue.ReduceProject(69880) - 1) {}
        stubArray(DriveQueue.ReduceProject(69884)) = New StubTable
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)

        Dim index As Long, tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Dim ent As Entity, circleEnt As Circle, pline As Polyline
        Using tr
            For index = DriveQueue.ReduceProject(69888) To AssemblyCollection.ReduceProject(stubs) - DriveQueue.ReduceProject(69892) Step DriveQueue.ReduceProject(69908)
                ' stubArray is refilled with each stub, so fe.ReduceProject sees the current
                ' entry.
                stubArray(DriveQueue.ReduceProject(69896)) = ConfigScope.ReduceProject(stubs, CInt(index))
                ent = LineInfo.ReduceProject(tr, stubArray(DriveQueue.ReduceProject(69900)).BoundaryId, DriveQueue.ReduceProject(69904))
                If TypeOf ent Is Circle Then
                    circleEnt = DirectCast(ent, Circle)
                    total += ProcessStream.ReduceProject(circleEnt)
                ElseIf TypeOf ent Is Polyline Then
                    pline = DirectCast(ent, Polyline)
                    If MenuItemLayout.ReduceProject(pline) Then
                        total += ContextDictionary.fe.ReduceProject(stubArray)
                    End If
                End If
            Next
            result = total
            Call RegistryAttribute.ReduceProject(tr)
        End Using
        ' The result is read after the loop, inside the Using block, and returned after the
        ' transaction is disposed.
        Return result
    End Function

    Public Function OrderBookmark(ByVal stubs As List(Of StubTable)) As Double
        Dim result As Double, total As Double
        Dim stubArray As StubTable() = New StubTable(DriveQueue.ReduceProject(69912) - 1) {}
        stubArray(DriveQueue.ReduceProject(69916)) = New StubTable
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)

        Dim index As Long, tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Dim ent As Entity, circleObj As Object, polylineObj As Object
        Using tr
            For index = DriveQueue.ReduceProject(69920) To AssemblyCollection.ReduceProject(stubs) - DriveQueue.ReduceProject(69924) Step DriveQueue.ReduceProject(70184)
                stubArray(DriveQueue.ReduceProject(69928)) = ConfigScope.ReduceProject(stubs, CInt(index))
                ent = LineInfo.ReduceProject(tr, stubArray(DriveQueue.ReduceProject(69932)).BoundaryId, DriveQueue.ReduceProject(69936))
                If TypeOf ent Is Circle Then
                    circleObj = ent
                    ' The same VectorSettings.ai/aj test as the label routine picks the two-call
                    ' path. Here the first result is folded into the running total before the
                    ' second is combined.
                    If VectorSettings.ai = DriveQueue.aaa(69940) And VectorSettings.aj = DriveQueue.aaa(69948) Then
                        Dim runningTotal As Object = total
                        Dim firstName As String = OutlineProvider.ReduceProject(14459)
                        Dim firstArgs As Object() = New Object(DriveQueue.ReduceProject(69956) - 1) {}
                        firstArgs(DriveQueue.ReduceProject(69960)) = XmlFileCollection.ReduceProject(Activity.ReduceProject(circleObj, Nothing, OutlineProvider.ReduceProject(14504), New Object(DriveQueue.ReduceProject(69964) - 1) {}, Nothing, Nothing, Nothing))
                        Dim firstCopyBack As Boolean() = New Boolean(DriveQueue.ReduceProject(69968) - 1) {}
                        firstCopyBack(DriveQueue.ReduceProject(69972)) = CBool(DriveQueue.ReduceProject(69976))
                        Dim firstValue As Object = Activity.ReduceProject(circleObj, Nothing, firstName, firstArgs, Nothing, Nothing, firstCopyBack)
                        If firstCopyBack(DriveQueue.ReduceProject(69980)) Then
                            Dim firstSetArgs As Object() = New Object(DriveQueue.ReduceProject(69984) - 1) {}
                            firstSetArgs(DriveQueue.ReduceProject(69988)) = XmlFileCollection.ReduceProject(firstArgs(DriveQueue.ReduceProject(69992)))
                            Call ResourceContext.ReduceProject(circleObj, Nothing, OutlineProvider.ReduceProject(14504), firstSetArgs, Nothing, Nothing, CBool(DriveQueue.ReduceProject(69996)), CBool(DriveQueue.ReduceProject(70000)))
                        End If
                        ' runningTotal is total boxed as Object, so DialogQueue.ReduceProject can
                        ' combine it with the late-bound result.
                        Dim sum As Object = DialogQueue.ReduceProject(runningTotal, firstValue)
                        Dim secondName As String = OutlineProvider.ReduceProject(14459)
                        Dim secondArgs As Object() = New Object(DriveQueue.ReduceProject(70004) - 1) {}
                        secondArgs(DriveQueue.ReduceProject(70008)) = XmlFileCollection.ReduceProject(Activity.ReduceProject(circleObj, Nothing, OutlineProvider.ReduceProject(14521), New Object(DriveQueue.ReduceProject(70012) - 1) {}, Nothing, Nothing, Nothing))
                        Dim secondCopyBack As Boolean() = New Boolean(DriveQueue.ReduceProject(70016) - 1) {}
                        secondCopyBack(DriveQueue.ReduceProject(70020)) = CBool(DriveQueue.ReduceProject(70024))
                        Dim secondValue As Object = Activity.ReduceProject(circleObj, Nothing, secondName, secondArgs, Nothing, Nothing, secondCopyBack)
                        If secondCopyBack(DriveQueue.ReduceProject(70028)) Then
                            Dim secondSetArgs As Object() = New Object(DriveQueue.ReduceProject(70032) - 1) {}
                            secondSetArgs(DriveQueue.ReduceProject(70036)) = XmlFileCollection.ReduceProject(secondArgs(DriveQueue.ReduceProject(70040)))
                            Call ResourceContext.ReduceProject(circleObj, Nothing, OutlineProvider.ReduceProject(14521), secondSetArgs, Nothing, Nothing, CBool(DriveQueue.ReduceProject(70044)), CBool(DriveQueue.ReduceProject(70048)))
                        End If
                        total = WindowSerializer.ReduceProject(NetworkType.ReduceProject(sum, secondValue))
                    Else
                        ' The single-member path folds the circle's member result directly into
                        ' total.
                        total = WindowSerializer.ReduceProject(DialogQueue.ReduceProject(total, Activity.ReduceProject(circleObj, Nothing, OutlineProvider.ReduceProject(14542), New Object(DriveQueue.ReduceProject(70052) - 1) {}, Nothing, Nothing, Nothing)))
                    End If

                ElseIf TypeOf ent Is Polyline Then
                    polylineObj = ent
                    If VectorSettings.ai = DriveQueue.aaa(70056) And VectorSettings.aj = DriveQueue.aaa(70064) Then
                        Dim firstName As String = OutlineProvider.ReduceProject(14459)
                        Dim firstArgs As Object() = New Object(DriveQueue.ReduceProject(70072) - 1) {}
                        firstArgs(DriveQueue.ReduceProject(70076)) = XmlFileCollection.ReduceProject(Activity.ReduceProject(polylineObj, Nothing, OutlineProvider.ReduceProject(14504), New Object(DriveQueue.ReduceProject(70080) - 1) {}, Nothing, Nothing, Nothing))
                        Dim firstCopyBack As Boolean() = New Boolean(DriveQueue.ReduceProject(70084) - 1) {}
                        firstCopyBack(DriveQueue.ReduceProject(70088)) = CBool(DriveQueue.ReduceProject(70092))
                        Dim firstValue As Object = Activity.ReduceProject(polylineObj, Nothing, firstName, firstArgs, Nothing, Nothing, firstCopyBack)
                        If firstCopyBack(DriveQueue.ReduceProject(70096)) Then
                            Dim firstSetArgs As Object() = New Object(DriveQueue.ReduceProject(70100) - 1) {}
                            firstSetArgs(DriveQueue.ReduceProject(70104)) = XmlFileCollection.ReduceProject(firstArgs(DriveQueue.ReduceProject(70108)))
                            Call ResourceContext.ReduceProject(polylineObj, Nothing, OutlineProvider.ReduceProject(14504), firstSetArgs, Nothing, Nothing, CBool(DriveQueue.ReduceProject(70112)), CBool(DriveQueue.ReduceProject(70116)))
                        End If
                        Dim secondName As String = OutlineProvider.ReduceProject(14459)
                        Dim secondArgs As Object() = New Object(DriveQueue.ReduceProject(70120) - 1) {}
                        secondArgs(DriveQueue.ReduceProject(70124)) = XmlFileCollection.ReduceProject(Activity.ReduceProject(polylineObj, Nothing, OutlineProvider.ReduceProject(14521), New Object(DriveQueue.ReduceProject(70128) - 1) {}, Nothing, Nothing, Nothing))
                        Dim secondCopyBack As Boolean() = New Boolean(DriveQueue.ReduceProject(70132) - 1) {}
                        secondCopyBack(DriveQueue.ReduceProject(70136)) = CBool(DriveQueue.ReduceProject(70140))
                        Dim secondValue As Object = Activity.ReduceProject(polylineObj, Nothing, secondName, secondArgs, Nothing, Nothing, secondCopyBack)
                        If secondCopyBack(DriveQueue.ReduceProject(70144)) Then
                            Dim secondSetArgs As Object() = New Object(DriveQueue.ReduceProject(70148) - 1) {}
                            secondSetArgs(DriveQueue.ReduceProject(70152)) = XmlFileCollection.ReduceProject(secondArgs(DriveQueue.ReduceProject(70156)))
                            Call ResourceContext.ReduceProject(polylineObj, Nothing, OutlineProvider.ReduceProject(14521), secondSetArgs, Nothing, Nothing, CBool(DriveQueue.ReduceProject(70160)), CBool(DriveQueue.ReduceProject(70164)))
                        End If
                        total = WindowSerializer.ReduceProject(NetworkType.ReduceProject(DialogQueue.ReduceProject(total, firstValue), secondValue))
                    Else
                        total = WindowSerializer.ReduceProject(DialogQueue.ReduceProject(total, Activity.ReduceProject(polylineObj, Nothing, OutlineProvider.ReduceProject(5797), New Object(DriveQueue.ReduceProject(70168) - 1) {}, Nothing, Nothing, Nothing)))
                    End If
                End If
                ' The recursive call opens its own transaction while this one is still open, and
                ' its subtree result is added to this level's total.
                If AssemblyCollection.ReduceProject(stubArray(DriveQueue.ReduceProject(70172)).Children) > DriveQueue.ReduceProject(70176) Then
                    total += OrderBookmark(stubArray(DriveQueue.ReduceProject(70180)).Children)
                End If
            Next
            result = total
            Call RegistryAttribute.ReduceProject(tr)
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Gathers polygon vertices from each id into points and counts in addedCount how many were
    ''' added. Before vertices are compared, each vertex list is reordered around the vertex found
    ''' from the entity's extents, and a progress display with cancel support runs meanwhile. All
    ''' three parameters are ByRef: points and addedCount accumulate across calls, and addedCount is
    ''' reset when points starts empty.
    ''' </summary>
    Public Sub ReduceProject(ByRef ids As List(Of ObjectId), ByRef points As List(Of AssemblyScope), ByRef addedCount As Long)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim tolerance As Double
        Dim doc As Document
        Dim currentX As Double, prevX As Double, nextX As Double, currentY As Double, prevY As Double, nextY As Double
        Dim index As Integer
        Dim isNew As Boolean
        Dim interpolatedY As Double
        Dim vertexIndex As Integer, nearestIndex As Integer, pointIndex As Integer
        Dim boundaryX As Double
        Dim progressText As String
        Dim lastIndex As Integer
        Dim vertices As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim isOutside As Boolean
        Dim extentsValues As Double() = New Double(DriveQueue.ReduceProject(70188) - 1) {}
        progressText = OutlineProvider.ReduceProject(13631)
        ' When LineLoader.fz passes the DockingPaneLayout test, the routine returns before showing
        ' progress or opening a transaction.
        If DockingPaneLayout.ReduceProject(LineLoader.fz, CBool(DriveQueue.ReduceProject(70192)), CBool(DriveQueue.ReduceProject(70196))) Then
            Exit Sub
        End If
        Call LineLoader.ReduceProject(progressText, DriveQueue.ReduceProject(70200), StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(70204))
        doc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        db = SelectionEditor.ReduceProject(doc)
        Dim tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Dim ent As Entity
        Dim newPoint As AssemblyScope
        Using tr
            For index = DriveQueue.ReduceProject(70208) To StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(70212) Step DriveQueue.ReduceProject(70424)
                ' Each id's vertex list comes from TemplateScope.GetVertices and replaces the list
                ' from the previous id.
                vertices = TemplateScope.GetVertices(BitmapLoader.ReduceProject(ids, index), "", CBool(DriveQueue.ReduceProject(70216)), DriveQueue.ReduceProject(70220))

                ent = LineInfo.ReduceProject(tr, BitmapLoader.ReduceProject(ids, index), DriveQueue.ReduceProject(70224))
                extentsValues(DriveQueue.ReduceProject(70228)) = QueueSet.ReduceProject(ActivityLoader.ReduceProject(QueueInfo.ReduceProject(ent)))
                extentsValues(DriveQueue.ReduceProject(70232)) = MethodDictionary.ReduceProject(DeviceScope.ReduceProject(QueueInfo.ReduceProject(ent)))
                lastIndex = MenuItemResolver.ReduceProject(vertices) - DriveQueue.ReduceProject(70236)
                ' nearestIndex is the vertex ContextDictionary.fh picks using an extents value.
                ' lockInitialized and windowCollection serve as its X and Y in the geometry below.
                nearestIndex = ContextDictionary.fh.ReduceProject(vertices, lastIndex, extentsValues(DriveQueue.ReduceProject(70240)))
                currentX = ImageService.ReduceProject(vertices, nearestIndex).lockInitialized
                currentY = ImageService.ReduceProject(vertices, nearestIndex).windowCollection
                isOutside = CBool(DriveQueue.ReduceProject(70244))
                ' An interior vertex uses its direct neighbours. The two ends wrap around: the
                ' first vertex takes its previous neighbour from near lastIndex, and the last
                ' vertex takes its next neighbour from the start of the list.
                If If(nearestIndex - DriveQueue.ReduceProject(70248) < DriveQueue.ReduceProject(70252), 1, 0) = DriveQueue.ReduceProject(70256) And nearestIndex + DriveQueue.ReduceProject(70260) < lastIndex Then
                    nextY = ImageService.ReduceProject(vertices, nearestIndex + DriveQueue.ReduceProject(70264)).windowCollection
                    prevY = ImageService.ReduceProject(vertices, nearestIndex - DriveQueue.ReduceProject(70268)).windowCollection
                    nextX = ImageService.ReduceProject(vertices, nearestIndex + DriveQueue.ReduceProject(70272)).lockInitialized
                    prevX = ImageService.ReduceProject(vertices, nearestIndex - DriveQueue.ReduceProject(70276)).lockInitialized
                ElseIf nearestIndex = DriveQueue.ReduceProject(70280) Then
                    nextY = ImageService.ReduceProject(vertices, nearestIndex + DriveQueue.ReduceProject(70284)).windowCollection
                    prevY = ImageService.ReduceProject(vertices, lastIndex - DriveQueue.ReduceProject(70288)).windowCollection
                    nextX = ImageService.ReduceProject(vertices, nearestIndex + DriveQueue.ReduceProject(70292)).lockInitialized
                    prevX = ImageService.ReduceProject(vertices, lastIndex - DriveQueue.ReduceProject(70296)).lockInitialized
                ElseIf nearestIndex = lastIndex - DriveQueue.ReduceProject(70300) Then
                    nextY = ImageService.ReduceProject(vertices, DriveQueue.ReduceProject(70304)).windowCollection
                    prevY = ImageService.ReduceProject(vertices, nearestIndex - DriveQueue.ReduceProject(70308)).windowCollection
                    nextX = ImageService.ReduceProject(vertices, DriveQueue.ReduceProject(70312)).lockInitialized
                    prevX = ImageService.ReduceProject(vertices, nearestIndex - DriveQueue.ReduceProject(70316)).lockInitialized
                End If
                ' The neighbour with the smaller X sets boundaryX. Y is interpolated at that X
                ' along the line from the current vertex to the other neighbour and compared with
                ' the nearer neighbour's Y. Example: current (0,0), next (10,10), prev (4,6) gives
                ' boundaryX 4 and interpolatedY 0+(4-0)/(10-0)*(10-0)=4. Since 4 is not above 6,
                ' isOutside is unchanged.
                If prevX < nextX Then
                    boundaryX = prevX
                    interpolatedY = currentY + (boundaryX - currentX) / (nextX - currentX) * (nextY - currentY)
                    If interpolatedY > prevY Then isOutside = CBool(DriveQueue.ReduceProject(70320))
                ElseIf prevX > nextX Then
                    ' This mirrors the previous case with the neighbours swapped. Here isOutside
                    ' changes when nextY lies above the interpolated Y.
                    boundaryX = nextX
                    interpolatedY = currentY + (boundaryX - currentX) / (prevX - currentX) * (prevY - currentY)
                    If nextY > interpolatedY Then isOutside = CBool(DriveQueue.ReduceProject(70324))
                ElseIf nextY > prevY Then
                    ' When both neighbours share an X, the order of their Y values alone decides.
                    isOutside = CBool(DriveQueue.ReduceProject(70328))
                End If
                If isOutside Then
                    ' The vertex list is reordered by ContextDictionary.fh. In this branch the
                    ' shift uses nearestIndex directly; in the other branch it uses the distance
                    ' from the end, and the list then also goes through
                    ' DirectoryScope.ReduceProject.
                    If nearestIndex > DriveQueue.ReduceProject(70332) Then
                        Call ContextDictionary.fh.ReduceProject(vertices, lastIndex, nearestIndex)
                    End If
                Else
                    If nearestIndex < lastIndex - DriveQueue.ReduceProject(70336) Then
                        Call ContextDictionary.fh.OrderBookmark(vertices, lastIndex, lastIndex - DriveQueue.ReduceProject(70340) - nearestIndex)
                    End If
                    Call DirectoryScope.ReduceProject(vertices)
                End If
                ' The tolerance is used by both per-axis coordinate comparisons below.
                tolerance = DriveQueue.aaa(70344)
                ' When points has the fixed starting size, one vertex seeds it and addedCount is
                ' reset. This gives the duplicate scan something to compare against.
                If MenuItemResolver.ReduceProject(points) = DriveQueue.ReduceProject(70352) Then
                    Call DatabaseManager.ReduceProject(points, ImageService.ReduceProject(vertices, DriveQueue.ReduceProject(70356)))
                    addedCount = DriveQueue.ReduceProject(70360)
                End If
                For vertexIndex = DriveQueue.ReduceProject(70364) To MenuItemResolver.ReduceProject(vertices) - DriveQueue.ReduceProject(70368) Step DriveQueue.ReduceProject(70404)
                    isNew = CBool(DriveQueue.ReduceProject(70372))
                    ' The scan stops at the first stored point whose X and Y differences both pass
                    ' their tolerance tests, setting isNew from the match value. Each vertex is
                    ' compared with points already added, including those added from the same
                    ' list.
                    For pointIndex = DriveQueue.ReduceProject(70376) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(70380) Step DriveQueue.ReduceProject(70396)
                        If If(Not (ClientDesigner.ReduceProject(ImageService.ReduceProject(vertices, vertexIndex).lockInitialized - ImageService.ReduceProject(points, pointIndex).lockInitialized) <= tolerance), 1, 0) = DriveQueue.ReduceProject(70384) And If(Not (ClientDesigner.ReduceProject(ImageService.ReduceProject(vertices, vertexIndex).windowCollection - ImageService.ReduceProject(points, pointIndex).windowCollection) <= tolerance), 1, 0) = DriveQueue.ReduceProject(70388) Then
                            isNew = CBool(DriveQueue.ReduceProject(70392))
                            Exit For
                        End If
                    Next
                    ' Only vertices left flagged as new are copied into a new AssemblyScope,
                    ' appended to points and counted in addedCount.
                    If isNew Then
                        newPoint = New AssemblyScope
                        With newPoint
                            .lockInitialized = ImageService.ReduceProject(vertices, vertexIndex).lockInitialized
                            .windowCollection = ImageService.ReduceProject(vertices, vertexIndex).windowCollection
                        End With
                        addedCount += DriveQueue.ReduceProject(70400)
                        Call DatabaseManager.ReduceProject(points, newPoint)
                    End If
                Next
                Call LineLoader.ReduceProject(progressText, DriveQueue.ReduceProject(70408), StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(70412), index)
                ' The cancel check runs after each id. Cancelling closes the progress display and
                ' leaves early, which skips RegistryAttribute.ReduceProject, while the Using block
                ' still disposes the transaction.
                If DockingPaneLayout.ReduceProject(LineLoader.fz, CBool(DriveQueue.ReduceProject(70416)), CBool(DriveQueue.ReduceProject(70420))) Then
                    Call LineLoader.ReduceProject()
                    Exit Sub
                End If
            Next
            Call RegistryAttribute.ReduceProject(tr)
        End Using
        ' The progress display is closed on the normal path as well.
        Call LineLoader.ReduceProject()
    End Sub

End Module
