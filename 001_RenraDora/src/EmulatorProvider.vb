' Orders AutoCAD entities and builds MenuItemSerializer records from the values
' DomainSerializer.ReadXData places in the lists passed to it. Ordering happens in two stages: the
' Friend ReduceProject splits ids into a keyed group sorted by a text key and an unkeyed group
' that OrderBookmark sorts by a numeric key, then writes both back into the caller's list. The
' three public builders that return List(Of MenuItemSerializer) share one pattern: read the
' entity's values, pick an ObjectId for aw, copy each TemplateScope.GetVertices entry into a new
' AssemblyScope, and store three value-derived strings in bo. The Sub taking an Object array
' collects value pairs into a growing array, with y as its fill counter. The private String
' overload is the split-count test that the filtering builder relies on.
Imports Autodesk.AutoCAD.DatabaseServices

Module EmulatorProvider

    ''' <summary>
    ''' Fills one row of the string grid x for entity o. When the count of ReadXData values, less a
    ''' DriveQueue offset, equals one specific value, fourteen slots get entity strings. Any other
    ''' count leads to the blanking branch instead, so a row is never filled from values whose count
    ''' does not match exactly.
    ''' </summary>
    Private Sub ReduceProject(ByVal o As ObjectId, ByRef x As String(,), ByRef y As Integer)
        Dim entityXData As List(Of Object)
        ' typeList and entityXData start as fresh lists and are passed into ReadXData below;
        ' everything after that reads them, so the method depends on that call filling them.
        Dim typeList As List(Of Integer) = DeploymentTable.ReduceProject()
        entityXData = MemoryAttribute.ReduceProject()
        Dim resultbuffers As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), o, typeList, entityXData)
        Dim n As Integer
        ' Only the number of entries in typeList matters here, not their contents; subtracting the
        ' DriveQueue offset lets a single Case value select the one layout the row is filled from.
        Dim totalValue As Integer = PcitureLoader.ReduceProject(typeList) - DriveQueue.ReduceProject(87404)
        Select Case totalValue
            Case DriveQueue.ReduceProject(87408)
                ' Each call passes the grid, a slot position, the row y and the text form of one
                ' value picked by position from entityXData. Slot and value positions come in
                ' pairs from DriveQueue, so adding a field means adding another such pair rather
                ' than shifting the existing ones.
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87412), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87416))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87420), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87424))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87428), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87432))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87436), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87440))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87444), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87448))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87452), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87456))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87460), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87464))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87468), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87472))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87476), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87480))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87484), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87488))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87492), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87496))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87500), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87504))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87508), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87512))))
                PackageTable.ReduceProject(x, DriveQueue.ReduceProject(87516), y, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(entityXData, DriveQueue.ReduceProject(87520))))
            Case Else
                ' Any other count writes an empty string into each slot of the DriveQueue range,
                ' so the row is still written instead of keeping whatever the grid held before.
                For n = DriveQueue.ReduceProject(87524) To DriveQueue.ReduceProject(87532) Step DriveQueue.ReduceProject(87528)
                    PackageTable.ReduceProject(x, n, y, "")
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Reorders the caller's id list in place and also returns it. Entities with a usable leading
    ''' text get a text sort key and go to listStyleOption; the rest go to resultbuffers5.
    ''' listStyleOption is sorted by those keys, resultbuffers5 by OrderBookmark's numeric keys, and
    ''' both groups are then written back into o.
    ''' </summary>
    Friend Function ReduceProject(ByRef o As List(Of ObjectId)) As List(Of ObjectId)
        Dim listType As List(Of Object)
        Dim typeList As List(Of Integer) = DeploymentTable.ReduceProject()
        listType = MemoryAttribute.ReduceProject()
        Dim ConfigTableBuilder As List(Of String)
        Dim resultbuffers5 As List(Of ObjectId)
        ' listStyleOption and resultbuffers5 are separate fresh lists, and ConfigTableBuilder
        ' holds the text keys; each keyed entity adds one key and one id, so the key list and
        ' listStyleOption grow together.
        Dim listStyleOption As List(Of ObjectId) = FileSite.ReduceProject()
        resultbuffers5 = FileSite.ReduceProject()
        ConfigTableBuilder = GroupInfo.ReduceProject()
        Dim n As Integer
        Dim FunctionService As String
        Dim char_i As Integer
        Dim options As String
        Dim layerParts As String()
        Dim ch As Char
        Dim secondNumber As Integer
        Dim ConfigProvider As String()
        Dim FileInstance As ObjectId()

        ' typeList and listType are created once and reused for every id; each field lookup in the
        ' loop body reads them right after ReadXData has run for the current id.
        For n = DriveQueue.ReduceProject(87536) To StreamAttribute.ReduceProject(o) - DriveQueue.ReduceProject(87540) Step DriveQueue.ReduceProject(87608)
            Dim resultbuffers As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), BitmapLoader.ReduceProject(o, n), typeList, listType)
            ' layerText is split on the separator text into layerParts, and the number in the sort
            ' key is later taken from one of these parts.
            Dim layerText As String = ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87544)))
            Dim separators(DriveQueue.ReduceProject(87548) - 1) As String
            separators(DriveQueue.ReduceProject(87552)) = OutlineProvider.ReduceProject(5794)
            layerParts = ComponentEventArgs.ReduceProject(layerText, separators, CType(DriveQueue.ReduceProject(87556), StringSplitOptions))
            ' FunctionService is the text that leads the sort key; if it is cleared below, the
            ' entity moves to the unkeyed group.
            FunctionService = RegistryFactory.OrderBookmark(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87560))))

            ' A single character failing the SolutionQueue test empties the whole text rather than
            ' removing just that character, and Exit For stops the scan because the outcome can no
            ' longer change.
            For Each ch In FunctionService
                If SolutionQueue.ReduceProject(ch) Then
                    FunctionService = ""
                    Exit For
                End If
            Next

            options = ""
            ' The number comes from one part of the split text; when that part yields the
            ' DriveQueue sentinel, it is taken from another part instead. Both layerParts indexes
            ' assume the split produced enough parts; with fewer parts, indexing raises
            ' IndexOutOfRangeException.
            char_i = MenuItemSettings.ReduceProject(layerParts(DriveQueue.ReduceProject(87572)))
            If char_i <> DriveQueue.ReduceProject(87576) Then
                ' ResourceToken turns the number back into text, and ControlOptions receives a
                ' length and a fill character. Text keys of fixed width order the same way as the
                ' numbers: 5 and 12 padded to 005 and 012 put 5 first, whereas as plain text 12
                ' sorts before 5.
                options = ControlOptions.ReduceProject(ResourceToken.ReduceProject(char_i), DriveQueue.ReduceProject(87580), ChrW(DriveQueue.ReduceProject(87584)))
            Else
                secondNumber = MenuItemSettings.ReduceProject(layerParts(DriveQueue.ReduceProject(87588)))
                options = ControlOptions.ReduceProject(ResourceToken.ReduceProject(secondNumber), DriveQueue.ReduceProject(87592), ChrW(DriveQueue.ReduceProject(87596)))
            End If

            ' Entities whose FunctionService does not compare to the empty string with the given
            ' result get a key made of FunctionService, the separator and the padded number, so
            ' ties on the leading text are broken by the number.
            If DeviceLoader.ReduceProject(FunctionService, "", DriveQueue.ReduceProject(87600) <> 0) <> DriveQueue.ReduceProject(87604) Then
                AddinCollection.ReduceProject(ConfigTableBuilder, NetworkContext.ReduceProject(FunctionService, OutlineProvider.ReduceProject(5794), options))
                ToolbarSerializer.ReduceProject(listStyleOption, BitmapLoader.ReduceProject(o, n))
            Else
                ' Entities without a key are collected here and ordered by OrderBookmark after the
                ' loop.
                ToolbarSerializer.ReduceProject(resultbuffers5, BitmapLoader.ReduceProject(o, n))
            End If
        Next

        ' Array.Sort(keys, items) reorders the ObjectId array in step with the key array and
        ' throws when the items array is shorter, so the sort only runs when both counts match;
        ' otherwise the keyed ids keep their loop order.
        If ContextEventArgs.ReduceProject(ConfigTableBuilder) = StreamAttribute.ReduceProject(listStyleOption) Then
            ConfigProvider = MenuList.ReduceProject(ConfigTableBuilder)
            FileInstance = ProjectConverter.ReduceProject(listStyleOption)
            Array.Sort(Of String, ObjectId)(ConfigProvider, FileInstance) 'sorting multiple list
            listStyleOption = FileInstance.ToList()
        End If

        ' OrderBookmark receives resultbuffers5 by reference and returns the same list; it
        ' rearranges the list only when at least one computed key differs from its default.
        resultbuffers5 = OrderBookmark(resultbuffers5)

        ' o is handed to GroupService before the two groups go back through PluginStack, unkeyed
        ' ids first and keyed ids second; the order of these two calls decides which group comes
        ' first in the returned list.
        GroupService.ReduceProject(o)
        PluginStack.ReduceProject(o, resultbuffers5)
        PluginStack.ReduceProject(o, listStyleOption)

        Return o

    End Function

    ''' <summary>
    ''' Orders ids by a numeric key built from each entity's text. The key draws on a marker chosen
    ''' from four candidates, a number found after it (lineChar), an optional second number
    ''' (offsetChar) and a trailing numeric part (Argument1). The list is rearranged only when some
    ''' key differs from the DriveQueue default; otherwise o comes back untouched.
    ''' </summary>
    Private Function OrderBookmark(ByRef o As List(Of ObjectId)) As List(Of ObjectId)
        Dim listStyleProvider As List(Of ObjectId)
        Dim listType As List(Of Object)
        Dim testString As String
        Dim typeList As List(Of Integer) = DeploymentTable.ReduceProject()
        listType = MemoryAttribute.ReduceProject()
        Dim n As Long
        ' Argument3 holds one key per id, at the same index as the id in o.
        Dim Argument3(StreamAttribute.ReduceProject(o) - DriveQueue.ReduceProject(87612) + DriveQueue.ReduceProject(87616) - 1) As Double
        Dim Update1 As String
        Dim innerList As List(Of ObjectId) = FileSite.ReduceProject()
        Dim Status As Boolean = DriveQueue.ReduceProject(87620) <> 0
        ' Update1 is set once, before the loop. An entity whose text contains none of the four
        ' markers therefore reuses the marker from the previous entity, and for the first entity
        ' it stays empty.
        Update1 = ""
        Dim lineChar As String
        Dim offsetChar As String
        Dim key As String
        Dim Argument1 As Double
        Dim prefix As String
        Dim position As Integer
        Dim headChar As ObjectId
        Dim firstIndex As Long
        Dim coli As Long
        Dim rowi As Long
        Dim lastIndex As Long
        Dim swapValue As Double

        For n = DriveQueue.ReduceProject(87624) To StreamAttribute.ReduceProject(o) - DriveQueue.ReduceProject(87628) Step DriveQueue.ReduceProject(87748)

            Dim resultbuffers As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), BitmapLoader.ReduceProject(o, CInt(n)), typeList, listType)

            ' The checks run in a fixed order and the first marker contained in the field wins, so
            ' a text containing two markers uses the one tested earlier here.
            If StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87632))), OutlineProvider.ReduceProject(13377)) Then
                Update1 = OutlineProvider.ReduceProject(13377)
            ElseIf StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87636))), OutlineProvider.ReduceProject(13393)) Then
                Update1 = OutlineProvider.ReduceProject(13393)
            ElseIf StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87640))), OutlineProvider.ReduceProject(13386)) Then
                Update1 = OutlineProvider.ReduceProject(13386)
            ElseIf StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87644))), OutlineProvider.ReduceProject(13402)) Then
                Update1 = OutlineProvider.ReduceProject(13402)
            End If

            ' testString is chosen in one of three ways. It is a fixed text when the field
            ' compares to the empty string with the given result. It combines that fixed text with
            ' the field when the part XmlFileSite takes from the field compares differently to the
            ' fixed text. Otherwise it is the field itself.
            If DeviceLoader.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87648))), "", DriveQueue.ReduceProject(87652) <> 0) = DriveQueue.ReduceProject(87656) Then
                testString = OutlineProvider.ReduceProject(8399)
            ElseIf DeviceLoader.ReduceProject(XmlFileSite.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87660))), DriveQueue.ReduceProject(87664)), OutlineProvider.ReduceProject(8399), DriveQueue.ReduceProject(87668) <> 0) <> DriveQueue.ReduceProject(87672) Then
                testString = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(8399), ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87676))))
            Else
                testString = ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87680)))
            End If

            ' position marks where prefix ends. It is the index returned for the separator text,
            ' or, when that search gives the DriveQueue sentinel, the value PackageAttribute
            ' returns for the whole text.
            position = IconContext.ReduceProject(testString, OutlineProvider.ReduceProject(7744))
            If position = DriveQueue.ReduceProject(87684) Then
                position = PackageAttribute.ReduceProject(testString)
            End If
            prefix = NetworkManager.ReduceProject(testString, DriveQueue.ReduceProject(87688), position)
            ' lineChar is the text FunctionFactory makes from fe's result for prefix and the
            ' marker, shifted by a DriveQueue value; MenuItemSettings turns it back into a number
            ' when the key is built.
            lineChar = FunctionFactory.ReduceProject(ContextDictionary.fe.ReduceProject(prefix, Update1) - DriveQueue.ReduceProject(87692))

            ' offsetChar starts from a fixed default text and is recomputed only when the field
            ' contains the second separator text, so entities without it share the same offset
            ' contribution in their key.
            offsetChar = OutlineProvider.ReduceProject(226)

            If StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87696))), OutlineProvider.ReduceProject(10522)) Then
                ' Update1 is extended here with lineChar and the second separator. Because Update1
                ' carries into later iterations, the extended text also becomes the fallback for
                ' the next entity that matches no marker.
                Update1 = NetworkContext.ReduceProject(Update1, lineChar, OutlineProvider.ReduceProject(10522))
                position = IconContext.ReduceProject(testString, OutlineProvider.ReduceProject(7744))
                If position = DriveQueue.ReduceProject(87700) Then
                    position = PackageAttribute.ReduceProject(testString)
                End If
                prefix = NetworkManager.ReduceProject(testString, DriveQueue.ReduceProject(87704), position)
                offsetChar = FunctionFactory.ReduceProject(ContextDictionary.fe.ReduceProject(prefix, Update1) - DriveQueue.ReduceProject(87708))
            End If

            ' key is the text searched for in testString to locate the trailing number. With the
            ' second separator present it is marker, offsetChar and one text; otherwise it is
            ' marker, lineChar and the first separator.
            If StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(listType, DriveQueue.ReduceProject(87712))), OutlineProvider.ReduceProject(10522)) Then
                key = NetworkContext.ReduceProject(Update1, offsetChar, OutlineProvider.ReduceProject(13416))
            Else
                key = NetworkContext.ReduceProject(Update1, lineChar, OutlineProvider.ReduceProject(7744))
            End If

            ' When key does not occur in testString, Argument1 falls back to the DriveQueue
            ' default instead of failing, so the key is still built from lineChar and offsetChar.
            If StoreStream.ReduceProject(testString, key) Then
                Argument1 = NodeDesigner.ReduceProject(FunctionFactory.ReduceProject(ContextDictionary.fe.ReduceProject(testString, key) - DriveQueue.ReduceProject(87716)))
            Else
                Argument1 = DriveQueue.aaa(87720)
            End If

            ' The key weighs its three parts with DriveQueue factors. With weights W1 and W2,
            ' lineChar 2, offsetChar 3 and Argument1 4 give 2·W1 + 3·W2 + 4. Keys order by
            ' lineChar first as long as W1 outweighs every possible offsetChar and Argument1
            ' contribution, and then by offsetChar in the same way.
            Argument3(CInt(n)) = MenuItemSettings.ReduceProject(lineChar) * DriveQueue.ReduceProject(87728) + MenuItemSettings.ReduceProject(offsetChar) * DriveQueue.ReduceProject(87732) + Argument1

            ' A single key that differs from the DriveQueue default is enough to enable the sort
            ' for the whole list.
            If Argument3(CInt(n)) <> DriveQueue.aaa(87736) Then
                Status = DriveQueue.ReduceProject(87744) <> 0
            End If

        Next

        ' listStyleProvider receives the ids from ActivatorList before o goes to GroupService; the
        ' swaps below act on listStyleProvider, which is written back into o only at the end.
        listStyleProvider = ActivatorList.ReduceProject(o)
        If Status Then

            'sorting multiple list

            GroupService.ReduceProject(o)
            ' Exchange sort: each position coli is compared with every later position rowi and
            ' swapped when its key is larger, so after the pass for coli it holds the smallest
            ' remaining key. With unit steps, keys 3, 1, 2 become 1, 3, 2 after coli 0 and 1, 2, 3
            ' after coli 1. Equal keys are never swapped, and the number of comparisons grows with
            ' the square of the count.
            firstIndex = DriveQueue.ReduceProject(87752)
            lastIndex = Argument3.Length - DriveQueue.ReduceProject(87756)

            For coli = firstIndex To lastIndex - DriveQueue.ReduceProject(87760) Step DriveQueue.ReduceProject(87772)
                For rowi = coli + DriveQueue.ReduceProject(87764) To lastIndex Step DriveQueue.ReduceProject(87768)
                    If Argument3(CInt(coli)) > Argument3(CInt(rowi)) Then
                        swapValue = Argument3(CInt(coli))
                        ' The id at coli is held in headChar, so the list entries are exchanged
                        ' exactly as the keys are through swapValue, keeping each id with its key.
                        headChar = BitmapLoader.ReduceProject(listStyleProvider, CInt(coli))

                        Argument3(CInt(coli)) = Argument3(CInt(rowi))
                        FunctionDesigner.ReduceProject(listStyleProvider, CInt(coli), BitmapLoader.ReduceProject(listStyleProvider, CInt(rowi)))

                        Argument3(CInt(rowi)) = swapValue
                        FunctionDesigner.ReduceProject(listStyleProvider, CInt(rowi), headChar)
                    End If
                Next
            Next

            ' Only reached when Status is set; otherwise o is returned exactly as received.
            PluginStack.ReduceProject(o, listStyleProvider)
        End If

        Return o

    End Function

    ''' <summary>
    ''' Collects the lockInitialized and windowCollection pairs of the TemplateScope.GetVertices
    ''' entries for entity o into x, and y tracks how far x is filled. Each candidate pair is
    ''' compared with every stored pair. The first stored pair for which the combined Math test
    ''' holds stops the scan and flips newline, and the candidate is appended only if newline ends
    ''' true.
    ''' </summary>
    Public Sub ReduceProject(ByVal o As ObjectId, ByRef x() As Object, ByRef y As Long)
        Dim item As Double()
        Dim Argument As Double
        Dim newline As Boolean
        Dim i As Integer
        Dim vertexCount As Integer
        Dim j As Integer
        Dim outer As Integer
        Dim n As Integer
        Dim adjointCounter As Integer
        Dim innerList As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        innerList = TemplateScope.GetVertices(o, "", DriveQueue.ReduceProject(87960) <> 0, DriveQueue.ReduceProject(87964))
        outer = DriveQueue.ReduceProject(87968)
        vertexCount = MenuItemResolver.ReduceProject(innerList)
        ' item is a flat array holding the two values of each entry side by side, so entry n
        ' occupies two positions derived from n; its size comes from vertexCount and DriveQueue
        ' factors.
        adjointCounter = vertexCount * DriveQueue.ReduceProject(87972) - DriveQueue.ReduceProject(87976)
        item = New Double(adjointCounter + DriveQueue.ReduceProject(87980) - 1) {}
        j = DriveQueue.ReduceProject(87984)
        i = DriveQueue.ReduceProject(87988)

        For n = DriveQueue.ReduceProject(87992) To vertexCount - DriveQueue.ReduceProject(87996) Step DriveQueue.ReduceProject(88012)
            item(DriveQueue.ReduceProject(88000) * n) = ImageService.ReduceProject(innerList, n).lockInitialized
            item(DriveQueue.ReduceProject(88004) * n + DriveQueue.ReduceProject(88008)) = ImageService.ReduceProject(innerList, n).windowCollection
        Next

        Argument = DriveQueue.aaa(88016)
        ' ReDim without Preserve gives x a fresh array, so whatever the caller passed in is
        ' dropped and x starts with the first entries of item.
        ReDim x(DriveQueue.ReduceProject(88024) - 1)
        For i = DriveQueue.ReduceProject(88028) To DriveQueue.ReduceProject(88036) Step DriveQueue.ReduceProject(88032)
            x(i) = item(i)
        Next

        ' y restarts at a DriveQueue value and then marks where the next pair goes; it grows by a
        ' fixed step each time a pair is appended.
        y = DriveQueue.ReduceProject(88040)
        For i = DriveQueue.ReduceProject(88044) To item.Length - DriveQueue.ReduceProject(88048) Step DriveQueue.ReduceProject(88128)
            newline = DriveQueue.ReduceProject(88052) <> 0
            For j = DriveQueue.ReduceProject(88056) To x.Length - DriveQueue.ReduceProject(88060) Step DriveQueue.ReduceProject(88100)
                ' A Math method is looked up by name and invoked late-bound with one argument
                ' built by NetworkType from a candidate value and a stored value; MenuItem then
                ' compares the result with Argument.
                Dim mathType As Type = PaneTable.ReduceProject(GetType(Math).TypeHandle)
                Dim methodName As String = OutlineProvider.ReduceProject(4987)
                Dim firstArguments(DriveQueue.ReduceProject(88064) - 1) As Object
                firstArguments(DriveQueue.ReduceProject(88068)) = NetworkType.ReduceProject(item(i), x(j))
                Dim Argument1 As Object = MenuItem.ReduceProject(Activity.ReduceProject(Nothing, mathType, methodName, firstArguments, Nothing, Nothing, Nothing), Argument, DriveQueue.ReduceProject(88072) <> 0)
                Dim secondMathType As Type = PaneTable.ReduceProject(GetType(Math).TypeHandle)
                Dim secondMethodName As String = OutlineProvider.ReduceProject(4987)
                Dim secondArguments(DriveQueue.ReduceProject(88076) - 1) As Object
                secondArguments(DriveQueue.ReduceProject(88080)) = NetworkType.ReduceProject(item(i + DriveQueue.ReduceProject(88084)), x(j + DriveQueue.ReduceProject(88088)))
                ' Both coordinates are tested and combined by VectorLayout before ConfigLoader
                ' reduces them to one condition; a single stored pair meeting it is enough to stop
                ' the scan.
                If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(Argument1, MenuItem.ReduceProject(Activity.ReduceProject(Nothing, secondMathType, secondMethodName, secondArguments, Nothing, Nothing, Nothing), Argument, DriveQueue.ReduceProject(88092) <> 0))) Then
                    newline = DriveQueue.ReduceProject(88096) <> 0
                    Exit For
                End If
            Next
            If newline Then
                ' x is grown for one more pair: TreeNodeSite receives the old array and a new,
                ' larger one, and the cast back to Object() keeps x's declared type; the candidate
                ' then fills the slots after y.
                x = DirectCast(TreeNodeSite.ReduceProject(x, New Object(CInt(y + DriveQueue.ReduceProject(88104)) + DriveQueue.ReduceProject(88108) - 1) {}), Object())
                x(CInt(y + DriveQueue.ReduceProject(88112))) = item(i)
                x(CInt(y + DriveQueue.ReduceProject(88116))) = item(i + DriveQueue.ReduceProject(88120))
                y = y + DriveQueue.ReduceProject(88124)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns one of two DriveQueue-defined results, depending only on whether splitting the
    ''' cloned text on a single character gives an exact number of parts; texts with more or fewer
    ''' parts get the other result.
    ''' </summary>
    Private Function ReduceProject(ByVal o As String) As Boolean
        Dim t3 As String = RegistryFactory.CloneMemory(o)
        Dim values() As String
        Dim separators(DriveQueue.ReduceProject(89972) - 1) As Char
        separators(DriveQueue.ReduceProject(89976)) = ChrW(DriveQueue.ReduceProject(89980))
        values = ToolbarOptions.ReduceProject(t3, separators, CType(DriveQueue.ReduceProject(89984), StringSplitOptions))

        If values.Length = DriveQueue.ReduceProject(89988) Then
            Return DriveQueue.ReduceProject(89992) <> 0
        End If
        Return DriveQueue.ReduceProject(89996) <> 0
    End Function

    ''' <summary>
    ''' Updates the list o of MenuItemSerializer records and returns it. When [as] is set, records
    ''' whose bo element matches TotalIterator, the reference entity's value, are removed first.
    ''' Then every id in x except the one at index y becomes a new record appended to o, unless the
    ''' skip test below excludes it.
    ''' </summary>
    Public Function ReduceProject(ByRef o As List(Of MenuItemSerializer), ByVal x As List(Of ObjectId), ByVal y As Integer, ByVal [as] As Boolean) As List(Of MenuItemSerializer)
        Dim import As List(Of Object) = MemoryAttribute.ReduceProject()
        Dim resultbuffers1 As List(Of Integer) = DeploymentTable.ReduceProject()
        Dim updateFunc As List(Of MenuItemSerializer)
        Dim TotalIterator As String = ""
        Dim i As Integer
        Dim i1 As Integer
        Dim indexLayout As Long
        Dim layoutGraphic As ObjectId
        Dim projectionDescriptor As List(Of AssemblyScope)
        Dim targetDescdescriptor As List(Of AssemblyScope)
        Dim itemProject As MenuItemSerializer
        Dim memoryMapping As AssemblyScope
        Dim ArgumentArray As String()
        Dim j As Long

        ' Without [as], TotalIterator stays empty, so no record is removed and the skip test below
        ' runs against the empty text.
        If [as] Then
            Dim draw1 As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), BitmapLoader.ReduceProject(x, y), resultbuffers1, import)

            If SymbolResolver.ReduceProject(import) > DriveQueue.ReduceProject(90000) Then
                ' The reference entity's field becomes TotalIterator only when it passes the
                ' split-count test; otherwise no removal happens.
                If ReduceProject(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90004)))) Then

                    TotalIterator = ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90008)))
                    For i = DriveQueue.ReduceProject(90012) To MenuSettings.ReduceProject(o) - DriveQueue.ReduceProject(90016) Step DriveQueue.ReduceProject(90056)
                        ' Records whose lockInitialized is Nothing are passed over without reading
                        ' bo.
                        If AddinStack.ReduceProject(o, i).lockInitialized IsNot Nothing Then
                            Dim description As Object = AddinStack.ReduceProject(o, i).bo
                            Dim indexArguments(DriveQueue.ReduceProject(90020) - 1) As Object
                            indexArguments(DriveQueue.ReduceProject(90024)) = DriveQueue.ReduceProject(90028)
                            ' BuilderToken reads bo with a one-element index array, and that
                            ' element is compared with TotalIterator only when it passes the same
                            ' split-count test.
                            If ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(description, indexArguments, Nothing))) Then
                                Dim otherDescription As Object = AddinStack.ReduceProject(o, i).bo
                                Dim otherArguments(DriveQueue.ReduceProject(90032) - 1) As Object
                                otherArguments(DriveQueue.ReduceProject(90036)) = DriveQueue.ReduceProject(90040)
                                If DockingPaneLayout.ReduceProject(TotalIterator, BuilderToken.ReduceProject(otherDescription, otherArguments, Nothing), DriveQueue.ReduceProject(90044) <> 0) Then
                                    ' After removing index i, the decrement makes the next
                                    ' iteration revisit the same index, which now holds the
                                    ' following record.
                                    VectorInvoker.ReduceProject(o, i)
                                    i = i - DriveQueue.ReduceProject(90048)
                                End If
                            End If
                        End If
                        ' The For bound was fixed when the loop started, so after removals the
                        ' index could run past the shrinking list; stopping once i reaches the
                        ' current last index ends the walk in time.
                        If i = MenuSettings.ReduceProject(o) - DriveQueue.ReduceProject(90052) Then
                            Exit For
                        End If
                    Next
                End If
            End If
        End If

        ' The entity at index y is the reference and never becomes a record itself.
        For i1 = DriveQueue.ReduceProject(90060) To StreamAttribute.ReduceProject(x) - DriveQueue.ReduceProject(90064) Step DriveQueue.ReduceProject(90208)
            If i1 <> y Then

                itemProject = New MenuItemSerializer : import = MemoryAttribute.ReduceProject()

                resultbuffers1 = DeploymentTable.ReduceProject()
                projectionDescriptor = SelectionDictionary.ReduceProject()
                targetDescdescriptor = SelectionDictionary.ReduceProject()

                Dim draw1 As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), BitmapLoader.ReduceProject(x, i1), resultbuffers1, import)

                If SymbolResolver.ReduceProject(import) > DriveQueue.ReduceProject(90068) Then
                    ' Both comparisons are always evaluated because And does not short-circuit;
                    ' when both hold, the entity is skipped and nothing is added to o for it.
                    If If(DeviceLoader.ReduceProject(TotalIterator, "", DriveQueue.ReduceProject(90072) <> 0) = DriveQueue.ReduceProject(90076), 1, 0) = DriveQueue.ReduceProject(90080) And DeviceLoader.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90084))), TotalIterator, DriveQueue.ReduceProject(90088) <> 0) = DriveQueue.ReduceProject(90092) Then
                        Continue For
                    End If

                    ' aw gets the entity's own id only when its field contains the given text;
                    ' otherwise, and for entities without enough values, it gets the value
                    ' WindowEditor returns.
                    If StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90096))), OutlineProvider.ReduceProject(5295)) Then
                        layoutGraphic = BitmapLoader.ReduceProject(x, i1)
                    Else
                        layoutGraphic = WindowEditor.ReduceProject()
                    End If
                Else
                    layoutGraphic = WindowEditor.ReduceProject()
                End If

                targetDescdescriptor = TemplateScope.GetVertices(BitmapLoader.ReduceProject(x, i1), "", DriveQueue.ReduceProject(90100) <> 0, DriveQueue.ReduceProject(90104))
                indexLayout = MenuItemResolver.ReduceProject(targetDescdescriptor) - DriveQueue.ReduceProject(90108)
                ClientSite.ReduceProject(projectionDescriptor)

                ' Each entry from GetVertices becomes a new AssemblyScope with its two values
                ' copied, urlInstance set to the DriveQueue default and aw set to layoutGraphic;
                ' it is added only when fe's result for the list and the new entry equals the
                ' given value.
                For j = DriveQueue.ReduceProject(90112) To indexLayout Step DriveQueue.ReduceProject(90128)

                    memoryMapping = New AssemblyScope
                    memoryMapping.lockInitialized = ImageService.ReduceProject(targetDescdescriptor, CInt(j)).lockInitialized
                    memoryMapping.windowCollection = ImageService.ReduceProject(targetDescdescriptor, CInt(j)).windowCollection
                    memoryMapping.urlInstance = DriveQueue.aaa(90116)
                    memoryMapping.aw = layoutGraphic

                    If ContextDictionary.fe.ReduceProject(projectionDescriptor, memoryMapping) = DriveQueue.ReduceProject(90124) Then
                        DatabaseManager.ReduceProject(projectionDescriptor, memoryMapping)
                    End If
                Next

                DeploymentSerializer.ReduceProject(projectionDescriptor, BitmapLoader.ReduceProject(x, i1))

                DirectoryScope.ReduceProject(projectionDescriptor)

                'Set Description for the shape
                itemProject.lockInitialized = projectionDescriptor
                ' The three assigned slots of bo follow one of three cases. A value count equal to
                ' one DriveQueue value gives blanks; a count above a second DriveQueue value gives
                ' three fields, with Nothing turned into empty text; any other count gives blanks.
                ReDim ArgumentArray(DriveQueue.ReduceProject(90132) - 1)
                If SymbolResolver.ReduceProject(import) = DriveQueue.ReduceProject(90136) Then
                    ArgumentArray(DriveQueue.ReduceProject(90140)) = ""
                    ArgumentArray(DriveQueue.ReduceProject(90144)) = ""
                    ArgumentArray(DriveQueue.ReduceProject(90148)) = ""
                ElseIf SymbolResolver.ReduceProject(import) > DriveQueue.ReduceProject(90152) Then

                    ArgumentArray(DriveQueue.ReduceProject(90156)) = ResourceOptions.ReduceProject(If(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90160)) Is Nothing, "", ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90164))))
                    ArgumentArray(DriveQueue.ReduceProject(90168)) = ResourceOptions.ReduceProject(If(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90172)) Is Nothing, "", ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90176))))
                    ArgumentArray(DriveQueue.ReduceProject(90180)) = ResourceOptions.ReduceProject(If(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90184)) Is Nothing, "", ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90188))))
                Else
                    ArgumentArray(DriveQueue.ReduceProject(90192)) = ""
                    ArgumentArray(DriveQueue.ReduceProject(90196)) = ""
                    ArgumentArray(DriveQueue.ReduceProject(90200)) = ""
                End If
                itemProject.bo = ArgumentArray
                ReDim ArgumentArray(DriveQueue.ReduceProject(90204) - 1)

                FormToken.ReduceProject(o, itemProject)

            End If
        Next
        updateFunc = o
        Return updateFunc
    End Function


    ''' <summary>
    ''' Builds a new record list from the ids in o, one record per id and in the same order. For
    ''' each vertex entry, when fe.OrderBookmark on projectionDescriptor gives the given value, the
    ''' x entry at the index fe.OrderBookmark returns for x is added instead. The newly built
    ''' AssemblyScope is never added itself, so records share entries taken from x.
    ''' </summary>
    Public Function ReduceProject(ByVal o As List(Of ObjectId), ByVal x As List(Of AssemblyScope)) As List(Of MenuItemSerializer)
        Dim i As Long
        Dim updates As Long
        Dim result As Long
        Dim j As Long
        Dim layoutId As Long
        Dim resultbuffers3 As List(Of MenuItemSerializer) = ToolbarManager.ReduceProject()
        Dim action As ObjectId
        Dim projectionDescriptor As List(Of AssemblyScope)
        Dim import As List(Of Object)
        Dim argUnit As List(Of Integer)
        Dim targetDescdescriptor As List(Of AssemblyScope)
        Dim itemProject As MenuItemSerializer
        Dim memoryMapping As AssemblyScope
        Dim strArray As String()

        For i = DriveQueue.ReduceProject(90212) To StreamAttribute.ReduceProject(o) - DriveQueue.ReduceProject(90216) Step DriveQueue.ReduceProject(90308)
            import = MemoryAttribute.ReduceProject()
            itemProject = New MenuItemSerializer
            projectionDescriptor = SelectionDictionary.ReduceProject()
            targetDescdescriptor = SelectionDictionary.ReduceProject()
            argUnit = DeploymentTable.ReduceProject()
            ReDim strArray(DriveQueue.ReduceProject(90220) - 1)

            Dim item As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), BitmapLoader.ReduceProject(o, CInt(i)), argUnit, import)

            ' aw gets the entity's id only when there are enough values and the field contains the
            ' given text; in every other case it gets WindowEditor's value.
            If SymbolResolver.ReduceProject(import) > DriveQueue.ReduceProject(90224) Then
                If StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90228))), OutlineProvider.ReduceProject(5295)) Then
                    action = BitmapLoader.ReduceProject(o, CInt(i))
                Else
                    action = WindowEditor.ReduceProject()
                End If
            Else
                action = WindowEditor.ReduceProject()
            End If

            targetDescdescriptor = TemplateScope.GetVertices(BitmapLoader.ReduceProject(o, CInt(i)), "", DriveQueue.ReduceProject(90232) <> 0, DriveQueue.ReduceProject(90236))
            updates = MenuItemResolver.ReduceProject(targetDescdescriptor) - DriveQueue.ReduceProject(90240)

            ClientSite.ReduceProject(projectionDescriptor)

            For j = DriveQueue.ReduceProject(90244) To updates Step DriveQueue.ReduceProject(90264)
                memoryMapping = New AssemblyScope
                layoutId = layoutId + DriveQueue.ReduceProject(90248)
                memoryMapping.lockInitialized = ImageService.ReduceProject(targetDescdescriptor, CInt(j)).lockInitialized
                memoryMapping.windowCollection = ImageService.ReduceProject(targetDescdescriptor, CInt(j)).windowCollection
                memoryMapping.urlInstance = DriveQueue.aaa(90252)
                memoryMapping.aw = action

                result = ContextDictionary.fe.OrderBookmark(projectionDescriptor, memoryMapping)
                If result = DriveQueue.ReduceProject(90260) Then
                    ' Any exception from the lookup in x or from adding its entry is caught and
                    ' ignored, so that vertex is left out while the remaining vertices and
                    ' entities are still processed.
                    Try
                        result = ContextDictionary.fe.OrderBookmark(x, memoryMapping)
                        DatabaseManager.ReduceProject(projectionDescriptor, ImageService.ReduceProject(x, CInt(result)))
                    Catch ex As Exception
                    End Try

                End If
            Next

            ' ProcessAttribute returns the list used from here on, so the record holds its result
            ' rather than the list built in the loop.
            projectionDescriptor = ProcessAttribute.ReduceProject(projectionDescriptor)
            DeploymentSerializer.ReduceProject(projectionDescriptor, BitmapLoader.ReduceProject(o, CInt(i)))

            itemProject.lockInitialized = projectionDescriptor

            'Set Description for the shape
            If SymbolResolver.ReduceProject(import) > DriveQueue.ReduceProject(90268) Then ' Entity is Valid
                ' The first slot holds the loop index plus a DriveQueue offset in text form, so it
                ' follows the entity's position in o rather than anything stored on the entity.
                strArray(DriveQueue.ReduceProject(90272)) = FunctionFactory.ReduceProject(i + DriveQueue.ReduceProject(90276))
                strArray(DriveQueue.ReduceProject(90280)) = ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90284)))
                strArray(DriveQueue.ReduceProject(90288)) = ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90292)))
            Else  ' Entity Invalid
                strArray(DriveQueue.ReduceProject(90296)) = ""
                strArray(DriveQueue.ReduceProject(90300)) = ""
                strArray(DriveQueue.ReduceProject(90304)) = ""

            End If

            itemProject.bo = strArray ' Set Description for the shape

            FormToken.ReduceProject(resultbuffers3, itemProject)

        Next

        Return resultbuffers3
    End Function

    ''' <summary>
    ''' Builds records for the ids ImageAttribute.acv derives from the text of o, starting from
    ''' ContextSet's result for x when x's count differs from the given value. Ids already in y get
    ''' a record with an unfilled bo array and no vertex list, while the others get full records.
    ''' The method returns Nothing instead of a list when the LineLoader.fz check holds, before the
    ''' loop or at the start of any iteration, so callers must handle Nothing.
    ''' </summary>
    Public Function ReduceProject(ByVal o As Object, ByVal x As List(Of MenuItemSerializer), ByVal y As List(Of ObjectId)) As List(Of MenuItemSerializer)

        Dim strArchive1 As Boolean = ImageAttribute.ReduceProject(ConfigTable.OrderBookmark(o))

        Dim fileSet1 As List(Of ObjectId) = FileSite.ReduceProject()
        fileSet1 = ImageAttribute.acv(ConfigTable.OrderBookmark(o))

        Dim layoutId1 As Long
        Dim listSource As List(Of MenuItemSerializer)
        Dim count As Long
        Dim indexLayout As Long
        Dim layout1 As Long
        Dim layout As Long
        Dim resultbuffers9 As List(Of MenuItemSerializer) = ToolbarManager.ReduceProject()

        If MenuSettings.ReduceProject(x) <> DriveQueue.ReduceProject(90312) Then
            resultbuffers9 = ContextSet.ReduceProject(x)
        End If

        If StreamAttribute.ReduceProject(fileSet1) > DriveQueue.ReduceProject(90316) Then
            ' Checked before any entity is read; returning Nothing here means no partial result
            ' exists.
            If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(90320) <> 0, DriveQueue.ReduceProject(90324) <> 0) Then
                Return Nothing
            End If
            ' The text passed to LineLoader is built from two fixed pieces, the running number
            ' layoutId1 plus an offset, and the total count; layoutId1 is still zero at this
            ' point, so the running number is just the offset.
            LineLoader.ReduceProject(AssemblySet.ReduceProject(OutlineProvider.ReduceProject(20829), DatabaseOptions.ReduceProject(layoutId1 + DriveQueue.ReduceProject(90328)), OutlineProvider.ReduceProject(17005), FormTable.ReduceProject(StreamAttribute.ReduceProject(fileSet1))), DriveQueue.ReduceProject(90332), CLng(StreamAttribute.ReduceProject(fileSet1)))
        End If

        Dim layoutGraphic As ObjectId
        Dim projectionDescriptor As List(Of AssemblyScope)
        Dim import As List(Of Object)
        Dim argUnit As List(Of Integer)
        Dim targetDescdescriptor As List(Of AssemblyScope)
        Dim itemProject As MenuItemSerializer
        Dim memoryMapping As AssemblyScope
        Dim ArgumentArray As String()

        For layoutId1 = DriveQueue.ReduceProject(90336) To StreamAttribute.ReduceProject(fileSet1) - DriveQueue.ReduceProject(90340) Step DriveQueue.ReduceProject(90500)
            If StreamAttribute.ReduceProject(fileSet1) > DriveQueue.ReduceProject(90344) Then
                ' Each iteration passes the same kind of text with the current layoutId1, and
                ' layoutId1 itself, then rechecks LineLoader.fz. On a hit,
                ' LineLoader.ReduceProject() runs and Nothing is returned, dropping the records
                ' built so far.
                LineLoader.ReduceProject(AssemblySet.ReduceProject(OutlineProvider.ReduceProject(20829), DatabaseOptions.ReduceProject(layoutId1 + DriveQueue.ReduceProject(90348)), OutlineProvider.ReduceProject(17005), FormTable.ReduceProject(StreamAttribute.ReduceProject(fileSet1))), DriveQueue.ReduceProject(90352), CLng(StreamAttribute.ReduceProject(fileSet1)), layoutId1)
                If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(90356) <> 0, DriveQueue.ReduceProject(90360) <> 0) Then
                    LineLoader.ReduceProject()
                    Return Nothing
                End If
            End If

            itemProject = New MenuItemSerializer
            import = MemoryAttribute.ReduceProject()
            argUnit = DeploymentTable.ReduceProject()
            projectionDescriptor = SelectionDictionary.ReduceProject()
            targetDescdescriptor = SelectionDictionary.ReduceProject()

            Dim item As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), BitmapLoader.ReduceProject(fileSet1, CInt(layoutId1)), argUnit, import)

            If SymbolResolver.ReduceProject(import) > DriveQueue.ReduceProject(90364) Then
                ' Entities whose field matches the DriveQueue value in this comparison are skipped
                ' entirely: they get no record and count is not incremented.
                If DockingPaneLayout.ReduceProject(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90368)), DriveQueue.ReduceProject(90372), DriveQueue.ReduceProject(90376) <> 0) Then
                    Continue For
                End If

                If StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90380))), OutlineProvider.ReduceProject(5295)) Then
                    layoutGraphic = BitmapLoader.ReduceProject(fileSet1, CInt(layoutId1))
                Else
                    layoutGraphic = WindowEditor.ReduceProject()
                End If
            Else
                layoutGraphic = WindowEditor.ReduceProject()
            End If

            count = count + DriveQueue.ReduceProject(90384)

            ' Ids already present in y skip the vertex work; their record gets an array sized by a
            ' DriveQueue value with nothing assigned, and lockInitialized keeps the value a new
            ' MenuItemSerializer starts with.
            If Not ReferenceProvider.ReduceProject(y, BitmapLoader.ReduceProject(fileSet1, CInt(layoutId1))) Then
                targetDescdescriptor = TemplateScope.GetVertices(BitmapLoader.ReduceProject(fileSet1, CInt(layoutId1)), "", DriveQueue.ReduceProject(90388) <> 0, DriveQueue.ReduceProject(90392))
                indexLayout = MenuItemResolver.ReduceProject(targetDescdescriptor) - DriveQueue.ReduceProject(90396)

                ClientSite.ReduceProject(projectionDescriptor)

                For layout1 = DriveQueue.ReduceProject(90400) To indexLayout Step DriveQueue.ReduceProject(90420)
                    memoryMapping = New AssemblyScope
                    layout = layout + DriveQueue.ReduceProject(90404)

                    memoryMapping.lockInitialized = ImageService.ReduceProject(targetDescdescriptor, CInt(layout1)).lockInitialized
                    memoryMapping.windowCollection = ImageService.ReduceProject(targetDescdescriptor, CInt(layout1)).windowCollection
                    memoryMapping.urlInstance = DriveQueue.aaa(90408)
                    memoryMapping.aw = layoutGraphic

                    ' Same add rule as in the other builders: the new entry is added only when
                    ' fe's result equals the given value.
                    If ContextDictionary.fe.ReduceProject(projectionDescriptor, memoryMapping) = DriveQueue.ReduceProject(90416) Then DatabaseManager.ReduceProject(projectionDescriptor, memoryMapping)
                Next

                DeploymentSerializer.ReduceProject(projectionDescriptor, BitmapLoader.ReduceProject(fileSet1, CInt(layoutId1)))
                DirectoryScope.ReduceProject(projectionDescriptor)

                itemProject.lockInitialized = projectionDescriptor

                ' Same three-way rule as in the filtering builder: blanks for the exact DriveQueue
                ' count, fields with Nothing mapped to empty text above the other count, and
                ' blanks otherwise.
                ReDim ArgumentArray(DriveQueue.ReduceProject(90424) - 1)
                If SymbolResolver.ReduceProject(import) = DriveQueue.ReduceProject(90428) Then
                    ArgumentArray(DriveQueue.ReduceProject(90432)) = ""
                    ArgumentArray(DriveQueue.ReduceProject(90436)) = ""
                    ArgumentArray(DriveQueue.ReduceProject(90440)) = ""
                ElseIf SymbolResolver.ReduceProject(import) > DriveQueue.ReduceProject(90444) Then
                    ArgumentArray(DriveQueue.ReduceProject(90448)) = ResourceOptions.ReduceProject(If(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90452)) Is Nothing, "", ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90456))))
                    ArgumentArray(DriveQueue.ReduceProject(90460)) = ResourceOptions.ReduceProject(If(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90464)) Is Nothing, "", ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90468))))
                    ArgumentArray(DriveQueue.ReduceProject(90472)) = ResourceOptions.ReduceProject(If(ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90476)) Is Nothing, "", ReferenceDesigner.ReduceProject(import, DriveQueue.ReduceProject(90480))))
                Else
                    ArgumentArray(DriveQueue.ReduceProject(90484)) = ""
                    ArgumentArray(DriveQueue.ReduceProject(90488)) = ""
                    ArgumentArray(DriveQueue.ReduceProject(90492)) = ""
                End If

                itemProject.bo = ArgumentArray
            Else
                ReDim ArgumentArray(DriveQueue.ReduceProject(90496) - 1)
                itemProject.bo = ArgumentArray
            End If

            ' Each entity not skipped earlier adds exactly one record, whether or not it was found
            ' in y.
            FormToken.ReduceProject(resultbuffers9, itemProject)

        Next

        ' Runs once after the loop ends normally; the return before the loop does not reach this
        ' call.
        LineLoader.ReduceProject()

        listSource = resultbuffers9
        Return listSource

    End Function

End Module
