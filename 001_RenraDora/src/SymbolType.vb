' Splits a closed outline into pieces and stores text values in boundary entities inside AutoCAD.
' The ReduceProject command passes its startup checks, shows AssistantManager and hands it to the
' pattern routine. That routine lays spaced guide segments over the outline, cuts the outline
' where they cross, groups the cuts through a recursive partition routine, and then trims each
' group with probe lines until a piece measures near a target. The sort command matches selected
' texts to chosen boundaries by their point and stores their strings there. Points are
' AssemblyScope values whose lockInitialized and windowCollection act as x and y, and most helpers
' rotate, trim or replace the lists they receive.
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

''' <summary>
''' The module's members are overloads of ReduceProject and OrderBookmark that differ only in their
''' parameter lists, so the argument types of a call decide which routine runs. For example,
''' ReduceProject(list, index, flag) builds a reordered list, while ReduceProject(list, index)
''' returns an index from a predicate search.
''' </summary>
Module SymbolType
    ''' <summary>
    ''' Entry for the pattern command. It stops early at either of two gates,
    ''' ContextDictionary.fe.ReduceProject() and TemplateScope.ReduceProject(). The second gate is
    ''' tested twice: once before the prompt, so the user can respond to it, and once after
    ''' ContextDictionary.acm(). Only when it then passes is AssistantManager shown. The pattern
    ''' routine runs only when that dialog's result matches a DriveQueue value, and the list it
    ''' returns is kept in a local.
    ''' </summary>
    Friend Sub ReduceProject()
        If Not ContextDictionary.fe.ReduceProject() Then
            ' When the first gate fails, AspectProvider.ReduceProject shows the dialog built from
            ' ContextDictionary.fe.aan(). The command then ends whatever the user picks, because
            ' result is never read.
            Dim result As DialogResult = AspectProvider.ReduceProject(ContextDictionary.fe.aan())
            Exit Sub
        End If

        Dim patternSelector As AssistantManager

        If Not TemplateScope.ReduceProject() Then
            ' Any exception raised while the prompt or StreamLayout is shown is caught and
            ' dropped. Control then falls through to ContextDictionary.acm() and the second
            ' TemplateScope check, which decides whether the command goes on.
            Try
                ' The prompt call receives a message built from text pieces and
                ' TemplateScope.lockInitialized, a second text, and a MessageBoxButtons and a
                ' MessageBoxIcon value. Its result goes through CInt so it can be compared with a
                ' DriveQueue value on the next line.
                Dim responce As Integer = CInt(PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(15238), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14951))), OutlineProvider.ReduceProject(13905), CType(DriveQueue.ReduceProject(114676), MessageBoxButtons), CType(DriveQueue.ReduceProject(114680), MessageBoxIcon)))

                ' Only the answer equal to the DriveQueue value opens StreamLayout. Any other
                ' answer ends the command before ContextDictionary.acm() runs.
                If responce = DriveQueue.ReduceProject(114684) Then
                    Dim result As DialogResult = AspectProvider.ReduceProject(New StreamLayout)
                Else
                    Exit Sub
                End If
            Catch generatedExceptionName As Exception
            End Try
        End If

        ContextDictionary.acm()

        ' The gate is asked again after StreamLayout and ContextDictionary.acm(). A second failure
        ' stops the command before AssistantManager is created.
        If Not TemplateScope.ReduceProject() Then
            Exit Sub
        End If

        ' selecting the pattern
        patternSelector = New AssistantManager

        ' The dialog result goes through CInt and is compared with a DriveQueue value. The pattern
        ' routine reads the dialog's check box, text boxes, debugOptions and nodeTable, so
        ' patternSelector is passed after it has been shown and closed.
        If CInt(AspectProvider.ReduceProject(patternSelector)) = DriveQueue.ReduceProject(114688) Then
            Dim pattern As List(Of ObjectId) = ReduceProject(patternSelector)
        End If
    End Sub

    ''' <summary>
    ''' Returns the index that DialogToken.ReduceProject gives for a predicate on each entry. The
    ''' predicate turns the answer of DockingPaneLayout.ReduceProject on entry.aw and
    ''' lockInitialized into one of two DriveQueue-derived Booleans. The guide-ranking routines use
    ''' this result as the first position of a guide's run, and stop work on that guide when it
    ''' equals a DriveQueue value.
    ''' </summary>
    Private Function ReduceProject(ByRef list As List(Of AssemblyScope), ByVal lockInitialized As Integer) As Integer
        Return DialogToken.ReduceProject(list, Function(entry As AssemblyScope) If(DockingPaneLayout.ReduceProject(entry.aw, lockInitialized, DriveQueue.ReduceProject(157924) <> 0), DriveQueue.ReduceProject(157928) <> 0, DriveQueue.ReduceProject(157932) <> 0))
    End Function

    ''' <summary>
    ''' Uses the same predicate as the overload above, but passes it to AddinType.ReduceProject. The
    ''' guide-ranking routine takes the result as lastItem. A start equal to this value means a
    ''' single match, which is marked and ends that guide's loop.
    ''' </summary>
    Private Function OrderBookmark(ByRef list As List(Of AssemblyScope), ByVal lockInitialized As Integer) As Integer
        Return AddinType.ReduceProject(list, Function(entry As AssemblyScope) If(DockingPaneLayout.ReduceProject(entry.aw, lockInitialized, DriveQueue.ReduceProject(157936) <> 0), DriveQueue.ReduceProject(157940) <> 0, DriveQueue.ReduceProject(157944) <> 0))
    End Function

    ''' <summary>
    ''' Builds and returns affected, a new list holding list's items reordered around the index
    ''' lockInitialized. Callers assign the result back, as the partition routine does with logSet,
    ''' so the caller's own list is what gets replaced.
    ''' </summary>
    Private Function ReduceProject(ByRef list As List(Of AssemblyScope), ByVal lockInitialized As Integer, ByVal windowCollection As Boolean) As List(Of AssemblyScope)
        Dim affected As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim o As Integer

        ' With windowCollection False, the first loop starts at lockInitialized and its bound is
        ' measured back from the list count. The second loop runs from a DriveQueue index, and its
        ' bound is measured back from lockInitialized. So the items from the start index onward
        ' come first, and the earlier items follow them.
        If windowCollection = False Then
            For o = lockInitialized To MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(114692) Step DriveQueue.ReduceProject(114696)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, o))
            Next

            For o = DriveQueue.ReduceProject(114700) To lockInitialized - DriveQueue.ReduceProject(114704) Step DriveQueue.ReduceProject(114708)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, o))
            Next
        Else
            ' With windowCollection True, one loop runs from lockInitialized to a DriveQueue index
            ' and the other from a bound near the list count back toward lockInitialized, each
            ' with its own DriveQueue step. The walk around lockInitialized therefore goes the
            ' other way. Callers choose the branch by turning a flag into 1 or 0 and comparing it
            ' with a DriveQueue value.
            For o = lockInitialized To DriveQueue.ReduceProject(114716) Step DriveQueue.ReduceProject(114712)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, o))
            Next

            For o = MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(114720) To lockInitialized + DriveQueue.ReduceProject(114724) Step DriveQueue.ReduceProject(114728)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, o))
            Next
        End If

        Return affected
    End Function

    ''' <summary>
    ''' Recursive partition routine. For each guide in assistSet from index lockInitialized to
    ''' windowCollection, it collects the points of logSet that Line.Perspective accepts against the
    ''' guide's two ends and pairs them by distance. It then cuts logSet between a pair: either it
    ''' closes one group and goes on, or it splits the rest at further crossings and recurses into
    ''' each piece. Every finished group becomes a StubTable in partCount. logSet is reassigned and
    ''' trimmed along the way, so later guides see only what earlier cuts left.
    ''' </summary>
    Private Function ReduceProject(ByVal lockInitialized As Integer,
                                   ByVal windowCollection As Integer,
                                   ByVal logSet As List(Of AssemblyScope),
                                   ByVal configCollection As Boolean, ByVal assistSet As List(Of AssemblyScope)) As List(Of StubTable)

        ' Dust is declared outside all loops, so the index found by a scan stays available to the
        ' code after it and to later passes of the pair loop. Before any scan sets it, it is zero,
        ' as any Integer local is.
        Dim Dust As Integer
        Dim partCount As List(Of StubTable) = PaneSite.ReduceProject()

        ' ppunit is the closeness limit used after a simple cut to decide whether logSet's first
        ' and last points lie close together on both axes.
        Dim ppunit As Double = DriveQueue.aaa(114732)
        Dim o, x, x1, aforo As Integer

        Dim affected, affected2, current, newGroup, ladv As AssemblyScope
        Dim encN As List(Of AssemblyScope)
        Dim partitionsV As List(Of StubTable)
        Dim aforopt As Boolean
        Dim cGroup, cGroupIn, cGroupOut As StubTable

        For x = lockInitialized To windowCollection Step DriveQueue.ReduceProject(114948)
            Dim structLayout As AssemblyScope = ImageService.ReduceProject(assistSet, x)
            ' Each guide in assistSet keeps its far end in aw. The CType here expects an
            ' AssemblyScope in that slot, and the guide builder in the pattern routine stores a
            ' new AssemblyScope there for every guide.
            Dim selectionSet As AssemblyScope = CType(structLayout.aw, AssemblyScope)

            Dim toolBarBitmaps As List(Of RegistryOptions.QueueOptions) = ReferenceToken.ReduceProject()

            For o = DriveQueue.ReduceProject(114740) To MenuItemResolver.ReduceProject(logSet) - DriveQueue.ReduceProject(114744) Step DriveQueue.ReduceProject(114756)
                Dim logData As AssemblyScope = ImageService.ReduceProject(logSet, o)

                ' A point whose aw already satisfies DockingPaneLayout.ReduceProject with the
                ' DriveQueue arguments is skipped, so points marked by earlier cuts take no part
                ' in this guide's hits.
                If DockingPaneLayout.ReduceProject(logData.aw, DriveQueue.ReduceProject(114748), DriveQueue.ReduceProject(114752) <> 0) Then Continue For

                ' For each remaining point that Line.Perspective accepts against the guide's ends,
                ' a QueueOptions records the point, its Line.GetLength distance from the guide's
                ' far end, and its index in logSet. The stored point, not the index, is looked up
                ' again below, because logSet is rotated before it is used.
                If Line.Perspective(logData, structLayout, selectionSet) Then
                    Dim qo As New RegistryOptions.QueueOptions
                    qo.lockInitialized = logData
                    qo.distance = Line.GetLength(selectionSet, logData)
                    qo.Index = o

                    ToolbarService.ReduceProject(toolBarBitmaps, qo)
                End If
            Next
            ' This comparison returns a negative value when lhs.distance is smaller, zero when equal and
            ' a positive value otherwise, so entries are sorted by increasing distance. The same
            ' comparison is used at 334, 434, 745, 1013, 1323, 1434 and 1514.
            BitmapEventArgs.ReduceProject(toolBarBitmaps, New Comparison(Of RegistryOptions.QueueOptions)(Function(lhs, rhs) lhs.distance.CompareTo(rhs.distance)))
            ' A guide is cut only when its sorted hit count differs from the DriveQueue value.
            ' Otherwise the loop moves to the next guide and logSet is unchanged.
            If PartitionInfo.ReduceProject(toolBarBitmaps) <> DriveQueue.ReduceProject(114760) Then
                Dim toolSet As List(Of RegistryOptions.OutlineHelper) = MemoryScope.ReduceProject()

                ' The hits, now ordered by distance along the guide, are paired. Each
                ' OutlineHelper takes the entry at a DriveQueue multiple of o and the entry at
                ' that multiple plus a DriveQueue offset. The loop bound is the hit count divided
                ' and offset by DriveQueue.aaa values, then rounded through StubOptions and CInt.
                For o = DriveQueue.ReduceProject(114764) To CInt(StubOptions.ReduceProject(PartitionInfo.ReduceProject(toolBarBitmaps) / DriveQueue.aaa(114768) - DriveQueue.aaa(114776))) Step DriveQueue.ReduceProject(114796)
                    Dim qo As New RegistryOptions.OutlineHelper
                    qo.lockInitialized = DeploymentEditor.ReduceProject(toolBarBitmaps, DriveQueue.ReduceProject(114784) * o)
                    qo.logSet = DeploymentEditor.ReduceProject(toolBarBitmaps, DriveQueue.ReduceProject(114788) * o + DriveQueue.ReduceProject(114792))
                    SolutionScope.ReduceProject(toolSet, qo)
                Next
                encN = SelectionDictionary.ReduceProject()

                ' For each pair, logSet is rotated so the pair's first point leads, an item is
                ' appended, and logSet is scanned for the point of the current guide. The pair's
                ' second point then decides between a simple cut and a split.
                For o = DriveQueue.ReduceProject(114800) To MenuItemSet.ReduceProject(toolSet) - DriveQueue.ReduceProject(114804) Step DriveQueue.ReduceProject(114944)
                    ' x1 is used here only to choose where logSet is rotated. It is reset from
                    ' DriveQueue right after, and from then on it names a position in the rotated
                    ' list.
                    x1 = CInt(ContextDictionary.fe.ReduceProject(logSet, AssistantService.ReduceProject(toolSet, o).lockInitialized.lockInitialized))
                    ' configCollection picks the rotation direction. Taken as 1 or 0, it is
                    ' compared with a DriveQueue value, and the Boolean result becomes the
                    ' overload's windowCollection argument.
                    logSet = ReduceProject(logSet, x1, If(configCollection, 1, 0) = DriveQueue.ReduceProject(114808))
                    ' Appending the item found at a DriveQueue index adds a second copy of one of
                    ' logSet's own points at its end. Later steps that read logSet's last item see
                    ' this copy.
                    DatabaseManager.ReduceProject(logSet, ImageService.ReduceProject(logSet, DriveQueue.ReduceProject(114812)))
                    x1 = DriveQueue.ReduceProject(114816)

                    ' The Do lets the scan restart. When a point matching guide x plus a
                    ' DriveQueue offset is met first, logSet goes through
                    ' DirectoryScope.ReduceProject and Continue Do starts the For again from its
                    ' first index. When the For ends, either by Exit For on a point of guide x or
                    ' by running out, Exit Do leaves, so the Do repeats only through Continue Do.
                    Do
                        For aforo = DriveQueue.ReduceProject(114820) To MenuItemResolver.ReduceProject(logSet) - DriveQueue.ReduceProject(114824) Step DriveQueue.ReduceProject(114840)
                            affected = ImageService.ReduceProject(logSet, aforo)
                            If DockingPaneLayout.ReduceProject(affected.aw, x + DriveQueue.ReduceProject(114828), DriveQueue.ReduceProject(114832) <> 0) Then
                                DirectoryScope.ReduceProject(logSet)
                                Continue Do
                            End If
                            ' Dust becomes the position of the first point whose aw matches guide
                            ' x. If no point matches, Dust keeps its earlier value.
                            If DockingPaneLayout.ReduceProject(affected.aw, x, DriveQueue.ReduceProject(114836) <> 0) Then
                                Dust = aforo
                                Exit For
                            End If
                        Next
                        Exit Do
                    Loop

                    ' newGroup is the second point of the current pair. When it has the same
                    ' lockInitialized and windowCollection as the point at Dust, the pair closes
                    ' one piece on its own. Otherwise the stretch from x1 to Dust is cut off, and
                    ' the rest of logSet is split at further crossings.
                    newGroup = AssistantService.ReduceProject(toolSet, o).logSet.lockInitialized

                    ladv = ImageService.ReduceProject(logSet, Dust)

                    ' Both coordinate tests use exact Double equality, and And evaluates both
                    ' sides. The y test reads logSet at Dust again instead of using ladv, but it
                    ' is the same item.
                    If ladv.lockInitialized = newGroup.lockInitialized And
                        ImageService.ReduceProject(logSet, Dust).windowCollection = newGroup.windowCollection Then

                        ' Both ends of the cut get DriveQueue values in aw and are written back
                        ' through ResourceStream.ReduceProject, so later aw tests on logSet read
                        ' the new values rather than the old ones.
                        affected = ImageService.ReduceProject(logSet, x1)
                        affected.aw = DriveQueue.ReduceProject(114844)
                        ResourceStream.ReduceProject(logSet, x1, affected)
                        affected = ImageService.ReduceProject(logSet, Dust)
                        affected.aw = DriveQueue.ReduceProject(114848)
                        ResourceStream.ReduceProject(logSet, Dust, affected)

                        ' encN is emptied with ClientSite.ReduceProject and refilled with the run
                        ' that starts at x1. The run's count is Dust - x1 plus a DriveQueue value,
                        ' so with x1 at 4 and Dust at 9 the count is 5 plus that value.
                        ClientSite.ReduceProject(encN)
                        BuilderQueue.ReduceProject(encN, EditorList.ReduceProject(logSet, x1, Dust - x1 + DriveQueue.ReduceProject(114852)))

                        ' The piece goes into partCount as a new StubTable filled from
                        ' ProcessAttribute.ReduceProject(encN). encN itself is cleared and
                        ' refilled before it is used for the next pair.
                        cGroup = New StubTable
                        cGroup.ReduceProject(ProcessAttribute.ReduceProject(encN))
                        StubToken.ReduceProject(partCount, cGroup)

                        ' TemplateService.ReduceProject then drops part of the cut run from
                        ' logSet. The removal starts at x1 plus a DriveQueue offset, with a count
                        ' of Dust - x1 less another. With x1 at 4 and Dust at 9, the count is 5
                        ' less that value.
                        TemplateService.ReduceProject(logSet, x1 + DriveQueue.ReduceProject(114856), Dust - x1 - DriveQueue.ReduceProject(114860))

                        Dim firstX As Double = ImageService.ReduceProject(logSet, DriveQueue.ReduceProject(114864)).lockInitialized
                        ladv = ImageService.ReduceProject(logSet, MenuItemResolver.ReduceProject(logSet) - DriveQueue.ReduceProject(114868))
                        ' After the cut, logSet's first and last points are compared axis by axis
                        ' with ppunit. When both differences fall under it, the item at a
                        ' DriveQueue offset from the end is removed through
                        ' RegistryService.ReduceProject.
                        If ClientDesigner.ReduceProject(firstX - ladv.lockInitialized) < ppunit And
                            ClientDesigner.ReduceProject(ImageService.ReduceProject(logSet, DriveQueue.ReduceProject(114872)).windowCollection - ImageService.ReduceProject(logSet, MenuItemResolver.ReduceProject(logSet) - DriveQueue.ReduceProject(114876)).windowCollection) < ppunit Then

                            RegistryService.ReduceProject(logSet, MenuItemResolver.ReduceProject(logSet) - DriveQueue.ReduceProject(114880))
                        End If
                    Else
                        ' In the split case, the pair's two ends are marked and written back as in
                        ' the simple cut. Their local copies, affected and affected2, stay in use
                        ' as the reference points for the PerspectiveLeft test below.
                        affected = ImageService.ReduceProject(logSet, x1)
                        affected2 = ImageService.ReduceProject(logSet, Dust)

                        affected.aw = DriveQueue.ReduceProject(114884)
                        ResourceStream.ReduceProject(logSet, x1, affected)
                        affected2.aw = DriveQueue.ReduceProject(114888)
                        ResourceStream.ReduceProject(logSet, Dust, affected2)

                        ClientSite.ReduceProject(encN)
                        BuilderQueue.ReduceProject(encN, EditorList.ReduceProject(logSet, x1, Dust - x1 + DriveQueue.ReduceProject(114892)))

                        partitionsV = PaneSite.ReduceProject()

                        ' aforopt chooses where each later point goes: into encN along with the
                        ' cut, or into the current cGroupIn. It starts from a DriveQueue value and
                        ' is recomputed each time a point passes the PerspectiveLeft test.
                        aforopt = DriveQueue.ReduceProject(114896) <> 0

                        cGroupIn = New StubTable
                        ' Each new cGroupIn starts with the encN item at a DriveQueue offset from
                        ' its end, so each piece in partitionsV begins from a point already held
                        ' by the cut.
                        DatabaseManager.ReduceProject(cGroupIn.ReduceProject(), ImageService.ReduceProject(encN, MenuItemResolver.ReduceProject(encN) - DriveQueue.ReduceProject(114900)))

                        For aforo = Dust + DriveQueue.ReduceProject(114904) To MenuItemResolver.ReduceProject(logSet) - DriveQueue.ReduceProject(114908) Step DriveQueue.ReduceProject(114920)
                            current = ImageService.ReduceProject(logSet, aforo)

                            ' A point that passes PerspectiveLeft against affected and affected2
                            ' is marked. It is added to encN when the old aforopt is set, and it
                            ' closes the current cGroupIn, which goes to partitionsV. After
                            ' aforopt is recomputed, the If below adds the same point again to
                            ' encN or to the new cGroupIn, so such a point belongs to both pieces
                            ' it separates.
                            If Line.PerspectiveLeft(current, affected, affected2) Then
                                current.aw = DriveQueue.ReduceProject(114912)

                                If aforopt Then DatabaseManager.ReduceProject(encN, current)

                                DatabaseManager.ReduceProject(cGroupIn.ReduceProject(), current)

                                StubToken.ReduceProject(partitionsV, cGroupIn)
                                cGroupIn = New StubTable
                                ' The new aforopt is the old one, as 1 or 0, compared with a
                                ' DriveQueue value. That value therefore decides whether the flag
                                ' flips or stays.
                                aforopt = If(aforopt, 1, 0) = DriveQueue.ReduceProject(114916)
                            End If

                            If aforopt Then
                                DatabaseManager.ReduceProject(encN, current)
                            Else
                                DatabaseManager.ReduceProject(cGroupIn.ReduceProject(), current)
                            End If
                        Next

                        ' Each piece collected in partitionsV is partitioned again by a recursive
                        ' call. The call starts at the same guide x and keeps the same upper
                        ' bound, configCollection and guides. Its groups are appended to partCount
                        ' through PageInvoker.ReduceProject before the outer return.
                        For aforo = DriveQueue.ReduceProject(114924) To AssemblyCollection.ReduceProject(partitionsV) - DriveQueue.ReduceProject(114928) Step DriveQueue.ReduceProject(114932)
                            PageInvoker.ReduceProject(partCount, ReduceProject(x, windowCollection, ConfigScope.ReduceProject(partitionsV, aforo).ReduceProject(), configCollection, assistSet))
                        Next

                        ' The piece still in encN after the walk becomes one more group, and
                        ' logSet loses the cut's interior as in the simple case. The routine then
                        ' returns at once, so the remaining pairs and guides of this call are
                        ' handled only inside the recursive calls.
                        cGroupOut = New StubTable
                        cGroupOut.ReduceProject(ProcessAttribute.ReduceProject(encN))
                        StubToken.ReduceProject(partCount, cGroupOut)
                        TemplateService.ReduceProject(logSet, x1 + DriveQueue.ReduceProject(114936), Dust - x1 - DriveQueue.ReduceProject(114940))
                        Return partCount
                    End If
                Next
            End If
        Next

        ' Whatever is left of logSet after every guide forms the last group, but only if it has
        ' more than a DriveQueue count of items. partCount is returned either way, possibly with
        ' no groups in it.
        If MenuItemResolver.ReduceProject(logSet) > DriveQueue.ReduceProject(114952) Then
            cGroup = New StubTable
            cGroup.ReduceProject(logSet)

            StubToken.ReduceProject(partCount, cGroup)
        End If
        Return partCount
    End Function

    ''' <summary>
    ''' Reads the dialog's fields and builds guide segments at a fixed spacing across the shape in
    ''' nodeTable. It collects the points where the guides cross the shape's outline, groups them
    ''' through the partition routine, and then splits each group with probe lines, returning the
    ''' ObjectIds created along the way. A blank distance field, or a spacing that rounds to zero,
    ''' returns the list before any entity is made.
    ''' </summary>
    Friend Function ReduceProject(ByVal pattern As AssistantManager) As List(Of ObjectId)
        Dim groupIndex As Integer
        Dim i, j As Integer

        Dim tabulation As List(Of ObjectId) = FileSite.ReduceProject()
        ' corners holds indices into points. It is reordered and trimmed below, and its entries
        ' then pick the start and end corners of the walk.
        Dim corners As List(Of Integer) = ServerProvider.ReduceProject(pattern.debugOptions)
        Dim shape As StubTable = pattern.nodeTable
        Dim mode As Integer = DriveQueue.ReduceProject(114956)
        Dim points As List(Of AssemblyScope) = ProcessAttribute.ReduceProject(shape.ReduceProject())
        Dim ordered As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim limit As Integer = DriveQueue.ReduceProject(114960)
        Dim parsed As Integer

        ' limit starts from DriveQueue. It takes the number typed in TextBox1 only when CheckBox1
        ' is set, FormInvoker accepts the text, and the parsed number exceeds a DriveQueue value;
        ' in any other case the default stays.
        If RegistryDictionary.ReduceProject(pattern.CheckBox1) Then
            If FormInvoker.ReduceProject(CObj(ReferenceHelper.ReduceProject(pattern.TextBox1))) Then
                parsed = MenuScope.ReduceProject(ContextDictionary.DisposeAspect(ReferenceHelper.ReduceProject(pattern.TextBox1)))
                If parsed > DriveQueue.ReduceProject(114964) Then
                    limit = parsed
                End If
            End If
        End If

        ' Both angles are the dialog's numbers multiplied and divided by DriveQueue.aaa values and
        ' held as Decimal. angleA sets the direction of the guides and corner lines below. angleB
        ' is handed to the splitting helpers, where it sets their probe direction.
        Dim angleA As Decimal = CDec(DriveQueue.aaa(114968) * FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(pattern.txtAngleParall))) / DriveQueue.aaa(114976))
        Dim angleB As Decimal = CDec(DriveQueue.aaa(114984) * FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(pattern.txtAngle2))) / DriveQueue.aaa(114992))
        ' An empty distance field returns tabulation before any geometry is built. txtDistance is
        ' read again on the next line to give spacing.
        If ReferenceHelper.ReduceProject(pattern.txtDistance) = "" Then Return tabulation
        Dim spacing As Double = NodeDesigner.ReduceProject(ContextDictionary.DisposeAspect(ReferenceHelper.ReduceProject(pattern.txtDistance)))
        ' cosA and sinA come from AssistantQueue and ResourceResolver applied to angleA. They are
        ' the x and y factors of every step taken along angleA below, such as each corner's
        ' direction point and each guide's far end.
        Dim cosA As Decimal = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angleA)))
        Dim sinA As Decimal = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angleA)))

        Dim reversed As Boolean = DriveQueue.ReduceProject(115000) <> 0
        ' reversed starts from DriveQueue and is replaced when the gap between two corners entries
        ' exceeds a DriveQueue value. It is replaced again when the entries at two positions equal
        ' a DriveQueue value and the last index of points less an offset. The second test wins
        ' when both hold, because it runs later.
        If AssemblyInvoker.ReduceProject(corners, DriveQueue.ReduceProject(115004)) - AssemblyInvoker.ReduceProject(corners, DriveQueue.ReduceProject(115008)) > DriveQueue.ReduceProject(115012) Then
            reversed = DriveQueue.ReduceProject(115016) <> 0
        End If
        If AssemblyInvoker.ReduceProject(corners, DriveQueue.ReduceProject(115020)) = DriveQueue.ReduceProject(115024) And
            AssemblyInvoker.ReduceProject(corners, DriveQueue.ReduceProject(115028)) = MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(115032) Then
            reversed = DriveQueue.ReduceProject(115036) <> 0
        End If
        ' wasReversed keeps the decision before reversed is recomputed.
        ' ImageResolver.ReduceProject reorders corners inside this block, and the later choice of
        ' start and end points, and the DirectoryScope call on ordered, test wasReversed, not
        ' reversed.
        Dim wasReversed As Boolean = reversed
        If reversed Then
            ImageResolver.ReduceProject(corners)
            reversed = If(reversed, 1, 0) = DriveQueue.ReduceProject(115040)
        End If

        ' The bounds start from the items at DriveQueue indices of points, and the loop widens
        ' them. lockInitialized feeds minX and maxX and windowCollection feeds minY and maxY, the
        ' same pairing used by every bounds scan in the module.
        Dim minY As Double = ImageService.ReduceProject(points, DriveQueue.ReduceProject(115044)).windowCollection
        Dim minX As Double = ImageService.ReduceProject(points, DriveQueue.ReduceProject(115048)).lockInitialized
        Dim maxY As Double = ImageService.ReduceProject(points, DriveQueue.ReduceProject(115052)).windowCollection
        Dim maxX As Double = ImageService.ReduceProject(points, DriveQueue.ReduceProject(115056)).lockInitialized

        For i = DriveQueue.ReduceProject(115060) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(115064) Step DriveQueue.ReduceProject(115068)
            If ImageService.ReduceProject(points, i).windowCollection < minY Then
                minY = ImageService.ReduceProject(points, i).windowCollection
            End If
            If ImageService.ReduceProject(points, i).lockInitialized < minX Then
                minX = ImageService.ReduceProject(points, i).lockInitialized
            End If
            If ImageService.ReduceProject(points, i).lockInitialized > maxX Then
                maxX = ImageService.ReduceProject(points, i).lockInitialized
            End If
            If ImageService.ReduceProject(points, i).windowCollection > maxY Then
                maxY = ImageService.ReduceProject(points, i).windowCollection
            End If
        Next

        ' fullShape uses only the low byte of the DriveQueue value. It is replaced when nodeTable
        ' and corners have the same count, and when it ends up False, the extra trimming of
        ' crossings below runs.
        Dim fullShape As Boolean = (DriveQueue.ReduceProject(115072) And &HFF) <> 0
        If MenuItemResolver.ReduceProject(shape.ReduceProject()) = PcitureLoader.ReduceProject(corners) Then
            fullShape = (DriveQueue.ReduceProject(115076) And &HFF) <> 0
        End If

        ' origin lies beyond minX and minY by two DriveQueue.aaa offsets. farPoint lies away from
        ' origin along angleA plus an offset, at the distance PartitionHelper gives for the box's
        ' width and height. Each corner's distance below is therefore measured to a point placed
        ' from the box, not from any corner.
        Dim origin As New AssemblyScope
        origin.lockInitialized = minX - DriveQueue.aaa(115080)
        origin.windowCollection = minY - DriveQueue.aaa(115088)
        Dim farPoint As New AssemblyScope
        farPoint.lockInitialized = origin.lockInitialized + PartitionHelper.ReduceProject(maxX - minX, maxY - minY) * AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angleA) + DriveQueue.aaa(115096))
        farPoint.windowCollection = origin.windowCollection + PartitionHelper.ReduceProject(maxX - minX, maxY - minY) * ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angleA) + DriveQueue.aaa(115104))

        Dim spare As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim distances As List(Of RegistryOptions.QueueOptions) = ReferenceToken.ReduceProject()
        Dim startPoint, endPoint, directionPoint As AssemblyScope

        ' For each corner, a line is set through it and through a second point a DriveQueue length
        ' along angleA, and Line.GetDistanceFromlinePoint gives farPoint's distance to that line.
        ' After sorting, the first and last entries give the nearest and farthest corner indices.
        For Each cornerIndex As Integer In corners
            startPoint = ImageService.ReduceProject(points, cornerIndex)
            directionPoint = New AssemblyScope
            directionPoint.lockInitialized = startPoint.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(115112)), cosA))
            directionPoint.windowCollection = startPoint.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(115116)), sinA))
            Dim distance As Double = Line.GetDistanceFromlinePoint(farPoint, startPoint, directionPoint)
            Dim qo As New RegistryOptions.QueueOptions
            qo.Index = cornerIndex
            qo.distance = distance
            ToolbarService.ReduceProject(distances, qo)
        Next

        BitmapEventArgs.ReduceProject(distances, New Comparison(Of RegistryOptions.QueueOptions)(Function(lhs, rhs) lhs.distance.CompareTo(rhs.distance)))
        Dim nearest As Integer = DeploymentEditor.ReduceProject(distances, DriveQueue.ReduceProject(115120)).Index
        Dim farthest As Integer = DeploymentEditor.ReduceProject(distances, PartitionInfo.ReduceProject(distances) - DriveQueue.ReduceProject(115124)).Index
        ' startPos and endPos are positions within corners found by PaneConverter.ReduceProject,
        ' with endPos moved by a DriveQueue offset. Whichever of nearest and farthest comes first
        ' in corners is used as the start of the run that is kept.
        Dim startPos As Integer = PaneConverter.ReduceProject(corners, nearest)
        Dim endPos As Integer = PaneConverter.ReduceProject(corners, farthest) + DriveQueue.ReduceProject(115128)
        Dim cornerCount As Integer

        ' Each branch removes from corners, through SelectionConverter.ReduceProject, a run that
        ' begins at a DriveQueue index with length startPos, and then a tail that begins at
        ' endPos. endPos is computed after the first removal, so it is a position in the shortened
        ' list. cornerCount holds the count between the two removals.
        If startPos < endPos Then
            startPos = PaneConverter.ReduceProject(corners, nearest)
            SelectionConverter.ReduceProject(corners, DriveQueue.ReduceProject(115132), startPos)
            endPos = PaneConverter.ReduceProject(corners, farthest) + DriveQueue.ReduceProject(115136)
            cornerCount = PcitureLoader.ReduceProject(corners)
            SelectionConverter.ReduceProject(corners, endPos, PcitureLoader.ReduceProject(corners) - endPos)
        Else
            startPos = PaneConverter.ReduceProject(corners, farthest)
            SelectionConverter.ReduceProject(corners, DriveQueue.ReduceProject(115140), startPos)
            endPos = PaneConverter.ReduceProject(corners, nearest) + DriveQueue.ReduceProject(115144)
            cornerCount = PcitureLoader.ReduceProject(corners)
            SelectionConverter.ReduceProject(corners, endPos, PcitureLoader.ReduceProject(corners) - endPos)
        End If

        ' Each remaining corner's point gets a DriveQueue value in at and is written back into
        ' points, so ordered, which is built from points below, carries these values.
        For Each cornerIndex As Integer In corners
            Dim corner As AssemblyScope = ImageService.ReduceProject(points, cornerIndex)
            corner.at = DriveQueue.ReduceProject(115148)
            ResourceStream.ReduceProject(points, cornerIndex, corner)
        Next

        Dim targetLength As Double = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(pattern.txtXmlArea)))
        ' ordered is points reordered from the corner at a DriveQueue position of corners, in the
        ' direction reversed gives.
        ordered = ReduceProject(points, AssemblyInvoker.ReduceProject(corners, DriveQueue.ReduceProject(115152)), reversed)
        startPoint = ImageService.ReduceProject(points, AssemblyInvoker.ReduceProject(corners, PcitureLoader.ReduceProject(corners) - DriveQueue.ReduceProject(115156)))
        endPoint = ImageService.ReduceProject(points, AssemblyInvoker.ReduceProject(corners, DriveQueue.ReduceProject(115160)))
        ' When corners was not reversed, startPoint takes the point first chosen as endPoint,
        ' endPoint is read from the other end of corners, and ordered is passed through
        ' DirectoryScope.ReduceProject. The guides are later laid out from whichever point ends up
        ' as startPoint.
        If Not wasReversed Then
            startPoint = endPoint
            endPoint = ImageService.ReduceProject(points, AssemblyInvoker.ReduceProject(corners, PcitureLoader.ReduceProject(corners) - DriveQueue.ReduceProject(115164)))
            DirectoryScope.ReduceProject(ordered)
        End If

        directionPoint = New AssemblyScope
        directionPoint.lockInitialized = startPoint.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(115168)), cosA))
        directionPoint.windowCollection = startPoint.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(115172)), sinA))
        Dim endDirection As New AssemblyScope
        endDirection.lockInitialized = endPoint.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(115176)), cosA))
        endDirection.windowCollection = endPoint.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(115180)), sinA))

        ' orientation comes from the four-point Line.GetWayNewFromSegment overload, applied to two
        ' lines along angleA, one through each end point. Its sign against a DriveQueue.aaa value
        ' decides whether angleC is angleA less or plus an offset, and its size also sets
        ' lineCount.
        Dim orientation As Double = Line.GetWayNewFromSegment(startPoint, directionPoint, endPoint, endDirection)
        Dim tolerance As Double = DriveQueue.aaa(115184)
        Dim tries As Integer = DriveQueue.ReduceProject(115192)
        Dim angleC As Decimal = angleA
        If orientation < DriveQueue.aaa(115196) Then
            angleC = CDec(ActivityAttribute.ReduceProject(angleC) - DriveQueue.aaa(115204))
        Else
            angleC = CDec(ActivityAttribute.ReduceProject(angleC) + DriveQueue.aaa(115212))
        End If
        Dim cosC As Decimal = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angleC)))
        Dim sinC As Decimal = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angleC)))
        ' lineCount is the whole number of spacings in the rounded orientation, because integer
        ' division truncates: if the rounded values are 104 and 10, lineCount is 10. A spacing
        ' that rounds to zero ends the command without building paths.
        If CLng(StubOptions.ReduceProject(spacing)) = 0 Then
            Return tabulation
        End If
        Dim lineCount As Integer = CInt(CLng(StubOptions.ReduceProject(ClientDesigner.ReduceProject(orientation))) \ CLng(StubOptions.ReduceProject(spacing)))
        ' span is the box's width plus its height, and it is the length of every guide along
        ' angleA.
        Dim span As Double = maxX - minX + maxY - minY

        ' guide lines across the shape
        Dim guideLines As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        ' Guide i starts at startPoint moved i * spacing along angleC and ends span along angleA
        ' from there, with its end kept in aw. With spacing 2.5, guide 4 starts 10 units from
        ' startPoint.
        For i = DriveQueue.ReduceProject(115220) To lineCount Step DriveQueue.ReduceProject(115224)
            Dim guide As New AssemblyScope
            guide.lockInitialized = startPoint.lockInitialized + i * spacing * ActivityAttribute.ReduceProject(cosC)
            guide.windowCollection = startPoint.windowCollection + i * spacing * ActivityAttribute.ReduceProject(sinC)
            guide.aw = New AssemblyScope With {.lockInitialized = guide.lockInitialized + span * ActivityAttribute.ReduceProject(cosA), .windowCollection = guide.windowCollection + span * ActivityAttribute.ReduceProject(sinA)}
            DatabaseManager.ReduceProject(guideLines, guide)
        Next

        Dim crossings As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        ' ordered gets one of its own items appended, so the segment loop also visits the segment
        ' that ends on that copy. Each segment runs from the item before i to the item at i.
        DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(115228)))

        For i = DriveQueue.ReduceProject(115232) To MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(115236) Step DriveQueue.ReduceProject(115296)
            Dim segStart As AssemblyScope = ImageService.ReduceProject(ordered, i - DriveQueue.ReduceProject(115240))
            ' A segment start whose aw does not already hold an Integer gets a DriveQueue value.
            ' Every segment start added to crossings therefore carries an Integer in aw, which the
            ' later aw tests on crossings compare.
            If Not TypeOf segStart.aw Is Integer Then
                segStart.aw = DriveQueue.ReduceProject(115244)
            End If
            Dim segEnd As AssemblyScope = ImageService.ReduceProject(ordered, i)
            ' distances, first used for the corners, is passed to ImageScope.ReduceProject at the
            ' start of each segment, before that segment's hits are added to it.
            ImageScope.ReduceProject(distances)

            For j = DriveQueue.ReduceProject(115248) To MenuItemResolver.ReduceProject(guideLines) - DriveQueue.ReduceProject(115252) Step DriveQueue.ReduceProject(115292)
                Dim guide As AssemblyScope = ImageService.ReduceProject(guideLines, j)
                Dim guideEnd As AssemblyScope = CType(guide.aw, AssemblyScope)
                Dim hit As New AssemblyScope
                If Line.GetWayNewFromSegment(segStart, segEnd, guide, guideEnd, hit) Then
                    ' A hit within tolerance of segStart on both axes is not recorded when j
                    ' matches a DriveQueue index. Instead segStart takes a DriveQueue mark, which
                    ' is written back into ordered and also reaches crossings through the local
                    ' copy. segEnd is handled the same way by the next test. These And operators
                    ' evaluate all three parts.
                    If ClientDesigner.ReduceProject(segStart.lockInitialized - hit.lockInitialized) < tolerance And ClientDesigner.ReduceProject(segStart.windowCollection - hit.windowCollection) < tolerance And j = DriveQueue.ReduceProject(115256) Then
                        segStart.aw = DriveQueue.ReduceProject(115260)
                        ResourceStream.ReduceProject(ordered, i - DriveQueue.ReduceProject(115264), segStart)
                    ElseIf ClientDesigner.ReduceProject(segEnd.lockInitialized - hit.lockInitialized) < tolerance And ClientDesigner.ReduceProject(segEnd.windowCollection - hit.windowCollection) < tolerance And j = DriveQueue.ReduceProject(115268) Then
                        segEnd.aw = DriveQueue.ReduceProject(115272)
                        ResourceStream.ReduceProject(ordered, i, segEnd)
                    ElseIf ClientDesigner.ReduceProject(startPoint.lockInitialized - hit.lockInitialized) > tolerance Or ClientDesigner.ReduceProject(startPoint.windowCollection - hit.windowCollection) > tolerance Then
                        Dim qo As New RegistryOptions.QueueOptions
                        hit.aw = j
                        qo.lockInitialized = hit
                        ' distance is built from the differences between segStart and the hit. After the
                        ' sort at 434, hits go into crossings by increasing distance, right after
                        ' segStart.
                        qo.distance = BuilderContext.ReduceProject(VectorLoader.ReduceProject(segStart.lockInitialized - hit.lockInitialized, DriveQueue.aaa(115276)) + VectorLoader.ReduceProject(segStart.windowCollection - hit.windowCollection, DriveQueue.aaa(115284)))
                        ToolbarService.ReduceProject(distances, qo)
                    End If
                End If
            Next

            BitmapEventArgs.ReduceProject(distances, New Comparison(Of RegistryOptions.QueueOptions)(Function(lhs, rhs) lhs.distance.CompareTo(rhs.distance)))
            ' crossings receives the segment start and then that segment's hits in order of
            ' distance. After the loop, it is the outline with each recorded guide crossing placed
            ' after the start of its segment.
            DatabaseManager.ReduceProject(crossings, segStart)
            For Each found As RegistryOptions.QueueOptions In distances
                DatabaseManager.ReduceProject(crossings, found.lockInitialized)
            Next
        Next

        groupIndex = DriveQueue.ReduceProject(115300)

        ' When fullShape is False, crossings is trimmed to the stretch between two guides before
        ' partitioning. lineCount and groupIndex are moved by DriveQueue amounts before the
        ' partition routine receives them.
        If Not fullShape Then
            ' counter counts the crossings whose aw matches a DriveQueue value, and the scan stops
            ' once counter reaches another. When the final count differs from a third, groupIndex
            ' moves forward by a DriveQueue step.
            Dim counter As Integer = DriveQueue.ReduceProject(115304)
            For i = DriveQueue.ReduceProject(115308) To MenuItemResolver.ReduceProject(crossings) - DriveQueue.ReduceProject(115312) Step DriveQueue.ReduceProject(115332)
                If DockingPaneLayout.ReduceProject(ImageService.ReduceProject(crossings, i).aw, DriveQueue.ReduceProject(115316), DriveQueue.ReduceProject(115320) <> 0) Then
                    counter = counter + DriveQueue.ReduceProject(115324)
                End If
                If counter = DriveQueue.ReduceProject(115328) Then
                    Exit For
                End If
            Next
            If counter <> DriveQueue.ReduceProject(115336) Then
                groupIndex = groupIndex + DriveQueue.ReduceProject(115340)
            End If

            ' crossings is rotated to begin at the first entry whose aw
            ' BitmapInvoker.OrderBookmark accepts with groupIndex, in the direction reversed
            ' gives.
            Dim firstIndex As Integer = DialogToken.ReduceProject(crossings, Function(entry As AssemblyScope) BitmapInvoker.OrderBookmark(entry.aw, groupIndex))
            crossings = ReduceProject(crossings, firstIndex, reversed)

            ' include is decided by scanning the rotated crossings. An entry that ActionProvider
            ' accepts sets it from DriveQueue, and the scan stops at the first entry that
            ' ClientTable accepts. When include ends up set, the first item is appended, the list
            ' goes through DirectoryScope.ReduceProject, and the item at a DriveQueue offset from
            ' the end is removed.
            Dim include As Boolean = DriveQueue.ReduceProject(115344) <> 0
            For i = DriveQueue.ReduceProject(115348) To MenuItemResolver.ReduceProject(crossings) - DriveQueue.ReduceProject(115352) Step DriveQueue.ReduceProject(115368)
                Dim crossing As AssemblyScope = ImageService.ReduceProject(crossings, i)
                If ActionProvider.ReduceProject(crossing.aw, groupIndex, DriveQueue.ReduceProject(115356) <> 0) Then
                    include = DriveQueue.ReduceProject(115360) <> 0
                End If
                If ClientTable.ReduceProject(crossing.aw, groupIndex, DriveQueue.ReduceProject(115364) <> 0) Then
                    Exit For
                End If
            Next
            If include Then
                DatabaseManager.ReduceProject(crossings, ImageService.ReduceProject(crossings, DriveQueue.ReduceProject(115372)))
                DirectoryScope.ReduceProject(crossings)
                RegistryService.ReduceProject(crossings, MenuItemResolver.ReduceProject(crossings) - DriveQueue.ReduceProject(115376))
            End If

            ' The crossings that Line.Perspective accepts against guide groupIndex are collected
            ' with their distance from that guide's far end and their position in crossings.
            Dim guide As AssemblyScope = ImageService.ReduceProject(guideLines, groupIndex)
            Dim guideEnd As AssemblyScope = CType(guide.aw, AssemblyScope)
            Dim hits As List(Of RegistryOptions.QueueOptions) = ReferenceToken.ReduceProject()
            For i = DriveQueue.ReduceProject(115380) To MenuItemResolver.ReduceProject(crossings) - DriveQueue.ReduceProject(115384) Step DriveQueue.ReduceProject(115388)
                Dim crossing As AssemblyScope = ImageService.ReduceProject(crossings, i)
                If Line.Perspective(crossing, guide, guideEnd) Then
                    Dim qo As New RegistryOptions.QueueOptions
                    qo.lockInitialized = crossing
                    qo.distance = Line.GetLength(guideEnd, crossing)
                    qo.Index = i
                    ToolbarService.ReduceProject(hits, qo)
                End If
            Next
            ' When the number of such crossings Mod a DriveQueue value gives a DriveQueue
            ' remainder, the first of them within tolerance of startPoint on both axes has its
            ' crossings entry marked, through its stored Index, and is dropped from hits. Exit For
            ' stops after that one, so at most one entry is changed.
            If PartitionInfo.ReduceProject(hits) Mod DriveQueue.ReduceProject(115392) = DriveQueue.ReduceProject(115396) Then
                For i = DriveQueue.ReduceProject(115400) To PartitionInfo.ReduceProject(hits) - DriveQueue.ReduceProject(115404) Step DriveQueue.ReduceProject(115412)
                    Dim crossing As AssemblyScope = DeploymentEditor.ReduceProject(hits, i).lockInitialized
                    If ClientDesigner.ReduceProject(startPoint.lockInitialized - crossing.lockInitialized) < tolerance And ClientDesigner.ReduceProject(startPoint.windowCollection - crossing.windowCollection) < tolerance Then
                        crossing = ImageService.ReduceProject(crossings, DeploymentEditor.ReduceProject(hits, i).Index)
                        crossing.aw = DriveQueue.ReduceProject(115408)
                        ResourceStream.ReduceProject(crossings, DeploymentEditor.ReduceProject(hits, i).Index, crossing)
                        DiskConverter.ReduceProject(hits, i)
                        Exit For
                    End If
                Next
            End If

            ' trimmed keeps the stretch of crossings between the entries of guide groupIndex and
            ' guide lineCount. include is recomputed, through its DriveQueue comparison, at each
            ' entry whose aw matches either guide. Such an entry is added once either way: by the
            ' first If when include was already set, or by the inner If when it was not.
            Dim trimmed As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            include = DriveQueue.ReduceProject(115416) <> 0
            DatabaseManager.ReduceProject(trimmed, ImageService.ReduceProject(crossings, DriveQueue.ReduceProject(115420)))
            For i = DriveQueue.ReduceProject(115424) To MenuItemResolver.ReduceProject(crossings) - DriveQueue.ReduceProject(115428) Step DriveQueue.ReduceProject(115448)
                If include Then
                    DatabaseManager.ReduceProject(trimmed, ImageService.ReduceProject(crossings, i))
                End If
                If DockingPaneLayout.ReduceProject(ImageService.ReduceProject(crossings, i).aw, groupIndex, DriveQueue.ReduceProject(115432) <> 0) Then
                    If Not include Then
                        DatabaseManager.ReduceProject(trimmed, ImageService.ReduceProject(crossings, i))
                    End If
                    include = If(include, 1, 0) = DriveQueue.ReduceProject(115436)
                End If
                If DockingPaneLayout.ReduceProject(ImageService.ReduceProject(crossings, i).aw, lineCount, DriveQueue.ReduceProject(115440) <> 0) Then
                    If Not include Then
                        DatabaseManager.ReduceProject(trimmed, ImageService.ReduceProject(crossings, i))
                    End If
                    include = If(include, 1, 0) = DriveQueue.ReduceProject(115444)
                End If
            Next
            ' crossings is replaced by trimmed, and lineCount and groupIndex move by DriveQueue
            ' amounts before they bound the partition routine's guide loop.
            crossings = trimmed
            lineCount = lineCount - DriveQueue.ReduceProject(115452)
            groupIndex = groupIndex + DriveQueue.ReduceProject(115456)
        End If

        ' The partition routine walks the guides from groupIndex to lineCount. reversed becomes
        ' its configCollection, which sets the direction it uses when it rotates crossings at each
        ' cut.
        Dim groups As List(Of StubTable) = ReduceProject(groupIndex, lineCount, crossings, reversed, guideLines)
        For i = DriveQueue.ReduceProject(115460) To AssemblyCollection.ReduceProject(groups) - DriveQueue.ReduceProject(115464) Step DriveQueue.ReduceProject(115468)
            ordered = ConfigScope.ReduceProject(groups, i).ReduceProject()
        Next

        ' progress is passed ByRef to every split call, and each cut they make raises it by a
        ' DriveQueue step. Its value when compared with limit therefore reflects the cuts made so
        ' far across all groups.
        Dim progress As Integer = DriveQueue.ReduceProject(115472)
        For i = DriveQueue.ReduceProject(115476) To AssemblyCollection.ReduceProject(groups) - DriveQueue.ReduceProject(115480) Step DriveQueue.ReduceProject(115640)
            Dim created As List(Of ObjectId) = FileSite.ReduceProject()
            ordered = ConfigScope.ReduceProject(groups, i).ReduceProject()
            ' length is the group's measure from ClientDesigner.ReduceProject of Line.GetArea,
            ' held as Decimal. mode is set once from DriveQueue and never changes in this routine,
            ' so whether the factor step runs depends only on targetLength.
            Dim length As Decimal = CDec(ClientDesigner.ReduceProject(Line.GetArea(ordered)))
            If mode = DriveQueue.ReduceProject(115484) AndAlso StubOptions.ReduceProject(targetLength) <> 0 Then
                ' factor is the whole number of target lengths in the group's length after the
                ' conversions on each side: 95 and 20 give 4. A targetLength that rounds to zero
                ' is kept as it is, as with a factor of zero.
                Dim factor As Integer = CInt(BuilderStream.ReduceProject(length) \ CLng(StubOptions.ReduceProject(targetLength)))
                ' targetLength is replaced by FormDesigner.ReduceProject of length and factor.
                ' Because it is declared outside the loop, it keeps the new value for the groups
                ' that follow.
                If factor > 0 Then targetLength = ActivityAttribute.ReduceProject(FormDesigner.ReduceProject(length, CDec(factor)))
            End If
            ' A group whose length is already at most targetLength gets no split and adds nothing
            ' to tabulation.
            If ActivityAttribute.ReduceProject(length) <= targetLength Then
                Continue For
            End If

            ' Up to four split passes follow: two with the helper that moves its probe in x, and
            ' two with OrderBookmark, which moves it in y. ordered is passed ByRef and comes back
            ' as what remains after a cut, and each pass's ObjectIds are appended to created.
            PluginStack.ReduceProject(created, ReduceProject(ordered, targetLength, angleB, DriveQueue.ReduceProject(115488) <> 0, mode, progress, limit))
            length = CDec(ClientDesigner.ReduceProject(Line.GetArea(ordered)))

            ' Another pass runs only when created's count differs from a DriveQueue value, the
            ' mode test does not find the leftover under targetLength scaled by a DriveQueue.aaa
            ' factor, and the leftover is still above targetLength. AndAlso stops at the first
            ' failed test.
            If StreamAttribute.ReduceProject(created) <> DriveQueue.ReduceProject(115492) AndAlso
                Not (mode = DriveQueue.ReduceProject(115496) And ActivityAttribute.ReduceProject(length) < targetLength * DriveQueue.aaa(115500)) AndAlso
                Not (ActivityAttribute.ReduceProject(length) <= targetLength) Then

                ' When limit equals a DriveQueue value and progress compared with limit gives the
                ' matching flag, created is added to tabulation and Exit For ends the whole group
                ' loop, so later groups are not split.
                If If(limit = DriveQueue.ReduceProject(115508), 1, 0) = DriveQueue.ReduceProject(115512) And If(progress < limit, 1, 0) = DriveQueue.ReduceProject(115516) Then
                    PluginStack.ReduceProject(tabulation, created)
                    Exit For
                End If
                PluginStack.ReduceProject(created, ReduceProject(ordered, targetLength, angleB, DriveQueue.ReduceProject(115520) <> 0, mode, progress, limit))

                ' From this check on, the mode test still uses length as measured after the first
                ' pass, while the last test measures ordered again through Line.GetArea.
                If StreamAttribute.ReduceProject(created) <> DriveQueue.ReduceProject(115524) AndAlso
                    Not (mode = DriveQueue.ReduceProject(115528) And ActivityAttribute.ReduceProject(length) < targetLength * DriveQueue.aaa(115532)) AndAlso
                    Not (ClientDesigner.ReduceProject(Line.GetArea(ordered)) <= targetLength) Then

                    If If(limit = DriveQueue.ReduceProject(115540), 1, 0) = DriveQueue.ReduceProject(115544) And If(progress < limit, 1, 0) = DriveQueue.ReduceProject(115548) Then
                        PluginStack.ReduceProject(tabulation, created)
                        Exit For
                    End If
                    PluginStack.ReduceProject(created, OrderBookmark(ordered, targetLength, angleB, DriveQueue.ReduceProject(115552) <> 0, mode, progress, limit))

                    If StreamAttribute.ReduceProject(created) <> DriveQueue.ReduceProject(115556) AndAlso
                        Not (mode = DriveQueue.ReduceProject(115560) And ActivityAttribute.ReduceProject(length) < targetLength * DriveQueue.aaa(115564)) AndAlso
                        Not (ClientDesigner.ReduceProject(Line.GetArea(ordered)) <= targetLength) Then

                        If If(limit = DriveQueue.ReduceProject(115572), 1, 0) = DriveQueue.ReduceProject(115576) And If(progress < limit, 1, 0) = DriveQueue.ReduceProject(115580) Then
                            PluginStack.ReduceProject(tabulation, created)
                            Exit For
                        End If
                        PluginStack.ReduceProject(created, OrderBookmark(ordered, targetLength, angleB, DriveQueue.ReduceProject(115584) <> 0, mode, progress, limit))
                        If If(limit = DriveQueue.ReduceProject(115588), 1, 0) = DriveQueue.ReduceProject(115592) And If(progress < limit, 1, 0) = DriveQueue.ReduceProject(115596) Then
                            PluginStack.ReduceProject(tabulation, created)
                            Exit For
                        End If
                    End If
                End If
            End If

            ' The group's created ids are added to tabulation whether or not a split ran. A group
            ' skipped by the length test never reaches this line.
            length = CDec(ClientDesigner.ReduceProject(Line.GetArea(ordered)))
            PluginStack.ReduceProject(tabulation, created)
        Next

        Return tabulation
    End Function

    ''' <summary>
    ''' Cuts from the outline in list one piece whose measure is within a DriveQueue.aaa tolerance
    ''' of x, by moving a probe line at angle y across the shape in x. list is rebuilt from an
    ''' extreme point, and after a cut it loses the piece's outline points and gains the two cut
    ''' ends. Dust is raised on each cut. The method returns the ids made for the piece, or, when
    ''' stepSize or attempts ends the search, the list created at its start with nothing added.
    ''' </summary>
    Private Function ReduceProject(ByRef list As List(Of AssemblyScope), ByVal x As Double, ByVal y As Decimal,
                                     ByVal configCollection As Boolean, ByVal mode As Integer, ByRef Dust As Integer, ByVal mulv As Integer) As List(Of ObjectId)

        Dim j As Integer
        Dim tabulation As List(Of ObjectId) = FileSite.ReduceProject()
        Dim cosY As Decimal = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(y)))
        Dim sinY As Decimal = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(y)))
        ' tolerance filters out hits too close to the probe's own start. maxSteps only ever grows,
        ' to the largest pair count seen.
        Dim tolerance As Double = DriveQueue.aaa(115644)
        Dim spareCount As Integer = DriveQueue.ReduceProject(115652)
        Dim maxSteps As Integer = DriveQueue.ReduceProject(115656)
        Dim closeItem As Integer = DriveQueue.ReduceProject(115660)
        Dim minY As Double = ImageService.ReduceProject(list, DriveQueue.ReduceProject(115664)).windowCollection
        Dim maxY As Double = ImageService.ReduceProject(list, DriveQueue.ReduceProject(115668)).windowCollection
        Dim minX As Double = ImageService.ReduceProject(list, DriveQueue.ReduceProject(115672)).lockInitialized
        Dim maxX As Double = ImageService.ReduceProject(list, DriveQueue.ReduceProject(115676)).lockInitialized
        Dim edgeY As Double = ImageService.ReduceProject(list, DriveQueue.ReduceProject(115680)).windowCollection

        ' The scan finds closeItem: the point with the lowest lockInitialized when
        ' configCollection is set, and the highest otherwise, with a tie on x going to the lower
        ' windowCollection. In VB, And binds tighter than Or, so each test reads as x beyond the
        ' record, or x equal and y below edgeY.
        For j = DriveQueue.ReduceProject(115684) To MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(115688) Step DriveQueue.ReduceProject(115692)
            If configCollection Then
                If ImageService.ReduceProject(list, j).lockInitialized < minX Or ImageService.ReduceProject(list, j).lockInitialized = minX And ImageService.ReduceProject(list, j).windowCollection < edgeY Then
                    minX = ImageService.ReduceProject(list, j).lockInitialized
                    edgeY = ImageService.ReduceProject(list, j).windowCollection
                    closeItem = j
                End If
                If ImageService.ReduceProject(list, j).lockInitialized > maxX Then
                    maxX = ImageService.ReduceProject(list, j).lockInitialized
                End If
            Else
                If ImageService.ReduceProject(list, j).lockInitialized > maxX Or ImageService.ReduceProject(list, j).lockInitialized = maxX And ImageService.ReduceProject(list, j).windowCollection < edgeY Then
                    maxX = ImageService.ReduceProject(list, j).lockInitialized
                    edgeY = ImageService.ReduceProject(list, j).windowCollection
                    closeItem = j
                End If
                If ImageService.ReduceProject(list, j).lockInitialized < minX Then
                    minX = ImageService.ReduceProject(list, j).lockInitialized
                End If
            End If
            If ImageService.ReduceProject(list, j).windowCollection > maxY Then
                maxY = ImageService.ReduceProject(list, j).windowCollection
            End If
            If ImageService.ReduceProject(list, j).windowCollection < minY Then
                minY = ImageService.ReduceProject(list, j).windowCollection
            End If
        Next

        Dim affected As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim closeItem2, closeItem3 As Integer
        ' closeItem2 and closeItem3 are closeItem's neighbours. When closeItem sits at a
        ' DriveQueue end index, the neighbour is taken from the other end of list, so the turn
        ' test also works at the list's ends.
        If closeItem = DriveQueue.ReduceProject(115696) Then
            closeItem2 = MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(115700)
        Else
            closeItem2 = closeItem - DriveQueue.ReduceProject(115704)
        End If
        If closeItem = MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(115708) Then
            closeItem3 = DriveQueue.ReduceProject(115712)
        Else
            closeItem3 = closeItem + DriveQueue.ReduceProject(115716)
        End If

        ' FormInvoker.ReduceProject receives the coordinates of three points, in the order before,
        ' at and after closeItem. The sign of its result against DriveQueue.aaa values sets
        ' clockwise, with the comparison reversed when configCollection is False.
        Dim turn As Double = FormInvoker.ReduceProject(ImageService.ReduceProject(list, closeItem2).lockInitialized,
                                 ImageService.ReduceProject(list, closeItem2).windowCollection,
                                 ImageService.ReduceProject(list, closeItem).lockInitialized,
                                 ImageService.ReduceProject(list, closeItem).windowCollection,
                                 ImageService.ReduceProject(list, closeItem3).lockInitialized,
                                 ImageService.ReduceProject(list, closeItem3).windowCollection)
        Dim clockwise As Boolean = turn < DriveQueue.aaa(115720)
        If Not configCollection Then
            clockwise = turn > DriveQueue.aaa(115728)
        End If

        ' affected is list walked from closeItem, forward or backward depending on clockwise, so
        ' it starts at the extreme point and runs in a direction chosen from the turn test.
        If clockwise Then
            For j = closeItem To MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(115736) Step DriveQueue.ReduceProject(115740)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, j))
            Next
            For j = DriveQueue.ReduceProject(115744) To closeItem - DriveQueue.ReduceProject(115748) Step DriveQueue.ReduceProject(115752)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, j))
            Next
        Else
            For j = closeItem To DriveQueue.ReduceProject(115760) Step DriveQueue.ReduceProject(115756)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, j))
            Next
            For j = MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(115764) To closeItem + DriveQueue.ReduceProject(115768) Step DriveQueue.ReduceProject(115772)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, j))
            Next
        End If

        ' Each item's aq becomes its position in affected and is written back. list is then
        ' rebuilt from affected for the caller, so list and affected share these positions; the
        ' removal after a cut uses them to find a piece's points in list.
        For j = DriveQueue.ReduceProject(115776) To MenuItemResolver.ReduceProject(affected) - DriveQueue.ReduceProject(115780) Step DriveQueue.ReduceProject(115784)
            Dim item As AssemblyScope = ImageService.ReduceProject(affected, j)
            item.aq = j
            ResourceStream.ReduceProject(affected, j, item)
        Next
        list = ProcessAttribute.ReduceProject(affected)

        Dim direction As Integer = DriveQueue.ReduceProject(115788)
        ' posX starts at minX plus the width divided by a DriveQueue.aaa value, and posY is found
        ' the same way. stepSize starts as the full width. direction is set from DriveQueue,
        ' changed when configCollection is False, and gives the sign of the moves below.
        Dim posX As Decimal = CDec((maxX - minX) / DriveQueue.aaa(115792) + minX)
        Dim posY As Decimal = CDec((maxY - minY) / DriveQueue.aaa(115800) + minY)
        Dim stepSize As Decimal = CDec(maxX - minX)
        Dim perimeter As Double = ContextDictionary.fe.aap(affected)
        If Not configCollection Then
            direction = DriveQueue.ReduceProject(115808)
        End If
        Dim attempts As Integer = DriveQueue.ReduceProject(115812)

        ' edgeA runs along minY from a DriveQueue.aaa x to minX, and edgeB runs along minX from a
        ' DriveQueue.aaa y to minY. anchor is where Line.GetWayNewFromSegmentGauss places the
        ' probe line against edgeA, or against edgeB when that call fails. Hits are ordered by
        ' distance from anchor.
        Dim edgeA1 As New AssemblyScope
        edgeA1.lockInitialized = DriveQueue.aaa(115816)
        edgeA1.windowCollection = minY
        Dim edgeA2 As New AssemblyScope
        edgeA2.lockInitialized = minX
        edgeA2.windowCollection = minY
        Dim edgeB1 As New AssemblyScope
        edgeB1.lockInitialized = minX
        edgeB1.windowCollection = DriveQueue.aaa(115824)
        Dim edgeB2 As New AssemblyScope
        edgeB2.lockInitialized = minX
        edgeB2.windowCollection = minY

        Dim lastDirection As Integer = DriveQueue.ReduceProject(115832)
        Dim pickStart, pickEnd As Integer
        Dim anchor As AssemblyScope = Nothing
        Dim lin, insert As RegistryOptions.QueueOptions

        Do
            ' affected's last and first items are compared on x and on y, and each result, as 1 or
            ' 0, is checked against a DriveQueue value. When either check holds, the first item is
            ' appended again. The check runs on every pass because affected can be replaced by
            ' joined further down.
            If If(ImageService.ReduceProject(affected, MenuItemResolver.ReduceProject(affected) - DriveQueue.ReduceProject(115836)).lockInitialized = ImageService.ReduceProject(affected, DriveQueue.ReduceProject(115840)).lockInitialized, 1, 0) = DriveQueue.ReduceProject(115844) Or
                If(ImageService.ReduceProject(affected, MenuItemResolver.ReduceProject(affected) - DriveQueue.ReduceProject(115848)).windowCollection = ImageService.ReduceProject(affected, DriveQueue.ReduceProject(115852)).windowCollection, 1, 0) = DriveQueue.ReduceProject(115856) Then
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(affected, DriveQueue.ReduceProject(115860)))
            End If
            attempts = attempts + DriveQueue.ReduceProject(115864)
            pickStart = DriveQueue.ReduceProject(115868)
            pickEnd = DriveQueue.ReduceProject(115872)

            ' The probe runs from posX and posY, each combined with Decimal.One through
            ' OptionsStream.ReduceProject, to a point a DriveQueue length along (cosY, sinY).
            Dim probe As New AssemblyScope
            probe.lockInitialized = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(posX, Decimal.One))
            probe.windowCollection = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(posY, Decimal.One))
            Dim probeEnd As New AssemblyScope
            probeEnd.lockInitialized = probe.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(115876)), cosY))
            probeEnd.windowCollection = probe.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(115880)), sinY))
            Dim hits As List(Of RegistryOptions.QueueOptions) = ReferenceToken.ReduceProject()
            If Not Line.GetWayNewFromSegmentGauss(probe, probeEnd, edgeA1, edgeA2, anchor) Then
                Line.GetWayNewFromSegmentGauss(probe, probeEnd, edgeB1, edgeB2, anchor)
            End If

            Dim headPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            For j = DriveQueue.ReduceProject(115884) To MenuItemResolver.ReduceProject(affected) - DriveQueue.ReduceProject(115888) Step DriveQueue.ReduceProject(115916)
                Dim cross As New AssemblyScope
                Dim segStart As AssemblyScope = ImageService.ReduceProject(affected, j - DriveQueue.ReduceProject(115892))
                Dim segEnd As AssemblyScope = ImageService.ReduceProject(affected, j)
                ' Each segment of affected that the probe line crosses adds a hit, unless the
                ' crossing lies within tolerance of the probe start on both axes. A hit carries a
                ' DriveQueue mark in aq, the segment's end index j, and its distance from anchor.
                If Line.GetWayNewFromSegment(segStart, segEnd, probe, probeEnd, cross) Then
                    If ClientDesigner.ReduceProject(probe.lockInitialized - cross.lockInitialized) > tolerance Or ClientDesigner.ReduceProject(probe.windowCollection - cross.windowCollection) > tolerance Then
                        Dim qo As New RegistryOptions.QueueOptions
                        cross.aq = DriveQueue.ReduceProject(115896)
                        qo.lockInitialized = cross
                        qo.Index = j
                        qo.distance = BuilderContext.ReduceProject(VectorLoader.ReduceProject(anchor.lockInitialized - cross.lockInitialized, DriveQueue.aaa(115900)) + VectorLoader.ReduceProject(anchor.windowCollection - cross.windowCollection, DriveQueue.aaa(115908)))
                        ToolbarService.ReduceProject(hits, qo)
                    End If
                End If
            Next

            BitmapEventArgs.ReduceProject(hits, New Comparison(Of RegistryOptions.QueueOptions)(Function(lhs, rhs) lhs.distance.CompareTo(rhs.distance)))
            Dim tailPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            Dim joined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()

            ' The sorted hits are taken in pairs, with pairs equal to the count \ a DriveQueue
            ' value. For each pair, the piece head plus tail is measured. The first pair for which
            ' Not (dist >= x), as 1 or 0, equals a DriveQueue value, or else the last pair,
            ' supplies headPart and tailPart.
            If PartitionInfo.ReduceProject(hits) > DriveQueue.ReduceProject(115920) Then
                Dim pairs As Integer = PartitionInfo.ReduceProject(hits) \ DriveQueue.ReduceProject(115924)
                Dim pairStep As Integer = DriveQueue.ReduceProject(115928)
                If maxSteps < pairs Then
                    maxSteps = pairs
                End If

                For p As Integer = DriveQueue.ReduceProject(115932) To pairs - DriveQueue.ReduceProject(115936) Step DriveQueue.ReduceProject(115964)
                    Dim head As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                    Dim tail As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                    Dim combined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()

                    lin = DeploymentEditor.ReduceProject(hits, DriveQueue.ReduceProject(115940) * p)
                    insert = DeploymentEditor.ReduceProject(hits, DriveQueue.ReduceProject(115944) * p + DriveQueue.ReduceProject(115948))

                    ' When lin's segment index comes after insert's, the piece is the outline
                    ' points from insert.Index up to lin.Index, then lin's point, with insert's point as
                    ' tail. Otherwise the piece wraps past the end of affected: head takes the
                    ' points before lin and tail takes the points from insert to the end.
                    If lin.Index > insert.Index Then
                        BuilderQueue.ReduceProject(head, EditorList.ReduceProject(affected, insert.Index, lin.Index - insert.Index))
                        DatabaseManager.ReduceProject(head, lin.lockInitialized)
                        DatabaseManager.ReduceProject(tail, insert.lockInitialized)
                    Else
                        BuilderQueue.ReduceProject(head, EditorList.ReduceProject(affected, DriveQueue.ReduceProject(115952), lin.Index))
                        DatabaseManager.ReduceProject(head, lin.lockInitialized)
                        DatabaseManager.ReduceProject(tail, insert.lockInitialized)
                        BuilderQueue.ReduceProject(tail, EditorList.ReduceProject(affected, insert.Index, MenuItemResolver.ReduceProject(affected) - insert.Index))
                    End If
                    BuilderQueue.ReduceProject(combined, head)
                    BuilderQueue.ReduceProject(combined, tail)

                    Dim dist As Double = ClientDesigner.ReduceProject(Line.GetArea(combined))

                    If If(Not (dist >= x), 1, 0) = DriveQueue.ReduceProject(115956) Or p = pairs - DriveQueue.ReduceProject(115960) Then
                        tailPart = tail
                        headPart = head
                        Exit For
                    End If
                Next
            End If

            ' When no pair is chosen, headPart and tailPart stay as the empty lists made this
            ' pass, so joined is empty. The moves at the end of the loop compare measured with
            ' DriveQueue.aaa values to steer the probe in that case.
            BuilderQueue.ReduceProject(joined, headPart)
            BuilderQueue.ReduceProject(joined, tailPart)
            Dim measured As Double = ClientDesigner.ReduceProject(Line.GetArea(joined))

            ' A measure within a DriveQueue.aaa tolerance of x is accepted. joined becomes an
            ' entity through TemplateScope.OrderBookmark, list is updated, Dust is raised, and the
            ' ids return at once.
            If ClientDesigner.ReduceProject(measured - x) < DriveQueue.aaa(115968) Then
                ToolbarSerializer.ReduceProject(tabulation, TemplateScope.OrderBookmark(joined, "", DriveQueue.ReduceProject(115976), DriveQueue.ReduceProject(115980) <> 0))

                Dim joinedCount As Integer = MenuItemResolver.ReduceProject(joined)
                Dim loose As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                Dim firstOrder As Integer = DriveQueue.ReduceProject(115984)
                Dim secondOrder As Integer = DriveQueue.ReduceProject(115988)
                ' Points of joined whose aq equals the hit mark are the cut ends and go to loose.
                ' Every other point is an outline point, found in list by its aq and removed.
                ' firstOrder and secondOrder record the first aq values seen, through the
                ' DriveQueue tests, and mark where the cut ends are put back.
                For p As Integer = DriveQueue.ReduceProject(115992) To MenuItemResolver.ReduceProject(joined) - DriveQueue.ReduceProject(115996) Step DriveQueue.ReduceProject(116036)
                    Dim point As AssemblyScope = ImageService.ReduceProject(joined, p)

                    If point.aq = DriveQueue.ReduceProject(116000) Then
                        DatabaseManager.ReduceProject(loose, point)
                    Else
                        If If(firstOrder = DriveQueue.ReduceProject(116004), 1, 0) = DriveQueue.ReduceProject(116008) And secondOrder = DriveQueue.ReduceProject(116012) And If(point.aq = firstOrder, 1, 0) = DriveQueue.ReduceProject(116016) Then
                            secondOrder = point.aq
                        End If
                        If firstOrder = DriveQueue.ReduceProject(116020) Then firstOrder = point.aq

                        For q As Integer = DriveQueue.ReduceProject(116024) To MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(116028) Step DriveQueue.ReduceProject(116032)
                            If ImageService.ReduceProject(joined, p).aq = ImageService.ReduceProject(list, q).aq Then
                                RegistryService.ReduceProject(list, q)
                                Exit For
                            End If
                        Next
                    End If
                Next
                ' insert.Index and lin.Index are reused to hold these positions. When secondOrder
                ' is later, or equals a DriveQueue value, the first tail point and the last head
                ' point are inserted at firstOrder and one DriveQueue step after it. Otherwise the
                ' head point goes in at a DriveQueue index and the tail point is appended at the
                ' end.
                lin.Index = secondOrder : insert.Index = firstOrder
                If lin.Index > insert.Index Or secondOrder = DriveQueue.ReduceProject(116040) Then
                    DockingPaneInvoker.ReduceProject(list, insert.Index, ImageService.ReduceProject(tailPart, DriveQueue.ReduceProject(116044)))
                    DockingPaneInvoker.ReduceProject(list, insert.Index + DriveQueue.ReduceProject(116048), ImageService.ReduceProject(headPart, MenuItemResolver.ReduceProject(headPart) - DriveQueue.ReduceProject(116052)))
                Else
                    DockingPaneInvoker.ReduceProject(list, DriveQueue.ReduceProject(116056), ImageService.ReduceProject(headPart, MenuItemResolver.ReduceProject(headPart) - DriveQueue.ReduceProject(116060)))
                    DatabaseManager.ReduceProject(list, ImageService.ReduceProject(tailPart, DriveQueue.ReduceProject(116064)))
                End If

                Dust = Dust + DriveQueue.ReduceProject(116068)

                Return tabulation
            End If

            ' The search returns with nothing made when DriveConverter.ReduceProject, comparing
            ' stepSize with zero, gives the DriveQueue value, or when attempts exceeds its
            ' DriveQueue bound.
            If DriveConverter.ReduceProject(stepSize, Decimal.Zero) = DriveQueue.ReduceProject(116072) Or attempts > DriveQueue.ReduceProject(116076) Then
                Return tabulation
            End If

            ' stepSize is replaced by FormDesigner.ReduceProject of itself and a DriveQueue value
            ' before the move, so each pass moves the probe by the new step.
            stepSize = FormDesigner.ReduceProject(stepSize, CDec(DriveQueue.ReduceProject(116080)))

            ' When posX lies past maxX, or below minX, and the measure equals a DriveQueue.aaa
            ' value, posX is moved by stepSize through DomainStack or OptionsStream. When the
            ' piece is larger than x, affected becomes joined, so later passes cut only inside
            ' that piece, and posX moves by direction times stepSize. A smaller, nonzero-marked
            ' measure moves it the other way and stores the reverse in lastDirection; otherwise
            ' lastDirection is repeated.
            If ActivityAttribute.ReduceProject(posX) > maxX And measured = DriveQueue.aaa(116084) Then
                posX = DomainStack.ReduceProject(posX, stepSize)
            ElseIf ActivityAttribute.ReduceProject(posX) < minX And measured = DriveQueue.aaa(116092) Then
                posX = OptionsStream.ReduceProject(posX, stepSize)
            ElseIf measured > x Then
                affected = ProcessAttribute.ReduceProject(joined)
                posX = DomainStack.ReduceProject(posX, ConditionScope.ReduceProject(CDec(direction), stepSize))
                lastDirection = direction
            ElseIf measured <> DriveQueue.aaa(116100) Then
                posX = OptionsStream.ReduceProject(posX, ConditionScope.ReduceProject(CDec(direction), stepSize))
                lastDirection = DriveQueue.ReduceProject(116108) - direction
            Else
                posX = OptionsStream.ReduceProject(posX, ConditionScope.ReduceProject(CDec(lastDirection), stepSize))
            End If
        Loop
    End Function

    ''' <summary>
    ''' Runs the same search as the helper above with the axes swapped. The extreme point has the
    ''' lowest windowCollection when configCollection is set and the highest otherwise, with ties
    ''' going to the lower lockInitialized. stepSize starts as the height, and posY is the
    ''' coordinate that moves. clockwise comes from a different comparison, and the walk from
    ''' closeItem goes forward when it is False. edgeA and edgeB are built as in the x version.
    ''' </summary>
    Private Function OrderBookmark(ByRef list As List(Of AssemblyScope), ByVal x As Double, ByVal y As Decimal,
                                     ByVal configCollection As Boolean, ByVal mode As Integer, ByRef Dust As Integer, ByVal mulv As Integer) As List(Of ObjectId)

        Dim j As Integer
        Dim tabulation As List(Of ObjectId) = FileSite.ReduceProject()
        Dim cosY As Decimal = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(y)))
        Dim sinY As Decimal = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(y)))
        Dim tolerance As Double = DriveQueue.aaa(116112)
        Dim spareCount As Integer = DriveQueue.ReduceProject(116120)
        Dim maxSteps As Integer = DriveQueue.ReduceProject(116124)
        Dim spareFlag As Boolean = DriveQueue.ReduceProject(116128) <> 0
        Dim closeItem As Integer = DriveQueue.ReduceProject(116132)
        Dim minY As Double = ImageService.ReduceProject(list, DriveQueue.ReduceProject(116136)).windowCollection
        Dim maxY As Double = ImageService.ReduceProject(list, DriveQueue.ReduceProject(116140)).windowCollection
        Dim minX As Double = ImageService.ReduceProject(list, DriveQueue.ReduceProject(116144)).lockInitialized
        Dim maxX As Double = ImageService.ReduceProject(list, DriveQueue.ReduceProject(116148)).lockInitialized
        Dim edgeX As Double = ImageService.ReduceProject(list, DriveQueue.ReduceProject(116152)).lockInitialized

        For j = DriveQueue.ReduceProject(116156) To MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(116160) Step DriveQueue.ReduceProject(116164)
            If configCollection Then
                If ImageService.ReduceProject(list, j).windowCollection < minY Or ImageService.ReduceProject(list, j).windowCollection = minY And ImageService.ReduceProject(list, j).lockInitialized < edgeX Then
                    minY = ImageService.ReduceProject(list, j).windowCollection
                    edgeX = ImageService.ReduceProject(list, j).lockInitialized
                    closeItem = j
                End If
                If ImageService.ReduceProject(list, j).windowCollection > maxY Then
                    maxY = ImageService.ReduceProject(list, j).windowCollection
                End If
            Else
                If ImageService.ReduceProject(list, j).windowCollection > maxY Or ImageService.ReduceProject(list, j).windowCollection = maxY And ImageService.ReduceProject(list, j).lockInitialized < edgeX Then
                    maxY = ImageService.ReduceProject(list, j).windowCollection
                    edgeX = ImageService.ReduceProject(list, j).lockInitialized
                    closeItem = j
                End If
                If ImageService.ReduceProject(list, j).windowCollection < minY Then
                    minY = ImageService.ReduceProject(list, j).windowCollection
                End If
            End If
            If ImageService.ReduceProject(list, j).lockInitialized > maxX Then
                maxX = ImageService.ReduceProject(list, j).lockInitialized
            End If
            If ImageService.ReduceProject(list, j).lockInitialized < minX Then
                minX = ImageService.ReduceProject(list, j).lockInitialized
            End If
        Next

        Dim affected As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim closeItem2, closeItem3 As Integer
        If closeItem = DriveQueue.ReduceProject(116168) Then
            closeItem2 = MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(116172)
        Else
            closeItem2 = closeItem - DriveQueue.ReduceProject(116176)
        End If
        If closeItem = MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(116180) Then
            closeItem3 = DriveQueue.ReduceProject(116184)
        Else
            closeItem3 = closeItem + DriveQueue.ReduceProject(116188)
        End If

        Dim turn As Double = FormInvoker.ReduceProject(ImageService.ReduceProject(list, closeItem2).lockInitialized,
                                 ImageService.ReduceProject(list, closeItem2).windowCollection,
                                 ImageService.ReduceProject(list, closeItem).lockInitialized,
                                 ImageService.ReduceProject(list, closeItem).windowCollection,
                                 ImageService.ReduceProject(list, closeItem3).lockInitialized,
                                 ImageService.ReduceProject(list, closeItem3).windowCollection)
        Dim clockwise As Boolean = If(turn > DriveQueue.aaa(116192), 1, 0) = DriveQueue.ReduceProject(116200)
        If Not configCollection Then
            clockwise = turn > DriveQueue.aaa(116204)
        End If

        If Not clockwise Then
            For j = closeItem To MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(116212) Step DriveQueue.ReduceProject(116216)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, j))
            Next
            For j = DriveQueue.ReduceProject(116220) To closeItem - DriveQueue.ReduceProject(116224) Step DriveQueue.ReduceProject(116228)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, j))
            Next
        Else
            For j = closeItem To DriveQueue.ReduceProject(116236) Step DriveQueue.ReduceProject(116232)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, j))
            Next
            For j = MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(116240) To closeItem + DriveQueue.ReduceProject(116244) Step DriveQueue.ReduceProject(116248)
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(list, j))
            Next
        End If

        For j = DriveQueue.ReduceProject(116252) To MenuItemResolver.ReduceProject(affected) - DriveQueue.ReduceProject(116256) Step DriveQueue.ReduceProject(116260)
            Dim item As AssemblyScope = ImageService.ReduceProject(affected, j)
            item.aq = j
            ResourceStream.ReduceProject(affected, j, item)
        Next
        list = ProcessAttribute.ReduceProject(affected)

        Dim direction As Integer = DriveQueue.ReduceProject(116264)
        Dim posX As Decimal = CDec((maxX - minX) / DriveQueue.aaa(116268) + minX)
        Dim posY As Decimal = CDec((maxY - minY) / DriveQueue.aaa(116276) + minY)
        Dim stepSize As Decimal = CDec(maxY - minY)
        Dim perimeter As Double = ContextDictionary.fe.aap(affected)
        If Not configCollection Then
            direction = DriveQueue.ReduceProject(116284)
        End If
        Dim attempts As Integer = DriveQueue.ReduceProject(116288)

        Dim edgeA1 As New AssemblyScope
        edgeA1.lockInitialized = DriveQueue.aaa(116292)
        edgeA1.windowCollection = minY
        Dim edgeA2 As New AssemblyScope
        edgeA2.lockInitialized = minX
        edgeA2.windowCollection = minY
        Dim edgeB1 As New AssemblyScope
        edgeB1.lockInitialized = minX
        edgeB1.windowCollection = DriveQueue.aaa(116300)
        Dim edgeB2 As New AssemblyScope
        edgeB2.lockInitialized = minX
        edgeB2.windowCollection = minY

        Dim lastDirection As Integer = DriveQueue.ReduceProject(116308)
        Dim pickStart, pickEnd As Integer
        Dim anchor As AssemblyScope = Nothing
        Dim lin, insert As RegistryOptions.QueueOptions

        Do
            If If(ImageService.ReduceProject(affected, MenuItemResolver.ReduceProject(affected) - DriveQueue.ReduceProject(116312)).lockInitialized = ImageService.ReduceProject(affected, DriveQueue.ReduceProject(116316)).lockInitialized, 1, 0) = DriveQueue.ReduceProject(116320) Or
                If(ImageService.ReduceProject(affected, MenuItemResolver.ReduceProject(affected) - DriveQueue.ReduceProject(116324)).windowCollection = ImageService.ReduceProject(affected, DriveQueue.ReduceProject(116328)).windowCollection, 1, 0) = DriveQueue.ReduceProject(116332) Then
                DatabaseManager.ReduceProject(affected, ImageService.ReduceProject(affected, DriveQueue.ReduceProject(116336)))
            End If
            attempts = attempts + DriveQueue.ReduceProject(116340)
            pickStart = DriveQueue.ReduceProject(116344)
            pickEnd = DriveQueue.ReduceProject(116348)

            Dim probe As New AssemblyScope
            probe.lockInitialized = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(posX, Decimal.One))
            probe.windowCollection = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(posY, Decimal.One))
            Dim hits As List(Of RegistryOptions.QueueOptions) = ReferenceToken.ReduceProject()
            Dim probeEnd As New AssemblyScope
            probeEnd.lockInitialized = probe.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(116352)), cosY))
            probeEnd.windowCollection = probe.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(116356)), sinY))
            If Not Line.GetWayNewFromSegmentGauss(probe, probeEnd, edgeA1, edgeA2, anchor) Then
                Line.GetWayNewFromSegmentGauss(probe, probeEnd, edgeB1, edgeB2, anchor)
            End If

            Dim headPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            For j = DriveQueue.ReduceProject(116360) To MenuItemResolver.ReduceProject(affected) - DriveQueue.ReduceProject(116364) Step DriveQueue.ReduceProject(116392)
                Dim cross As New AssemblyScope
                Dim segStart As AssemblyScope = ImageService.ReduceProject(affected, j - DriveQueue.ReduceProject(116368))
                Dim segEnd As AssemblyScope = ImageService.ReduceProject(affected, j)
                If Line.GetWayNewFromSegment(segStart, segEnd, probe, probeEnd, cross) Then
                    If ClientDesigner.ReduceProject(probe.lockInitialized - cross.lockInitialized) > tolerance Or ClientDesigner.ReduceProject(probe.windowCollection - cross.windowCollection) > tolerance Then
                        Dim qo As New RegistryOptions.QueueOptions
                        cross.aq = DriveQueue.ReduceProject(116372)
                        qo.lockInitialized = cross
                        qo.Index = j
                        qo.distance = BuilderContext.ReduceProject(VectorLoader.ReduceProject(anchor.lockInitialized - cross.lockInitialized, DriveQueue.aaa(116376)) + VectorLoader.ReduceProject(anchor.windowCollection - cross.windowCollection, DriveQueue.aaa(116384)))
                        ToolbarService.ReduceProject(hits, qo)
                    End If
                End If
            Next

            Dim tailPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            BitmapEventArgs.ReduceProject(hits, New Comparison(Of RegistryOptions.QueueOptions)(Function(lhs, rhs) lhs.distance.CompareTo(rhs.distance)))

            If PartitionInfo.ReduceProject(hits) > DriveQueue.ReduceProject(116396) Then
                Dim pairs As Integer = PartitionInfo.ReduceProject(hits) \ DriveQueue.ReduceProject(116400)
                Dim pairStep As Integer = DriveQueue.ReduceProject(116404)
                If maxSteps < pairs Then
                    maxSteps = pairs
                End If

                For p As Integer = DriveQueue.ReduceProject(116408) To pairs - DriveQueue.ReduceProject(116412) Step DriveQueue.ReduceProject(116440)
                    Dim head As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                    Dim tail As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                    Dim combined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()

                    lin = DeploymentEditor.ReduceProject(hits, DriveQueue.ReduceProject(116416) * p)
                    insert = DeploymentEditor.ReduceProject(hits, DriveQueue.ReduceProject(116420) * p + DriveQueue.ReduceProject(116424))

                    If lin.Index > insert.Index Then
                        BuilderQueue.ReduceProject(head, EditorList.ReduceProject(affected, insert.Index, lin.Index - insert.Index))
                        DatabaseManager.ReduceProject(head, lin.lockInitialized)
                        DatabaseManager.ReduceProject(tail, insert.lockInitialized)
                    Else
                        BuilderQueue.ReduceProject(head, EditorList.ReduceProject(affected, DriveQueue.ReduceProject(116428), lin.Index))
                        DatabaseManager.ReduceProject(head, lin.lockInitialized)
                        DatabaseManager.ReduceProject(tail, insert.lockInitialized)
                        BuilderQueue.ReduceProject(tail, EditorList.ReduceProject(affected, insert.Index, MenuItemResolver.ReduceProject(affected) - insert.Index))
                    End If
                    BuilderQueue.ReduceProject(combined, head)
                    BuilderQueue.ReduceProject(combined, tail)

                    Dim dist As Double = ClientDesigner.ReduceProject(Line.GetArea(combined))

                    If If(Not (dist >= x), 1, 0) = DriveQueue.ReduceProject(116432) Or p = pairs - DriveQueue.ReduceProject(116436) Then
                        tailPart = tail
                        headPart = head
                        Exit For
                    End If
                Next
            End If

            Dim joined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            BuilderQueue.ReduceProject(joined, headPart)
            BuilderQueue.ReduceProject(joined, tailPart)
            Dim measured As Double = ClientDesigner.ReduceProject(Line.GetArea(joined))

            If ClientDesigner.ReduceProject(measured - x) < DriveQueue.aaa(116444) Then
                ToolbarSerializer.ReduceProject(tabulation, TemplateScope.OrderBookmark(joined, "", DriveQueue.ReduceProject(116452), DriveQueue.ReduceProject(116456) <> 0))

                Dim joinedCount As Integer = MenuItemResolver.ReduceProject(joined)
                Dim loose As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                Dim firstOrder As Integer = DriveQueue.ReduceProject(116460)
                Dim secondOrder As Integer = DriveQueue.ReduceProject(116464)
                For p As Integer = DriveQueue.ReduceProject(116468) To MenuItemResolver.ReduceProject(joined) - DriveQueue.ReduceProject(116472) Step DriveQueue.ReduceProject(116512)
                    Dim point As AssemblyScope = ImageService.ReduceProject(joined, p)

                    If point.aq = DriveQueue.ReduceProject(116476) Then
                        DatabaseManager.ReduceProject(loose, point)
                    Else
                        If If(firstOrder = DriveQueue.ReduceProject(116480), 1, 0) = DriveQueue.ReduceProject(116484) And secondOrder = DriveQueue.ReduceProject(116488) And If(point.aq = firstOrder, 1, 0) = DriveQueue.ReduceProject(116492) Then
                            secondOrder = point.aq
                        End If
                        If firstOrder = DriveQueue.ReduceProject(116496) Then firstOrder = point.aq

                        For q As Integer = DriveQueue.ReduceProject(116500) To MenuItemResolver.ReduceProject(list) - DriveQueue.ReduceProject(116504) Step DriveQueue.ReduceProject(116508)
                            If ImageService.ReduceProject(joined, p).aq = ImageService.ReduceProject(list, q).aq Then
                                RegistryService.ReduceProject(list, q)
                                Exit For
                            End If
                        Next
                    End If
                Next
                lin.Index = secondOrder : insert.Index = firstOrder
                If lin.Index > insert.Index Or secondOrder = DriveQueue.ReduceProject(116516) Then
                    DockingPaneInvoker.ReduceProject(list, insert.Index, ImageService.ReduceProject(tailPart, DriveQueue.ReduceProject(116520)))
                    DockingPaneInvoker.ReduceProject(list, insert.Index + DriveQueue.ReduceProject(116524), ImageService.ReduceProject(headPart, MenuItemResolver.ReduceProject(headPart) - DriveQueue.ReduceProject(116528)))
                Else
                    DockingPaneInvoker.ReduceProject(list, DriveQueue.ReduceProject(116532), ImageService.ReduceProject(headPart, MenuItemResolver.ReduceProject(headPart) - DriveQueue.ReduceProject(116536)))
                    DatabaseManager.ReduceProject(list, ImageService.ReduceProject(tailPart, DriveQueue.ReduceProject(116540)))
                End If

                Dust = Dust + DriveQueue.ReduceProject(116544)

                Return tabulation
            End If

            If DriveConverter.ReduceProject(stepSize, Decimal.Zero) = DriveQueue.ReduceProject(116548) Or attempts > DriveQueue.ReduceProject(116552) Then
                Return tabulation
            End If

            stepSize = FormDesigner.ReduceProject(stepSize, CDec(DriveQueue.ReduceProject(116556)))

            ' posY follows the same four-way move as posX in the x version, checked against maxY
            ' and minY instead.
            If ActivityAttribute.ReduceProject(posY) > maxY And measured = DriveQueue.aaa(116560) Then
                posY = DomainStack.ReduceProject(posY, stepSize)
            ElseIf ActivityAttribute.ReduceProject(posY) < minY And measured = DriveQueue.aaa(116568) Then
                posY = OptionsStream.ReduceProject(posY, stepSize)
            ElseIf measured > x Then
                affected = ProcessAttribute.ReduceProject(joined)
                posY = DomainStack.ReduceProject(posY, ConditionScope.ReduceProject(CDec(direction), stepSize))
                lastDirection = direction
            ElseIf measured <> DriveQueue.aaa(116576) Then
                posY = OptionsStream.ReduceProject(posY, ConditionScope.ReduceProject(CDec(direction), stepSize))
                lastDirection = DriveQueue.ReduceProject(116584) - direction
            Else
                posY = OptionsStream.ReduceProject(posY, ConditionScope.ReduceProject(CDec(lastDirection), stepSize))
            End If
        Loop
    End Function

