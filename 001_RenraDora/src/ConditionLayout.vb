' Reads per-entity data for AutoCAD ObjectIds through one shared read call that takes a code list
' and a value list, and uses those values to write table rows, reorder id lists and build lists of
' MenuItemSerializer records. Each record holds AssemblyScope point items and a three-slot text
' array. The reorder routine splits ids into a matched group, sorted by a name-and-label key, and
' a rest group, which SortByWeight orders by a weight computed from text fields. It then refills
' the caller's list from the rest group and then the matched group. The three record builders
' share one per-id path: read the data, pick an owner id, copy the points into fresh items, then
' append the record; the last builder also drives a progress display and returns Nothing when it
' reports a cancel.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Module ConditionLayout

    ''' <summary>
    ''' Writes row y of the string grid x for one entity. When the entity's code count has the
    ''' expected size, fourteen columns are filled from value slots. Otherwise every column in the
    ''' loop range gets an empty string, so the row is written on both paths.
    ''' </summary>
    Private Sub WriteRow(ByVal o As ObjectId, ByRef x As String(,), ByRef y As Integer)
        Dim values As List(Of Object)
        ' The code never reassigns codes or values after the DeploymentAttribute call, so every
        ' value slot read below is whatever that call leaves in these lists.
        Dim codes As List(Of Integer) = EmulatorInfo.FreeView()
        values = DiskType.FreeView()
        Dim result As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), o, codes, values)
        Dim n As Integer
        ' The size of codes minus a constant is checked against an expected count. Only on a match
        ' does the code index the fixed value slots below, so an entity with another shape never
        ' reaches those reads.
        Dim count As Integer = EmulatorSite.FreeView(codes) - PackageScope.FreeView(87428)
        If count = PackageScope.FreeView(87432) Then
            ' Each call fills one cell of row y: the first constant is the column and the value
            ' slot is converted through DomainSettings. The fourteen calls pair their column and
            ' slot constants in lockstep.
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87436), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87440))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87444), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87448))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87452), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87456))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87460), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87464))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87468), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87472))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87476), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87480))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87484), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87488))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87492), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87496))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87500), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87504))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87508), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87512))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87516), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87520))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87524), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87528))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87532), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87536))))
            ActivatorFactory.FreeView(x, PackageScope.FreeView(87540), y, DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87544))))
        Else
            ' This fallback blanks the columns in the loop range instead of skipping the row.
            For n = PackageScope.FreeView(87548) To PackageScope.FreeView(87556) Step PackageScope.FreeView(87552)
                ActivatorFactory.FreeView(x, n, y, "")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reorders the id list o in place and returns the same list. Ids whose name passes the
    ''' character test and is non-empty go to matched, with a key in labels; all others go to rest.
    ''' The matched group is sorted by key, the rest group by SortByWeight, and o is rebuilt from
    ''' the two groups.
    ''' </summary>
    Friend Function FreeView(ByRef o As List(Of ObjectId)) As List(Of ObjectId)
        Dim values As List(Of Object)
        Dim codes As List(Of Integer) = EmulatorInfo.FreeView()
        values = DiskType.FreeView()
        Dim labels As List(Of String)
        Dim rest As List(Of ObjectId)
        Dim matched As List(Of ObjectId) = ReferenceManager.FreeView()
        rest = ReferenceManager.FreeView()
        labels = BuilderDictionary.FreeView()
        Dim n As Integer
        Dim name As String
        Dim code As Integer
        Dim label As String
        Dim parts As String()
        Dim ch As Char
        Dim code2 As Integer
        Dim keys As String()
        Dim ids As ObjectId()
        ' Visits every id in o. The per-id reads reuse the same codes and values lists on each
        ' pass.
        For n = PackageScope.FreeView(87560) To ResourceInfo.FreeView(o) - PackageScope.FreeView(87564) Step PackageScope.FreeView(87632)
            Dim result As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), PartitionAttribute.FreeView(o, n), codes, values)
            Dim text As String = PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(87568)))
            Dim separators As String() = New String(PackageScope.FreeView(87572) - 1) {}
            separators(PackageScope.FreeView(87576)) = NodeEventArgs.FreeView(5874)
            parts = DockingPaneSet.FreeView(text, separators, CType(PackageScope.FreeView(87580), StringSplitOptions))
            name = DeploymentLoader.DetachTreeNode(DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(87584))))
            For Each ch In name
                If TreeNodeDesigner.FreeView(ch) Then
                    name = ""
                    Exit For
                End If
            Next
            label = ""
            ' The label comes from one part of the split text, or from another part when the first
            ' one converts to the tested constant. Both paths format the number through the same
            ' EditorDictionary call with their own constants.
            code = ConditionLoader.FreeView(parts(PackageScope.FreeView(87596)))
            If code <> PackageScope.FreeView(87600) Then
                label = EditorDictionary.FreeView(DockingPaneScope.FreeView(code), PackageScope.FreeView(87604), ChrW(PackageScope.FreeView(87608)))
            Else
                code2 = ConditionLoader.FreeView(parts(PackageScope.FreeView(87612)))
                label = EditorDictionary.FreeView(DockingPaneScope.FreeView(code2), PackageScope.FreeView(87616), ChrW(PackageScope.FreeView(87620)))
            End If
            ' Compares name with the empty string. Each matched id adds exactly one key to labels,
            ' so labels and matched grow in step.
            If BitmapResolver.FreeView(name, "", PackageScope.FreeView(87624) <> 0) <> PackageScope.FreeView(87628) Then
                DialogToken.FreeView(labels, MenuItemSettings.FreeView(name, NodeEventArgs.FreeView(5874), label))
                ResourceManager.FreeView(matched, PartitionAttribute.FreeView(o, n))
            Else
                ResourceManager.FreeView(rest, PartitionAttribute.FreeView(o, n))
            End If
        Next
        ' The sort runs only when the two counts agree, since Array.Sort with a keys array and an
        ' items array needs them paired by index. For example, keys {"b","a"} with ids {id1,id2}
        ' give ids {id2,id1}.
        If ClientScope.FreeView(labels) = ResourceInfo.FreeView(matched) Then
            keys = ProjectService.FreeView(labels)
            ids = AssemblyAttribute.FreeView(matched)
            Array.Sort(Of String, ObjectId)(keys, ids)
            matched = ids.ToList()
        End If
        ' The rest group is reordered by its computed weights and does not use labels.
        rest = SortByWeight(rest)
        ' o is passed to DriveEditor and then to ContextStack with rest before matched. Because o
        ' is ByRef and returned, the caller gets this same rebuilt list back.
        DriveEditor.FreeView(o)
        ContextStack.FreeView(o, rest)
        ContextStack.FreeView(o, matched)
        Return o
    End Function

    ''' <summary>
    ''' Computes one Double weight per id from text fields and reorders o by ascending weight with a
    ''' swap sort. The sort runs only when sortNeeded is changed by a weight that differs from the
    ''' tested value; otherwise o is returned as it was.
    ''' </summary>
    Private Function SortByWeight(ByRef o As List(Of ObjectId)) As List(Of ObjectId)
        Dim sorted As List(Of ObjectId)
        Dim values As List(Of Object)
        Dim text As String
        Dim codes As List(Of Integer) = EmulatorInfo.FreeView()
        values = DiskType.FreeView()
        Dim i As Long
        ' One weight slot per index of o; weights(i) stays tied to the id at position i through
        ' the sort.
        Dim weights As Double() = New Double(ResourceInfo.FreeView(o) - PackageScope.FreeView(87636)) {}
        Dim prefix As String
        Dim spare As List(Of ObjectId) = ReferenceManager.FreeView()
        Dim sortNeeded As Boolean = PackageScope.FreeView(87644) <> 0
        prefix = ""
        Dim letter, nextLetter, key As String
        Dim tail As Double
        Dim head As String
        Dim pos As Integer
        Dim tmpId As ObjectId
        Dim first, a, b, last As Long
        Dim tmp As Double
        For i = PackageScope.FreeView(87648) To ResourceInfo.FreeView(o) - PackageScope.FreeView(87652) Step PackageScope.FreeView(87772)
            Dim data As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), PartitionAttribute.FreeView(o, CInt(i)), codes, values)
            ' The four tests are tried in order and the first field that passes GroupHelper sets
            ' prefix; later tests are not checked.
            If GroupHelper.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(87656))), NodeEventArgs.FreeView(13457)) Then
                prefix = NodeEventArgs.FreeView(13457)
            ElseIf GroupHelper.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(87660))), NodeEventArgs.FreeView(13473)) Then
                prefix = NodeEventArgs.FreeView(13473)
            ElseIf GroupHelper.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(87664))), NodeEventArgs.FreeView(13466)) Then
                prefix = NodeEventArgs.FreeView(13466)
            ElseIf GroupHelper.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(87668))), NodeEventArgs.FreeView(13482)) Then
                prefix = NodeEventArgs.FreeView(13482)
            End If
            ' text is chosen three ways: the fixed string when the field is empty; the fixed
            ' string combined with the field by OutlineProvider when the transformed field differs
            ' from the fixed string; otherwise the field itself.
            If BitmapResolver.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(87672))), "", PackageScope.FreeView(87676) <> 0) = PackageScope.FreeView(87680) Then
                text = NodeEventArgs.FreeView(8479)
            ElseIf BitmapResolver.FreeView(PcitureFactory.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(87684))), PackageScope.FreeView(87688)), NodeEventArgs.FreeView(8479), PackageScope.FreeView(87692) <> 0) <> PackageScope.FreeView(87696) Then
                text = OutlineProvider.FreeView(NodeEventArgs.FreeView(8479), PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(87700))))
            Else
                text = PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(87704)))
            End If
            ' pos is where the marker string sits in text. When the lookup returns the tested
            ' constant, pos instead comes from DialogScope on the whole text, and head is then cut
            ' from text using pos.
            pos = ActivatorEditor.FreeView(text, NodeEventArgs.FreeView(7824))
            If pos = PackageScope.FreeView(87708) Then
                pos = DialogScope.FreeView(text)
            End If
            head = CommandDictionary.FreeView(text, PackageScope.FreeView(87712), pos)
            letter = OutlineSet.FreeView(ContextDictionary.fe.FreeView(head, prefix) - PackageScope.FreeView(87716))
            nextLetter = NodeEventArgs.FreeView(226)
            ' When the field holds the marker, prefix is extended with letter and the marker. head
            ' is then cut again so nextLetter is measured against the longer prefix, and that
            ' longer prefix carries into the next id.
            If GroupHelper.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(87720))), NodeEventArgs.FreeView(10602)) Then
                prefix = MenuItemSettings.FreeView(prefix, letter, NodeEventArgs.FreeView(10602))
                pos = ActivatorEditor.FreeView(text, NodeEventArgs.FreeView(7824))
                If pos = PackageScope.FreeView(87724) Then
                    pos = DialogScope.FreeView(text)
                End If
                head = CommandDictionary.FreeView(text, PackageScope.FreeView(87728), pos)
                nextLetter = OutlineSet.FreeView(ContextDictionary.fe.FreeView(head, prefix) - PackageScope.FreeView(87732))
            End If
            If GroupHelper.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(87736))), NodeEventArgs.FreeView(10602)) Then
                key = MenuItemSettings.FreeView(prefix, nextLetter, NodeEventArgs.FreeView(13496))
            Else
                key = MenuItemSettings.FreeView(prefix, letter, NodeEventArgs.FreeView(7824))
            End If
            ' tail is the numeric text found after the key's position in text. When text does not
            ' hold the key, tail is a fixed Double from PackageScope.aaa.
            If GroupHelper.FreeView(text, key) Then
                tail = DialogTable.FreeView(OutlineSet.FreeView(ContextDictionary.fe.FreeView(text, key) - PackageScope.FreeView(87740)))
            Else
                tail = PackageScope.aaa(87744)
            End If
            ' Weight is letter times one constant plus nextLetter times another, plus tail. The
            ' multipliers set how much each part counts when two ids are compared.
            weights(i) = ConditionLoader.FreeView(letter) * PackageScope.FreeView(87752) + ConditionLoader.FreeView(nextLetter) * PackageScope.FreeView(87756) + tail
            If weights(i) <> PackageScope.aaa(87760) Then
                sortNeeded = PackageScope.FreeView(87768) <> 0
            End If
        Next
        ' sorted must be a list distinct from o, because o is passed to DriveEditor before the
        ' swaps read sorted and then refilled from it.
        sorted = GroupStack.FreeView(o)
        If sortNeeded Then
            DriveEditor.FreeView(o)
            first = PackageScope.FreeView(87776)
            last = weights.Length - PackageScope.FreeView(87780)
            ' For each position a, every later b with a smaller weight is swapped into a, so a
            ' ends with the smallest remaining weight. For example, weights 3,1,2 become 1,3,2 and
            ' then 1,2,3.
            For a = first To last - PackageScope.FreeView(87784) Step PackageScope.FreeView(87796)
                For b = a + PackageScope.FreeView(87788) To last Step PackageScope.FreeView(87792)
                    ' The weight and the id at a and b are exchanged together, which keeps each
                    ' weight next to its own id.
                    If weights(a) > weights(b) Then
                        tmp = weights(a)
                        tmpId = PartitionAttribute.FreeView(sorted, CInt(a))
                        weights(a) = weights(b)
                        ProcessEventArgs.FreeView(sorted, CInt(a), PartitionAttribute.FreeView(sorted, CInt(b)))
                        weights(b) = tmp
                        ProcessEventArgs.FreeView(sorted, CInt(b), tmpId)
                    End If
                Next
            Next
            ContextStack.FreeView(o, sorted)
        End If
        Return o
    End Function

    ''' <summary>
    ''' Flattens an entity's points into a Double array of coordinate pairs and seeds x with a
    ''' leading range of them. It then walks the remaining pairs and appends a pair to x, advancing
    ''' y, when the tolerance comparison against the pairs already in x sets found.
    ''' </summary>
    Public Sub FreeView(ByVal o As ObjectId, ByRef x() As Object, ByRef y As Long)
        Dim values As Double()
        Dim tolerance As Double
        Dim found As Boolean
        Dim i, count, j, stride, k, upper As Integer
        Dim points As List(Of AssemblyScope) = DiskToken.FreeView()
        ' The points come from ComponentInvoker for id o; count drives both the array size and the
        ' fill loop.
        points = ComponentInvoker.FreeView(o, "", PackageScope.FreeView(87984) <> 0, PackageScope.FreeView(87988))
        stride = PackageScope.FreeView(87992)
        count = CommandFactory.FreeView(points)
        upper = count * PackageScope.FreeView(87996) - PackageScope.FreeView(88000)
        values = New Double(upper) {}
        j = PackageScope.FreeView(88008)
        i = PackageScope.FreeView(88012)
        For k = PackageScope.FreeView(88016) To count - PackageScope.FreeView(88020) Step PackageScope.FreeView(88036)
            values(PackageScope.FreeView(88024) * k) = ToolbarConverter.FreeView(points, k).uriDisposed
            values(PackageScope.FreeView(88028) * k + PackageScope.FreeView(88032)) = ToolbarConverter.FreeView(points, k).uriLength
        Next
        tolerance = PackageScope.aaa(88040)

        ' x is given a fixed size and filled from a fixed index range of values. That assumes the
        ' entity has enough points for those indexes to exist in values.
        ReDim x(PackageScope.FreeView(88048) - 1)
        For i = PackageScope.FreeView(88052) To PackageScope.FreeView(88060) Step PackageScope.FreeView(88056)
            x(i) = values(i)
        Next
        ' y is the running position for appends into x. Each accepted pair grows x with ReDim
        ' Preserve, which keeps the entries already stored.
        y = PackageScope.FreeView(88064)
        For i = PackageScope.FreeView(88068) To values.Length - PackageScope.FreeView(88072) Step PackageScope.FreeView(88152)
            found = PackageScope.FreeView(88076) <> 0
            ' Compares pair i against each pair j held in x. A Math method named by
            ' NodeEventArgs.FreeView(5067) is called by reflection on a ContextProvider result for
            ' each coordinate, and VectorStream weighs it against tolerance.
            For j = PackageScope.FreeView(88080) To x.Length - PackageScope.FreeView(88084) Step PackageScope.FreeView(88124)
                Dim args1 As Object() = New Object(PackageScope.FreeView(88088) - 1) {}
                args1(PackageScope.FreeView(88092)) = ContextProvider.FreeView(values(i), x(j))
                Dim diff1 As Object = VectorStream.FreeView(ClientStream.FreeView(Nothing, FunctionSet.FreeView(GetType(Math).TypeHandle), NodeEventArgs.FreeView(5067), args1, Nothing, Nothing, Nothing), tolerance, PackageScope.FreeView(88096) <> 0)
                Dim args2 As Object() = New Object(PackageScope.FreeView(88100) - 1) {}
                args2(PackageScope.FreeView(88104)) = ContextProvider.FreeView(values(i + PackageScope.FreeView(88108)), x(j + PackageScope.FreeView(88112)))
                ' Both coordinate results are combined through ToolboxManager and PaneEditor. The
                ' first j that passes stops the inner loop with found set from that branch's
                ' constant.
                If PaneEditor.FreeView(ToolboxManager.FreeView(diff1, VectorStream.FreeView(ClientStream.FreeView(Nothing, FunctionSet.FreeView(GetType(Math).TypeHandle), NodeEventArgs.FreeView(5067), args2, Nothing, Nothing, Nothing), tolerance, PackageScope.FreeView(88116) <> 0))) Then
                    found = PackageScope.FreeView(88120) <> 0
                    Exit For
                End If
            Next
            If found Then
                ' ReDim Preserve grows x so the two writes after it land inside the array; earlier
                ' pairs are kept.
                ReDim Preserve x(y + PackageScope.FreeView(88128))
                x(y + PackageScope.FreeView(88136)) = values(i)
                x(y + PackageScope.FreeView(88140)) = values(i + PackageScope.FreeView(88144))
                y += PackageScope.FreeView(88148)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Converts the string, splits it on one character and returns one constant when the piece
    ''' count equals the tested number, and another constant otherwise.
    ''' </summary>
    Private Function HasFieldCount(ByVal o As String) As Boolean
        Dim x As String = DeploymentLoader.DeleteLine(o)
        Dim separators As Char() = New Char(PackageScope.FreeView(89996) - 1) {}
        separators(PackageScope.FreeView(90000)) = ChrW(PackageScope.FreeView(90004))
        Dim x2() As String = DeviceQueue.FreeView(x, separators, CType(PackageScope.FreeView(90008), StringSplitOptions))
        If x2.Length = PackageScope.FreeView(90012) Then
            Return PackageScope.FreeView(90016) <> 0
        Else
            Return PackageScope.FreeView(90020) <> 0
        End If
    End Function

    ''' <summary>
    ''' Appends to o one MenuItemSerializer for each id in x except index y. When [as] is set, entries
    ''' of o whose field matches the key read from x(y) are removed first.
    ''' </summary>
    Public Function FreeView(ByRef o As List(Of MenuItemSerializer), ByVal x As List(Of ObjectId), ByVal y As Integer, ByVal [as] As Boolean) As List(Of MenuItemSerializer)
        ' Both lists are replaced for every id in the main loop; these first copies serve the [as]
        ' read of x(y).
        Dim values As List(Of Object) = DiskType.FreeView()
        Dim codes As List(Of Integer) = EmulatorInfo.FreeView()
        Dim key As String = ""
        Dim i, n As Integer
        Dim upper As Long
        Dim owner As ObjectId
        Dim items, source As List(Of AssemblyScope)
        Dim layout As MenuItemSerializer
        Dim item As AssemblyScope
        Dim texts As String()
        Dim k As Long
        If [as] Then
            Dim data As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), PartitionAttribute.FreeView(x, y), codes, values)
            If MenuType.FreeView(values) > PackageScope.FreeView(90024) Then
                If HasFieldCount(DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(90028)))) Then
                    key = DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(90032)))
                    For i = PackageScope.FreeView(90036) To View.FreeView(o) - PackageScope.FreeView(90040) Step PackageScope.FreeView(90080)
                        If BitmapType.FreeView(o, i).uriDisposed IsNot Nothing Then
                            Dim bo As Object = BitmapType.FreeView(o, i).bo
                            Dim args1 As Object() = New Object(PackageScope.FreeView(90044) - 1) {}
                            args1(PackageScope.FreeView(90048)) = PackageScope.FreeView(90052)
                            If HasFieldCount(DomainSettings.FreeView(PaneStack.FreeView(bo, args1, Nothing))) Then
                                Dim bo2 As Object = BitmapType.FreeView(o, i).bo
                                Dim args2 As Object() = New Object(PackageScope.FreeView(90056) - 1) {}
                                args2(PackageScope.FreeView(90060)) = PackageScope.FreeView(90064)
                                If FormHelper.FreeView(key, PaneStack.FreeView(bo2, args2, Nothing), PackageScope.FreeView(90068) <> 0) Then
                                    EditorStack.FreeView(o, i)
                                    i -= PackageScope.FreeView(90072)
                                End If
                            End If
                        End If
                        If i = View.FreeView(o) - PackageScope.FreeView(90076) Then Exit For
                    Next
                End If
            End If
        End If
        ' Builds one record for each id in x except index y, and appends it to o after any
        ' removals above.
        For n = PackageScope.FreeView(90084) To ResourceInfo.FreeView(x) - PackageScope.FreeView(90088) Step PackageScope.FreeView(90232)
            If n <> y Then
                layout = New MenuItemSerializer
                values = DiskType.FreeView()
                codes = EmulatorInfo.FreeView()
                items = DiskToken.FreeView()
                source = DiskToken.FreeView()
                Dim data As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), PartitionAttribute.FreeView(x, n), codes, values)
                If MenuType.FreeView(values) > PackageScope.FreeView(90092) Then
                    ' An id is skipped when the test on key and the comparison of its field
                    ' against key both give their tested results. And does not short-circuit, so
                    ' both comparisons are evaluated.
                    If (If(BitmapResolver.FreeView(key, "", PackageScope.FreeView(90096) <> 0) = PackageScope.FreeView(90100), 1, 0) = PackageScope.FreeView(90104)) And (BitmapResolver.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(90108))), key, PackageScope.FreeView(90112) <> 0) = PackageScope.FreeView(90116)) Then
                        Continue For
                    End If
                    ' The record's owner is the id itself only when the entity has enough slots
                    ' and its field passes the GroupHelper test; otherwise it is the id from
                    ' BookmarkService.
                    If GroupHelper.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(90120))), NodeEventArgs.FreeView(5375)) Then
                        owner = PartitionAttribute.FreeView(x, n)
                    Else
                        owner = BookmarkService.FreeView()
                    End If
                Else
                    owner = BookmarkService.FreeView()
                End If
                source = ComponentInvoker.FreeView(PartitionAttribute.FreeView(x, n), "", PackageScope.FreeView(90124) <> 0, PackageScope.FreeView(90128))
                upper = CommandFactory.FreeView(source) - PackageScope.FreeView(90132)
                XmlFileConverter.FreeView(items)
                ' Each point becomes a new AssemblyScope with the same owner and a fixed
                ' userDataCache. It is added only when a lookup of it in the items collected so
                ' far gives the tested result.
                For k = PackageScope.FreeView(90136) To upper Step PackageScope.FreeView(90152)
                    item = New AssemblyScope
                    item.uriDisposed = ToolbarConverter.FreeView(source, CInt(k)).uriDisposed
                    item.uriLength = ToolbarConverter.FreeView(source, CInt(k)).uriLength
                    item.userDataCache = PackageScope.aaa(90140)
                    item.aw = owner
                    If ContextDictionary.fe.FreeView(items, item) = PackageScope.FreeView(90148) Then
                        PaneCollection.FreeView(items, item)
                    End If
                Next
                ServerProvider.FreeView(items, PartitionAttribute.FreeView(x, n))
                ControlList.FreeView(items)
                layout.uriDisposed = items
                ' Three text slots are read only when the value count is above the tested size,
                ' with Nothing turned into "" before DomainSettings. The other two branches leave
                ' all three slots empty.
                ReDim texts(PackageScope.FreeView(90156) - 1)
                If MenuType.FreeView(values) = PackageScope.FreeView(90160) Then
                    texts(PackageScope.FreeView(90164)) = ""
                    texts(PackageScope.FreeView(90168)) = ""
                    texts(PackageScope.FreeView(90172)) = ""
                ElseIf MenuType.FreeView(values) > PackageScope.FreeView(90176) Then
                    texts(PackageScope.FreeView(90180)) = DomainSettings.FreeView(If(ClientEditor.FreeView(values, PackageScope.FreeView(90184)) Is Nothing, "", ClientEditor.FreeView(values, PackageScope.FreeView(90188))))
                    texts(PackageScope.FreeView(90192)) = DomainSettings.FreeView(If(ClientEditor.FreeView(values, PackageScope.FreeView(90196)) Is Nothing, "", ClientEditor.FreeView(values, PackageScope.FreeView(90200))))
                    texts(PackageScope.FreeView(90204)) = DomainSettings.FreeView(If(ClientEditor.FreeView(values, PackageScope.FreeView(90208)) Is Nothing, "", ClientEditor.FreeView(values, PackageScope.FreeView(90212))))
                Else
                    texts(PackageScope.FreeView(90216)) = ""
                    texts(PackageScope.FreeView(90220)) = ""
                    texts(PackageScope.FreeView(90224)) = ""
                End If
                layout.bo = texts
                ' ReDim without Preserve allocates a new array, so layout.bo keeps the texts just
                ' stored and the next record cannot overwrite them.
                ReDim texts(PackageScope.FreeView(90228) - 1)
                DeploymentSite.FreeView(o, layout)
            End If
        Next
        Return o
    End Function

    ''' <summary>
    ''' Builds one MenuItemSerializer per id in o. Each point's entry is taken from x, not from the
    ''' freshly built item.
    ''' </summary>
    Public Function FreeView(ByVal o As List(Of ObjectId), ByVal x As List(Of AssemblyScope)) As List(Of MenuItemSerializer)
        Dim y As Long
        Dim upper, pos, k, total As Long
        Dim layouts As List(Of MenuItemSerializer) = DriveList.FreeView()
        Dim owner As ObjectId
        Dim items As List(Of AssemblyScope)
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim source As List(Of AssemblyScope)
        Dim layout As MenuItemSerializer
        Dim item As AssemblyScope
        Dim texts As String()
        ' One record per id in o, in list order; the per-id lists and texts array are all
        ' allocated fresh on each pass.
        For y = PackageScope.FreeView(90236) To ResourceInfo.FreeView(o) - PackageScope.FreeView(90240) Step PackageScope.FreeView(90332)
            values = DiskType.FreeView()
            layout = New MenuItemSerializer
            items = DiskToken.FreeView()
            source = DiskToken.FreeView()
            codes = EmulatorInfo.FreeView()
            texts = New String(PackageScope.FreeView(90244) - 1) {}
            Dim data As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), PartitionAttribute.FreeView(o, CInt(y)), codes, values)
            If MenuType.FreeView(values) > PackageScope.FreeView(90248) Then
                If GroupHelper.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(90252))), NodeEventArgs.FreeView(5375)) Then
                    owner = PartitionAttribute.FreeView(o, CInt(y))
                Else
                    owner = BookmarkService.FreeView()
                End If
            Else
                owner = BookmarkService.FreeView()
            End If
            source = ComponentInvoker.FreeView(PartitionAttribute.FreeView(o, CInt(y)), "", PackageScope.FreeView(90256) <> 0, PackageScope.FreeView(90260))
            upper = CommandFactory.FreeView(source) - PackageScope.FreeView(90264)
            XmlFileConverter.FreeView(items)
            For k = PackageScope.FreeView(90268) To upper Step PackageScope.FreeView(90288)
                item = New AssemblyScope
                total += PackageScope.FreeView(90272)
                item.uriDisposed = ToolbarConverter.FreeView(source, CInt(k)).uriDisposed
                item.uriLength = ToolbarConverter.FreeView(source, CInt(k)).uriLength
                item.userDataCache = PackageScope.aaa(90276)
                item.aw = owner
                ' For a new point, the entry added is the matching one looked up in x. A lookup or
                ' index failure is caught and discarded, so that point is left out and the loop
                ' continues.
                pos = ContextDictionary.fe.DetachTreeNode(items, item)
                If pos = PackageScope.FreeView(90284) Then
                    Try
                        pos = ContextDictionary.fe.DetachTreeNode(x, item)
                        PaneCollection.FreeView(items, ToolbarConverter.FreeView(x, CInt(pos)))
                    Catch ex As Exception
                    End Try
                End If
            Next
            ' items is replaced by the result of ActivatorInvoker before it is tied to the id and
            ' stored.
            items = ActivatorInvoker.FreeView(items)
            ServerProvider.FreeView(items, PartitionAttribute.FreeView(o, CInt(y)))
            layout.uriDisposed = items
            If MenuType.FreeView(values) > PackageScope.FreeView(90292) Then
                ' The first text slot is y plus a constant as text, so records are numbered by
                ' their position in o. The other two slots come from value slots.
                texts(PackageScope.FreeView(90296)) = OutlineSet.FreeView(y + PackageScope.FreeView(90300))
                texts(PackageScope.FreeView(90304)) = DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(90308)))
                texts(PackageScope.FreeView(90312)) = DomainSettings.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(90316)))
            Else
                texts(PackageScope.FreeView(90320)) = ""
                texts(PackageScope.FreeView(90324)) = ""
                texts(PackageScope.FreeView(90328)) = ""
            End If
            layout.bo = texts
            DeploymentSite.FreeView(layouts, layout)
        Next
        Return layouts
    End Function

    ''' <summary>
    ''' Builds records for the ids that SolutionSettings.acv returns for o as text, appending them
    ''' to a copy of x when x's count differs from the tested value. A progress display runs over
    ''' those ids, and a cancel found by the FormHelper check returns Nothing instead of a partial
    ''' list.
    ''' </summary>
    Public Function FreeView(ByVal o As Object, ByVal x As List(Of MenuItemSerializer), ByVal y As List(Of ObjectId)) As List(Of MenuItemSerializer)
        Dim loaded As Boolean = SolutionSettings.FreeView(PathLoader.DetachTreeNode(o))
        Dim ids As List(Of ObjectId) = ReferenceManager.FreeView()
        ids = SolutionSettings.acv(PathLoader.DetachTreeNode(o))
        Dim k As Long
        Dim ownerIndex, upper, j, total As Long
        Dim layouts As List(Of MenuItemSerializer) = DriveList.FreeView()

        ' When x's count equals the tested constant, layouts stays the empty list from DriveList.
        If View.FreeView(x) <> PackageScope.FreeView(90336) Then
            layouts = ToolboxLoader.FreeView(x)
        End If

        ' The progress display starts only when the id list is larger than the tested size. A
        ' cancel already signalled on CommandResolver.fz returns Nothing before any record is
        ' built.
        If ResourceInfo.FreeView(ids) > PackageScope.FreeView(90340) Then
            If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(90344) <> 0, PackageScope.FreeView(90348) <> 0) Then
                Return Nothing
            End If
            ' k is still its Long default of zero here, so the first message shows zero plus a
            ' constant along with the total from Registry.
            CommandResolver.FreeView(PartitionToken.FreeView(NodeEventArgs.FreeView(20909), OptionsList.FreeView(k + PackageScope.FreeView(90352)), NodeEventArgs.FreeView(17085), Registry.FreeView(ResourceInfo.FreeView(ids))), PackageScope.FreeView(90356), CLng(ResourceInfo.FreeView(ids)))
        End If

        Dim owner As ObjectId
        Dim items As List(Of AssemblyScope)
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim source As List(Of AssemblyScope)
        Dim layout As MenuItemSerializer
        Dim item As AssemblyScope
        Dim texts As String()
        For k = PackageScope.FreeView(90360) To ResourceInfo.FreeView(ids) - PackageScope.FreeView(90364) Step PackageScope.FreeView(90524)
            If ResourceInfo.FreeView(ids) > PackageScope.FreeView(90368) Then
                ' Progress is updated before the per-id work, so an id that is skipped later still
                ' advances the display. A cancel closes the display with
                ' CommandResolver.FreeView() before returning Nothing.
                CommandResolver.FreeView(PartitionToken.FreeView(NodeEventArgs.FreeView(20909), OptionsList.FreeView(k + PackageScope.FreeView(90372)), NodeEventArgs.FreeView(17085), Registry.FreeView(ResourceInfo.FreeView(ids))), PackageScope.FreeView(90376), CLng(ResourceInfo.FreeView(ids)), k)
                If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(90380) <> 0, PackageScope.FreeView(90384) <> 0) Then
                    CommandResolver.FreeView()
                    Return Nothing
                End If
            End If
            layout = New MenuItemSerializer
            values = DiskType.FreeView()
            codes = EmulatorInfo.FreeView()
            items = DiskToken.FreeView()
            source = DiskToken.FreeView()
            Dim data As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), PartitionAttribute.FreeView(ids, CInt(k)), codes, values)
            If MenuType.FreeView(values) > PackageScope.FreeView(90388) Then
                ' A value slot that passes the FormHelper test skips the id entirely, so no record
                ' is appended for it.
                If FormHelper.FreeView(ClientEditor.FreeView(values, PackageScope.FreeView(90392)), PackageScope.FreeView(90396), PackageScope.FreeView(90400) <> 0) Then Continue For
                If GroupHelper.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(90404))), NodeEventArgs.FreeView(5375)) Then
                    owner = PartitionAttribute.FreeView(ids, CInt(k))
                Else
                    owner = BookmarkService.FreeView()
                End If
            Else
                owner = BookmarkService.FreeView()
            End If
            ownerIndex += PackageScope.FreeView(90408)

            If Not IconList.FreeView(y, PartitionAttribute.FreeView(ids, CInt(k))) Then
                source = ComponentInvoker.FreeView(PartitionAttribute.FreeView(ids, CInt(k)), "", PackageScope.FreeView(90412) <> 0, PackageScope.FreeView(90416))
                upper = CommandFactory.FreeView(source) - PackageScope.FreeView(90420)
                XmlFileConverter.FreeView(items)
                For j = PackageScope.FreeView(90424) To upper Step PackageScope.FreeView(90444)
                    item = New AssemblyScope
                    total += PackageScope.FreeView(90428)
                    item.uriDisposed = ToolbarConverter.FreeView(source, CInt(j)).uriDisposed
                    item.uriLength = ToolbarConverter.FreeView(source, CInt(j)).uriLength
                    item.userDataCache = PackageScope.aaa(90432)
                    item.aw = owner
                    ' A point is added only when its lookup in the items built so far gives the
                    ' tested result; each item carries the owner chosen above.
                    If ContextDictionary.fe.FreeView(items, item) = PackageScope.FreeView(90440) Then
                        PaneCollection.FreeView(items, item)
                    End If
                Next
                ServerProvider.FreeView(items, PartitionAttribute.FreeView(ids, CInt(k)))
                ControlList.FreeView(items)
                layout.uriDisposed = items
                ' Same three-way text fill as the other builders: real slots only when the value
                ' count is above the tested size, with Nothing read as "".
                ReDim texts(PackageScope.FreeView(90448) - 1)
                If MenuType.FreeView(values) = PackageScope.FreeView(90452) Then
                    texts(PackageScope.FreeView(90456)) = ""
                    texts(PackageScope.FreeView(90460)) = ""
                    texts(PackageScope.FreeView(90464)) = ""
                ElseIf MenuType.FreeView(values) > PackageScope.FreeView(90468) Then
                    texts(PackageScope.FreeView(90472)) = DomainSettings.FreeView(If(ClientEditor.FreeView(values, PackageScope.FreeView(90476)) Is Nothing, "", ClientEditor.FreeView(values, PackageScope.FreeView(90480))))
                    texts(PackageScope.FreeView(90484)) = DomainSettings.FreeView(If(ClientEditor.FreeView(values, PackageScope.FreeView(90488)) Is Nothing, "", ClientEditor.FreeView(values, PackageScope.FreeView(90492))))
                    texts(PackageScope.FreeView(90496)) = DomainSettings.FreeView(If(ClientEditor.FreeView(values, PackageScope.FreeView(90500)) Is Nothing, "", ClientEditor.FreeView(values, PackageScope.FreeView(90504))))
                Else
                    texts(PackageScope.FreeView(90508)) = ""
                    texts(PackageScope.FreeView(90512)) = ""
                    texts(PackageScope.FreeView(90516)) = ""
                End If
                layout.bo = texts
            Else
                ReDim texts(PackageScope.FreeView(90520) - 1)
                layout.bo = texts
            End If
            DeploymentSite.FreeView(layouts, layout)
        Next
        ' This call runs when the loop finishes; the cancel inside the loop closes the progress itself.
        CommandResolver.FreeView()
        Return layouts
    End Function

End Module
