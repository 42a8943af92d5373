' Runs a vertex-numbering command on AutoCAD entities and reports the result.
' ReduceProject(frmDeclareDigitLn) calls the other members in a fixed order. It records one
' WindowSite per entity id with that entity's vertex list, lets the List-and-Integer function pick
' a vertex index for each polyline, and numbers vertices into a shared points list. It then
' updates block attributes or creates blocks for marked points, obtains one id per polyline
' segment, writes computed values into entity data, and shows a text report. Counters and lists
' pass between the overloads as ByRef parameters, and per-entity data moves as codes and values
' lists read with FormQueue.ReduceProject and stored with FormQueue.WriteXData. Each database
' change runs in its own Transaction obtained for the document's Database, and the string
' functions at the end rebuild text that is split on a separator string.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Partial Module TemplateProvider

    ''' <summary>
    ''' Drives the whole command for the form passed in. After a few setting reads it does nothing
    ''' unless layerName passes the empty-string test below. Otherwise the stages run in this order:
    ''' colour and record each entity, nest the sites, number vertices, tag or create blocks, handle
    ''' segments, write values, then build the report. A failure while nesting or numbering, or the
    ''' SymbolInvoker.fz test passing, closes the progress window and ends the Sub, so the later
    ''' stages and the report are skipped.
    ''' </summary>
    Friend Sub ReduceProject(ByVal func As frmDeclareDigitLn)

        Dim components As List(Of ServerSettings)
        Dim sites As List(Of WindowSite)
        Dim points As List(Of FormSerializer)
        Dim lastArea As Double
        Dim path As String, layerName As String
        Dim counter As Long
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim ent As Entity
        Dim report As FormContext
        Dim colorIndex As Integer, startNumber As Integer, startIndex As Integer
        Dim message As String
        Dim total As Long
        Dim outputPath As String
        Dim count As Integer
        Dim settingName As String
        Dim ids As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        path = ""
        ' codes and values are created once here and reused for every entity in the first entity
        ' loop. Whatever FormQueue.ReduceProject leaves in them for an id is what
        ' FormQueue.WriteXData then receives for that same id.
        codes = ProjectAttribute.ReduceProject()
        values = SelectionType.ReduceProject()
        ' sites starts from DriveDictionary.ReduceProject() and receives a new WindowSite through
        ' PartitionManager for each id in the first entity loop. That loop then reads the record
        ' back through LineStream with the loop index, so the two lists must stay in step.
        sites = DriveDictionary.ReduceProject()
        ' layerName comes from func.BlockName and steers most branches below: the colour choice,
        ' the main gate, the per-site branch before segment handling, the call that passes sites
        ' and a kind string, and the heading of the closing summary.
        layerName = func.BlockName
        Builder.UncheckView()
        ' The list fetched from AssemblyDesigner on the declaration is replaced here by
        ' func.MyBlockID. After PaneService.ReduceProject has processed it, this is the id list
        ' that the first loop, the count and the whole-list segment call all use.
        ids = func.MyBlockID
        ids = PaneService.ReduceProject(ids)
        Dim vertexList As List(Of FormSerializer)
        Dim otherValues As List(Of Object)
        Dim otherCodes As List(Of Integer)
        Dim level As Integer
        Dim blockIds As List(Of ObjectId)
        Dim point As FormSerializer
        Dim index As Integer, matchIndex As Integer
        Dim data As Dictionary(Of String, Object)
        Dim other As FormSerializer
        Dim subSites As List(Of WindowSite)
        Dim parts As String()
        Dim i As Integer, j As Integer
        ' Every setting read in this module follows one pattern. It builds a fresh argument array,
        ' stores one value in it, and passes it with Builder.fp to ConfigStack.ReduceProject. The
        ' result is then compared with a name, converted to text, or used as a path. A new array
        ' is made for each read, so a value left from an earlier read is never passed to the next
        ' one.
        Dim indexArgs As Object() = New Object(SolutionSite.ReduceProject(122564) - 1) {}
        indexArgs(SolutionSite.ReduceProject(122568)) = SolutionSite.ReduceProject(122572)
        ' Chooses colorIndex in three steps. If AssistantAttribute accepts layerName against the
        ' first configured name, the first colour value is used. Failing that, the second
        ' configured name is tried with its own colour. Any other name falls to the last value.
        ' The chosen index is applied to each entity in the first loop through AssistantConverter.
        If AssistantAttribute.ReduceProject(layerName, ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing), CBool(SolutionSite.ReduceProject(122576))) Then
            colorIndex = SolutionSite.ReduceProject(122580)
        Else
            indexArgs = New Object(SolutionSite.ReduceProject(122584) - 1) {}
            indexArgs(SolutionSite.ReduceProject(122588)) = SolutionSite.ReduceProject(122592)
            If AssistantAttribute.ReduceProject(layerName, ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing), CBool(SolutionSite.ReduceProject(122596))) Then
                colorIndex = SolutionSite.ReduceProject(122600)
            Else
                colorIndex = SolutionSite.ReduceProject(122604)
            End If
        End If
        Dim emptyId As ObjectId
        ' This test gates all the work. Unless DomainManager's comparison of layerName with an
        ' empty string differs from the tested value, the Sub ends after the reads above. In that
        ' case no progress window is opened and no entity is touched.
        If DomainManager.ReduceProject(layerName, "", CBool(SolutionSite.ReduceProject(122608))) <> SolutionSite.ReduceProject(122612) Then
            ConditionFactory.ReduceProject(layerName)
            ' count is taken once, before any stage runs, and is the figure printed in the closing
            ' summary. The same ConnectionEditor value for ids also bounds the first entity loop
            ' and sets the first progress maximum.
            count = ConnectionEditor.ReduceProject(ids)
            ' ConditionFactory first receives layerName on its own, then layerName with ids, then
            ' the same pair plus emptyId. emptyId is a default ObjectId, because it is declared
            ' and never assigned.
            ConditionFactory.ReduceProject(layerName, ids)
            ConditionFactory.ReduceProject(layerName, ids, emptyId)
            indexArgs = New Object(SolutionSite.ReduceProject(122616) - 1) {}
            indexArgs(SolutionSite.ReduceProject(122620)) = SolutionSite.ReduceProject(122624)
            ' startNumber is read from a setting, converted by CommandTable and FormType, and
            ' handed only to TextFileDesigner before the entity loop.
            startNumber = FormType.ReduceProject(CommandTable.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing)))
            doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
            db = DeviceCollection.ReduceProject(doc)
            ' total is reset here and grows by each entity's vertex count less an offset inside
            ' the first loop. It then serves as the maximum of the numbering and segment progress
            ' windows, so it must be complete before those windows start.
            total = SolutionSite.ReduceProject(122628)
            points = SelectionToken.ReduceProject()
            indexArgs = New Object(SolutionSite.ReduceProject(122632) - 1) {}
            indexArgs(SolutionSite.ReduceProject(122636)) = SolutionSite.ReduceProject(122640)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing))
            components = PcitureSettings.ReduceProject(Builder.ReduceProject(path))
            message = VectorDesigner.ReduceProject(13640)
            ' Opens the first progress window with message, a start value and a maximum of the id
            ' count less an offset. The entity loop below makes no Update call of its own.
            SymbolInvoker.Start(message, SolutionSite.ReduceProject(122644), CLng(ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(122648)))
            indexArgs = New Object(SolutionSite.ReduceProject(122652) - 1) {}
            indexArgs(SolutionSite.ReduceProject(122656)) = SolutionSite.ReduceProject(122660)
            ' path is re-read from a different setting and passed to ConditionFactory. points is
            ' then loaded from it, replacing the SelectionToken list, and this is the list
            ' TextFileDesigner receives. points is loaded again from another setting once the
            ' entity loop is done.
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing))
            ConditionFactory.ReduceProject(path)
            points = PageToken.ReduceProject(path, CBool(SolutionSite.ReduceProject(122664)))
            TextFileDesigner.ReduceProject(ids, startNumber, points, components, message)
            ' First entity loop, with one transaction per id. For each id it opens the entity,
            ' applies colorIndex, adds a WindowSite that holds the id in lockInitialized and the
            ' vertex list in GeneralList, adds to total, and passes the id's codes and values
            ' through a read and a write. Exceptions here are not caught in this Sub, so earlier
            ' ids keep whatever their own transactions already did.
            For level = SolutionSite.ReduceProject(122668) To ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(122672) Step SolutionSite.ReduceProject(122716)
                Using trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
                    ' The object is opened with an OpenMode taken from SolutionSite. The CType to
                    ' Entity throws InvalidCastException if the id opens as something that is not
                    ' an Entity.
                    ent = CType(MethodHelper.ReduceProject(trans, XmlFile.ReduceProject(ids, level), CType(SolutionSite.ReduceProject(122676), OpenMode)), Entity)
                    AssistantConverter.ReduceProject(ent, colorIndex)
                    PartitionManager.ReduceProject(sites, New WindowSite())
                    ' The record just added is reached by the same index as the id, so
                    ' sites(level) and ids(level) describe the same entity from here on.
                    LineStream.ReduceProject(sites, level).lockInitialized = XmlFile.ReduceProject(ids, level)
                    ConditionFactory.ReduceProject(layerName)
                    ' vertexList is rebuilt from the id for each entity, with layerName and two
                    ' SolutionSite values passed to MenuInfo. It is the list that becomes this
                    ' site's GeneralList.
                    vertexList = MenuInfo.ReduceProject(XmlFile.ReduceProject(ids, level), layerName, CBool(SolutionSite.ReduceProject(122680)), SolutionSite.ReduceProject(122684))
                    ' When the list is long enough and its first and last entries agree in both
                    ' lockInitialized and windowCollection, WindowDictionary is called with the
                    ' index of the last entry before the list is stored. For example, a list A, B,
                    ' C, A meets the test and the call gets the index of the second A. A list A,
                    ' B, C does not meet it and is stored as read.
                    If MenuItemTable.ReduceProject(vertexList) > SolutionSite.ReduceProject(122688) Then
                        Dim first As FormSerializer = AssistantEventArgs.ReduceProject(vertexList, SolutionSite.ReduceProject(122692))
                        If first.lockInitialized = AssistantEventArgs.ReduceProject(vertexList, MenuItemTable.ReduceProject(vertexList) - SolutionSite.ReduceProject(122696)).lockInitialized And AssistantEventArgs.ReduceProject(vertexList, SolutionSite.ReduceProject(122700)).windowCollection = AssistantEventArgs.ReduceProject(vertexList, MenuItemTable.ReduceProject(vertexList) - SolutionSite.ReduceProject(122704)).windowCollection Then
                            WindowDictionary.ReduceProject(vertexList, MenuItemTable.ReduceProject(vertexList) - SolutionSite.ReduceProject(122708))
                        End If
                    End If
                    LineStream.ReduceProject(sites, level).GeneralList = vertexList
                    ' Example: a list holding 5 entries after the step above adds 5 less the
                    ' SolutionSite offset to total.
                    total = total + (MenuItemTable.ReduceProject(vertexList) - SolutionSite.ReduceProject(122712))
                    ' Reads the entity's codes and values and then hands the same lists to
                    ' WriteXData, so the stored data passes through the shared lists before the
                    ' transaction ends.
                    FormQueue.ReduceProject(XmlFile.ReduceProject(ids, level), codes, values)
                    FormQueue.WriteXData(XmlFile.ReduceProject(ids, level), codes, values)
                    ' Throughout this module, each Using block ends with
                    ' ComponentHelper.ReduceProject(trans) as its last call before the Transaction
                    ' is disposed. An Exit Sub inside a Using block skips that call.
                    ComponentHelper.ReduceProject(trans)
                End Using
            Next level
            indexArgs = New Object(SolutionSite.ReduceProject(122720) - 1) {}
            indexArgs(SolutionSite.ReduceProject(122724)) = SolutionSite.ReduceProject(122728)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing))
            ' points and components are loaded again from two more settings after the entity loop.
            ' The numbering and segment stages therefore work on what those paths hold now, not on
            ' the lists loaded before the loop.
            points = PageToken.ReduceProject(path, CBool(SolutionSite.ReduceProject(122732)))
            indexArgs = New Object(SolutionSite.ReduceProject(122736) - 1) {}
            indexArgs(SolutionSite.ReduceProject(122740)) = SolutionSite.ReduceProject(122744)
            path = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing))
            components = Builder.ReduceProject(path)
            Try
                ' Passes sites to the List-and-Integer function, with a mode converted by
                ' CommandEventArgs from func.TypeParcel. That function writes a chosen vertex
                ' index into each polyline's data and rebuilds GeneralList. Any exception from it
                ' is shown in a message box, the progress window is closed, and the command ends
                ' before numbering.
                sites = ReduceProject(sites, CommandEventArgs.ReduceProject(func.TypeParcel))
            Catch ex As Exception
                ' The error text is made from two fixed strings with the result of
                ' MethodEventArgs.ReduceProject() between them. The caught exception is not used
                ' in the message.
                TreeNodeConverter.ReduceProject(AssemblyAttribute.ReduceProject(VectorDesigner.ReduceProject(36272), MethodEventArgs.ReduceProject(), VectorDesigner.ReduceProject(36339)), VectorDesigner.ReduceProject(36378), CType(SolutionSite.ReduceProject(122748), System.Windows.Forms.MessageBoxButtons), CType(SolutionSite.ReduceProject(122752), System.Windows.Forms.MessageBoxIcon))
                SymbolInvoker.Finish()
                Exit Sub
            End Try
            indexArgs = New Object(SolutionSite.ReduceProject(122756) - 1) {}
            indexArgs(SolutionSite.ReduceProject(122760)) = SolutionSite.ReduceProject(122764)
            settingName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing))
            ' settingName and outputPath are both read from settings and passed to
            ' AssistantCollection.CreateLayer. outputPath is also passed to
            ' AssistantCollection.acy.
            AssistantCollection.CreateLayer(settingName)
            indexArgs = New Object(SolutionSite.ReduceProject(122768) - 1) {}
            indexArgs(SolutionSite.ReduceProject(122772)) = SolutionSite.ReduceProject(122776)
            outputPath = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing))
            AssistantCollection.CreateLayer(outputPath)
            AssistantCollection.acy(outputPath)
            ' startIndex is set only here and then passed by reference into the numbering Sub.
            startIndex = SolutionSite.ReduceProject(122780)
            message = VectorDesigner.ReduceProject(13687)
            ' The same test on SymbolInvoker.fz appears before each long step and inside the
            ' loops. When it passes, SymbolInvoker.Finish closes the progress window and the
            ' command returns. Work finished by earlier stages is not undone.
            If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CBool(SolutionSite.ReduceProject(122784)), CBool(SolutionSite.ReduceProject(122788))) Then
                SymbolInvoker.Finish()
                Exit Sub
            End If
            SymbolInvoker.Start(message, SolutionSite.ReduceProject(122792), total)
            counter = SolutionSite.ReduceProject(122796)
            ' An exception anywhere in numbering or block tagging closes the progress window and
            ' is shown in a message box. The rest of this block is skipped, including the call
            ' that passes blockIds on, and the command ends without the area and report steps.
            Try
                ' Calls the numbering Sub. func.isCancelled becomes keepNumbers, and renumber
                ' comes from comparing func.chkNotRename with a tested value. The two optional
                ' counters are given SolutionSite expressions, so VB passes temporary copies. The
                ' next numbers that the Sub leaves behind are therefore not visible here, while
                ' sites, startIndex, counter and points are locals and do receive the changes.
                ReduceProject(sites, startIndex, message, total, counter, points, func.isCancelled, If(LineEditor.ReduceProject(func.chkNotRename), 1, 0) = SolutionSite.ReduceProject(122800), SolutionSite.ReduceProject(122804), SolutionSite.ReduceProject(122808))
                message = VectorDesigner.ReduceProject(13819)
                ' A new progress window counts over points. The loop below updates it once per
                ' point, before the SymbolInvoker.fz test.
                SymbolInvoker.Start(message, SolutionSite.ReduceProject(122812), CLng(MenuItemTable.ReduceProject(points)))
                ' blockIds collects only the ids returned when a new block is made for a point.
                ' After the loop it is handed, with a setting string and emptyId, to
                ' ConditionFactory.
                blockIds = AssemblyDesigner.ReduceProject()
                ' Walks every entry of points. Only a point with ay set whose au passes the
                ' comparison with av is acted on. Such a point either gets a new block from its
                ' stored data or has its existing block's attribute rewritten. The entry that
                ' OrderBookmark reports for the point then receives the same au.
                For index = SolutionSite.ReduceProject(122816) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(122820) Step SolutionSite.ReduceProject(122852)
                    Builder.acm()
                    point = AssistantEventArgs.ReduceProject(points, index)
                    SymbolInvoker.Update(message, SolutionSite.ReduceProject(122824), CLng(MenuItemTable.ReduceProject(points)), CLng(index))
                    If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CBool(SolutionSite.ReduceProject(122828)), CBool(SolutionSite.ReduceProject(122832))) Then
                        SymbolInvoker.Finish()
                        Exit Sub
                    End If
                    ' Both parts of the test are evaluated because And does not short-circuit, so
                    ' DomainManager.ReduceProject runs for every point, even when ay is False.
                    If point.ay And (If(DomainManager.ReduceProject(point.au, point.av, CBool(SolutionSite.ReduceProject(122836))) = SolutionSite.ReduceProject(122840), 1, 0) = SolutionSite.ReduceProject(122844)) Then
                        ' When MethodSettings accepts point.ar together with the LineList result,
                        ' a new block is made and its id replaces point.ar. Otherwise the existing
                        ' block behind point.ar has its attribute rewritten.
                        If MethodSettings.ReduceProject(CType(point.ar, ObjectId), LineList.ReduceProject()) Then
                            data = CType(point.ax, Dictionary(Of String, Object))
                            ' The new block takes its arguments from the dictionary in point.ax,
                            ' read under four keys: two as text, one through AddinQueue, and one
                            ' both as text and through NetworkLoader. It also receives point.au,
                            ' the two coordinates as text through SelectionProvider, and several
                            ' empty strings.
                            point.ar = PageToken.ReduceProject(point, SelectionSerializer.ReduceProject(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13734))), AddinQueue.ReduceProject(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13753))), point.au, SelectionProvider.ReduceProject(point.lockInitialized), SelectionProvider.ReduceProject(point.windowCollection), "", "", SelectionSerializer.ReduceProject(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13772))), "", "", SelectionSerializer.ReduceProject(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13795))), SelectionSerializer.ReduceProject(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13804))), NetworkLoader.OrderBookmark(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13753))), "", "", "")
                            BuilderTable.ReduceProject(blockIds, CType(point.ar, ObjectId))
                        Else
                            ReduceProject(point)
                        End If
                        ' OrderBookmark is asked for point's position within points. If the result
                        ' differs from the tested value, that entry takes point.au, has its block
                        ' attribute rewritten through the ByRef Sub, and is stored back at
                        ' matchIndex.
                        matchIndex = CInt(OrderBookmark(points, point))
                        If matchIndex <> SolutionSite.ReduceProject(122848) Then
                            other = AssistantEventArgs.ReduceProject(points, matchIndex)
                            other.au = point.au
                            ReduceProject(other)
                            QueueSerializer.ReduceProject(points, matchIndex, other)
                        End If
                    End If
                    ' Puts point back at index, so changes made above to ar, au and ay are kept in
                    ' the list. A point that failed the test is written back unchanged.
                    QueueSerializer.ReduceProject(points, index, point)
                Next index
                indexArgs = New Object(SolutionSite.ReduceProject(122856) - 1) {}
                indexArgs(SolutionSite.ReduceProject(122860)) = SolutionSite.ReduceProject(122864)
                ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing)), blockIds, emptyId)
            Catch ex As Exception
                SymbolInvoker.Finish()
                TreeNodeConverter.ReduceProject(ex.Message, VectorDesigner.ReduceProject(36378), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End Try
            message = VectorDesigner.ReduceProject(36397)
            ' counter is reset before the segment stage. It is passed by reference to the Sub that
            ' takes a DialogResult mode, and by value to the Sub that takes an Integer mode.
            counter = SolutionSite.ReduceProject(122868)
            indexArgs = New Object(SolutionSite.ReduceProject(122872) - 1) {}
            indexArgs(SolutionSite.ReduceProject(122876)) = SolutionSite.ReduceProject(122880)
            ' If layerName matches the configured name, each site is handled alone through the Sub
            ' that takes a DialogResult mode, and that Sub recurses into the site's children.
            ' Otherwise every id is handed at once to the Sub that takes an Integer mode.
            If AssistantAttribute.ReduceProject(layerName, ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing), CBool(SolutionSite.ReduceProject(122884))) Then
                SymbolInvoker.Start(message, SolutionSite.ReduceProject(122888), total)
                For Each site As WindowSite In sites
                    ' subSites holds just the current site, so each call below starts from one
                    ' top-level record. Its depth argument is a SolutionSite expression, so the
                    ' depth that call adds up is not returned here.
                    subSites = DriveDictionary.ReduceProject()
                    PartitionManager.ReduceProject(subSites, site)
                    FormQueue.ReduceProject(CType(site.lockInitialized, ObjectId), codes, values)
                    ' The site's data is read into codes and values. The entry at a fixed slot is
                    ' converted to text by NetworkLoader and split on a separator from
                    ' VectorDesigner. One element of the split is tested to choose between the
                    ' branches below.
                    Dim text As String = NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(122892)))
                    Dim separators As String() = New String(SolutionSite.ReduceProject(122896) - 1) {}
                    separators(SolutionSite.ReduceProject(122900)) = VectorDesigner.ReduceProject(5803)
                    parts = QueueSite.ReduceProject(text, separators, CType(SolutionSite.ReduceProject(122904), StringSplitOptions))
                    ' The three branches differ only in the DialogResult and depth values passed
                    ' on. Each one first runs the SymbolInvoker.fz test, so the command can stop
                    ' between sites.
                    If RegistryAttributeDatabaseLayout.ReduceProject(parts(SolutionSite.ReduceProject(122908))) Then
                        If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CBool(SolutionSite.ReduceProject(122912)), CBool(SolutionSite.ReduceProject(122916))) Then
                            SymbolInvoker.Finish()
                            Exit Sub
                        End If
                        ReduceProject(subSites, components, points, message, counter, total, CType(SolutionSite.ReduceProject(122920), System.Windows.Forms.DialogResult), SolutionSite.ReduceProject(122924), layerName)
                    ElseIf RegistryAttributeDatabaseLayout.ReduceProject(parts(SolutionSite.ReduceProject(122928))) Then
                        If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CBool(SolutionSite.ReduceProject(122932)), CBool(SolutionSite.ReduceProject(122936))) Then
                            SymbolInvoker.Finish()
                            Exit Sub
                        End If
                        ReduceProject(subSites, components, points, message, counter, total, CType(SolutionSite.ReduceProject(122940), System.Windows.Forms.DialogResult), SolutionSite.ReduceProject(122944), layerName)
                    Else
                        If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CBool(SolutionSite.ReduceProject(122948)), CBool(SolutionSite.ReduceProject(122952))) Then
                            SymbolInvoker.Finish()
                            Exit Sub
                        End If
                        ReduceProject(subSites, components, points, message, counter, total, CType(SolutionSite.ReduceProject(122956), System.Windows.Forms.DialogResult), SolutionSite.ReduceProject(122960), layerName)
                    End If
                Next site
            Else
                If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CBool(SolutionSite.ReduceProject(122964)), CBool(SolutionSite.ReduceProject(122968))) Then
                    SymbolInvoker.Finish()
                    Exit Sub
                End If
                SymbolInvoker.Start(message, SolutionSite.ReduceProject(122972), total)
                ' Whole-list path: the Integer-mode Sub receives the full id list, a fixed mode,
                ' total by reference and counter by value, after its own progress window has been
                ' started.
                ReduceProject(ids, SolutionSite.ReduceProject(122976), components, points, message, total, counter, layerName)
            End If
            indexArgs = New Object(SolutionSite.ReduceProject(122980) - 1) {}
            indexArgs(SolutionSite.ReduceProject(122984)) = SolutionSite.ReduceProject(122988)
            ' When the comparison of layerName with a configured value, converted by
            ' ComponentQueue and ComponentToken, holds, sites goes to the Sub that takes a kind
            ' string. That Sub groups sites by their stored values and writes computed values into
            ' their data.
            If ComponentToken.ReduceProject(ComponentQueue.ReduceProject(PartitionDesigner.ReduceProject(layerName, ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing), CBool(SolutionSite.ReduceProject(122992))))) Then
                ReduceProject(sites, layerName)
            End If
            ' The report is built from fresh lists read per site. message is emptied here and
            ' accumulates text for each site and then for each of its children.
            otherValues = SelectionType.ReduceProject()
            otherCodes = ProjectAttribute.ReduceProject()
            message = ""
            Dim area As Double
            Dim prefix As String
            Dim condition As Object
            Dim callArgs As Object()
            ' For each top-level site, its data is read and a line is added when a slot passes the
            ' BookmarkConverter test. A second value may then be placed ahead of the text gathered
            ' so far, the children's lines follow, and the site's block ends with
            ' MenuInfo.lockInitialized.
            For i = SolutionSite.ReduceProject(122996) To PluginInvoker.ReduceProject(sites) - SolutionSite.ReduceProject(123000) Step SolutionSite.ReduceProject(123192)
                FormQueue.ReduceProject(CType(LineStream.ReduceProject(sites, i).lockInitialized, ObjectId), otherCodes, otherValues)
                ' When the first slot passes, the second BookmarkConverter test chooses between a
                ' longer line, which adds a converted value, a fixed character from ChrW and
                ' closing strings, and a short line with just the first value and a closing
                ' string.
                If BookmarkConverter.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123004)), "", CBool(SolutionSite.ReduceProject(123008))) Then
                    If BookmarkConverter.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123012)), SolutionSite.ReduceProject(123016), CBool(SolutionSite.ReduceProject(123020))) Then
                        message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(message, NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123024))), VectorDesigner.ReduceProject(10531)), NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123028)))), VectorDesigner.ReduceProject(13885)), ChrW(SolutionSite.ReduceProject(123032))), VectorDesigner.ReduceProject(13890)), VectorDesigner.ReduceProject(13893)))
                    Else
                        message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(message, NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123036))), VectorDesigner.ReduceProject(13893)))
                    End If
                End If
                ' condition combines a converted slot value with a test of lastArea against a
                ' constant. lastArea keeps its value from the previous site or child, so whether a
                ' value is added here depends on what came before.
                condition = DialogService.ReduceProject(ViewSettings.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123040)), SolutionSite.ReduceProject(123044), CBool(SolutionSite.ReduceProject(123048))), lastArea = SolutionSite.aaa(123052))
                callArgs = New Object(SolutionSite.ReduceProject(123064) - 1) {}
                callArgs(SolutionSite.ReduceProject(123068)) = VectorDesigner.ReduceProject(10531)
                ' When the combined test passes, lastArea is updated from the data. prefix is
                ' taken from one slot with part of a second slot removed through GroupConverter,
                ' and area is converted through CommandTable, DiskList and NodeList. Unlike the
                ' other additions, message is passed last here, so this text comes before
                ' everything gathered so far.
                If ComponentToken.ReduceProject(DialogService.ReduceProject(condition, SelectionInfo.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123060)), Nothing, VectorDesigner.ReduceProject(29970), callArgs, Nothing, Nothing, Nothing))) Then
                    lastArea = IconSite.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123072)))
                    prefix = BitmapEditor.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123076))), GroupConverter.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123080))), VectorDesigner.ReduceProject(10531), CType(SolutionSite.ReduceProject(123084), CompareMethod)))
                    area = NodeList.ReduceProject(DiskList.ReduceProject(CommandTable.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123088)))))
                    message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(prefix, SelectionProvider.ReduceProject(area)), VectorDesigner.ReduceProject(13885)), VectorDesigner.ReduceProject(13898)), VectorDesigner.ReduceProject(13890)), VectorDesigner.ReduceProject(13893)), MenuInfo.lockInitialized), message))
                End If
                ' The bound is taken from site.ReduceProject(), while the entries read are in
                ' site.ChildList. Each child gets the same slot tests as its parent, and its
                ' computed value is added through AddinHelper.
                For j = SolutionSite.ReduceProject(123092) To PluginInvoker.ReduceProject(LineStream.ReduceProject(sites, i).ReduceProject()) - SolutionSite.ReduceProject(123096) Step SolutionSite.ReduceProject(123188)
                    FormQueue.ReduceProject(CType(LineStream.ReduceProject(LineStream.ReduceProject(sites, i).ChildList, j).lockInitialized, ObjectId), otherCodes, otherValues)
                    If BookmarkConverter.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123100)), "", CBool(SolutionSite.ReduceProject(123104))) Then
                        If BookmarkConverter.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123108)), SolutionSite.ReduceProject(123112), CBool(SolutionSite.ReduceProject(123116))) Then
                            message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(message, NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123120))), VectorDesigner.ReduceProject(10531)), SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123124)))), VectorDesigner.ReduceProject(13885)), ChrW(SolutionSite.ReduceProject(123128))), VectorDesigner.ReduceProject(13890)), VectorDesigner.ReduceProject(13893)))
                        Else
                            message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(message, NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123132))), VectorDesigner.ReduceProject(13893)))
                        End If
                    End If
                    condition = DialogService.ReduceProject(ViewSettings.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123136)), SolutionSite.ReduceProject(123140), CBool(SolutionSite.ReduceProject(123144))), lastArea = SolutionSite.aaa(123148))
                    callArgs = New Object(SolutionSite.ReduceProject(123160) - 1) {}
                    callArgs(SolutionSite.ReduceProject(123164)) = VectorDesigner.ReduceProject(10531)
                    If ComponentToken.ReduceProject(DialogService.ReduceProject(condition, SelectionInfo.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123156)), Nothing, VectorDesigner.ReduceProject(29970), callArgs, Nothing, Nothing, Nothing))) Then
                        lastArea = IconSite.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123168)))
                        prefix = BitmapEditor.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123172))), GroupConverter.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123176))), VectorDesigner.ReduceProject(10531), CType(SolutionSite.ReduceProject(123180), CompareMethod)))
                        area = NodeList.ReduceProject(DiskList.ReduceProject(CommandTable.ReduceProject(NodeHelper.ReduceProject(otherValues, SolutionSite.ReduceProject(123184)))))
                        message = AddinHelper.ReduceProject(prefix, SelectionProvider.ReduceProject(area), VectorDesigner.ReduceProject(13901), message)
                    End If
                Next j
                ' Ends each top-level site's block with MenuInfo.lockInitialized, after all of its
                ' children.
                message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(message, MenuInfo.lockInitialized))
            Next i
            ' Once the progress window is closed, message is written into a new FormContext and a
            ' title is set. The summary names layerName, count and startIndex. DialogEditor and
            ' WindowProvider then handle the report, and Builder.CloneMemory is the last call.
            SymbolInvoker.Finish()
            report = New FormContext()
            FunctionInfo.ReduceProject(report.UncheckView(), message)
            SelectionEventArgs.ReduceProject(report, VectorDesigner.ReduceProject(13914))
            message = AssemblyAttribute.ReduceProject(VectorDesigner.ReduceProject(13973), layerName, VectorDesigner.ReduceProject(13994))
            message = NodeSerializer.ReduceProject(message, ActivityScope.ReduceProject(count))
            ' startIndex goes into the numbering call by reference. The value printed here is
            ' the one that call left behind.
            message = SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(message, MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14039)), startIndex))
            DialogEditor.ReduceProject(report.ReduceProject(), message)
            WindowProvider.ReduceProject(report)
            Builder.CloneMemory()
        End If
    End Sub

    ''' <summary>
    ''' Groups sites by their stored values according to kind, then hands each group to the Sub that
    ''' takes a mode and useTotals flag. kind is compared with up to four configured names, and the
    ''' first match sets prefix and loads items through GetParcelValues. If no name matches, items
    ''' stays the empty SelectionType list and prefix stays empty, so the loop does nothing.
    ''' </summary>
    Friend Sub ReduceProject(ByVal sites As List(Of WindowSite), ByVal kind As String)

        Dim byText As Boolean
        Dim items As List(Of Object) = SelectionType.ReduceProject()
        Dim prefix As String = ""
        Dim found As List(Of WindowSite) = DriveDictionary.ReduceProject()
        ' byText starts from a SolutionSite value. Only the first kind's fallback changes it, and
        ' it decides whether items are matched as text or as converted values.
        byText = CBool(SolutionSite.ReduceProject(123196))
        Dim indexArgs As Object() = New Object(SolutionSite.ReduceProject(123200) - 1) {}
        indexArgs(SolutionSite.ReduceProject(123204)) = SolutionSite.ReduceProject(123208)
        If AssistantAttribute.ReduceProject(kind, ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing), CBool(SolutionSite.ReduceProject(123212))) Then
            prefix = VectorDesigner.ReduceProject(13395)
            indexArgs = New Object(SolutionSite.ReduceProject(123216) - 1) {}
            indexArgs(SolutionSite.ReduceProject(123220)) = SolutionSite.ReduceProject(123224)
            items = GetParcelValues(prefix, NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing)))
            ' For the first kind, if the loaded items have the tested count, they are loaded again
            ' from another setting with an extra flag, and byText is switched. The search below
            ' then matches by text.
            If AspectStack.ReduceProject(items) = SolutionSite.ReduceProject(123228) Then
                indexArgs = New Object(SolutionSite.ReduceProject(123232) - 1) {}
                indexArgs(SolutionSite.ReduceProject(123236)) = SolutionSite.ReduceProject(123240)
                items = GetParcelValues(prefix, NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing)), CBool(SolutionSite.ReduceProject(123244)))
                byText = CBool(SolutionSite.ReduceProject(123248))
            End If
        Else
            indexArgs = New Object(SolutionSite.ReduceProject(123252) - 1) {}
            indexArgs(SolutionSite.ReduceProject(123256)) = SolutionSite.ReduceProject(123260)
            If AssistantAttribute.ReduceProject(kind, ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing), CBool(SolutionSite.ReduceProject(123264))) Then
                prefix = VectorDesigner.ReduceProject(13386)
                indexArgs = New Object(SolutionSite.ReduceProject(123268) - 1) {}
                indexArgs(SolutionSite.ReduceProject(123272)) = SolutionSite.ReduceProject(123276)
                items = GetParcelValues(prefix, NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing)))
            Else
                indexArgs = New Object(SolutionSite.ReduceProject(123280) - 1) {}
                indexArgs(SolutionSite.ReduceProject(123284)) = SolutionSite.ReduceProject(123288)
                If AssistantAttribute.ReduceProject(kind, ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing), CBool(SolutionSite.ReduceProject(123292))) Then
                    prefix = VectorDesigner.ReduceProject(13411)
                    indexArgs = New Object(SolutionSite.ReduceProject(123296) - 1) {}
                    indexArgs(SolutionSite.ReduceProject(123300)) = SolutionSite.ReduceProject(123304)
                    items = GetParcelValues(prefix, NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing)))
                Else
                    indexArgs = New Object(SolutionSite.ReduceProject(123308) - 1) {}
                    indexArgs(SolutionSite.ReduceProject(123312)) = SolutionSite.ReduceProject(123316)
                    If AssistantAttribute.ReduceProject(kind, ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing), CBool(SolutionSite.ReduceProject(123320))) Then
                        prefix = VectorDesigner.ReduceProject(13402)
                        indexArgs = New Object(SolutionSite.ReduceProject(123324) - 1) {}
                        indexArgs(SolutionSite.ReduceProject(123328)) = SolutionSite.ReduceProject(123332)
                        items = GetParcelValues(prefix, NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing)))
                    End If
                End If
            End If
        End If
        ' For each item, found is the group of sites that match it under prefix. An empty group,
        ' judged by PluginInvoker's count against the tested value, is skipped.
        For Each item As Object In items
            If byText Then
                found = ReduceProject(prefix, sites, SelectionSerializer.ReduceProject(item))
            Else
                found = OrderBookmark(prefix, sites, AddinQueue.ReduceProject(item))
            End If
            If PluginInvoker.ReduceProject(found) <> SolutionSite.ReduceProject(123336) Then
                ' Larger groups whose prefix differs from the first configured prefix are moved.
                ' Each site is taken out of sites through EditorProvider, the group is reordered
                ' by Builder.fe, and it is put back through EditorStack. Then the group is
                ' measured with the first mode. Other non-empty groups are measured in place with
                ' the second mode.
                If PluginInvoker.ReduceProject(found) > SolutionSite.ReduceProject(123340) And DomainManager.ReduceProject(prefix, VectorDesigner.ReduceProject(13395), CBool(SolutionSite.ReduceProject(123344))) = SolutionSite.ReduceProject(123348) Then
                    For Each site As WindowSite In found
                        EditorProvider.ReduceProject(sites, site)
                    Next site
                    found = Builder.fe.ReduceProject(found, CLng(SolutionSite.ReduceProject(123352)))
                    EditorStack.ReduceProject(sites, found)
                    ' useTotals is True only when the group's count makes the inner If give the
                    ' tested value, so the same count test decides for both branches.
                    ReduceProject(found, SolutionSite.ReduceProject(123356), If(PluginInvoker.ReduceProject(found) = SolutionSite.ReduceProject(123360), 1, 0) = SolutionSite.ReduceProject(123364))
                Else
                    ReduceProject(found, SolutionSite.ReduceProject(123368), If(PluginInvoker.ReduceProject(found) = SolutionSite.ReduceProject(123372), 1, 0) = SolutionSite.ReduceProject(123376))
                End If
            End If
        Next item
    End Sub

    ''' <summary>
    ''' Handles segments for one branch of sites, recursing into children. For each site, its id is
    ''' added to lineIds and the Integer-mode Sub runs once. Every polyline in ids is then scanned,
    ''' and a polyline with a vertex for which Builder.fe reports a match against this site's
    ''' vertices is added to lineIds. Children are handled next, and a final Integer-mode call runs
    ''' with the grown lineIds.
    ''' </summary>
    Friend Sub ReduceProject(ByVal sites As List(Of WindowSite), _
                             ByRef components As List(Of ServerSettings), _
                             ByVal points As List(Of FormSerializer), _
                             ByVal message As String, _
                             ByRef counter As Long, _
                             ByVal total As Long, _
                             ByVal mode As System.Windows.Forms.DialogResult, _
                             ByRef depth As Long, _
                             ByVal layerName As String)

        Dim lineIds As List(Of ObjectId), ids As List(Of ObjectId)
        Dim key As String
        Dim index As Long, j As Long
        Dim point As FormSerializer
        Dim lastIndex As Long, k As Long
        Dim vertices As List(Of FormSerializer)
        Dim site As WindowSite = New WindowSite()
        vertices = SelectionToken.ReduceProject()
        lineIds = AssemblyDesigner.ReduceProject()
        Dim nextPoint As FormSerializer
        Dim db As Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim ent As Entity
        Dim line As Polyline
        Dim indexArgs As Object() = New Object(SolutionSite.ReduceProject(123380) - 1) {}
        indexArgs(SolutionSite.ReduceProject(123384)) = SolutionSite.ReduceProject(123388)
        ' key names the collection that ConditionFactory prepares. ids is the collection for key,
        ' merged by ViewService with the collection of a second setting, and every site scans it.
        key = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing))
        ConditionFactory.ReduceProject(key)
        ids = ConditionFactory.acv(key)
        indexArgs = New Object(SolutionSite.ReduceProject(123392) - 1) {}
        indexArgs(SolutionSite.ReduceProject(123396)) = SolutionSite.ReduceProject(123400)
        ViewService.ReduceProject(ids, ConditionFactory.acv(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing))))
        ' lineIds is created once, before this loop, and keeps ids added for earlier sites unless
        ' RegistryCollection.ReduceProject removes them.
        For index = SolutionSite.ReduceProject(123404) To PluginInvoker.ReduceProject(sites) - SolutionSite.ReduceProject(123408) Step SolutionSite.ReduceProject(123508)
            site = LineStream.ReduceProject(sites, CInt(index))
            BuilderTable.ReduceProject(lineIds, CType(site.lockInitialized, ObjectId))
            ' mode only chooses which fixed Integer mode the first call uses. The call after the
            ' children always uses its own fixed mode.
            If CInt(mode) = SolutionSite.ReduceProject(123412) Then
                ReduceProject(lineIds, SolutionSite.ReduceProject(123416), components, points, message, total, counter, layerName)
            Else
                ReduceProject(lineIds, SolutionSite.ReduceProject(123420), components, points, message, total, counter, layerName)
            End If
            RegistryCollection.ReduceProject(lineIds)
            doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
            db = DeviceCollection.ReduceProject(doc)
            ' A single transaction covers the scan of all ids for this site. It is opened after
            ' the first Integer-mode call has finished with its own transaction.
            Using trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
                For j = SolutionSite.ReduceProject(123424) To ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(123428) Step SolutionSite.ReduceProject(123492)
                    vertices = MenuInfo.ReduceProject(XmlFile.ReduceProject(ids, CInt(j)), "", CBool(SolutionSite.ReduceProject(123432)), SolutionSite.ReduceProject(123436))
                    ent = CType(MethodHelper.ReduceProject(trans, XmlFile.ReduceProject(ids, CInt(j)), CType(SolutionSite.ReduceProject(123440), OpenMode)), Entity)
                    ' Objects that are not polylines are opened and then ignored.
                    If TypeOf ent Is Polyline Then
                        line = CType(ent, Polyline)
                        ' lastIndex depends on LineDictionary.ReduceProject(line): when it is true
                        ' the bound is the vertex count, otherwise the count less an offset. Both
                        ' calls run, and exactly one of them assigns lastIndex.
                        If LineDictionary.ReduceProject(line) Then
                            lastIndex = MenuItemTable.ReduceProject(vertices)
                        End If
                        If Not LineDictionary.ReduceProject(line) Then
                            lastIndex = MenuItemTable.ReduceProject(vertices) - SolutionSite.ReduceProject(123444)
                        End If
                        For k = SolutionSite.ReduceProject(123448) To lastIndex - SolutionSite.ReduceProject(123452) Step SolutionSite.ReduceProject(123488)
                            point = New FormSerializer()
                            ' nextPoint comes from the vertex after k or from a fixed index,
                            ' depending on whether k is in the final position and on
                            ' LineDictionary's result. In this Sub only point is used in the test
                            ' below.
                            If If(k = lastIndex - SolutionSite.ReduceProject(123456), 1, 0) = SolutionSite.ReduceProject(123460) Or If(LineDictionary.ReduceProject(line), 1, 0) = SolutionSite.ReduceProject(123464) Then
                                nextPoint.lockInitialized = AssistantEventArgs.ReduceProject(vertices, CInt(k + SolutionSite.ReduceProject(123468))).lockInitialized
                                nextPoint.windowCollection = AssistantEventArgs.ReduceProject(vertices, CInt(k + SolutionSite.ReduceProject(123472))).windowCollection
                            Else
                                nextPoint.lockInitialized = AssistantEventArgs.ReduceProject(vertices, SolutionSite.ReduceProject(123476)).lockInitialized
                                nextPoint.windowCollection = AssistantEventArgs.ReduceProject(vertices, SolutionSite.ReduceProject(123480)).windowCollection
                            End If
                            point.lockInitialized = AssistantEventArgs.ReduceProject(vertices, CInt(k)).lockInitialized
                            point.windowCollection = AssistantEventArgs.ReduceProject(vertices, CInt(k)).windowCollection
                            ' As soon as one vertex of the polyline gets a result from Builder.fe
                            ' that differs from the tested value when checked against this site's
                            ' vertices, the polyline's id is added to lineIds. Exit For then stops
                            ' checking its remaining vertices.
                            If Builder.fe.ReduceProject(site.ReduceProject(), point) <> SolutionSite.ReduceProject(123484) Then
                                BuilderTable.ReduceProject(lineIds, DatabaseProvider.ReduceProject(line))
                                Exit For
                            End If
                        Next k
                    End If
                Next j
                ComponentHelper.ReduceProject(trans)
            End Using
            ' Recurses only when ChildList has more entries than the threshold. depth grows by a
            ' step before each recursive call, and since it is ByRef the recursive calls share the
            ' caller's counter.
            If PluginInvoker.ReduceProject(site.ChildList) > SolutionSite.ReduceProject(123496) Then
                depth = depth + SolutionSite.ReduceProject(123500)
                ReduceProject(site.ChildList, components, points, message, counter, total, mode, depth, layerName)
            End If
            ReduceProject(lineIds, SolutionSite.ReduceProject(123504), components, points, message, total, counter, layerName)
        Next index
    End Sub

    ''' <summary>
    ''' Handles each id's segments inside one transaction. A circle is only recoloured. Any other
    ''' entity is treated as a polyline and walked vertex by vertex, and each pair of vertices gives
    ''' an id that is added to lineIds if it is not already there. lineIds then goes to Builder and
    ''' ConditionFactory with emptyId.
    ''' </summary>
    Friend Sub ReduceProject(ByVal ids As List(Of ObjectId), _
                             ByVal mode As Integer, _
                             ByRef components As List(Of ServerSettings), _
                             ByVal points As List(Of FormSerializer), _
                             ByVal message As String, _
                             ByRef total As Long, _
                             ByVal progress As Long, _
                             ByVal layerName As String)

        Dim key As String
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim i As Long
        Dim point As FormSerializer
        Dim lastIndex As Long, k As Long
        Dim lineIds As List(Of ObjectId)
        Dim vertices As List(Of FormSerializer) = SelectionToken.ReduceProject()
        codes = ProjectAttribute.ReduceProject()
        values = SelectionType.ReduceProject()
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        lineIds = AssemblyDesigner.ReduceProject()
        Dim nextPoint As FormSerializer
        Dim kind As Integer
        Dim ent As Entity
        Dim line As Polyline
        Dim newId As ObjectId
        Dim indexArgs As Object() = New Object(SolutionSite.ReduceProject(123512) - 1) {}
        indexArgs(SolutionSite.ReduceProject(123516)) = SolutionSite.ReduceProject(123520)
        ' key is read from a setting and passed to ConditionFactory before the transaction, then
        ' used again after it together with the ids collected.
        key = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing))
        ConditionFactory.ReduceProject(key)
        Dim current As FormSerializer
        Using trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
            For i = SolutionSite.ReduceProject(123524) To ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(123528) Step SolutionSite.ReduceProject(123640)
                ent = CType(MethodHelper.ReduceProject(trans, XmlFile.ReduceProject(ids, CInt(i)), CType(SolutionSite.ReduceProject(123532), OpenMode)), Entity)
                ' Non-circles go through CType to Polyline. Any other entity type makes CType
                ' throw InvalidCastException, which ends this call, since nothing here catches it.
                If TypeOf ent Is Circle Then
                    AssistantConverter.ReduceProject(ent, SolutionSite.ReduceProject(123536))
                Else
                    line = CType(ent, Polyline)
                    vertices = MenuInfo.ReduceProject(DatabaseProvider.ReduceProject(line), "", CBool(SolutionSite.ReduceProject(123540)), SolutionSite.ReduceProject(123544))
                    ' lastIndex follows the same rule as in the Sub that takes a DialogResult
                    ' mode: the vertex count when LineDictionary is true, the count less an offset
                    ' otherwise.
                    If LineDictionary.ReduceProject(line) Then
                        lastIndex = MenuItemTable.ReduceProject(vertices)
                    End If
                    If Not LineDictionary.ReduceProject(line) Then
                        lastIndex = MenuItemTable.ReduceProject(vertices) - SolutionSite.ReduceProject(123548)
                    End If
                    ' codes and values are created once and re-read for each polyline. Under the
                    ' first mode, when values has more entries than the threshold, one slot is
                    ' cleared to an empty string before the segments are built.
                    FormQueue.ReduceProject(DatabaseProvider.ReduceProject(line), codes, values)
                    If mode = SolutionSite.ReduceProject(123552) Then
                        If AspectStack.ReduceProject(values) > SolutionSite.ReduceProject(123556) Then
                            ResourceLoader.ReduceProject(values, SolutionSite.ReduceProject(123560), "")
                        End If
                    End If
                    ' For each vertex k, point copies vertex k and nextPoint copies either the
                    ' following vertex or the vertex at a fixed index. The condition is the same
                    ' as in the Sub that takes a DialogResult mode.
                    For k = SolutionSite.ReduceProject(123564) To lastIndex - SolutionSite.ReduceProject(123568) Step SolutionSite.ReduceProject(123636)
                        point = New FormSerializer()
                        nextPoint = New FormSerializer()
                        If If(k = lastIndex - SolutionSite.ReduceProject(123572), 1, 0) = SolutionSite.ReduceProject(123576) Or If(LineDictionary.ReduceProject(line), 1, 0) = SolutionSite.ReduceProject(123580) Then
                            current = AssistantEventArgs.ReduceProject(vertices, CInt(k + SolutionSite.ReduceProject(123584)))
                            nextPoint.lockInitialized = current.lockInitialized
                            current = AssistantEventArgs.ReduceProject(vertices, CInt(k + SolutionSite.ReduceProject(123588)))
                            nextPoint.windowCollection = current.windowCollection
                        Else
                            current = AssistantEventArgs.ReduceProject(vertices, SolutionSite.ReduceProject(123592))
                            nextPoint.lockInitialized = current.lockInitialized
                            current = AssistantEventArgs.ReduceProject(vertices, SolutionSite.ReduceProject(123596))
                            nextPoint.windowCollection = current.windowCollection
                        End If
                        current = AssistantEventArgs.ReduceProject(vertices, CInt(k))
                        point.lockInitialized = current.lockInitialized
                        current = AssistantEventArgs.ReduceProject(vertices, CInt(k))
                        point.windowCollection = current.windowCollection
                        ' kind begins as mode. Unless mode equals the tested value, it is replaced
                        ' by one of two fixed values, depending on whether Builder.fe accepts the
                        ' pair against points and layerName.
                        kind = mode
                        If kind <> SolutionSite.ReduceProject(123600) Then
                            If Builder.fe.ReduceProject(point, nextPoint, points, layerName) Then
                                kind = SolutionSite.ReduceProject(123604)
                            Else
                                kind = SolutionSite.ReduceProject(123608)
                            End If
                        End If
                        ' newId comes from the ReduceProject overload that takes the two points,
                        ' kind, values, components and layerName. It is added to lineIds only when
                        ' DatabaseService.ReduceProject returns False for it.
                        newId = ReduceProject(point, nextPoint, kind, values, components, layerName)
                        If Not DatabaseService.ReduceProject(lineIds, newId) Then
                            BuilderTable.ReduceProject(lineIds, newId)
                        End If
                        ' Progress runs only when message passes DomainManager's comparison with
                        ' an empty string. progress is ByVal, so the steps added here stay inside
                        ' this call, and each call starts again from the counter its caller
                        ' passes.
                        If DomainManager.ReduceProject(message, "", CBool(SolutionSite.ReduceProject(123612))) <> SolutionSite.ReduceProject(123616) Then
                            SymbolInvoker.Update(message, SolutionSite.ReduceProject(123620), total, progress)
                            ' Leaving from inside the Using block disposes trans without reaching
                            ' ComponentHelper.ReduceProject(trans), and the calls to Builder and
                            ' ConditionFactory after the block are skipped.
                            If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CBool(SolutionSite.ReduceProject(123624)), CBool(SolutionSite.ReduceProject(123628))) Then
                                Exit Sub
                            End If
                            progress = progress + SolutionSite.ReduceProject(123632)
                        End If
                    Next k
                End If
            Next i
            ComponentHelper.ReduceProject(trans)
        End Using
        Dim emptyId As ObjectId
        ' Runs only after the transaction is disposed. Builder receives the collected ids first,
        ' then ConditionFactory receives key with the same list and emptyId.
        Builder.ReduceProject(lineIds, emptyId)
        ConditionFactory.ReduceProject(key, lineIds, emptyId)
    End Sub

    ''' <summary>
    ''' Picks one vertex index for each polyline in sites according to a strategy stored in its
    ''' data. It records that index back into the data and rebuilds GeneralList from it, then
    ''' repeats for the children with the same mode. The list passed in is returned, with its
    ''' records changed in place.
    ''' </summary>
    Private Function ReduceProject(ByVal sites As List(Of WindowSite), ByVal mode As Integer) As List(Of WindowSite)

        Dim i As Integer, selectedIndex As Integer, j As Integer, lastIndex As Integer
        Dim site As WindowSite = New WindowSite()
        Dim best As FormSerializer = New FormSerializer()
        Dim candidate As FormSerializer = New FormSerializer()
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor
        Dim ent As Entity
        Dim line As Polyline
        Dim parts As String()
        Dim area As Double
        Dim pointResult As Autodesk.AutoCAD.EditorInput.PromptPointResult
        Dim vertices As List(Of FormSerializer)
        Dim last As Integer, picked As Integer
        Dim px As Double, py As Double, marginX As Double, marginY As Double
        Dim mins As Double(), maxs As Double()
        Dim k As Integer
        Dim pickedPoint As Point3d
        Dim clicked As FormSerializer
        Dim answer As System.Windows.Forms.DialogResult
        ' Each site gets fresh codes and values lists and its own transaction, so a failure
        ' partway leaves earlier sites as their transactions left them.
        For i = SolutionSite.ReduceProject(124512) To PluginInvoker.ReduceProject(sites) - SolutionSite.ReduceProject(124516) Step SolutionSite.ReduceProject(124952)
            values = SelectionType.ReduceProject()
            codes = ProjectAttribute.ReduceProject()
            doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
            db = DeviceCollection.ReduceProject(doc)
            ed = ReferenceResolver.ReduceProject(doc)
            Using trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
                site = LineStream.ReduceProject(sites, i)
                ' Only a polyline for which LineDictionary is true is processed. A polyline for
                ' which it is false gets no data write and no child recursion.
                ent = CType(MethodHelper.ReduceProject(trans, CType(site.lockInitialized, ObjectId), CType(SolutionSite.ReduceProject(124520), OpenMode)), Entity)
                If TypeOf ent Is Polyline Then
                    line = CType(ent, Polyline)
                    If LineDictionary.ReduceProject(line) Then
                        ' The value from Builder.fe.aap for the site's vertices is compared with a
                        ' threshold, and ConditionSettings.ReduceProject is applied to the same
                        ' vertices when the value is below it, before any vertex is chosen.
                        area = Builder.fe.aap(site.ReduceProject())
                        If area < SolutionSite.aaa(124524) Then
                            ConditionSettings.ReduceProject(site.ReduceProject())
                        End If
                        lastIndex = MenuItemTable.ReduceProject(site.ReduceProject()) - SolutionSite.ReduceProject(124532)
                        FormQueue.ReduceProject(CType(site.lockInitialized, ObjectId), codes, values)
                        Dim text As String = NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(124536)))
                        Dim separators As String() = New String(SolutionSite.ReduceProject(124540) - 1) {}
                        separators(SolutionSite.ReduceProject(124544)) = VectorDesigner.ReduceProject(5803)
                        ' The stored text is split on the same separator used elsewhere in this
                        ' module. The element at one slot, converted by ProcessDesigner, is stored
                        ' in the shared Builder.timerPosition, and that value picks the strategy.
                        parts = QueueSite.ReduceProject(text, separators, CType(SolutionSite.ReduceProject(124548), StringSplitOptions))
                        Builder.timerPosition = ProcessDesigner.ReduceProject(parts(SolutionSite.ReduceProject(124552)))
                        ' The first strategy keeps the vertex with the smallest lockInitialized.
                        ' The test is a strict >, so on a tie the earlier vertex wins. For values
                        ' 5, 2, 2 in loop order, the second vertex is chosen.
                        If Builder.timerPosition = SolutionSite.ReduceProject(124556) Then
                            For j = SolutionSite.ReduceProject(124560) To lastIndex Step SolutionSite.ReduceProject(124572)
                                candidate = site.GetPoint(j)
                                If j = SolutionSite.ReduceProject(124564) Then
                                    best = candidate
                                    selectedIndex = SolutionSite.ReduceProject(124568)
                                ElseIf best.lockInitialized > candidate.lockInitialized Then
                                    best = candidate
                                    selectedIndex = j
                                End If
                            Next j
                            ' Each strategy adds the same two code and value pairs: a fixed string
                            ' from VectorDesigner and the chosen index. WriteXData stores them on
                            ' the polyline, and Builder.fe then rebuilds GeneralList from that
                            ' index.
                            ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(124576))
                            Drive.ReduceProject(values, VectorDesigner.ReduceProject(14185))
                            ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(124580))
                            Drive.ReduceProject(values, selectedIndex)
                            FormQueue.WriteXData(DatabaseProvider.ReduceProject(line), codes, values)
                            site.GeneralList = Builder.fe.ReduceProject(site.ReduceProject(), selectedIndex)
                        ElseIf Builder.timerPosition = SolutionSite.ReduceProject(124584) Then
                            For j = SolutionSite.ReduceProject(124588) To lastIndex Step SolutionSite.ReduceProject(124600)
                                candidate = site.GetPoint(j)
                                If j = SolutionSite.ReduceProject(124592) Then
                                    best = candidate
                                    selectedIndex = SolutionSite.ReduceProject(124596)
                                ElseIf best.windowCollection < candidate.windowCollection Then
                                    best = candidate
                                    selectedIndex = j
                                End If
                            Next j
                            ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(124604))
                            Drive.ReduceProject(values, VectorDesigner.ReduceProject(14185))
                            ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(124608))
                            Drive.ReduceProject(values, selectedIndex)
                            FormQueue.WriteXData(DatabaseProvider.ReduceProject(line), codes, values)
                            site.GeneralList = Builder.fe.ReduceProject(site.ReduceProject(), selectedIndex)
                        ElseIf Builder.timerPosition = SolutionSite.ReduceProject(124612) Then
                            Dim bounds As Extents3d = AspectContext.ReduceProject(line)
                            Dim corner As Point3d = IconResolver.ReduceProject(bounds)
                            best.lockInitialized = XmlFileStream.ReduceProject(corner)
                            bounds = AspectContext.ReduceProject(line)
                            corner = DatabaseInvoker.ReduceProject(bounds)
                            best.windowCollection = ConditionTable.ReduceProject(corner)
                            selectedIndex = Builder.fe.ReduceProject(best, site.ReduceProject())
                            ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(124616))
                            Drive.ReduceProject(values, VectorDesigner.ReduceProject(14185))
                            ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(124620))
                            Drive.ReduceProject(values, selectedIndex)
                            FormQueue.WriteXData(DatabaseProvider.ReduceProject(line), codes, values)
                            site.GeneralList = Builder.fe.ReduceProject(site.ReduceProject(), selectedIndex)
                        ElseIf Builder.timerPosition = SolutionSite.ReduceProject(124624) Then
                            ' A pick whose status matches the tested value leaves this loop by
                            ' hitting a vertex or by the user declining to retry. Any other
                            ' prompt status, such as a cancelled prompt, ends it with no vertex
                            ' chosen.
                            While True
                                ' The fourth strategy asks the user to pick a vertex. Each pass
                                ' recomputes the vertex bounds, enlarges them, hands them to
                                ' OptionsDictionary, shows a notice and prompts for a point.
                                PackageResolver.ReduceProject(line)
                                ' mins and maxs hold the running bounds of the vertex coordinates.
                                ' The first vertex seeds every slot, and each later vertex only
                                ' pushes a bound outward. Example: vertices (2, 7) and (8, 3) give
                                ' mins of 2 and 3 and maxs of 8 and 7.
                                mins = New Double(SolutionSite.ReduceProject(124628) - 1) {}
                                maxs = New Double(SolutionSite.ReduceProject(124632) - 1) {}
                                mins(SolutionSite.ReduceProject(124636)) = SolutionSite.aaa(124640)
                                mins(SolutionSite.ReduceProject(124648)) = SolutionSite.aaa(124652)
                                mins(SolutionSite.ReduceProject(124660)) = SolutionSite.aaa(124664)
                                maxs(SolutionSite.ReduceProject(124672)) = SolutionSite.aaa(124676)
                                maxs(SolutionSite.ReduceProject(124684)) = SolutionSite.aaa(124688)
                                maxs(SolutionSite.ReduceProject(124696)) = SolutionSite.aaa(124700)
                                vertices = MenuInfo.ReduceProject(DatabaseProvider.ReduceProject(line), "", CBool(SolutionSite.ReduceProject(124708)), SolutionSite.ReduceProject(124712))
                                last = MenuItemTable.ReduceProject(vertices) - SolutionSite.ReduceProject(124716)
                                Dim vertex As FormSerializer
                                For k = SolutionSite.ReduceProject(124720) To last Step SolutionSite.ReduceProject(124776)
                                    vertex = AssistantEventArgs.ReduceProject(vertices, k)
                                    px = vertex.lockInitialized
                                    vertex = AssistantEventArgs.ReduceProject(vertices, k)
                                    py = vertex.windowCollection
                                    StoreSettings.OrderBookmark(mins, maxs, px, py)
                                    If k = SolutionSite.ReduceProject(124724) Then
                                        mins(SolutionSite.ReduceProject(124728)) = px
                                        maxs(SolutionSite.ReduceProject(124732)) = px
                                        mins(SolutionSite.ReduceProject(124736)) = py
                                        maxs(SolutionSite.ReduceProject(124740)) = py
                                    Else
                                        If px < mins(SolutionSite.ReduceProject(124744)) Then
                                            mins(SolutionSite.ReduceProject(124748)) = px
                                        End If
                                        If py < mins(SolutionSite.ReduceProject(124752)) Then
                                            mins(SolutionSite.ReduceProject(124756)) = py
                                        End If
                                        If px > maxs(SolutionSite.ReduceProject(124760)) Then
                                            maxs(SolutionSite.ReduceProject(124764)) = px
                                        End If
                                        If py > maxs(SolutionSite.ReduceProject(124768)) Then
                                            maxs(SolutionSite.ReduceProject(124772)) = py
                                        End If
                                    End If
                                Next k
                                ' px and py are reused here as the span of each axis divided by a
                                ' constant. Each bound is pushed outward by that amount, and
                                ' marginX and marginY then add a further share of the widened span
                                ' when the bounds are passed to OptionsDictionary.
                                px = (maxs(SolutionSite.ReduceProject(124780)) - mins(SolutionSite.ReduceProject(124784))) / SolutionSite.aaa(124788)
                                py = (maxs(SolutionSite.ReduceProject(124796)) - mins(SolutionSite.ReduceProject(124800))) / SolutionSite.aaa(124804)
                                maxs(SolutionSite.ReduceProject(124812)) = maxs(SolutionSite.ReduceProject(124816)) + px
                                maxs(SolutionSite.ReduceProject(124820)) = maxs(SolutionSite.ReduceProject(124824)) + py
                                mins(SolutionSite.ReduceProject(124828)) = mins(SolutionSite.ReduceProject(124832)) - px
                                mins(SolutionSite.ReduceProject(124836)) = mins(SolutionSite.ReduceProject(124840)) - py
                                marginX = EditorSerializer.ReduceProject(maxs(SolutionSite.ReduceProject(124844)) - mins(SolutionSite.ReduceProject(124848))) / SolutionSite.aaa(124852)
                                marginY = EditorSerializer.ReduceProject(maxs(SolutionSite.ReduceProject(124860)) - mins(SolutionSite.ReduceProject(124864))) / SolutionSite.aaa(124868)
                                OptionsDictionary.ReduceProject(maxs(SolutionSite.ReduceProject(124876)) + marginX, mins(SolutionSite.ReduceProject(124880)) - marginX, maxs(SolutionSite.ReduceProject(124884)) + marginY, mins(SolutionSite.ReduceProject(124888)) - marginY)
                                TreeNodeConverter.ReduceProject(VectorDesigner.ReduceProject(14216), VectorDesigner.ReduceProject(14287), CType(SolutionSite.ReduceProject(124892), System.Windows.Forms.MessageBoxButtons), CType(SolutionSite.ReduceProject(124896), System.Windows.Forms.MessageBoxIcon))
                                Dim promptArgs As Object() = New Object(SolutionSite.ReduceProject(124900) - 1) {}
                                promptArgs(SolutionSite.ReduceProject(124904)) = XmlFileQueue.ReduceProject(VectorDesigner.ReduceProject(14216), MenuInfo.lockInitialized)
                                ' The prompt text is a VectorDesigner string followed by
                                ' MenuInfo.lockInitialized. The result is cast to
                                ' PromptPointResult, and its status, read through
                                ' DeploymentLoader, decides whether a point was given.
                                pointResult = CType(SelectionInfo.ReduceProject(ed, Nothing, VectorDesigner.ReduceProject(14314), promptArgs, Nothing, Nothing, Nothing), Autodesk.AutoCAD.EditorInput.PromptPointResult)
                                If CInt(DeploymentLoader.ReduceProject(pointResult)) = SolutionSite.ReduceProject(124908) Then
                                    pickedPoint = TemplateSet.ReduceProject(pointResult)
                                    clicked = New FormSerializer()
                                    clicked.lockInitialized = XmlFileStream.ReduceProject(pickedPoint)
                                    clicked.windowCollection = ConditionTable.ReduceProject(pickedPoint)
                                    ' The picked point is matched against the site's vertices
                                    ' through Builder.fe. A result other than the tested value
                                    ' ends the loop with that index.
                                    picked = CInt(Builder.fe.ReduceProject(site.ReduceProject(), clicked))
                                    If picked <> SolutionSite.ReduceProject(124912) Then
                                        Exit While
                                    End If
                                    ' On a miss, a message box asks whether to try again. Any
                                    ' answer other than the tested DialogResult leaves picked as
                                    ' the miss value and ends the loop.
                                    answer = TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(14331), XmlFileQueue.ReduceProject(MenuInfo.lockInitialized, VectorDesigner.ReduceProject(14414)))), VectorDesigner.ReduceProject(13914), CType(SolutionSite.ReduceProject(124916), System.Windows.Forms.MessageBoxButtons), CType(SolutionSite.ReduceProject(124920), System.Windows.Forms.MessageBoxIcon))
                                    If CInt(answer) <> SolutionSite.ReduceProject(124924) Then
                                        Exit While
                                    End If
                                Else
                                    ' A prompt that does not return the tested status sets picked
                                    ' to the same SolutionSite result the hit test compares
                                    ' against. A declined retry and a cancelled prompt therefore
                                    ' store the same value.
                                    picked = SolutionSite.ReduceProject(124912)
                                    Exit While
                                End If
                            End While
                            ' The user's choice is stored with the same two code and value pairs
                            ' as the other strategies, GeneralList is rebuilt from it, and
                            ' DirectorySettings.ReduceProject is then called on the polyline.
                            ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(124928))
                            Drive.ReduceProject(values, VectorDesigner.ReduceProject(14185))
                            ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(124932))
                            Drive.ReduceProject(values, picked)
                            FormQueue.WriteXData(DatabaseProvider.ReduceProject(line), codes, values)
                            site.GeneralList = Builder.fe.ReduceProject(site.ReduceProject(), picked)
                            DirectorySettings.ReduceProject(line)
                        End If
                        ' Children are processed by a recursive call with the same mode, and the
                        ' list it returns is assigned back to ChildList.
                        If PluginInvoker.ReduceProject(site.ChildList) > SolutionSite.ReduceProject(124936) Then
                            site.ChildList = ReduceProject(site.ChildList, mode)
                        End If
                    End If
                Else
                    ' A non-polyline, such as a circle, gets the same two entries with a fixed
                    ' value in place of a vertex index, stored against its own id.
                    ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(124940))
                    Drive.ReduceProject(values, VectorDesigner.ReduceProject(14185))
                    ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(124944))
                    Drive.ReduceProject(values, SolutionSite.ReduceProject(124948))
                    FormQueue.WriteXData(DatabaseProvider.ReduceProject(ent), codes, values)
                End If
                ComponentHelper.ReduceProject(trans)
            End Using
        Next i
        Return sites
    End Function

    ''' <summary>
    ''' Builds one FileProvider for each id in a configured collection. Each provider holds the id's
    ''' vertex list in lockInitialized and the id itself in bo. The numbering Sub calls this once,
    ''' and only when renumber is False.
    ''' </summary>
    Friend Function ReduceProject() As List(Of FileProvider)

        Dim i As Long
        Dim list As List(Of FileProvider) = EmulatorCollection.ReduceProject()
        Dim ids As List(Of ObjectId)
        Dim vertices As List(Of FormSerializer)
        Dim provider As FileProvider
        Dim indexArgs As Object() = New Object(SolutionSite.ReduceProject(124956) - 1) {}
        indexArgs(SolutionSite.ReduceProject(124960)) = SolutionSite.ReduceProject(124964)
        ids = ConditionFactory.acv(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing)))
        For i = SolutionSite.ReduceProject(124968) To ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(124972) Step SolutionSite.ReduceProject(124984)
            provider = New FileProvider()
            ' The vertex list is read from the id and then passed with the same id to
            ' PathConverter before it is stored in the provider.
            vertices = MenuInfo.ReduceProject(XmlFile.ReduceProject(ids, CInt(i)), "", CBool(SolutionSite.ReduceProject(124976)), SolutionSite.ReduceProject(124980))
            PathConverter.ReduceProject(vertices, XmlFile.ReduceProject(ids, CInt(i)))
            provider.lockInitialized = vertices
            provider.bo = XmlFile.ReduceProject(ids, CInt(i))
            ImageSettings.ReduceProject(list, provider)
        Next i
        Return list
    End Function

    ''' <summary>
    ''' Numbers the vertices of each site into points, recursing into children with the same
    ''' counters. Each site's label settings come from its stored text. Each vertex either gets a
    ''' new entry with the next plain or prefixed number, or has its existing entry renumbered
    ''' unless az is set. nextNumber and nextPrefixed are ByRef, so numbering continues across sites
    ''' and nesting levels.
    ''' </summary>
    Private Sub ReduceProject(ByRef sites As List(Of WindowSite), _
                              ByRef index As Integer, _
                              ByVal message As String, _
                              ByVal total As Long, _
                              ByRef counter As Long, _
                              ByRef points As List(Of FormSerializer), _
                              ByVal keepNumbers As Boolean, _
                              ByVal renumber As Boolean, _
                              Optional ByRef nextNumber As Long = 0, _
                              Optional ByRef nextPrefixed As Long = 0)

        Dim providers As List(Of FileProvider) = Nothing, matches As List(Of FileProvider) = Nothing
        ' providers is filled only when renumber is False. When renumber is True it stays Nothing,
        ' and that is the value passed when matches is computed.
        If Not renumber Then
            providers = ReduceProject()
        End If
        Dim key As String
        Dim i As Integer, j As Integer, level As Integer
        Dim site As WindowSite = New WindowSite()
        Dim layer As String, description As String
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim isPrefixed As Boolean
        Dim parts As String()
        Dim note As String
        Dim maxNumber As Integer, maxPrefixed As Integer, foundIndex As Integer
        Dim point As FormSerializer
        Dim check As Boolean
        Dim existing As FormSerializer
        Dim related As List(Of FileProvider)
        Dim g As Integer
        Dim provider As FileProvider
        Dim vertex As FormSerializer
        Dim otherIndex As Integer
        Dim other As FormSerializer
        Dim data As Dictionary(Of String, Object), newData As Dictionary(Of String, Object)
        Dim match As FormSerializer
        Dim vertexIndex As Integer
        Dim indexArgs As Object() = New Object(SolutionSite.ReduceProject(125300) - 1) {}
        indexArgs(SolutionSite.ReduceProject(125304)) = SolutionSite.ReduceProject(125308)
        key = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, indexArgs, Nothing))
        ' key is passed to ConditionFactory, and PageToken is called with a flag, before any site
        ' is read.
        ConditionFactory.ReduceProject(key)
        PageToken.ReduceProject(CBool(SolutionSite.ReduceProject(125312)))
        For i = SolutionSite.ReduceProject(125316) To PluginInvoker.ReduceProject(sites) - SolutionSite.ReduceProject(125320) Step SolutionSite.ReduceProject(125664)
            site = LineStream.ReduceProject(sites, i)
            values = SelectionType.ReduceProject()
            codes = ProjectAttribute.ReduceProject()
            ' The site's stored text is split on the separator. The parts give the layer, which is
            ' created here, the level, a description, a note, and the flags that decide whether
            ' labels carry the prefix string.
            FormQueue.ReduceProject(CType(site.lockInitialized, ObjectId), codes, values)
            Dim text As String = NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(125324)))
            Dim separators As String() = New String(SolutionSite.ReduceProject(125328) - 1) {}
            separators(SolutionSite.ReduceProject(125332)) = VectorDesigner.ReduceProject(5803)
            parts = QueueSite.ReduceProject(text, separators, CType(SolutionSite.ReduceProject(125336), StringSplitOptions))
            layer = parts(SolutionSite.ReduceProject(125340))
            AssistantCollection.CreateLayer(layer)
            level = ControlStack.ReduceProject(parts(SolutionSite.ReduceProject(125344)))
            description = parts(SolutionSite.ReduceProject(125348))
            isPrefixed = CBool(SolutionSite.ReduceProject(125352))
            ' isPrefixed is set only when one part matches either of two VectorDesigner strings.
            ' When the split has more parts than the threshold, a further part then sets it
            ' through RegistryAttributeDatabaseLayout.
            If DomainManager.ReduceProject(parts(SolutionSite.ReduceProject(125356)), VectorDesigner.ReduceProject(223), CBool(SolutionSite.ReduceProject(125360))) = SolutionSite.ReduceProject(125364) Or DomainManager.ReduceProject(parts(SolutionSite.ReduceProject(125368)), VectorDesigner.ReduceProject(10519), CBool(SolutionSite.ReduceProject(125372))) = SolutionSite.ReduceProject(125376) Then
                isPrefixed = CBool(SolutionSite.ReduceProject(125380))
                If parts.Length > SolutionSite.ReduceProject(125384) Then
                    isPrefixed = If(RegistryAttributeDatabaseLayout.ReduceProject(parts(SolutionSite.ReduceProject(125388))), 1, 0) = SolutionSite.ReduceProject(125392)
                End If
            End If
            note = parts(SolutionSite.ReduceProject(125396))
            ' With keepNumbers, counters are only moved off their tested start value. Otherwise
            ' each counter is raised to the maximum stored in the site's parts and is never
            ' lowered. Example: nextNumber 4 with a stored 9 becomes 9, while nextNumber 12 with a
            ' stored 9 stays 12.
            If keepNumbers Then
                If nextPrefixed = SolutionSite.ReduceProject(125400) Then
                    nextPrefixed = SolutionSite.ReduceProject(125404)
                End If
                If nextNumber = SolutionSite.ReduceProject(125408) Then
                    nextNumber = SolutionSite.ReduceProject(125412)
                End If
            Else
                maxPrefixed = ProcessDesigner.ReduceProject(parts(SolutionSite.ReduceProject(125416)))
                If nextPrefixed < maxPrefixed Then
                    nextPrefixed = maxPrefixed
                End If
                maxNumber = ProcessDesigner.ReduceProject(parts(SolutionSite.ReduceProject(125420)))
                If nextNumber < maxNumber Then
                    nextNumber = maxNumber
                End If
                If nextNumber = SolutionSite.ReduceProject(125424) Then
                    nextNumber = SolutionSite.ReduceProject(125428)
                End If
                If nextPrefixed = SolutionSite.ReduceProject(125432) Then
                    nextPrefixed = SolutionSite.ReduceProject(125436)
                End If
            End If
            ' matches holds the providers related to this site, and it is looked up only when the
            ' prefixed and renumber test passes. matches is not reset per site, so a site that
            ' skips the lookup keeps the previous site's matches.
            If isPrefixed And If(renumber, 1, 0) = SolutionSite.ReduceProject(125440) Then
                matches = ReduceProject(providers, site)
            End If
            ' For each vertex of the site, progress is updated with counter and counter is
            ' advanced, even when the vertex is later skipped.
            For j = SolutionSite.ReduceProject(125444) To MenuItemTable.ReduceProject(site.ReduceProject()) - SolutionSite.ReduceProject(125448) Step SolutionSite.ReduceProject(125656)
                Builder.acm()
                point = site.GetPoint(j)
                SymbolInvoker.Update(message, SolutionSite.ReduceProject(125452), total, counter)
                If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CBool(SolutionSite.ReduceProject(125456)), CBool(SolutionSite.ReduceProject(125460))) Then
                    Exit Sub
                End If
                counter = counter + SolutionSite.ReduceProject(125464)
                ' foundIndex locates the vertex in points before related providers are handled. It
                ' is looked up again after them, because that step can append entries to points.
                foundIndex = CInt(Builder.fe.OrderBookmark(points, point))
                ' In the prefixed path, check starts True and is turned off when the vertex
                ' already has an entry with az set. Otherwise every vertex of each related
                ' provider is relabelled or added.
                If isPrefixed And If(renumber, 1, 0) = SolutionSite.ReduceProject(125468) Then
                    check = CBool(SolutionSite.ReduceProject(125472))
                    If foundIndex <> SolutionSite.ReduceProject(125476) Then
                        existing = AssistantEventArgs.ReduceProject(points, foundIndex)
                        If existing.az Then
                            check = CBool(SolutionSite.ReduceProject(125480))
                        End If
                    End If
                    If check Then
                        related = ReduceProject(matches, point)
                        For g = SolutionSite.ReduceProject(125484) To SymbolTable.ReduceProject(related) - SolutionSite.ReduceProject(125488) Step SolutionSite.ReduceProject(125552)
                            provider = SymbolAttribute.ReduceProject(related, g)
                            ' vertexIndex is a local, so the ByRef index parameter of this Sub
                            ' is left as the caller passed it.
                            For vertexIndex = SolutionSite.ReduceProject(125492) To MenuItemTable.ReduceProject(provider.lockInitialized) - SolutionSite.ReduceProject(125496) Step SolutionSite.ReduceProject(125548)
                                vertex = AssistantEventArgs.ReduceProject(provider.lockInitialized, vertexIndex)
                                otherIndex = CInt(Builder.fe.OrderBookmark(points, vertex))
                                If otherIndex <> SolutionSite.ReduceProject(125500) Then
                                    other = AssistantEventArgs.ReduceProject(points, otherIndex)
                                    ' An entry with az set is passed over untouched, so a label
                                    ' marked this way is not changed by this Sub.
                                    If other.az Then
                                        Continue For
                                    End If
                                    ' Existing entries take either the prefix string with
                                    ' nextPrefixed or plain nextNumber, depending on Builder.fe's
                                    ' test of their current au. Only the counter that was used
                                    ' advances. Both flags are reset and the entry is stored back.
                                    If Builder.fe.ReduceProject(other.au) = SolutionSite.aaa(125504) Then
                                        other.au = NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(7756), ProcessEventArgs.ReduceProject(nextPrefixed))
                                        nextPrefixed = nextPrefixed + SolutionSite.ReduceProject(125512)
                                    Else
                                        other.au = ProcessEventArgs.ReduceProject(nextNumber)
                                        nextNumber = nextNumber + SolutionSite.ReduceProject(125516)
                                    End If
                                    other.ay = CBool(SolutionSite.ReduceProject(125520))
                                    other.az = CBool(SolutionSite.ReduceProject(125524))
                                    QueueSerializer.ReduceProject(points, otherIndex, other)
                                Else
                                    ' A vertex not yet in points is appended with nextNumber and a
                                    ' fresh dictionary holding the layer, a fixed level value, the
                                    ' description and the note. Its aq is also set from a fixed
                                    ' level.
                                    data = EditorInvoker.ReduceProject()
                                    vertex.au = ProcessEventArgs.ReduceProject(nextNumber)
                                    vertex.aq = ControlStack.ReduceProject(FileType.ReduceProject(SolutionSite.ReduceProject(125528)))
                                    FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13795), VectorDesigner.ReduceProject(10519))
                                    vertex.ay = CBool(SolutionSite.ReduceProject(125532))
                                    vertex.az = CBool(SolutionSite.ReduceProject(125536))
                                    FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13734), layer)
                                    FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13753), SolutionSite.ReduceProject(125540))
                                    FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13772), description)
                                    FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13804), note)
                                    vertex.ax = data
                                    QueueContext.ReduceProject(points, vertex)
                                    nextNumber = nextNumber + SolutionSite.ReduceProject(125544)
                                End If
                            Next vertexIndex
                        Next g
                    End If
                End If
                foundIndex = CInt(Builder.fe.OrderBookmark(points, point))
                If foundIndex = SolutionSite.ReduceProject(125556) Then
                    newData = EditorInvoker.ReduceProject()
                    ' For a new prefixed label, if NodeInfo reports nextPrefixed as already
                    ' present, the shifting Sub first moves the existing prefixed labels on this
                    ' level. The point then takes the prefix string followed by nextPrefixed.
                    If isPrefixed Then
                        If NodeInfo.ReduceProject(points, nextPrefixed) Then
                            ReduceProject(points, level, nextPrefixed)
                        End If
                        point.au = NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(7756), ProcessEventArgs.ReduceProject(nextPrefixed))
                        nextPrefixed = nextPrefixed + SolutionSite.ReduceProject(125560)
                        FunctionLoader.ReduceProject(newData, VectorDesigner.ReduceProject(13795), VectorDesigner.ReduceProject(223))
                    Else
                        ' For a new plain label, either the level test holds and existing labels
                        ' may be shifted past nextNumber, or, when renumber is set and level is
                        ' one of two values, nextNumber is taken afresh from
                        ' ReduceProject(points). And binds tighter than Or here, so the level
                        ' tests pair up before the renumber test.
                        If If(renumber, 1, 0) = SolutionSite.ReduceProject(125564) Or If(level = SolutionSite.ReduceProject(125568), 1, 0) = SolutionSite.ReduceProject(125572) And If(level = SolutionSite.ReduceProject(125576), 1, 0) = SolutionSite.ReduceProject(125580) Then
                            If Not keepNumbers Then
                                If NodeInfo.ReduceProject(points, nextNumber, level) Then
                                    OrderBookmark(points, nextNumber, level)
                                End If
                            End If
                        ElseIf renumber And (level = SolutionSite.ReduceProject(125584) Or level = SolutionSite.ReduceProject(125588)) Then
                            nextNumber = ReduceProject(points)
                        End If
                        point.au = ProcessEventArgs.ReduceProject(nextNumber)
                        point.aq = ControlStack.ReduceProject(FileType.ReduceProject(level))
                        nextNumber = nextNumber + SolutionSite.ReduceProject(125592)
                        FunctionLoader.ReduceProject(newData, VectorDesigner.ReduceProject(13795), VectorDesigner.ReduceProject(10519))
                    End If
                    point.ay = CBool(SolutionSite.ReduceProject(125596))
                    point.az = CBool(SolutionSite.ReduceProject(125600))
                    FunctionLoader.ReduceProject(newData, VectorDesigner.ReduceProject(13734), layer)
                    FunctionLoader.ReduceProject(newData, VectorDesigner.ReduceProject(13753), level)
                    FunctionLoader.ReduceProject(newData, VectorDesigner.ReduceProject(13772), description)
                    FunctionLoader.ReduceProject(newData, VectorDesigner.ReduceProject(13804), note)
                    ' A new point stores the layer, its own level, the description and the note,
                    ' and is appended through QueueContext after its number has been assigned.
                    point.ax = newData
                    QueueContext.ReduceProject(points, point)
                Else
                    match = AssistantEventArgs.ReduceProject(points, foundIndex)
                    ' An existing entry with az set skips the rest of this vertex through Continue
                    ' For. counter has already been advanced for it.
                    If match.az Then
                        Continue For
                    End If
                    ' An existing entry is renumbered as prefixed when NodeInfo.abh's reading of
                    ' its label matches a constant, shifting other labels first if nextPrefixed is
                    ' taken. Otherwise it takes plain nextNumber under the same level rule as new
                    ' points. If neither applies, the entry keeps its label.
                    If NodeInfo.abh(match.au) = SolutionSite.aaa(125604) Then
                        If NodeInfo.ReduceProject(points, nextPrefixed) Then
                            ReduceProject(points, level, nextPrefixed)
                        End If
                        match.au = NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(7756), ProcessEventArgs.ReduceProject(nextPrefixed))
                        nextPrefixed = nextPrefixed + SolutionSite.ReduceProject(125612)
                        match.az = CBool(SolutionSite.ReduceProject(125616))
                        match.ay = CBool(SolutionSite.ReduceProject(125620))
                        QueueSerializer.ReduceProject(points, foundIndex, match)
                    ElseIf If(renumber, 1, 0) = SolutionSite.ReduceProject(125624) Or If(level = SolutionSite.ReduceProject(125628), 1, 0) = SolutionSite.ReduceProject(125632) And If(level = SolutionSite.ReduceProject(125636), 1, 0) = SolutionSite.ReduceProject(125640) Then
                        If Not keepNumbers Then
                            If NodeInfo.ReduceProject(points, nextNumber, level) Then
                                OrderBookmark(points, nextNumber, level)
                            End If
                        End If
                        match.au = ProcessEventArgs.ReduceProject(nextNumber)
                        nextNumber = nextNumber + SolutionSite.ReduceProject(125644)
                        match.ay = CBool(SolutionSite.ReduceProject(125648))
                        match.az = CBool(SolutionSite.ReduceProject(125652))
                        QueueSerializer.ReduceProject(points, foundIndex, match)
                    End If
                End If
            Next j
            ' Children get the same counters, message and points. The list is copied into a local
            ' because sites is ByRef, and writing children back to ChildList keeps a list that the
            ' call may have replaced. A cancel inside the child call returns only to this loop,
            ' which meets the same test again at its next vertex.
            If PluginInvoker.ReduceProject(site.ChildList) > SolutionSite.ReduceProject(125660) Then
                Dim parent As WindowSite = site
                Dim children As List(Of WindowSite) = parent.ChildList
                ReduceProject(children, index, message, total, counter, points, keepNumbers, renumber, nextNumber, nextPrefixed)
                parent.ChildList = children
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Shifts the prefixed labels on one level. Each entry whose au passes Builder.fe's check,
    ''' whose aq equals level and whose number from Builder.fe.aaq lies on the tested side of limit
    ''' is rebuilt as the prefix string followed by that number plus an offset. ay is then set and
    ''' the entry is written back. Entries with az set, and an empty list, are left alone.
    ''' </summary>
    Friend Sub ReduceProject(ByRef points As List(Of FormSerializer), ByVal level As Integer, ByVal limit As Long)

        Dim point As FormSerializer = New FormSerializer()
        If MenuItemTable.ReduceProject(points) <> SolutionSite.ReduceProject(126096) Then
            For i As Integer = SolutionSite.ReduceProject(126100) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(126104) Step SolutionSite.ReduceProject(126128)
                point = AssistantEventArgs.ReduceProject(points, i)
                If point.az Then
                    Continue For
                End If
                If Builder.fe.ReduceProject(point.au) = SolutionSite.aaa(126108) And point.aq = level And If(Builder.fe.aaq(point.au) < limit, 1, 0) = SolutionSite.ReduceProject(126116) Then
                    point.au = NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(7756), FileType.ReduceProject(Builder.fe.aaq(point.au) + SolutionSite.ReduceProject(126120)))
                    point.ay = CBool(SolutionSite.ReduceProject(126124))
                    QueueSerializer.ReduceProject(points, i, point)
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Shifts plain labels in the same way, but the new label is just the number plus an offset,
    ''' with no prefix string. An entry qualifies when its aq equals level, or when level and aq
    ''' form one of two fixed pairs, and also its number is on the tested side of limit and
    ''' NodeInfo.abh's reading of its label matches the constant.
    ''' </summary>
    Friend Sub OrderBookmark(ByRef points As List(Of FormSerializer), ByVal limit As Long, ByVal level As Integer)

        If MenuItemTable.ReduceProject(points) <> SolutionSite.ReduceProject(126132) Then
            Dim point As FormSerializer
            For i As Integer = SolutionSite.ReduceProject(126136) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(126140) Step SolutionSite.ReduceProject(126184)
                point = AssistantEventArgs.ReduceProject(points, i)
                If point.az Then
                    Continue For
                End If
                If (point.aq = level Or level = SolutionSite.ReduceProject(126144) And point.aq = SolutionSite.ReduceProject(126148) Or level = SolutionSite.ReduceProject(126152) And point.aq = SolutionSite.ReduceProject(126156)) _
                        And If(Builder.fe.aaq(point.au) < limit, 1, 0) = SolutionSite.ReduceProject(126160) _
                        And If(NodeInfo.abh(point.au) = SolutionSite.aaa(126164), 1, 0) = SolutionSite.ReduceProject(126172) Then
                    point.au = FileType.ReduceProject(Builder.fe.aaq(point.au) + SolutionSite.ReduceProject(126176))
                    point.ay = CBool(SolutionSite.ReduceProject(126180))
                    QueueSerializer.ReduceProject(points, i, point)
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Writes point.au into the block attribute whose tag matches the configured tag. If the
    ''' id does not open as a block reference or EditorService's check holds, no attribute
    ''' changes, yet point.ay is still set.
    ''' </summary>
    Friend Sub ReduceProject(ByRef point As FormSerializer)

        Dim db As Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Using trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
            ' TryCast yields Nothing when point.ar opens as something other than a BlockReference,
            ' and then only the ay assignment below happens.
            Dim block As BlockReference = TryCast(ReferenceSerializer.ReduceProject(trans, CType(point.ar, ObjectId), CType(SolutionSite.ReduceProject(126188), OpenMode), CBool(SolutionSite.ReduceProject(126192))), BlockReference)
            If block IsNot Nothing Then
                If Not EditorService.ReduceProject(block) Then
                    Dim attributes As AttributeCollection = ViewScope.ReduceProject(block)
                    ' Every attribute whose tag, read through ToolboxQueue, matches the configured
                    ' string takes point.au. The loop does not stop at the first match.
                    For Each attributeId As ObjectId In attributes
                        Dim attRef As AttributeReference = CType(MethodHelper.ReduceProject(trans, attributeId, CType(SolutionSite.ReduceProject(126196), OpenMode)), AttributeReference)
                        If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attRef), VectorDesigner.ReduceProject(18512), CBool(SolutionSite.ReduceProject(126200))) = SolutionSite.ReduceProject(126204) Then
                            BuilderProvider.ReduceProject(attRef, point.au)
                        End If
                    Next attributeId
                End If
            End If
            ComponentHelper.ReduceProject(trans)
        End Using
        ' Because point is ByRef, this flag reaches the caller's variable, which the numbering
        ' loop then stores back into points.
        point.ay = CBool(SolutionSite.ReduceProject(126208))
    End Sub

    ''' <summary>
    ''' Computes values for each site and writes them into its data. With useTotals, group totals
    ''' from ServerDictionary are kept for every site. Otherwise each site's own figures serve as
    ''' its totals. mode decides whether the entity is measured, whether a text attribute gets the
    ''' total, and whether five slots of the data are overwritten before WriteXData.
    ''' </summary>
    Private Sub ReduceProject(ByRef sites As List(Of WindowSite), _
                              ByVal mode As Long, _
                              ByVal useTotals As Boolean)

        Dim total As Double, totalSecond As Double, value As Double
        ' chosen is a one-element array holding the current site, so the measuring calls that take
        ' an array or list receive just this site.
        Dim chosen As WindowSite() = New WindowSite(SolutionSite.ReduceProject(126648) - 1) {}
        chosen(SolutionSite.ReduceProject(126652)) = New WindowSite()
        If useTotals Then
            total = ServerDictionary.ReduceProject(sites)
            totalSecond = ServerDictionary.OrderBookmark(sites)
        End If
        Dim second As Double
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        Dim db As Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim i As Integer
        Dim site As WindowSite
        Dim ent As Entity
        Dim shape As Object
        Dim line As Polyline
        Dim attributeValues As List(Of Object)
        ' Fresh codes and values are read for each site, and value and second are reset from
        ' constants. When mode skips measuring, those reset values are what get rounded and
        ' written.
        For i = SolutionSite.ReduceProject(126656) To PluginInvoker.ReduceProject(sites) - SolutionSite.ReduceProject(126660) Step SolutionSite.ReduceProject(126864)
            codes = ProjectAttribute.ReduceProject()
            values = SelectionType.ReduceProject()
            site = LineStream.ReduceProject(sites, i)
            FormQueue.ReduceProject(CType(site.lockInitialized, ObjectId), codes, values)
            value = SolutionSite.aaa(126664)
            second = SolutionSite.aaa(126672)
            doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
            db = DeviceCollection.ReduceProject(doc)
            Using trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
                If mode = SolutionSite.ReduceProject(126680) Then
                    chosen(SolutionSite.ReduceProject(126684)) = LineStream.ReduceProject(sites, i)
                    ent = CType(MethodHelper.ReduceProject(trans, CType(chosen(SolutionSite.ReduceProject(126688)).lockInitialized, ObjectId), CType(SolutionSite.ReduceProject(126692), OpenMode)), Entity)
                    ' For a circle, value comes from one property read through SelectionInfo. When
                    ' OptionsDictionary.ai and aj both equal constants, two more properties are
                    ' read and written back through GroupFactory if their copy-back flag is set,
                    ' and second comes from StubFactory applied to both results. Otherwise second
                    ' comes from a single property.
                    If TypeOf ent Is Circle Then
                        shape = ent
                        value = IconSite.ReduceProject(SelectionInfo.ReduceProject(shape, Nothing, VectorDesigner.ReduceProject(14459), New Object(SolutionSite.ReduceProject(126696) - 1) {}, Nothing, Nothing, Nothing))
                        If OptionsDictionary.ai = SolutionSite.aaa(126700) And OptionsDictionary.aj = SolutionSite.aaa(126708) Then
                            Dim firstArgs As Object() = New Object(SolutionSite.ReduceProject(126716) - 1) {}
                            firstArgs(SolutionSite.ReduceProject(126720)) = CommandTable.ReduceProject(SelectionInfo.ReduceProject(shape, Nothing, VectorDesigner.ReduceProject(14513), New Object(SolutionSite.ReduceProject(126724) - 1) {}, Nothing, Nothing, Nothing))
                            Dim firstCopyBack As Boolean() = New Boolean(SolutionSite.ReduceProject(126728) - 1) {}
                            firstCopyBack(SolutionSite.ReduceProject(126732)) = CBool(SolutionSite.ReduceProject(126736))
                            Dim firstResult As Object = SelectionInfo.ReduceProject(shape, Nothing, VectorDesigner.ReduceProject(14468), firstArgs, Nothing, Nothing, firstCopyBack)
                            If firstCopyBack(SolutionSite.ReduceProject(126740)) Then
                                Dim firstSetArgs As Object() = New Object(SolutionSite.ReduceProject(126744) - 1) {}
                                firstSetArgs(SolutionSite.ReduceProject(126748)) = CommandTable.ReduceProject(firstArgs(SolutionSite.ReduceProject(126752)))
                                GroupFactory.ReduceProject(shape, Nothing, VectorDesigner.ReduceProject(14513), firstSetArgs, Nothing, Nothing, CBool(SolutionSite.ReduceProject(126756)), CBool(SolutionSite.ReduceProject(126760)))
                            End If
                            Dim secondArgs As Object() = New Object(SolutionSite.ReduceProject(126764) - 1) {}
                            secondArgs(SolutionSite.ReduceProject(126768)) = CommandTable.ReduceProject(SelectionInfo.ReduceProject(shape, Nothing, VectorDesigner.ReduceProject(14530), New Object(SolutionSite.ReduceProject(126772) - 1) {}, Nothing, Nothing, Nothing))
                            Dim secondCopyBack As Boolean() = New Boolean(SolutionSite.ReduceProject(126776) - 1) {}
                            secondCopyBack(SolutionSite.ReduceProject(126780)) = CBool(SolutionSite.ReduceProject(126784))
                            Dim secondResult As Object = SelectionInfo.ReduceProject(shape, Nothing, VectorDesigner.ReduceProject(14468), secondArgs, Nothing, Nothing, secondCopyBack)
                            If secondCopyBack(SolutionSite.ReduceProject(126788)) Then
                                Dim secondSetArgs As Object() = New Object(SolutionSite.ReduceProject(126792) - 1) {}
                                secondSetArgs(SolutionSite.ReduceProject(126796)) = CommandTable.ReduceProject(secondArgs(SolutionSite.ReduceProject(126800)))
                                GroupFactory.ReduceProject(shape, Nothing, VectorDesigner.ReduceProject(14530), secondSetArgs, Nothing, Nothing, CBool(SolutionSite.ReduceProject(126804)), CBool(SolutionSite.ReduceProject(126808)))
                            End If
                            second = IconSite.ReduceProject(StubFactory.ReduceProject(firstResult, secondResult))
                        Else
                            second = IconSite.ReduceProject(SelectionInfo.ReduceProject(shape, Nothing, VectorDesigner.ReduceProject(14551), New Object(SolutionSite.ReduceProject(126812) - 1) {}, Nothing, Nothing, Nothing))
                        End If
                    ElseIf TypeOf ent Is Polyline Then
                        line = CType(ent, Polyline)
                        ' For a polyline, value is measured only when LineDictionary is true and
                        ' otherwise keeps its reset value. second is always taken from
                        ' ServerDictionary over chosen.
                        If LineDictionary.ReduceProject(line) Then
                            value = Builder.fe.ReduceProject(chosen)
                        End If
                        second = ServerDictionary.OrderBookmark(chosen.ToList())
                    End If
                    ' Without useTotals, the totals are this site's own figures, so total equals
                    ' value and totalSecond equals second.
                    If Not useTotals Then
                        total = value
                        totalSecond = second
                    End If
                End If
                ComponentHelper.ReduceProject(trans)
            End Using
            ' value is passed through ConditionStack with a constant when totals are shared, and
            ' through NodeList otherwise. total always goes through NodeList, and second and
            ' totalSecond through ConditionStack.
            If useTotals Then
                value = ConditionStack.ReduceProject(value, SolutionSite.ReduceProject(126816))
                total = NodeList.ReduceProject(total)
            Else
                value = NodeList.ReduceProject(value)
                total = NodeList.ReduceProject(total)
            End If
            second = ConditionStack.ReduceProject(second, SolutionSite.ReduceProject(126820))
            totalSecond = ConditionStack.ReduceProject(totalSecond, SolutionSite.ReduceProject(126824))
            ' In one mode, when the site has more attribute values than the threshold, one of them
            ' is set to total as text through SelectionProvider and the list is written back
            ' through TextFileQueue.lockInitialized.
            If mode = SolutionSite.ReduceProject(126828) Then
                attributeValues = TextFileQueue.lockInitialized.acp(CType(site.lockInitialized, ObjectId))
                If AspectStack.ReduceProject(attributeValues) > SolutionSite.ReduceProject(126832) Then
                    ResourceLoader.ReduceProject(attributeValues, SolutionSite.ReduceProject(126836), SelectionProvider.ReduceProject(total))
                    TextFileQueue.lockInitialized.ReduceProject(CType(site.lockInitialized, ObjectId), attributeValues)
                End If
            End If
            ' In another mode, five slots of values are overwritten, two with value and the rest
            ' with second, totalSecond and total. WriteXData then runs for every site, whatever
            ' the mode.
            If mode = SolutionSite.ReduceProject(126840) Then
                ResourceLoader.ReduceProject(values, SolutionSite.ReduceProject(126844), value)
                ResourceLoader.ReduceProject(values, SolutionSite.ReduceProject(126848), value)
                ResourceLoader.ReduceProject(values, SolutionSite.ReduceProject(126852), second)
                ResourceLoader.ReduceProject(values, SolutionSite.ReduceProject(126856), totalSecond)
                ResourceLoader.ReduceProject(values, SolutionSite.ReduceProject(126860), total)
            End If
            FormQueue.WriteXData(CType(site.lockInitialized, ObjectId), codes, values)
        Next i
    End Sub

    ''' <summary>
    ''' Rebuilds text that splits on a VectorDesigner separator, and only for four piece counts.
    ''' Each piece but the last goes through ProjectStack with a count and a character from ChrW,
    ''' and the last goes through UnregisterProject. The pieces are then joined again with the
    ''' separator, in some cases after a leading fixed string. Any other piece count returns an
    ''' empty string.
    ''' </summary>
    Friend Function OrderBookmark(ByVal text As String) As String

        Dim parts As String() = FunctionSettings.ReduceProject(text, TextFileAttribute.ReduceProject(VectorDesigner.ReduceProject(8408)), CType(SolutionSite.ReduceProject(127120), StringSplitOptions))
        ' For the smallest handled count, the single reshaped piece is returned after a fixed
        ' string, with no separator.
        If parts.Length = SolutionSite.ReduceProject(127124) Then
            parts(SolutionSite.ReduceProject(127128)) = UnregisterProject(parts(SolutionSite.ReduceProject(127132)))
            Return NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(36444), parts(SolutionSite.ReduceProject(127136)))
        End If
        If parts.Length = SolutionSite.ReduceProject(127140) Then
            parts(SolutionSite.ReduceProject(127144)) = ProjectStack.ReduceProject(parts(SolutionSite.ReduceProject(127148)), SolutionSite.ReduceProject(127152), ChrW(SolutionSite.ReduceProject(127156)))
            parts(SolutionSite.ReduceProject(127160)) = UnregisterProject(parts(SolutionSite.ReduceProject(127164)))
            Return AddinHelper.ReduceProject(VectorDesigner.ReduceProject(36473), parts(SolutionSite.ReduceProject(127168)), VectorDesigner.ReduceProject(8408), parts(SolutionSite.ReduceProject(127172)))
        End If
        Dim pieces As String()
        If parts.Length = SolutionSite.ReduceProject(127176) Then
            parts(SolutionSite.ReduceProject(127180)) = ProjectStack.ReduceProject(parts(SolutionSite.ReduceProject(127184)), SolutionSite.ReduceProject(127188), ChrW(SolutionSite.ReduceProject(127192)))
            parts(SolutionSite.ReduceProject(127196)) = ProjectStack.ReduceProject(parts(SolutionSite.ReduceProject(127200)), SolutionSite.ReduceProject(127204), ChrW(SolutionSite.ReduceProject(127208)))
            parts(SolutionSite.ReduceProject(127212)) = UnregisterProject(parts(SolutionSite.ReduceProject(127216)))
            pieces = New String(SolutionSite.ReduceProject(127220) - 1) {}
            pieces(SolutionSite.ReduceProject(127224)) = VectorDesigner.ReduceProject(36486)
            pieces(SolutionSite.ReduceProject(127228)) = parts(SolutionSite.ReduceProject(127232))
            pieces(SolutionSite.ReduceProject(127236)) = VectorDesigner.ReduceProject(8408)
            pieces(SolutionSite.ReduceProject(127240)) = parts(SolutionSite.ReduceProject(127244))
            pieces(SolutionSite.ReduceProject(127248)) = VectorDesigner.ReduceProject(8408)
            pieces(SolutionSite.ReduceProject(127252)) = parts(SolutionSite.ReduceProject(127256))
            Return ClientLayout.ReduceProject(pieces)
        End If
        ' For the largest handled count, four pieces are joined with the separator and no leading
        ' string.
        If parts.Length = SolutionSite.ReduceProject(127260) Then
            parts(SolutionSite.ReduceProject(127264)) = ProjectStack.ReduceProject(parts(SolutionSite.ReduceProject(127268)), SolutionSite.ReduceProject(127272), ChrW(SolutionSite.ReduceProject(127276)))
            parts(SolutionSite.ReduceProject(127280)) = ProjectStack.ReduceProject(parts(SolutionSite.ReduceProject(127284)), SolutionSite.ReduceProject(127288), ChrW(SolutionSite.ReduceProject(127292)))
            parts(SolutionSite.ReduceProject(127296)) = ProjectStack.ReduceProject(parts(SolutionSite.ReduceProject(127300)), SolutionSite.ReduceProject(127304), ChrW(SolutionSite.ReduceProject(127308)))
            parts(SolutionSite.ReduceProject(127312)) = UnregisterProject(parts(SolutionSite.ReduceProject(127316)))
            pieces = New String(SolutionSite.ReduceProject(127320) - 1) {}
            pieces(SolutionSite.ReduceProject(127324)) = parts(SolutionSite.ReduceProject(127328))
            pieces(SolutionSite.ReduceProject(127332)) = VectorDesigner.ReduceProject(8408)
            pieces(SolutionSite.ReduceProject(127336)) = parts(SolutionSite.ReduceProject(127340))
            pieces(SolutionSite.ReduceProject(127344)) = VectorDesigner.ReduceProject(8408)
            pieces(SolutionSite.ReduceProject(127348)) = parts(SolutionSite.ReduceProject(127352))
            pieces(SolutionSite.ReduceProject(127356)) = VectorDesigner.ReduceProject(8408)
            pieces(SolutionSite.ReduceProject(127360)) = parts(SolutionSite.ReduceProject(127364))
            Return ClientLayout.ReduceProject(pieces)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Rebuilds one piece around up to three marker strings that RegistryDesigner locates. A
    ''' position other than the tested value counts as found. Each part cut at a marker goes through
    ''' ProjectStack with a count and a character, and the parts are joined with a VectorDesigner
    ''' string. When a marker is missing, a fixed suffix is added in place of the missing part.
    ''' </summary>
    Private Function UnregisterProject(ByVal text As String) As String

        Dim position As Integer
        Dim result As String = ""
        position = RegistryDesigner.ReduceProject(text, VectorDesigner.ReduceProject(10531))
        ' When the first marker is found, the text before it is kept, and the remainder is
        ' searched for the second marker and then the third. The rest after the third is appended.
        ' If the third is absent, a fixed string is appended instead.
        If position <> SolutionSite.ReduceProject(127368) Then
            result = NodeSerializer.ReduceProject(result, ProjectStack.ReduceProject(ViewSite.ReduceProject(text, SolutionSite.ReduceProject(127372), position), SolutionSite.ReduceProject(127376), ChrW(SolutionSite.ReduceProject(127380))))
            text = ViewSite.ReduceProject(text, position + SolutionSite.ReduceProject(127384), TemplateStack.ReduceProject(text) - position - SolutionSite.ReduceProject(127388))
            position = RegistryDesigner.ReduceProject(text, VectorDesigner.ReduceProject(13890))
            If position <> SolutionSite.ReduceProject(127392) Then
                result = AssemblyAttribute.ReduceProject(result, VectorDesigner.ReduceProject(7753), ProjectStack.ReduceProject(ViewSite.ReduceProject(text, SolutionSite.ReduceProject(127396), position), SolutionSite.ReduceProject(127400), ChrW(SolutionSite.ReduceProject(127404))))
                text = ViewSite.ReduceProject(text, position + SolutionSite.ReduceProject(127408), TemplateStack.ReduceProject(text) - position - SolutionSite.ReduceProject(127412))
            End If
            position = RegistryDesigner.ReduceProject(text, VectorDesigner.ReduceProject(7753))
            If position <> SolutionSite.ReduceProject(127416) Then
                result = AssemblyAttribute.ReduceProject(result, VectorDesigner.ReduceProject(7753), ProjectStack.ReduceProject(ViewSite.ReduceProject(text, position + SolutionSite.ReduceProject(127420), TemplateStack.ReduceProject(text) - position - SolutionSite.ReduceProject(127424)), SolutionSite.ReduceProject(127428), ChrW(SolutionSite.ReduceProject(127432))))
                text = ViewSite.ReduceProject(text, position + SolutionSite.ReduceProject(127436), TemplateStack.ReduceProject(text) - position - SolutionSite.ReduceProject(127440))
            Else
                result = NodeSerializer.ReduceProject(result, VectorDesigner.ReduceProject(36493))
            End If
        Else
            ' Without the first marker, the text before the third marker is kept, a fixed string
            ' is inserted, and the rest after that marker follows. If neither marker is present,
            ' the whole text is reshaped and a different fixed string is appended.
            position = RegistryDesigner.ReduceProject(text, VectorDesigner.ReduceProject(7753))
            If position <> SolutionSite.ReduceProject(127444) Then
                result = NodeSerializer.ReduceProject(result, ProjectStack.ReduceProject(ViewSite.ReduceProject(text, SolutionSite.ReduceProject(127448), position), SolutionSite.ReduceProject(127452), ChrW(SolutionSite.ReduceProject(127456))))
                result = NodeSerializer.ReduceProject(result, VectorDesigner.ReduceProject(36493))
                result = AssemblyAttribute.ReduceProject(result, VectorDesigner.ReduceProject(7753), ProjectStack.ReduceProject(ViewSite.ReduceProject(text, position + SolutionSite.ReduceProject(127460), TemplateStack.ReduceProject(text) - position - SolutionSite.ReduceProject(127464)), SolutionSite.ReduceProject(127468), ChrW(SolutionSite.ReduceProject(127472))))
                text = ViewSite.ReduceProject(text, position + SolutionSite.ReduceProject(127476), TemplateStack.ReduceProject(text) - position - SolutionSite.ReduceProject(127480))
            Else
                result = ProjectStack.ReduceProject(text, SolutionSite.ReduceProject(127484), ChrW(SolutionSite.ReduceProject(127488)))
                result = NodeSerializer.ReduceProject(result, VectorDesigner.ReduceProject(36510))
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the leading run of text. The scan stops at the first character that neither matches
    ''' the separator string nor passes BookmarkInfoDatabaseLayout's test on its EditorLayout value,
    ''' and that character is not included. The bounds come from SolutionSite and
    ''' PartitionResolver's value for the text.
    ''' </summary>
    Friend Function CloneMemory(ByVal text As String) As String

        Dim result As String = ""
        Dim character As String = ""
        For i As Integer = SolutionSite.ReduceProject(127732) To PartitionResolver.ReduceProject(text) Step SolutionSite.ReduceProject(127748)
            character = TextFileSerializer.ReduceProject(text, i, SolutionSite.ReduceProject(127736))
            If Not (DomainManager.ReduceProject(character, VectorDesigner.ReduceProject(8408), CBool(SolutionSite.ReduceProject(127740))) = SolutionSite.ReduceProject(127744) Or BookmarkInfoDatabaseLayout.ReduceProject(EditorLayout.ReduceProject(character))) Then
                Exit For
            End If
            result = NodeSerializer.ReduceProject(result, character)
        Next i
        Return result
    End Function

End Module