#Region "sort"
    ''' <summary>
    ''' Prompts for a filtered selection and lets DeviceInvoker choose boundary entities. For each
    ''' selected text, it finds the first chosen boundary that FormInvoker accepts together with the
    ''' text's point, and stores the text's string in that boundary's values. Texts that match no
    ''' boundary are passed through ConditionManager and added to model space, boundaries that pass
    ''' the cg test get an outline entity, and a message reports newTotal, amount and total.
    ''' </summary>
    Friend Sub OrderBookmark()
        Dim sd As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim sdp As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(sd)

        ' The filter array has the DriveQueue value's count of elements, because VB declares an
        ' array by its upper bound. a1 is filled through ReferenceStack.ReduceProject and stored
        ' at a DriveQueue index before the SelectionFilter is built.
        Dim filter As TypedValue() = New TypedValue(DriveQueue.ReduceProject(116588) - 1) {}
        Dim a1 As TypedValue = Nothing
        ReferenceStack.ReduceProject(a1, DriveQueue.ReduceProject(116592), OutlineProvider.ReduceProject(30833))
        ViewDesigner.ReduceProject(filter, a1, DriveQueue.ReduceProject(116596))
        Dim filt As SelectionFilter = AssemblyOptions.ReduceProject(filter)

        ' Initialize the prompt options
        Dim selectOption As PromptSelectionOptions = ServerOptions.ReduceProject()
        ' The prompt message joins TemplateScope.lockInitialized with a text piece, so it shows
        ' the shared field as it stands before any selection is made.
        ActivityEventArgs.ReduceProject(selectOption, ResourceOptions.ReduceProject(DialogQueue.ReduceProject(TemplateScope.lockInitialized, OutlineProvider.ReduceProject(30844))))

        ' Prompt for selection
        Dim selection As PromptSelectionResult = PathHelper.ReduceProject(BitmapService.ReduceProject(sd), selectOption, filt)

        Dim tabcontent As List(Of ObjectId) = FileSite.ReduceProject()

        ' if an item was selected add it to tabcontent
        If CInt(PcitureAttribute.ReduceProject(selection)) = DriveQueue.ReduceProject(116600) Then
            ' The selection is read only when its status, as an Integer, equals a DriveQueue
            ' value. Each SelectedObject then contributes the id that OutlineSite.ReduceProject
            ' gives for it.
            Dim objectsN As SelectionSet = MemoryStack.ReduceProject(selection)

            For Each item As SelectedObject In objectsN
                ToolbarSerializer.ReduceProject(tabcontent, OutlineSite.ReduceProject(item))
            Next
        End If

        ' When tabcontent's count equals a DriveQueue value, the warning is shown and the command
        ' ends before any dialog or transaction.
        If StreamAttribute.ReduceProject(tabcontent) = DriveQueue.ReduceProject(116604) Then
            Dim warning As DialogResult = PathAttribute.ReduceProject(OutlineProvider.ReduceProject(30889))
            Exit Sub
        End If

        Dim diag As New DeviceInvoker
        PartitionSite.ReduceProject(diag, OutlineProvider.ReduceProject(13905))

        ' The dialog's button state and its myBool, idx and idxa flags are set from DriveQueue
        ' values before it is shown.
        ConnectionManager.ReduceProject(diag.CommandButton2, DriveQueue.ReduceProject(116608) <> 0)
        diag.myBool = DriveQueue.ReduceProject(116612) <> 0
        diag.idx = DriveQueue.ReduceProject(116616) <> 0
        diag.idxa = DriveQueue.ReduceProject(116620) <> 0

        Dim dr As DialogResult = AspectProvider.ReduceProject(diag)
        ' myString and myIntsNumbers are read after the dialog closes and before
        ' DeviceAttribute.ReduceProject(diag). model is then pointed at the dialog's list, so the
        ' list made on the line before it is not kept.
        ContextDictionary.fq = diag.myString

        Dim model As List(Of ObjectId) = FileSite.ReduceProject()
        model = diag.myIntsNumbers

        DeviceAttribute.ReduceProject(diag)
        If StreamAttribute.ReduceProject(model) = DriveQueue.ReduceProject(116624) Then Exit Sub

        Dim tabs As List(Of StubTable) = PaneSite.ReduceProject()

        Dim o As Integer
        ' Each chosen id becomes a StubTable with the id in BoundaryId and the points from
        ' TemplateScope.GetVertices. tabs keeps model's order, and the first tab that matches wins
        ' below.
        For o = DriveQueue.ReduceProject(116628) To StreamAttribute.ReduceProject(model) - DriveQueue.ReduceProject(116632) Step DriveQueue.ReduceProject(116644)
            Dim tab As New StubTable
            tab.BoundaryId = BitmapLoader.ReduceProject(model, o)
            tab.ReduceProject(TemplateScope.GetVertices(BitmapLoader.ReduceProject(model, o), "", DriveQueue.ReduceProject(116636) <> 0, DriveQueue.ReduceProject(116640)))

            StubToken.ReduceProject(tabs, tab)
        Next

        ' amount is the selection size, taken before the loop uses up tabcontent, and total is the
        ' boundary count. newTotal rises only on the branch where tab.cg passes the DeviceLoader
        ' test. All three appear in the final message.
        Dim amount As Integer = StreamAttribute.ReduceProject(tabcontent)
        Dim newTotal As Integer = DriveQueue.ReduceProject(116648)
        Dim total As Integer = AssemblyCollection.ReduceProject(tabs)

        Dim newTab As List(Of ObjectId) = FileSite.ReduceProject()

        Dim keepGoing As Boolean
        Dim remaining As Integer

        ' Each pass handles the item of tabcontent at a DriveQueue index. It reads incID through
        ' ImageStack.ReduceProject and the text's point through DeviceManager.ReduceProject, and
        ' then tests that point against every tab.
        Do
            Dim parts As List(Of Integer) = DeploymentTable.ReduceProject()
            Dim values As List(Of Object) = MemoryAttribute.ReduceProject()
            Dim periodm As ObjectId = BitmapLoader.ReduceProject(tabcontent, DriveQueue.ReduceProject(116652))
            Dim incID As String
            Dim index As AssemblyScope

            ' The MText is opened and read inside a Using block, so its transaction is disposed
            ' before the tabs are tested. Only incID and index carry its data out of the block.
            Using Client6 As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(sdp))
                Dim rameT As MText = CType(LineInfo.ReduceProject(Client6, periodm, CType(DriveQueue.ReduceProject(116656), OpenMode)), MText)
                incID = ImageStack.ReduceProject(rameT)
                index = New AssemblyScope
                index.lockInitialized = QueueSet.ReduceProject(DeviceManager.ReduceProject(rameT))
                index.windowCollection = MethodDictionary.ReduceProject(DeviceManager.ReduceProject(rameT))
            End Using

            Dim memberName As String = OutlineProvider.ReduceProject(30936)
            ' callArgs carries TemplateScope.lockInitialized and the ChrW of a DriveQueue code,
            ' and copyBack has one flag per argument. After Activity.ReduceProject is called with
            ' incID, memberName, callArgs and copyBack, a set flag copies that argument back into
            ' TemplateScope.lockInitialized, so the shared field can change on any pass. incID is
            ' then replaced by the call's result as a string.
            Dim callArgs As Object() = New Object(DriveQueue.ReduceProject(116660) - 1) {}
            callArgs(DriveQueue.ReduceProject(116664)) = XmlFileCollection.ReduceProject(TemplateScope.lockInitialized)
            callArgs(DriveQueue.ReduceProject(116668)) = ChrW(DriveQueue.ReduceProject(116672))
            Dim copyBack As Boolean() = New Boolean(DriveQueue.ReduceProject(116676) - 1) {}
            copyBack(DriveQueue.ReduceProject(116680)) = DriveQueue.ReduceProject(116684) <> 0
            copyBack(DriveQueue.ReduceProject(116688)) = DriveQueue.ReduceProject(116692) <> 0
            Dim callResult As Object = Activity.ReduceProject(incID, Nothing, memberName, callArgs, Nothing, Nothing, copyBack)
            If copyBack(DriveQueue.ReduceProject(116696)) Then
                TemplateScope.lockInitialized = XmlFileCollection.ReduceProject(callArgs(DriveQueue.ReduceProject(116700)))
            End If
            incID = ResourceOptions.ReduceProject(callResult)

            ' matched starts from the low byte of a DriveQueue value. It takes another value as
            ' soon as a tab passes the point test, even when that tab's values come back Nothing
            ' and the loop moves on to the next tab.
            Dim matched As Boolean = (DriveQueue.ReduceProject(116704) And &HFF) <> 0

            For n As Integer = DriveQueue.ReduceProject(116708) To AssemblyCollection.ReduceProject(tabs) - DriveQueue.ReduceProject(116712) Step DriveQueue.ReduceProject(116744)
                Dim tab As StubTable = ConfigScope.ReduceProject(tabs, n)
                ' DomainSerializer.ReduceProject is given the tab's BoundaryId together with the
                ' parts and values lists made for this pass, and values is checked for Nothing
                ' before it is used.
                If FormInvoker.ReduceProject(OptionsHelper.ReduceProject(tab.ReduceProject()), index.lockInitialized, index.windowCollection) Then
                    DomainSerializer.ReduceProject(CType(tab.BoundaryId, ObjectId), parts, values)
                    matched = (DriveQueue.ReduceProject(116716) And &HFF) <> 0
                    If values Is Nothing Then
                        Continue For
                    End If
                    ' With enough values, judged by SymbolResolver against a DriveQueue minimum,
                    ' the tab's cg decides the write. When DeviceLoader, comparing cg with an
                    ' empty string, gives the DriveQueue value, incID is put at a DriveQueue
                    ' position and newTotal rises. Otherwise incID is joined after the value at
                    ' valueIndex, with a text piece between. cg is then replaced, the values are
                    ' written back through DomainSerializer.OrderBookmark, and the tab loop stops.
                    If SymbolResolver.ReduceProject(values) >= DriveQueue.ReduceProject(116720) Then
                        If DeviceLoader.ReduceProject(tab.cg, "", DriveQueue.ReduceProject(116724) <> 0) = DriveQueue.ReduceProject(116728) Then
                            DirectoryConverter.ReduceProject(values, DriveQueue.ReduceProject(116732), incID)
                            newTotal = newTotal + DriveQueue.ReduceProject(116736)
                        Else
                            Dim valueIndex As Integer = DriveQueue.ReduceProject(116740)
                            DirectoryConverter.ReduceProject(values, valueIndex, DialogQueue.ReduceProject(ReferenceDesigner.ReduceProject(values, valueIndex), TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(20478), incID)))
                        End If
                        tab.cg = OutlineProvider.ReduceProject(223)
                        DomainSerializer.OrderBookmark(CType(tab.BoundaryId, ObjectId), parts, values)
                        Exit For
                    End If
                End If
            Next

            ' An MText that no tab accepted is kept in newTab for the model-space step at the end.
            If Not matched Then
                ToolbarSerializer.ReduceProject(newTab, periodm)
            End If
            ' SolutionFactory.ReduceProject is called on tabcontent at a DriveQueue index. The
            ' loop test reads tabcontent's count after that call, together with tabs' count, and
            ' the Do goes on only while both comparisons give the DriveQueue answers it checks
            ' for.
            SolutionFactory.ReduceProject(tabcontent, DriveQueue.ReduceProject(116748))
            keepGoing = If(StreamAttribute.ReduceProject(tabcontent) = DriveQueue.ReduceProject(116752), 1, 0) = DriveQueue.ReduceProject(116756)
            remaining = AssemblyCollection.ReduceProject(tabs)
        Loop While keepGoing And If(remaining = DriveQueue.ReduceProject(116760), 1, 0) = DriveQueue.ReduceProject(116764)

        Dim layerReady As Boolean = DeploymentCollection.ReduceProject(OutlineProvider.ReduceProject(30951))

        ' A tab whose cg passes the DeviceLoader test gets an entity from
        ' TemplateScope.OrderBookmark, built from its points and a text piece. layerReady,
        ' computed first, comes from DeploymentCollection given the same text piece.
        For n As Integer = DriveQueue.ReduceProject(116768) To AssemblyCollection.ReduceProject(tabs) - DriveQueue.ReduceProject(116772) Step DriveQueue.ReduceProject(116792)
            Dim tab As StubTable = ConfigScope.ReduceProject(tabs, n)
            If DeviceLoader.ReduceProject(ConfigScope.ReduceProject(tabs, n).cg, "", DriveQueue.ReduceProject(116776) <> 0) = DriveQueue.ReduceProject(116780) Then
                Dim outlineId As ObjectId = TemplateScope.OrderBookmark(tab.ReduceProject(), OutlineProvider.ReduceProject(30951), DriveQueue.ReduceProject(116784), DriveQueue.ReduceProject(116788) <> 0)
            End If
        Next

        ' In one transaction, the block table and the model-space record are opened. Each id in
        ' newTab is opened, passed through ConditionManager as an MText, changed through
        ' TextFileSite and StreamDesigner, appended through DriveInfo, and registered through
        ' DiskSettings. An AutoCAD transaction that is disposed without a commit discards its
        ' changes, and the call on Client6 after the loop is the last one inside the Using block.
        Using Client6 As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(sdp))
            Dim recnt1 As BlockTable = CType(LineInfo.ReduceProject(Client6, PageFactory.ReduceProject(sdp), CType(DriveQueue.ReduceProject(116796), OpenMode)), BlockTable)
            Dim Mspc As BlockTableRecord = CType(LineInfo.ReduceProject(Client6, StoreDictionary.ReduceProject(recnt1, BlockTableRecord.ModelSpace), CType(DriveQueue.ReduceProject(116800), OpenMode)), BlockTableRecord)

            For i As Integer = DriveQueue.ReduceProject(116804) To StreamAttribute.ReduceProject(newTab) - DriveQueue.ReduceProject(116808) Step DriveQueue.ReduceProject(116824)
                Dim Entent As Entity = CType(LineInfo.ReduceProject(Client6, BitmapLoader.ReduceProject(newTab, i), CType(DriveQueue.ReduceProject(116812), OpenMode)), Entity)
                Dim textt As MText = CType(ConditionManager.ReduceProject(Entent), MText)

                TextFileSite.ReduceProject(textt, OutlineProvider.ReduceProject(30951))
                StreamDesigner.ReduceProject(textt, DriveQueue.ReduceProject(116816))
                Dim Objec As ObjectId = DriveInfo.ReduceProject(Mspc, textt)

                DiskSettings.ReduceProject(Client6, textt, DriveQueue.ReduceProject(116820) <> 0)
            Next

            RegistryAttribute.ReduceProject(Client6)
        End Using

        ' The message joins text pieces with newTotal, amount and total, and with
        ' TemplateScope.lockInitialized twice, so it shows the shared field as the copy-back in
        ' the loop left it.
        Dim summary As DialogResult = PathAttribute.ReduceProject(ResourceOptions.ReduceProject(
            DialogQueue.ReduceProject(
            DialogQueue.ReduceProject(
            DialogQueue.ReduceProject(
            DialogQueue.ReduceProject(
            DialogQueue.ReduceProject(
            DialogQueue.ReduceProject(
            DialogQueue.ReduceProject(
                TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(30998), PluginSerializer.ReduceProject(newTotal)), OutlineProvider.ReduceProject(31029)), PluginSerializer.ReduceProject(amount)),
                TemplateScope.lockInitialized),
                OutlineProvider.ReduceProject(31068)),
                PluginSerializer.ReduceProject(newTotal)),
                OutlineProvider.ReduceProject(31101)),
                PluginSerializer.ReduceProject(total)),
                TemplateScope.lockInitialized),
                OutlineProvider.ReduceProject(31130))))
    End Sub

    ''' <summary>
    ''' For each guide in newList from location to insert, it ranks the points of InfoPal that
    ''' Line.Perspective accepts against the guide, by distance from the guide's far end, and stores
    ''' each rank in ax. It then cuts InfoPal between points of the same guide: each run becomes a
    ''' partition, its interior is removed, and further pairs that pass PerspectiveLeft extend it.
    ''' An extended partition is split at the guide's other crossings, each sub-list runs through
    ''' this routine again, and the call returns. Otherwise the partitions are collected, and what
    ''' is left of InfoPal becomes the final group.
    ''' </summary>
    Private Function OrderBookmark(ByVal location As Integer, ByVal insert As Integer, ByVal InfoPal As List(Of AssemblyScope),
        ByVal groupWrap As Boolean, ByVal newList As List(Of AssemblyScope)) As List(Of StubTable)

        ' endItem and nextItem are declared outside the loops. The extension loop below uses
        ' nextItem as the forward scan found it, and endItem keeps its earlier value when a scan
        ' does not set it.
        Dim endItem As Integer
        Dim nextItem As AssemblyScope = Nothing
        Dim total As List(Of StubTable) = PaneSite.ReduceProject()
        Dim i As Integer

        For vbx As Integer = location To insert Step DriveQueue.ReduceProject(117076)

            Dim leadZone As AssemblyScope = ImageService.ReduceProject(newList, vbx)
            Dim paybar As AssemblyScope = CType(leadZone.aw, AssemblyScope)

            Dim inside As List(Of RegistryOptions.QueueOptions) = ReferenceToken.ReduceProject()

            For i = DriveQueue.ReduceProject(116828) To MenuItemResolver.ReduceProject(InfoPal) - DriveQueue.ReduceProject(116832) Step DriveQueue.ReduceProject(116836)
                Dim layout As AssemblyScope = ImageService.ReduceProject(InfoPal, i)

                If Line.Perspective(layout, leadZone, paybar) Then
                    Dim list As New RegistryOptions.QueueOptions
                    list.distance = Line.GetLength(paybar, layout)
                    list.Index = i
                    ToolbarService.ReduceProject(inside, list)
                End If
            Next
            BitmapEventArgs.ReduceProject(inside, New Comparison(Of RegistryOptions.QueueOptions)(Function(lhs, rhs) lhs.distance.CompareTo(rhs.distance)))

            ' ax gets each accepted point's rank in distance order and is written back into
            ' InfoPal at the point's own index. The rank test after the forward scan reads these
            ' values.
            For i = DriveQueue.ReduceProject(116840) To PartitionInfo.ReduceProject(inside) - DriveQueue.ReduceProject(116844) Step DriveQueue.ReduceProject(116848)
                Dim layout As AssemblyScope = ImageService.ReduceProject(InfoPal, DeploymentEditor.ReduceProject(inside, i).Index)
                layout.ax = i
                ResourceStream.ReduceProject(InfoPal, DeploymentEditor.ReduceProject(inside, i).Index, layout)
            Next

            Do
                Dim partition As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                ' startItem and lastItem are the InfoPal positions that the two predicate helpers
                ' find for guide vbx. A start equal to a DriveQueue value ends this guide. A start
                ' equal to the last means a single point, which is marked and also ends it.
                Dim startItem As Integer = ReduceProject(InfoPal, vbx)
                Dim lastItem As Integer = OrderBookmark(InfoPal, vbx)

                If startItem = DriveQueue.ReduceProject(116852) Then
                    Exit Do
                End If

                Dim startPoint As AssemblyScope = ImageService.ReduceProject(InfoPal, startItem)
                If startItem = lastItem Then
                    startPoint.aw = DriveQueue.ReduceProject(116856)
                    ResourceStream.ReduceProject(InfoPal, startItem, startPoint)
                    Exit Do
                End If

                Dim helpers As List(Of RegistryOptions.OutlineHelper) = MemoryScope.ReduceProject()
                Dim restart As Boolean = False

                ' The forward scan looks for the next point on guide vbx. endRank is replaced by
                ' TreeNodeEventArgs.ReduceProject(endRank, startRank). When it Mod a DriveQueue
                ' value gives a DriveQueue remainder, InfoPal is rotated near its end and the pass
                ' restarts; otherwise the point is marked and becomes endItem. Meeting a point of
                ' guide vbx plus a DriveQueue offset first rotates InfoPal at that point and also
                ' restarts the pass.
                For j As Integer = startItem + DriveQueue.ReduceProject(116860) To MenuItemResolver.ReduceProject(InfoPal) - DriveQueue.ReduceProject(116864) Step DriveQueue.ReduceProject(116904)
                    nextItem = ImageService.ReduceProject(InfoPal, j)
                    If DockingPaneLayout.ReduceProject(nextItem.aw, vbx, DriveQueue.ReduceProject(116868) <> 0) Then
                        Dim startRank As Integer = ProjectManager.ReduceProject(startPoint.ax)
                        Dim endRank As Integer = ProjectManager.ReduceProject(nextItem.ax)
                        Dim gap As Integer = EditorOptions.ReduceProject(startRank - endRank)
                        endRank = TreeNodeEventArgs.ReduceProject(endRank, startRank)
                        If endRank Mod DriveQueue.ReduceProject(116872) = DriveQueue.ReduceProject(116876) Then
                            ' The rotation direction comes from groupWrap, as 1 or 0, compared
                            ' with a DriveQueue value. The restart flag makes Continue Do begin a
                            ' new pass on the rotated list, which recomputes startItem and
                            ' lastItem.
                            InfoPal = ReduceProject(InfoPal, MenuItemResolver.ReduceProject(InfoPal) - DriveQueue.ReduceProject(116880), If(groupWrap, 1, 0) = DriveQueue.ReduceProject(116884))
                            restart = True
                            Exit For
                        End If
                        nextItem.aw = DriveQueue.ReduceProject(116888)
                        ResourceStream.ReduceProject(InfoPal, j, nextItem)
                        endItem = j
                        Exit For
                    End If
                    If DockingPaneLayout.ReduceProject(nextItem.aw, vbx + DriveQueue.ReduceProject(116892), DriveQueue.ReduceProject(116896) <> 0) Then
                        InfoPal = ReduceProject(InfoPal, j, If(groupWrap, 1, 0) = DriveQueue.ReduceProject(116900))
                        restart = True
                        Exit For
                    End If
                Next

                If restart Then
                    Continue Do
                End If

                ' The start is marked and written back. partition takes the run from startItem,
                ' with a count of endItem - startItem plus a DriveQueue offset, and part of that
                ' run is removed from InfoPal. With startItem 3 and endItem 8, the span is 5
                ' before the offsets.
                startPoint.aw = DriveQueue.ReduceProject(116908)
                ResourceStream.ReduceProject(InfoPal, startItem, startPoint)
                BuilderQueue.ReduceProject(partition, EditorList.ReduceProject(InfoPal, startItem, endItem - startItem + DriveQueue.ReduceProject(116912)))
                TemplateService.ReduceProject(InfoPal, startItem + DriveQueue.ReduceProject(116916), endItem - startItem - DriveQueue.ReduceProject(116920))

                Dim extended As Boolean = (DriveQueue.ReduceProject(116924) And &HFF) <> 0

                ' The extension loop looks for two more points of guide vbx that PerspectiveLeft
                ' accepts against nextItem and startPoint: the first becomes startItem and the
                ' second endItem. Both are then marked, their run is appended to partition and
                ' trimmed from InfoPal, and extended is set from DriveQueue. The loop ends on a
                ' pass where no start is found.
                Do
                    Dim foundStart As Boolean = (DriveQueue.ReduceProject(116928) And &HFF) <> 0
                    If Not foundStart Then
                        For k As Integer = DriveQueue.ReduceProject(116932) To MenuItemResolver.ReduceProject(InfoPal) - DriveQueue.ReduceProject(116936) Step DriveQueue.ReduceProject(116948)
                            Dim candidate As AssemblyScope = ImageService.ReduceProject(InfoPal, k)
                            If DockingPaneLayout.ReduceProject(candidate.aw, vbx, DriveQueue.ReduceProject(116940) <> 0) Then
                                If Line.PerspectiveLeft(candidate, nextItem, startPoint) Then
                                    If Not foundStart Then
                                        startItem = k
                                        foundStart = (DriveQueue.ReduceProject(116944) And &HFF) <> 0
                                    Else
                                        endItem = k
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                    If Not foundStart Then
                        Exit Do
                    End If

                    extended = (DriveQueue.ReduceProject(116952) And &HFF) <> 0
                    Dim marker As AssemblyScope = ImageService.ReduceProject(InfoPal, startItem)
                    marker.aw = DriveQueue.ReduceProject(116956)
                    ResourceStream.ReduceProject(InfoPal, startItem, marker)
                    marker = ImageService.ReduceProject(InfoPal, endItem)
                    marker.aw = DriveQueue.ReduceProject(116960)
                    ResourceStream.ReduceProject(InfoPal, endItem, marker)
                    BuilderQueue.ReduceProject(partition, EditorList.ReduceProject(InfoPal, startItem, endItem - startItem + DriveQueue.ReduceProject(116964)))
                    TemplateService.ReduceProject(InfoPal, startItem + DriveQueue.ReduceProject(116968), endItem - startItem - DriveQueue.ReduceProject(116972))
                Loop

                ' An extended partition becomes an entity and a group. The guide's crossings in
                ' InfoPal are then ranked again and paired. For each pair, InfoPal is rotated from
                ' the pair's first index, or from the second when MethodResolver accepts the
                ' first's aw, and is closed, possibly reversed, and cut into subList. Each subList
                ' is partitioned again through this routine from guide vbx, after which ClientSite
                ' clears InfoPal and total is returned.
                If extended Then
                    Dim partitionId As ObjectId = TemplateScope.OrderBookmark(partition, "", DriveQueue.ReduceProject(116976), DriveQueue.ReduceProject(116980) <> 0)
                    Dim group As New StubTable
                    group.ReduceProject(partition)
                    StubToken.ReduceProject(total, group)

                    Dim branches As List(Of RegistryOptions.QueueOptions) = ReferenceToken.ReduceProject()
                    For k As Integer = DriveQueue.ReduceProject(116984) To MenuItemResolver.ReduceProject(InfoPal) - DriveQueue.ReduceProject(116988) Step DriveQueue.ReduceProject(116992)
                        Dim candidate As AssemblyScope = ImageService.ReduceProject(InfoPal, k)
                        If Line.Perspective(candidate, leadZone, paybar) Then
                            Dim qo As New RegistryOptions.QueueOptions
                            qo.distance = Line.GetLength(paybar, candidate)
                            qo.Index = k
                            ToolbarService.ReduceProject(branches, qo)
                        End If
                    Next
                    BitmapEventArgs.ReduceProject(branches, New Comparison(Of RegistryOptions.QueueOptions)(Function(lhs, rhs) lhs.distance.CompareTo(rhs.distance)))

                    Dim lowest As Integer = MenuItemResolver.ReduceProject(InfoPal)
                    Dim subList As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()

                    For k As Integer = DriveQueue.ReduceProject(116996) To PartitionInfo.ReduceProject(branches) \ DriveQueue.ReduceProject(117000) - DriveQueue.ReduceProject(117004) Step DriveQueue.ReduceProject(117064)
                        Dim first As RegistryOptions.QueueOptions = DeploymentEditor.ReduceProject(branches, DriveQueue.ReduceProject(117008) * k)
                        Dim second As RegistryOptions.QueueOptions = DeploymentEditor.ReduceProject(branches, DriveQueue.ReduceProject(117012) * k + DriveQueue.ReduceProject(117016))
                        Dim pivotIndex As Integer = first.Index
                        If MethodResolver.ReduceProject(ImageService.ReduceProject(InfoPal, pivotIndex).aw, DriveQueue.ReduceProject(117020), DriveQueue.ReduceProject(117024) <> 0) Then
                            pivotIndex = second.Index
                        End If
                        Dim rotated As List(Of AssemblyScope) = ReduceProject(InfoPal, pivotIndex, DriveQueue.ReduceProject(117028) <> 0)
                        DatabaseManager.ReduceProject(rotated, ImageService.ReduceProject(rotated, DriveQueue.ReduceProject(117032)))
                        If DockingPaneLayout.ReduceProject(ImageService.ReduceProject(rotated, DriveQueue.ReduceProject(117036)).aw, DriveQueue.ReduceProject(117040), DriveQueue.ReduceProject(117044) <> 0) Then
                            DirectoryScope.ReduceProject(rotated)
                        End If
                        If lowest > first.Index Then
                            lowest = first.Index
                        End If
                        If lowest > second.Index Then
                            lowest = second.Index
                        End If

                        subList = SelectionDictionary.ReduceProject()
                        DatabaseManager.ReduceProject(subList, ImageService.ReduceProject(rotated, DriveQueue.ReduceProject(117048)))
                        ' subList takes the rotated item at a DriveQueue index, then items in
                        ' order up to and including the first one that Line.Perspective accepts
                        ' against the guide, so each sub-list ends on such a point.
                        For m As Integer = DriveQueue.ReduceProject(117052) To MenuItemResolver.ReduceProject(rotated) - DriveQueue.ReduceProject(117056) Step DriveQueue.ReduceProject(117060)
                            If Line.Perspective(ImageService.ReduceProject(rotated, m), leadZone, paybar) Then
                                DatabaseManager.ReduceProject(subList, ImageService.ReduceProject(rotated, m))
                                Exit For
                            End If
                            DatabaseManager.ReduceProject(subList, ImageService.ReduceProject(rotated, m))
                        Next

                        PageInvoker.ReduceProject(total, OrderBookmark(vbx, insert, subList, groupWrap, newList))
                    Next

                    ClientSite.ReduceProject(InfoPal)
                    Return total
                End If

                ' A partition that was not extended becomes a group and an entity, and the Do
                ' tries the next run on the same guide with the trimmed InfoPal.
                Dim working As New StubTable
                working.ReduceProject(partition)
                StubToken.ReduceProject(total, working)
                Dim workingId As ObjectId = TemplateScope.OrderBookmark(partition, "", DriveQueue.ReduceProject(117068), DriveQueue.ReduceProject(117072) <> 0)
            Loop
        Next

        ' After every guide has been handled, what is left of InfoPal becomes the last group and
        ' an entity.
        Dim cGroup As New StubTable
        cGroup.ReduceProject(InfoPal)
        StubToken.ReduceProject(total, cGroup)
        Dim shapeId As ObjectId = TemplateScope.OrderBookmark(InfoPal, "", DriveQueue.ReduceProject(117080), DriveQueue.ReduceProject(117084) <> 0)

        Return total
    End Function

    ''' <summary>
    ''' Ranks InfoPal's points against each guide from location to insert as OrderBookmark does,
    ''' writing the ranks into ax. At the first guide for which the start-finding helper returns an
    ''' index other than the DriveQueue value, it rotates InfoPal there and returns total at once,
    ''' before any group has been added. When no guide qualifies, InfoPal becomes the single group
    ''' and an entity.
    ''' </summary>
    Private Function UnregisterProject(ByVal location As Integer, ByVal insert As Integer, ByVal InfoPal As List(Of AssemblyScope),
        ByVal groupWrap As Boolean, ByVal newList As List(Of AssemblyScope)) As List(Of StubTable)

        Dim total As List(Of StubTable) = PaneSite.ReduceProject()

        Dim i As Integer

        For vbx As Integer = location To insert Step DriveQueue.ReduceProject(117116)

            Dim leadZone As AssemblyScope = ImageService.ReduceProject(newList, vbx)
            Dim paybar As AssemblyScope = CType(leadZone.aw, AssemblyScope)

            Dim inside As List(Of RegistryOptions.QueueOptions) = ReferenceToken.ReduceProject()

            For i = DriveQueue.ReduceProject(117088) To MenuItemResolver.ReduceProject(InfoPal) - DriveQueue.ReduceProject(117092) Step DriveQueue.ReduceProject(117096)
                Dim layout As AssemblyScope = ImageService.ReduceProject(InfoPal, i)

                If Line.Perspective(layout, leadZone, paybar) Then
                    Dim list As New RegistryOptions.QueueOptions
                    list.distance = Line.GetLength(paybar, layout)
                    list.Index = i
                    ToolbarService.ReduceProject(inside, list)
                End If
            Next
            BitmapEventArgs.ReduceProject(inside, New Comparison(Of RegistryOptions.QueueOptions)(Function(lhs, rhs) lhs.distance.CompareTo(rhs.distance)))

            For i = DriveQueue.ReduceProject(117100) To PartitionInfo.ReduceProject(inside) - DriveQueue.ReduceProject(117104) Step DriveQueue.ReduceProject(117108)
                Dim layout As AssemblyScope = ImageService.ReduceProject(InfoPal, DeploymentEditor.ReduceProject(inside, i).Index)

                layout.ax = i
                ResourceStream.ReduceProject(InfoPal, DeploymentEditor.ReduceProject(inside, i).Index, layout)
            Next

            Dim natural As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            Dim NewGroup As Integer = ReduceProject(InfoPal, vbx)

            If NewGroup <> DriveQueue.ReduceProject(117112) Then
                InfoPal = ReduceProject(InfoPal, NewGroup, groupWrap)
                Return total
            End If

        Next

        Dim cGroup As New StubTable
        cGroup.ReduceProject(InfoPal)
        StubToken.ReduceProject(total, cGroup)
        Dim shapeId As ObjectId = TemplateScope.OrderBookmark(InfoPal, "", DriveQueue.ReduceProject(117120), DriveQueue.ReduceProject(117124) <> 0)
        Return total
    End Function
#End Region

End Module
