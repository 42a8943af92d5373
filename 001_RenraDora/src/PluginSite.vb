' Reads a text file line by line and splits each line into fields. Two fields of the first
' processed line are compared to pick a mode, which is passed on with the caller's arguments.
' PlaceRecords walks an array of records, grouping consecutive points and optionally inserting one
' block per record whose point passes a region test. For each finished group it builds an entity
' with a style and color and attaches data to it. It also writes that entity's id into a matching
' attribute of the blocks inserted for the group. InsertRecord performs each single insertion,
' adding the new point and id to the caller's scope list and raising its running count.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices

Friend Module PluginSite

    ''' <summary>
    ''' Set once, when the module's shared state is first initialized, from
    ''' AssistantLayout.ReduceProject.
    ''' </summary>
    Private fileDialog As System.Windows.Forms.OpenFileDialog = AssistantLayout.ReduceProject()

    Public Sub ReduceProject(ByRef o As Long, ByRef x() As OptionsOptions, ByRef y As String, ByVal [as] As String)
        Dim state As Integer
        Dim parts As Object
        Dim mode As Integer = DriveQueue.ReduceProject(70836)
        If PackageAttribute.ReduceProject([as]) > DriveQueue.ReduceProject(70840) Then
            ' The Using block disposes the reader even when splitting or comparing a line throws.
            Using reader As System.IO.StreamReader = ProjectInfo.ReduceProject([as], SymbolEventArgs.ReduceProject())
                Dim line As String = ""
                Do
                    line = PartitionEventArgs.ReduceProject(reader)
                    If line Is Nothing Then
                        Exit Do
                    End If
                    ' Splits the line with a delimiter string, a count and a CompareMethod; parts
                    ' is late-bound Object, so the element reads below resolve at run time.
                    parts = WindowList.ReduceProject(line, OutlineProvider.ReduceProject(5794), DriveQueue.ReduceProject(70844), CType(DriveQueue.ReduceProject(70848), CompareMethod))
                    If state = DriveQueue.ReduceProject(70852) Then
                        Dim firstArgs As Object()
                        Dim secondArgs As Object()
                        ' Checks the size of parts before the two indexed reads, so a line with
                        ' too few fields skips this comparison instead of reading past the end.
                        If WindowCollection.ReduceProject(parts, DriveQueue.ReduceProject(70856)) > DriveQueue.ReduceProject(70860) Then
                            firstArgs = New Object(DriveQueue.ReduceProject(70864) - 1) {}
                            firstArgs(DriveQueue.ReduceProject(70868)) = DriveQueue.ReduceProject(70872)
                            ' Each field is fetched from parts with a one-element index array,
                            ' then passed through BookmarkToken with an empty string and a flag
                            ' before the two values are compared via VectorLayout and
                            ' ConfigLoader.
                            Dim firstValue As Object = BookmarkToken.ReduceProject(BuilderToken.ReduceProject(parts, firstArgs, Nothing), "", DriveQueue.ReduceProject(70876) <> 0)
                            secondArgs = New Object(DriveQueue.ReduceProject(70880) - 1) {}
                            secondArgs(DriveQueue.ReduceProject(70884)) = DriveQueue.ReduceProject(70888)
                            If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(firstValue, BookmarkToken.ReduceProject(BuilderToken.ReduceProject(parts, secondArgs, Nothing), "", DriveQueue.ReduceProject(70892) <> 0))) Then mode = DriveQueue.ReduceProject(70896)
                        End If
                        If WindowCollection.ReduceProject(parts, DriveQueue.ReduceProject(70900)) = DriveQueue.ReduceProject(70904) Then
                            secondArgs = New Object(DriveQueue.ReduceProject(70908) - 1) {}
                            secondArgs(DriveQueue.ReduceProject(70912)) = DriveQueue.ReduceProject(70916)
                            Dim thirdValue As Object = BookmarkToken.ReduceProject(BuilderToken.ReduceProject(parts, secondArgs, Nothing), "", DriveQueue.ReduceProject(70920) <> 0)
                            firstArgs = New Object(DriveQueue.ReduceProject(70924) - 1) {}
                            firstArgs(DriveQueue.ReduceProject(70928)) = DriveQueue.ReduceProject(70932)
                            If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(thirdValue, BookmarkToken.ReduceProject(BuilderToken.ReduceProject(parts, firstArgs, Nothing), "", DriveQueue.ReduceProject(70936) <> 0))) Then mode = DriveQueue.ReduceProject(70940)
                        End If
                        ' Setting state and leaving at once means at most one line ever decides
                        ' mode, even if later lines would also match.
                        state = DriveQueue.ReduceProject(70944)
                        Exit Do
                    End If
                Loop
            End Using
            ContextDictionary.fj.ReduceProject(o, x, [as], mode)
        End If
    End Sub

    ''' <summary>
    ''' Walks records in order, building groups of consecutive points in group. A group is emitted
    ''' when a record ends it, and after the loop all created entity ids are handed on together.
    ''' count is ByRef and passed on to InsertRecord, so the caller sees every successful insertion.
    ''' </summary>
    Private Sub PlaceRecords(ByVal records() As OptionsOptions, ByRef count As Long, ByVal text As String, ByVal xList() As Double, ByVal yList() As Double, ByVal service As StreamService)
        Dim emptyRect As System.Windows.Rect
        Dim point As System.Windows.Point
        Dim createdIds As List(Of ObjectId) = FileSite.ReduceProject()
        Dim group As New StubTable
        Dim intValues As List(Of Integer) = DeploymentTable.ReduceProject()
        Dim objValues As List(Of Object) = MemoryAttribute.ReduceProject()
        Dim insertedIds As List(Of ObjectId) = FileSite.ReduceProject()
        Dim scopes As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        Dim args As Object() = New Object(DriveQueue.ReduceProject(70948) - 1) {}
        args(DriveQueue.ReduceProject(70952)) = DriveQueue.ReduceProject(70956)
        ' name first holds a setting read from ContextDictionary.fp and is used to load scopes. It
        ' is then overwritten with text, so every later name comparison uses text.
        Dim name As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        Dim firstReady As Boolean = ImageAttribute.ReduceProject(name)
        scopes = PcitureCollection.ReduceProject(name, DriveQueue.ReduceProject(70960) <> 0)
        name = text
        Dim secondReady As Boolean = ImageAttribute.ReduceProject(name)

        args = New Object(DriveQueue.ReduceProject(70964) - 1) {}
        args(DriveQueue.ReduceProject(70968)) = DriveQueue.ReduceProject(70972)
        ' defaultColor starts from a setting and is replaced by a fixed value when name matches
        ' the first of three settings that matches, tested in order. The first match wins and
        ' later ones are not checked.
        Dim defaultColor As Object = ProjectManager.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        args = New Object(DriveQueue.ReduceProject(70976) - 1) {}
        args(DriveQueue.ReduceProject(70980)) = DriveQueue.ReduceProject(70984)
        If DockingPaneLayout.ReduceProject(name, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(70988) <> 0) Then
            defaultColor = DriveQueue.ReduceProject(70992)
        Else
            args = New Object(DriveQueue.ReduceProject(70996) - 1) {}
            args(DriveQueue.ReduceProject(71000)) = DriveQueue.ReduceProject(71004)
            If DockingPaneLayout.ReduceProject(name, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(71008) <> 0) Then
                defaultColor = DriveQueue.ReduceProject(71012)
            Else
                args = New Object(DriveQueue.ReduceProject(71016) - 1) {}
                args(DriveQueue.ReduceProject(71020)) = DriveQueue.ReduceProject(71024)
                If DockingPaneLayout.ReduceProject(name, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(71028) <> 0) Then
                    defaultColor = DriveQueue.ReduceProject(71032)
                End If
            End If
        End If
        args = New Object(DriveQueue.ReduceProject(71036) - 1) {}
        args(DriveQueue.ReduceProject(71040)) = DriveQueue.ReduceProject(71044)
        ' matched accumulates five EditorSet comparisons of name against settings, combined
        ' pairwise by MenuLoader. If the combined result passes ConfigLoader, text is passed to
        ' ImageAttribute.
        Dim matched As Object = EditorSet.ReduceProject(name, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(71048) <> 0)
        Dim args2 As Object() = New Object(DriveQueue.ReduceProject(71052) - 1) {}
        args2(DriveQueue.ReduceProject(71056)) = DriveQueue.ReduceProject(71060)
        matched = MenuLoader.ReduceProject(matched, EditorSet.ReduceProject(name, BuilderToken.ReduceProject(ContextDictionary.fp, args2, Nothing), DriveQueue.ReduceProject(71064) <> 0))
        Dim args3 As Object() = New Object(DriveQueue.ReduceProject(71068) - 1) {}
        args3(DriveQueue.ReduceProject(71072)) = DriveQueue.ReduceProject(71076)
        matched = MenuLoader.ReduceProject(matched, EditorSet.ReduceProject(name, BuilderToken.ReduceProject(ContextDictionary.fp, args3, Nothing), DriveQueue.ReduceProject(71080) <> 0))
        Dim args4 As Object() = New Object(DriveQueue.ReduceProject(71084) - 1) {}
        args4(DriveQueue.ReduceProject(71088)) = DriveQueue.ReduceProject(71092)
        matched = MenuLoader.ReduceProject(matched, EditorSet.ReduceProject(name, BuilderToken.ReduceProject(ContextDictionary.fp, args4, Nothing), DriveQueue.ReduceProject(71096) <> 0))
        Dim args5 As Object() = New Object(DriveQueue.ReduceProject(71100) - 1) {}
        args5(DriveQueue.ReduceProject(71104)) = DriveQueue.ReduceProject(71108)
        If ConfigLoader.ReduceProject(MenuLoader.ReduceProject(matched, EditorSet.ReduceProject(name, BuilderToken.ReduceProject(ContextDictionary.fp, args5, Nothing), DriveQueue.ReduceProject(71112) <> 0))) Then ImageAttribute.ReduceProject(text, DriveQueue.ReduceProject(71116) <> 0)
        ' Block insertion for the whole call depends on this single checkbox read, taken once
        ' before the loop.
        Dim enabled As Boolean = RegistryDictionary.ReduceProject(service.chkCraeteBlock)
        args5 = New Object(DriveQueue.ReduceProject(71120) - 1) {}
        args5(DriveQueue.ReduceProject(71124)) = DriveQueue.ReduceProject(71128)
        Dim styleName As String = ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args5, Nothing))
        Dim styleReady As Boolean = DeploymentCollection.ReduceProject(styleName)
        Dim useAlt As Boolean = DriveQueue.ReduceProject(71132) <> 0
        Dim groupCount As Integer = DriveQueue.ReduceProject(71136)
        Dim hasInside As Boolean = DriveQueue.ReduceProject(71140) <> 0

        ' Start, end offset and step all come from DriveQueue, so the loop bounds are fixed by
        ' those values and the length of records.
        For i As Long = DriveQueue.ReduceProject(71144) To records.Length - DriveQueue.ReduceProject(71148) Step DriveQueue.ReduceProject(71432)
            Dim record As OptionsOptions = records(CInt(i))
            ' scope copies the record's two coordinates. lockInitialized carries firstNumber and
            ' windowCollection carries secondNumber throughout this method.
            Dim scope As AssemblyScope = New AssemblyScope With {.lockInitialized = record.firstNumber, .windowCollection = record.secondNumber}
            Dim inside As Boolean = DriveQueue.ReduceProject(71152) <> 0
            ' The point test against service.yg runs only when FileScope's comparison of
            ' service.yg with an empty Rect fails. Otherwise the record counts toward hasInside
            ' without a point test. inside is left unchanged on that path, so no block is inserted
            ' for it.
            If Not FileScope.ReduceProject(service.yg, emptyRect) Then
                OptionsLayout.ReduceProject(point, scope.lockInitialized, scope.windowCollection)
                If Not IconStack.ReduceProject(service.yg, point) Then
                    inside = DriveQueue.ReduceProject(71156) <> 0
                Else
                    hasInside = DriveQueue.ReduceProject(71160) <> 0
                End If
            Else
                hasInside = DriveQueue.ReduceProject(71164) <> 0
            End If
            ' A groupCount equal to its starting value means this record opens a new group.
            If groupCount = DriveQueue.ReduceProject(71168) Then
                useAlt = DriveQueue.ReduceProject(71172) <> 0
                ' A record that matches the fixed coordinate pair and whose logSet compares to the
                ' empty string with the given result is skipped and does not start a group.
                If record.firstNumber = DriveQueue.aaa(71176) And record.secondNumber = DriveQueue.aaa(71184) And DeviceLoader.ReduceProject(record.logSet, "", DriveQueue.ReduceProject(71192) <> 0) = DriveQueue.ReduceProject(71196) Then
                    Continue For
                End If
                ' useAlt is set when optionsInstance compares to a fixed string with the given
                ' result. It stays set until the group is emitted.
                If DeviceLoader.ReduceProject(record.optionsInstance, OutlineProvider.ReduceProject(5816), DriveQueue.ReduceProject(71200) <> 0) = DriveQueue.ReduceProject(71204) Then useAlt = DriveQueue.ReduceProject(71208) <> 0
                DatabaseManager.ReduceProject(group.ReduceProject(), scope)

                If inside And enabled Then
                    Dim insertedId As ObjectId = InsertRecord(record.logSet, record.firstNumber, record.secondNumber, record.labelText, scopes, record.firstText, count, text, ResourceOptions.ReduceProject(record.firstItem), ResourceOptions.ReduceProject(record.secondItem), RegistryDictionary.ReduceProject(service.chkRenameBlock))
                    ToolbarSerializer.ReduceProject(insertedIds, insertedId)
                End If

                groupCount += DriveQueue.ReduceProject(71212)
            ElseIf If(record.firstNumber = group.ReduceProject(DriveQueue.ReduceProject(71216)).lockInitialized And record.secondNumber = group.ReduceProject(DriveQueue.ReduceProject(71220)).windowCollection, 1, 0) = DriveQueue.ReduceProject(71224) And If(record.firstNumber = DriveQueue.aaa(71228) And record.secondNumber = DriveQueue.aaa(71236) And DeviceLoader.ReduceProject(record.logSet, "", DriveQueue.ReduceProject(71244) <> 0) = DriveQueue.ReduceProject(71248), 1, 0) = DriveQueue.ReduceProject(71252) And If(i = records.Length - DriveQueue.ReduceProject(71256), 1, 0) = DriveQueue.ReduceProject(71260) Then
                If DeviceLoader.ReduceProject(record.optionsInstance, OutlineProvider.ReduceProject(5816), DriveQueue.ReduceProject(71264) <> 0) = DriveQueue.ReduceProject(71268) Then useAlt = DriveQueue.ReduceProject(71272) <> 0
                DatabaseManager.ReduceProject(group.ReduceProject(), scope)

                If inside And enabled Then
                    Dim insertedId As ObjectId = InsertRecord(record.logSet, record.firstNumber, record.secondNumber, record.labelText, scopes, record.firstText, count, text, ResourceOptions.ReduceProject(record.firstItem), ResourceOptions.ReduceProject(record.secondItem), RegistryDictionary.ReduceProject(service.chkRenameBlock))
                    ToolbarSerializer.ReduceProject(insertedIds, insertedId)
                End If
                groupCount += DriveQueue.ReduceProject(71276)
            Else
                ' On the last record, the point is added and inserted before the group is emitted,
                ' provided its coordinates relate to the group element as the two comparisons
                ' require. Without this step the final point would be dropped.
                If i = records.Length - DriveQueue.ReduceProject(71280) And If(record.firstNumber = group.ReduceProject(DriveQueue.ReduceProject(71284)).lockInitialized, 1, 0) = DriveQueue.ReduceProject(71288) And If(record.secondNumber = group.ReduceProject(DriveQueue.ReduceProject(71292)).windowCollection, 1, 0) = DriveQueue.ReduceProject(71296) Then
                    DatabaseManager.ReduceProject(group.ReduceProject(), scope)

                    If inside And enabled Then
                        Dim insertedId As ObjectId = InsertRecord(record.logSet, record.firstNumber, record.secondNumber, record.labelText, scopes, record.firstText, count, text, ResourceOptions.ReduceProject(record.firstItem), ResourceOptions.ReduceProject(record.secondItem), RegistryDictionary.ReduceProject(service.chkRenameBlock))
                        ToolbarSerializer.ReduceProject(insertedIds, insertedId)
                    End If
                End If

                Dim closed As Boolean = DriveQueue.ReduceProject(71300) <> 0

                If record.firstNumber = group.ReduceProject(DriveQueue.ReduceProject(71304)).lockInitialized And record.secondNumber = group.ReduceProject(DriveQueue.ReduceProject(71308)).windowCollection Then
                    closed = DriveQueue.ReduceProject(71312) <> 0
                Else
                    closed = DriveQueue.ReduceProject(71316) <> 0
                End If
                args5 = New Object(DriveQueue.ReduceProject(71320) - 1) {}
                args5(DriveQueue.ReduceProject(71324)) = DriveQueue.ReduceProject(71328)
                If DockingPaneLayout.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args5, Nothing), DriveQueue.ReduceProject(71332) <> 0, DriveQueue.ReduceProject(71336) <> 0) Then closed = DriveQueue.ReduceProject(71340) <> 0
                Dim colorIndex As Integer
                ' colorIndex is a fixed value when useAlt is set; otherwise it is derived from
                ' defaultColor.
                If useAlt Then colorIndex = DriveQueue.ReduceProject(71344) Else colorIndex = ProjectManager.ReduceProject(defaultColor)
                If FileScope.ReduceProject(service.yg, emptyRect) Then
                    For Each item As AssemblyScope In group.ReduceProject()
                        EditorHelper.UpdateBounds(xList, yList, item.lockInitialized, item.windowCollection)
                    Next
                End If
                If hasInside Then
                    ' The entity is built from the whole group only when some record set
                    ' hasInside; otherwise the group is discarded without output.
                    Dim resultId As ObjectId = TemplateScope.OrderBookmark(group.ReduceProject(), styleName, colorIndex, closed)
                    ' With useAlt, the entity's name argument comes from a setting instead of
                    ' name.
                    If useAlt Then
                        args5 = New Object(DriveQueue.ReduceProject(71348) - 1) {}
                        args5(DriveQueue.ReduceProject(71352)) = DriveQueue.ReduceProject(71356)
                        ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args5, Nothing)), Nothing, resultId)
                    Else
                        ImageAttribute.ReduceProject(name, Nothing, resultId)
                    End If
                    DomainSerializer.OrderBookmark(resultId, intValues, objValues)
                    DomainSerializer.OrderBookmark(resultId, intValues, objValues)
                    ' Attributes are updated only when the number of inserted ids differs from the
                    ' fixed value and name matches a setting. Each inserted block reference is
                    ' opened in one transaction.
                    If StreamAttribute.ReduceProject(insertedIds) <> DriveQueue.ReduceProject(71360) Then
                        args5 = New Object(DriveQueue.ReduceProject(71364) - 1) {}
                        args5(DriveQueue.ReduceProject(71368)) = DriveQueue.ReduceProject(71372)
                        If DockingPaneLayout.ReduceProject(name, BuilderToken.ReduceProject(ContextDictionary.fp, args5, Nothing), DriveQueue.ReduceProject(71376) <> 0) Then
                            Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
                            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(doc)
                            Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                                For index As Integer = DriveQueue.ReduceProject(71380) To StreamAttribute.ReduceProject(insertedIds) - DriveQueue.ReduceProject(71384) Step DriveQueue.ReduceProject(71404)
                                    Dim blockRef As BlockReference = LineInfo.ReduceProject(tr, BitmapLoader.ReduceProject(insertedIds, index), CType(DriveQueue.ReduceProject(71388), OpenMode))
                                    Dim attributes As AttributeCollection = AddinEditor.ReduceProject(blockRef)
                                    For Each attId As ObjectId In attributes
                                        Dim attRef As AttributeReference = LineInfo.ReduceProject(tr, attId, CType(DriveQueue.ReduceProject(71392), OpenMode))
                                        ' Writes the entity id's text into the first attribute
                                        ' whose DatabaseDictionary value compares to the fixed
                                        ' string with the given result, then moves on to the next
                                        ' block.
                                        If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attRef), OutlineProvider.ReduceProject(15213), DriveQueue.ReduceProject(71396) <> 0) = DriveQueue.ReduceProject(71400) Then
                                            TemplateContext.ReduceProject(attRef, resultId.ToString())
                                            Exit For
                                        End If
                                    Next
                                Next
                                ' Called on the transaction inside its Using block, before the
                                ' transaction is disposed.
                                RegistryAttribute.ReduceProject(tr)
                            End Using
                        End If
                    End If
                    AssemblyLoader.ReduceProject(intValues)
                    ReferenceScope.ReduceProject(objValues)
                    FormOptions.ReduceProject(intValues, DriveQueue.ReduceProject(71408))
                    ToolbarProvider.ReduceProject(objValues, OutlineProvider.ReduceProject(14176))
                    FormOptions.ReduceProject(intValues, DriveQueue.ReduceProject(71412))
                    ToolbarProvider.ReduceProject(objValues, DriveQueue.ReduceProject(71416))
                    DomainSerializer.OrderBookmark(resultId, intValues, objValues)
                    ToolbarSerializer.ReduceProject(createdIds, resultId)
                End If
                ' Resets group state, empties group and clears insertedIds, so the next record
                ' starts a fresh group whose attribute update sees only its own blocks.
                hasInside = DriveQueue.ReduceProject(71420) <> 0
                ClientSite.ReduceProject(group.ReduceProject())
                insertedIds.Clear()
                groupCount = DriveQueue.ReduceProject(71424)
                useAlt = DriveQueue.ReduceProject(71428) <> 0
            End If
        Next
        If StreamAttribute.ReduceProject(createdIds) > DriveQueue.ReduceProject(71436) Then
            ImageAttribute.ReduceProject(createdIds)
        End If

    End Sub

    Private Function InsertRecord(ByVal blockName As String, ByVal posX As Double, ByVal posY As Double, ByVal data As String, ByRef scopes As List(Of AssemblyScope), ByVal info As String, ByRef count As Long, ByVal target As String, ByVal firstValue As String, ByVal secondValue As String, ByVal flag As Boolean) As ObjectId
        ' Inserts the block at the record's position with two fixed doubles, the scope list,
        ' labels and the rename flag, plus fixed trailing arguments.
        Dim newId As ObjectId = EditorHelper.ReduceProject(blockName, posX, posY, DriveQueue.aaa(71440), DriveQueue.aaa(71448), data, scopes, info, target, firstValue, secondValue, flag, "", DriveQueue.ReduceProject(71456), "", "")
        ' On success, the point and new id are appended to scopes, which is ByRef and shared with
        ' PlaceRecords. count is raised by the fixed step so the total reaches the caller.
        If SolutionSerializer.ReduceProject(newId, WindowEditor.ReduceProject()) Then
            Dim scope As AssemblyScope = New AssemblyScope With {.lockInitialized = posX, .windowCollection = posY, .ar = newId}
            DatabaseManager.ReduceProject(scopes, scope)
            count += DriveQueue.ReduceProject(71460)
        End If
        Dim args As Object() = New Object(DriveQueue.ReduceProject(71464) - 1) {}
        args(DriveQueue.ReduceProject(71468)) = DriveQueue.ReduceProject(71472)
        Dim result As ObjectId
        ' Returns the new id only when target matches a setting read through fp. Otherwise it
        ' returns WindowEditor's value, which the caller still adds to insertedIds.
        If DockingPaneLayout.ReduceProject(target, BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing), DriveQueue.ReduceProject(71476) <> 0) Then result = newId Else result = WindowEditor.ReduceProject()

        Return result
    End Function
End Module
