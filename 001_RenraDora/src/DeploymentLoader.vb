' Runs a command over selected AutoCAD outlines. It reads each polyline's vertices, picks a start
' vertex for each outline, gives the vertices letter or number labels, writes those labels into
' block attributes, creates per-segment objects and fills a docking pane with a text report. The
' first FreeView Sub drives the run and calls the others in a fixed order: start-vertex selection,
' numbering, the block pass, segment marking, optional area totals, then the report. Outlines
' travel as List(Of StubTable), each holding an object id in uriDisposed, a vertex list and
' Children that the recursive passes walk. Labelled vertices travel as a List(Of AssemblyScope)
' that is passed ByRef or copied out, changed and stored back with FormSet.FreeView.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

''' <summary>
''' Declares no fields, so all state that one pass hands to the next moves through parameters, ByRef
''' arguments and shared members of other types such as ContextDictionary and ComponentInvoker.
''' </summary>
Module DeploymentLoader

    ''' <summary>
    ''' Entry point of the command. helper supplies the selection mode text (strSelectMethod), the
    ''' insert ids to process (lstInsertsRenamed) and the options TypeParcel, bolAllReferences and
    ''' chkNotRename. The order of the passes matters. Reordering sets each outline's vertex order
    ''' before numbering walks those vertices. Numbering fills queueItems before the block pass
    ''' reads it. Marking and the report then read the labels written before them. Every Return
    ''' after progress starts is preceded by CommandResolver.FreeView() with no arguments.
    ''' </summary>
    Friend Sub FreeView(ByVal helper As SymbolService)
        Dim bookmarkLists As List(Of MethodProvider)
        Dim designers As List(Of StubTable)
        Dim queueItems As List(Of AssemblyScope)
        Dim lastValue As Double
        Dim settingText As String
        Dim modeName As String
        Dim counter As Long
        Dim emptyItem As AssemblyScope
        Dim attrValues As List(Of Object)
        Dim attrKeys As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ent As Entity
        Dim pane As DockingPaneList
        Dim colorValue As Integer, selectionMode As Integer, numberCount As Integer
        Dim message As String
        Dim totalCount As Long
        Dim prefixText As String
        Dim selectedCount As Integer
        Dim folderText As String
        ' The first value of ids is replaced two lines below, first by the helper's list and then
        ' by what ConditionLayout.FreeView returns for that list. Only that last list is processed
        ' and counted.
        Dim ids As List(Of ObjectId) = ReferenceManager.FreeView()
        settingText = ""
        ' attrKeys and attrValues are the key and value lists passed to
        ' DeploymentAttribute.FreeView with an object id. They are reused for every outline, so
        ' each call works on whatever the previous call left in them.
        attrKeys = EmulatorInfo.FreeView()
        attrValues = DiskType.FreeView()
        designers = DialogEventArgs.FreeView()
        modeName = helper.strSelectMethod
        ContextDictionary.ResolveComponent()
        ids = helper.lstInsertsRenamed
        ids = ConditionLayout.FreeView(ids)
        Dim tr As Transaction
        Dim rowValues As List(Of Object)
        Dim rowKeys As List(Of Integer)
        Dim vertices As List(Of AssemblyScope)
        Dim outline As Point3dCollection
        Dim blockIds As List(Of ObjectId)
        Dim builtItems As List(Of AssemblyScope)
        Dim item As AssemblyScope
        Dim otherIndex As Integer
        Dim attrTable As Dictionary(Of String, Object)
        Dim otherItem As AssemblyScope
        Dim groupList As List(Of StubTable)
        Dim fields As String()
        Dim separators As String()
        Dim firstVertex As AssemblyScope
        Dim lengthValue As Double
        Dim numberText As String
        Dim flagValue As Object
        ' This argument-array pattern repeats through the module. An array sized by
        ' PackageScope.FreeView gets one slot set to a PackageScope key and goes with
        ' ContextDictionary.fp to PaneStack.FreeView, which yields the setting that is compared or
        ' used next. Here modeName is tested against two such settings in turn to choose
        ' colorValue, and a third PackageScope value is the fallback when neither test passes.
        Dim indexArgs As Object() = New Object(PackageScope.FreeView(122580) - 1) {}
        indexArgs(PackageScope.FreeView(122584)) = PackageScope.FreeView(122588)
        If FormHelper.FreeView(modeName, PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing), PackageScope.FreeView(122592) <> 0) Then
            colorValue = PackageScope.FreeView(122596)
        Else
            indexArgs = New Object(PackageScope.FreeView(122600) - 1) {}
            indexArgs(PackageScope.FreeView(122604)) = PackageScope.FreeView(122608)
            If FormHelper.FreeView(modeName, PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing), PackageScope.FreeView(122612) <> 0) Then
                colorValue = PackageScope.FreeView(122616)
            Else
                colorValue = PackageScope.FreeView(122620)
            End If
        End If

        ' Everything that changes the drawing sits inside this block. When the comparison of
        ' modeName fails, the Sub ends with no colouring, numbering, marking or report.
        If BitmapResolver.FreeView(modeName, "", PackageScope.FreeView(122624) <> 0) <> PackageScope.FreeView(122628) Then
            SolutionSettings.FreeView(modeName)
            ' selectedCount is the size of ids before anything below reduces it. Its only use is
            ' the closing summary text.
            selectedCount = ResourceInfo.FreeView(ids)
            SolutionSettings.FreeView(modeName, ids)
            SolutionSettings.FreeView(modeName, ids, Nothing)
            indexArgs = New Object(PackageScope.FreeView(122632) - 1) {}
            indexArgs(PackageScope.FreeView(122636)) = PackageScope.FreeView(122640)
            ' selectionMode is read once from a setting, converted by IconConverter.FreeView and
            ' ReferenceInvoker.FreeView, and is used only by the ConnectionDesigner.FreeView call
            ' further down.
            selectionMode = ReferenceInvoker.FreeView(IconConverter.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing)))
            doc = DriveStream.FreeView(AssistantEventArgs.FreeView())
            db = ImageInvoker.FreeView(doc)
            ' totalCount starts from a PackageScope value and grows by each outline's vertex count
            ' in the loop below. It then serves as the progress total for the numbering and
            ' marking passes.
            totalCount = PackageScope.FreeView(122644)
            queueItems = DiskToken.FreeView()
            emptyItem = Nothing
            indexArgs = New Object(PackageScope.FreeView(122648) - 1) {}
            indexArgs(PackageScope.FreeView(122652)) = PackageScope.FreeView(122656)
            settingText = DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing))
            ' This first bookmarkLists is the one ConnectionDesigner.FreeView receives. It is
            ' rebuilt from a different setting after the outline loop, and that rebuilt version is
            ' what the marking passes get.
            bookmarkLists = ConnectionInvoker.FreeView(ContextDictionary.FreeView(settingText))
            message = NodeEventArgs.FreeView(13711)
            ' Starts progress reporting. It is sized from the id count less a PackageScope offset,
            ' and later calls of CommandResolver.FreeView with a message and counts update it.
            CommandResolver.FreeView(message, PackageScope.FreeView(122660), ResourceInfo.FreeView(ids) - PackageScope.FreeView(122664))
            indexArgs = New Object(PackageScope.FreeView(122668) - 1) {}
            indexArgs(PackageScope.FreeView(122672)) = PackageScope.FreeView(122676)
            settingText = DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing))
            SolutionSettings.FreeView(settingText)
            ' queueItems is loaded from the setting just read, with a flag from PackageScope. It
            ' is reloaded from another setting after the outline loop, so the entries loaded here
            ' serve only ConnectionDesigner.FreeView.
            queueItems = ReferenceSerializer.FreeView(settingText, PackageScope.FreeView(122680) <> 0)
            ConnectionDesigner.FreeView(ids, selectionMode, queueItems, bookmarkLists, message)

            ' Builds designers in step with ids. The StubTable appended on pass k belongs to
            ' ids(k), which is why ContextEditor.FreeView(designers, index) can reach the new
            ' entry by the loop index. This relies on designers holding nothing when the loop
            ' starts.
            For index As Integer = PackageScope.FreeView(122684) To ResourceInfo.FreeView(ids) - PackageScope.FreeView(122688) Step PackageScope.FreeView(122732)
                ' A new transaction is opened for each outline, so the colour change, vertex read
                ' and data calls for one id are finished and disposed before the next id is
                ' opened.
                tr = ImageType.FreeView(NetworkResolver.FreeView(db))
                Using tr
                    outline = FormOptions.FreeView()
                    ent = CType(ControlQueue.FreeView(tr, PartitionAttribute.FreeView(ids, index), PackageScope.FreeView(122692)), Entity)
                    ' colorValue was fixed at the top from modeName, so every outline in this run
                    ' gets the same colour.
                    ToolbarProvider.FreeView(ent, colorValue)
                    Package.FreeView(designers, New StubTable())
                    ContextEditor.FreeView(designers, index).uriDisposed = PartitionAttribute.FreeView(ids, index)
                    vertices = DiskToken.FreeView()
                    SolutionSettings.FreeView(modeName)
                    ' The vertex list comes from the outline id with modeName and two PackageScope
                    ' options. The DiskToken list assigned on the line above is replaced here.
                    vertices = ComponentInvoker.FreeView(PartitionAttribute.FreeView(ids, index), modeName, PackageScope.FreeView(122696) <> 0, PackageScope.FreeView(122700))
                    ' This only runs for a list longer than a PackageScope bound. It compares the
                    ' first vertex with the one at Count minus an offset on both coordinates. For
                    ' vertices A, B, C, A, where that offset selects the final entry, both
                    ' coordinates match, and DomainOptions.FreeView gets that position before the
                    ' count is stored and added to totalCount.
                    If CommandFactory.FreeView(vertices) > PackageScope.FreeView(122704) Then
                        firstVertex = ToolbarConverter.FreeView(vertices, PackageScope.FreeView(122708))
                        ' VB's And does not short-circuit, so both coordinate comparisons and all
                        ' four ToolbarConverter lookups run even when the first comparison already
                        ' fails.
                        If firstVertex.uriDisposed = ToolbarConverter.FreeView(vertices, CommandFactory.FreeView(vertices) - PackageScope.FreeView(122712)).uriDisposed And ToolbarConverter.FreeView(vertices, PackageScope.FreeView(122716)).uriLength = ToolbarConverter.FreeView(vertices, CommandFactory.FreeView(vertices) - PackageScope.FreeView(122720)).uriLength Then
                            DomainOptions.FreeView(vertices, CommandFactory.FreeView(vertices) - PackageScope.FreeView(122724))
                        End If
                    End If
                    ContextEditor.FreeView(designers, index).FreeView(vertices)
                    ' totalCount grows by the vertex count left after the DomainOptions step, less
                    ' a PackageScope offset, so the progress total follows the lists the later
                    ' passes walk.
                    totalCount = totalCount + (CommandFactory.FreeView(vertices) - PackageScope.FreeView(122728))
                    DeploymentAttribute.FreeView(PartitionAttribute.FreeView(ids, index), attrKeys, attrValues)
                    DeploymentAttribute.FreeView(PartitionAttribute.FreeView(ids, index), attrKeys, attrValues)
                    DiskInfo.FreeView(tr)
                End Using
            Next

            ' queueItems and bookmarkLists are rebuilt here from two further settings. These are
            ' the versions the numbering, block and marking passes share from now on.
            indexArgs = New Object(PackageScope.FreeView(122736) - 1) {}
            indexArgs(PackageScope.FreeView(122740)) = PackageScope.FreeView(122744)
            settingText = DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing))
            queueItems = ReferenceSerializer.FreeView(settingText, PackageScope.FreeView(122748) <> 0)
            indexArgs = New Object(PackageScope.FreeView(122752) - 1) {}
            indexArgs(PackageScope.FreeView(122756)) = PackageScope.FreeView(122760)
            settingText = DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing))
            bookmarkLists = ContextDictionary.FreeView(settingText)

            Try
                ' Reorders every outline's vertices according to its stored start rule.
                ' helper.TypeParcel is converted by GroupProvider.FreeView into the mode argument,
                ' and the result replaces designers. Any exception shows a ConfigService message
                ' built from NodeEventArgs texts and ResourceCollection.FreeView(), ends progress
                ' and leaves the command before any numbering.
                designers = FreeView(designers, GroupProvider.FreeView(helper.TypeParcel))
            Catch ex As System.Exception
                ConfigService.FreeView(MenuItemSettings.FreeView(NodeEventArgs.FreeView(36343), ResourceCollection.FreeView(), NodeEventArgs.FreeView(36410)), NodeEventArgs.FreeView(36449), PackageScope.FreeView(122764), PackageScope.FreeView(122768))
                CommandResolver.FreeView()
                Return
            End Try

            indexArgs = New Object(PackageScope.FreeView(122772) - 1) {}
            indexArgs(PackageScope.FreeView(122776)) = PackageScope.FreeView(122780)
            ' folderText and prefixText are two settings, each passed to
            ' SelectionToken.CreateLayer before the numbering and block passes run. prefixText is
            ' read through PathLoader.DetachTreeNode and also goes to SelectionToken.acy.
            folderText = DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing))
            SelectionToken.CreateLayer(folderText)
            indexArgs = New Object(PackageScope.FreeView(122784) - 1) {}
            indexArgs(PackageScope.FreeView(122788)) = PackageScope.FreeView(122792)
            prefixText = PathLoader.DetachTreeNode(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing))
            SelectionToken.CreateLayer(prefixText)
            SelectionToken.acy(prefixText)
            numberCount = PackageScope.FreeView(122796)
            message = NodeEventArgs.FreeView(13758)
            ' This FormHelper test on CommandResolver.fz is repeated before and inside each long
            ' pass. When it holds, progress is ended and the Sub returns without the remaining
            ' passes or the report.
            If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(122800) <> 0, PackageScope.FreeView(122804) <> 0) Then
                CommandResolver.FreeView()
                Return
            End If
            ' Progress restarts with totalCount as its total and counter as its position. The
            ' numbering pass advances counter by one per visited vertex through its ByRef
            ' parameter.
            CommandResolver.FreeView(message, PackageScope.FreeView(122808), totalCount)
            counter = PackageScope.FreeView(122812)

            Try
                ' The numbering call that follows takes fixedNumbers from helper.bolAllReferences.
                ' Its byLayout argument is true when helper.chkNotRename, turned into 1 or 0,
                ' equals a PackageScope value. Its last two arguments are expressions, so the
                ' number and letter counters start from those values and their final values are
                ' not returned here.
                builtItems = DiskToken.FreeView()
                ' counter and queueItems come back changed through ByRef; numberCount keeps its start
                ' value. The block pass and the summary report below use these values.
                FreeView(designers, numberCount, message, totalCount, counter, queueItems, helper.bolAllReferences, If(DirectoryOptions.FreeView(helper.chkNotRename), 1, 0) = PackageScope.FreeView(122816), PackageScope.FreeView(122820), PackageScope.FreeView(122824))
                message = NodeEventArgs.FreeView(13890)
                ' The block pass reports progress over the size of queueItems, which the numbering
                ' pass may have grown.
                CommandResolver.FreeView(message, PackageScope.FreeView(122828), CommandFactory.FreeView(queueItems))
                ' blockIds collects only ids produced by ReferenceSerializer.FreeView when a block
                ' is rebuilt. After the loop they go with a setting to SolutionSettings.FreeView.
                blockIds = ReferenceManager.FreeView()
                For itemIndex As Integer = PackageScope.FreeView(122832) To CommandFactory.FreeView(queueItems) - PackageScope.FreeView(122836) Step PackageScope.FreeView(122868)
                    ContextDictionary.acm()
                    item = ToolbarConverter.FreeView(queueItems, itemIndex)
                    CommandResolver.FreeView(message, PackageScope.FreeView(122840), CommandFactory.FreeView(queueItems), itemIndex)
                    If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(122844) <> 0, PackageScope.FreeView(122848) <> 0) Then
                        CommandResolver.FreeView()
                        Return
                    End If
                    ' Only entries with ay set and whose au and av give the PackageScope result
                    ' from BitmapResolver.FreeView are processed. Every other entry is stored back
                    ' unchanged at the end of the loop body.
                    If item.ay And If(BitmapResolver.FreeView(item.au, item.av, PackageScope.FreeView(122852) <> 0) = PackageScope.FreeView(122856), 1, 0) = PackageScope.FreeView(122860) Then
                        ' When StubToken.FreeView accepts the stored ar id, the block is rebuilt
                        ' through ReferenceSerializer.FreeView. It uses the fields kept in ax
                        ' under fixed NodeEventArgs keys, the label au and the vertex coordinates
                        ' as strings. The new id replaces ar and joins blockIds. Otherwise the
                        ' single-item FreeView writes au into the existing block's attributes.
                        If StubToken.FreeView(CType(item.ar, ObjectId), BookmarkService.FreeView()) Then
                            attrTable = CType(item.ax, Dictionary(Of String, Object))
                            item.ar = ReferenceSerializer.FreeView(item, DomainSettings.FreeView(ViewFactory.FreeView(attrTable, NodeEventArgs.FreeView(13805))), OutlineHelper.FreeView(ViewFactory.FreeView(attrTable, NodeEventArgs.FreeView(13824))), item.au, StubList.FreeView(item.uriDisposed), StubList.FreeView(item.uriLength), "", "", DomainSettings.FreeView(ViewFactory.FreeView(attrTable, NodeEventArgs.FreeView(13843))), "", "", DomainSettings.FreeView(ViewFactory.FreeView(attrTable, NodeEventArgs.FreeView(13866))), DomainSettings.FreeView(ViewFactory.FreeView(attrTable, NodeEventArgs.FreeView(13875))), PathLoader.DetachTreeNode(ViewFactory.FreeView(attrTable, NodeEventArgs.FreeView(13824))), "", "", "")
                            ResourceManager.FreeView(blockIds, CType(item.ar, ObjectId))
                        Else
                            FreeView(item)
                        End If
                        ' DetachTreeNode finds a second queueItems entry related to item. When its
                        ' result differs from the PackageScope value, that entry takes item's new
                        ' au, gets the same attribute write and is stored back at its own index.
                        otherIndex = CInt(DetachTreeNode(queueItems, item))
                        If otherIndex <> PackageScope.FreeView(122864) Then
                            otherItem = ToolbarConverter.FreeView(queueItems, otherIndex)
                            otherItem.au = item.au
                            FreeView(otherItem)
                            FormSet.FreeView(queueItems, otherIndex, otherItem)
                        End If
                    End If
                    ' item is a copy taken from the list. Its new ar, and the ay set by the
                    ' attribute writer through ByRef, reach queueItems only through this
                    ' write-back.
                    FormSet.FreeView(queueItems, itemIndex, item)
                Next
                indexArgs = New Object(PackageScope.FreeView(122872) - 1) {}
                indexArgs(PackageScope.FreeView(122876)) = PackageScope.FreeView(122880)
                SolutionSettings.FreeView(DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing)), blockIds, Nothing)
            Catch ex As System.Exception
                CommandResolver.FreeView()
                System.Windows.Forms.MessageBox.Show(ex.Message)
                Return
            End Try

            message = NodeEventArgs.FreeView(36468)
            ' counter is reset so that marking progress starts again from a PackageScope value.
            counter = PackageScope.FreeView(122884)
            indexArgs = New Object(PackageScope.FreeView(122888) - 1) {}
            indexArgs(PackageScope.FreeView(122892)) = PackageScope.FreeView(122896)
            ' When modeName matches this setting, marking goes one outline tree at a time through
            ' the recursive walk. Otherwise the flat ids list is marked in one call.
            If FormHelper.FreeView(modeName, PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing), PackageScope.FreeView(122900) <> 0) Then
                CommandResolver.FreeView(message, PackageScope.FreeView(122904), totalCount)
                ' groupList holds only the current designer, so each tree walk starts from a
                ' single root. The split data string decides the branch, and the three calls
                ' differ only in the answer and level values they pass. level is given as an
                ' expression, so any increase inside the walk stays there.
                For Each designer As StubTable In designers
                    groupList = DialogEventArgs.FreeView()
                    Package.FreeView(groupList, designer)
                    DeploymentAttribute.FreeView(CType(designer.uriDisposed, ObjectId), attrKeys, attrValues)
                    separators = New String(PackageScope.FreeView(122912) - 1) {}
                    separators(PackageScope.FreeView(122916)) = NodeEventArgs.FreeView(5874)
                    ' The first stored value is converted by PathLoader.DetachTreeNode and split
                    ' on a NodeEventArgs separator with a PackageScope option.
                    ' MenuItemContext.FreeView then tests two fixed positions of the result in
                    ' turn.
                    fields = DockingPaneSet.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(attrValues, PackageScope.FreeView(122908))), separators, PackageScope.FreeView(122920))
                    If MenuItemContext.FreeView(fields(PackageScope.FreeView(122924))) Then
                        If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(122928) <> 0, PackageScope.FreeView(122932) <> 0) Then
                            CommandResolver.FreeView()
                            Return
                        End If
                        FreeView(groupList, bookmarkLists, queueItems, message, counter, totalCount, PackageScope.FreeView(122936), PackageScope.FreeView(122940), modeName)
                    ElseIf MenuItemContext.FreeView(fields(PackageScope.FreeView(122944))) Then
                        If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(122948) <> 0, PackageScope.FreeView(122952) <> 0) Then
                            CommandResolver.FreeView()
                            Return
                        End If
                        FreeView(groupList, bookmarkLists, queueItems, message, counter, totalCount, PackageScope.FreeView(122956), PackageScope.FreeView(122960), modeName)
                    Else
                        If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(122964) <> 0, PackageScope.FreeView(122968) <> 0) Then
                            CommandResolver.FreeView()
                            Return
                        End If
                        FreeView(groupList, bookmarkLists, queueItems, message, counter, totalCount, PackageScope.FreeView(122972), PackageScope.FreeView(122976), modeName)
                    End If
                Next
            Else
                If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(122980) <> 0, PackageScope.FreeView(122984) <> 0) Then
                    CommandResolver.FreeView()
                    Return
                End If
                CommandResolver.FreeView(message, PackageScope.FreeView(122988), totalCount)
                ' The flat path passes totalCount into the ByRef totalCount slot and counter into
                ' the ByVal position slot. Progress positions advanced inside that pass are
                ' therefore not carried back to counter.
                FreeView(ids, PackageScope.FreeView(122992), bookmarkLists, queueItems, message, totalCount, counter, modeName)
            End If

            indexArgs = New Object(PackageScope.FreeView(122996) - 1) {}
            indexArgs(PackageScope.FreeView(123000)) = PackageScope.FreeView(123004)
            ' The area and length pass runs only when TreeNodeContext's test of modeName against
            ' this setting, through Control.FreeView and PaneEditor.FreeView, holds. It regroups
            ' designers by a stored field and writes totals back onto the outlines.
            If PaneEditor.FreeView(Control.FreeView(TreeNodeContext.FreeView(modeName, PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing), PackageScope.FreeView(123008) <> 0))) Then
                FreeView(designers, modeName)
            End If
            ' Builds the report text one outline at a time. rowKeys and rowValues are refilled by
            ' DeploymentAttribute.FreeView for each outline and each child, and message grows with
            ' each.
            rowValues = DiskType.FreeView()
            rowKeys = EmulatorInfo.FreeView()
            message = ""
            For designerIndex As Integer = PackageScope.FreeView(123012) To ProjectTable.FreeView(designers) - PackageScope.FreeView(123016) Step PackageScope.FreeView(123208)
                DeploymentAttribute.FreeView(CType(ContextEditor.FreeView(designers, designerIndex).uriDisposed, ObjectId), rowKeys, rowValues)
                ' A heading is added only when PluginTable.FreeView's test of the first field
                ' against an empty string holds. A second PluginTable test then chooses the long
                ' form, which adds a converted field, a ChrW character and fixed NodeEventArgs
                ' pieces, or the short form, which is the field and a closing piece.
                If PluginTable.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123020)), "", PackageScope.FreeView(123024) <> 0) Then
                    If PluginTable.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123028)), PackageScope.FreeView(123032), PackageScope.FreeView(123036) <> 0) Then
                        message = DomainSettings.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(message, ClientEditor.FreeView(rowValues, PackageScope.FreeView(123040))), NodeEventArgs.FreeView(10602)), PathLoader.DetachTreeNode(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123044)))), NodeEventArgs.FreeView(13956)), ChrW(PackageScope.FreeView(123048))), NodeEventArgs.FreeView(13961)), NodeEventArgs.FreeView(13964)))
                    Else
                        message = DomainSettings.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(message, ClientEditor.FreeView(rowValues, PackageScope.FreeView(123052))), NodeEventArgs.FreeView(13964)))
                    End If
                End If
                ' flagValue combines BitmapProvider's test of one field with whether lastValue
                ' still equals a PackageScope value. lastValue is overwritten each time a row is
                ' added, so rows added earlier in the report change which later rows pass.
                flagValue = ToolboxManager.FreeView(BitmapProvider.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123056)), PackageScope.FreeView(123060), PackageScope.FreeView(123064) <> 0), (lastValue = PackageScope.aaa(123068)))
                indexArgs = New Object(PackageScope.FreeView(123080) - 1) {}
                indexArgs(PackageScope.FreeView(123084)) = NodeEventArgs.FreeView(10602)
                If PaneEditor.FreeView(ToolboxManager.FreeView(flagValue, ClientStream.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123076)), Nothing, NodeEventArgs.FreeView(30041), indexArgs, Nothing, Nothing, Nothing))) Then
                    lastValue = TreeNodeLayout.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123088)))
                    ' numberText is built by PcitureFactory.FreeView from one field and from the
                    ' text [Function].FreeView gives for a second field with a NodeEventArgs piece
                    ' and a PackageScope value. lengthValue is a field passed through
                    ' IconConverter, ConfigInvoker and PaneSettings.
                    numberText = PcitureFactory.FreeView(DomainSettings.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123092))), [Function].FreeView(DomainSettings.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123096))), NodeEventArgs.FreeView(10602), PackageScope.FreeView(123100)))
                    lengthValue = PaneSettings.FreeView(ConfigInvoker.FreeView(IconConverter.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123104)))))
                    ' The outline's row is placed in front of the text built so far, with
                    ' ComponentInvoker.uriDisposed between them. Each outline's row therefore
                    ' comes ahead of its own heading and of all earlier outlines.
                    message = DomainSettings.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(OutlineProvider.FreeView(OutlineProvider.FreeView(OutlineProvider.FreeView(OutlineProvider.FreeView(OutlineProvider.FreeView(numberText, StubList.FreeView(lengthValue)), NodeEventArgs.FreeView(13956)), NodeEventArgs.FreeView(13969)), NodeEventArgs.FreeView(13961)), NodeEventArgs.FreeView(13964)), ComponentInvoker.uriDisposed), message))
                End If
                ' Children get the same heading and row tests as their parent. Their row is joined
                ' with message by PartitionToken.FreeView rather than by prepending, and lastValue
                ' carries across parent and children alike.
                For childIndex As Integer = PackageScope.FreeView(123108) To ProjectTable.FreeView(ContextEditor.FreeView(designers, designerIndex).FreeView()) - PackageScope.FreeView(123112) Step PackageScope.FreeView(123204)
                    DeploymentAttribute.FreeView(CType(ContextEditor.FreeView(ContextEditor.FreeView(designers, designerIndex).Children, childIndex).uriDisposed, ObjectId), rowKeys, rowValues)
                    If PluginTable.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123116)), "", PackageScope.FreeView(123120) <> 0) Then
                        If PluginTable.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123124)), PackageScope.FreeView(123128), PackageScope.FreeView(123132) <> 0) Then
                            message = DomainSettings.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(message, ClientEditor.FreeView(rowValues, PackageScope.FreeView(123136))), NodeEventArgs.FreeView(10602)), DomainSettings.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123140)))), NodeEventArgs.FreeView(13956)), ChrW(PackageScope.FreeView(123144))), NodeEventArgs.FreeView(13961)), NodeEventArgs.FreeView(13964)))
                        Else
                            message = DomainSettings.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(message, ClientEditor.FreeView(rowValues, PackageScope.FreeView(123148))), NodeEventArgs.FreeView(13964)))
                        End If
                    End If
                    flagValue = ToolboxManager.FreeView(BitmapProvider.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123152)), PackageScope.FreeView(123156), PackageScope.FreeView(123160) <> 0), (lastValue = PackageScope.aaa(123164)))
                    indexArgs = New Object(PackageScope.FreeView(123176) - 1) {}
                    indexArgs(PackageScope.FreeView(123180)) = NodeEventArgs.FreeView(10602)
                    If PaneEditor.FreeView(ToolboxManager.FreeView(flagValue, ClientStream.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123172)), Nothing, NodeEventArgs.FreeView(30041), indexArgs, Nothing, Nothing, Nothing))) Then
                        lastValue = TreeNodeLayout.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123184)))
                        numberText = PcitureFactory.FreeView(DomainSettings.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123188))), [Function].FreeView(DomainSettings.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123192))), NodeEventArgs.FreeView(10602), PackageScope.FreeView(123196)))
                        lengthValue = PaneSettings.FreeView(ConfigInvoker.FreeView(IconConverter.FreeView(ClientEditor.FreeView(rowValues, PackageScope.FreeView(123200)))))
                        message = PartitionToken.FreeView(numberText, StubList.FreeView(lengthValue), NodeEventArgs.FreeView(13972), message)
                    End If
                Next
                ' ComponentInvoker.uriDisposed closes each outline's block of text, so outlines
                ' stay apart in the pane.
                message = DomainSettings.FreeView(SymbolStack.FreeView(message, ComponentInvoker.uriDisposed))
            Next

            ' Progress is ended before the pane is created, and the pane is filled with the full
            ' report before the summary text is built.
            CommandResolver.FreeView()
            pane = New DockingPaneList()
            AssemblyType.FreeView(pane.ResolveComponent(), message)
            ConnectionOptions.FreeView(pane, NodeEventArgs.FreeView(13985))
            ' The summary combines fixed NodeEventArgs texts with modeName, the selectedCount
            ' taken before filtering, and numberCount. numberCount keeps its start value, as noted
            ' at the numbering call.
            message = MenuItemSettings.FreeView(NodeEventArgs.FreeView(14044), modeName, NodeEventArgs.FreeView(14065))
            message = OutlineProvider.FreeView(message, Registry.FreeView(selectedCount))
            message = DomainSettings.FreeView(DatabaseSite.FreeView(DatabaseSite.FreeView(DatabaseSite.FreeView(message, ComponentInvoker.uriDisposed), NodeEventArgs.FreeView(14110)), numberCount))
            SelectionManager.FreeView(pane.FreeView(), message)
            DatabaseSerializer.FreeView(pane)
            ContextDictionary.DeleteLine()
        End If
    End Sub

    ''' <summary>
    ''' Regroups outlines for the area and length pass. Four mode settings are tested against
    ''' modeName in order. The first one that matches sets fieldName to a fixed NodeEventArgs text
    ''' and loads values for it. When none matches, values keeps what DiskType.FreeView() gave and
    ''' fieldName stays empty. Each value then selects a group of designers, which the totals pass
    ''' receives.
    ''' </summary>
    Friend Sub FreeView(ByVal designers As List(Of StubTable), ByVal modeName As String)
        Dim useText As Boolean
        Dim values As List(Of Object) = DiskType.FreeView()
        Dim fieldName As String = ""
        Dim found As List(Of StubTable) = DialogEventArgs.FreeView()
        ' useText chooses whether values are matched as text or as numbers. It starts from a
        ' PackageScope byte, and only the first mode's fallback read may change it.
        useText = (PackageScope.FreeView(123212) And &HFF) <> 0
        Dim indexArgs As Object() = New Object(PackageScope.FreeView(123216) - 1) {}
        indexArgs(PackageScope.FreeView(123220)) = PackageScope.FreeView(123224)
        If FormHelper.FreeView(modeName, PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing), PackageScope.FreeView(123228) <> 0) Then
            fieldName = NodeEventArgs.FreeView(13466)
            indexArgs = New Object(PackageScope.FreeView(123232) - 1) {}
            indexArgs(PackageScope.FreeView(123236)) = PackageScope.FreeView(123240)
            values = FreeView(fieldName, PathLoader.DetachTreeNode(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing)))
            ' In the first mode, when MenuType.FreeView(values) equals a PackageScope value, the
            ' values are read again with an extra PackageScope flag, and useText is set from a
            ' second PackageScope byte.
            If MenuType.FreeView(values) = PackageScope.FreeView(123244) Then
                indexArgs = New Object(PackageScope.FreeView(123248) - 1) {}
                indexArgs(PackageScope.FreeView(123252)) = PackageScope.FreeView(123256)
                values = FreeView(fieldName, PathLoader.DetachTreeNode(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing)), PackageScope.FreeView(123260) <> 0)
                useText = (PackageScope.FreeView(123264) And &HFF) <> 0
            End If
        Else
            indexArgs = New Object(PackageScope.FreeView(123268) - 1) {}
            indexArgs(PackageScope.FreeView(123272)) = PackageScope.FreeView(123276)
            If FormHelper.FreeView(modeName, PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing), PackageScope.FreeView(123280) <> 0) Then
                fieldName = NodeEventArgs.FreeView(13457)
                indexArgs = New Object(PackageScope.FreeView(123284) - 1) {}
                indexArgs(PackageScope.FreeView(123288)) = PackageScope.FreeView(123292)
                values = FreeView(fieldName, PathLoader.DetachTreeNode(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing)))
            Else
                indexArgs = New Object(PackageScope.FreeView(123296) - 1) {}
                indexArgs(PackageScope.FreeView(123300)) = PackageScope.FreeView(123304)
                If FormHelper.FreeView(modeName, PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing), PackageScope.FreeView(123308) <> 0) Then
                    fieldName = NodeEventArgs.FreeView(13482)
                    indexArgs = New Object(PackageScope.FreeView(123312) - 1) {}
                    indexArgs(PackageScope.FreeView(123316)) = PackageScope.FreeView(123320)
                    values = FreeView(fieldName, PathLoader.DetachTreeNode(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing)))
                Else
                    indexArgs = New Object(PackageScope.FreeView(123324) - 1) {}
                    indexArgs(PackageScope.FreeView(123328)) = PackageScope.FreeView(123332)
                    If FormHelper.FreeView(modeName, PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing), PackageScope.FreeView(123336) <> 0) Then
                        fieldName = NodeEventArgs.FreeView(13473)
                        indexArgs = New Object(PackageScope.FreeView(123340) - 1) {}
                        indexArgs(PackageScope.FreeView(123344)) = PackageScope.FreeView(123348)
                        values = FreeView(fieldName, PathLoader.DetachTreeNode(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing)))
                    End If
                End If
            End If
        End If

        ' For each value, found holds the designers whose fieldName entry equals it. The match is
        ' done on DomainSettings text when useText is set, and otherwise on OutlineHelper's
        ' numeric form through DetachTreeNode.
        For Each value As Object In values
            If useText Then
                found = FreeView(fieldName, designers, DomainSettings.FreeView(value))
            Else
                found = DetachTreeNode(fieldName, designers, OutlineHelper.FreeView(value))
            End If
            ' An empty group is skipped. When the group is larger than a PackageScope bound and
            ' fieldName matches the first mode's field, its members are taken out of designers,
            ' the group is transformed by ContextDictionary.fe.FreeView and put back by
            ' CommandInvoker.FreeView before totals are computed. useTotals depends on the group
            ' size in that branch and on the size of the whole list in the other.
            If ProjectTable.FreeView(found) <> PackageScope.FreeView(123352) Then
                If ProjectTable.FreeView(found) > PackageScope.FreeView(123356) And BitmapResolver.FreeView(fieldName, NodeEventArgs.FreeView(13466), PackageScope.FreeView(123360) <> 0) = PackageScope.FreeView(123364) Then
                    For Each designer As StubTable In found
                        DockingPaneType.FreeView(designers, designer)
                    Next
                    found = ContextDictionary.fe.FreeView(found, PackageScope.FreeView(123368))
                    CommandInvoker.FreeView(designers, found)
                    FreeView(found, PackageScope.FreeView(123372), If(ProjectTable.FreeView(found) = PackageScope.FreeView(123376), 1, 0) = PackageScope.FreeView(123380))
                Else
                    FreeView(found, PackageScope.FreeView(123384), If(ProjectTable.FreeView(designers) = PackageScope.FreeView(123388), 1, 0) = PackageScope.FreeView(123392))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Marks one outline tree depth first. For each designer, its id is marked by the segment pass
    ''' with a mode chosen from answer. Then every polyline among templateIds is checked, and one
    ''' with a segment start vertex found in the designer's vertex list is added to layerIds.
    ''' Children are walked next with level raised, and layerIds is marked again with a third mode.
    ''' totalCount and counter reach the segment pass in the same way as at the flat call in the
    ''' entry Sub.
    ''' </summary>
    Friend Sub FreeView(ByVal designers As List(Of StubTable), _
                        ByRef bookmarkLists As List(Of MethodProvider), _
                        ByVal queueItems As List(Of AssemblyScope), _
                        ByVal message As String, _
                        ByRef counter As Long, _
                        ByVal totalCount As Long, _
                        ByVal answer As System.Windows.Forms.DialogResult, _
                        ByRef level As Long, _
                        ByVal modeName As String)

        Dim layerIds As List(Of ObjectId)
        Dim templateIds As List(Of ObjectId)
        Dim layerName As String
        Dim current As AssemblyScope
        Dim vertexCount As Long
        Dim vertices As List(Of AssemblyScope)
        Dim designer As StubTable = New StubTable()
        vertices = DiskToken.FreeView()
        layerIds = ReferenceManager.FreeView()
        Dim nextPoint As AssemblyScope
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ent As Entity
        Dim pline As Polyline
        Dim indexArgs As Object() = New Object(PackageScope.FreeView(123396) - 1) {}
        indexArgs(PackageScope.FreeView(123400)) = PackageScope.FreeView(123404)
        ' layerName is read once and used for the SolutionSettings call. templateIds is built from
        ' that layer's ids and from a second setting's ids, both passed to ContextStack.FreeView,
        ' before the loop starts.
        layerName = DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing))
        SolutionSettings.FreeView(layerName)
        templateIds = SolutionSettings.acv(layerName)
        indexArgs = New Object(PackageScope.FreeView(123408) - 1) {}
        indexArgs(PackageScope.FreeView(123412)) = PackageScope.FreeView(123416)
        ContextStack.FreeView(templateIds, SolutionSettings.acv(DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing))))

        ' A single layerIds list is reused for every designer. Each designer's id is added to it,
        ' DriveEditor.FreeView is applied to it after the first marking call, and the template
        ' matches found afterwards are added to it before the last marking call.
        For designerIndex As Long = PackageScope.FreeView(123420) To ProjectTable.FreeView(designers) - PackageScope.FreeView(123424) Step PackageScope.FreeView(123524)
            designer = ContextEditor.FreeView(designers, CInt(designerIndex))
            ResourceManager.FreeView(layerIds, CType(designer.uriDisposed, ObjectId))
            If answer = PackageScope.FreeView(123428) Then
                FreeView(layerIds, PackageScope.FreeView(123432), bookmarkLists, queueItems, message, totalCount, counter, modeName)
            Else
                FreeView(layerIds, PackageScope.FreeView(123436), bookmarkLists, queueItems, message, totalCount, counter, modeName)
            End If
            DriveEditor.FreeView(layerIds)
            doc = DriveStream.FreeView(AssistantEventArgs.FreeView())
            db = ImageInvoker.FreeView(doc)
            ' One transaction per designer covers the whole template scan. Entities that are not
            ' polylines are opened and ignored.
            Using tr As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
                For templateIndex As Long = PackageScope.FreeView(123440) To ResourceInfo.FreeView(templateIds) - PackageScope.FreeView(123444) Step PackageScope.FreeView(123508)
                    vertices = ComponentInvoker.FreeView(PartitionAttribute.FreeView(templateIds, CInt(templateIndex)), "", PackageScope.FreeView(123448) <> 0, PackageScope.FreeView(123452))
                    ent = CType(ControlQueue.FreeView(tr, PartitionAttribute.FreeView(templateIds, CInt(templateIndex)), PackageScope.FreeView(123456)), Entity)
                    If TypeOf ent Is Polyline Then
                        pline = CType(ent, Polyline)
                        ' The segment count depends on NodeOptions.FreeView(pline). When it
                        ' reports true, every vertex starts a segment. Otherwise the count is the
                        ' vertex count less a PackageScope offset. A four-vertex outline therefore
                        ' gives four segment starts in the first case and four less that offset in
                        ' the second.
                        If NodeOptions.FreeView(pline) Then
                            vertexCount = CommandFactory.FreeView(vertices)
                        End If
                        If Not NodeOptions.FreeView(pline) Then
                            vertexCount = CommandFactory.FreeView(vertices) - PackageScope.FreeView(123460)
                        End If
                        For segmentIndex As Long = PackageScope.FreeView(123464) To vertexCount - PackageScope.FreeView(123468) Step PackageScope.FreeView(123504)
                            current = Nothing
                            ' VB's Or evaluates both sides. The end point is either the vertex
                            ' after the current one or a fixed PackageScope index, so one segment
                            ' can close back to a fixed vertex.
                            If If(segmentIndex = vertexCount - PackageScope.FreeView(123472), 1, 0) = PackageScope.FreeView(123476) Or If(NodeOptions.FreeView(pline), 1, 0) = PackageScope.FreeView(123480) Then
                                nextPoint.uriDisposed = ToolbarConverter.FreeView(vertices, CInt(segmentIndex + PackageScope.FreeView(123484))).uriDisposed
                                nextPoint.uriLength = ToolbarConverter.FreeView(vertices, CInt(segmentIndex + PackageScope.FreeView(123488))).uriLength
                            Else
                                nextPoint.uriDisposed = ToolbarConverter.FreeView(vertices, PackageScope.FreeView(123492)).uriDisposed
                                nextPoint.uriLength = ToolbarConverter.FreeView(vertices, PackageScope.FreeView(123496)).uriLength
                            End If
                            current.uriDisposed = ToolbarConverter.FreeView(vertices, CInt(segmentIndex)).uriDisposed
                            current.uriLength = ToolbarConverter.FreeView(vertices, CInt(segmentIndex)).uriLength
                            ' Only the segment's start vertex is looked up in the designer's
                            ' vertex list. The first hit adds the polyline's id and leaves the
                            ' segment loop, so a polyline is added at most once per designer.
                            If ContextDictionary.fe.FreeView(designer.FreeView(), current) <> PackageScope.FreeView(123500) Then
                                ResourceManager.FreeView(layerIds, TextFileToken.FreeView(pline))
                                Exit For
                            End If
                        Next
                    End If
                Next
                DiskInfo.FreeView(tr)
            End Using
            ' Recursion runs only when the designer's list is longer than a PackageScope bound.
            ' level is ByRef and is raised before the call, so every nested call and every later
            ' sibling sees the larger value.
            If ProjectTable.FreeView(designer.FreeView()) > PackageScope.FreeView(123512) Then
                level = level + PackageScope.FreeView(123516)
                FreeView(designer.Children, bookmarkLists, queueItems, message, counter, totalCount, answer, level, modeName)
            End If
            FreeView(layerIds, PackageScope.FreeView(123520), bookmarkLists, queueItems, message, totalCount, counter, modeName)
        Next
    End Sub

    ''' <summary>
    ''' Creates one object per segment for each outline in ids and collects their ids. Circles are
    ''' only recoloured. For a polyline, each segment's start and end are built from its vertex
    ''' list, markMode is chosen, and the per-segment FreeView returns an id. That id joins
    ''' createdIds unless IconList.FreeView finds it already there. At the end, createdIds goes to
    ''' ContextDictionary.FreeView and, with layerName, to SolutionSettings.FreeView.
    ''' </summary>
    Friend Sub FreeView(ByVal ids As List(Of ObjectId), _
                        ByVal mode As Integer, _
                        ByRef bookmarkLists As List(Of MethodProvider), _
                        ByVal queueItems As List(Of AssemblyScope), _
                        ByVal message As String, _
                        ByRef totalCount As Long, _
                        ByVal position As Long, _
                        ByVal modeName As String)

        Dim layerName As String
        Dim values As List(Of Object)
        Dim keys As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim current As AssemblyScope
        Dim vertexCount As Long
        Dim createdIds As List(Of ObjectId)
        Dim vertices As List(Of AssemblyScope) = DiskToken.FreeView()
        keys = EmulatorInfo.FreeView()
        values = DiskType.FreeView()
        doc = DriveStream.FreeView(AssistantEventArgs.FreeView())
        db = ImageInvoker.FreeView(doc)
        createdIds = ReferenceManager.FreeView()
        Dim nextPoint As AssemblyScope
        Dim markMode As Integer
        Dim tr As Transaction
        Dim ent As Entity
        Dim pline As Polyline
        Dim markId As ObjectId
        Dim indexArgs As Object() = New Object(PackageScope.FreeView(123528) - 1) {}
        indexArgs(PackageScope.FreeView(123532)) = PackageScope.FreeView(123536)
        layerName = DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing))
        SolutionSettings.FreeView(layerName)
        ' A single transaction covers every id in the call. All reads and the
        ' DiskInfo.FreeView(tr) step happen inside it, and the id list is handed on only after the
        ' Using block ends.
        tr = ImageType.FreeView(NetworkResolver.FreeView(db))
        Using tr
            For idIndex As Long = PackageScope.FreeView(123540) To ResourceInfo.FreeView(ids) - PackageScope.FreeView(123544) Step PackageScope.FreeView(123656)
                ent = CType(ControlQueue.FreeView(tr, PartitionAttribute.FreeView(ids, CInt(idIndex)), PackageScope.FreeView(123548)), Entity)
                If TypeOf ent Is Circle Then
                    ToolbarProvider.FreeView(ent, PackageScope.FreeView(123552))
                Else
                    ' Anything that is not a Circle goes through CType to Polyline. ids must
                    ' therefore hold only circles and polylines, or the cast throws an
                    ' InvalidCastException.
                    pline = CType(ent, Polyline)
                    vertices = ComponentInvoker.FreeView(TextFileToken.FreeView(pline), "", PackageScope.FreeView(123556) <> 0, PackageScope.FreeView(123560))
                    If NodeOptions.FreeView(pline) Then
                        vertexCount = CommandFactory.FreeView(vertices)
                    End If
                    If Not NodeOptions.FreeView(pline) Then
                        vertexCount = CommandFactory.FreeView(vertices) - PackageScope.FreeView(123564)
                    End If
                    ' The polyline's stored data is loaded into keys and values. When mode equals
                    ' a PackageScope value and the list is longer than a bound, one slot is set to
                    ' an empty string before it reaches the per-segment call.
                    DeploymentAttribute.FreeView(TextFileToken.FreeView(pline), keys, values)
                    If mode = PackageScope.FreeView(123568) Then
                        If MenuType.FreeView(values) > PackageScope.FreeView(123572) Then
                            Device.FreeView(values, PackageScope.FreeView(123576), "")
                        End If
                    End If
                    For segmentIndex As Long = PackageScope.FreeView(123580) To vertexCount - PackageScope.FreeView(123584) Step PackageScope.FreeView(123652)
                        ' current and nextPoint are reset to Nothing on every segment, so no field
                        ' from the previous segment survives into this one.
                        current = Nothing
                        nextPoint = Nothing
                        If If(segmentIndex = vertexCount - PackageScope.FreeView(123588), 1, 0) = PackageScope.FreeView(123592) Or If(NodeOptions.FreeView(pline), 1, 0) = PackageScope.FreeView(123596) Then
                            nextPoint.uriDisposed = ToolbarConverter.FreeView(vertices, CInt(segmentIndex + PackageScope.FreeView(123600))).uriDisposed
                            nextPoint.uriLength = ToolbarConverter.FreeView(vertices, CInt(segmentIndex + PackageScope.FreeView(123604))).uriLength
                        Else
                            nextPoint.uriDisposed = ToolbarConverter.FreeView(vertices, PackageScope.FreeView(123608)).uriDisposed
                            nextPoint.uriLength = ToolbarConverter.FreeView(vertices, PackageScope.FreeView(123612)).uriLength
                        End If
                        current.uriDisposed = ToolbarConverter.FreeView(vertices, CInt(segmentIndex)).uriDisposed
                        current.uriLength = ToolbarConverter.FreeView(vertices, CInt(segmentIndex)).uriLength
                        ' markMode starts as mode. Unless mode equals a PackageScope value, it is
                        ' replaced by one of two PackageScope values, chosen by whether
                        ' ContextDictionary.fe.FreeView accepts the segment against queueItems and
                        ' modeName.
                        markMode = mode
                        If markMode <> PackageScope.FreeView(123616) Then
                            If ContextDictionary.fe.FreeView(current, nextPoint, queueItems, modeName) Then
                                markMode = PackageScope.FreeView(123620)
                            Else
                                markMode = PackageScope.FreeView(123624)
                            End If
                        End If
                        markId = FreeView(current, nextPoint, markMode, values, bookmarkLists, modeName)
                        If Not IconList.FreeView(createdIds, markId) Then
                            ResourceManager.FreeView(createdIds, markId)
                        End If
                        ' Progress is updated only when message passes BitmapResolver's test
                        ' against an empty string. position is ByVal, so the increase stays in
                        ' this call.
                        If BitmapResolver.FreeView(message, "", PackageScope.FreeView(123628) <> 0) <> PackageScope.FreeView(123632) Then
                            CommandResolver.FreeView(message, PackageScope.FreeView(123636), totalCount, position)
                            ' Returning here leaves the Using block, so DiskInfo.FreeView(tr) and
                            ' the two calls after the loop are not reached for this call.
                            If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(123640) <> 0, PackageScope.FreeView(123644) <> 0) Then
                                Return
                            End If
                            position = position + PackageScope.FreeView(123648)
                        End If
                    Next
                End If
            Next
            DiskInfo.FreeView(tr)
        End Using
        ContextDictionary.FreeView(createdIds, Nothing)
        SolutionSettings.FreeView(layerName, createdIds, Nothing)
    End Sub

    ''' <summary>
    ''' Reorders each outline's vertex list according to a start rule stored in its data and records
    ''' the choice on the polyline. It returns the same designers list it received, changed in
    ''' place, and recurses into Children. Four rule values are handled: smallest uriDisposed,
    ''' largest uriLength, a point built from the outline's extents, and a point the user picks.
    ''' Entities that are not polylines get a fixed rule text and index stored instead.
    ''' </summary>
    Private Function FreeView(ByVal designers As List(Of StubTable), ByVal mode As Integer) As List(Of StubTable)
        Dim distances As Double()
        Dim bestIndex As Integer, vertexIndex As Integer, lastVertex As Integer
        Dim designer As StubTable = New StubTable()
        distances = New Double(ProjectTable.FreeView(designers) - PackageScope.FreeView(124520) + PackageScope.FreeView(124524) - 1) {}
        Dim bestPoint As AssemblyScope
        bestPoint = Nothing
        Dim point As AssemblyScope
        point = Nothing
        Dim values As List(Of Object)
        Dim keys As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor
        Dim tr As Transaction
        Dim ent As Entity
        Dim pline As Polyline
        Dim fields As String()
        Dim separators As String()
        Dim area As Double
        Dim pointResult As PromptPointResult
        Dim vertices As List(Of AssemblyScope)
        Dim lastIndex As Integer, pickedIndex As Integer
        Dim coordX As Double, coordY As Double, marginX As Double, marginY As Double
        Dim minPoint As Double(), maxPoint As Double()
        Dim picked As Point3d
        Dim pickedPoint As AssemblyScope
        Dim answer As System.Windows.Forms.DialogResult
        Dim vertexList As List(Of AssemblyScope)
        Dim reordered As List(Of AssemblyScope)
        Dim promptArgs As Object()

        For designerIndex As Integer = PackageScope.FreeView(124528) To ProjectTable.FreeView(designers) - PackageScope.FreeView(124532) Step PackageScope.FreeView(124968)
            values = DiskType.FreeView()
            keys = EmulatorInfo.FreeView()
            doc = DriveStream.FreeView(AssistantEventArgs.FreeView())
            db = ImageInvoker.FreeView(doc)
            ed = ConditionContext.FreeView(doc)
            tr = ImageType.FreeView(NetworkResolver.FreeView(db))
            Using tr
                designer = ContextEditor.FreeView(designers, designerIndex)
                ent = CType(ControlQueue.FreeView(tr, CType(designer.uriDisposed, ObjectId), PackageScope.FreeView(124536)), Entity)
                If TypeOf ent Is Polyline Then
                    pline = CType(ent, Polyline)
                    If NodeOptions.FreeView(pline) Then
                        ' When ContextDictionary.fe.aap gives a value below a PackageScope
                        ' threshold for the vertex list, ControlList.FreeView is applied to that
                        ' list first. Every index chosen below refers to the list as it stands
                        ' after that call.
                        area = ContextDictionary.fe.aap(designer.FreeView())
                        If area < PackageScope.aaa(124540) Then
                            ControlList.FreeView(designer.FreeView())
                        End If
                        lastVertex = CommandFactory.FreeView(designer.FreeView()) - PackageScope.FreeView(124548)
                        DeploymentAttribute.FreeView(CType(designer.uriDisposed, ObjectId), keys, values)
                        separators = New String(PackageScope.FreeView(124556) - 1) {}
                        separators(PackageScope.FreeView(124560)) = NodeEventArgs.FreeView(5874)
                        fields = DockingPaneSet.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(124552))), separators, PackageScope.FreeView(124564))
                        ' The start rule comes from a fixed field of the split data string and is
                        ' kept in ContextDictionary.uriAvailable.
                        ContextDictionary.uriAvailable = ConditionLoader.FreeView(fields(PackageScope.FreeView(124568)))
                        If ContextDictionary.uriAvailable = PackageScope.FreeView(124572) Then
                            ' The first vertex visited sets bestPoint, and a later one replaces it
                            ' only when strictly smaller in uriDisposed. For values 5, 2, 2, 7 in
                            ' visit order, the second vertex replaces the first, the third does
                            ' not because 2 > 2 is false, and bestIndex ends as the second
                            ' vertex's index.
                            For vertexIndex = PackageScope.FreeView(124576) To lastVertex Step PackageScope.FreeView(124588)
                                point = designer.FreeView(vertexIndex)
                                If vertexIndex = PackageScope.FreeView(124580) Then
                                    bestPoint = point
                                    bestIndex = PackageScope.FreeView(124584)
                                ElseIf bestPoint.uriDisposed > point.uriDisposed Then
                                    bestPoint = point
                                    bestIndex = vertexIndex
                                End If
                            Next
                            ' The rule text and the chosen index are written into two key slots
                            ' and stored on the polyline. ContextDictionary.fe.FreeView then
                            ' builds the reordered list from vertexList and bestIndex. The
                            ' designer receives the original list first and the reordered one
                            ' second.
                            PaneOptions.FreeView(keys, PackageScope.FreeView(124592))
                            DatabaseList.FreeView(values, NodeEventArgs.FreeView(14256))
                            PaneOptions.FreeView(keys, PackageScope.FreeView(124596))
                            DatabaseList.FreeView(values, bestIndex)
                            DeploymentAttribute.FreeView(TextFileToken.FreeView(pline), keys, values)
                            vertexList = designer.FreeView()
                            reordered = ContextDictionary.fe.FreeView(vertexList, bestIndex)
                            designer.FreeView(vertexList)
                            designer.FreeView(reordered)
                        ElseIf ContextDictionary.uriAvailable = PackageScope.FreeView(124600) Then
                            ' Same scan as the previous rule but on uriLength, keeping the
                            ' strictly larger value. For 1, 4, 4, 3 the second vertex wins,
                            ' because a tie never replaces the earlier pick.
                            For vertexIndex = PackageScope.FreeView(124604) To lastVertex Step PackageScope.FreeView(124616)
                                point = designer.FreeView(vertexIndex)
                                If vertexIndex = PackageScope.FreeView(124608) Then
                                    bestPoint = point
                                    bestIndex = PackageScope.FreeView(124612)
                                ElseIf bestPoint.uriLength < point.uriLength Then
                                    bestPoint = point
                                    bestIndex = vertexIndex
                                End If
                            Next
                            PaneOptions.FreeView(keys, PackageScope.FreeView(124620))
                            DatabaseList.FreeView(values, NodeEventArgs.FreeView(14256))
                            PaneOptions.FreeView(keys, PackageScope.FreeView(124624))
                            DatabaseList.FreeView(values, bestIndex)
                            DeploymentAttribute.FreeView(TextFileToken.FreeView(pline), keys, values)
                            vertexList = designer.FreeView()
                            reordered = ContextDictionary.fe.FreeView(vertexList, bestIndex)
                            designer.FreeView(vertexList)
                            designer.FreeView(reordered)
                        ElseIf ContextDictionary.uriAvailable = PackageScope.FreeView(124628) Then
                            ' bestPoint takes one coordinate from the corner ClientHelper.FreeView
                            ' gives and the other from the corner ImageDictionary.FreeView gives
                            ' for the extents. ContextDictionary.fe.FreeView then turns that point
                            ' into an index into the outline's vertices.
                            Dim extents As Extents3d = XmlFileStream.FreeView(pline)
                            Dim corner As Point3d = ClientHelper.FreeView(extents)
                            bestPoint.uriDisposed = GroupStream.FreeView(corner)
                            extents = XmlFileStream.FreeView(pline)
                            corner = ImageDictionary.FreeView(extents)
                            bestPoint.uriLength = PartitionType.FreeView(corner)
                            bestIndex = ContextDictionary.fe.FreeView(bestPoint, designer.FreeView())
                            PaneOptions.FreeView(keys, PackageScope.FreeView(124632))
                            DatabaseList.FreeView(values, NodeEventArgs.FreeView(14256))
                            PaneOptions.FreeView(keys, PackageScope.FreeView(124636))
                            DatabaseList.FreeView(values, bestIndex)
                            DeploymentAttribute.FreeView(TextFileToken.FreeView(pline), keys, values)
                            vertexList = designer.FreeView()
                            reordered = ContextDictionary.fe.FreeView(vertexList, bestIndex)
                            designer.FreeView(vertexList)
                            designer.FreeView(reordered)
                        ElseIf ContextDictionary.uriAvailable = PackageScope.FreeView(124640) Then
                            ' The loop ends when a picked point matches a vertex or the answer
                            ' to the retry message stops it. A pick that returns any other
                            ' status, such as a cancelled prompt, ends it with no vertex chosen.
                            Do
                                ' ClientStack.FreeView opens each try, and PaneList.FreeView runs
                                ' once after the loop for the same polyline, whatever the outcome
                                ' of the pick.
                                ClientStack.FreeView(pline)
                                ' minPoint and maxPoint first get PackageScope values. The first
                                ' vertex in the loop below overwrites them, and each later vertex
                                ' can only widen them.
                                minPoint = New Double(PackageScope.FreeView(124644) - 1) {}
                                maxPoint = New Double(PackageScope.FreeView(124648) - 1) {}
                                minPoint(PackageScope.FreeView(124652)) = PackageScope.aaa(124656)
                                minPoint(PackageScope.FreeView(124664)) = PackageScope.aaa(124668)
                                minPoint(PackageScope.FreeView(124676)) = PackageScope.aaa(124680)
                                maxPoint(PackageScope.FreeView(124688)) = PackageScope.aaa(124692)
                                maxPoint(PackageScope.FreeView(124700)) = PackageScope.aaa(124704)
                                maxPoint(PackageScope.FreeView(124712)) = PackageScope.aaa(124716)
                                vertices = ComponentInvoker.FreeView(TextFileToken.FreeView(pline), "", PackageScope.FreeView(124724) <> 0, PackageScope.FreeView(124728))
                                lastIndex = CommandFactory.FreeView(vertices) - PackageScope.FreeView(124732)
                                For pointIndex As Integer = PackageScope.FreeView(124736) To lastIndex Step PackageScope.FreeView(124792)
                                    coordX = ToolbarConverter.FreeView(vertices, pointIndex).uriDisposed
                                    coordY = ToolbarConverter.FreeView(vertices, pointIndex).uriLength
                                    ConnectionTable.DetachTreeNode(minPoint, maxPoint, coordX, coordY)
                                    If pointIndex = PackageScope.FreeView(124740) Then
                                        minPoint(PackageScope.FreeView(124744)) = coordX
                                        maxPoint(PackageScope.FreeView(124748)) = coordX
                                        minPoint(PackageScope.FreeView(124752)) = coordY
                                        maxPoint(PackageScope.FreeView(124756)) = coordY
                                    Else
                                        If coordX < minPoint(PackageScope.FreeView(124760)) Then
                                            minPoint(PackageScope.FreeView(124764)) = coordX
                                        End If
                                        If coordY < minPoint(PackageScope.FreeView(124768)) Then
                                            minPoint(PackageScope.FreeView(124772)) = coordY
                                        End If
                                        If coordX > maxPoint(PackageScope.FreeView(124776)) Then
                                            maxPoint(PackageScope.FreeView(124780)) = coordX
                                        End If
                                        If coordY > maxPoint(PackageScope.FreeView(124784)) Then
                                            maxPoint(PackageScope.FreeView(124788)) = coordY
                                        End If
                                    End If
                                Next
                                ' The span on each axis is divided by a PackageScope divisor and
                                ' added on both sides. A further margin of the widened span over
                                ' another divisor is then added in the OutlineStream.FreeView
                                ' call. With span s and first divisor d, each side grows by s/d
                                ' before that margin.
                                coordX = (maxPoint(PackageScope.FreeView(124796)) - minPoint(PackageScope.FreeView(124800))) / PackageScope.aaa(124804)
                                coordY = (maxPoint(PackageScope.FreeView(124812)) - minPoint(PackageScope.FreeView(124816))) / PackageScope.aaa(124820)
                                maxPoint(PackageScope.FreeView(124828)) = maxPoint(PackageScope.FreeView(124832)) + coordX
                                maxPoint(PackageScope.FreeView(124836)) = maxPoint(PackageScope.FreeView(124840)) + coordY
                                minPoint(PackageScope.FreeView(124844)) = minPoint(PackageScope.FreeView(124848)) - coordX
                                minPoint(PackageScope.FreeView(124852)) = minPoint(PackageScope.FreeView(124856)) - coordY
                                marginX = TextFileType.FreeView(maxPoint(PackageScope.FreeView(124860)) - minPoint(PackageScope.FreeView(124864))) / PackageScope.aaa(124868)
                                marginY = TextFileType.FreeView(maxPoint(PackageScope.FreeView(124876)) - minPoint(PackageScope.FreeView(124880))) / PackageScope.aaa(124884)
                                OutlineStream.FreeView(maxPoint(PackageScope.FreeView(124892)) + marginX, minPoint(PackageScope.FreeView(124896)) - marginX, maxPoint(PackageScope.FreeView(124900)) + marginY, minPoint(PackageScope.FreeView(124904)) - marginY)
                                ConfigService.FreeView(NodeEventArgs.FreeView(14287), NodeEventArgs.FreeView(14358), PackageScope.FreeView(124908), PackageScope.FreeView(124912))
                                promptArgs = New Object(PackageScope.FreeView(124916) - 1) {}
                                promptArgs(PackageScope.FreeView(124920)) = SymbolStack.FreeView(NodeEventArgs.FreeView(14287), ComponentInvoker.uriDisposed)
                                ' The prompt is a late-bound call on the editor using a
                                ' NodeEventArgs member name, with the message built from a
                                ' NodeEventArgs text and ComponentInvoker.uriDisposed. Its result
                                ' is cast to PromptPointResult.
                                pointResult = CType(ClientStream.FreeView(ed, Nothing, NodeEventArgs.FreeView(14385), promptArgs, Nothing, Nothing, Nothing), PromptPointResult)
                                If PathHelper.FreeView(pointResult) = PackageScope.FreeView(124924) Then
                                    ' The picked Point3d's coordinates, read through
                                    ' GroupStream.FreeView and PartitionType.FreeView, form a
                                    ' probe point that is matched against the outline's vertex
                                    ' list.
                                    picked = StreamHelper.FreeView(pointResult)
                                    pickedPoint = Nothing
                                    pickedPoint.uriDisposed = GroupStream.FreeView(picked)
                                    pickedPoint.uriLength = PartitionType.FreeView(picked)
                                    pickedIndex = CInt(ContextDictionary.fe.FreeView(designer.FreeView(), pickedPoint))
                                    If pickedIndex <> PackageScope.FreeView(124928) Then
                                        Exit Do
                                    End If
                                    ' A pick that matches no vertex brings up a retry question.
                                    ' Any answer other than the PackageScope value ends the loop
                                    ' with pickedIndex still at its no-match value.
                                    answer = ConfigService.FreeView(DomainSettings.FreeView(DatabaseSite.FreeView(NodeEventArgs.FreeView(14402), SymbolStack.FreeView(ComponentInvoker.uriDisposed, NodeEventArgs.FreeView(14485)))), NodeEventArgs.FreeView(13985), PackageScope.FreeView(124932), PackageScope.FreeView(124936))
                                    If answer <> PackageScope.FreeView(124940) Then
                                        Exit Do
                                    End If
                                Else
                                    pickedIndex = PackageScope.FreeView(124928)
                                    Exit Do
                                End If
                            Loop
                            ' With no vertex chosen the outline keeps its stored start and its
                            ' vertex order.
                            If pickedIndex <> PackageScope.FreeView(124928) Then
                                PaneOptions.FreeView(keys, PackageScope.FreeView(124944))
                                DatabaseList.FreeView(values, NodeEventArgs.FreeView(14256))
                                PaneOptions.FreeView(keys, PackageScope.FreeView(124948))
                                DatabaseList.FreeView(values, pickedIndex)
                                DeploymentAttribute.FreeView(TextFileToken.FreeView(pline), keys, values)
                                vertexList = designer.FreeView()
                                reordered = ContextDictionary.fe.FreeView(vertexList, pickedIndex)
                                designer.FreeView(vertexList)
                                designer.FreeView(reordered)
                            End If
                            PaneList.FreeView(pline)
                        End If
                        ' Children are reordered by the same function with the same mode, and the
                        ' returned list is stored back on the designer.
                        If ProjectTable.FreeView(designer.FreeView()) > PackageScope.FreeView(124952) Then
                            designer.FreeView(FreeView(designer.Children, mode))
                        End If
                    End If
                Else
                    ' Entities that are not polylines take no part in reordering, but still get
                    ' the rule text and a fixed PackageScope index stored, so later readers find
                    ' both keys filled.
                    PaneOptions.FreeView(keys, PackageScope.FreeView(124956))
                    DatabaseList.FreeView(values, NodeEventArgs.FreeView(14256))
                    PaneOptions.FreeView(keys, PackageScope.FreeView(124960))
                    DatabaseList.FreeView(values, PackageScope.FreeView(124964))
                    DeploymentAttribute.FreeView(TextFileToken.FreeView(ent), keys, values)
                End If
                DiskInfo.FreeView(tr)
            End Using
        Next
        Return designers
    End Function

    ''' <summary>
    ''' Builds one MenuItemSerializer per outline id from a layer setting, holding the outline's
    ''' vertex list in uriDisposed and its id in bo. ServerProvider.FreeView is applied to each
    ''' vertex list together with its id before the list is stored. The numbering pass loads this
    ''' list when byLayout is false.
    ''' </summary>
    Friend Function FreeView() As List(Of MenuItemSerializer)
        Dim result As List(Of MenuItemSerializer)
        Dim layouts As List(Of MenuItemSerializer) = DriveList.FreeView()
        Dim ids As List(Of ObjectId)
        Dim vertices As List(Of AssemblyScope)
        Dim layout As MenuItemSerializer
        Dim indexArgs As Object() = New Object(PackageScope.FreeView(124972) - 1) {}
        indexArgs(PackageScope.FreeView(124976)) = PackageScope.FreeView(124980)
        ids = SolutionSettings.acv(DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing)))
        For index As Long = PackageScope.FreeView(124984) To ResourceInfo.FreeView(ids) - PackageScope.FreeView(124988) Step PackageScope.FreeView(125000)
            layout = Nothing
            vertices = DiskToken.FreeView()
            vertices = ComponentInvoker.FreeView(PartitionAttribute.FreeView(ids, CInt(index)), "", PackageScope.FreeView(124992) <> 0, PackageScope.FreeView(124996))
            ServerProvider.FreeView(vertices, PartitionAttribute.FreeView(ids, CInt(index)))
            ' MenuItemSerializer is a structure. It is reset to Nothing above so no vertex list from the
            ' previous outline carries over.
            layout.uriDisposed = vertices
            layout.bo = PartitionAttribute.FreeView(ids, CInt(index))
            DeploymentSite.FreeView(layouts, layout)
        Next
        result = layouts
        Return result
    End Function

    ''' <summary>
    ''' Numbering pass. It walks each designer's vertices and gives every vertex in queueItems a
    ''' label in au, either a letter form (a NodeEventArgs prefix plus nextLetter) or a plain number
    ''' (nextNumber). The label form follows the group's numbered flag. nextNumber, nextLetter,
    ''' counter and queueItems are ByRef and are shared across siblings and the recursive calls for
    ''' children, so labels keep rising across the whole tree. The group fields come from the
    ''' designer's stored data string.
    ''' </summary>
    Private Sub FreeView(ByRef designers As List(Of StubTable), _
                         ByRef position As Integer, _
                         ByVal message As String, _
                         ByVal total As Long, _
                         ByRef counter As Long, _
                         ByRef queueItems As List(Of AssemblyScope), _
                         ByVal fixedNumbers As Boolean, _
                         ByVal byLayout As Boolean, _
                         Optional ByRef nextNumber As Long = 0, _
                         Optional ByRef nextLetter As Long = 0)

        Dim layouts As List(Of MenuItemSerializer) = Nothing
        Dim matches As List(Of MenuItemSerializer) = Nothing
        ' layouts stays Nothing when byLayout is true. It is filled only for the layout-based
        ' lookup that builds matches below.
        If Not byLayout Then
            layouts = FreeView()
        End If
        Dim layerName As String
        Dim groupType As Integer
        Dim designer As StubTable = New StubTable()
        Dim groupName As String, groupCode As String
        Dim values As List(Of Object)
        Dim keys As List(Of Integer)
        Dim numbered As Boolean
        Dim fields As String()
        Dim separators As String()
        Dim groupTag As String
        Dim startNumber As Integer, startLetter As Integer, foundIndex As Integer
        Dim vertex As AssemblyScope
        Dim isNew As Boolean
        Dim existing As AssemblyScope
        Dim region As List(Of MenuItemSerializer)
        Dim regionLayout As MenuItemSerializer
        Dim regionVertex As AssemblyScope
        Dim matchIndex As Integer
        Dim matchItem As AssemblyScope
        Dim attrTable As Dictionary(Of String, Object), vertexTable As Dictionary(Of String, Object)
        Dim found As AssemblyScope
        Dim children As List(Of StubTable)
        Dim indexArgs As Object() = New Object(PackageScope.FreeView(125316) - 1) {}
        indexArgs(PackageScope.FreeView(125320)) = PackageScope.FreeView(125324)
        layerName = DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, indexArgs, Nothing))
        SolutionSettings.FreeView(layerName)
        ReferenceSerializer.FreeView(PackageScope.FreeView(125328) <> 0)

        For designerIndex As Integer = PackageScope.FreeView(125332) To ProjectTable.FreeView(designers) - PackageScope.FreeView(125336) Step PackageScope.FreeView(125680)
            designer = ContextEditor.FreeView(designers, designerIndex)
            values = DiskType.FreeView()
            keys = EmulatorInfo.FreeView()
            DeploymentAttribute.FreeView(CType(designer.uriDisposed, ObjectId), keys, values)
            separators = New String(PackageScope.FreeView(125344) - 1) {}
            separators(PackageScope.FreeView(125348)) = NodeEventArgs.FreeView(5874)
            fields = DockingPaneSet.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(values, PackageScope.FreeView(125340))), separators, PackageScope.FreeView(125352))
            ' Fixed split positions give groupName, groupType (through
            ' SelectionCollection.FreeView), groupCode and groupTag. These four values are stored
            ' in the attribute table of every entry this pass creates.
            groupName = fields(PackageScope.FreeView(125356))
            SelectionToken.CreateLayer(groupName)
            groupType = SelectionCollection.FreeView(fields(PackageScope.FreeView(125360)))
            groupCode = fields(PackageScope.FreeView(125364))
            numbered = PackageScope.FreeView(125368) <> 0
            ' numbered starts from a PackageScope value. It is recomputed only when a type field
            ' equals one of two NodeEventArgs texts, and then taken from MenuItemContext.FreeView
            ' on a later field when the split has enough fields.
            If BitmapResolver.FreeView(fields(PackageScope.FreeView(125372)), NodeEventArgs.FreeView(223), PackageScope.FreeView(125376) <> 0) = PackageScope.FreeView(125380) Or BitmapResolver.FreeView(fields(PackageScope.FreeView(125384)), NodeEventArgs.FreeView(10590), PackageScope.FreeView(125388) <> 0) = PackageScope.FreeView(125392) Then
                numbered = PackageScope.FreeView(125396) <> 0
                If fields.Length > PackageScope.FreeView(125400) Then
                    numbered = If(MenuItemContext.FreeView(fields(PackageScope.FreeView(125404))), 1, 0) = PackageScope.FreeView(125408)
                End If
            End If
            groupTag = fields(PackageScope.FreeView(125412))
            ' With fixedNumbers, the counters are only moved off a PackageScope sentinel value.
            ' Otherwise they are raised to the group's start values and never lowered. For
            ' example, with nextNumber at 3 and a stored start of 5 the next label is 5, and a
            ' later group starting at 2 keeps counting upward from wherever the count has reached.
            If fixedNumbers Then
                If nextLetter = PackageScope.FreeView(125416) Then
                    nextLetter = PackageScope.FreeView(125420)
                End If
                If nextNumber = PackageScope.FreeView(125424) Then
                    nextNumber = PackageScope.FreeView(125428)
                End If
            Else
                startLetter = ConditionLoader.FreeView(fields(PackageScope.FreeView(125432)))
                If nextLetter < startLetter Then
                    nextLetter = startLetter
                End If
                startNumber = ConditionLoader.FreeView(fields(PackageScope.FreeView(125436)))
                If nextNumber < startNumber Then
                    nextNumber = startNumber
                End If
                If nextNumber = PackageScope.FreeView(125440) Then
                    nextNumber = PackageScope.FreeView(125444)
                End If
                If nextLetter = PackageScope.FreeView(125448) Then
                    nextLetter = PackageScope.FreeView(125452)
                End If
            End If
            If numbered And If(byLayout, 1, 0) = PackageScope.FreeView(125456) Then
                matches = FreeView(layouts, designer)
            End If

            ' counter is advanced and progress updated for every vertex, including those skipped
            ' below by Continue For.
            For vertexIndex As Integer = PackageScope.FreeView(125460) To CommandFactory.FreeView(designer.FreeView()) - PackageScope.FreeView(125464) Step PackageScope.FreeView(125672)
                ContextDictionary.acm()
                vertex = designer.FreeView(vertexIndex)
                CommandResolver.FreeView(message, PackageScope.FreeView(125468), total, counter)
                If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(125472) <> 0, PackageScope.FreeView(125476) <> 0) Then
                    Return
                End If
                counter = counter + PackageScope.FreeView(125480)
                ' isNew starts from a PackageScope byte and is replaced by a second byte when the
                ' vertex already has an entry with az set.
                foundIndex = CInt(ContextDictionary.fe.DetachTreeNode(queueItems, vertex))
                If numbered And If(byLayout, 1, 0) = PackageScope.FreeView(125484) Then
                    isNew = (PackageScope.FreeView(125488) And &HFF) <> 0
                    If foundIndex <> PackageScope.FreeView(125492) Then
                        existing = ToolbarConverter.FreeView(queueItems, foundIndex)
                        If existing.az Then
                            isNew = (PackageScope.FreeView(125496) And &HFF) <> 0
                        End If
                    End If
                    If isNew Then
                        ' For a vertex that needs it, region holds the matching layouts. Every
                        ' vertex of those layouts that already has an entry without az set gets
                        ' the next letter or number label, chosen by ContextDictionary.fe.FreeView
                        ' on its current au. Vertices without an entry get a new numbered entry.
                        region = FreeView(matches, vertex)
                        For regionIndex As Integer = PackageScope.FreeView(125500) To View.FreeView(region) - PackageScope.FreeView(125504) Step PackageScope.FreeView(125568)
                            regionLayout = BitmapType.FreeView(region, regionIndex)
                            ' vertexPos is a local, so the ByRef position parameter is left as
                            ' the caller passed it.
                            For vertexPos As Integer = PackageScope.FreeView(125508) To CommandFactory.FreeView(regionLayout.uriDisposed) - PackageScope.FreeView(125512) Step PackageScope.FreeView(125564)
                                regionVertex = ToolbarConverter.FreeView(regionLayout.uriDisposed, vertexPos)
                                matchIndex = CInt(ContextDictionary.fe.DetachTreeNode(queueItems, regionVertex))
                                If matchIndex <> PackageScope.FreeView(125516) Then
                                    matchItem = ToolbarConverter.FreeView(queueItems, matchIndex)
                                    If matchItem.az Then
                                        Continue For
                                    End If
                                    If ContextDictionary.fe.FreeView(matchItem.au) = PackageScope.aaa(125520) Then
                                        matchItem.au = OutlineProvider.FreeView(NodeEventArgs.FreeView(7827), OutlineSet.FreeView(nextLetter))
                                        nextLetter = nextLetter + PackageScope.FreeView(125528)
                                    Else
                                        matchItem.au = OutlineSet.FreeView(nextNumber)
                                        nextNumber = nextNumber + PackageScope.FreeView(125532)
                                    End If
                                    matchItem.ay = PackageScope.FreeView(125536) <> 0
                                    matchItem.az = PackageScope.FreeView(125540) <> 0
                                    FormSet.FreeView(queueItems, matchIndex, matchItem)
                                Else
                                    ' The new region entry takes aq from a fixed PackageScope type
                                    ' rather than from groupType. Its attribute table uses the
                                    ' same NodeEventArgs keys as the main path, holding groupName,
                                    ' a PackageScope type value, groupCode and groupTag.
                                    attrTable = QueueCollection.FreeView()
                                    regionVertex.au = OutlineSet.FreeView(nextNumber)
                                    regionVertex.aq = SelectionCollection.FreeView(ServerToken.FreeView(PackageScope.FreeView(125544)))
                                    DockingPaneFactory.FreeView(attrTable, NodeEventArgs.FreeView(13866), NodeEventArgs.FreeView(10590))
                                    regionVertex.ay = PackageScope.FreeView(125548) <> 0
                                    regionVertex.az = PackageScope.FreeView(125552) <> 0
                                    DockingPaneFactory.FreeView(attrTable, NodeEventArgs.FreeView(13805), groupName)
                                    DockingPaneFactory.FreeView(attrTable, NodeEventArgs.FreeView(13824), PackageScope.FreeView(125556))
                                    DockingPaneFactory.FreeView(attrTable, NodeEventArgs.FreeView(13843), groupCode)
                                    DockingPaneFactory.FreeView(attrTable, NodeEventArgs.FreeView(13875), groupTag)
                                    regionVertex.ax = attrTable
                                    PaneCollection.FreeView(queueItems, regionVertex)
                                    nextNumber = nextNumber + PackageScope.FreeView(125560)
                                End If
                            Next
                        Next
                    End If
                End If

                ' The vertex is looked up again because the region step may have added or changed
                ' its entry.
                foundIndex = CInt(ContextDictionary.fe.DetachTreeNode(queueItems, vertex))
                If foundIndex = PackageScope.FreeView(125572) Then
                    vertexTable = QueueCollection.FreeView()
                    If numbered Then
                        ' Before a letter is used, IconSet.FreeView checks whether it is already
                        ' held in queueItems. If it is, the letter-shifting Sub moves the held
                        ' entries up so the new label stays unique.
                        If IconSet.FreeView(queueItems, nextLetter) Then
                            FreeView(queueItems, groupType, nextLetter)
                        End If
                        vertex.au = OutlineProvider.FreeView(NodeEventArgs.FreeView(7827), OutlineSet.FreeView(nextLetter))
                        nextLetter = nextLetter + PackageScope.FreeView(125576)
                        DockingPaneFactory.FreeView(vertexTable, NodeEventArgs.FreeView(13866), NodeEventArgs.FreeView(223))
                    Else
                        ' In VB, And binds tighter than Or, so this condition reads as the
                        ' byLayout test Or (both groupType tests). Only in that case is the
                        ' number-shifting Sub used to make room. Otherwise, when byLayout holds
                        ' and groupType equals either of two values, nextNumber is taken from
                        ' FreeView(queueItems).
                        If If(byLayout, 1, 0) = PackageScope.FreeView(125580) Or If(groupType = PackageScope.FreeView(125584), 1, 0) = PackageScope.FreeView(125588) And If(groupType = PackageScope.FreeView(125592), 1, 0) = PackageScope.FreeView(125596) Then
                            If Not fixedNumbers Then
                                If IconSet.FreeView(queueItems, nextNumber, groupType) Then
                                    DetachTreeNode(queueItems, nextNumber, groupType)
                                End If
                            End If
                        ElseIf byLayout And (groupType = PackageScope.FreeView(125600) Or groupType = PackageScope.FreeView(125604)) Then
                            nextNumber = FreeView(queueItems)
                        End If
                        vertex.au = OutlineSet.FreeView(nextNumber)
                        vertex.aq = SelectionCollection.FreeView(ServerToken.FreeView(groupType))
                        nextNumber = nextNumber + PackageScope.FreeView(125608)
                        DockingPaneFactory.FreeView(vertexTable, NodeEventArgs.FreeView(13866), NodeEventArgs.FreeView(10590))
                    End If
                    ' Entries created here get ay and az from PackageScope and an attribute table
                    ' that records groupName, groupType, groupCode and groupTag. They are then
                    ' appended to queueItems.
                    vertex.ay = PackageScope.FreeView(125612) <> 0
                    vertex.az = PackageScope.FreeView(125616) <> 0
                    DockingPaneFactory.FreeView(vertexTable, NodeEventArgs.FreeView(13805), groupName)
                    DockingPaneFactory.FreeView(vertexTable, NodeEventArgs.FreeView(13824), groupType)
                    DockingPaneFactory.FreeView(vertexTable, NodeEventArgs.FreeView(13843), groupCode)
                    DockingPaneFactory.FreeView(vertexTable, NodeEventArgs.FreeView(13875), groupTag)
                    vertex.ax = vertexTable
                    PaneCollection.FreeView(queueItems, vertex)
                Else
                    found = ToolbarConverter.FreeView(queueItems, foundIndex)
                    ' An existing entry with az set keeps its label. Others are relabelled as a
                    ' letter or a number, using the same uniqueness steps as new entries, and are
                    ' stored back at foundIndex.
                    If found.az Then
                        Continue For
                    End If
                    If IconSet.abh(found.au) = PackageScope.aaa(125620) Then
                        If IconSet.FreeView(queueItems, nextLetter) Then
                            FreeView(queueItems, groupType, nextLetter)
                        End If
                        found.au = OutlineProvider.FreeView(NodeEventArgs.FreeView(7827), OutlineSet.FreeView(nextLetter))
                        nextLetter = nextLetter + PackageScope.FreeView(125628)
                        found.az = PackageScope.FreeView(125632) <> 0
                        found.ay = PackageScope.FreeView(125636) <> 0
                        FormSet.FreeView(queueItems, foundIndex, found)
                    ElseIf If(byLayout, 1, 0) = PackageScope.FreeView(125640) Or If(groupType = PackageScope.FreeView(125644), 1, 0) = PackageScope.FreeView(125648) And If(groupType = PackageScope.FreeView(125652), 1, 0) = PackageScope.FreeView(125656) Then
                        If Not fixedNumbers Then
                            If IconSet.FreeView(queueItems, nextNumber, groupType) Then
                                DetachTreeNode(queueItems, nextNumber, groupType)
                            End If
                        End If
                        found.au = OutlineSet.FreeView(nextNumber)
                        nextNumber = nextNumber + PackageScope.FreeView(125660)
                        found.ay = PackageScope.FreeView(125664) <> 0
                        found.az = PackageScope.FreeView(125668) <> 0
                        FormSet.FreeView(queueItems, foundIndex, found)
                    End If
                End If
            Next

            ' Children are numbered with the same ByRef counters, so their labels continue from
            ' where this designer stopped. The child list is stored back on the designer
            ' afterwards.
            If ProjectTable.FreeView(designer.FreeView()) > PackageScope.FreeView(125676) Then
                children = designer.Children
                FreeView(children, position, message, total, counter, queueItems, fixedNumbers, byLayout, nextNumber, nextLetter)
                designer.FreeView(children)
            End If
        Next
    End Sub

    ''' <summary>
    ''' This shifts letter entries up by one. The caller passes groupType as letterValue and
    ''' nextLetter as limit. Only entries that are not final, whose aq equals letterValue and whose
    ''' aaq value passes the limit test are changed.
    ''' </summary>
    Friend Sub FreeView(ByRef items As List(Of AssemblyScope), ByVal letterValue As Integer, ByVal limit As Long)
        Dim item As AssemblyScope = Nothing
        ' An empty list is returned untouched. Otherwise each entry is copied, possibly changed
        ' and written back at its index.
        If CommandFactory.FreeView(items) <> PackageScope.FreeView(126112) Then
            For index As Integer = PackageScope.FreeView(126116) To CommandFactory.FreeView(items) - PackageScope.FreeView(126120) Step PackageScope.FreeView(126144)
                item = ToolbarConverter.FreeView(items, index)
                If item.az Then
                    Continue For
                End If
                ' The new value is ContextDictionary.fe.aaq(au) plus a PackageScope step, and the
                ' label is rebuilt with the NodeEventArgs letter prefix. With value v and step k
                ' the entry becomes prefix plus ServerToken's text for v + k. ay is set so the
                ' block pass will rewrite that label.
                If ContextDictionary.fe.FreeView(item.au) = PackageScope.aaa(126124) And item.aq = letterValue And If(ContextDictionary.fe.aaq(item.au) < limit, 1, 0) = PackageScope.FreeView(126132) Then
                    Dim nextValue As Integer = ContextDictionary.fe.aaq(item.au) + PackageScope.FreeView(126136)
                    item.au = OutlineProvider.FreeView(NodeEventArgs.FreeView(7827), ServerToken.FreeView(nextValue))
                    item.ay = PackageScope.FreeView(126140) <> 0
                    FormSet.FreeView(items, index, item)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Makes room in the number sequence. Entries without az whose aq passes the type test, whose
    ''' ContextDictionary.fe.aaq value passes the limit test and whose IconSet.abh result matches
    ''' get au rebuilt as a plain number raised by a PackageScope step, with ay set. The numbering
    ''' pass calls it with nextNumber as limit when IconSet.FreeView reports that number already
    ''' held for the group type.
    ''' </summary>
    Friend Sub DetachTreeNode(ByRef items As List(Of AssemblyScope), ByVal limit As Long, ByVal groupType As Integer)
        If CommandFactory.FreeView(items) <> PackageScope.FreeView(126148) Then
            Dim item As AssemblyScope
            For index As Integer = PackageScope.FreeView(126152) To CommandFactory.FreeView(items) - PackageScope.FreeView(126156) Step PackageScope.FreeView(126200)
                item = ToolbarConverter.FreeView(items, index)
                If item.az Then
                    Continue For
                End If
                ' With And binding tighter than Or, the type test reads: aq equals groupType, or
                ' groupType is the first paired value and aq the second, or groupType is the third
                ' value and aq the fourth.
                If (item.aq = groupType Or groupType = PackageScope.FreeView(126160) And item.aq = PackageScope.FreeView(126164) Or groupType = PackageScope.FreeView(126168) And item.aq = PackageScope.FreeView(126172)) And If(ContextDictionary.fe.aaq(item.au) < limit, 1, 0) = PackageScope.FreeView(126176) And If(IconSet.abh(item.au) = PackageScope.aaa(126180), 1, 0) = PackageScope.FreeView(126188) Then
                    Dim nextValue As Integer = ContextDictionary.fe.aaq(item.au) + PackageScope.FreeView(126192)
                    item.au = ServerToken.FreeView(nextValue)
                    item.ay = PackageScope.FreeView(126196) <> 0
                    FormSet.FreeView(items, index, item)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes item.au into the attributes of the block whose id is item.ar, inside its own
    ''' transaction. OutlineSite.FreeView opens the object with PackageScope options, and TryCast
    ''' gives Nothing for anything that is not a BlockReference. The attribute write is also skipped
    ''' when TreeNode.FreeView holds for the reference. item is ByRef, so the caller's copy gets the
    ''' ay change and must still be stored back in its list.
    ''' </summary>
    Friend Sub FreeView(ByRef item As AssemblyScope)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        db = ImageInvoker.FreeView(doc)
        Using tr As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
            Dim blockRef As BlockReference
            Dim attributes As AttributeCollection
            Dim attRef As AttributeReference
            blockRef = TryCast(OutlineSite.FreeView(tr, CType(item.ar, ObjectId), PackageScope.FreeView(126204), PackageScope.FreeView(126208) <> 0), BlockReference)
            ' An id that does not open as a block reference skips the attribute write, but the
            ' flag below is still updated.
            If blockRef IsNot Nothing Then
                If Not TreeNode.FreeView(blockRef) Then
                    attributes = SelectionScope.FreeView(blockRef)
                    For Each attId As ObjectId In attributes
                        attRef = CType(ControlQueue.FreeView(tr, attId, PackageScope.FreeView(126212)), AttributeReference)
                        ' Only attribute references whose text from ComponentEventArgs.FreeView
                        ' passes BitmapResolver's comparison with a fixed NodeEventArgs text
                        ' receive the label. Any others in the collection are opened and left as
                        ' they are.
                        If BitmapResolver.FreeView(ComponentEventArgs.FreeView(attRef), NodeEventArgs.FreeView(18583), PackageScope.FreeView(126216) <> 0) = PackageScope.FreeView(126220) Then
                            DialogType.FreeView(attRef, item.au)
                        End If
                    Next
                End If
            End If
            DiskInfo.FreeView(tr)
        End Using
        item.ay = PackageScope.FreeView(126224) <> 0
    End Sub

    ''' <summary>
    ''' Computes area and length for each designer and stores them on it. With useTotals, totals are
    ''' taken once over the whole list. Without it, each designer's totals equal its own values.
    ''' Only when mode equals a PackageScope value are area and length measured. For any other mode
    ''' they keep their PackageScope starting values, which are then stored.
    ''' </summary>
    Private Sub FreeView(ByRef designers As List(Of StubTable), ByVal mode As Long, ByVal useTotals As Boolean)
        Dim totalArea As Double, totalLength As Double, area As Double
        ' current is a one-based-size array of StubTable whose first slot is reset to each
        ' designer in turn, so the polyline measures can take it as an array or as a list.
        Dim current(PackageScope.FreeView(126664) - 1) As StubTable
        current(PackageScope.FreeView(126668)) = New StubTable()
        If useTotals Then
            totalArea = DiskDictionary.FreeView(designers)
            totalLength = DiskDictionary.DetachTreeNode(designers)
        End If
        Dim length As Double
        Dim values As List(Of Object)
        Dim keys As List(Of Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim designer As StubTable
        Dim tr As Transaction
        Dim ent As Entity
        Dim circleObject As Object
        Dim pline As Polyline
        Dim extData As List(Of Object)

        For designerIndex As Integer = PackageScope.FreeView(126672) To ProjectTable.FreeView(designers) - PackageScope.FreeView(126676) Step PackageScope.FreeView(126880)
            keys = EmulatorInfo.FreeView()
            values = DiskType.FreeView()
            designer = ContextEditor.FreeView(designers, designerIndex)
            DeploymentAttribute.FreeView(CType(designer.uriDisposed, ObjectId), keys, values)
            area = PackageScope.aaa(126680)
            length = PackageScope.aaa(126688)
            doc = DriveStream.FreeView(AssistantEventArgs.FreeView())
            db = ImageInvoker.FreeView(doc)
            tr = ImageType.FreeView(NetworkResolver.FreeView(db))
            Using tr
                If mode = PackageScope.FreeView(126696) Then
                    current(PackageScope.FreeView(126700)) = ContextEditor.FreeView(designers, designerIndex)
                    ent = CType(ControlQueue.FreeView(tr, CType(current(PackageScope.FreeView(126704)).uriDisposed, ObjectId), PackageScope.FreeView(126708)), Entity)
                    If TypeOf ent Is Circle Then
                        circleObject = ent
                        ' Circle values are read through late-bound calls using member names from
                        ' NodeEventArgs, so the exact member used is decided by those texts rather
                        ' than by the Circle type.
                        area = TreeNodeLayout.FreeView(ClientStream.FreeView(circleObject, Nothing, NodeEventArgs.FreeView(14530), New Object(PackageScope.FreeView(126712) - 1) {}, Nothing, Nothing, Nothing))
                        If OutlineStream.ai = PackageScope.aaa(126716) And OutlineStream.aj = PackageScope.aaa(126724) Then
                            Dim firstArgs As Object() = New Object(PackageScope.FreeView(126732) - 1) {}
                            ' Each argument is read from a member of the circle. If the late-bound
                            ' call reports that argument changed through its copy-back flag, the
                            ' new value is set back onto that member with
                            ' TextFileContext.FreeView. The two results are then combined by
                            ' ContextProvider.FreeView into the length.
                            firstArgs(PackageScope.FreeView(126736)) = IconConverter.FreeView(ClientStream.FreeView(circleObject, Nothing, NodeEventArgs.FreeView(14584), New Object(PackageScope.FreeView(126740) - 1) {}, Nothing, Nothing, Nothing))
                            Dim firstCopyBack As Boolean() = New Boolean(PackageScope.FreeView(126744) - 1) {}
                            firstCopyBack(PackageScope.FreeView(126748)) = PackageScope.FreeView(126752) <> 0
                            Dim firstResult As Object = ClientStream.FreeView(circleObject, Nothing, NodeEventArgs.FreeView(14539), firstArgs, Nothing, Nothing, firstCopyBack)
                            If firstCopyBack(PackageScope.FreeView(126756)) Then
                                Dim firstSetArgs As Object() = New Object(PackageScope.FreeView(126760) - 1) {}
                                firstSetArgs(PackageScope.FreeView(126764)) = IconConverter.FreeView(firstArgs(PackageScope.FreeView(126768)))
                                TextFileContext.FreeView(circleObject, Nothing, NodeEventArgs.FreeView(14584), firstSetArgs, Nothing, Nothing, PackageScope.FreeView(126772) <> 0, PackageScope.FreeView(126776) <> 0)
                            End If
                            Dim secondArgs As Object() = New Object(PackageScope.FreeView(126780) - 1) {}
                            secondArgs(PackageScope.FreeView(126784)) = IconConverter.FreeView(ClientStream.FreeView(circleObject, Nothing, NodeEventArgs.FreeView(14601), New Object(PackageScope.FreeView(126788) - 1) {}, Nothing, Nothing, Nothing))
                            Dim secondCopyBack As Boolean() = New Boolean(PackageScope.FreeView(126792) - 1) {}
                            secondCopyBack(PackageScope.FreeView(126796)) = PackageScope.FreeView(126800) <> 0
                            Dim secondResult As Object = ClientStream.FreeView(circleObject, Nothing, NodeEventArgs.FreeView(14539), secondArgs, Nothing, Nothing, secondCopyBack)
                            If secondCopyBack(PackageScope.FreeView(126804)) Then
                                Dim secondSetArgs As Object() = New Object(PackageScope.FreeView(126808) - 1) {}
                                secondSetArgs(PackageScope.FreeView(126812)) = IconConverter.FreeView(secondArgs(PackageScope.FreeView(126816)))
                                TextFileContext.FreeView(circleObject, Nothing, NodeEventArgs.FreeView(14601), secondSetArgs, Nothing, Nothing, PackageScope.FreeView(126820) <> 0, PackageScope.FreeView(126824) <> 0)
                            End If
                            length = TreeNodeLayout.FreeView(ContextProvider.FreeView(firstResult, secondResult))
                        Else
                            length = TreeNodeLayout.FreeView(ClientStream.FreeView(circleObject, Nothing, NodeEventArgs.FreeView(14622), New Object(PackageScope.FreeView(126828) - 1) {}, Nothing, Nothing, Nothing))
                        End If
                    ElseIf TypeOf ent Is Polyline Then
                        pline = CType(ent, Polyline)
                        If NodeOptions.FreeView(pline) Then
                            ' A polyline gets an area only when NodeOptions.FreeView holds.
                            ' Otherwise area keeps its starting value, while length is always
                            ' computed from the vertex data.
                            area = ContextDictionary.fe.FreeView(current)
                        End If
                        length = DiskDictionary.DetachTreeNode(current.ToList())
                    End If
                    If Not useTotals Then
                        totalArea = area
                        totalLength = length
                    End If
                End If
                DiskInfo.FreeView(tr)
            End Using
            ' With useTotals, area goes through VectorSet.FreeView with a PackageScope argument.
            ' Without it, area goes through PaneSettings.FreeView. Length and total length pass
            ' through VectorSet.FreeView in both cases.
            If useTotals Then
                area = VectorSet.FreeView(area, PackageScope.FreeView(126832))
                totalArea = PaneSettings.FreeView(totalArea)
            Else
                area = PaneSettings.FreeView(area)
                totalArea = PaneSettings.FreeView(totalArea)
            End If
            length = VectorSet.FreeView(length, PackageScope.FreeView(126836))
            totalLength = VectorSet.FreeView(totalLength, PackageScope.FreeView(126840))
            ' For one mode value, the total area is written as a string into a slot of the
            ' outline's OutlineList data, but only when that list is longer than a PackageScope
            ' bound.
            If mode = PackageScope.FreeView(126844) Then
                extData = OutlineList.uriDisposed.acp(CType(designer.uriDisposed, ObjectId))
                If MenuType.FreeView(extData) > PackageScope.FreeView(126848) Then
                    Device.FreeView(extData, PackageScope.FreeView(126852), StubList.FreeView(totalArea))
                    OutlineList.uriDisposed.FreeView(CType(designer.uriDisposed, ObjectId), extData)
                End If
            End If
            ' For another mode value, area appears in two slots next to length, total length and
            ' total area. The updated values list is passed back to DeploymentAttribute.FreeView
            ' for the same id.
            If mode = PackageScope.FreeView(126856) Then
                Device.FreeView(values, PackageScope.FreeView(126860), area)
                Device.FreeView(values, PackageScope.FreeView(126864), area)
                Device.FreeView(values, PackageScope.FreeView(126868), length)
                Device.FreeView(values, PackageScope.FreeView(126872), totalLength)
                Device.FreeView(values, PackageScope.FreeView(126876), totalArea)
            End If
            DeploymentAttribute.FreeView(CType(designer.uriDisposed, ObjectId), keys, values)
        Next
    End Sub

    ''' <summary>
    ''' Reformats text split on a NodeEventArgs separator. The number of parts decides the layout:
    ''' one part gets a prefix, and the longer forms pass their leading parts through
    ''' EditorDictionary.FreeView with a count and a character from PackageScope. The last part
    ''' always goes through HideDatabase, and the parts are rejoined with the same separator. Any
    ''' other part count returns an empty string.
    ''' </summary>
    Friend Function DetachTreeNode(ByVal text As String) As String
        Dim parts As String() = DeviceQueue.FreeView(text, SymbolEditor.FreeView(NodeEventArgs.FreeView(8479)), PackageScope.FreeView(127136))
        If parts.Length = PackageScope.FreeView(127140) Then
            parts(PackageScope.FreeView(127144)) = HideDatabase(parts(PackageScope.FreeView(127148)))
            Return OutlineProvider.FreeView(NodeEventArgs.FreeView(36515), parts(PackageScope.FreeView(127152)))
        End If
        If parts.Length = PackageScope.FreeView(127156) Then
            parts(PackageScope.FreeView(127160)) = EditorDictionary.FreeView(parts(PackageScope.FreeView(127164)), PackageScope.FreeView(127168), ChrW(PackageScope.FreeView(127172)))
            parts(PackageScope.FreeView(127176)) = HideDatabase(parts(PackageScope.FreeView(127180)))
            Return PartitionToken.FreeView(NodeEventArgs.FreeView(36544), parts(PackageScope.FreeView(127184)), NodeEventArgs.FreeView(8479), parts(PackageScope.FreeView(127188)))
        End If
        Dim pieces As String()
        If parts.Length = PackageScope.FreeView(127192) Then
            parts(PackageScope.FreeView(127196)) = EditorDictionary.FreeView(parts(PackageScope.FreeView(127200)), PackageScope.FreeView(127204), ChrW(PackageScope.FreeView(127208)))
            parts(PackageScope.FreeView(127212)) = EditorDictionary.FreeView(parts(PackageScope.FreeView(127216)), PackageScope.FreeView(127220), ChrW(PackageScope.FreeView(127224)))
            parts(PackageScope.FreeView(127228)) = HideDatabase(parts(PackageScope.FreeView(127232)))
            pieces = New String(PackageScope.FreeView(127236) - 1) {}
            pieces(PackageScope.FreeView(127240)) = NodeEventArgs.FreeView(36557)
            pieces(PackageScope.FreeView(127244)) = parts(PackageScope.FreeView(127248))
            pieces(PackageScope.FreeView(127252)) = NodeEventArgs.FreeView(8479)
            pieces(PackageScope.FreeView(127256)) = parts(PackageScope.FreeView(127260))
            pieces(PackageScope.FreeView(127264)) = NodeEventArgs.FreeView(8479)
            pieces(PackageScope.FreeView(127268)) = parts(PackageScope.FreeView(127272))
            Return ImageInfo.FreeView(pieces)
        End If
        If parts.Length = PackageScope.FreeView(127276) Then
            parts(PackageScope.FreeView(127280)) = EditorDictionary.FreeView(parts(PackageScope.FreeView(127284)), PackageScope.FreeView(127288), ChrW(PackageScope.FreeView(127292)))
            parts(PackageScope.FreeView(127296)) = EditorDictionary.FreeView(parts(PackageScope.FreeView(127300)), PackageScope.FreeView(127304), ChrW(PackageScope.FreeView(127308)))
            parts(PackageScope.FreeView(127312)) = EditorDictionary.FreeView(parts(PackageScope.FreeView(127316)), PackageScope.FreeView(127320), ChrW(PackageScope.FreeView(127324)))
            parts(PackageScope.FreeView(127328)) = HideDatabase(parts(PackageScope.FreeView(127332)))
            pieces = New String(PackageScope.FreeView(127336) - 1) {}
            pieces(PackageScope.FreeView(127340)) = parts(PackageScope.FreeView(127344))
            pieces(PackageScope.FreeView(127348)) = NodeEventArgs.FreeView(8479)
            pieces(PackageScope.FreeView(127352)) = parts(PackageScope.FreeView(127356))
            pieces(PackageScope.FreeView(127360)) = NodeEventArgs.FreeView(8479)
            pieces(PackageScope.FreeView(127364)) = parts(PackageScope.FreeView(127368))
            pieces(PackageScope.FreeView(127372)) = NodeEventArgs.FreeView(8479)
            pieces(PackageScope.FreeView(127376)) = parts(PackageScope.FreeView(127380))
            Return ImageInfo.FreeView(pieces)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Rebuilds text around up to two marker texts from NodeEventArgs. When the first marker is
    ''' found, the piece before it is passed through EditorDictionary.FreeView, and later pieces are
    ''' appended after a NodeEventArgs separator, or a fixed ending is added when the second marker
    ''' is absent. When the first marker is missing, the text is split at the second marker instead,
    ''' or else reformatted whole with another fixed ending.
    ''' </summary>
    Private Function HideDatabase(ByVal text As String) As String
        Dim position As Integer
        Dim result As String = ""
        position = LineOptions.FreeView(text, NodeEventArgs.FreeView(10602))
        If position <> PackageScope.FreeView(127384) Then
            result = OutlineProvider.FreeView(result, EditorDictionary.FreeView(CommandDictionary.FreeView(text, PackageScope.FreeView(127388), position), PackageScope.FreeView(127392), ChrW(PackageScope.FreeView(127396))))
            ' Each step removes the consumed piece and its one-character marker from text, so the
            ' next LineOptions search starts just after the marker that was found.
            text = CommandDictionary.FreeView(text, position + PackageScope.FreeView(127400), DialogScope.FreeView(text) - position - PackageScope.FreeView(127404))
            position = LineOptions.FreeView(text, NodeEventArgs.FreeView(13961))
            If position <> PackageScope.FreeView(127408) Then
                result = MenuItemSettings.FreeView(result, NodeEventArgs.FreeView(7824), EditorDictionary.FreeView(CommandDictionary.FreeView(text, PackageScope.FreeView(127412), position), PackageScope.FreeView(127416), ChrW(PackageScope.FreeView(127420))))
                text = CommandDictionary.FreeView(text, position + PackageScope.FreeView(127424), DialogScope.FreeView(text) - position - PackageScope.FreeView(127428))
            End If
            position = LineOptions.FreeView(text, NodeEventArgs.FreeView(7824))
            If position <> PackageScope.FreeView(127432) Then
                result = MenuItemSettings.FreeView(result, NodeEventArgs.FreeView(7824), EditorDictionary.FreeView(CommandDictionary.FreeView(text, position + PackageScope.FreeView(127436), DialogScope.FreeView(text) - position - PackageScope.FreeView(127440)), PackageScope.FreeView(127444), ChrW(PackageScope.FreeView(127448))))
                text = CommandDictionary.FreeView(text, position + PackageScope.FreeView(127452), DialogScope.FreeView(text) - position - PackageScope.FreeView(127456))
            Else
                result = OutlineProvider.FreeView(result, NodeEventArgs.FreeView(36564))
            End If
        Else
            position = LineOptions.FreeView(text, NodeEventArgs.FreeView(7824))
            If position <> PackageScope.FreeView(127460) Then
                result = OutlineProvider.FreeView(result, EditorDictionary.FreeView(CommandDictionary.FreeView(text, PackageScope.FreeView(127464), position), PackageScope.FreeView(127468), ChrW(PackageScope.FreeView(127472))))
                result = OutlineProvider.FreeView(result, NodeEventArgs.FreeView(36564))
                result = MenuItemSettings.FreeView(result, NodeEventArgs.FreeView(7824), EditorDictionary.FreeView(CommandDictionary.FreeView(text, position + PackageScope.FreeView(127476), DialogScope.FreeView(text) - position - PackageScope.FreeView(127480)), PackageScope.FreeView(127484), ChrW(PackageScope.FreeView(127488))))
                text = CommandDictionary.FreeView(text, position + PackageScope.FreeView(127492), DialogScope.FreeView(text) - position - PackageScope.FreeView(127496))
            Else
                result = EditorDictionary.FreeView(text, PackageScope.FreeView(127500), ChrW(PackageScope.FreeView(127504)))
                result = OutlineProvider.FreeView(result, NodeEventArgs.FreeView(36581))
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the leading run of characters that either equal the NodeEventArgs separator or pass
    ''' PcitureLayout's test of XmlFileService's value, stopping at the first character that does
    ''' neither. For a text whose first two characters pass and whose third does not, the result is
    ''' those two characters. A text that fails at its first character gives an empty string.
    ''' </summary>
    Friend Function DeleteLine(ByVal text As String) As String
        Dim result As String = ""
        Dim character As String = ""
        For position As Integer = PackageScope.FreeView(127748) To ConditionSettings.FreeView(text) Step PackageScope.FreeView(127764)
            character = PcitureToken.FreeView(text, position, PackageScope.FreeView(127752))
            If Not (BitmapResolver.FreeView(character, NodeEventArgs.FreeView(8479), PackageScope.FreeView(127756) <> 0) = PackageScope.FreeView(127760) Or PcitureLayout.FreeView(XmlFileService.FreeView(character))) Then
                Exit For
            End If
            result = OutlineProvider.FreeView(result, character)
        Next
        Return result
    End Function

End Module
