' Event handlers for a form that edits one CAD entity, whose ObjectId is kept in qf.
' BuildAssistant checks the form's inputs one by one and hands each accepted value to
' FunctionConverter.pathHeader. It builds an ordered list pZDs and passes it to pathHeader
' together with qf. ConnectNode opens the entity, works out its bounding rectangle, widens it and
' passes the corners on before prompting for a point. DisposeXmlFile opens the entity and hands it
' to SymbolLayout. The grid handlers add rows, remove rows, renumber rows and fill a cell from a
' button click. BuildAssistant and DisposeXmlFile both end by setting qd and qe and passing the
' form to RegistryDictionary; the fields qf and qg are shared across the handlers.
Imports Teigha.DatabaseServices
Imports RenraDor.c
Imports RenraDor

Partial Public Class AssemblyContext
    Inherits System.Windows.Forms.Form

    Private pathHeader As System.ComponentModel.IContainer

    ''' <summary>
    ''' Set from constants at the end of BuildAssistant and DisposeXmlFile, just before
    ''' RegistryDictionary receives the form.
    ''' </summary>
    Public qd As Boolean
    ''' <summary>
    ''' Paired with qd: the same two handlers set both flags, each from its own constant.
    ''' </summary>
    Public qe As Boolean
    ''' <summary>
    ''' Entity the handlers work on: opened through TextFileQueue in ConnectNode and DisposeXmlFile,
    ''' given to PageLayout for its points, and passed with pZDs to pathHeader at the end of
    ''' BuildAssistant.
    ''' </summary>
    Public qf As ObjectId
    ''' <summary>
    ''' Gates most input checks in BuildAssistant: a check that fails only stops the handler when qg
    ''' is True. It also decides whether the grid rows are checked even when there are none.
    ''' </summary>
    Public qg As Boolean

    ''' <summary>
    ''' Runs a fixed series of steps: store a value in pathHeader, check its source field, and on a
    ''' failed check show a message and Return. Because of that order, an early Return leaves
    ''' pathHeader holding every value stored so far, and the closing steps at the end never run.
    ''' The later checks also add values to pZDs, whose order is fixed by the order of the calls.
    ''' </summary>
    Private Sub BuildAssistant(ByVal sender As Object, ByVal e As EventArgs)
        Dim headText As String
        Dim pZDs As List(Of Object)
        Dim searchValue As String
        Dim gaiKds As Integer
        Dim zYlou As Boolean

        ' When this test is False, all checks and the pathHeader hand-off are skipped, and only
        ' the closing FormatForm, qd/qe and RegistryDictionary steps run.
        If AspectAttribute.NavigateCondition(ShowDrive(), ChangeDomain()) Then
            FunctionConverter.pathHeader.eu = RemoveAddin()

            ' VB's And does not short-circuit, so EmulatorSettings runs even when qg is False.
            ' Only the message and the Return depend on qg.
            If EmulatorSettings.NavigateCondition(FunctionConverter.pathHeader.eu) = ConditionFactory.NavigateCondition(137768) And qg Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(44234))
                Return
            End If

            FunctionConverter.pathHeader.uriLength = adn()

            If EmulatorSettings.NavigateCondition(FunctionConverter.pathHeader.uriLength) = ConditionFactory.NavigateCondition(137772) And qg Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(44321))
                Return
            End If

            ' The field's value reaches pathHeader before the check below reads the same field
            ' again, so a rejected value has already been stored.
            FunctionConverter.pathHeader.NavigateCondition(ConnectionOptions.NavigateCondition(LoadForm()))

            ' The field's text, an empty string and a constant flag go to TemplateQueue. The
            ' result is tested against a constant, and with qg set a match shows the message and
            ' ends the handler.
            If TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(LoadForm())), "", CBool(ConditionFactory.NavigateCondition(137776))) = ConditionFactory.NavigateCondition(137780) And qg Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(44400))
                Return
            End If

            FunctionConverter.pathHeader.SearchServer(ConnectionOptions.NavigateCondition(DisposeActivator()))

            If TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(DisposeActivator())), "", CBool(ConditionFactory.NavigateCondition(137784))) = ConditionFactory.NavigateCondition(137788) And qg Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(44493))
                Return
            End If

            ' Stored without any check, so this value cannot stop the handler.
            FunctionConverter.pathHeader.HideTreeNode(DeviceDictionary.NavigateCondition(ExitAspect()))

            FunctionConverter.pathHeader.ShowPath(ConnectionOptions.NavigateCondition(SearchPackage()))

            If TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(SearchPackage())), "", CBool(ConditionFactory.NavigateCondition(137792))) = ConditionFactory.NavigateCondition(137796) And qg Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(44562))
                Return
            End If

            FunctionConverter.pathHeader.PublishConnection(ConnectionOptions.NavigateCondition(FreeCommand()))

            If TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(FreeCommand())), "", CBool(ConditionFactory.NavigateCondition(137800))) = ConditionFactory.NavigateCondition(137804) And qg Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(44643))
                Return
            End If

            ' The three tests are not exclusive: when more than one is True, the last one assigned
            ' wins. When none is True, headText is still Nothing when it reaches
            ' DisconnectTextFile.
            If DeploymentDesigner.NavigateCondition(AddDevice()) Then
                headText = TreeNodeSerializer.NavigateCondition(5882)
            End If

            If DeploymentDesigner.NavigateCondition(DisableProcess()) Then
                headText = TreeNodeSerializer.NavigateCondition(5885)
            End If

            If DeploymentDesigner.NavigateCondition(FormatContext()) Then
                headText = TreeNodeSerializer.NavigateCondition(5888)
            End If

            FunctionConverter.pathHeader.DisconnectTextFile(headText)

            FunctionConverter.pathHeader.acg()

            ' pZDs starts empty here and is given values in a fixed sequence: one key string, the
            ' field values, the GenerateForm number, the NavigateBitmap flag, three more fields, a
            ' closing key string, and then the ado() value through ConfigEventArgs.
            pZDs = EmulatorConverter.NavigateCondition()

            ReferenceLoader.NavigateCondition(pZDs, TreeNodeSerializer.NavigateCondition(10257))

            ReferenceLoader.NavigateCondition(pZDs, ConnectionOptions.NavigateCondition(DisconnectDrive()))

            If TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(DisconnectDrive())), "", CBool(ConditionFactory.NavigateCondition(137808))) = ConditionFactory.NavigateCondition(137812) And qg Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(44742))
                Return
            End If

            ' Fires when pathHeader's test of the field against the key string yields the
            ' constant, and also either qg is set or the field passes the same TemplateQueue test
            ' used above. Unlike the plain checks, this one also calls MemoryTable with the same
            ' two arguments as the opening AspectAttribute test before returning.
            If If(FunctionConverter.pathHeader.NavigateCondition(ConnectionOptions.NavigateCondition(DisconnectDrive()), TreeNodeSerializer.NavigateCondition(44835)), 1, 0) = ConditionFactory.NavigateCondition(137816) And (qg Or If(TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(DisconnectDrive())), "", CBool(ConditionFactory.NavigateCondition(137820))) = ConditionFactory.NavigateCondition(137824), 1, 0) = ConditionFactory.NavigateCondition(137828)) Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(44862))
                MemoryTable.NavigateCondition(ShowDrive(), ChangeDomain())
                Return
            End If

            ReferenceLoader.NavigateCondition(pZDs, ConnectionOptions.NavigateCondition(GenerateMemory()))

            If TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(GenerateMemory())), "", CBool(ConditionFactory.NavigateCondition(137832))) = ConditionFactory.NavigateCondition(137836) And qg Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(44969))
                Return
            End If

            ' Same two-part rule as the DisconnectDrive check, applied to the GenerateMemory field
            ' with its own key string and message.
            If If(FunctionConverter.pathHeader.NavigateCondition(ConnectionOptions.NavigateCondition(GenerateMemory()), TreeNodeSerializer.NavigateCondition(45070)), 1, 0) = ConditionFactory.NavigateCondition(137840) And (qg Or If(TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(GenerateMemory())), "", CBool(ConditionFactory.NavigateCondition(137844))) = ConditionFactory.NavigateCondition(137848), 1, 0) = ConditionFactory.NavigateCondition(137852)) Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(45129))
                MemoryTable.NavigateCondition(ShowDrive(), ChangeDomain())
                Return
            End If

            ReferenceLoader.NavigateCondition(pZDs, ConnectionOptions.NavigateCondition(FreeStream()))

            If TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(FreeStream())), "", CBool(ConditionFactory.NavigateCondition(137856))) = ConditionFactory.NavigateCondition(137860) And qg Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(45244))
                Return
            End If

            ' Here the first part of the rule comes from ToolboxEditor.SearchServer on the field's
            ' value rather than from pathHeader, and the second part is the usual TemplateQueue
            ' test.
            If If(ToolboxEditor.SearchServer(CObj(ConnectionOptions.NavigateCondition(FreeStream()))), 1, 0) = ConditionFactory.NavigateCondition(137864) And (qg Or If(TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(FreeStream())), "", CBool(ConditionFactory.NavigateCondition(137868))) = ConditionFactory.NavigateCondition(137872), 1, 0) = ConditionFactory.NavigateCondition(137876)) Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(45315))
                MemoryTable.NavigateCondition(ShowDrive(), ChangeDomain())
                Return
            End If

            ' This field is read through ImageOptions instead of ConnectionOptions, but it is
            ' added and checked in the same way.
            ReferenceLoader.NavigateCondition(pZDs, ImageOptions.NavigateCondition(EditForm()))

            If TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ImageOptions.NavigateCondition(EditForm())), "", CBool(ConditionFactory.NavigateCondition(137880))) = ConditionFactory.NavigateCondition(137884) And qg Then
                Dim msgResult As DialogResult
                msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(45400))
                Return
            End If

            ' The number QueueSerializer reads from GenerateForm becomes text through
            ' PackageCollection before it joins pZDs. RebuildView reads an index from CloseContext
            ' the same way.
            gaiKds = QueueSerializer.NavigateCondition(GenerateForm())
            ReferenceLoader.NavigateCondition(pZDs, PackageCollection.NavigateCondition(gaiKds))

            zYlou = DeploymentDesigner.NavigateCondition(NavigateBitmap())
            ReferenceLoader.NavigateCondition(pZDs, ActivatorCollection.NavigateCondition(zYlou))

            ' Only with qg set does the NavigateBitmap flag choose which fields must pass:
            ' RemoveDeployment when it is True, otherwise both ExitEditor and QuoteTreeNode. All
            ' three are still added to pZDs below, whichever branch ran.
            If qg Then
                If DeploymentDesigner.NavigateCondition(NavigateBitmap()) Then
                    If TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(RemoveDeployment())), "", CBool(ConditionFactory.NavigateCondition(137888))) = ConditionFactory.NavigateCondition(137892) Then
                        Dim msgResult As DialogResult
                        msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(45467))
                        Return
                    End If
                Else
                    If TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(ExitEditor())), "", CBool(ConditionFactory.NavigateCondition(137896))) = ConditionFactory.NavigateCondition(137900) Then
                        Dim msgResult As DialogResult
                        msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(45582))
                        Return
                    End If

                    If TemplateQueue.NavigateCondition(IconSet.NavigateCondition(ConnectionOptions.NavigateCondition(QuoteTreeNode())), "", CBool(ConditionFactory.NavigateCondition(137904))) = ConditionFactory.NavigateCondition(137908) Then
                        Dim msgResult As DialogResult
                        msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(45687))
                        Return
                    End If
                End If
            End If

            ' With qg set, the loop runs over whatever rows exist, so an empty grid passes.
            ' Without qg, it runs only when TemplateContext reports more rows than the constant.
            If qg Or TemplateContext.NavigateCondition(StoreProvider.NavigateCondition(ProcessDialog())) > ConditionFactory.NavigateCondition(137912) Then
                For Each row As DataGridViewRow In StoreProvider.NavigateCondition(ProcessDialog())
                    ' Takes the cell at a fixed column of each row and turns it into a string,
                    ' which is the only value checked per row.
                    searchValue = Emulator.NavigateCondition(ProcessInvoker.NavigateCondition(ActivatorContext.NavigateCondition(StoreSite.NavigateCondition(row), ConditionFactory.NavigateCondition(137916))))

                    ' Rows whose text does not match under the TemplateQueue test are checked by
                    ' pathHeader, and the first row that fails ends the handler after MemoryTable
                    ' is called.
                    If TemplateQueue.NavigateCondition(searchValue, "", CBool(ConditionFactory.NavigateCondition(137920))) <> ConditionFactory.NavigateCondition(137924) Then
                        If Not FunctionConverter.pathHeader.NavigateCondition(searchValue, TreeNodeSerializer.NavigateCondition(45776)) Then
                            Dim msgResult As DialogResult
                            msgResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(45811))
                            MemoryTable.NavigateCondition(ShowDrive(), ChangeDomain())
                            Return
                        End If
                    End If
                Next
            End If

            ' These three fields and the final key string are added only after every check above
            ' has passed.
            ReferenceLoader.NavigateCondition(pZDs, ConnectionOptions.NavigateCondition(RemoveDeployment()))
            ReferenceLoader.NavigateCondition(pZDs, ConnectionOptions.NavigateCondition(ExitEditor()))
            ReferenceLoader.NavigateCondition(pZDs, ConnectionOptions.NavigateCondition(QuoteTreeNode()))
            ReferenceLoader.NavigateCondition(pZDs, TreeNodeSerializer.NavigateCondition(45932))
            ConfigEventArgs.NavigateCondition(pZDs, ado())

            ' Hands the entity id and the finished list to pathHeader in one call. This is the
            ' only place qf is used in this handler.
            FunctionConverter.pathHeader.NavigateCondition(qf, pZDs)
        End If

        ' Reached either when the opening test fails or when every check has passed. It also runs
        ' in the same order at the end of DisposeXmlFile.
        FormatForm(ProcessService.NavigateCondition(RegistrySerializer.NavigateCondition()), DeploymentTable.NavigateCondition())
        qd = CBool(ConditionFactory.NavigateCondition(137928))
        qe = CBool(ConditionFactory.NavigateCondition(137932))

        RegistryDictionary.NavigateCondition(Me)

    End Sub

    ''' <summary>
    ''' Maps the index read from CloseContext to one of eight key strings for PaneService. Cases 1,
    ''' 3 and 7 share one key, and cases 4, 5 and 6 share another.
    ''' </summary>
    Private Sub RebuildView(ByVal sender As Object, ByVal e As EventArgs)
        Dim selectedIndex As Integer = QueueSerializer.NavigateCondition(CloseContext())

        ' The index is shifted by a constant so the cases start at 0. For example, an index equal
        ' to that constant plus 5 picks case 5. Any result outside 0 to 7 matches no case, and
        ' nothing is called.
        Select Case selectedIndex - ConditionFactory.NavigateCondition(137936)
            Case 0
                PaneService.NavigateCondition(AllocateMenu(), AssemblySet.HideTreeNode(TreeNodeSerializer.NavigateCondition(45948)))
            Case 1
                PaneService.NavigateCondition(AllocateMenu(), AssemblySet.HideTreeNode(TreeNodeSerializer.NavigateCondition(45941)))
            Case 2
                PaneService.NavigateCondition(AllocateMenu(), AssemblySet.HideTreeNode(TreeNodeSerializer.NavigateCondition(45955)))
            Case 3
                PaneService.NavigateCondition(AllocateMenu(), AssemblySet.HideTreeNode(TreeNodeSerializer.NavigateCondition(45941)))
            Case 4
                PaneService.NavigateCondition(AllocateMenu(), AssemblySet.HideTreeNode(TreeNodeSerializer.NavigateCondition(45962)))
            Case 5
                PaneService.NavigateCondition(AllocateMenu(), AssemblySet.HideTreeNode(TreeNodeSerializer.NavigateCondition(45962)))
            Case 6
                PaneService.NavigateCondition(AllocateMenu(), AssemblySet.HideTreeNode(TreeNodeSerializer.NavigateCondition(45962)))
            Case 7
                PaneService.NavigateCondition(AllocateMenu(), AssemblySet.HideTreeNode(TreeNodeSerializer.NavigateCondition(45941)))
        End Select
    End Sub

    ''' <summary>
    ''' Finds the box around entity qf, widens it by a fraction of its size on every side, passes
    ''' the corners on and prompts for a point. All of this happens inside one editor interaction
    ''' and one transaction.
    ''' </summary>
    Private Sub ConnectNode(ByVal sender As Object, ByVal e As EventArgs)

        Dim gzlxs As List(Of AspectContext)
        Dim pointNumCount As Long
        Dim tdb As Teigha.DatabaseServices.Database
        Dim acDoc As HostMgd.ApplicationServices.Document
        Dim pointX As Double
        Dim pointY As Double

        '记录当前对象的外包矩形
        Dim rectMin(ConditionFactory.NavigateCondition(137940) - 1) As Double
        ' Both arrays are sized from constants and filled from ConditionFactory.zw below. These
        ' starting values remain only if the entity is not a circle and the point loop runs no
        ' iterations.
        Dim rectMax(ConditionFactory.NavigateCondition(137944) - 1) As Double

        gzlxs = ClientList.NavigateCondition()

        acDoc = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        tdb = PartitionScope.NavigateCondition(acDoc)

        ' The editor interaction is opened for this form and encloses the transaction, so both are
        ' disposed in reverse order when the Using blocks end.
        Using acEd As HostMgd.EditorInput.EditorUserInteraction = DriveCollection.NavigateCondition(Me)
            Using tr As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(tdb))
                Dim pointResult As HostMgd.EditorInput.PromptPointResult
                Dim gz As Entity = TextFileQueue.NavigateCondition(tr, qf, CType(ConditionFactory.NavigateCondition(137948), OpenMode))
                rectMin(ConditionFactory.NavigateCondition(137952)) = ConditionFactory.zw(137956)
                rectMin(ConditionFactory.NavigateCondition(137964)) = ConditionFactory.zw(137968)
                rectMin(ConditionFactory.NavigateCondition(137976)) = ConditionFactory.zw(137980)
                rectMax(ConditionFactory.NavigateCondition(137988)) = ConditionFactory.zw(137992)
                rectMax(ConditionFactory.NavigateCondition(138000)) = ConditionFactory.zw(138004)
                rectMax(ConditionFactory.NavigateCondition(138012)) = ConditionFactory.zw(138016)
                ' For a circle, each bound is a coordinate from ResourceLayout plus or minus the
                ' value from ServerManager, with no point loop.
                If TypeOf gz Is Circle Then
                    Dim gzCircle As Circle = CType(gz, Circle)
                    rectMax(ConditionFactory.NavigateCondition(138024)) = AssemblyFactory.NavigateCondition(ResourceLayout.NavigateCondition(gzCircle), ConditionFactory.NavigateCondition(138028)) + ServerManager.NavigateCondition(gzCircle)
                    rectMax(ConditionFactory.NavigateCondition(138032)) = AssemblyFactory.NavigateCondition(ResourceLayout.NavigateCondition(gzCircle), ConditionFactory.NavigateCondition(138036)) + ServerManager.NavigateCondition(gzCircle)
                    rectMin(ConditionFactory.NavigateCondition(138040)) = AssemblyFactory.NavigateCondition(ResourceLayout.NavigateCondition(gzCircle), ConditionFactory.NavigateCondition(138044)) - ServerManager.NavigateCondition(gzCircle)
                    rectMin(ConditionFactory.NavigateCondition(138048)) = AssemblyFactory.NavigateCondition(ResourceLayout.NavigateCondition(gzCircle), ConditionFactory.NavigateCondition(138052)) - ServerManager.NavigateCondition(gzCircle)
                Else
                    '线或面
                    gzlxs = PageLayout.NavigateCondition(qf, "", CBool(ConditionFactory.NavigateCondition(138056)), ConditionFactory.NavigateCondition(138060))
                    ' Points come from PageLayout for qf. The loop runs from a start index to the
                    ' count minus a constant, so a list that is too short skips the loop.
                    pointNumCount = Assistant.NavigateCondition(gzlxs) - ConditionFactory.NavigateCondition(138064)
                    For i As Long = ConditionFactory.NavigateCondition(138068) To pointNumCount Step ConditionFactory.NavigateCondition(138124)
                        pointX = QueueCollection.NavigateCondition(gzlxs, CInt(i)).pathHeader
                        pointY = QueueCollection.NavigateCondition(gzlxs, CInt(i)).messageEnabled

                        ' Config.SearchServer receives the arrays and the point before the inline
                        ' update. At the start index, its effect on the four bounds is replaced by
                        ' the reset that follows.
                        Config.SearchServer(rectMin, rectMax, pointX, pointY)

                        ' At the start index, the box collapses onto that point. After that, each
                        ' point only pushes a bound outward. For example, points (2,5), (6,1) and
                        ' (4,9) give a minimum of (2,1) and a maximum of (6,9).
                        If i = ConditionFactory.NavigateCondition(138072) Then
                            rectMin(ConditionFactory.NavigateCondition(138076)) = pointX
                            rectMax(ConditionFactory.NavigateCondition(138080)) = pointX
                            rectMin(ConditionFactory.NavigateCondition(138084)) = pointY
                            rectMax(ConditionFactory.NavigateCondition(138088)) = pointY
                        Else
                            If pointX < rectMin(ConditionFactory.NavigateCondition(138092)) Then rectMin(ConditionFactory.NavigateCondition(138096)) = pointX
                            If pointY < rectMin(ConditionFactory.NavigateCondition(138100)) Then rectMin(ConditionFactory.NavigateCondition(138104)) = pointY
                            If pointX > rectMax(ConditionFactory.NavigateCondition(138108)) Then rectMax(ConditionFactory.NavigateCondition(138112)) = pointX
                            If pointY > rectMax(ConditionFactory.NavigateCondition(138116)) Then rectMax(ConditionFactory.NavigateCondition(138120)) = pointY
                        End If
                    Next
                End If
                ClientService.NavigateCondition(gz)

                '增加范围
                pointX = (rectMax(ConditionFactory.NavigateCondition(138128)) - rectMin(ConditionFactory.NavigateCondition(138132))) / ConditionFactory.zw(138136)
                ' Each axis margin is that axis's extent divided by a zw constant, so the box
                ' keeps its center. For the box from (2,1) to (6,9), the margins are 4 and 8
                ' divided by that constant. A flat box gets zero margin on its flat axis.
                pointY = (rectMax(ConditionFactory.NavigateCondition(138144)) - rectMin(ConditionFactory.NavigateCondition(138148))) / ConditionFactory.zw(138152)
                rectMax(ConditionFactory.NavigateCondition(138160)) = rectMax(ConditionFactory.NavigateCondition(138164)) + pointX
                rectMax(ConditionFactory.NavigateCondition(138168)) = rectMax(ConditionFactory.NavigateCondition(138172)) + pointY
                rectMin(ConditionFactory.NavigateCondition(138176)) = rectMin(ConditionFactory.NavigateCondition(138180)) - pointX
                rectMin(ConditionFactory.NavigateCondition(138184)) = rectMin(ConditionFactory.NavigateCondition(138188)) - pointY

                ' Corners are passed interleaved as max, min, max, min in the order of these
                ' indices, so changing the argument order changes which value each parameter
                ' receives.
                DriveCollection.NavigateCondition(rectMax(ConditionFactory.NavigateCondition(138192)), rectMin(ConditionFactory.NavigateCondition(138196)), rectMax(ConditionFactory.NavigateCondition(138200)), rectMin(ConditionFactory.NavigateCondition(138204)))

                ' The point prompt is issued through the document's object from DeviceScope after
                ' the corners are set. Its result goes into pointResult.
                pointResult = SolutionResolver.NavigateCondition(DeviceScope.NavigateCondition(acDoc), TreeNodeSerializer.NavigateCondition(45969))

                DatabaseResolver.NavigateCondition(gz)
                DriveSerializer.NavigateCondition(tr)
            End Using
        End Using

        ' Runs after both Using blocks have ended, so the transaction and the editor interaction
        ' are already disposed.
        AssemblySet.ace()

        MethodDesigner.NavigateCondition(Me)

    End Sub

    ''' <summary>
    ''' Fills the two ByRef arrays for entityId. ReDim without Preserve replaces the arrays, so the
    ''' caller always gets new arrays of fixed size and any earlier contents are lost.
    ''' </summary>
    Private Sub QuoteOptions(ByVal entityId As ObjectId, ByRef indexValue() As Integer, ByRef doValue() As Object)
        Dim Code2009 As List(Of Object)
        Dim Data2009 As List(Of Integer) = TreeNodeStream.NavigateCondition()
        Code2009 = EmulatorConverter.NavigateCondition()

        ' The two lists are passed along with the key string and entityId. The code after this
        ' reads Data2009's count and Code2009's entries, so it relies on this call having filled
        ' them.
        Dim result As List(Of Object) =
            DomainStream.NavigateCondition(
                TreeNodeSerializer.NavigateCondition(5611),
                entityId, Data2009, Code2009)

        ' Pcount is the entry count minus a constant. Only the one value matched below leads to
        ' reading the data. Any other count, including an empty list, takes the fallback branch.
        Dim Pcount As Integer = ToolboxResolver.NavigateCondition(Data2009) - ConditionFactory.NavigateCondition(138208)

        ReDim doValue(ConditionFactory.NavigateCondition(138212) - 1)
        ReDim indexValue(ConditionFactory.NavigateCondition(138216) - 1)

        ' On a match, indexValue gets fixed codes. doValue is filled from Code2009, for a range of
        ' positions and then three single ones, each converted by ProcessService.
        If Pcount = ConditionFactory.NavigateCondition(138220) Then
            indexValue(ConditionFactory.NavigateCondition(138224)) = ConditionFactory.NavigateCondition(138228)
            indexValue(ConditionFactory.NavigateCondition(138232)) = ConditionFactory.NavigateCondition(138236)
            indexValue(ConditionFactory.NavigateCondition(138240)) = ConditionFactory.NavigateCondition(138244)
            indexValue(ConditionFactory.NavigateCondition(138248)) = ConditionFactory.NavigateCondition(138252)
            indexValue(ConditionFactory.NavigateCondition(138256)) = ConditionFactory.NavigateCondition(138260)
            indexValue(ConditionFactory.NavigateCondition(138264)) = ConditionFactory.NavigateCondition(138268)
            indexValue(ConditionFactory.NavigateCondition(138272)) = ConditionFactory.NavigateCondition(138276)
            indexValue(ConditionFactory.NavigateCondition(138280)) = ConditionFactory.NavigateCondition(138284)
            indexValue(ConditionFactory.NavigateCondition(138288)) = ConditionFactory.NavigateCondition(138292)
            indexValue(ConditionFactory.NavigateCondition(138296)) = ConditionFactory.NavigateCondition(138300)
            indexValue(ConditionFactory.NavigateCondition(138304)) = ConditionFactory.NavigateCondition(138308)
            For i As Integer = ConditionFactory.NavigateCondition(138312) To ConditionFactory.NavigateCondition(138320) Step ConditionFactory.NavigateCondition(138316)
                doValue(i) = ProcessService.NavigateCondition(MenuItemHelper.NavigateCondition(Code2009, i))
            Next
            doValue(ConditionFactory.NavigateCondition(138324)) = ProcessService.NavigateCondition(MenuItemHelper.NavigateCondition(Code2009, ConditionFactory.NavigateCondition(138328)))
            doValue(ConditionFactory.NavigateCondition(138332)) = ProcessService.NavigateCondition(MenuItemHelper.NavigateCondition(Code2009, ConditionFactory.NavigateCondition(138336)))
            doValue(ConditionFactory.NavigateCondition(138340)) = ProcessService.NavigateCondition(MenuItemHelper.NavigateCondition(Code2009, ConditionFactory.NavigateCondition(138344)))
        Else
            ' Fallback: a range is set to a constant code with blank text. Then two slots are set:
            ' one to the same key string given to DomainStream, and one to a constant.
            For i As Integer = ConditionFactory.NavigateCondition(138348) To ConditionFactory.NavigateCondition(138360) Step ConditionFactory.NavigateCondition(138356)
                indexValue(i) = ConditionFactory.NavigateCondition(138352)
                doValue(i) = ""
            Next
            indexValue(ConditionFactory.NavigateCondition(138364)) = ConditionFactory.NavigateCondition(138368)
            doValue(ConditionFactory.NavigateCondition(138372)) = TreeNodeSerializer.NavigateCondition(5611)
            indexValue(ConditionFactory.NavigateCondition(138376)) = ConditionFactory.NavigateCondition(138380)
            doValue(ConditionFactory.NavigateCondition(138384)) = ConditionFactory.NavigateCondition(138388)
        End If
    End Sub

    ''' <summary>
    ''' Opens qf in the mode given by a constant, hands the entity to SymbolLayout and passes the
    ''' transaction to DriveSerializer before it is disposed. It then ends the same way as
    ''' BuildAssistant.
    ''' </summary>
    Private Sub DisposeXmlFile(ByVal sender As Object, ByVal e As EventArgs)
        Dim tdb As Teigha.DatabaseServices.Database
        Dim acDoc As HostMgd.ApplicationServices.Document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
        tdb = PartitionScope.NavigateCondition(acDoc)

        Using tr As Transaction = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(tdb))
            Dim pao As Entity = TextFileQueue.NavigateCondition(tr, qf, CType(ConditionFactory.NavigateCondition(138392), OpenMode))
            SymbolLayout.NavigateCondition(pao)
            DriveSerializer.NavigateCondition(tr)
        End Using
        qd = CBool(ConditionFactory.NavigateCondition(138396))
        qe = CBool(ConditionFactory.NavigateCondition(138400))
        RegistryDictionary.NavigateCondition(Me)
    End Sub

    ''' <summary>
    ''' Adds a row to the grid that belongs to the clicked button, then fills the new row's cells.
    ''' The sender must be the Button that raised the event, since it is cast directly.
    ''' </summary>
    Private Sub SplitSolution(ByVal sender As Object, ByVal e As EventArgs)
        Dim Rowitem As DataGridViewRow
        Dim activeGridView As DataGridView = Nothing
        Dim activeButtonName As Button = CType(sender, Button)
        ' Each of the three buttons maps to one grid. Any other sender leaves activeGridView as
        ' Nothing, and the calls below receive Nothing.
        If activeButtonName Is RegisterImage() Then
            activeGridView = HideTemplate()
        End If
        If activeButtonName Is SaveNode() Then
            activeGridView = AllocateConfig()
        End If
        If activeButtonName Is UpdateServer() Then
            activeGridView = ProcessDialog()
        End If

        Dim index As Integer
        index = MethodFactory.NavigateCondition(StoreProvider.NavigateCondition(activeGridView))

        ' Rowitem is the row at the row total from TemplateContext minus a constant. If
        ' TemplateContext reports 3, that is the row at index 3 minus the constant.
        Rowitem = LineList.NavigateCondition(StoreProvider.NavigateCondition(activeGridView), TemplateContext.NavigateCondition(StoreProvider.NavigateCondition(activeGridView)) - ConditionFactory.NavigateCondition(138404))
        Dim tempCell As DataGridViewCell = ActivatorContext.NavigateCondition(StoreSite.NavigateCondition(Rowitem), ConditionFactory.NavigateCondition(138408))

        ' The number cell gets the same total as text through PackageCollection, so with a total
        ' of 3 the cell reads 3.
        ConnectionToken.NavigateCondition(tempCell, PackageCollection.NavigateCondition(TemplateContext.NavigateCondition(StoreProvider.NavigateCondition(activeGridView))))

        ' One cell gets an alignment from a constant and a second cell is cleared. Only rows added
        ' from the SaveNode grid also get the fixed key string.
        ResourceStream.NavigateCondition(VectorQueue.NavigateCondition(ActivatorContext.NavigateCondition(StoreSite.NavigateCondition(Rowitem), ConditionFactory.NavigateCondition(138412))), CType(ConditionFactory.NavigateCondition(138416), DataGridViewContentAlignment))
        ConnectionToken.NavigateCondition(ActivatorContext.NavigateCondition(StoreSite.NavigateCondition(Rowitem), ConditionFactory.NavigateCondition(138420)), "")

        If activeButtonName Is SaveNode() Then
            ConnectionToken.NavigateCondition(ActivatorContext.NavigateCondition(StoreSite.NavigateCondition(Rowitem), ConditionFactory.NavigateCondition(138424)), TreeNodeSerializer.NavigateCondition(43376))
        End If

        ' The grid and one cell of the new row are passed to OptionsResolver as the last step,
        ' after the row's cells are filled.
        OptionsResolver.NavigateCondition(activeGridView, ActivatorContext.NavigateCondition(StoreSite.NavigateCondition(Rowitem), ConditionFactory.NavigateCondition(138428)))
    End Sub

    '删除datagridview行
    Private Sub DeleteSymbol(ByVal sender As Object, ByVal e As EventArgs)
        Dim activeGridSeletedRow As DataGridViewSelectedRowCollection
        Dim num As Integer
        Dim activeGridView As DataGridView = Nothing
        Dim activeButton As Button = CType(sender, Button)
        ' Uses the same button-to-grid mapping as SplitSolution but with the delete buttons. An
        ' unmatched sender leaves the grid as Nothing.
        If activeButton Is DetachDeployment() Then
            activeGridView = HideTemplate()
        End If
        If activeButton Is CheckAssembly() Then
            activeGridView = AllocateConfig()
        End If
        If activeButton Is PrintDirectory() Then
            activeGridView = ProcessDialog()
        End If

        ' The selection is read once and then each row in it is handed to MemoryInfo with the
        ' grid's rows for removal.
        activeGridSeletedRow = SelectionFactory.NavigateCondition(activeGridView)

        For Each activeRow As DataGridViewRow In activeGridSeletedRow
            MemoryInfo.NavigateCondition(StoreProvider.NavigateCondition(activeGridView), activeRow)
        Next activeRow

        ' After removal, every remaining row is renumbered in display order from a start constant
        ' by a step constant. For example, deleting the second of four rows gives the three
        ' survivors the start value, then start plus one step, then start plus two steps.
        num = ConditionFactory.NavigateCondition(138432)
        For Each activeRow2 As DataGridViewRow In StoreProvider.NavigateCondition(activeGridView)
            ConnectionToken.NavigateCondition(ActivatorContext.NavigateCondition(StoreSite.NavigateCondition(activeRow2), ConditionFactory.NavigateCondition(138436)), PackageCollection.NavigateCondition(num))
            num += ConditionFactory.NavigateCondition(138440)
        Next activeRow2
    End Sub

    '处理DataGridView按钮点击事件
    Private Sub QuoteOptions(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' Overloads the other QuoteOptions by parameter types. This one handles a grid cell click,
        ' and clicks on cells other than button cells do nothing.
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim clickedCell As DataGridViewCell = VectorResolver.NavigateCondition(dgv)
        If TypeOf clickedCell Is DataGridViewButtonCell Then ' 用户点击了“按钮”的那一行

            ' CopyIcon() gets a key string and an empty string before its result is read.
            ResourceService.NavigateCondition(CopyIcon(), TreeNodeSerializer.NavigateCondition(46060))
            TextFileFactory.NavigateCondition(CopyIcon(), "")

            ' The clicked row's cell is changed only when BuilderSerializer returns the constant.
            ' Any other result leaves the row as it was.
            If BuilderSerializer.NavigateCondition(CopyIcon()) = ConditionFactory.NavigateCondition(138444) Then
                Dim getNowRow As DataGridViewRow = LineList.NavigateCondition(StoreProvider.NavigateCondition(dgv), FormProvider.NavigateCondition(clickedCell))

                ' The row is found from the clicked cell through FormProvider, and a fixed column
                ' of that row gets the value CommandTable reads from CopyIcon().
                ConnectionToken.NavigateCondition(ActivatorContext.NavigateCondition(StoreSite.NavigateCondition(getNowRow), ConditionFactory.NavigateCondition(138448)), CommandTable.NavigateCondition(CopyIcon()))
            End If
        End If
    End Sub

End Class
