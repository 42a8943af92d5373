' Walks trees of OutlineSettings items whose pathPosition holds a drawing ObjectId. For these
' nodes it builds a code text from the form state in LineInfo and the parent's code, measures
' length and area from the entities, and writes the results into each entity's table layout
' through FunctionLayout.GetTableLayout and SetTableLayout. Entities are opened in transactions on
' the active document's database; circles and polylines are read directly or through late-bound
' members. Other routines count entries of a named entity group, rewrite or stamp stored codes
' across a tree, and collect deduplicated vertex points while reporting progress. State travels
' through parameters: the level, the parent's code text and, in the renumbering walk, a ByRef
' counter.
Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices

Partial Module FormContext
    ''' <summary>
    ''' Recursive core. For the items of one level it settles the code text, measures length and
    ''' area where the level matches, and saves both into each item's table layout. It then recurses
    ''' into the children with the level advanced and this item's code as the prefix, so a child
    ''' code always grows out of its parent's.
    ''' </summary>
    Public Sub NavigateReference(ByRef items As List(Of OutlineSettings), ByVal level As Long, ByVal prefix As String, ByVal info As LineInfo)
        ' totalLength and totalArea start at zero as Doubles. They get values only from the
        ' up-front sums or from the per-item override further down.
        Dim totalLength As Double, totalArea As Double, itemLength As Double
        Dim baseText As String, codeText As String
        Dim itemBuffer As OutlineSettings()
        Dim index As Long
        Dim kind As Integer
        Dim itemArea As Double
        Dim current As New OutlineSettings
        ' itemBuffer gives the current item an array form. The single-item helpers below, the ee
        ' call and CloseToolbox over itemBuffer.ToList(), receive it in that form.
        itemBuffer = New OutlineSettings(DirectorySet.NavigateReference(63664) - 1) {}
        itemBuffer(DirectorySet.NavigateReference(63668)) = New OutlineSettings
        ' codeText is still empty at the suffix checks just below. Levels other than the one
        ' tested next replace it with the caller's prefix instead.
        codeText = ""
        ' baseText comes from TextBox2. It is put in front of itemCode whenever text slots are
        ' stored, and it is part of the names passed to the group-counting functions.
        baseText = SelectionOptions.NavigateReference(info.TextBox2)
        Dim counter As Long
        Dim itemCode As String
        Dim nextLevel As Long
        ' The code text is derived from the form only at the level this check selects. Any other
        ' level inherits the parent's code through prefix.
        If level = DirectorySet.NavigateReference(63672) Then
            ' CloseToolbox runs with the items and info before kind is read from TypeParcel, so
            ' its effects come before every kind decision below.
            CloseToolbox(items, info)
            ' kind comes from the TypeParcel control. The checks below that test it decide the
            ' suffix of codeText, whether numbering starts, and how itemCode is formed per item.
            kind = PackageAttribute.NavigateReference(info.TypeParcel)
            If kind = DirectorySet.NavigateReference(63676) Or kind = DirectorySet.NavigateReference(63680) Then
                ' When rbtExistXdata is set, a suffix is considered only together with
                ' chkWithoutNumer and one specific kind. Otherwise the fallback branch appends a
                ' different DeviceSite text under the same kind of test.
                If ConditionSite.NavigateReference(info.rbtExistXdata) Then
                    If TreeNodeEditor.NavigateReference(info.chkWithoutNumer) And kind = DirectorySet.NavigateReference(63684) Then
                        ' Each suffix check compares a DriveService slice of codeText with a
                        ' DeviceSite text and appends through MenuType only when the comparison
                        ' does not give the tested value. The appended text differs per branch
                        ' even where the compared text is the same, for example 3768 against 8761,
                        ' 8752 or 8777.
                        If EmulatorSite.NavigateReference(DriveService.NavigateReference(codeText, DirectorySet.NavigateReference(63688)), DeviceSite.NavigateReference(3768), DirectorySet.NavigateReference(63692) <> 0) <> DirectorySet.NavigateReference(63696) Then
                            codeText = MenuType.NavigateReference(codeText, DeviceSite.NavigateReference(3768))
                        End If
                    End If
                ElseIf EmulatorSite.NavigateReference(DriveService.NavigateReference(codeText, DirectorySet.NavigateReference(63700)), DeviceSite.NavigateReference(3768), DirectorySet.NavigateReference(63704) <> 0) <> DirectorySet.NavigateReference(63708) Then
                    codeText = MenuType.NavigateReference(codeText, DeviceSite.NavigateReference(8761))
                End If
            ElseIf kind = DirectorySet.NavigateReference(63712) Then
                If EmulatorSite.NavigateReference(DriveService.NavigateReference(codeText, DirectorySet.NavigateReference(63716)), DeviceSite.NavigateReference(3768), DirectorySet.NavigateReference(63720) <> 0) <> DirectorySet.NavigateReference(63724) Then
                    codeText = MenuType.NavigateReference(codeText, DeviceSite.NavigateReference(8752))
                End If
            ElseIf kind = DirectorySet.NavigateReference(63728) Then
                If EmulatorSite.NavigateReference(DriveService.NavigateReference(codeText, DirectorySet.NavigateReference(63732)), DeviceSite.NavigateReference(3768), DirectorySet.NavigateReference(63736) <> 0) <> DirectorySet.NavigateReference(63740) Then
                    codeText = MenuType.NavigateReference(codeText, DeviceSite.NavigateReference(8777))
                End If
            ElseIf kind = DirectorySet.NavigateReference(63744) Or kind = DirectorySet.NavigateReference(63748) Then
                If ConditionSite.NavigateReference(info.rbtExistXdata) Then
                    ' This pair of kinds compares against DeviceSite 3774. It appends 3774 itself
                    ' under rbtExistXdata and 8768 otherwise.
                    If EmulatorSite.NavigateReference(DriveService.NavigateReference(codeText, DirectorySet.NavigateReference(63752)), DeviceSite.NavigateReference(3774), DirectorySet.NavigateReference(63756) <> 0) <> DirectorySet.NavigateReference(63760) Then
                        codeText = MenuType.NavigateReference(codeText, DeviceSite.NavigateReference(3774))
                    End If
                ElseIf EmulatorSite.NavigateReference(DriveService.NavigateReference(codeText, DirectorySet.NavigateReference(63764)), DeviceSite.NavigateReference(3774), DirectorySet.NavigateReference(63768) <> 0) <> DirectorySet.NavigateReference(63772) Then
                    codeText = MenuType.NavigateReference(codeText, DeviceSite.NavigateReference(8768))
                End If
            End If
            ' counter is seeded from the selected index of cboNumbers plus a fixed offset. It
            ' numbers items in the per-item loop and, for some kinds, its text is added to
            ' codeText before the loop.
            counter = PackageAttribute.NavigateReference(info.cboNumbers) + DirectorySet.NavigateReference(63776)
            ' Three conditions must all hold: the BitmapStack check on cboNumbers, the kind
            ' comparison turned into 0 or 1 by If(...,1,0) and compared with a DirectorySet value,
            ' and the level test.
            If BitmapStack.NavigateReference(info.cboNumbers) And If(kind = DirectorySet.NavigateReference(63780), 1, 0) = DirectorySet.NavigateReference(63784) And level = DirectorySet.NavigateReference(63788) Then
                ' This re-enters the four-argument overload with counter in the level position and
                ' codeText as the prefix, before this level's own numbering starts.
                NavigateReference(ActivityQueue.NavigateReference(items), counter, codeText, info)
            End If
            ' For these kinds the counter's text is appended to codeText once, before the loop, so
            ' all items visited at this level start from it.
            If (kind = DirectorySet.NavigateReference(63792) Or kind = DirectorySet.NavigateReference(63796)) And level = DirectorySet.NavigateReference(63800) Then
                codeText = MenuType.NavigateReference(codeText, DirectoryService.NavigateReference(counter))
            End If
            ' kind is remapped here, so the per-item branches and the total checks below see a
            ' different case at this level.
            If kind = DirectorySet.NavigateReference(63804) And level = DirectorySet.NavigateReference(63808) Then
                kind = DirectorySet.NavigateReference(63812)
            End If
            ' Depending on the item count (the same value that bounds the loop), this kind either
            ' appends the counter to codeText and becomes one kind, or becomes another kind
            ' without touching codeText.
            If kind = DirectorySet.NavigateReference(63816) And level = DirectorySet.NavigateReference(63820) Then
                If ActivityQueue.NavigateReference(items) <> DirectorySet.NavigateReference(63824) Then
                    codeText = MenuType.NavigateReference(codeText, DirectoryService.NavigateReference(counter))
                    kind = DirectorySet.NavigateReference(63828)
                Else
                    kind = DirectorySet.NavigateReference(63832)
                End If
            End If
        Else
            codeText = prefix
        End If
        ' Totals are computed up front only for two kinds, over the whole items list. totalLength
        ' comes from the non-recursive circle and polyline sum; totalArea comes from the sum that
        ' also descends into children.
        If kind = DirectorySet.NavigateReference(63836) Or kind = DirectorySet.NavigateReference(63840) Then
            totalLength = NavigateReference(items)
            totalArea = CloseToolbox(items)
        End If
        Dim startIndex As Long = DirectorySet.NavigateReference(63844)
        Dim newValues, values As List(Of Object)
        Dim newCodes, codes As List(Of Integer)
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim fillIndex As Integer
        Dim currentEntity As Entity
        Dim entityObject As Object
        Dim polylineEntity As Polyline
        Dim extraValues As List(Of Object)
        Dim number As Long
        ' For each item the loop creates fresh code and value lists, reads the stored layout, and
        ' fills a default template in newCodes and newValues. It then forms itemCode, measures the
        ' entity, writes one of four ways and recurses into the children.
        For index = startIndex To ActivityQueue.NavigateReference(items) - DirectorySet.NavigateReference(63848) Step DirectorySet.NavigateReference(64528)
            ' The lists are recreated on each pass, so the previous item's layout cannot end up in
            ' this item's write.
            newCodes = ComponentFactory.NavigateReference()
            newValues = MemoryCollection.NavigateReference()
            codes = ComponentFactory.NavigateReference()
            values = MemoryCollection.NavigateReference()
            itemCode = codeText
            ' current is the item being processed. Its pathPosition is cast to ObjectId for every
            ' layout read and write on this pass.
            current = ConnectionLoader.NavigateReference(items, CInt(index))
            ' codes and values now hold what is stored for this item. Their length decides below
            ' whether they are updated in place or replaced by the newCodes and newValues
            ' template.
            FunctionLayout.GetTableLayout(CType(current.pathPosition, ObjectId), codes, values)
            ' itemLength and itemArea are reset from DirectorySet.zv on each pass. Entities that
            ' are neither circle nor polyline keep these values.
            itemLength = DirectorySet.zv(63852)
            itemArea = DirectorySet.zv(63860)
            ' newCodes receives 26 DirectorySet codes in a fixed order. newValues has to line up
            ' with it position by position, because the two are written together as one layout.
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63868))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63872))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63876))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63880))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63884))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63888))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63892))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63896))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63900))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63904))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63908))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63912))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63916))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63920))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63924))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63928))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63932))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63936))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63940))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63944))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63948))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63952))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63956))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63960))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63964))
            NetworkSettings.NavigateReference(newCodes, DirectorySet.NavigateReference(63968))
            ' newValues starts with two fixed entries. The fill loop then pads it with empty
            ' strings, giving slots that the CommandList calls below overwrite by position.
            SymbolStack.NavigateReference(newValues, DeviceSite.NavigateReference(9825))
            SymbolStack.NavigateReference(newValues, DirectorySet.NavigateReference(63972))
            For fillIndex = DirectorySet.NavigateReference(63976) To DirectorySet.NavigateReference(63984) Step DirectorySet.NavigateReference(63980)
                SymbolStack.NavigateReference(newValues, "")
            Next
            ' itemCode is chosen per kind and level. Two branches build it from the number that
            ' CloseToolbox(name, info) returns for a joined name. The other two append the running
            ' counter and then advance it, so later items get later numbers.
            If kind = DirectorySet.NavigateReference(63988) And level = DirectorySet.NavigateReference(63992) Then
                If ConditionSite.NavigateReference(info.rbtExistXdata) Then
                    ' With rbtExistXdata the lookup name is built from baseText; without it, from
                    ' the current itemCode. The number is placed between DeviceSite 5897 and 9256
                    ' texts, through StoreSet here and through CommandEditor with itemCode in
                    ' front otherwise.
                    itemCode = StoreSet.NavigateReference(DeviceSite.NavigateReference(5897), ActivatorHelper.NavigateReference(CloseToolbox(MenuType.NavigateReference(baseText, DeviceSite.NavigateReference(5897)), info)), DeviceSite.NavigateReference(9256))
                Else
                    itemCode = CommandEditor.NavigateReference(itemCode, DeviceSite.NavigateReference(5897), ActivatorHelper.NavigateReference(CloseToolbox(MenuType.NavigateReference(itemCode, DeviceSite.NavigateReference(5897)), info)), DeviceSite.NavigateReference(9256))
                End If
            ElseIf kind = DirectorySet.NavigateReference(63996) And level = DirectorySet.NavigateReference(64000) Then
                If Not ConditionSite.NavigateReference(info.rbtExistXdata) Then
                    ' Without rbtExistXdata the counter text is appended. With it, the counter
                    ' still advances but itemCode is left as inherited.
                    itemCode = MenuType.NavigateReference(itemCode, ActivatorHelper.NavigateReference(counter))
                End If
                counter += DirectorySet.NavigateReference(64004)
            ElseIf kind = DirectorySet.NavigateReference(64008) And level = DirectorySet.NavigateReference(64012) Then
                itemCode = MenuType.NavigateReference(itemCode, ActivatorHelper.NavigateReference(counter))
                counter += DirectorySet.NavigateReference(64016)
            ElseIf kind = DirectorySet.NavigateReference(64020) And level = DirectorySet.NavigateReference(64024) Then
                If ConditionSite.NavigateReference(info.rbtExistXdata) Then
                    itemCode = StoreSet.NavigateReference(DeviceSite.NavigateReference(5897), ActivatorHelper.NavigateReference(CloseToolbox(MenuType.NavigateReference(baseText, DeviceSite.NavigateReference(5897)), info)), DeviceSite.NavigateReference(9256))
                Else
                    itemCode = CommandEditor.NavigateReference(itemCode, DeviceSite.NavigateReference(5897), ActivatorHelper.NavigateReference(CloseToolbox(MenuType.NavigateReference(itemCode, DeviceSite.NavigateReference(5897)), info)), DeviceSite.NavigateReference(9256))
                End If
            End If
            ' The active document's database is fetched on each pass and a new transaction is
            ' opened for this item. The ResourceEventArgs call ends its use before the Using block
            ' disposes it.
            doc = FileService.NavigateReference(MenuInfo.NavigateReference())
            db = ToolboxQueue.NavigateReference(doc)
            Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
                ' The entity is opened only at the measured level. Circles and polylines get their
                ' own length and area; any other entity type leaves both at their reset values.
                If level = DirectorySet.NavigateReference(64028) Then
                    itemBuffer(DirectorySet.NavigateReference(64032)) = ConnectionLoader.NavigateReference(items, CInt(index))
                    ' The item is parked in itemBuffer first, so the same slot can be handed to
                    ' the polyline helpers below.
                    currentEntity = CType(TreeNodeResolver.NavigateReference(tr, CType(itemBuffer(DirectorySet.NavigateReference(64036)).pathPosition, ObjectId), DirectorySet.NavigateReference(64040)), Entity)
                    If TypeOf currentEntity Is Circle Then
                        entityObject = currentEntity
                        ' A circle's length comes from a late-bound read of its DeviceSite 9838
                        ' member, converted by ContextHelper.
                        itemLength = ContextHelper.NavigateReference(ImageSet.NavigateReference(entityObject, Nothing, DeviceSite.NavigateReference(9838), New Object(DirectorySet.NavigateReference(64044) - 1) {}, Nothing, Nothing, Nothing))
                        ' When DriveLayout reports the matching major and minor version, area is
                        ' formed from two late-bound calls instead of the single member read in
                        ' the Else branch.
                        If DriveLayout.VersionMajor = DirectorySet.zv(64048) And DriveLayout.VersionMinor = DirectorySet.zv(64056) Then
                            ' This is a by-reference call through late binding. The argument is
                            ' read from the circle's 9892 member, the 9847 member is invoked with
                            ' it and a copy-back flag, and if the flag comes back set, the
                            ' possibly updated argument is written back to 9892 through
                            ' PageSettings.
                            Dim firstTarget As Object = entityObject
                            Dim firstName As String = DeviceSite.NavigateReference(9847)
                            Dim firstArgs As Object() = New Object(DirectorySet.NavigateReference(64064) - 1) {}
                            Dim firstOwner As Object = entityObject
                            firstArgs(DirectorySet.NavigateReference(64068)) = ProcessOptions.NavigateReference(ImageSet.NavigateReference(firstOwner, Nothing, DeviceSite.NavigateReference(9892), New Object(DirectorySet.NavigateReference(64072) - 1) {}, Nothing, Nothing, Nothing))
                            Dim firstCopyBack As Boolean() = New Boolean(DirectorySet.NavigateReference(64076) - 1) {}
                            firstCopyBack(DirectorySet.NavigateReference(64080)) = DirectorySet.NavigateReference(64084) <> 0
                            Dim firstValue As Object = ImageSet.NavigateReference(firstTarget, Nothing, firstName, firstArgs, Nothing, Nothing, firstCopyBack)
                            If firstCopyBack(DirectorySet.NavigateReference(64088)) Then
                                Dim firstSetName As String = DeviceSite.NavigateReference(9892)
                                Dim firstSetArgs As Object() = New Object(DirectorySet.NavigateReference(64092) - 1) {}
                                firstSetArgs(DirectorySet.NavigateReference(64096)) = ProcessOptions.NavigateReference(firstArgs(DirectorySet.NavigateReference(64100)))
                                PageSettings.NavigateReference(firstOwner, Nothing, firstSetName, firstSetArgs, Nothing, Nothing, DirectorySet.NavigateReference(64104) <> 0, DirectorySet.NavigateReference(64108) <> 0)
                            End If
                            ' The same pattern runs a second time, with member 9909 as the
                            ' argument source and copy-back target.
                            Dim secondTarget As Object = entityObject
                            Dim secondName As String = DeviceSite.NavigateReference(9847)
                            Dim secondArgs As Object() = New Object(DirectorySet.NavigateReference(64112) - 1) {}
                            Dim secondOwner As Object = entityObject
                            secondArgs(DirectorySet.NavigateReference(64116)) = ProcessOptions.NavigateReference(ImageSet.NavigateReference(secondOwner, Nothing, DeviceSite.NavigateReference(9909), New Object(DirectorySet.NavigateReference(64120) - 1) {}, Nothing, Nothing, Nothing))
                            Dim secondCopyBack As Boolean() = New Boolean(DirectorySet.NavigateReference(64124) - 1) {}
                            secondCopyBack(DirectorySet.NavigateReference(64128)) = DirectorySet.NavigateReference(64132) <> 0
                            Dim secondValue As Object = ImageSet.NavigateReference(secondTarget, Nothing, secondName, secondArgs, Nothing, Nothing, secondCopyBack)
                            If secondCopyBack(DirectorySet.NavigateReference(64136)) Then
                                Dim secondSetName As String = DeviceSite.NavigateReference(9909)
                                Dim secondSetArgs As Object() = New Object(DirectorySet.NavigateReference(64140) - 1) {}
                                secondSetArgs(DirectorySet.NavigateReference(64144)) = ProcessOptions.NavigateReference(secondArgs(DirectorySet.NavigateReference(64148)))
                                PageSettings.NavigateReference(secondOwner, Nothing, secondSetName, secondSetArgs, Nothing, Nothing, DirectorySet.NavigateReference(64152) <> 0, DirectorySet.NavigateReference(64156) <> 0)
                            End If
                            ' TreeNodeCollection combines the two late-bound results, and
                            ' ContextHelper converts the combination into itemArea.
                            itemArea = ContextHelper.NavigateReference(TreeNodeCollection.NavigateReference(firstValue, secondValue))
                        Else
                            ' Without the version match, area is a single late-bound read of the
                            ' circle's 9930 member.
                            itemArea = ContextHelper.NavigateReference(ImageSet.NavigateReference(entityObject, Nothing, DeviceSite.NavigateReference(9930), New Object(DirectorySet.NavigateReference(64160) - 1) {}, Nothing, Nothing, Nothing))
                        End If
                    ElseIf TypeOf currentEntity Is Polyline Then
                        polylineEntity = CType(currentEntity, Polyline)
                        ' Length is taken only for polylines that IconEditor accepts, through ee
                        ' over itemBuffer. Area is taken for all polylines, through CloseToolbox
                        ' over itemBuffer.ToList(), which also adds the areas of this item's
                        ' descendants.
                        If IconEditor.NavigateReference(polylineEntity) Then
                            itemLength = AddinManager.ee.NavigateReference(itemBuffer)
                        End If
                        itemArea = CloseToolbox(itemBuffer.ToList())
                    End If
                    ' When both kind tests hold, the totals become just this item's values,
                    ' overriding the up-front sums.
                    If If(kind = DirectorySet.NavigateReference(64164), 1, 0) = DirectorySet.NavigateReference(64168) And If(kind = DirectorySet.NavigateReference(64172), 1, 0) = DirectorySet.NavigateReference(64176) Then
                        totalLength = itemLength
                        totalArea = itemArea
                    End If
                ElseIf ConditionSite.NavigateReference(info.rbtExistXdata) Then
                    itemCode = StoreSet.NavigateReference(itemCode, DeviceSite.NavigateReference(3101), ActivatorHelper.NavigateReference(NavigateReference(StoreSet.NavigateReference(baseText, itemCode, DeviceSite.NavigateReference(3101)), info)))
                Else
                    itemCode = StoreSet.NavigateReference(itemCode, DeviceSite.NavigateReference(3101), ActivatorHelper.NavigateReference(NavigateReference(MenuType.NavigateReference(itemCode, DeviceSite.NavigateReference(3101)), info)))
                End If
                ResourceEventArgs.NavigateReference(tr)
            End Using
            ' If the stored layout has enough values and the ResourceConverter-processed stored
            ' text passes the EmulatorSite test against an empty string, that stored text replaces
            ' the computed itemCode.
            If File.NavigateReference(values) > DirectorySet.NavigateReference(64180) Then
                If EmulatorSite.NavigateReference(ResourceConverter.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64184))), DeviceSite.NavigateReference(4436), ""), "", DirectorySet.NavigateReference(64188) <> 0) <> DirectorySet.NavigateReference(64192) Then
                    itemCode = NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64196)))
                End If
            End If
            ' Twelve positions of newValues are set to fixed DirectorySet values before any
            ' item-specific data is added.
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64200), DirectorySet.NavigateReference(64204))
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64208), DirectorySet.NavigateReference(64212))
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64216), DirectorySet.NavigateReference(64220))
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64224), DirectorySet.NavigateReference(64228))
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64232), DirectorySet.NavigateReference(64236))
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64240), DirectorySet.NavigateReference(64244))
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64248), DirectorySet.NavigateReference(64252))
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64256), DirectorySet.NavigateReference(64260))
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64264), DirectorySet.NavigateReference(64268))
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64272), DirectorySet.NavigateReference(64276))
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64280), DirectorySet.NavigateReference(64284))
            CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64288), DirectorySet.NavigateReference(64292))
            ' For two kinds itemLength goes through ConnectionType with a fixed argument, and
            ' otherwise through ActionInfo. totalLength always goes through ActionInfo and both
            ' area figures always go through ConnectionType; the totals are reprocessed on every
            ' pass because they carry over between items.
            If kind = DirectorySet.NavigateReference(64296) Or kind = DirectorySet.NavigateReference(64300) Then
                itemLength = ConnectionType.NavigateReference(itemLength, DirectorySet.NavigateReference(64304))
                totalLength = ActionInfo.NavigateReference(totalLength)
            Else
                itemLength = ActionInfo.NavigateReference(itemLength)
                totalLength = ActionInfo.NavigateReference(totalLength)
            End If
            itemArea = ConnectionType.NavigateReference(itemArea, DirectorySet.NavigateReference(64308))
            totalArea = ConnectionType.NavigateReference(totalArea, DirectorySet.NavigateReference(64312))
            ' At the measured level, the entity's ActivityFactory data, when long enough, gets the
            ' processed totalLength in one slot and is stored back.
            If level = DirectorySet.NavigateReference(64316) Then
                extraValues = ActivityFactory.pathPosition.acg(CType(current.pathPosition, ObjectId))
                If File.NavigateReference(extraValues) > DirectorySet.NavigateReference(64320) Then
                    CommandList.NavigateReference(extraValues, DirectorySet.NavigateReference(64324), CommandInvoker.NavigateReference(totalLength))
                    ActivityFactory.pathPosition.NavigateReference(CType(current.pathPosition, ObjectId), extraValues)
                End If
            End If
            ' There are four write paths. With rbtNewXdata, a long enough stored layout is updated
            ' in place, and a short one is replaced by the template. Without rbtNewXdata, a long
            ' stored layout is updated more selectively, and otherwise the template is written.
            If ConditionSite.NavigateReference(info.rbtNewXdata) Then
                If File.NavigateReference(values) > DirectorySet.NavigateReference(64328) Then
                    ' Both text slots receive baseText joined with itemCode. The numeric slots
                    ' below are filled only at the measured level.
                    CommandList.NavigateReference(values, DirectorySet.NavigateReference(64332), MenuType.NavigateReference(baseText, itemCode))
                    CommandList.NavigateReference(values, DirectorySet.NavigateReference(64336), MenuType.NavigateReference(baseText, itemCode))
                    If level = DirectorySet.NavigateReference(64340) Then
                        CommandList.NavigateReference(values, DirectorySet.NavigateReference(64344), itemLength)
                        ' This slot takes itemLength when its stored content passes the
                        ' EmulatorType test; otherwise the stored content stays. ProcessOptions
                        ' converts whichever value is chosen.
                        CommandList.NavigateReference(values, DirectorySet.NavigateReference(64348), ProcessOptions.NavigateReference(If(EmulatorType.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64352)), DirectorySet.NavigateReference(64356), DirectorySet.NavigateReference(64360) <> 0), CObj(itemLength), CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64364)))))
                        CommandList.NavigateReference(values, DirectorySet.NavigateReference(64368), itemArea)
                        CommandList.NavigateReference(values, DirectorySet.NavigateReference(64372), totalArea)
                        CommandList.NavigateReference(values, DirectorySet.NavigateReference(64376), totalLength)
                    End If
                    ' The in-place update writes with the item's own codes, so the stored layout
                    ' keeps its code order.
                    FunctionLayout.SetTableLayout(CType(current.pathPosition, ObjectId), codes, values)
                Else
                    CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64380), MenuType.NavigateReference(baseText, itemCode))
                    CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64384), MenuType.NavigateReference(baseText, itemCode))
                    If level = DirectorySet.NavigateReference(64388) Then
                        CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64392), itemLength)
                        ' In the template, both length slots receive itemLength. The in-place path
                        ' may keep the stored value in the second slot.
                        CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64396), itemLength)
                        CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64400), itemArea)
                        CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64404), totalArea)
                        CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64408), totalLength)
                    End If
                    FunctionLayout.SetTableLayout(CType(current.pathPosition, ObjectId), newCodes, newValues)
                End If
            ElseIf File.NavigateReference(values) > DirectorySet.NavigateReference(64412) Then
                ' Text slots are rewritten only when the tested stored value passes the
                ' EmulatorType comparison with an empty string. baseText alone goes into one slot
                ' and baseText joined with itemCode into the other two.
                If EmulatorType.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64416)), "", DirectorySet.NavigateReference(64420) <> 0) Then
                    CommandList.NavigateReference(values, DirectorySet.NavigateReference(64424), baseText)
                    CommandList.NavigateReference(values, DirectorySet.NavigateReference(64428), MenuType.NavigateReference(baseText, itemCode))
                    CommandList.NavigateReference(values, DirectorySet.NavigateReference(64432), MenuType.NavigateReference(baseText, itemCode))
                End If
                ' Numeric slots are rewritten when IconAttribute accepts the ResourceInvoker
                ' combination of a DockingPaneSite check on a stored value and the level test.
                If IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(DockingPaneSite.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64436)), DirectorySet.NavigateReference(64440), DirectorySet.NavigateReference(64444) <> 0), level = DirectorySet.NavigateReference(64448))) Then
                    CommandList.NavigateReference(values, DirectorySet.NavigateReference(64452), itemLength)
                    CommandList.NavigateReference(values, DirectorySet.NavigateReference(64456), ProcessOptions.NavigateReference(If(EmulatorType.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64460)), DirectorySet.NavigateReference(64464), DirectorySet.NavigateReference(64468) <> 0), CObj(itemLength), CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64472)))))
                    CommandList.NavigateReference(values, DirectorySet.NavigateReference(64476), itemArea)
                    CommandList.NavigateReference(values, DirectorySet.NavigateReference(64480), totalArea)
                    CommandList.NavigateReference(values, DirectorySet.NavigateReference(64484), totalLength)
                End If
                FunctionLayout.SetTableLayout(CType(current.pathPosition, ObjectId), codes, values)
            Else
                CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64488), MenuType.NavigateReference(baseText, itemCode))
                CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64492), MenuType.NavigateReference(baseText, itemCode))
                If level = DirectorySet.NavigateReference(64496) Then
                    CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64500), itemLength)
                    CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64504), itemLength)
                    CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64508), itemArea)
                    CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64512), totalArea)
                    CommandList.NavigateReference(newValues, DirectorySet.NavigateReference(64516), totalLength)
                End If
                FunctionLayout.SetTableLayout(CType(current.pathPosition, ObjectId), newCodes, newValues)
            End If
            ' Items with children recurse one level deeper with itemCode as the prefix. The child
            ' list is assigned back to the parent afterward, since it is passed ByRef down the
            ' chain.
            If ActivityQueue.NavigateReference(current.NavigateReference()) > DirectorySet.NavigateReference(64520) Then
                nextLevel = level + DirectorySet.NavigateReference(64524)
                Dim parent As OutlineSettings = current
                Dim children As List(Of OutlineSettings) = parent.NavigateReference()
                NavigateReference(children, nextLevel, itemCode, info)
                parent.NavigateReference = children
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stamps two values into the layout of the listed items and, through recursion, their
    ''' descendants. The first is a joined string of the uriDisposed setting and the states of
    ''' rbtExistXdata and CheckBox2; the second is the item's az value.
    ''' </summary>
    Public Sub NavigateReference(ByVal items As List(Of OutlineSettings), ByVal info As LineInfo)
        ' values and codes are created once and reused across items. GetTableLayout reads into
        ' them before the two CommandList writes.
        Dim values As List(Of Object) = MemoryCollection.NavigateReference()
        Dim codes As List(Of Integer) = ComponentFactory.NavigateReference()
        Dim startIndex As Integer = DirectorySet.NavigateReference(64544)
        For index As Integer = startIndex To ActivityQueue.NavigateReference(items) - DirectorySet.NavigateReference(64548) Step DirectorySet.NavigateReference(64588)
            FunctionLayout.GetTableLayout(CType(ConnectionLoader.NavigateReference(items, index).pathPosition, ObjectId), codes, values)
            ' parts interleaves three settings with the same DeviceSite 1142 separator.
            ' DeviceTable.NavigateReference turns the array into the single stored value.
            Dim parts As String() = New String(DirectorySet.NavigateReference(64556) - 1) {}
            parts(DirectorySet.NavigateReference(64560)) = ContextScope.NavigateReference(AddinManager.uriDisposed)
            parts(DirectorySet.NavigateReference(64564)) = DeviceSite.NavigateReference(1142)
            parts(DirectorySet.NavigateReference(64568)) = ServerScope.NavigateReference(ConditionSite.NavigateReference(info.rbtExistXdata))
            parts(DirectorySet.NavigateReference(64572)) = DeviceSite.NavigateReference(1142)
            parts(DirectorySet.NavigateReference(64576)) = ServerScope.NavigateReference(TreeNodeEditor.NavigateReference(info.CheckBox2))
            CommandList.NavigateReference(values, DirectorySet.NavigateReference(64552), DeviceTable.NavigateReference(parts))
            ' The second stored value is read straight from the item. The write that follows uses
            ' the codes just read, so the code order of the layout is kept.
            CommandList.NavigateReference(values, DirectorySet.NavigateReference(64580), ConnectionLoader.NavigateReference(items, index).az)
            FunctionLayout.SetTableLayout(CType(ConnectionLoader.NavigateReference(items, index).pathPosition, ObjectId), codes, values)
            ' Children are handled by recursion with the same info. Unlike the other tree walks,
            ' nothing is assigned back to the parent.
            If ActivityQueue.NavigateReference(ConnectionLoader.NavigateReference(items, index).NavigateReference()) > DirectorySet.NavigateReference(64584) Then
                NavigateReference(ConnectionLoader.NavigateReference(items, index).NavigateReference(), info)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rewrites stored codes on a tree. Stored texts are scanned from the end for three DeviceSite
    ''' texts, and a recombined or shortened text chosen by mode is written back. counter is ByRef
    ''' and grows by a fixed step for items with children at any depth, so the caller sees the
    ''' accumulated value.
    ''' </summary>
    Public Sub NavigateReference(ByRef items As List(Of OutlineSettings), ByRef counter As Long, ByVal mode As Long)
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim index As Long, charIndex As Long
        Dim hasMarker As Boolean, hasSeparator As Boolean
        Dim headText As String
        Dim current As New OutlineSettings
        codes = ComponentFactory.NavigateReference()
        values = MemoryCollection.NavigateReference()
        Dim tailText As String
        Dim separatorText As String = ""
        Dim startIndex As Long = DirectorySet.NavigateReference(64592)
        Dim character As String
        ' For each item, three backward character scans over stored values fill tailText,
        ' separatorText and headText. One slot of values is then rewritten and the layout saved.
        For index = startIndex To ActivityQueue.NavigateReference(items) - DirectorySet.NavigateReference(64596) Step DirectorySet.NavigateReference(64780)
            ' head, tail, separator and both flags are reset for every item.
            headText = ""
            tailText = ""
            separatorText = ""
            ' Both flags start from DirectorySet values. They are set again only when the
            ' corresponding scan finds its DeviceSite text.
            hasMarker = DirectorySet.NavigateReference(64600) <> 0
            hasSeparator = DirectorySet.NavigateReference(64604) <> 0
            current = ConnectionLoader.NavigateReference(items, CInt(index))
            FunctionLayout.GetTableLayout(CType(current.pathPosition, ObjectId), codes, values)
            ' The first scan starts at the last index given by DomainStream minus an offset and
            ' steps toward the start. Each character is combined with tailText through MenuType,
            ' character first. At the DeviceSite 5897 text it keeps that character, sets hasMarker
            ' and stops; with no hit, tailText holds all scanned characters.
            For charIndex = DomainStream.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64608)))) - DirectorySet.NavigateReference(64612) To DirectorySet.NavigateReference(64640) Step DirectorySet.NavigateReference(64636)
                character = TextFileService.NavigateReference(NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64616))), CInt(charIndex), DirectorySet.NavigateReference(64620))
                If EmulatorSite.NavigateReference(character, DeviceSite.NavigateReference(5897), DirectorySet.NavigateReference(64624) <> 0) = DirectorySet.NavigateReference(64628) Then
                    tailText = MenuType.NavigateReference(character, tailText)
                    hasMarker = DirectorySet.NavigateReference(64632) <> 0
                    Exit For
                End If
                tailText = MenuType.NavigateReference(character, tailText)
            Next
            ' The second scan works the same way for the DeviceSite 3101 text, building
            ' separatorText and setting hasSeparator.
            For charIndex = DomainStream.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64644)))) - DirectorySet.NavigateReference(64648) To DirectorySet.NavigateReference(64676) Step DirectorySet.NavigateReference(64672)
                character = TextFileService.NavigateReference(NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64652))), CInt(charIndex), DirectorySet.NavigateReference(64656))
                If EmulatorSite.NavigateReference(character, DeviceSite.NavigateReference(3101), DirectorySet.NavigateReference(64660) <> 0) = DirectorySet.NavigateReference(64664) Then
                    separatorText = MenuType.NavigateReference(character, separatorText)
                    hasSeparator = DirectorySet.NavigateReference(64668) <> 0
                    Exit For
                End If
                separatorText = MenuType.NavigateReference(character, separatorText)
            Next
            ' The third scan only searches for the DeviceSite 3768 text. At the first hit,
            ' headText is taken through ActivatorSerializer with the hit index minus a fixed
            ' offset; with no hit it stays empty.
            For charIndex = DomainStream.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64680)))) - DirectorySet.NavigateReference(64684) To DirectorySet.NavigateReference(64716) Step DirectorySet.NavigateReference(64712)
                character = TextFileService.NavigateReference(NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64688))), CInt(charIndex), DirectorySet.NavigateReference(64692))
                If EmulatorSite.NavigateReference(character, DeviceSite.NavigateReference(3768), DirectorySet.NavigateReference(64696) <> 0) = DirectorySet.NavigateReference(64700) Then
                    headText = ActivatorSerializer.NavigateReference(NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(64704))), CInt(charIndex - DirectorySet.NavigateReference(64708)))
                    Exit For
                End If
            Next
            ' Without a marker, head and tail are joined and stored. With a marker, mode,
            ' hasSeparator and a comparison of headText with an empty string select headText alone
            ' or headText joined with separatorText; any other case stores tailText.
            If Not hasMarker Then
                CommandList.NavigateReference(values, DirectorySet.NavigateReference(64720), MenuType.NavigateReference(headText, tailText))
            ElseIf mode = DirectorySet.NavigateReference(64724) And If(hasSeparator, 1, 0) = DirectorySet.NavigateReference(64728) And If(EmulatorSite.NavigateReference(headText, "", DirectorySet.NavigateReference(64732) <> 0) = DirectorySet.NavigateReference(64736), 1, 0) = DirectorySet.NavigateReference(64740) Then
                CommandList.NavigateReference(values, DirectorySet.NavigateReference(64744), headText)
            ElseIf hasSeparator And mode = DirectorySet.NavigateReference(64748) And If(EmulatorSite.NavigateReference(headText, "", DirectorySet.NavigateReference(64752) <> 0) = DirectorySet.NavigateReference(64756), 1, 0) = DirectorySet.NavigateReference(64760) Then
                CommandList.NavigateReference(values, DirectorySet.NavigateReference(64764), MenuType.NavigateReference(headText, separatorText))
            Else
                CommandList.NavigateReference(values, DirectorySet.NavigateReference(64768), tailText)
            End If
            ' The write uses the codes just read, so only the chosen slot changes in the stored
            ' layout.
            FunctionLayout.SetTableLayout(CType(current.pathPosition, ObjectId), codes, values)
            ' counter is advanced before the recursive call, so the subtree already sees the
            ' increased value. The child list is put back on the parent afterward.
            If ActivityQueue.NavigateReference(current.NavigateReference()) > DirectorySet.NavigateReference(64772) Then
                counter += DirectorySet.NavigateReference(64776)
                Dim parent As OutlineSettings = current
                Dim children As List(Of OutlineSettings) = parent.NavigateReference()
                NavigateReference(children, counter, mode)
                parent.NavigateReference = children
            End If
        Next
    End Sub

    ''' <summary>
    ''' Counts entries in a named group of entities. It picks a group filter text by TypeParcel and
    ''' reads the group's member ids. For members whose stored name matches name under the
    ''' DiskHelper test, it records a ConfigStream, then hands all records to ee's NavigateReference
    ''' for the result.
    ''' </summary>
    Public Function NavigateReference(ByVal name As String, ByVal info As LineInfo) As Long
        Dim ids As List(Of ObjectId)
        Dim filterText As String
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        codes = ComponentFactory.NavigateReference()
        values = MemoryCollection.NavigateReference()
        Dim index As Integer
        Dim points As List(Of ConfigStream)
        Dim total As Long = DirectorySet.NavigateReference(64920)
        Dim entryName As String
        Dim entryNumber As Long
        Dim currentEntity As Entity
        Dim indexArgs As Object() = New Object(DirectorySet.NavigateReference(64924) - 1) {}
        ' The default filter text comes from AddinManager.ep with a one-element index argument.
        ' Each TypeParcel check that holds replaces it, so the last matching check decides.
        indexArgs(DirectorySet.NavigateReference(64928)) = DirectorySet.NavigateReference(64932)
        filterText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, indexArgs, Nothing))
        If PackageAttribute.NavigateReference(info.TypeParcel) = DirectorySet.NavigateReference(64936) Then
            indexArgs = New Object(DirectorySet.NavigateReference(64940) - 1) {}
            indexArgs(DirectorySet.NavigateReference(64944)) = DirectorySet.NavigateReference(64948)
            filterText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, indexArgs, Nothing))
        End If
        If PackageAttribute.NavigateReference(info.TypeParcel) = DirectorySet.NavigateReference(64952) Then
            indexArgs = New Object(DirectorySet.NavigateReference(64956) - 1) {}
            indexArgs(DirectorySet.NavigateReference(64960)) = DirectorySet.NavigateReference(64964)
            filterText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, indexArgs, Nothing))
        End If
        If PackageAttribute.NavigateReference(info.TypeParcel) = DirectorySet.NavigateReference(64968) Then
            indexArgs = New Object(DirectorySet.NavigateReference(64972) - 1) {}
            indexArgs(DirectorySet.NavigateReference(64976)) = DirectorySet.NavigateReference(64980)
            filterText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, indexArgs, Nothing))
        End If
        If PackageAttribute.NavigateReference(info.TypeParcel) = DirectorySet.NavigateReference(64984) Then
            indexArgs = New Object(DirectorySet.NavigateReference(64988) - 1) {}
            indexArgs(DirectorySet.NavigateReference(64992)) = DirectorySet.NavigateReference(64996)
            filterText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, indexArgs, Nothing))
        End If
        ' AddGroup is called with the filter text before GetGroupMembers reads the member ids for
        ' it. The StoreTable list assigned just before is replaced by that result.
        Dim hasFilter As Boolean = WindowFactory.AddGroup(filterText)
        ids = StoreTable.NavigateReference()
        ids = WindowFactory.GetGroupMembers(filterText)
        points = DeviceLoader.NavigateReference()
        index = DirectorySet.NavigateReference(65000)
        doc = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)
        ' One transaction covers the whole scan of the member ids, and each entity is opened
        ' inside it.
        Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            For index = DirectorySet.NavigateReference(65004) To Server.NavigateReference(ids) - DirectorySet.NavigateReference(65008) Step DirectorySet.NavigateReference(65032)
                currentEntity = CType(TreeNodeResolver.NavigateReference(tr, BookmarkEventArgs.NavigateReference(ids, index), DirectorySet.NavigateReference(65012)), Entity)
                FunctionLayout.GetTableLayout(BookmarkEventArgs.NavigateReference(ids, index), codes, values)
                ' Entities whose codes list does not exceed the threshold add nothing. Otherwise
                ' the stored name is read from a fixed value slot.
                If ActivityProvider.NavigateReference(codes) > DirectorySet.NavigateReference(65016) Then
                    entryName = NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(65020)))
                    If DiskHelper.NavigateReference(entryName, name) Then
                        Dim entry As New ConfigStream
                        ' entryNumber is the ee result for the stored name and name, minus a fixed
                        ' offset. Its text goes into the entry's j field, and g gets a constant.
                        entryNumber = AddinManager.ee.NavigateReference(entryName, name) - DirectorySet.NavigateReference(65024)
                        entry.j = DirectoryService.NavigateReference(entryNumber)
                        entry.g = DirectorySet.NavigateReference(65028)
                        Connection.NavigateReference(points, entry)
                    End If
                End If
            Next
            ResourceEventArgs.NavigateReference(tr)
        End Using
        ' The result is whatever ee's NavigateReference returns for the collected entries and the
        ' fixed options passed with them.
        total = AddinManager.ee.NavigateReference(points, DirectorySet.NavigateReference(65036), DirectorySet.NavigateReference(65040) <> 0, DirectorySet.NavigateReference(65044), DirectorySet.NavigateReference(65048) <> 0)
        Return total
    End Function

    ''' <summary>
    ''' Performs the same group scan as the name-based NavigateReference. entryNumber comes here
    ''' from ee's CloseToolbox instead of ee's NavigateReference, and the level loop calls this
    ''' function to number items under a joined name.
    ''' </summary>
    Public Function CloseToolbox(ByVal name As String, ByVal info As LineInfo) As Long
        Dim ids As List(Of ObjectId)
        Dim filterText As String
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        codes = ComponentFactory.NavigateReference()
        values = MemoryCollection.NavigateReference()
        Dim index As Integer
        Dim points As List(Of ConfigStream)
        Dim total As Long = DirectorySet.NavigateReference(65060)
        Dim entryName As String
        Dim entryNumber As Long
        Dim currentEntity As Entity
        Dim indexArgs As Object() = New Object(DirectorySet.NavigateReference(65064) - 1) {}
        indexArgs(DirectorySet.NavigateReference(65068)) = DirectorySet.NavigateReference(65072)
        filterText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, indexArgs, Nothing))
        If PackageAttribute.NavigateReference(info.TypeParcel) = DirectorySet.NavigateReference(65076) Then
            indexArgs = New Object(DirectorySet.NavigateReference(65080) - 1) {}
            indexArgs(DirectorySet.NavigateReference(65084)) = DirectorySet.NavigateReference(65088)
            filterText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, indexArgs, Nothing))
        End If
        If PackageAttribute.NavigateReference(info.TypeParcel) = DirectorySet.NavigateReference(65092) Then
            indexArgs = New Object(DirectorySet.NavigateReference(65096) - 1) {}
            indexArgs(DirectorySet.NavigateReference(65100)) = DirectorySet.NavigateReference(65104)
            filterText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, indexArgs, Nothing))
        End If
        If PackageAttribute.NavigateReference(info.TypeParcel) = DirectorySet.NavigateReference(65108) Then
            indexArgs = New Object(DirectorySet.NavigateReference(65112) - 1) {}
            indexArgs(DirectorySet.NavigateReference(65116)) = DirectorySet.NavigateReference(65120)
            filterText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, indexArgs, Nothing))
        End If
        If PackageAttribute.NavigateReference(info.TypeParcel) = DirectorySet.NavigateReference(65124) Then
            indexArgs = New Object(DirectorySet.NavigateReference(65128) - 1) {}
            indexArgs(DirectorySet.NavigateReference(65132)) = DirectorySet.NavigateReference(65136)
            filterText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, indexArgs, Nothing))
        End If
        ' The filter text selects the group through AddGroup and then GetGroupMembers, the same
        ' sequence the sibling function uses.
        Dim hasFilter As Boolean = WindowFactory.AddGroup(filterText)
        ids = StoreTable.NavigateReference()
        ids = WindowFactory.GetGroupMembers(filterText)
        points = DeviceLoader.NavigateReference()
        doc = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)
        Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            For index = DirectorySet.NavigateReference(65140) To Server.NavigateReference(ids) - DirectorySet.NavigateReference(65144) Step DirectorySet.NavigateReference(65168)
                currentEntity = CType(TreeNodeResolver.NavigateReference(tr, BookmarkEventArgs.NavigateReference(ids, index), DirectorySet.NavigateReference(65148)), Entity)
                FunctionLayout.GetTableLayout(BookmarkEventArgs.NavigateReference(ids, index), codes, values)
                If ActivityProvider.NavigateReference(codes) > DirectorySet.NavigateReference(65152) Then
                    entryName = NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(65156)))
                    If DiskHelper.NavigateReference(entryName, name) Then
                        Dim entry As New ConfigStream
                        ' Apart from this helper, each entry is built as in the sibling: j from
                        ' the number's text and g from a constant.
                        entryNumber = AddinManager.ee.CloseToolbox(entryName, name) - DirectorySet.NavigateReference(65160)
                        entry.j = DirectoryService.NavigateReference(entryNumber)
                        entry.g = DirectorySet.NavigateReference(65164)
                        Connection.NavigateReference(points, entry)
                    End If
                End If
            Next
            ResourceEventArgs.NavigateReference(tr)
        End Using
        total = AddinManager.ee.NavigateReference(points, DirectorySet.NavigateReference(65172), DirectorySet.NavigateReference(65176) <> 0, DirectorySet.NavigateReference(65180), DirectorySet.NavigateReference(65184) <> 0)
        Return total
    End Function

    ''' <summary>
    ''' Sums lengths over the listed items without descending into children. Circles add through
    ''' PcitureList; polylines add through ee over the buffer holding the current item, and only
    ''' when IconEditor accepts them. Other entity types add nothing.
    ''' </summary>
    Public Function NavigateReference(ByVal items As List(Of OutlineSettings)) As Double
        Dim result As Double, total As Double
        ' buffer gives the current item an array form. It is overwritten on each pass before the
        ' entity is opened.
        Dim buffer As OutlineSettings() = New OutlineSettings(DirectorySet.NavigateReference(65568) - 1) {}
        buffer(DirectorySet.NavigateReference(65572)) = New OutlineSettings
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)
        Dim currentEntity As Entity
        Dim circleEntity As Circle
        Dim polylineEntity As Polyline
        Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            For index As Long = DirectorySet.NavigateReference(65576) To ActivityQueue.NavigateReference(items) - DirectorySet.NavigateReference(65580) Step DirectorySet.NavigateReference(65596)
                buffer(DirectorySet.NavigateReference(65584)) = ConnectionLoader.NavigateReference(items, CInt(index))
                currentEntity = CType(TreeNodeResolver.NavigateReference(tr, CType(buffer(DirectorySet.NavigateReference(65588)).pathPosition, ObjectId), DirectorySet.NavigateReference(65592)), Entity)
                If TypeOf currentEntity Is Circle Then
                    circleEntity = CType(currentEntity, Circle)
                    total += PcitureList.NavigateReference(circleEntity)
                ElseIf TypeOf currentEntity Is Polyline Then
                    polylineEntity = CType(currentEntity, Polyline)
                    If IconEditor.NavigateReference(polylineEntity) Then
                        total += AddinManager.ee.NavigateReference(buffer)
                    End If
                End If
            Next
            ' The total is copied out before the transaction-closing call and returned after the
            ' Using block has disposed the transaction.
            result = total
            ResourceEventArgs.NavigateReference(tr)
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Sums areas for the listed items and, through recursion, all their descendants. Circles and
    ''' polylines are read through late binding: a two-call path when DriveLayout reports the
    ''' matching version, a single member read otherwise. Other entity types contribute only their
    ''' children's sums.
    ''' </summary>
    Public Function CloseToolbox(ByVal items As List(Of OutlineSettings)) As Double
        Dim result As Double, total As Double
        Dim buffer As OutlineSettings() = New OutlineSettings(DirectorySet.NavigateReference(65600) - 1) {}
        buffer(DirectorySet.NavigateReference(65604)) = New OutlineSettings
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)
        Dim currentEntity As Entity
        Dim circleObject, polylineObject As Object
        Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            For index As Long = DirectorySet.NavigateReference(65608) To ActivityQueue.NavigateReference(items) - DirectorySet.NavigateReference(65612) Step DirectorySet.NavigateReference(65872)
                buffer(DirectorySet.NavigateReference(65616)) = ConnectionLoader.NavigateReference(items, CInt(index))
                currentEntity = CType(TreeNodeResolver.NavigateReference(tr, CType(buffer(DirectorySet.NavigateReference(65620)).pathPosition, ObjectId), DirectorySet.NavigateReference(65624)), Entity)
                If TypeOf currentEntity Is Circle Then
                    circleObject = currentEntity
                    ' On the version path for circles, two by-reference late-bound calls of member
                    ' 9847 run, the first fed from member 9892 and the second from 9909, with
                    ' copy-back into those members when flagged. Their results are combined with
                    ' the running total.
                    If DriveLayout.VersionMajor = DirectorySet.zv(65628) And DriveLayout.VersionMinor = DirectorySet.zv(65636) Then
                        Dim previousTotal As Object = total
                        Dim firstTarget As Object = circleObject
                        Dim firstName As String = DeviceSite.NavigateReference(9847)
                        Dim firstArgs As Object() = New Object(DirectorySet.NavigateReference(65644) - 1) {}
                        Dim firstOwner As Object = circleObject
                        firstArgs(DirectorySet.NavigateReference(65648)) = ProcessOptions.NavigateReference(ImageSet.NavigateReference(firstOwner, Nothing, DeviceSite.NavigateReference(9892), New Object(DirectorySet.NavigateReference(65652) - 1) {}, Nothing, Nothing, Nothing))
                        Dim firstCopyBack As Boolean() = New Boolean(DirectorySet.NavigateReference(65656) - 1) {}
                        firstCopyBack(DirectorySet.NavigateReference(65660)) = DirectorySet.NavigateReference(65664) <> 0
                        Dim firstValue As Object = ImageSet.NavigateReference(firstTarget, Nothing, firstName, firstArgs, Nothing, Nothing, firstCopyBack)
                        If firstCopyBack(DirectorySet.NavigateReference(65668)) Then
                            Dim firstSetName As String = DeviceSite.NavigateReference(9892)
                            Dim firstSetArgs As Object() = New Object(DirectorySet.NavigateReference(65672) - 1) {}
                            firstSetArgs(DirectorySet.NavigateReference(65676)) = ProcessOptions.NavigateReference(firstArgs(DirectorySet.NavigateReference(65680)))
                            PageSettings.NavigateReference(firstOwner, Nothing, firstSetName, firstSetArgs, Nothing, Nothing, DirectorySet.NavigateReference(65684) <> 0, DirectorySet.NavigateReference(65688) <> 0)
                        End If
                        Dim sumValue As Object = RegistryEventArgs.NavigateReference(previousTotal, firstValue)
                        Dim secondTarget As Object = circleObject
                        Dim secondName As String = DeviceSite.NavigateReference(9847)
                        Dim secondArgs As Object() = New Object(DirectorySet.NavigateReference(65692) - 1) {}
                        Dim secondOwner As Object = circleObject
                        secondArgs(DirectorySet.NavigateReference(65696)) = ProcessOptions.NavigateReference(ImageSet.NavigateReference(secondOwner, Nothing, DeviceSite.NavigateReference(9909), New Object(DirectorySet.NavigateReference(65700) - 1) {}, Nothing, Nothing, Nothing))
                        Dim secondCopyBack As Boolean() = New Boolean(DirectorySet.NavigateReference(65704) - 1) {}
                        secondCopyBack(DirectorySet.NavigateReference(65708)) = DirectorySet.NavigateReference(65712) <> 0
                        Dim secondValue As Object = ImageSet.NavigateReference(secondTarget, Nothing, secondName, secondArgs, Nothing, Nothing, secondCopyBack)
                        If secondCopyBack(DirectorySet.NavigateReference(65716)) Then
                            Dim secondSetName As String = DeviceSite.NavigateReference(9909)
                            Dim secondSetArgs As Object() = New Object(DirectorySet.NavigateReference(65720) - 1) {}
                            secondSetArgs(DirectorySet.NavigateReference(65724)) = ProcessOptions.NavigateReference(secondArgs(DirectorySet.NavigateReference(65728)))
                            PageSettings.NavigateReference(secondOwner, Nothing, secondSetName, secondSetArgs, Nothing, Nothing, DirectorySet.NavigateReference(65732) <> 0, DirectorySet.NavigateReference(65736) <> 0)
                        End If
                        total = ContextHelper.NavigateReference(TreeNodeCollection.NavigateReference(sumValue, secondValue))
                    Else
                        ' Without the version match, the circle's 9930 member is read and combined
                        ' with the total through RegistryEventArgs.
                        total = ContextHelper.NavigateReference(RegistryEventArgs.NavigateReference(total, ImageSet.NavigateReference(circleObject, Nothing, DeviceSite.NavigateReference(9930), New Object(DirectorySet.NavigateReference(65740) - 1) {}, Nothing, Nothing, Nothing)))
                    End If
                ElseIf TypeOf currentEntity Is Polyline Then
                    polylineObject = currentEntity
                    ' Polylines follow the same two-call pattern under the version check. Here the
                    ' two late-bound results are combined with each other first and only then with
                    ' the running total.
                    If DriveLayout.VersionMajor = DirectorySet.zv(65744) And DriveLayout.VersionMinor = DirectorySet.zv(65752) Then
                        Dim firstTarget As Object = polylineObject
                        Dim firstName As String = DeviceSite.NavigateReference(9847)
                        Dim firstArgs As Object() = New Object(DirectorySet.NavigateReference(65760) - 1) {}
                        Dim firstOwner As Object = polylineObject
                        firstArgs(DirectorySet.NavigateReference(65764)) = ProcessOptions.NavigateReference(ImageSet.NavigateReference(firstOwner, Nothing, DeviceSite.NavigateReference(9892), New Object(DirectorySet.NavigateReference(65768) - 1) {}, Nothing, Nothing, Nothing))
                        Dim firstCopyBack As Boolean() = New Boolean(DirectorySet.NavigateReference(65772) - 1) {}
                        firstCopyBack(DirectorySet.NavigateReference(65776)) = DirectorySet.NavigateReference(65780) <> 0
                        Dim firstValue As Object = ImageSet.NavigateReference(firstTarget, Nothing, firstName, firstArgs, Nothing, Nothing, firstCopyBack)
                        If firstCopyBack(DirectorySet.NavigateReference(65784)) Then
                            Dim firstSetName As String = DeviceSite.NavigateReference(9892)
                            Dim firstSetArgs As Object() = New Object(DirectorySet.NavigateReference(65788) - 1) {}
                            firstSetArgs(DirectorySet.NavigateReference(65792)) = ProcessOptions.NavigateReference(firstArgs(DirectorySet.NavigateReference(65796)))
                            PageSettings.NavigateReference(firstOwner, Nothing, firstSetName, firstSetArgs, Nothing, Nothing, DirectorySet.NavigateReference(65800) <> 0, DirectorySet.NavigateReference(65804) <> 0)
                        End If
                        Dim secondTarget As Object = polylineObject
                        Dim secondName As String = DeviceSite.NavigateReference(9847)
                        Dim secondArgs As Object() = New Object(DirectorySet.NavigateReference(65808) - 1) {}
                        Dim secondOwner As Object = polylineObject
                        secondArgs(DirectorySet.NavigateReference(65812)) = ProcessOptions.NavigateReference(ImageSet.NavigateReference(secondOwner, Nothing, DeviceSite.NavigateReference(9909), New Object(DirectorySet.NavigateReference(65816) - 1) {}, Nothing, Nothing, Nothing))
                        Dim secondCopyBack As Boolean() = New Boolean(DirectorySet.NavigateReference(65820) - 1) {}
                        secondCopyBack(DirectorySet.NavigateReference(65824)) = DirectorySet.NavigateReference(65828) <> 0
                        Dim secondValue As Object = ImageSet.NavigateReference(secondTarget, Nothing, secondName, secondArgs, Nothing, Nothing, secondCopyBack)
                        If secondCopyBack(DirectorySet.NavigateReference(65832)) Then
                            Dim secondSetName As String = DeviceSite.NavigateReference(9909)
                            Dim secondSetArgs As Object() = New Object(DirectorySet.NavigateReference(65836) - 1) {}
                            secondSetArgs(DirectorySet.NavigateReference(65840)) = ProcessOptions.NavigateReference(secondArgs(DirectorySet.NavigateReference(65844)))
                            PageSettings.NavigateReference(secondOwner, Nothing, secondSetName, secondSetArgs, Nothing, Nothing, DirectorySet.NavigateReference(65848) <> 0, DirectorySet.NavigateReference(65852) <> 0)
                        End If
                        total = ContextHelper.NavigateReference(RegistryEventArgs.NavigateReference(total, TreeNodeCollection.NavigateReference(firstValue, secondValue)))
                    Else
                        ' Otherwise the polyline's DeviceSite 1145 member is read and combined
                        ' with the total.
                        total = ContextHelper.NavigateReference(RegistryEventArgs.NavigateReference(total, ImageSet.NavigateReference(polylineObject, Nothing, DeviceSite.NavigateReference(1145), New Object(DirectorySet.NavigateReference(65856) - 1) {}, Nothing, Nothing, Nothing)))
                    End If
                End If
                ' Children of the current item are summed by a nested call. That call opens its
                ' own transaction while this one is still open.
                If ActivityQueue.NavigateReference(buffer(DirectorySet.NavigateReference(65860)).NavigateReference()) > DirectorySet.NavigateReference(65864) Then
                    total += CloseToolbox(buffer(DirectorySet.NavigateReference(65868)).NavigateReference())
                End If
            Next
            result = total
            ResourceEventArgs.NavigateReference(tr)
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Gathers vertex points from the listed entities into collected, skipping points that match
    ''' one already there within the tolerance test, and counts additions in addedCount. Each
    ''' entity's point list is first reordered around the point nearest one of its coordinates, in a
    ''' direction chosen by a slope test. A DiskFactory progress display titled by DeviceSite 9006
    ''' runs throughout and is checked for an early stop.
    ''' </summary>
    Public Sub NavigateReference(ByRef ids As List(Of ObjectId), ByRef collected As List(Of ConfigStream), ByRef addedCount As Long)
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Teigha.DatabaseServices.Database
        Dim tolerance As Double
        Dim doc As Document
        Dim x0 As Double, xPrev As Double, xNext As Double, y0 As Double, yPrev As Double, yNext As Double
        Dim index As Integer
        Dim isNew As Boolean
        Dim yAtX As Double
        Dim pointIndex As Integer, nearest As Integer, existingIndex As Integer
        Dim xAt As Double
        Dim title As String
        Dim lastIndex As Integer
        Dim points As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        Dim reverse As Boolean
        Dim minPoint As Double() = New Double(DirectorySet.NavigateReference(65876) - 1) {}
        codes = ComponentFactory.NavigateReference()
        values = MemoryCollection.NavigateReference()
        title = DeviceSite.NavigateReference(9006)
        ' The ez check runs before any work. When it holds, the sub returns with collected and
        ' addedCount untouched.
        If EmulatorType.NavigateReference(DiskFactory.ez, DirectorySet.NavigateReference(65880) <> 0, DirectorySet.NavigateReference(65884) <> 0) Then
            Exit Sub
        End If
        ' The progress display is set up with the number of ids minus an offset as its range.
        DiskFactory.NavigateReference(title, DirectorySet.NavigateReference(65888), CLng(Server.NavigateReference(ids) - DirectorySet.NavigateReference(65892)))
        doc = FileService.NavigateReference(MenuInfo.NavigateReference())
        db = ToolboxQueue.NavigateReference(doc)
        Dim currentEntity As Entity
        Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            For index = DirectorySet.NavigateReference(65896) To Server.NavigateReference(ids) - DirectorySet.NavigateReference(65900) Step DirectorySet.NavigateReference(66112)
                ' points is replaced for each entity by the list DatabaseStack returns for that
                ' id.
                points = DatabaseStack.NavigateReference(BookmarkEventArgs.NavigateReference(ids, index), "", DirectorySet.NavigateReference(65904) <> 0, DirectorySet.NavigateReference(65908))
                currentEntity = CType(TreeNodeResolver.NavigateReference(tr, BookmarkEventArgs.NavigateReference(ids, index), DirectorySet.NavigateReference(65912)), Entity)
                ' Two coordinates of the entity, obtained through ConfigOptions and then the
                ' ToolboxInvoker/ControlHelper and PluginToken/ImageScope chains, go into
                ' minPoint. One of them is used to locate nearest.
                minPoint(DirectorySet.NavigateReference(65916)) = ControlHelper.NavigateReference(ToolboxInvoker.NavigateReference(ConfigOptions.NavigateReference(currentEntity)))
                minPoint(DirectorySet.NavigateReference(65920)) = ImageScope.NavigateReference(PluginToken.NavigateReference(ConfigOptions.NavigateReference(currentEntity)))
                ' lastIndex is the point count minus an offset. nearest is the position
                ' StubSerializer finds for the chosen minPoint coordinate within that range.
                lastIndex = PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(65924)
                nearest = StubSerializer.NavigateReference(points, lastIndex, minPoint(DirectorySet.NavigateReference(65928)))
                ' The pathPosition and uriCache fields of a ConfigStream serve as the x and y of a
                ' point throughout this sub.
                x0 = BuilderCollection.NavigateReference(points, nearest).pathPosition
                y0 = BuilderCollection.NavigateReference(points, nearest).uriCache
                reverse = DirectorySet.NavigateReference(65932) <> 0
                ' Inside the range, the neighbours are the adjacent points. When nearest equals
                ' the fixed start value, the previous neighbour comes from near lastIndex. When it
                ' sits just before lastIndex, the next neighbour comes from a fixed index, so the
                ' list is treated as wrapping around.
                If If(nearest - DirectorySet.NavigateReference(65936) < DirectorySet.NavigateReference(65940), 1, 0) = DirectorySet.NavigateReference(65944) And nearest + DirectorySet.NavigateReference(65948) < lastIndex Then
                    yNext = BuilderCollection.NavigateReference(points, nearest + DirectorySet.NavigateReference(65952)).uriCache
                    yPrev = BuilderCollection.NavigateReference(points, nearest - DirectorySet.NavigateReference(65956)).uriCache
                    xNext = BuilderCollection.NavigateReference(points, nearest + DirectorySet.NavigateReference(65960)).pathPosition
                    xPrev = BuilderCollection.NavigateReference(points, nearest - DirectorySet.NavigateReference(65964)).pathPosition
                ElseIf nearest = DirectorySet.NavigateReference(65968) Then
                    yNext = BuilderCollection.NavigateReference(points, nearest + DirectorySet.NavigateReference(65972)).uriCache
                    yPrev = BuilderCollection.NavigateReference(points, lastIndex - DirectorySet.NavigateReference(65976)).uriCache
                    xNext = BuilderCollection.NavigateReference(points, nearest + DirectorySet.NavigateReference(65980)).pathPosition
                    xPrev = BuilderCollection.NavigateReference(points, lastIndex - DirectorySet.NavigateReference(65984)).pathPosition
                ElseIf nearest = lastIndex - DirectorySet.NavigateReference(65988) Then
                    yNext = BuilderCollection.NavigateReference(points, DirectorySet.NavigateReference(65992)).uriCache
                    yPrev = BuilderCollection.NavigateReference(points, nearest - DirectorySet.NavigateReference(65996)).uriCache
                    xNext = BuilderCollection.NavigateReference(points, DirectorySet.NavigateReference(66000)).pathPosition
                    xPrev = BuilderCollection.NavigateReference(points, nearest - DirectorySet.NavigateReference(66004)).pathPosition
                End If
                ' Slope test: the line from the nearest point to the neighbour with the larger x
                ' is evaluated at the other neighbour's x. Example: nearest (0,0), previous (1,0),
                ' next (2,2) gives xAt=1 and yAtX=0+(1-0)/(2-0)*(2-0)=1, and 1 > 0 sets reverse.
                ' When both neighbours share an x, the larger y decides.
                If xPrev < xNext Then
                    xAt = xPrev
                    yAtX = y0 + (xAt - x0) / (xNext - x0) * (yNext - y0)
                    If yAtX > yPrev Then
                        reverse = DirectorySet.NavigateReference(66008) <> 0
                    End If
                ElseIf xPrev > xNext Then
                    xAt = xNext
                    ' In the mirrored case, the line to the previous point is evaluated at the
                    ' next point's x, and reverse is set when the next point lies above it.
                    yAtX = y0 + (xAt - x0) / (xPrev - x0) * (yPrev - y0)
                    If yNext > yAtX Then
                        reverse = DirectorySet.NavigateReference(66012) <> 0
                    End If
                ElseIf yNext > yPrev Then
                    reverse = DirectorySet.NavigateReference(66016) <> 0
                End If
                ' With reverse set, StubSerializer rearranges the list from nearest when nearest
                ' exceeds the threshold. Otherwise StubSerializer.CloseToolbox shifts it by the
                ' distance from nearest to the end, and ActivatorDesigner then processes the list.
                ' The dedupe below sees the points in this new order.
                If reverse Then
                    If nearest > DirectorySet.NavigateReference(66020) Then
                        StubSerializer.NavigateReference(points, lastIndex, nearest)
                    End If
                Else
                    If nearest < lastIndex - DirectorySet.NavigateReference(66024) Then
                        StubSerializer.CloseToolbox(points, lastIndex, lastIndex - DirectorySet.NavigateReference(66028) - nearest)
                    End If
                    ActivatorDesigner.NavigateReference(points)
                End If
                ' tolerance is reloaded for each entity from DirectorySet.zv.
                tolerance = DirectorySet.zv(66032)
                ' When collected holds the tested count, it is seeded with one point of the
                ' current list, and addedCount is set to a fixed value rather than increased.
                If PluginProvider.NavigateReference(collected) = DirectorySet.NavigateReference(66040) Then
                    Connection.NavigateReference(collected, BuilderCollection.NavigateReference(points, DirectorySet.NavigateReference(66044)))
                    addedCount = DirectorySet.NavigateReference(66048)
                End If
                ' A point is added only if the search finds no collected point whose x and y
                ' differences, each taken through PathOptions, satisfy the tolerance test; the
                ' search stops at the first such match. collected grows inside this loop, so
                ' repeats within one entity's list are also caught.
                For pointIndex = DirectorySet.NavigateReference(66052) To PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(66056) Step DirectorySet.NavigateReference(66092)
                    isNew = DirectorySet.NavigateReference(66060) <> 0
                    For existingIndex = DirectorySet.NavigateReference(66064) To PluginProvider.NavigateReference(collected) - DirectorySet.NavigateReference(66068) Step DirectorySet.NavigateReference(66084)
                        If If(Not (PathOptions.NavigateReference(BuilderCollection.NavigateReference(points, pointIndex).pathPosition - BuilderCollection.NavigateReference(collected, existingIndex).pathPosition) <= tolerance), 1, 0) = DirectorySet.NavigateReference(66072) And If(Not (PathOptions.NavigateReference(BuilderCollection.NavigateReference(points, pointIndex).uriCache - BuilderCollection.NavigateReference(collected, existingIndex).uriCache) <= tolerance), 1, 0) = DirectorySet.NavigateReference(66076) Then
                            isNew = DirectorySet.NavigateReference(66080) <> 0
                            Exit For
                        End If
                    Next
                    If isNew Then
                        ' Only the two coordinates are copied into a new ConfigStream, so the
                        ' stored point does not share an object with the entity's list.
                        Dim newPoint As New ConfigStream
                        newPoint.pathPosition = BuilderCollection.NavigateReference(points, pointIndex).pathPosition
                        newPoint.uriCache = BuilderCollection.NavigateReference(points, pointIndex).uriCache
                        ' addedCount grows only for points appended here, on top of the value set
                        ' when the list was seeded.
                        addedCount += DirectorySet.NavigateReference(66088)
                        Connection.NavigateReference(collected, newPoint)
                    End If
                Next
                ' Progress advances with the entity index. An early stop returns from inside the
                ' Using block, so the ResourceEventArgs call and the closing DiskFactory call are
                ' not reached, while points already added stay in collected.
                DiskFactory.NavigateReference(title, DirectorySet.NavigateReference(66096), CLng(Server.NavigateReference(ids) - DirectorySet.NavigateReference(66100)), CLng(index))
                If EmulatorType.NavigateReference(DiskFactory.ez, DirectorySet.NavigateReference(66104) <> 0, DirectorySet.NavigateReference(66108) <> 0) Then
                    Exit Sub
                End If
            Next
            ResourceEventArgs.NavigateReference(tr)
        End Using
        ' The argument-less DiskFactory call runs only on the normal path, after the transaction
        ' block, and closes out the progress display opened at the start.
        DiskFactory.NavigateReference()
    End Sub
End Module
