' Drives sheet work inside AutoCAD. ReduceProject checks its preconditions, then lets the user
' pick objects with a filtered selection prompt inside a transaction, and passes the collected
' ObjectIds to the ReduceProject overload that takes a list. OrderBookmark posts a JSON request to
' a web service and decodes a path and groups of points from the reply. It then orders those
' groups along the path with OrderByDistance and shows a text summary in a form. FindIndex,
' FindOtherIndex, RotateList and AddItemLabels work on lists of FormSerializer items keyed by
' their aw value.
Imports System.IO
Imports System.Net
Imports System.Web.Script.Serialization
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Partial Module PageDesigner

    ''' <summary>
    ''' When Builder.fe.ReduceProject() is false, the routine only shows the dialog built from
    ''' Builder.fe.aan(). Otherwise it runs the checks, the selection prompt and the hand-off of the
    ''' picked ids.
    ''' </summary>
    Friend Sub ReduceProject()
        Dim _TypedValue As TypedValue
        If Not Builder.fe.ReduceProject() Then
            Dim dr As DialogResult = DeploymentEventArgs.ReduceProject(Builder.fe.aan())
        Else
            Dim _acCurDb As Database
            Dim _acDoc As Document
            Dim answer As Integer
            ' When MenuInfo.ReduceProject() is false, the user is asked first. The expected answer
            ' opens the ProjectService dialog, and any other answer leaves the routine without
            ' selecting anything.
            If Not MenuInfo.ReduceProject() Then
                Try
                    answer = TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(15247), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14960))), VectorDesigner.ReduceProject(13914), CType(SolutionSite.ReduceProject(109456), MessageBoxButtons), CType(SolutionSite.ReduceProject(109460), MessageBoxIcon))
                    If answer = SolutionSite.ReduceProject(109464) Then
                        Dim dr As DialogResult = DeploymentEventArgs.ReduceProject(New ProjectService())
                    Else
                        Return
                    End If
                Catch ex As Exception
                    ' A failure while asking or opening the dialog goes to WindowManager and is
                    ' followed by TemplateSite.ReduceProject(). Execution then continues to
                    ' Builder.acm().
                    WindowManager.ReduceProject(ex)
                    TemplateSite.ReduceProject()
                End Try
            End If
            Builder.acm()
            ' The same MenuInfo check is made again after the dialog and Builder.acm(), so
            ' selection starts only once it passes.
            If Not MenuInfo.ReduceProject() Then Return

            ' HandCell starts from AssemblyDesigner.ReduceProject() and collects the ObjectId of
            ' every object the user picks.
            Dim HandCell As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
            _acDoc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
            _acCurDb = DeviceCollection.ReduceProject(_acDoc)

            ' The selection prompt runs inside a transaction opened on the current database. The
            ' Using block disposes it when the loop ends, including after Exit Do.
            Using _Transaction As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(_acCurDb))
                Dim _SelectionFilter As SelectionFilter
                ' The filter array length comes from a constant. FormEditor builds one typed value
                ' from a code and a string, and EmulatorSet stores it in the array before the
                ' SelectionFilter is made from it.
                Dim _TvCell As TypedValue() = New TypedValue(SolutionSite.ReduceProject(109468) - 1) {}
                FormEditor.ReduceProject(_TypedValue, SolutionSite.ReduceProject(109472), VectorDesigner.ReduceProject(174))
                EmulatorSet.ReduceProject(_TvCell, _TypedValue, SolutionSite.ReduceProject(109476))
                _SelectionFilter = FormStack.ReduceProject(_TvCell)

                Dim Gps As PromptSelectionOptions = QueueService.ReduceProject()
                XmlFileQueue.ReduceProject(Gps, VectorDesigner.ReduceProject(29987))

                ' The prompt repeats until a selection comes back with the accepted status. After
                ' any other status the user gets a message box, and the loop continues only while
                ' the answer matches the retry value.
                Do
                    Dim rez As PromptSelectionResult = NodeStream.ReduceProject(ReferenceResolver.ReduceProject(_acDoc), Gps, _SelectionFilter)

                    ' Проверка результата запроса 
                    If DeploymentResolver.ReduceProject(rez) = SolutionSite.ReduceProject(109480) Then
                        Dim _SelectionSet As SelectionSet = MemoryStream.ReduceProject(rez)

                        ' Просмотр каждого объекта в наборе 
                        For Each acSSObj As SelectedObject In _SelectionSet
                            BuilderTable.ReduceProject(HandCell, StoreTable.ReduceProject(acSSObj))
                        Next
                        Exit Do
                    End If
                    answer = TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(30074), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(348))), VectorDesigner.ReduceProject(30127), CType(SolutionSite.ReduceProject(109484), MessageBoxButtons), CType(SolutionSite.ReduceProject(109488), MessageBoxIcon))
                Loop While answer = SolutionSite.ReduceProject(109492)
            End Using

            ' If fewer ids than the threshold constant were picked, the routine ends here.
            ' Otherwise the list goes to the ReduceProject overload that takes a List(Of
            ' ObjectId).
            If ConnectionEditor.ReduceProject(HandCell) < SolutionSite.ReduceProject(109496) Then Return
            Dim acTrans As List(Of ObjectId) = ReduceProject(HandCell)
        End If
    End Sub

    ''' <summary>
    ''' Returns the position found by QueueOptionsDatabaseLayout for a predicate matching items
    ''' whose aw equals _i. The comparison goes through AssistantAttribute with a flag taken from a
    ''' constant.
    ''' </summary>
    Private Function FindIndex(ByRef ListFormat_Item As List(Of FormSerializer), _i As Integer) As Integer
        Return QueueOptionsDatabaseLayout.ReduceProject(ListFormat_Item, Function(item As FormSerializer)
                                                                            If AssistantAttribute.ReduceProject(item.aw, CObj(_i), SolutionSite.ReduceProject(157908) <> 0) Then
                                                                                Return SolutionSite.ReduceProject(157912) <> 0
                                                                            End If
                                                                            Return SolutionSite.ReduceProject(157916) <> 0
                                                                        End Function)
    End Function

    ''' <summary>
    ''' Uses the same predicate as FindIndex but hands it to OutlineHelperDatabaseLayout, so the two
    ''' differ only in how that helper searches the list.
    ''' </summary>
    Private Function FindOtherIndex(ByRef ListFormat_Item As List(Of FormSerializer), _i As Integer) As Integer
        Return OutlineHelperDatabaseLayout.ReduceProject(ListFormat_Item, Function(item As FormSerializer)
                                                                             If AssistantAttribute.ReduceProject(item.aw, CObj(_i), SolutionSite.ReduceProject(157920) <> 0) Then
                                                                                 Return SolutionSite.ReduceProject(157924) <> 0
                                                                             End If
                                                                             Return SolutionSite.ReduceProject(157928) <> 0
                                                                         End Function)
    End Function

    ''' <summary>
    ''' Builds a new list from ListFormat_Item in a changed order. The forward loops start at _i and
    ''' run towards the count, then start near the front and stop just before _i. The backward loops
    ''' run from _i towards the front, then from near the end back towards _i. Bounds and steps come
    ''' from constants.
    ''' </summary>
    Private Function RotateList(ByRef ListFormat_Item As List(Of FormSerializer), _i As Integer, backward As Boolean) As List(Of FormSerializer)
        Dim result As List(Of FormSerializer) = SelectionToken.ReduceProject()
        If Not backward Then
            For i As Integer = _i To MenuItemTable.ReduceProject(ListFormat_Item) - SolutionSite.ReduceProject(109500) Step SolutionSite.ReduceProject(109504)
                QueueContext.ReduceProject(result, AssistantEventArgs.ReduceProject(ListFormat_Item, i))
            Next
            For i As Integer = SolutionSite.ReduceProject(109508) To _i - SolutionSite.ReduceProject(109512) Step SolutionSite.ReduceProject(109516)
                QueueContext.ReduceProject(result, AssistantEventArgs.ReduceProject(ListFormat_Item, i))
            Next
        Else
            For i As Integer = _i To SolutionSite.ReduceProject(109524) Step SolutionSite.ReduceProject(109520)
                QueueContext.ReduceProject(result, AssistantEventArgs.ReduceProject(ListFormat_Item, i))
            Next
            For i As Integer = MenuItemTable.ReduceProject(ListFormat_Item) - SolutionSite.ReduceProject(109528) To _i + SolutionSite.ReduceProject(109532) Step SolutionSite.ReduceProject(109536)
                QueueContext.ReduceProject(result, AssistantEventArgs.ReduceProject(ListFormat_Item, i))
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' For each item, the label text starts from its aw value joined with a fixed string, and each
    ''' entry of ar is appended with a separator. Items whose ar is Nothing get only the aw part.
    ''' </summary>
    Private Sub AddItemLabels(ByVal ListFormat_Item As List(Of FormSerializer))
        For Each v As FormSerializer In ListFormat_Item
            Dim pos As String = NodeSerializer.ReduceProject(NetworkLoader.OrderBookmark(v.aw), VectorDesigner.ReduceProject(1))
            If v.ar IsNot Nothing Then
                For Each str As Object In v.ar
                    pos = AssemblyAttribute.ReduceProject(pos, NetworkLoader.OrderBookmark(str), VectorDesigner.ReduceProject(5803))
                Next
            End If
            ' The trailing empty strings fill the remaining string parameters of
            ' PageToken.ReduceProject.
            Dim _HandCell As ObjectId = PageToken.ReduceProject(v, VectorDesigner.ReduceProject(226), SolutionSite.ReduceProject(111956), pos, "", "", "", "", "", "", "", "", "", "", "", "", "")
        Next
    End Sub

    ''' <summary>
    ''' Nothing in this routine catches exceptions, so a failing web request or an unreadable reply
    ''' propagates to the caller.
    ''' </summary>
    Friend Sub OrderBookmark()
        Dim listBySize As String
        Dim arr As WindowSite()
        Dim dict As Dictionary(Of String, String)
        Dim resultForm As FormContext
        ' One JavaScriptSerializer encodes the request dictionary and decodes both levels of the
        ' reply, after AddinOptions sets a value on it from a constant.
        Dim _CurrentUICultureSingleton As JavaScriptSerializer = StubDictionary.ReduceProject()
        AddinOptions.ReduceProject(_CurrentUICultureSingleton, SolutionSite.ReduceProject(111960))
        dict = AspectSet.ReduceProject()

        ' The request dictionary gets two entries whose values come from StreamList.ReduceProject.
        ' It is then serialized and prefixed with a fixed string to form the body held in
        ' QueryPdf.
        SymbolManager.ReduceProject(dict, VectorDesigner.ReduceProject(30398), StreamList.ReduceProject(VectorDesigner.ReduceProject(30409)))
        SymbolManager.ReduceProject(dict, VectorDesigner.ReduceProject(30420), StreamList.ReduceProject(VectorDesigner.ReduceProject(30429)))

        Dim QueryPdf As String = NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(30440), ClientConverter.ReduceProject(_CurrentUICultureSingleton, dict))

        ' All settings on the request are applied before its stream is opened below, because
        ' HttpWebRequest does not accept header changes after that.
        Dim _WebRequestSingleton As HttpWebRequest = CType(AssemblyResolver.ReduceProject(VectorDesigner.ReduceProject(30451)), HttpWebRequest)
        ActionEditor.ReduceProject(_WebRequestSingleton, VectorDesigner.ReduceProject(4423))
        RegistryFactoryDatabaseLayout.ReduceProject(ControlTableDatabaseLayout.ReduceProject(_WebRequestSingleton), VectorDesigner.ReduceProject(30522), VectorDesigner.ReduceProject(30555))
        TemplateStream.ReduceProject(_WebRequestSingleton, VectorDesigner.ReduceProject(4490))
        ' The StreamWriter is disposed before the response is requested, which flushes and closes
        ' the request body.
        Using s As StreamWriter = VectorOptions.ReduceProject(ProcessLayout.ReduceProject(_WebRequestSingleton))
            SelectionTable.ReduceProject(s, QueryPdf)
        End Using

        Dim _StreamReaderSingleton As String = ""
        ' The response, its stream and the reader are nested in Using blocks, so all three are
        ' closed once the whole body has been read into a string.
        Using _WebResponse As WebResponse = DeploymentDictionary.ReduceProject(_WebRequestSingleton)
            Using _Stream As Stream = ResourceInfo.ReduceProject(_WebResponse)
                Using obj As StreamReader = PageStack.ReduceProject(_Stream)
                    _StreamReaderSingleton = PageHelper.ReduceProject(obj)
                End Using
            End Using
        End Using

        ' ПОЛУЧЕНИЕ СПИСКА УЖЕ УПОРЯДОЧЕННОГО  =====================================================================
        Dim _Result As Dictionary(Of String, Object) = _CurrentUICultureSingleton.Deserialize(Of Dictionary(Of String, Object))(_StreamReaderSingleton)

        ' The reply is decoded twice. The value under one key is turned into a string and run
        ' through IconScope.OrderBookmark, built with a fixed string and a flag. That output is
        ' parsed again as JSON holding the two lists used below.
        _StreamReaderSingleton = SelectionSerializer.ReduceProject(StoreContext.ReduceProject(_Result, VectorDesigner.ReduceProject(30584)))
        Dim d_ As New IconScope(VectorDesigner.ReduceProject(30593), SolutionSite.ReduceProject(111964) <> 0)
        listBySize = d_.OrderBookmark(_StreamReaderSingleton)
        Dim _StringBuilderModule As Dictionary(Of String, Object) = _CurrentUICultureSingleton.Deserialize(Of Dictionary(Of String, Object))(listBySize)
        ' _ArrayList_2 holds groups, each a list of two-element entries describing one outline.
        ' _ArrayList_1 holds the single entries that form the path.
        Dim _ArrayList_2 As ArrayList = CType(StoreContext.ReduceProject(_StringBuilderModule, VectorDesigner.ReduceProject(15369)), ArrayList)
        Dim _ArrayList_1 As ArrayList = CType(StoreContext.ReduceProject(_StringBuilderModule, VectorDesigner.ReduceProject(30626)), ArrayList)

        ' Сбор по спискам
        Dim ListFormat_Item As List(Of WindowSite) = DriveDictionary.ReduceProject()
        Dim _Format As New WindowSite()
        ' Each entry is read at two constant indexes, converted through CommandTable and DiskList,
        ' and stored as lockInitialized and windowCollection of a FormSerializer added to
        ' _Format's points.
        For Each _enum_1 As ArrayList In _ArrayList_1
            QueueContext.ReduceProject(_Format.ReduceProject(), New FormSerializer With {
                 .lockInitialized = DiskList.ReduceProject(CommandTable.ReduceProject(NodeCollectionDatabaseLayout.ReduceProject(_enum_1, SolutionSite.ReduceProject(111968)))),
                 .windowCollection = DiskList.ReduceProject(CommandTable.ReduceProject(NodeCollectionDatabaseLayout.ReduceProject(_enum_1, SolutionSite.ReduceProject(111972))))
             })
        Next
        ' Each group becomes its own WindowSite filled the same way and appended to
        ' ListFormat_Item, so group order in the reply is the starting sheet order.
        For Each _enum_2 As ArrayList In _ArrayList_2
            Dim _GroupFormat As New WindowSite()
            For Each _enum_1 As ArrayList In _enum_2
                QueueContext.ReduceProject(_GroupFormat.ReduceProject(), New FormSerializer With {
                                 .lockInitialized = DiskList.ReduceProject(CommandTable.ReduceProject(NodeCollectionDatabaseLayout.ReduceProject(_enum_1, SolutionSite.ReduceProject(111976)))),
                                 .windowCollection = DiskList.ReduceProject(CommandTable.ReduceProject(NodeCollectionDatabaseLayout.ReduceProject(_enum_1, SolutionSite.ReduceProject(111980))))
                             })
            Next
            PartitionManager.ReduceProject(ListFormat_Item, _GroupFormat)
        Next

        ' Builder.fe.ReduceProject replaces the sheet list with its own result before
        ' OrderByDistance sorts the sheets along the path held in _Format.
        ListFormat_Item = Builder.fe.ReduceProject(ListFormat_Item, SolutionSite.ReduceProject(111984))
        Dim orderedList As List(Of WindowSite) = OrderByDistance(ListFormat_Item, _Format.ReduceProject())
        Dim Rec1Calk As String = ""
        ' arr is reused for every sheet. The current sheet is written into the same slot, and the
        ' array is passed to Builder.fe.ReduceProject to get that sheet's scale.
        arr = New WindowSite(SolutionSite.ReduceProject(111988) - 1) {}
        ' The report starts with a fixed text and the number of ordered sheets. Each later piece
        ' is joined with MenuInfo.lockInitialized.
        Rec1Calk = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(30635), FileType.ReduceProject(PluginInvoker.ReduceProject(orderedList))), MenuInfo.lockInitialized))

        ' r11 numbers the sheets in the report. It starts from a constant and grows by a constant
        ' after each sheet.
        Dim r11 As Integer = SolutionSite.ReduceProject(111992)
        For Each v As WindowSite In orderedList
            arr(SolutionSite.ReduceProject(111996)) = v
            Dim scale As Double = Builder.fe.ReduceProject(arr)
            ' For each sheet, three pieces are added: its number with its scale, the value
            ' NodeInfo.abf computes from its points (formatted by EditorSerializer), and its point
            ' count. One more MenuInfo.lockInitialized follows them.
            Rec1Calk = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(Rec1Calk, XmlFileQueue.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(30682), FileType.ReduceProject(r11)), VectorDesigner.ReduceProject(30697)), SelectionProvider.ReduceProject(scale)), MenuInfo.lockInitialized)))
            Rec1Calk = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(Rec1Calk, XmlFileQueue.ReduceProject(NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(30730), SelectionProvider.ReduceProject(EditorSerializer.ReduceProject(NodeInfo.abf(v.ReduceProject())))), MenuInfo.lockInitialized)))
            Rec1Calk = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(Rec1Calk, XmlFileQueue.ReduceProject(NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(30801), FileType.ReduceProject(PluginInvoker.ReduceProject(v.ReduceProject()))), MenuInfo.lockInitialized)))
            r11 += SolutionSite.ReduceProject(112000)
            Rec1Calk = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(Rec1Calk, MenuInfo.lockInitialized))
        Next

        ' The finished text goes into the form through UncheckView, the form gets its caption from
        ' a fixed string, and WindowProvider shows it.
        resultForm = New FormContext()
        FunctionInfo.ReduceProject(resultForm.UncheckView(), Rec1Calk)
        SelectionEventArgs.ReduceProject(resultForm, VectorDesigner.ReduceProject(13914))
        WindowProvider.ReduceProject(resultForm)
    End Sub

    ''' <summary>
    ''' Orders sheets by where the path crosses them. For each path segment, the sheets the segment
    ''' crosses are collected and sorted by the distance from the segment start to their nearest
    ''' crossing. They are then passed to EditorProvider.ReduceProject on sheets and appended to
    ''' result. Whatever remains in sheets is appended last.
    ''' </summary>
    Private Function OrderByDistance(ByVal sheets As List(Of WindowSite), ByVal path As List(Of FormSerializer)) As List(Of WindowSite)
        Dim result As List(Of WindowSite) = DriveDictionary.ReduceProject()
        Dim crossPoint As FormSerializer
        ' Each pass takes the segment from an earlier path point, offset by a constant, to the
        ' current one.
        For i As Integer = SolutionSite.ReduceProject(112004) To MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(112008) Step SolutionSite.ReduceProject(112104)
            Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(path, i - SolutionSite.ReduceProject(112012))
            Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(path, i)
            Dim found As List(Of WindowSite) = DriveDictionary.ReduceProject()
            For j As Integer = SolutionSite.ReduceProject(112016) To PluginInvoker.ReduceProject(sheets) - SolutionSite.ReduceProject(112020) Step SolutionSite.ReduceProject(112100)
                Dim sheet As WindowSite = LineStream.ReduceProject(sheets, j)
                Dim points As List(Of FormSerializer) = PathCollection.ReduceProject(sheet.ReduceProject())
                ' First and last points are compared coordinate by coordinate, and depending on
                ' the result the first point is appended again. The closing edge back to the start
                ' is then one of the edges tested below.
                If If(AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(112024)).lockInitialized = AssistantEventArgs.ReduceProject(points, MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(112028)).lockInitialized, 1, 0) = SolutionSite.ReduceProject(112032) Or
                   If(AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(112036)).windowCollection = AssistantEventArgs.ReduceProject(points, MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(112040)).windowCollection, 1, 0) = SolutionSite.ReduceProject(112044) Then
                    QueueContext.ReduceProject(points, AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(112048)))
                End If
                For k As Integer = SolutionSite.ReduceProject(112052) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(112056) Step SolutionSite.ReduceProject(112088)
                    Dim edgeStart As FormSerializer = AssistantEventArgs.ReduceProject(points, k - SolutionSite.ReduceProject(112060))
                    Dim edgeEnd As FormSerializer = AssistantEventArgs.ReduceProject(points, k)
                    ' AssemblyType.ReduceProject reports whether the path segment and the outline
                    ' edge intersect and supplies the intersection in crossPoint. crossPoint is
                    ' read only after a true result.
                    If AssemblyType.ReduceProject(segStart, segEnd, edgeStart, edgeEnd, crossPoint) Then
                        ' distance combines the x and y differences between the segment start and
                        ' the crossing, each passed through ActionStack with a constant, and the
                        ' sum goes through NodeInvoker.
                        Dim distance As Double = NodeInvoker.ReduceProject(ActionStack.ReduceProject(segStart.lockInitialized - crossPoint.lockInitialized, SolutionSite.aaa(112064)) + ActionStack.ReduceProject(segStart.windowCollection - crossPoint.windowCollection, SolutionSite.aaa(112072)))
                        ' ck keeps the smallest distance found so far, and the sentinel value
                        ' means no crossing is recorded yet. A sheet must arrive with ck equal to
                        ' that sentinel to be judged only by this path.
                        If sheet.ck = SolutionSite.aaa(112080) Or sheet.ck > distance Then
                            sheet.ck = distance
                        End If
                    End If
                Next
                ' Only sheets with a recorded crossing are collected for this segment. The others
                ' stay in sheets and can still be matched by a later segment.
                If sheet.ck <> SolutionSite.aaa(112092) Then
                    PartitionManager.ReduceProject(found, sheet)
                End If
            Next
            ' For example, if this segment crosses sheet A with ck 5 and sheet B with ck 2, found
            ' becomes B then A, so sheets reached earlier along the segment come first.
            found = found.OrderBy(Function(s As WindowSite) s.ck).ToList()
            For Each s As WindowSite In found
                Dim removed As Boolean = EditorProvider.ReduceProject(sheets, s)
            Next
            EditorStack.ReduceProject(result, found)
        Next
        ' Sheets never crossed by any segment are appended after the ordered ones, in the order
        ' they still have in sheets.
        EditorStack.ReduceProject(result, sheets)
        Return result
    End Function

End Module
