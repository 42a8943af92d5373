' Builds an AutoCAD Table from a two-dimensional string array and places it in the drawing. It
' also runs filtered on-screen selections that pass each picked object's ObjectId along with a
' caller-supplied list, turns the current view into a WPF Rect, and provides a DrawJig that
' reshapes and draws a polyline as the cursor moves. The table routine fills the Table in memory
' first, then opens the block table and a block table record inside one transaction and places the
' table there. Every selection routine builds a TypedValue array, wraps it in a SelectionFilter
' and prompts the document's Editor; two of them loop on failure, showing a dialog and prompting
' again. MemoryQueue keeps its point list and its own Polyline across calls: Sampler records the
' cursor point, WorldDraw rebuilds the curve from it, and ReduceProject starts the drag that
' drives both.
Option Strict On
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD

Imports System.Windows.Forms
Imports System.Windows
Imports System.Collections.Generic

Module MenuItemList

    ''' <summary>
    ''' Fills a new Table from data and adds it to the drawing. pocet, derived from data, sets both
    ''' the table's size and the number of entry passes. height feeds one table setting and every
    ''' cell in the styling pass, title and label go into header cells, and factor goes to a final
    ''' scaling call.
    ''' </summary>
    Friend Sub ReduceProject(ByVal data As String(,), ByVal position As Point3d, ByVal height As Double, ByVal title As String, ByVal label As String, ByVal factor As Double)
        Dim acTable As Table = GroupSet.ReduceProject()
        Dim acDoc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim acCurDb As Database = DeviceCollection.ReduceProject(acDoc)
        ' The table is configured from acCurDb before any cell is filled, so it takes a setting
        ' from the database it will later be added to.
        DirectoryContext.ReduceProject(acTable, PageCollection.ReduceProject(acCurDb))
        ' pocet comes from data and a fixed argument; every later bound that grows with the data
        ' (table size, entry loop, styling loop) uses this one value.
        Dim pocet As Int32 = ReferenceConverter.ReduceProject(data, SolutionSite.ReduceProject(0))

        QueueCollection.ReduceProject(acTable, position)
        ' The size passed here is a fixed base plus pocet, so each unit of pocet adds one unit to
        ' this dimension; the entry loop writes at a fixed offset plus etapa_usek and relies on
        ' that room.
        AspectStream.ReduceProject(acTable, SolutionSite.ReduceProject(4) + pocet, SolutionSite.ReduceProject(8))

        MethodDesigner.ReduceProject(acTable, CBool(SolutionSite.ReduceProject(12)))
        'nastavi d1
        OptionsToken.ReduceProject(MethodToken.ReduceProject(FormSite.ReduceProject(acTable), SolutionSite.ReduceProject(16)), height * SolutionSite.aaa(20))
        'nastavi D2
        OptionsToken.ReduceProject(MethodToken.ReduceProject(FormSite.ReduceProject(acTable), SolutionSite.ReduceProject(28)), DriveSite.ReduceProject(MethodToken.ReduceProject(FormSite.ReduceProject(acTable), SolutionSite.ReduceProject(32))) / SolutionSite.aaa(36))
        'nastavi D3
        OptionsToken.ReduceProject(MethodToken.ReduceProject(FormSite.ReduceProject(acTable), SolutionSite.ReduceProject(44)), DriveSite.ReduceProject(MethodToken.ReduceProject(FormSite.ReduceProject(acTable), SolutionSite.ReduceProject(48))))

        Dim cellRange As CellRange
        ' Four fixed cell ranges are built and each is passed to EmulatorScope in turn; none
        ' depends on pocet, so only the fixed header area is affected, whatever the size of data.
        cellRange = SolutionSet.ReduceProject(acTable, SolutionSite.ReduceProject(52), SolutionSite.ReduceProject(56), SolutionSite.ReduceProject(60), SolutionSite.ReduceProject(64))
        'ST
        EmulatorScope.ReduceProject(acTable, cellRange)
        cellRange = SolutionSet.ReduceProject(acTable, SolutionSite.ReduceProject(68), SolutionSite.ReduceProject(72), SolutionSite.ReduceProject(76), SolutionSite.ReduceProject(80))
        'FR
        EmulatorScope.ReduceProject(acTable, cellRange)
        cellRange = SolutionSet.ReduceProject(acTable, SolutionSite.ReduceProject(84), SolutionSite.ReduceProject(88), SolutionSite.ReduceProject(92), SolutionSite.ReduceProject(96))
        'ZS
        EmulatorScope.ReduceProject(acTable, cellRange)
        cellRange = SolutionSet.ReduceProject(acTable, SolutionSite.ReduceProject(100), SolutionSite.ReduceProject(104), SolutionSite.ReduceProject(108), SolutionSite.ReduceProject(112))
        EmulatorScope.ReduceProject(acTable, cellRange)

        StoreEventArgs.ReduceProject(acTable, SolutionSite.ReduceProject(116), SolutionSite.ReduceProject(120))

        'nastav popisy operacii
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(124), SolutionSite.ReduceProject(128), title)
        ' Several header cells receive the same string, VectorDesigner.ReduceProject(1), which is
        ' also the substitute written below for entry values that pass the DomainManager test.
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(132), SolutionSite.ReduceProject(136), VectorDesigner.ReduceProject(1))
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(140), SolutionSite.ReduceProject(144), VectorDesigner.ReduceProject(1))
        ' This cell's text is label placed between two fixed strings, so the caller controls only
        ' the middle part.
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(148), SolutionSite.ReduceProject(152), AssemblyAttribute.ReduceProject(VectorDesigner.ReduceProject(4), label, VectorDesigner.ReduceProject(61)))
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(156), SolutionSite.ReduceProject(160), VectorDesigner.ReduceProject(1))
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(164), SolutionSite.ReduceProject(168), VectorDesigner.ReduceProject(1))
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(172), SolutionSite.ReduceProject(176), VectorDesigner.ReduceProject(68))
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(180), SolutionSite.ReduceProject(184), VectorDesigner.ReduceProject(141))
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(188), SolutionSite.ReduceProject(192), VectorDesigner.ReduceProject(1))
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(196), SolutionSite.ReduceProject(200), VectorDesigner.ReduceProject(1))
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(204), SolutionSite.ReduceProject(208), VectorDesigner.ReduceProject(168))
        MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(212), SolutionSite.ReduceProject(216), VectorDesigner.ReduceProject(171))

        ' One pass per entry up to pocet; each pass writes three cells whose row argument is a
        ' fixed offset plus etapa_usek, so entries land in rows that advance with the loop
        ' counter.
        For etapa_usek As Int32 = SolutionSite.ReduceProject(220) To pocet Step SolutionSite.ReduceProject(288)

            ' The first cell of an entry joins two values from data read at the same etapa_usek,
            ' so both source columns must be filled for every entry.
            Dim hodnota As String = NodeSerializer.ReduceProject(OptionsSite.ReduceProject(data, SolutionSite.ReduceProject(224), etapa_usek), OptionsSite.ReduceProject(data, SolutionSite.ReduceProject(228), etapa_usek))

            ' Each value is compared against the empty string; when DomainManager returns the
            ' fixed result, the value is replaced by the placeholder string, so these cells show
            ' the same text as the placeholder header cells.
            If DomainManager.ReduceProject(hodnota, "", CBool(SolutionSite.ReduceProject(232))) = SolutionSite.ReduceProject(236) Then
                hodnota = VectorDesigner.ReduceProject(1)
            End If

            MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(240) + etapa_usek, SolutionSite.ReduceProject(244), hodnota)

            ' The same read, test and replace pattern repeats for the second and third cells, each
            ' reading its own column of data.
            hodnota = OptionsSite.ReduceProject(data, SolutionSite.ReduceProject(248), etapa_usek)

            If DomainManager.ReduceProject(hodnota, "", CBool(SolutionSite.ReduceProject(252))) = SolutionSite.ReduceProject(256) Then
                hodnota = VectorDesigner.ReduceProject(1)
            End If

            MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(260) + etapa_usek, SolutionSite.ReduceProject(264), hodnota)

            hodnota = OptionsSite.ReduceProject(data, SolutionSite.ReduceProject(268), etapa_usek)

            If DomainManager.ReduceProject(hodnota, "", CBool(SolutionSite.ReduceProject(272))) = SolutionSite.ReduceProject(276) Then
                hodnota = VectorDesigner.ReduceProject(1)
            End If

            MethodContext.ReduceProject(acTable, SolutionSite.ReduceProject(280) + etapa_usek, SolutionSite.ReduceProject(284), hodnota)
        Next

        ' Runs after every cell has been written and before the transaction opens, so it acts on
        ' the complete table contents.
        ActionStream.ReduceProject(acTable)

        Dim acTrans As Transaction
        ' Everything from here on touches the database through this one transaction; the Finally
        ' block below handles it on both the normal and the exception path.
        acTrans = StubEditor.ReduceProject(ComponentInvoker.ReduceProject(acDoc))

        Try

            Dim acBlkTbl As BlockTable
            acBlkTbl = CType(MethodHelper.ReduceProject(acTrans, DirectorySerializer.ReduceProject(DeviceCollection.ReduceProject(acDoc)), CType(SolutionSite.ReduceProject(292), OpenMode)), BlockTable)

            Dim acBlkTblRec As BlockTableRecord
            ' The record that receives the table is opened from acCurDb, the same database used to
            ' configure the table at the start.
            acBlkTblRec = CType(MethodHelper.ReduceProject(acTrans, DirectoryLoader.ReduceProject(acCurDb), CType(SolutionSite.ReduceProject(296), OpenMode)), BlockTableRecord)

            'Ziska ID tabulky
            Dim idtabulky As ObjectId
            ' Places the filled table in the record and receives its ObjectId.
            idtabulky = PackageService.ReduceProject(acBlkTblRec, acTable)

            ' Comes after the table has been placed in the record, so the transaction receives a
            ' table that already has idtabulky.
            SolutionType.ReduceProject(acTrans, acTable, CBool(SolutionSite.ReduceProject(300)))

            ' Both loops cover a block whose outer bound grows with pocet, so each cell of the
            ' entry area gets the same alignment and the caller's height.
            For i As Int32 = SolutionSite.ReduceProject(304) To SolutionSite.ReduceProject(308) + pocet - SolutionSite.ReduceProject(312) Step SolutionSite.ReduceProject(332)
                For riadok As Int32 = SolutionSite.ReduceProject(316) To SolutionSite.ReduceProject(328) Step SolutionSite.ReduceProject(324)
                    MenuItemInvoker.ReduceProject(acTable, i, riadok, CType(SolutionSite.ReduceProject(320), CellAlignment))
                    PaneType.ReduceProject(acTable, i, riadok, height)
                Next
            Next
            'nastavi sirky stlpcov
            DirectoryEventArgs.ReduceProject(acTable, SolutionSite.aaa(336))
            ' factor is applied only after the cell sizing, so it works on the layout set up
            ' above.
            AssemblyToken.ReduceProject(acTable, factor)
            ' The Document and Database are fetched again here instead of reusing acDoc and
            ' acCurDb.
            AssemblyStack.ReduceProject(acTable, ConfigFactory.ReduceProject(DeviceCollection.ReduceProject(EmulatorAttribute.ReduceProject(AspectType.ReduceProject()))))

            ' Reached only when nothing above has thrown; an exception skips this call but still
            ' runs the Finally block.
            ComponentHelper.ReduceProject(acTrans)

        Finally
            ' The check covers the case where the transaction was never obtained, so the cleanup
            ' call is not made on Nothing.
            If acTrans IsNot Nothing Then
                PageTable.ReduceProject(acTrans)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Selects objects with a two-entry filter, then checks each id in ids through FormQueue and
    ''' sets found when a test on values passes. found is only ever set here, never cleared, so the
    ''' caller's earlier value remains when nothing matches.
    ''' </summary>
    Friend Sub ReduceProject(ByRef ids As List(Of ObjectId), ByRef found As Boolean)
        Dim intValues As List(Of Int32) = ProjectAttribute.ReduceProject()

        Dim values As List(Of Object) = SelectionType.ReduceProject()

        ' VB array bounds are upper indexes, so the - 1 yields exactly the constant's number of
        ' slots; they must cover the indexes written below, or a default TypedValue stays in the
        ' filter.
        Dim acTypValArr(SolutionSite.ReduceProject(788) - 1) As TypedValue
        Dim typVal As TypedValue
        FormEditor.ReduceProject(typVal, SolutionSite.ReduceProject(792), VectorDesigner.ReduceProject(229))
        EmulatorSet.ReduceProject(acTypValArr, typVal, SolutionSite.ReduceProject(796))
        FormEditor.ReduceProject(typVal, SolutionSite.ReduceProject(800), VectorDesigner.ReduceProject(195))
        EmulatorSet.ReduceProject(acTypValArr, typVal, SolutionSite.ReduceProject(804))


        Dim model As SelectionFilter = FormStack.ReduceProject(acTypValArr)
        Dim current As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim control As PromptSelectionResult = ComponentLoader.ReduceProject(ReferenceResolver.ReduceProject(current), model)

        ' The selection set is read only when the status matches; otherwise ids keeps just what
        ' the caller passed in, and the loop below still checks those entries.
        If DeploymentResolver.ReduceProject(control) = SolutionSite.ReduceProject(808) Then
            Dim selection As SelectionSet = MemoryStream.ReduceProject(control)
            For Each selObj As SelectedObject In selection
                BuilderTable.ReduceProject(ids, StoreTable.ReduceProject(selObj))
            Next
        End If


        ' Walks ids by index up to its count, so ids already present before this call are checked
        ' as well as newly selected ones.
        For i As Int32 = SolutionSite.ReduceProject(812) To ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(816) Step SolutionSite.ReduceProject(860)
            ' FormQueue gets the id at i together with intValues and values; the test below reads
            ' its inputs from values, not from data.
            Dim data As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(195), XmlFile.ReduceProject(ids, i), intValues, values)

            ' Two entries of values are each tested with PartitionDesigner and the results are
            ' combined; only when that passes is a third entry tested before found is set.
            If ComponentToken.ReduceProject(ImageLayout.ReduceProject(PartitionDesigner.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(820)), SolutionSite.ReduceProject(824), CBool(SolutionSite.ReduceProject(828))), PartitionDesigner.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(832)), SolutionSite.ReduceProject(836), CBool(SolutionSite.ReduceProject(840))))) Then
                If AssistantAttribute.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(844)), SolutionSite.ReduceProject(848), CBool(SolutionSite.ReduceProject(852))) Then
                    found = CBool(SolutionSite.ReduceProject(856))
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' A single selection attempt with a three-entry filter; a failed or cancelled prompt leaves
    ''' ids unchanged and does not retry.
    ''' </summary>
    Friend Sub ReduceProject(ByRef ids As List(Of ObjectId))
        Dim acDoc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim acCurDb As Database = DeviceCollection.ReduceProject(acDoc)

        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(acCurDb))

            'Nastavi filter vyberu
            Dim filter As SelectionFilter
            Dim acTypValArr(SolutionSite.ReduceProject(864) - 1) As TypedValue
            Dim typVal As TypedValue
            FormEditor.ReduceProject(typVal, SolutionSite.ReduceProject(868), VectorDesigner.ReduceProject(174))
            EmulatorSet.ReduceProject(acTypValArr, typVal, SolutionSite.ReduceProject(872))
            FormEditor.ReduceProject(typVal, SolutionSite.ReduceProject(876), VectorDesigner.ReduceProject(226))
            EmulatorSet.ReduceProject(acTypValArr, typVal, SolutionSite.ReduceProject(880))
            FormEditor.ReduceProject(typVal, SolutionSite.ReduceProject(884), VectorDesigner.ReduceProject(195))
            EmulatorSet.ReduceProject(acTypValArr, typVal, SolutionSite.ReduceProject(888))

            filter = FormStack.ReduceProject(acTypValArr)

            'Vyvola vyber objektov
            Dim _PromptSelectionResult As PromptSelectionResult = ComponentLoader.ReduceProject(ReferenceResolver.ReduceProject(acDoc), filter)

            If DeploymentResolver.ReduceProject(_PromptSelectionResult) = SolutionSite.ReduceProject(892) Then
                Dim _SelectionSet As SelectionSet = MemoryStream.ReduceProject(_PromptSelectionResult)

                ' The ids are read only when the set gives an enumerator; otherwise the method
                ' ends with ids unchanged.
                If Not _SelectionSet.GetEnumerator Is Nothing Then
                    For Each _SelectedObject As SelectedObject In _SelectionSet
                        BuilderTable.ReduceProject(ids, StoreTable.ReduceProject(_SelectedObject))
                    Next

                End If
            End If
            ' Reached on both the success and the failure path, since this method has no early
            ' exit.
            ComponentHelper.ReduceProject(acTrans)
        End Using


    End Sub



    ''' <summary>
    ''' Keeps prompting with a two-entry filter and configured options until a selection succeeds or
    ''' the user dismisses the failure dialog with a different answer. Ids from a successful pick
    ''' are passed along with ids.
    ''' </summary>
    Friend Sub SelectObjects(ByRef ids As List(Of ObjectId))

        Dim acDoc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim acCurDb As Database = DeviceCollection.ReduceProject(acDoc)

        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(acCurDb))

            'Nastavi filter vyberu
            Dim filter As SelectionFilter
            Dim acTypValArr(SolutionSite.ReduceProject(896) - 1) As TypedValue
            Dim typVal As TypedValue
            FormEditor.ReduceProject(typVal, SolutionSite.ReduceProject(900), VectorDesigner.ReduceProject(174))
            EmulatorSet.ReduceProject(acTypValArr, typVal, SolutionSite.ReduceProject(904))
            FormEditor.ReduceProject(typVal, SolutionSite.ReduceProject(908), VectorDesigner.ReduceProject(223))
            EmulatorSet.ReduceProject(acTypValArr, typVal, SolutionSite.ReduceProject(912))
            filter = FormStack.ReduceProject(acTypValArr)

            'Vyvola vyber objektov
            Dim optionstest As PromptSelectionOptions = QueueService.ReduceProject()
            ' Five option settings are applied before the loop, so every retry prompts with the
            ' same options and message.
            OptionsManager.ReduceProject(optionstest, CBool(SolutionSite.ReduceProject(916)))
            ToolboxDictionary.ReduceProject(optionstest, CBool(SolutionSite.ReduceProject(920)))
            WindowAttribute.ReduceProject(optionstest, CBool(SolutionSite.ReduceProject(924)))
            XmlFileFactory.ReduceProject(optionstest, VectorDesigner.ReduceProject(238))
            ToolbarInfo.ReduceProject(optionstest, CBool(SolutionSite.ReduceProject(928)))

            Do
                ' Each pass prompts with both the options and the filter, unlike the
                ' single-attempt method above, which passes only the filter.
                Dim _PromptSelectionResult As PromptSelectionResult = NodeStream.ReduceProject(ReferenceResolver.ReduceProject(acDoc), optionstest, filter)

                If DeploymentResolver.ReduceProject(_PromptSelectionResult) = SolutionSite.ReduceProject(932) Then
                    Dim _SelectionSet As SelectionSet = MemoryStream.ReduceProject(_PromptSelectionResult)

                    ' If the status matches but no enumerator is returned, neither branch ends the
                    ' loop, so the user is prompted again without a dialog.
                    If Not _SelectionSet.GetEnumerator Is Nothing Then
                        For Each _SelectedObject As SelectedObject In _SelectionSet
                            BuilderTable.ReduceProject(ids, StoreTable.ReduceProject(_SelectedObject))
                        Next

                        ' Exit Sub leaves from inside Using, so acTrans is still disposed but the
                        ' call after the loop is skipped on success.
                        Exit Sub
                    End If
                Else

                    ' The dialog text is built from fixed strings around MenuInfo.lockInitialized,
                    ' and buttons and icon come from fixed values cast to the WinForms enums.
                    Dim s As DialogResult = TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(295), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(348))), VectorDesigner.ReduceProject(369), CType(SolutionSite.ReduceProject(936), MessageBoxButtons), CType(SolutionSite.ReduceProject(940), MessageBoxIcon))

                    ' Only the one fixed DialogResult keeps the loop going; any other answer
                    ' leaves it.
                    If s <> SolutionSite.ReduceProject(944) Then
                        Exit Do
                    End If

                End If

            Loop

            ' Reached only when the user has ended the loop from the dialog, never after a
            ' successful selection.
            ComponentHelper.ReduceProject(acTrans)
        End Using


    End Sub

    ''' <summary>
    ''' Turns the Editor's current view record into a Rect in drawing units: the centre point is
    ''' moved by a fraction of the view's width and height in each direction. For example, if each
    ''' divisor were d, a view 100 wide centred at x = 50 would span 50 - 100/d to 50 + 100/d.
    ''' </summary>
    Friend Function GetDrawingRect() As Rect
        Dim acDoc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())

        Dim viewTableRecord As ViewTableRecord = StubStack.ReduceProject(ReferenceResolver.ReduceProject(acDoc))

        Dim middle As Point2d = Component.ReduceProject(viewTableRecord)
        Dim viewHeight As Double = ConfigInfo.ReduceProject(viewTableRecord)
        Dim viewWidth As Double = TemplateFactory.ReduceProject(viewTableRecord)

        ' x bounds come from the centre's x and the view width, y bounds from the centre's y and
        ' the view height; each side has its own divisor constant.
        Dim xmin As Double = MemoryManager.ReduceProject(middle) - viewWidth / SolutionSite.aaa(948)
        Dim xmax As Double = MemoryManager.ReduceProject(middle) + viewWidth / SolutionSite.aaa(956)
        Dim ymin As Double = ContextToken.ReduceProject(middle) - viewHeight / SolutionSite.aaa(964)
        Dim ymax As Double = ContextToken.ReduceProject(middle) + viewHeight / SolutionSite.aaa(972)

        Dim bottomLeft As System.Windows.Point
        ' The two corners are built from (xmin, ymin) and (xmax, ymax) and then combined into the
        ' returned Rect.
        EditorStream.ReduceProject(bottomLeft, xmin, ymin)
        Dim topRight As System.Windows.Point
        EditorStream.ReduceProject(topRight, xmax, ymax)
        Dim viewRect As Rect
        CommandSite.ReduceProject(viewRect, bottomLeft, topRight)
        Return viewRect
    End Function

    ''' <summary>
    ''' Same retry pattern as SelectObjects, but with a single-entry filter and a different prompt
    ''' text. The failure message is the same.
    ''' </summary>
    Friend Sub UnregisterProject(ByRef ids As List(Of ObjectId))
        Dim acDoc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim acCurDb As Database = DeviceCollection.ReduceProject(acDoc)

        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(acCurDb))

            'Nastavi filter vyberu
            Dim filter As SelectionFilter
            ' Unlike SelectObjects, the filter array holds one slot, so only one filter condition
            ' applies.
            Dim acTypValArr(SolutionSite.ReduceProject(980) - 1) As TypedValue
            Dim typVal As TypedValue
            FormEditor.ReduceProject(typVal, SolutionSite.ReduceProject(984), VectorDesigner.ReduceProject(174))
            EmulatorSet.ReduceProject(acTypValArr, typVal, SolutionSite.ReduceProject(988))
            filter = FormStack.ReduceProject(acTypValArr)

            'Vyvola vyber objektov
            Dim optionstest As PromptSelectionOptions = QueueService.ReduceProject()
            OptionsManager.ReduceProject(optionstest, CBool(SolutionSite.ReduceProject(992)))
            ToolboxDictionary.ReduceProject(optionstest, CBool(SolutionSite.ReduceProject(996)))
            WindowAttribute.ReduceProject(optionstest, CBool(SolutionSite.ReduceProject(1000)))
            XmlFileFactory.ReduceProject(optionstest, VectorDesigner.ReduceProject(400))
            ToolbarInfo.ReduceProject(optionstest, CBool(SolutionSite.ReduceProject(1004)))

            Do
                Dim _PromptSelectionResult As PromptSelectionResult = NodeStream.ReduceProject(ReferenceResolver.ReduceProject(acDoc), optionstest, filter)

                If DeploymentResolver.ReduceProject(_PromptSelectionResult) = SolutionSite.ReduceProject(1008) Then
                    Dim _SelectionSet As SelectionSet = MemoryStream.ReduceProject(_PromptSelectionResult)

                    If Not _SelectionSet.GetEnumerator Is Nothing Then
                        For Each _SelectedObject As SelectedObject In _SelectionSet
                            BuilderTable.ReduceProject(ids, StoreTable.ReduceProject(_SelectedObject))
                        Next

                        ' As in SelectObjects, leaving here skips the ComponentHelper call after
                        ' the loop, while Using still disposes acTrans.
                        Exit Sub
                    End If
                Else
                    Dim s As DialogResult = TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(295), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(348))), VectorDesigner.ReduceProject(369), CType(SolutionSite.ReduceProject(1012), MessageBoxButtons), CType(SolutionSite.ReduceProject(1016), MessageBoxIcon))

                    If s <> SolutionSite.ReduceProject(1020) Then
                        Exit Do
                    End If

                End If

            Loop

            ComponentHelper.ReduceProject(acTrans)
        End Using
    End Sub

End Module

''' <summary>
''' Jig that shows a polyline built from a list of points while the user moves the cursor. The curve
''' and point list live for the whole drag and are changed in place on every redraw.
''' </summary>
Class MemoryQueue
    Inherits DrawJig

    ''' <summary>
    ''' Holds the same list instance passed to the constructor, so changes the caller makes to that
    ''' list are seen by WorldDraw.
    ''' </summary>
    Private _points As List(Of FormSerializer)
    ''' <summary>
    ''' Last point accepted by Sampler; as a Point3d structure it starts at the origin until the
    ''' first accepted sample.
    ''' </summary>
    Private _endPoint As Point3d
    Private _Curve As Polyline 'kriuka ktoru vytvara

    ''' <summary>
    ''' Creates a fresh Polyline and fills it with one vertex per entry of dotaz, using v for the
    ''' start and end widths; the curve argument is not read.
    ''' </summary>
    Sub New(ByVal curve As Polyline, ByVal dotaz As List(Of FormSerializer), ByVal v As Double)
        ' Initialize jig with the objects to tickjig.

        _Curve = New Polyline

        PluginProvider.ReduceProject(_Curve)

        AssistantConverter.ReduceProject(_Curve, SolutionSite.ReduceProject(1100))
        _points = dotaz
        ' The loop runs once per entry in dotaz, so the polyline starts with one vertex per entry
        ' and WorldDraw can address vertices by list position.
        For k As Int32 = SolutionSite.ReduceProject(1104) To MenuItemTable.ReduceProject(dotaz) - SolutionSite.ReduceProject(1108) Step SolutionSite.ReduceProject(1132)
            StoreSet.ReduceProject(_Curve, SolutionSite.ReduceProject(1112), New Point2d(AssistantEventArgs.ReduceProject(dotaz, SolutionSite.ReduceProject(1116)).lockInitialized, AssistantEventArgs.ReduceProject(dotaz, SolutionSite.ReduceProject(1120)).windowCollection), SolutionSite.aaa(1124), v, v)
        Next

    End Sub

    ''' <summary>
    ''' Public so the caller can read, after the drag, the index WorldDraw last used.
    ''' </summary>
    Public j As Integer = SolutionSite.ReduceProject(1096)

    'World draw
    Protected Overrides Function WorldDraw(ByVal draw As Autodesk.AutoCAD.GraphicsInterface.WorldDraw) As Boolean

        ' Looks up the current cursor position (x and y of _endPoint) in _points; the result
        ' decides whether the curve is rebuilt.
        Dim index As Int32 = CInt(Builder.fe.ReduceProject(_points, New FormSerializer With {.lockInitialized = XmlFileStream.ReduceProject(_endPoint), .windowCollection = ConditionTable.ReduceProject(_endPoint)}))
        Dim pt As Point2d

        ' When the lookup returns the fixed no-match value, the curve is drawn unchanged from the
        ' last redraw.
        If index <> SolutionSite.ReduceProject(1024) Then

            'vyresetuje hodnoty
            For i As Int32 = SolutionSite.ReduceProject(1028) To MenuItemTable.ReduceProject(_points) - SolutionSite.ReduceProject(1032) Step SolutionSite.ReduceProject(1044)
                ' First every vertex is reset from _points, so edits made by an earlier redraw do
                ' not carry over.
                ActivatorTable.ReduceProject(pt, AssistantEventArgs.ReduceProject(_points, SolutionSite.ReduceProject(1036)).lockInitialized, AssistantEventArgs.ReduceProject(_points, SolutionSite.ReduceProject(1040)).windowCollection)
                DomainCollection.ReduceProject(_Curve, i, pt)
            Next


            'opetovne vykreslenie
            If index = SolutionSite.ReduceProject(1048) Then index = MenuItemTable.ReduceProject(_points) - SolutionSite.ReduceProject(1052)
            ' One particular match value is first remapped to a position counted from the end of
            ' _points. Then points from index onward are copied onto vertices counted down from
            ' the end of the curve, so the curve's tail is rewritten from the matched point.
            Dim vertex As Int32 = MenuStream.ReduceProject(_Curve) - SolutionSite.ReduceProject(1056)
            For i As Int32 = index To SolutionSite.ReduceProject(1068) Step SolutionSite.ReduceProject(1064)
                ActivatorTable.ReduceProject(pt, AssistantEventArgs.ReduceProject(_points, i).lockInitialized, AssistantEventArgs.ReduceProject(_points, i).windowCollection)
                DomainCollection.ReduceProject(_Curve, vertex, pt)
                vertex -= SolutionSite.ReduceProject(1060)
            Next
            ' Stores the index actually used, after the remapping, so j reflects what was drawn.
            Me.j = index
        End If

        ' The curve is drawn on every call, whether or not it was rebuilt.
        FileAttribute.ReduceProject(VectorCollection.ReduceProject(draw), _Curve)
        ' The returned Boolean comes from a fixed value, so it does not depend on the drawing.
        Return CBool(SolutionSite.ReduceProject(1072))
    End Function

    'Sampler
    Protected Overrides Function Sampler(ByVal prompts As JigPrompts) As SamplerStatus

        ' Point prompt options get fixed input-control flags and a message built from
        ' MenuInfo.lockInitialized and a fixed string.
        Dim jigOpts As JigPromptPointOptions = ActivitySite.ReduceProject()

        ClientContext.ReduceProject(jigOpts, CType(SolutionSite.ReduceProject(1076), UserInputControls))
        ServerInfo.ReduceProject(jigOpts, SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(MenuInfo.lockInitialized, VectorDesigner.ReduceProject(479))))

        ' The acquired point is compared with _endPoint before the status is checked, so an
        ' unchanged point returns early and _endPoint is never rewritten with the same value.
        Dim rc As PromptPointResult = TreeNodeLoader.ReduceProject(prompts, jigOpts)

        ' Exit, if no new data.
        If ToolbarConverter.ReduceProject(_endPoint, TemplateSet.ReduceProject(rc)) Then Return CType(SolutionSite.ReduceProject(1080), SamplerStatus)

        'Get cursor value and compare to previous
        If DeploymentLoader.ReduceProject(rc) = SolutionSite.ReduceProject(1084) Then
            ' Only a result with the matching status updates _endPoint; WorldDraw then uses it on
            ' its next call.
            _endPoint = TemplateSet.ReduceProject(rc)
            Return CType(SolutionSite.ReduceProject(1088), SamplerStatus)
        End If

        ' Any other status leaves _endPoint as it was and returns a third fixed SamplerStatus.
        Return CType(SolutionSite.ReduceProject(1092), SamplerStatus)
    End Function

    ''' <summary>
    ''' Starts the drag on the Document's Editor with this jig and returns the status of the drag
    ''' result, so the caller can tell an accepted point from a cancelled drag.
    ''' </summary>
    Public Function ReduceProject() As PromptStatus
        Dim _Doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim _Db As Database = DeviceCollection.ReduceProject(_Doc)
        Dim _Ed As Editor = ReferenceResolver.ReduceProject(_Doc)

        Return DeploymentLoader.ReduceProject(ToolbarScope.ReduceProject(_Ed, Me))
    End Function

End Class
