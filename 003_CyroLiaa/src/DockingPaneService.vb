''' <summary>
''' Turns a list of point records into inserted blocks and group objects, after reading a file to
''' choose a grouping index. ReduceProject reads the file named by truncateFunctionPrefix, picks
''' groupIndex from the first line that reaches the header check, and passes it on to Builder.fj.
''' PlaceGroups walks the ResourceService records in order and buffers each accepted point in a
''' WindowSite. It inserts blocks through InsertBlock when two flags allow, and closes each group by
''' creating one object from the buffered points. For each group it writes xdata on that object,
''' stamps the object's id into attributes of that group's blocks, resets the per-group state and
''' collects every group object id for one final call.
''' </summary>
Module DockingPaneService
    ''' <summary>
    ''' Created from ActivatorFactory when the module's shared members are first used; neither
    ''' method below reads it.
    ''' </summary>
    Private fileDialog As System.Windows.Forms.OpenFileDialog = ActivatorFactory.ReduceProject()

    Public Sub ReduceProject(
    ByRef nextFunctionCalls As Long,
    ByRef commandSet As ResourceService(),
    ByRef commands As String,
    truncateFunctionPrefix As String)
        ' Keeps its default of 0 until the header branch below sets it, so it decides whether the
        ' header branch still has to run.
        Dim groupCount As Integer
        Dim markupSplit As Object
        ' Default index; it is passed on unchanged when the file has no line that passes either
        ' test below.
        Dim groupIndex As Integer = SolutionSite.ReduceProject(70844)
        ' When this check on the path fails, the file is never opened and Builder.fj is not called
        ' at all.
        If TemplateStack.ReduceProject(truncateFunctionPrefix) > SolutionSite.ReduceProject(70848) Then
            ' The Using block disposes the reader on every way out, including Exit Do and
            ' exceptions thrown by the parsing calls.
            Using inputFile As IO.StreamReader = LineCollection.ReduceProject(truncateFunctionPrefix, AspectScope.ReduceProject())
                Dim functionCommand As String = ""
                Do
                    ' A Nothing result marks the end of the stream and ends the loop, so an empty
                    ' file leaves groupIndex at its default.
                    functionCommand = ConnectionInfo.ReduceProject(inputFile)
                    If functionCommand Is Nothing Then Exit Do

                    ' The split result is held as Object, so the fixed-position indexing below is
                    ' late bound and fails at run time if the line has too few fields.
                    markupSplit = PaneStream.ReduceProject(functionCommand, VectorDesigner.ReduceProject(5803), SolutionSite.ReduceProject(70852), CType(SolutionSite.ReduceProject(70856), CompareMethod))
                    ' groupCount changes only inside this branch, and the branch ends with Exit
                    ' Do. So either one line is acted on and reading stops, or no line matches and
                    ' every line is read with no effect.
                    If groupCount = SolutionSite.ReduceProject(70860) Then
                        ' A bound of the split result is checked first, so the two fields read
                        ' below exist before they are indexed.
                        If ReferenceConverter.ReduceProject(markupSplit, SolutionSite.ReduceProject(70864)) > SolutionSite.ReduceProject(70868) Then
                            ' Two fields are converted to strings by ViewSettings with an
                            ' empty-string fallback, then combined by DialogService. When
                            ' ComponentToken accepts the result, the index is overridden.
                            If ComponentToken.ReduceProject(DialogService.ReduceProject(
                                ViewSettings.ReduceProject(markupSplit(SolutionSite.ReduceProject(70880)), "", SolutionSite.ReduceProject(70884) <> 0),
                                ViewSettings.ReduceProject(markupSplit(SolutionSite.ReduceProject(70896)), "", SolutionSite.ReduceProject(70900) <> 0))) Then
                                groupIndex = SolutionSite.ReduceProject(70904)
                            End If
                        End If
                        ' This second test runs even when the first one already set groupIndex, so
                        ' when both pass the value set here wins.
                        If ReferenceConverter.ReduceProject(markupSplit, SolutionSite.ReduceProject(70908)) = SolutionSite.ReduceProject(70912) Then
                            If ComponentToken.ReduceProject(DialogService.ReduceProject(
                                ViewSettings.ReduceProject(markupSplit(SolutionSite.ReduceProject(70924)), "", SolutionSite.ReduceProject(70928) <> 0),
                                ViewSettings.ReduceProject(markupSplit(SolutionSite.ReduceProject(70940)), "", SolutionSite.ReduceProject(70944) <> 0))) Then
                                groupIndex = SolutionSite.ReduceProject(70948)
                            End If
                        End If
                        ' Marks the header as handled and stops reading, so later lines of the
                        ' file are ignored.
                        groupCount = SolutionSite.ReduceProject(70952)
                        Exit Do
                    End If
                Loop
            End Using

            ' Runs after the reader is closed. nextFunctionCalls and commandSet are passed ByRef
            ' from the caller, so any change Builder.fj makes reaches the original caller.
            Builder.fj.ReduceProject(nextFunctionCalls, commandSet, truncateFunctionPrefix, groupIndex)
        End If
    End Sub


    ''' <summary>
    ''' The loop assigns each record to one of three cases: the first point of a group, a continuing
    ''' point, or a record that closes the group. Block ids for the current group collect in allGID,
    ''' and one object id per closed group collects in groupResolutions.
    ''' </summary>
    Private Sub PlaceGroups(
     ByVal parameters() As ResourceService, ByRef functionCount As Long, ByVal commands As String,
     clipboardComponents() As Double, screenLines() As Double,
     ByVal DockingPaneFactory As DockingPaneFactory)
        Dim topLeftClip As System.Windows.Rect
        Dim clipPoint As System.Windows.Point
        Dim L As Long
        Dim conversionInfo As Integer
        Dim objID As Autodesk.AutoCAD.DatabaseServices.ObjectId
        Dim objObjID As Autodesk.AutoCAD.DatabaseServices.ObjectId
        ' Spans the whole run: each group object created at close is appended, and the list is
        ' used once after the loop.
        Dim groupResolutions As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId) = AssemblyDesigner.ReduceProject()
        Dim lastFunctionCall As New WindowSite
        ' groupLayers and groupTitles are paired lists that FormQueue fills and writes back as
        ' xdata for each group object.
        Dim groupLayers As List(Of Integer) = ProjectAttribute.ReduceProject()
        Dim groupTitles As List(Of Object) = SelectionType.ReduceProject()
        Dim allGID As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId) = AssemblyDesigner.ReduceProject()
        ' Replaced at the next assignment below. InsertBlock receives this list as its own allGID
        ' parameter and appends the point and id of each block it inserts.
        Dim maximizedFunctionCalls As List(Of FormSerializer) = SelectionToken.ReduceProject()

        ' strGroup first holds a setting from Builder.fp, used to load maximizedFunctionCalls. It
        ' is then reused to hold commands for every option test that follows.
        Dim strGroup As String = SelectionSerializer.ReduceProject(Builder.fp(SolutionSite.ReduceProject(70964)))
        Dim grouping As Boolean = ConditionFactory.ReduceProject(strGroup)
        maximizedFunctionCalls = PageToken.ReduceProject(strGroup, SolutionSite.ReduceProject(70968) <> 0)
        strGroup = commands
        Dim sameParent As Boolean = ConditionFactory.ReduceProject(strGroup)

        Dim groupID As Object
        ' Default group type from a setting; the first option found in commands by the ElseIf
        ' chain replaces it. It is later turned into conversionInfo.
        groupID = AddinQueue.ReduceProject(Builder.fp(SolutionSite.ReduceProject(70980)))
        If AssistantAttribute.ReduceProject(strGroup, Builder.fp(SolutionSite.ReduceProject(70992)), SolutionSite.ReduceProject(70996) <> 0) Then
            groupID = SolutionSite.ReduceProject(71000)
        ElseIf AssistantAttribute.ReduceProject(strGroup, Builder.fp(SolutionSite.ReduceProject(71012)), SolutionSite.ReduceProject(71016) <> 0) Then
            groupID = SolutionSite.ReduceProject(71020)
        ElseIf AssistantAttribute.ReduceProject(strGroup, Builder.fp(SolutionSite.ReduceProject(71032)), SolutionSite.ReduceProject(71036) <> 0) Then
            groupID = SolutionSite.ReduceProject(71040)
        End If

        ' Five option tests on commands are combined pairwise through ImageLayout.
        ' ConditionFactory runs on commands only when ComponentToken accepts the combined result.
        If ComponentToken.ReduceProject(ImageLayout.ReduceProject(ImageLayout.ReduceProject(ImageLayout.ReduceProject(ImageLayout.ReduceProject(
            PartitionDesigner.ReduceProject(strGroup, Builder.fp(SolutionSite.ReduceProject(71052)), SolutionSite.ReduceProject(71056) <> 0),
            PartitionDesigner.ReduceProject(strGroup, Builder.fp(SolutionSite.ReduceProject(71068)), SolutionSite.ReduceProject(71072) <> 0)),
            PartitionDesigner.ReduceProject(strGroup, Builder.fp(SolutionSite.ReduceProject(71084)), SolutionSite.ReduceProject(71088) <> 0)),
            PartitionDesigner.ReduceProject(strGroup, Builder.fp(SolutionSite.ReduceProject(71100)), SolutionSite.ReduceProject(71104) <> 0)),
            PartitionDesigner.ReduceProject(strGroup, Builder.fp(SolutionSite.ReduceProject(71116)), SolutionSite.ReduceProject(71120) <> 0))) Then
            ConditionFactory.ReduceProject(commands, SolutionSite.ReduceProject(71124) <> 0)
        End If

        ' Read from chkCraeteBlock; it is paired with drawGroups to gate every InsertBlock call in
        ' the loop.
        Dim groupDisable As Boolean = LineEditor.ReduceProject(DockingPaneFactory.chkCraeteBlock)
        ' The zone name passed to MenuInfo.OrderBookmark for every group object.
        Dim displayZone As String = NetworkLoader.OrderBookmark(Builder.fp(SolutionSite.ReduceProject(71136)))
        Dim validZoom As Boolean = AssistantCollection.CreateLayer(displayZone)
        Dim disableGroups As Boolean = SolutionSite.ReduceProject(71140) <> 0
        ' Counts points accepted into the current group; the first branch runs only while it holds
        ' its starting value, and it is reset after each group closes.
        Dim availableStatus As Integer = SolutionSite.ReduceProject(71144)
        ' Decides whether a closing group produces an object; it is set per point below and reset
        ' after each close.
        Dim zoneResult As Boolean = SolutionSite.ReduceProject(71148) <> 0
        ' Records are visited in index order. A group's points must be contiguous, because group
        ' state is kept only between consecutive records.
        For L = SolutionSite.ReduceProject(71152) To parameters.Length - SolutionSite.ReduceProject(71156) Step SolutionSite.ReduceProject(71440)
            Dim tempList As ResourceService = parameters(L)
            Dim tempGroups As New FormSerializer
            ' The record's two numbers become the x and y of the buffered point, and later become
            ' the insertion point passed to InsertBlock.
            tempGroups.lockInitialized = tempList.FirstNumber
            tempGroups.windowCollection = tempList.SecondNumber
            Dim drawGroups As Boolean = SolutionSite.ReduceProject(71160) <> 0
            ' When the AspectManager test on dwgRect fails, each point is tested against the
            ' rectangle. Points outside it lose block insertion, and points inside it mark the
            ' group for output. When the test passes, every point marks the group for output.
            If Not AspectManager.ReduceProject(DockingPaneFactory.dwgRect, topLeftClip) Then
                EditorStream.ReduceProject(clipPoint, tempGroups.lockInitialized, tempGroups.windowCollection)
                If Not ConditionHelper.ReduceProject(DockingPaneFactory.dwgRect, clipPoint) Then
                    drawGroups = SolutionSite.ReduceProject(71164) <> 0
                Else
                    zoneResult = SolutionSite.ReduceProject(71168) <> 0
                End If
            Else
                zoneResult = SolutionSite.ReduceProject(71172) <> 0
            End If
            ' First point of a group. The counter moves off its start value at the end of this
            ' branch, so later records take the other branches.
            If availableStatus = SolutionSite.ReduceProject(71176) Then
                disableGroups = SolutionSite.ReduceProject(71180) <> 0
                ' A record whose coordinates equal the two SolutionSite.aaa values and whose
                ' logSet passes the DomainManager test is skipped outright. The counter is not
                ' advanced, so the next record is treated as the first point again.
                If tempList.FirstNumber = SolutionSite.aaa(71184) And tempList.SecondNumber = SolutionSite.aaa(71192) And DomainManager.ReduceProject(tempList.logSet, "", SolutionSite.ReduceProject(71200) <> 0) = SolutionSite.ReduceProject(71204) Then
                    Continue For
                End If

                ' The option test on optionsInstance can set disableGroups for the whole group,
                ' which changes conversionInfo and the name source used at close.
                If DomainManager.ReduceProject(tempList.optionsInstance, VectorDesigner.ReduceProject(5825), SolutionSite.ReduceProject(71208) <> 0) = SolutionSite.ReduceProject(71212) Then
                    disableGroups = SolutionSite.ReduceProject(71216) <> 0
                End If
                ' The point is buffered whether or not a block is inserted, so the group geometry
                ' includes points outside the rectangle.
                QueueContext.ReduceProject(lastFunctionCall.ReduceProject(), tempGroups)
                If drawGroups And groupDisable Then
                    objID = InsertBlock(tempList.logSet,
                                    tempList.FirstNumber,
                                    tempList.SecondNumber,
                                    tempList.Label, maximizedFunctionCalls,
                                    tempList.FirstText,
                                    functionCount, commands,
                                    SelectionSerializer.ReduceProject(tempList.FirstItem),
                                    SelectionSerializer.ReduceProject(tempList.SecondItem),
                                    LineEditor.ReduceProject(DockingPaneFactory.chkRenameBlock))
                    ' Block ids are kept so their attributes can be stamped with the group
                    ' object's id once the group closes.
                    BuilderTable.ReduceProject(allGID, objID)
                End If
                availableStatus += SolutionSite.ReduceProject(71220)
            ElseIf If(tempList.FirstNumber = lastFunctionCall.GetPoint(SolutionSite.ReduceProject(71224)).lockInitialized And
                    tempList.SecondNumber = lastFunctionCall.GetPoint(SolutionSite.ReduceProject(71228)).windowCollection, 1, 0) = SolutionSite.ReduceProject(71232) And
                    If(tempList.FirstNumber = SolutionSite.aaa(71236) And
                    tempList.SecondNumber = SolutionSite.aaa(71244) And
                    DomainManager.ReduceProject(tempList.logSet, "", SolutionSite.ReduceProject(71252) <> 0) = SolutionSite.ReduceProject(71256), 1, 0) = SolutionSite.ReduceProject(71260) And
                    If(L = parameters.Length - SolutionSite.ReduceProject(71264), 1, 0) = SolutionSite.ReduceProject(71268) Then

                ' Continuing point. The three If(...,1,0) terms above turn the checks into 0 or 1
                ' and compare each with a SolutionSite value: matching the first buffered point,
                ' being the sentinel record, and being the last index. Together they decide that
                ' the record extends the current group.
                If DomainManager.ReduceProject(tempList.optionsInstance, VectorDesigner.ReduceProject(5825), SolutionSite.ReduceProject(71272) <> 0) = SolutionSite.ReduceProject(71276) Then
                    disableGroups = SolutionSite.ReduceProject(71280) <> 0
                End If
                QueueContext.ReduceProject(lastFunctionCall.ReduceProject(), tempGroups)
                If drawGroups And groupDisable Then
                    objID = InsertBlock(tempList.logSet,
                                    tempList.FirstNumber,
                                    tempList.SecondNumber,
                                    tempList.Label, maximizedFunctionCalls,
                                    tempList.FirstText,
                                    functionCount, commands,
                                    SelectionSerializer.ReduceProject(tempList.FirstItem),
                                    SelectionSerializer.ReduceProject(tempList.SecondItem),
                                    LineEditor.ReduceProject(DockingPaneFactory.chkRenameBlock))
                    BuilderTable.ReduceProject(allGID, objID)
                End If
                ' The counter only needs to differ from its start value here; it has no upper
                ' limit.
                availableStatus += SolutionSite.ReduceProject(71284)
            Else
                ' Closing record: it is added to the buffer and may get a block only when it is at
                ' the last index and the two coordinate comparisons give the SolutionSite-chosen
                ' result. Otherwise the record itself is not buffered.
                If L = parameters.Length - SolutionSite.ReduceProject(71288) And
                    If(tempList.FirstNumber = lastFunctionCall.GetPoint(SolutionSite.ReduceProject(71292)).lockInitialized, 1, 0) = SolutionSite.ReduceProject(71296) And
                    If(tempList.SecondNumber = lastFunctionCall.GetPoint(SolutionSite.ReduceProject(71300)).windowCollection, 1, 0) = SolutionSite.ReduceProject(71304) Then

                    QueueContext.ReduceProject(lastFunctionCall.ReduceProject(), tempGroups)
                    If drawGroups And groupDisable Then
                        objID = InsertBlock(tempList.logSet,
                                        tempList.FirstNumber,
                                        tempList.SecondNumber,
                                        tempList.Label, maximizedFunctionCalls,
                                        tempList.FirstText,
                                        functionCount, commands,
                                        SelectionSerializer.ReduceProject(tempList.FirstItem),
                                        SelectionSerializer.ReduceProject(tempList.SecondItem),
                                        LineEditor.ReduceProject(DockingPaneFactory.chkRenameBlock))
                        BuilderTable.ReduceProject(allGID, objID)
                    End If
                End If
                ' Depends on whether the closing record repeats the first buffered point; a
                ' setting from Builder.fp can override it below.
                Dim defaultVicinity As Boolean = SolutionSite.ReduceProject(71308) <> 0

                If tempList.FirstNumber = lastFunctionCall.GetPoint(SolutionSite.ReduceProject(71312)).lockInitialized And
                          tempList.SecondNumber = lastFunctionCall.GetPoint(SolutionSite.ReduceProject(71316)).windowCollection Then
                    defaultVicinity = SolutionSite.ReduceProject(71320) <> 0
                Else
                    defaultVicinity = SolutionSite.ReduceProject(71324) <> 0
                End If
                If AssistantAttribute.ReduceProject(Builder.fp(SolutionSite.ReduceProject(71336)), SolutionSite.ReduceProject(71340) <> 0, SolutionSite.ReduceProject(71344) <> 0) Then
                    defaultVicinity = SolutionSite.ReduceProject(71348) <> 0
                End If
                ' A group flagged by the optionsInstance test gets a fixed conversion value
                ' instead of the one derived from groupID.
                If disableGroups Then
                    conversionInfo = SolutionSite.ReduceProject(71352)
                Else
                    conversionInfo = AddinQueue.ReduceProject(groupID)
                End If

                ' Under the same AspectManager condition that kept zoneResult set for every point,
                ' each buffered point is passed to StoreSettings.OrderBookmark together with the
                ' two caller arrays.
                If AspectManager.ReduceProject(DockingPaneFactory.dwgRect, topLeftClip) Then
                    For Each lTemp As FormSerializer In lastFunctionCall.ReduceProject()
                        StoreSettings.OrderBookmark(clipboardComponents, screenLines, lTemp.lockInitialized, lTemp.windowCollection)
                    Next
                End If
                ' With zoneResult false, no group object is created, but the buffer and block ids
                ' are still discarded below.
                If zoneResult Then
                    ' Builds the group object from every buffered point and returns its id, which
                    ' is used for naming, xdata, attribute stamping and the final list.
                    objObjID = MenuInfo.OrderBookmark(lastFunctionCall.ReduceProject(), displayZone, conversionInfo, defaultVicinity)
                    If disableGroups Then
                        ' A disabled group takes its name source from a Builder.fp setting; other
                        ' groups use commands.
                        ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(Builder.fp(SolutionSite.ReduceProject(71364))), Nothing, objObjID)
                    Else
                        ConditionFactory.ReduceProject(strGroup, Nothing, objObjID)
                    End If
                    ' Existing xdata on the new object is read into the paired lists and written
                    ' straight back before they are changed below.
                    FormQueue.ReduceProject(objObjID, groupLayers, groupTitles)
                    FormQueue.WriteXData(objObjID, groupLayers, groupTitles)
                    ' Stamping runs only when this group inserted blocks and commands carries the
                    ' option tested next. The document and database come from the active context,
                    ' and all block and attribute reads share one transaction.
                    If ConnectionEditor.ReduceProject(allGID) <> SolutionSite.ReduceProject(71368) Then
                        If AssistantAttribute.ReduceProject(strGroup, Builder.fp(SolutionSite.ReduceProject(71380)), SolutionSite.ReduceProject(71384) <> 0) Then
                            Dim document As Autodesk.AutoCAD.ApplicationServices.Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
                            Dim database As Autodesk.AutoCAD.DatabaseServices.Database = DeviceCollection.ReduceProject(document)
                            Using transaction As Autodesk.AutoCAD.DatabaseServices.Transaction =
                                StubContext.ReduceProject(
                                    IconManager.ReduceProject(database))
                                For s As Integer = SolutionSite.ReduceProject(71388) To ConnectionEditor.ReduceProject(allGID) - SolutionSite.ReduceProject(71392) Step SolutionSite.ReduceProject(71412)
                                    Dim blockReference As Autodesk.AutoCAD.DatabaseServices.BlockReference =
                                        CType(
                                            MethodHelper.ReduceProject(
                                                transaction, XmlFile.ReduceProject(allGID, s),
                                                CType(SolutionSite.ReduceProject(71396), Autodesk.AutoCAD.DatabaseServices.OpenMode)), Autodesk.AutoCAD.DatabaseServices.BlockReference)

                                    Dim blockAttributes As Autodesk.AutoCAD.DatabaseServices.AttributeCollection =
                                        ViewScope.ReduceProject(blockReference)

                                    For Each objectId As Autodesk.AutoCAD.DatabaseServices.ObjectId _
                                    In blockAttributes
                                        Dim dbObject As Autodesk.AutoCAD.DatabaseServices.AttributeReference =
                                            CType(
                                                MethodHelper.ReduceProject(
                                                    transaction, objectId,
                                                    CType(SolutionSite.ReduceProject(71400), Autodesk.AutoCAD.DatabaseServices.OpenMode)), Autodesk.AutoCAD.DatabaseServices.AttributeReference)

                                        ' In each block reference, the first attribute whose
                                        ' ToolboxQueue value matches the VectorDesigner key gets
                                        ' the group object's id as a string. Exit For stops after
                                        ' that attribute, so at most one attribute per block
                                        ' changes.
                                        If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(dbObject), VectorDesigner.ReduceProject(15222), SolutionSite.ReduceProject(71404) <> 0) =
                                        SolutionSite.ReduceProject(71408) Then
                                            BuilderProvider.ReduceProject(dbObject, objObjID.ToString())
                                            Exit For
                                        End If
                                    Next
                                Next
                                ' Called on the transaction before the Using block disposes it, so
                                ' the attribute edits above depend on this call.
                                ComponentHelper.ReduceProject(transaction)
                            End Using
                        End If

                    End If
                    ' Both lists are emptied and refilled with exactly two pairs, then rewritten.
                    ' This replaces the xdata written a few lines above with the group's final
                    ' values.
                    ToolboxHelper.ReduceProject(groupLayers)
                    ControlHelper.ReduceProject(groupTitles)
                    ClientScope.ReduceProject(groupLayers, SolutionSite.ReduceProject(71416))
                    Drive.ReduceProject(groupTitles, VectorDesigner.ReduceProject(14185))
                    ClientScope.ReduceProject(groupLayers, SolutionSite.ReduceProject(71420))
                    Drive.ReduceProject(groupTitles, SolutionSite.ReduceProject(71424))

                    FormQueue.WriteXData(objObjID, groupLayers, groupTitles)

                    BuilderTable.ReduceProject(groupResolutions, objObjID)
                End If
                ' Per-group state is reset here: output flag, point buffer, block ids, counter and
                ' the disable flag. The next record therefore starts a fresh group.
                zoneResult = SolutionSite.ReduceProject(71428) <> 0
                ViewConverter.ReduceProject(lastFunctionCall.ReduceProject())
                allGID.Clear()

                availableStatus = SolutionSite.ReduceProject(71432)
                disableGroups = SolutionSite.ReduceProject(71436) <> 0
            End If
        Next
        ' Called once with every group object id from the whole run, and skipped when no group was
        ' emitted.
        If ConnectionEditor.ReduceProject(groupResolutions) > SolutionSite.ReduceProject(71444) Then
            ConditionFactory.ReduceProject(groupResolutions)
        End If
    End Sub
    ''' <summary>
    ''' Inserts one block at (xVal, yVal) through StoreSettings.ReduceProject and returns either its
    ''' id or a fallback id, depending on an option in commands. The allGID parameter is the
    ''' caller's maximizedFunctionCalls list, not the caller's allGID.
    ''' </summary>
    Private Function InsertBlock(
                                  currentColor As String,
                                  xVal As Double, yVal As Double,
                                  lastFactorX As String,
                                  ByRef allGID As List(Of FormSerializer),
                                  label As String, ByRef functionCount As Long,
                                  commands As String, columns As String,
                                  rows As String, useServer As Boolean) As Autodesk.AutoCAD.DatabaseServices.ObjectId
        ' The two SolutionSite.aaa values, the trailing empty strings and the SolutionSite value
        ' are fixed for every insertion; only the record fields and flags vary per call.
        Dim objResolution As Autodesk.AutoCAD.DatabaseServices.ObjectId = StoreSettings.ReduceProject(currentColor, xVal, yVal,
                                 SolutionSite.aaa(71448), SolutionSite.aaa(71456), lastFactorX, allGID, label,
                                 commands, columns,
                                 rows, useServer, "", SolutionSite.ReduceProject(71464), "", "")

        ' Only when TemplateEditor accepts the id against LineList's value are the point and id
        ' recorded in the shared list and functionCount advanced. The count therefore reflects
        ' only inserts that passed that test.
        If TemplateEditor.ReduceProject(objResolution, LineList.ReduceProject()) Then
            Dim drawGeometry As New FormSerializer
            drawGeometry.lockInitialized = xVal
            drawGeometry.windowCollection = yVal
            drawGeometry.ar = objResolution
            QueueContext.ReduceProject(allGID, drawGeometry)
            functionCount += SolutionSite.ReduceProject(71468)
        End If

        ' Without the option in commands, the LineList value is returned instead of the new id, so
        ' the caller's block list receives that value in place of the block.
        If AssistantAttribute.ReduceProject(commands, Builder.fp(SolutionSite.ReduceProject(71480)), SolutionSite.ReduceProject(71484) <> 0) Then
            Return objResolution
        Else
            Return LineList.ReduceProject()
        End If

    End Function
End Module
