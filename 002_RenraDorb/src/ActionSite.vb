' Reads attribute records from drawing entities, identified by ObjectId, and uses them to order
' entity lists, collect distinct coordinate pairs and build ActivityDesigner rows. Each method
' starts the same way: FunctionLayout.GetTableLayout fills an index list and a value list for one
' entity, and the method then reads that value list by fixed positions taken from DirectorySet.
' Some methods share a helper. MatchBlockReferenceMssg passes one of its groups to
' SortByPathLength, and both ActionSubstrigCch overloads use the private split test IsSinglePart.
' The row builders (both ActionSubstrigCch overloads and AddPlinescc) follow one pattern per
' entity: get fresh lists, read the record, add each substitute entry once, then attach three text
' columns before adding the row.
Imports Teigha.DatabaseServices

Module ActionSite
    ''' <summary>
    ''' Writes one row of text into dObjHash for the entity ObjArr. GetTableLayout fills
    ''' intDataIndex and vDataArr. A value computed from intDataIndex then decides between two
    ''' actions: copy fourteen record fields into fixed columns, or write empty text across a range
    ''' of columns. Jdx is passed by reference to every BookmarkSite write, so it selects the row
    ''' that all of them address.
    ''' </summary>
    Private Sub EndAnalysisFunction(ByVal ObjArr As [ObjectId], ByRef dObjHash(,) As String, ByRef Jdx As Integer)
        Dim vDataArr As List(Of Object)
        Dim intDataIndex As List(Of Integer) = ComponentFactory.NavigateReference()
        vDataArr = MemoryCollection.NavigateReference()
        Dim vResult As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), ObjArr, intDataIndex, vDataArr)
        ' mm is ActivityProvider's result on the index list minus a DirectorySet constant. Only
        ' the single value tested by the first Case selects the fourteen-field copy. Every other
        ' value falls to Case Else.
        Dim mm As Integer = ActivityProvider.NavigateReference(intDataIndex) - DirectorySet.NavigateReference(83092)
        Select Case mm
            Case DirectorySet.NavigateReference(83096)
                ' Each call pairs a target column constant with the vDataArr element at a matching
                ' position, converted to text by NodeConverter. Both constants move forward
                ' together down the fourteen calls. Adding or removing a field therefore means
                ' shifting both keys on every following line.
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83100), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83104))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83108), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83112))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83116), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83120))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83124), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83128))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83132), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83136))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83140), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83144))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83148), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83152))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83156), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83160))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83164), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83168))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83172), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83176))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83180), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83184))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83188), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83192))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83196), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83200))))
                BookmarkSite.NavigateReference(dObjHash, DirectorySet.NavigateReference(83204), Jdx, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83208))))
            Case Else
                ' The fallback writes empty text to every column m in the range given by the
                ' DirectorySet bounds. The row for Jdx therefore ends up filled with blanks rather
                ' than keeping whatever dObjHash held before.
                For m As Integer = DirectorySet.NavigateReference(83212) To DirectorySet.NavigateReference(83220) Step DirectorySet.NavigateReference(83216)
                    BookmarkSite.NavigateReference(dObjHash, m, Jdx, "")
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds lstHandle and returns it. Each entity either gets a text sort key and goes into
    ''' lstHandleFind, or goes into lstHandleNotTodo. The found group is ordered by its keys and the
    ''' other group by SortByPathLength. The two groups are then fed back into lstHandle, not-to-do
    ''' handles first.
    ''' </summary>
    Friend Function MatchBlockReferenceMssg(ByRef lstHandle As List(Of [ObjectId])) As List(Of [ObjectId])
        Dim vDataArr As List(Of Object)
        Dim intIndex As List(Of Integer) = ComponentFactory.NavigateReference()
        vDataArr = MemoryCollection.NavigateReference()
        Dim lstSortName As List(Of String)
        Dim lstHandleNotTodo As List(Of [ObjectId])
        ' lstHandleFind and lstSortName grow together, one key per found handle. The count
        ' comparison before Array.Sort depends on this pairing.
        Dim lstHandleFind As List(Of [ObjectId]) = StoreTable.NavigateReference()
        lstHandleNotTodo = StoreTable.NavigateReference()
        lstSortName = Config.NavigateReference()
        Dim sLayer As String
        Dim intNotFind As Integer
        Dim strCurrAcrdbLayer As String '图层名
        Dim sLayerName() As String
        Dim intFind As Integer
        Dim Key As String()
        Dim Data As [ObjectId]()

        ' Visits every handle by index. Each pass fills intIndex and vDataArr for that entity
        ' before any field is read.
        For i As Integer = DirectorySet.NavigateReference(83224) To Server.NavigateReference(lstHandle) - DirectorySet.NavigateReference(83228) Step DirectorySet.NavigateReference(83296)
            Dim vResout As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), BookmarkEventArgs.NavigateReference(lstHandle, i), intIndex, vDataArr)
            Dim strLayer As String = SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83232)))
            ' A one-element separator array built from a DeviceSite string. The split options come
            ' from a DirectorySet constant cast to StringSplitOptions. Later code reads pieces of
            ' sLayerName at fixed positions, so the split must produce enough pieces for those
            ' positions to exist.
            Dim strSeparator As String() = New String(DirectorySet.NavigateReference(83236) - 1) {}
            strSeparator(DirectorySet.NavigateReference(83240)) = DeviceSite.NavigateReference(1142)
            sLayerName = DiskInvoker.NavigateReference(strLayer, strSeparator, CType(DirectorySet.NavigateReference(83244), StringSplitOptions))
            sLayer = RegistryContext.CloseToolbox(NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83248))))
            ' One character accepted by PartitionEditor is enough to blank the whole of sLayer.
            ' That blank value then decides which group the handle joins below.
            For Each ch As Char In sLayer
                If PartitionEditor.NavigateReference(ch) Then
                    sLayer = ""
                    Exit For
                End If
            Next
            ' Reset for each entity so that a key cannot carry the previous handle's text when
            ' neither branch below produces one.
            strCurrAcrdbLayer = ""
            ' One piece of the split name is converted to a number. If it differs from the
            ' DirectorySet sentinel, that number is used; otherwise a second piece supplies it.
            ' Either number then goes through ViewFactory and OutlineManager with a count and a
            ' character from DirectorySet. Array.Sort later compares the keys as strings, so the
            ' exact text produced here decides the order.
            intNotFind = XmlFileSettings.NavigateReference(sLayerName(DirectorySet.NavigateReference(83260)))
            If intNotFind <> DirectorySet.NavigateReference(83264) Then
                strCurrAcrdbLayer = OutlineManager.NavigateReference(ViewFactory.NavigateReference(intNotFind), DirectorySet.NavigateReference(83268), ChrW(DirectorySet.NavigateReference(83272)))
            Else
                intFind = XmlFileSettings.NavigateReference(sLayerName(DirectorySet.NavigateReference(83276)))
                strCurrAcrdbLayer = OutlineManager.NavigateReference(ViewFactory.NavigateReference(intFind), DirectorySet.NavigateReference(83280), ChrW(DirectorySet.NavigateReference(83284)))
            End If
            ' Compares sLayer with the empty string. Depending on the result, the handle gets a
            ' key (sLayer, the DeviceSite separator and strCurrAcrdbLayer joined by StoreSet) and
            ' joins lstHandleFind, or joins lstHandleNotTodo without a key.
            If EmulatorSite.NavigateReference(sLayer, "", DirectorySet.NavigateReference(83288) <> 0) <> DirectorySet.NavigateReference(83292) Then
                ImageOptions.NavigateReference(lstSortName, StoreSet.NavigateReference(sLayer, DeviceSite.NavigateReference(1142), strCurrAcrdbLayer))
                DatabaseResolver.NavigateReference(lstHandleFind, BookmarkEventArgs.NavigateReference(lstHandle, i))
            Else
                DatabaseResolver.NavigateReference(lstHandleNotTodo, BookmarkEventArgs.NavigateReference(lstHandle, i))
            End If
        Next i

        ' The keyed sort runs only when lstSortName and lstHandleFind have the same count. If the
        ' counts differ, lstHandleFind keeps the order in which handles were visited.
        If MenuItemInvoker.NavigateReference(lstSortName) = Server.NavigateReference(lstHandleFind) Then
            Key = ReferenceSite.NavigateReference(lstSortName)
            Data = ProjectFactory.NavigateReference(lstHandleFind)
            ' Array.Sort with keys and items applies the same moves to Data as to Key, so each
            ' handle stays with its key. For example, if the first handle's key sorts after the
            ' second's, the two handles trade places. Equal keys have no guaranteed relative
            ' order, because Array.Sort is not stable.
            Array.Sort(Key, Data)
            lstHandleFind = System.Linq.Enumerable.ToList(Data)
        End If
        ' Handles without a usable key are ordered by the numeric keys computed in
        ' SortByPathLength.
        lstHandleNotTodo = SortByPathLength(lstHandleNotTodo)
        ' lstHandle is passed to a reset call and then receives lstHandleNotTodo followed by
        ' lstHandleFind. Swapping the two ActivatorConverter calls would change which group comes
        ' first in the returned list, which is also the caller's ByRef list.
        ClientEventArgs.NavigateReference(lstHandle)
        ActivatorConverter.NavigateReference(lstHandle, lstHandleNotTodo)
        ActivatorConverter.NavigateReference(lstHandle, lstHandleFind)
        Return lstHandle
    End Function
    ''' <summary>
    ''' Computes one numeric key per handle from text fields of its record. When the swtBlockType
    ''' flag ends up True, the method reorders lstHandle in ascending key order; otherwise lstHandle
    ''' comes back in its incoming order. The flag can only be changed inside the loop, for an
    ''' entity whose key differs from the DirectorySet baseline.
    ''' </summary>
    Private Function SortByPathLength(ByRef lstHandle As List(Of [ObjectId])) As List(Of [ObjectId])
        Dim ObjList As List(Of [ObjectId])
        Dim vDataArr As List(Of Object)
        Dim NewLayer3 As String
        Dim intIndex As List(Of Integer) = ComponentFactory.NavigateReference()
        vDataArr = MemoryCollection.NavigateReference()
        Dim i As Long
        ' One key slot per handle, indexed by the same i as lstHandle, so a key and its handle
        ' share a position until the sort moves both.
        Dim dPathLen(Server.NavigateReference(lstHandle) - DirectorySet.NavigateReference(83300)) As Double '线段长
        Dim strBlockLine As String
        Dim swtBlockType As Boolean = DirectorySet.NavigateReference(83308) <> 0
        strBlockLine = ""
        Dim sPostionStartEnd As String
        Dim iindex As Integer
        Dim sPostionStart As String
        Dim sPostionEnd As String
        Dim NewLayer2 As String
        Dim dLen As Double
        Dim Temp As Double
        Dim Temp3 As [ObjectId]
        Dim lngFirst As Long
        Dim lngLast As Long
        For i = DirectorySet.NavigateReference(83312) To Server.NavigateReference(lstHandle) - DirectorySet.NavigateReference(83316) Step DirectorySet.NavigateReference(83436)
            Dim vResult As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), BookmarkEventArgs.NavigateReference(lstHandle, CInt(i)), intIndex, vDataArr)
            ' strBlockLine is cleared per entity, so when none of the four markers is found it
            ' stays empty.
            strBlockLine = ""
            ' strBlockLine takes the first of four DeviceSite marker strings that DiskHelper finds
            ' in its matching field. The order of the ElseIf chain gives the earlier marker
            ' priority when several are present.
            If DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83320))), DeviceSite.NavigateReference(8752)) Then
                strBlockLine = DeviceSite.NavigateReference(8752)
            ElseIf DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83324))), DeviceSite.NavigateReference(8768)) Then
                strBlockLine = DeviceSite.NavigateReference(8768)
            ElseIf DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83328))), DeviceSite.NavigateReference(8761)) Then
                strBlockLine = DeviceSite.NavigateReference(8761)
            ElseIf DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83332))), DeviceSite.NavigateReference(8777)) Then
                strBlockLine = DeviceSite.NavigateReference(8777)
            End If
            ' NewLayer3 is the DeviceSite 3768 string alone when the field compares against empty
            ' text as tested. Otherwise the field is combined with that string by MenuType when
            ' the leading part cut out by ActivatorSerializer does not match it, or used unchanged
            ' when it does.
            If EmulatorSite.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83336))), "", DirectorySet.NavigateReference(83340) <> 0) = DirectorySet.NavigateReference(83344) Then
                NewLayer3 = DeviceSite.NavigateReference(3768)
            Else
                If EmulatorSite.NavigateReference(ActivatorSerializer.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83348))), DirectorySet.NavigateReference(83352)), DeviceSite.NavigateReference(3768), DirectorySet.NavigateReference(83356) <> 0) <> DirectorySet.NavigateReference(83360) Then
                    NewLayer3 = MenuType.NavigateReference(DeviceSite.NavigateReference(3768), SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83364))))
                Else
                    NewLayer3 = SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83368)))
                End If
            End If
            ' The cut point is where the DeviceSite 3101 string occurs in NewLayer3. When the
            ' search returns the DirectorySet not-found value, DomainStream's result for the whole
            ' string is used instead.
            iindex = ToolboxFactory.NavigateReference(NewLayer3, DeviceSite.NavigateReference(3101))
            If iindex = DirectorySet.NavigateReference(83372) Then
                iindex = DomainStream.NavigateReference(NewLayer3)
            End If
            ' sPostionStartEnd is the part of NewLayer3 taken by ActionList up to the cut point.
            ' sPostionStart is the text form of the number that AddinManager.ee reports for
            ' strBlockLine within that part, minus a DirectorySet constant.
            sPostionStartEnd = ActionList.NavigateReference(NewLayer3, DirectorySet.NavigateReference(83376), iindex)
            sPostionStart = ActivatorHelper.NavigateReference(AddinManager.ee.NavigateReference(sPostionStartEnd, strBlockLine) - DirectorySet.NavigateReference(83380))
            ' sPostionEnd keeps a fixed DeviceSite default unless the field tested next contains
            ' the DeviceSite 5897 marker.
            sPostionEnd = DeviceSite.NavigateReference(1158)
            If DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83384))), DeviceSite.NavigateReference(5897)) Then
                ' strBlockLine is extended with sPostionStart and the marker before the second
                ' lookup. The end number is therefore read for this longer text, and the cut point
                ' is recomputed in the same way as above.
                strBlockLine = StoreSet.NavigateReference(strBlockLine, sPostionStart, DeviceSite.NavigateReference(5897))
                iindex = ToolboxFactory.NavigateReference(NewLayer3, DeviceSite.NavigateReference(3101))
                If iindex = DirectorySet.NavigateReference(83388) Then
                    iindex = DomainStream.NavigateReference(NewLayer3)
                End If
                sPostionStartEnd = ActionList.NavigateReference(NewLayer3, DirectorySet.NavigateReference(83392), iindex)
                sPostionEnd = ActivatorHelper.NavigateReference(AddinManager.ee.NavigateReference(sPostionStartEnd, strBlockLine) - DirectorySet.NavigateReference(83396))
            End If
            ' NewLayer2 is the text looked for in NewLayer3 to get dLen. It is built from the end
            ' text when the marker is present and from the start text otherwise, each followed by
            ' its own DeviceSite suffix.
            If DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(83400))), DeviceSite.NavigateReference(5897)) Then
                NewLayer2 = StoreSet.NavigateReference(strBlockLine, sPostionEnd, DeviceSite.NavigateReference(8791))
            Else
                NewLayer2 = StoreSet.NavigateReference(strBlockLine, sPostionStart, DeviceSite.NavigateReference(3101))
            End If
            ' dLen comes from the text after NewLayer2's position in NewLayer3, converted by
            ' FileInfo. When NewLayer2 is absent, dLen takes the DirectorySet.zv default.
            If DiskHelper.NavigateReference(NewLayer3, NewLayer2) Then
                dLen = FileInfo.NavigateReference(ActivatorHelper.NavigateReference(AddinManager.ee.NavigateReference(NewLayer3, NewLayer2) - DirectorySet.NavigateReference(83404)))
            Else
                dLen = DirectorySet.zv(83408)
            End If
            ' The key weights the start and end numbers by two DirectorySet factors and adds dLen.
            ' For factors w1 and w2, a start of 2, an end of 5 and a dLen of 0.3 give 2·w1 + 5·w2
            ' + 0.3. With factors large enough, the start number outranks the end, and the end
            ' outranks dLen.
            dPathLen(i) = XmlFileSettings.NavigateReference(sPostionStart) * DirectorySet.NavigateReference(83416) + XmlFileSettings.NavigateReference(sPostionEnd) * DirectorySet.NavigateReference(83420) + dLen
            ' Any key different from the zv baseline writes a DirectorySet flag into swtBlockType.
            ' Keys equal to the baseline leave the flag as it was.
            If dPathLen(i) <> DirectorySet.zv(83424) Then
                swtBlockType = DirectorySet.NavigateReference(83432) <> 0
            End If
        Next
        ' ObjList is taken from lstHandle before lstHandle is reset, so the handles moved by the
        ' sort come from ObjList.
        ObjList = TextFileHelper.NavigateReference(lstHandle)
        If swtBlockType Then
            '冒泡排序
            ClientEventArgs.NavigateReference(lstHandle)
            lngFirst = DirectorySet.NavigateReference(83440)
            lngLast = dPathLen.Length - DirectorySet.NavigateReference(83444)
            ' Exchange sort: each slot j is compared with every later slot k, and the pair is
            ' swapped whenever j holds the larger key. For keys 3, 1, 2, the first slot swaps with
            ' the second (giving 1, 3, 2), and then the second swaps with the third (giving 1, 2,
            ' 3).
            For j As Long = lngFirst To lngLast - DirectorySet.NavigateReference(83448) Step DirectorySet.NavigateReference(83460)
                For k As Long = j + DirectorySet.NavigateReference(83452) To lngLast Step DirectorySet.NavigateReference(83456)
                    If dPathLen(j) > dPathLen(k) Then
                        Temp = dPathLen(j)
                        ' Temp3 holds the handle from slot j so that the handle in ObjList moves
                        ' together with its key in dPathLen.
                        Temp3 = BookmarkEventArgs.NavigateReference(ObjList, CInt(j))
                        dPathLen(j) = dPathLen(k)
                        ProjectStream.NavigateReference(ObjList, CInt(j), BookmarkEventArgs.NavigateReference(ObjList, CInt(k)))
                        dPathLen(k) = Temp
                        ProjectStream.NavigateReference(ObjList, CInt(k), Temp3)
                    End If
                Next
            Next
            ' The sorted ObjList is fed back into the reset lstHandle. Without the flag, lstHandle
            ' is returned untouched.
            ActivatorConverter.NavigateReference(lstHandle, ObjList)
        End If
        Return lstHandle
    End Function
    ''' <summary>
    ''' Collects distinct coordinate pairs for ObjArr into vKeyDataList. Each item from
    ''' DatabaseStack contributes its pathPosition and uriCache as one pair. A pair is appended only
    ''' when no stored pair lies within dTolerance on both coordinates. nObjCount tracks where the
    ''' next pair is written. Both parameters are ByRef, so the caller sees the grown array and the
    ''' final count.
    ''' </summary>
    Public Sub MatchBlockReference(ByVal ObjArr As [ObjectId],
                            ByRef vKeyDataList() As Object,
                            ByRef nObjCount As Long)
        Dim dObjHash() As Double
        Dim dTolerance As Double
        Dim blnNew As Boolean
        Dim i As Integer
        Dim nCount As Integer
        Dim j As Integer
        Dim k As Integer
        Dim nUpper As Integer
        Dim lstfun As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        ' The list from DeviceLoader is replaced straight away by DatabaseStack's result for
        ' ObjArr.
        lstfun = DatabaseStack.NavigateReference(ObjArr, "", DirectorySet.NavigateReference(83648) <> 0, DirectorySet.NavigateReference(83652))
        nCount = PluginProvider.NavigateReference(lstfun)
        ' With no items, the method returns before touching vKeyDataList or nObjCount, leaving
        ' them as the caller passed them.
        If nCount = 0 Then Exit Sub
        ' dObjHash is a flat array with the two values of item k in adjacent slots, at positions
        ' computed from k with DirectorySet multipliers and offsets.
        nUpper = nCount * DirectorySet.NavigateReference(83660) - DirectorySet.NavigateReference(83664)
        ReDim dObjHash(nUpper)
        For k = DirectorySet.NavigateReference(83680) To nCount - DirectorySet.NavigateReference(83684) Step DirectorySet.NavigateReference(83700)
            dObjHash(DirectorySet.NavigateReference(83688) * k) = BuilderCollection.NavigateReference(lstfun, k).pathPosition
            dObjHash(DirectorySet.NavigateReference(83692) * k + DirectorySet.NavigateReference(83696)) = BuilderCollection.NavigateReference(lstfun, k).uriCache
        Next
        dTolerance = DirectorySet.zv(83704)
        ' vKeyDataList is recreated and seeded from the first slots of dObjHash. Any list the
        ' caller passed in is discarded.
        ReDim vKeyDataList(DirectorySet.NavigateReference(83712) - 1)
        For i = DirectorySet.NavigateReference(83716) To DirectorySet.NavigateReference(83724) Step DirectorySet.NavigateReference(83720)
            vKeyDataList(i) = dObjHash(i)
        Next
        nObjCount = DirectorySet.NavigateReference(83728)
        ' Walks dObjHash pair by pair. blnNew starts from a DirectorySet flag and changes only
        ' when a stored pair is found close enough.
        For i = DirectorySet.NavigateReference(83732) To dObjHash.Length - DirectorySet.NavigateReference(83736) Step DirectorySet.NavigateReference(83816)
            blnNew = DirectorySet.NavigateReference(83740) <> 0
            For j = DirectorySet.NavigateReference(83744) To vKeyDataList.Length - DirectorySet.NavigateReference(83748) Step DirectorySet.NavigateReference(83788)
                ' The Math member is looked up by the name string from DeviceSite and invoked
                ' late-bound through ImageSet, with the difference between the two coordinates as
                ' its argument. ReferenceCollection then combines that result with dTolerance.
                Dim typMath1 As Type = ConditionQueue.NavigateReference(GetType(Math).TypeHandle)
                Dim strMember1 As String = DeviceSite.NavigateReference(290)
                Dim objArgs1 As Object() = New Object(DirectorySet.NavigateReference(83752) - 1) {}
                objArgs1(DirectorySet.NavigateReference(83756)) = TreeNodeCollection.NavigateReference(dObjHash(i), vKeyDataList(j))
                Dim objFirst As Object = ReferenceCollection.NavigateReference(ImageSet.NavigateReference(Nothing, typMath1, strMember1, objArgs1, Nothing, Nothing, Nothing), dTolerance, DirectorySet.NavigateReference(83760) <> 0)
                Dim typMath2 As Type = ConditionQueue.NavigateReference(GetType(Math).TypeHandle)
                Dim strMember2 As String = DeviceSite.NavigateReference(290)
                Dim objArgs2 As Object() = New Object(DirectorySet.NavigateReference(83764) - 1) {}
                objArgs2(DirectorySet.NavigateReference(83768)) = TreeNodeCollection.NavigateReference(dObjHash(i + DirectorySet.NavigateReference(83772)), vKeyDataList(j + DirectorySet.NavigateReference(83776)))
                ' The candidate counts as already stored only when ResourceInvoker combines both
                ' coordinate tests and IconAttribute accepts the combination. The first such
                ' stored pair ends the search.
                If IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(objFirst, ReferenceCollection.NavigateReference(ImageSet.NavigateReference(Nothing, typMath2, strMember2, objArgs2, Nothing, Nothing, Nothing), dTolerance, DirectorySet.NavigateReference(83780) <> 0))) Then
                    blnNew = DirectorySet.NavigateReference(83784) <> 0
                    Exit For
                End If
            Next
            If blnNew Then
                ' A new pair gets a larger array from BuilderService, sized from nObjCount. Its
                ' two values are written at offsets from nObjCount, and the count then advances.
                ' Because vKeyDataList is ByRef, assigning the new array here replaces the
                ' caller's array.
                vKeyDataList = CType(BuilderService.NavigateReference(vKeyDataList, New Object(nObjCount + DirectorySet.NavigateReference(83792)) {}), Object())
                vKeyDataList(nObjCount + DirectorySet.NavigateReference(83800)) = dObjHash(i)
                vKeyDataList(nObjCount + DirectorySet.NavigateReference(83804)) = dObjHash(i + DirectorySet.NavigateReference(83808))
                nObjCount = nObjCount + DirectorySet.NavigateReference(83812)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Normalises str with RegistryContext.ReduceSelection and splits it on a single DirectorySet
    ''' character. It returns one of two DirectorySet flags depending on whether the number of
    ''' pieces equals the tested count.
    ''' </summary>
    Private Function IsSinglePart(ByVal str As String) As Boolean
        Dim str1 As String = RegistryContext.ReduceSelection(str)
        Dim strArray() As String
        Dim chSeparator As Char() = New Char(DirectorySet.NavigateReference(85660) - 1) {}
        chSeparator(DirectorySet.NavigateReference(85664)) = ChrW(DirectorySet.NavigateReference(85668))
        strArray = DeviceStack.NavigateReference(str1, chSeparator, CType(DirectorySet.NavigateReference(85672), StringSplitOptions))
        If strArray.Length = DirectorySet.NavigateReference(85676) Then
            IsSinglePart = DirectorySet.NavigateReference(85680) <> 0
        Else
            IsSinglePart = DirectorySet.NavigateReference(85684) <> 0
        End If
    End Function
    ''' <summary>
    ''' Appends one ActivityDesigner row to lstResult for every entity in lstObj except the one at
    ''' index n. When swOutWard is set, it first removes from lstResult the rows whose stored text
    ''' matches a field of entity n, and then skips entities whose field matches that same text.
    ''' </summary>
    Public Function ActionSubstrigCch(ByRef lstResult As List(Of ActivityDesigner),
                               ByVal lstObj As List(Of [ObjectId]),
                               ByVal n As Integer,
                               ByVal swOutWard As Boolean) As List(Of ActivityDesigner)
        Dim vDataArr As List(Of Object) = MemoryCollection.NavigateReference()
        Dim intDataIndex As List(Of Integer) = ComponentFactory.NavigateReference()
        Dim NewLayer0 As String = ""
        Dim j As Integer
        Dim i As Integer
        Dim max As Long
        Dim IsLayerReference As [ObjectId]
        Dim strInput As List(Of ConfigStream)
        Dim lstsubstinfo As List(Of ConfigStream)
        Dim ObjActivity As ActivityDesigner
        Dim strSubstLayerInfo As ConfigStream
        Dim sStr() As String
        Dim k As Long
        If swOutWard Then
            ' NewLayer0 stays empty unless swOutWard is set, entity n's record has enough values,
            ' and the chosen field passes IsSinglePart.
            Dim vResb As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), BookmarkEventArgs.NavigateReference(lstObj, n), intDataIndex, vDataArr)
            If File.NavigateReference(vDataArr) > DirectorySet.NavigateReference(85688) Then
                If IsSinglePart(NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85692)))) Then
                    NewLayer0 = NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85696)))
                    ' The upper bound of a VB For loop is evaluated once. After a removal, j is
                    ' stepped back so the element that moved into slot j is examined. The Exit For
                    ' check stops the loop once j reaches the last index of the now shorter list.
                    For j = DirectorySet.NavigateReference(85700) To IconScope.NavigateReference(lstResult) - DirectorySet.NavigateReference(85704) Step DirectorySet.NavigateReference(85744)
                        If PluginStack.NavigateReference(lstResult, j).pathPosition IsNot Nothing Then
                            Dim objCaption As Object = PluginStack.NavigateReference(lstResult, j).ak
                            Dim objArgs1 As Object() = New Object(DirectorySet.NavigateReference(85708) - 1) {}
                            objArgs1(DirectorySet.NavigateReference(85712)) = DirectorySet.NavigateReference(85716)
                            ' ak is indexed late-bound through AddinContext, with a one-element
                            ' argument array holding a DirectorySet index. This reads one entry of
                            ' the row's text columns.
                            If IsSinglePart(NodeConverter.NavigateReference(AddinContext.NavigateReference(objCaption, objArgs1, Nothing))) Then
                                Dim objCaption2 As Object = PluginStack.NavigateReference(lstResult, j).ak
                                Dim objArgs2 As Object() = New Object(DirectorySet.NavigateReference(85720) - 1) {}
                                objArgs2(DirectorySet.NavigateReference(85724)) = DirectorySet.NavigateReference(85728)
                                ' A row is removed when that entry equals NewLayer0 under the
                                ' EmulatorType comparison and its flag.
                                If EmulatorType.NavigateReference(NewLayer0, AddinContext.NavigateReference(objCaption2, objArgs2, Nothing), DirectorySet.NavigateReference(85732) <> 0) Then
                                    ViewSite.NavigateReference(lstResult, j)
                                    j = j - DirectorySet.NavigateReference(85736)
                                End If
                            End If
                        End If
                        If j = IconScope.NavigateReference(lstResult) - DirectorySet.NavigateReference(85740) Then Exit For
                    Next
                End If
            End If
        End If
        ' Index n is skipped, so the entity used for the removal step gets no row of its own.
        For i = DirectorySet.NavigateReference(85748) To Server.NavigateReference(lstObj) - DirectorySet.NavigateReference(85752) Step DirectorySet.NavigateReference(85896)
            If i <> n Then
                ObjActivity = Nothing
                ' Fresh lists for each entity keep one record's values from leaking into the next.
                vDataArr = MemoryCollection.NavigateReference()
                intDataIndex = ComponentFactory.NavigateReference()
                strInput = DeviceLoader.NavigateReference()
                lstsubstinfo = DeviceLoader.NavigateReference()
                Dim vResult As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), BookmarkEventArgs.NavigateReference(lstObj, i), intDataIndex, vDataArr)
                If File.NavigateReference(vDataArr) > DirectorySet.NavigateReference(85756) Then
                    ' VB's And evaluates both sides. The skip applies when both conditions hold:
                    ' the NewLayer0 empty-text test gives the tested value, and the entity's field
                    ' compares against NewLayer0 as tested.
                    If If(EmulatorSite.NavigateReference(NewLayer0, "", DirectorySet.NavigateReference(85760) <> 0) = DirectorySet.NavigateReference(85764), 1, 0) = DirectorySet.NavigateReference(85768) And EmulatorSite.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85772))), NewLayer0, DirectorySet.NavigateReference(85776) <> 0) = DirectorySet.NavigateReference(85780) Then
                        Continue For
                    End If
                    ' The row carries the entity's own ObjectId when the field contains the
                    ' DeviceSite 598 marker. Otherwise it carries EmulatorEditor's id, as it also
                    ' does when the record is too short.
                    If DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85784))), DeviceSite.NavigateReference(598)) Then
                        IsLayerReference = BookmarkEventArgs.NavigateReference(lstObj, i)
                    Else
                        IsLayerReference = EmulatorEditor.NavigateReference()
                    End If
                Else
                    IsLayerReference = EmulatorEditor.NavigateReference()
                End If
                lstsubstinfo = DatabaseStack.NavigateReference(BookmarkEventArgs.NavigateReference(lstObj, i), "", DirectorySet.NavigateReference(85788) <> 0, DirectorySet.NavigateReference(85792))
                max = PluginProvider.NavigateReference(lstsubstinfo) - DirectorySet.NavigateReference(85796)
                AddinLayout.NavigateReference(strInput)
                For k = DirectorySet.NavigateReference(85800) To max Step DirectorySet.NavigateReference(85816)
                    ' Assigning Nothing resets every field of strSubstLayerInfo before reuse, so
                    ' nothing from the previous item survives into this one.
                    strSubstLayerInfo = Nothing
                    strSubstLayerInfo.pathPosition = BuilderCollection.NavigateReference(lstsubstinfo, CInt(k)).pathPosition
                    strSubstLayerInfo.uriCache = BuilderCollection.NavigateReference(lstsubstinfo, CInt(k)).uriCache
                    strSubstLayerInfo.syncObjectHeader = DirectorySet.zv(85804)
                    strSubstLayerInfo.l = IsLayerReference
                    ' An entry is added only when AddinManager.ee reports it absent from strInput.
                    ' Duplicate substitute items therefore appear once.
                    If AddinManager.ee.NavigateReference(strInput, strSubstLayerInfo) = DirectorySet.NavigateReference(85812) Then
                        Connection.NavigateReference(strInput, strSubstLayerInfo)
                    End If
                Next
                ' After OptionsResolver and ActivatorDesigner have been applied to strInput, it
                ' becomes the row's pathPosition.
                OptionsResolver.NavigateReference(strInput, BookmarkEventArgs.NavigateReference(lstObj, i))
                ActivatorDesigner.NavigateReference(strInput)
                ObjActivity.pathPosition = strInput
                ' A new array for each row is needed because ak keeps a reference to the array.
                ' Reusing one array would make every row show the last entity's text.
                ReDim sStr(DirectorySet.NavigateReference(85820) - 1)
                ' A record whose count equals the DirectorySet value, or is below the threshold,
                ' gets three empty strings. Longer records copy three fields, with Nothing
                ' replaced by empty text before conversion.
                If File.NavigateReference(vDataArr) = DirectorySet.NavigateReference(85824) Then
                    sStr(DirectorySet.NavigateReference(85828)) = ""
                    sStr(DirectorySet.NavigateReference(85832)) = ""
                    sStr(DirectorySet.NavigateReference(85836)) = ""
                ElseIf File.NavigateReference(vDataArr) > DirectorySet.NavigateReference(85840) Then
                    sStr(DirectorySet.NavigateReference(85844)) = NodeConverter.NavigateReference(If(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85848)) Is Nothing, "", CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85852))))
                    sStr(DirectorySet.NavigateReference(85856)) = NodeConverter.NavigateReference(If(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85860)) Is Nothing, "", CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85864))))
                    sStr(DirectorySet.NavigateReference(85868)) = NodeConverter.NavigateReference(If(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85872)) Is Nothing, "", CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85876))))
                Else
                    sStr(DirectorySet.NavigateReference(85880)) = ""
                    sStr(DirectorySet.NavigateReference(85884)) = ""
                    sStr(DirectorySet.NavigateReference(85888)) = ""
                End If
                ObjActivity.ak = sStr
                ReDim sStr(DirectorySet.NavigateReference(85892) - 1)
                PcitureTable.NavigateReference(lstResult, ObjActivity)
            End If
        Next
        ActionSubstrigCch = lstResult
    End Function
    ''' <summary>
    ''' Builds one ActivityDesigner row per entity in lstObj. Unlike the other overload, the
    ''' substitute entries placed in each row are the matching elements of lstConfig, not the items
    ''' read from the entity.
    ''' </summary>
    Public Function ActionSubstrigCch(ByVal lstObj As List(Of [ObjectId]),
                               ByVal lstConfig As List(Of ConfigStream)) As List(Of ActivityDesigner)
        Dim i As Long
        Dim max As Long
        Dim lngFound As Long
        Dim j As Long
        Dim lstResult As List(Of ActivityDesigner) = PageSite.NavigateReference()
        For i = DirectorySet.NavigateReference(85900) To Server.NavigateReference(lstObj) - DirectorySet.NavigateReference(85904) Step DirectorySet.NavigateReference(85996)
            Dim NewLayer As [ObjectId]
            Dim strSubstLayerInfo As ConfigStream
            Dim vDataArr As List(Of Object) = MemoryCollection.NavigateReference()
            Dim ObjActivity As ActivityDesigner = Nothing
            Dim strInput As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Dim lstsubstinfo As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Dim intDataIndex As List(Of Integer) = ComponentFactory.NavigateReference()
            ' Declared inside the loop, so each row owns its own three-element text array.
            Dim sStr() As String = New String(DirectorySet.NavigateReference(85908) - 1) {}
            Dim vResult As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), BookmarkEventArgs.NavigateReference(lstObj, CInt(i)), intDataIndex, vDataArr)

            If File.NavigateReference(vDataArr) > DirectorySet.NavigateReference(85912) Then
                If DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85916))), DeviceSite.NavigateReference(598)) Then
                    NewLayer = BookmarkEventArgs.NavigateReference(lstObj, CInt(i))
                Else
                    NewLayer = EmulatorEditor.NavigateReference()
                End If
            Else
                NewLayer = EmulatorEditor.NavigateReference()
            End If
            lstsubstinfo = DatabaseStack.NavigateReference(BookmarkEventArgs.NavigateReference(lstObj, CInt(i)), "", DirectorySet.NavigateReference(85920) <> 0, DirectorySet.NavigateReference(85924))
            max = PluginProvider.NavigateReference(lstsubstinfo) - DirectorySet.NavigateReference(85928)
            AddinLayout.NavigateReference(strInput)
            For j = DirectorySet.NavigateReference(85932) To max Step DirectorySet.NavigateReference(85952)
                strSubstLayerInfo = Nothing
                strSubstLayerInfo.pathPosition = BuilderCollection.NavigateReference(lstsubstinfo, CInt(j)).pathPosition
                strSubstLayerInfo.uriCache = BuilderCollection.NavigateReference(lstsubstinfo, CInt(j)).uriCache
                strSubstLayerInfo.syncObjectHeader = DirectorySet.zv(85940)
                strSubstLayerInfo.l = NewLayer
                ' lstConfig is searched only when the item is not yet in strInput. The Catch
                ' discards any exception, so an item whose lookup fails or returns an index
                ' outside lstConfig is left out and the loop continues.
                lngFound = AddinManager.ee.CloseToolbox(strInput, strSubstLayerInfo)
                If lngFound = DirectorySet.NavigateReference(85948) Then
                    Try
                        lngFound = AddinManager.ee.CloseToolbox(lstConfig, strSubstLayerInfo)
                        Connection.NavigateReference(strInput, BuilderCollection.NavigateReference(lstConfig, CInt(lngFound)))
                    Catch ex As Exception
                    End Try
                End If
            Next
            ' strInput is replaced by Toolbox's result before OptionsResolver runs, so the row
            ' stores that returned list.
            strInput = Toolbox.NavigateReference(strInput)
            OptionsResolver.NavigateReference(strInput, BookmarkEventArgs.NavigateReference(lstObj, CInt(i)))
            ObjActivity.pathPosition = strInput
            If File.NavigateReference(vDataArr) > DirectorySet.NavigateReference(85956) Then
                ' The first text column is a sequence number from the loop index i plus a
                ' DirectorySet offset. The other two columns copy record fields.
                sStr(DirectorySet.NavigateReference(85960)) = ActivatorHelper.NavigateReference(i + DirectorySet.NavigateReference(85964))
                sStr(DirectorySet.NavigateReference(85968)) = NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85972)))
                sStr(DirectorySet.NavigateReference(85976)) = NodeConverter.NavigateReference(CommandAttribute.NavigateReference(vDataArr, DirectorySet.NavigateReference(85980)))
            Else
                sStr(DirectorySet.NavigateReference(85984)) = ""
                sStr(DirectorySet.NavigateReference(85988)) = ""
                sStr(DirectorySet.NavigateReference(85992)) = ""
            End If
            ObjActivity.ak = sStr
            PcitureTable.NavigateReference(lstResult, ObjActivity)
        Next
        Return lstResult
    End Function
    ''' <summary>
    ''' Builds ActivityDesigner rows for the members of the group named by swtinout. It starts from
    ''' a copy of the NewLayer rows and appends one row per member, reporting progress through
    ''' DiskFactory. It returns Nothing as soon as DiskFactory.ez matches the tested flag, so no
    ''' partial result reaches the caller.
    ''' </summary>
    Public Function AddPlinescc(ByVal swtinout As Object,
                         ByVal NewLayer As List(Of ActivityDesigner),
                         ByVal ObjSetRef As List(Of [ObjectId])) As List(Of ActivityDesigner)
        ' AddGroup runs before the members are read, and the member list from GetGroupMembers
        ' replaces the empty list from StoreTable.
        Dim bln As Boolean = WindowFactory.AddGroup(SolutionScope.CloseToolbox(swtinout))
        Dim lstDbcontent As List(Of [ObjectId]) = StoreTable.NavigateReference()
        lstDbcontent = WindowFactory.GetGroupMembers(SolutionScope.CloseToolbox(swtinout))
        Dim intLoop As Long = 0
        Dim lngMax As Long
        Dim k As Long
        Dim lstOut As List(Of ActivityDesigner) = PageSite.NavigateReference()
        ' lstOut starts as PluginEditor's result on NewLayer unless NewLayer's count equals the
        ' DirectorySet value. In that case the empty list from PageSite is kept.
        If IconScope.NavigateReference(NewLayer) <> DirectorySet.NavigateReference(86000) Then
            lstOut = PluginEditor.NavigateReference(NewLayer)
        End If
        If Server.NavigateReference(lstDbcontent) > DirectorySet.NavigateReference(86004) Then
            ' DiskFactory.ez is checked before any work starts. The following call passes a
            ' message built from the current position and the member count, plus that count as the
            ' total.
            If EmulatorType.NavigateReference(DiskFactory.ez, CObj(DirectorySet.NavigateReference(86008) <> 0), DirectorySet.NavigateReference(86012) <> 0) Then
                Return Nothing
            End If
            DiskFactory.NavigateReference(CommandEditor.NavigateReference(DeviceSite.NavigateReference(16245), DirectoryService.NavigateReference(intLoop + DirectorySet.NavigateReference(86016)), DeviceSite.NavigateReference(12393), QueueOptions.NavigateReference(Server.NavigateReference(lstDbcontent))), DirectorySet.NavigateReference(86020), CLng(Server.NavigateReference(lstDbcontent)))
        End If
        Dim strNewLayer As [ObjectId]    '实体图层名
        Dim lstObjInfo As List(Of ConfigStream)
        Dim lstDataXdata As List(Of Object)
        Dim lstDataIndex As List(Of Integer)
        Dim lstsubstinfo As List(Of ConfigStream)  '替代图层
        Dim vData As ActivityDesigner
        Dim strSubstLayerInfo As ConfigStream
        Dim sStr() As String
        For intLoop = DirectorySet.NavigateReference(86024) To Server.NavigateReference(lstDbcontent) - DirectorySet.NavigateReference(86028) Step DirectorySet.NavigateReference(86188)
            If Server.NavigateReference(lstDbcontent) > DirectorySet.NavigateReference(86032) Then
                ' Progress is updated with intLoop before the member is read, so skipped members
                ' also advance it.
                DiskFactory.NavigateReference(CommandEditor.NavigateReference(DeviceSite.NavigateReference(16245), DirectoryService.NavigateReference(intLoop + DirectorySet.NavigateReference(86036)), DeviceSite.NavigateReference(12393), QueueOptions.NavigateReference(Server.NavigateReference(lstDbcontent))), DirectorySet.NavigateReference(86040), CLng(Server.NavigateReference(lstDbcontent)), intLoop)
                If EmulatorType.NavigateReference(DiskFactory.ez, CObj(DirectorySet.NavigateReference(86044) <> 0), DirectorySet.NavigateReference(86048) <> 0) Then
                    Return Nothing
                End If
            End If
            vData = Nothing
            lstDataXdata = MemoryCollection.NavigateReference()
            lstDataIndex = ComponentFactory.NavigateReference()
            lstObjInfo = DeviceLoader.NavigateReference()
            lstsubstinfo = DeviceLoader.NavigateReference()
            Dim vResult As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), BookmarkEventArgs.NavigateReference(lstDbcontent, CInt(intLoop)), lstDataIndex, lstDataXdata)
            If File.NavigateReference(lstDataXdata) > DirectorySet.NavigateReference(86052) Then
                ' Members whose first checked field equals the DirectorySet value are skipped
                ' entirely and add no row.
                If EmulatorType.NavigateReference(CommandAttribute.NavigateReference(lstDataXdata, DirectorySet.NavigateReference(86056)), CObj(DirectorySet.NavigateReference(86060)), DirectorySet.NavigateReference(86064) <> 0) Then
                    Continue For
                End If
                If DiskHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(lstDataXdata, DirectorySet.NavigateReference(86068))), DeviceSite.NavigateReference(598)) Then
                    strNewLayer = BookmarkEventArgs.NavigateReference(lstDbcontent, CInt(intLoop))
                Else
                    strNewLayer = EmulatorEditor.NavigateReference()
                End If
            Else
                strNewLayer = EmulatorEditor.NavigateReference()
            End If
            ' Members already in ObjSetRef get no substitute entries. Only members not listed
            ' there have their items collected, deduplicated and stored as pathPosition.
            If Not OutlineEditor.NavigateReference(ObjSetRef, BookmarkEventArgs.NavigateReference(lstDbcontent, CInt(intLoop))) Then
                lstsubstinfo = DatabaseStack.NavigateReference(BookmarkEventArgs.NavigateReference(lstDbcontent, CInt(intLoop)), "", DirectorySet.NavigateReference(86076) <> 0, DirectorySet.NavigateReference(86080))
                lngMax = PluginProvider.NavigateReference(lstsubstinfo) - DirectorySet.NavigateReference(86084)
                AddinLayout.NavigateReference(lstObjInfo)
                For k = DirectorySet.NavigateReference(86088) To lngMax Step DirectorySet.NavigateReference(86108)
                    strSubstLayerInfo = Nothing
                    strSubstLayerInfo.pathPosition = BuilderCollection.NavigateReference(lstsubstinfo, CInt(k)).pathPosition
                    strSubstLayerInfo.uriCache = BuilderCollection.NavigateReference(lstsubstinfo, CInt(k)).uriCache
                    strSubstLayerInfo.syncObjectHeader = DirectorySet.zv(86096)
                    strSubstLayerInfo.l = strNewLayer
                    If AddinManager.ee.NavigateReference(lstObjInfo, strSubstLayerInfo) = DirectorySet.NavigateReference(86104) Then
                        Connection.NavigateReference(lstObjInfo, strSubstLayerInfo)
                    End If
                Next
                OptionsResolver.NavigateReference(lstObjInfo, BookmarkEventArgs.NavigateReference(lstDbcontent, CInt(intLoop)))
                ActivatorDesigner.NavigateReference(lstObjInfo)
                vData.pathPosition = lstObjInfo
                ' Each row gets a new array because ak holds a reference to it.
                sStr = New String(DirectorySet.NavigateReference(86112) - 1) {}
                If File.NavigateReference(lstDataXdata) = DirectorySet.NavigateReference(86116) Then
                    sStr(DirectorySet.NavigateReference(86120)) = ""
                    sStr(DirectorySet.NavigateReference(86124)) = ""
                    sStr(DirectorySet.NavigateReference(86128)) = ""
                ElseIf File.NavigateReference(lstDataXdata) > DirectorySet.NavigateReference(86132) Then
                    sStr(DirectorySet.NavigateReference(86136)) = NodeConverter.NavigateReference(If(CommandAttribute.NavigateReference(lstDataXdata, DirectorySet.NavigateReference(86140)) Is Nothing, "", CommandAttribute.NavigateReference(lstDataXdata, DirectorySet.NavigateReference(86144))))
                    sStr(DirectorySet.NavigateReference(86148)) = NodeConverter.NavigateReference(If(CommandAttribute.NavigateReference(lstDataXdata, DirectorySet.NavigateReference(86152)) Is Nothing, "", CommandAttribute.NavigateReference(lstDataXdata, DirectorySet.NavigateReference(86156))))
                    sStr(DirectorySet.NavigateReference(86160)) = NodeConverter.NavigateReference(If(CommandAttribute.NavigateReference(lstDataXdata, DirectorySet.NavigateReference(86164)) Is Nothing, "", CommandAttribute.NavigateReference(lstDataXdata, DirectorySet.NavigateReference(86168))))
                Else
                    sStr(DirectorySet.NavigateReference(86172)) = ""
                    sStr(DirectorySet.NavigateReference(86176)) = ""
                    sStr(DirectorySet.NavigateReference(86180)) = ""
                End If
                vData.ak = sStr
            Else
                sStr = New String(DirectorySet.NavigateReference(86184) - 1) {}
                vData.ak = sStr
            End If
            ' Every member that reaches this point adds one row, whether or not it was found in
            ' ObjSetRef.
            PcitureTable.NavigateReference(lstOut, vData)
        Next
        ' The argument-less DiskFactory call comes after the last member has been processed and
        ' before lstOut is returned.
        DiskFactory.NavigateReference()
        Return lstOut
    End Function
End Module
