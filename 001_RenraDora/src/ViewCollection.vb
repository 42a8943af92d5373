''' <summary>
''' A Windows Forms class whose start-up sets up labels or controls depending on
''' ClientFactory.ReduceProject() and then fills up to five text boxes from parts of
''' ContextDictionary.fl. Command1 and Button4 both build an XmlDocument carrying a fresh Guid, a
''' date and values derived from ContextDictionary.fm, pass it through an AspectDictionary, and
''' combine the result with a second Guid piece. Command1 shows the result in AutorizeKey and passes
''' it to MethodService. Button4 posts it as JSON through FreeStream(url, body) and acts on the
''' reply's status fields. Command3 and the reply path save a key through FreeStream(String), which
''' builds its AspectDictionary from ContextDictionary.fm as it is at call time, so fm is set or
''' cleared before every save. Numbers, indexes and booleans come from DriveQueue.ReduceProject,
''' with each boolean formed as a nonzero test.
''' </summary>
Public Class ViewCollection
    Public ObfuscateGraph As String

    Public Sub New()
        '
        ' Обязательный вызов для поддержки конструктора форм Windows.
        '
        Me.FreeStream()

        Dim parts() As String
        Dim settingsLine As String
        Dim index As Integer
        Dim flag As Boolean
        ' ClientFactory.ReduceProject() chooses between two start-up states. When it returns True,
        ' LblUser, LblData and DaysOfEnd get values derived from ContextDictionary. When it
        ' returns False, a message is shown through PartitionSettings, and several controls get
        ' DriveQueue-derived booleans through StubSet and ConnectionManager.
        If ClientFactory.ReduceProject() Then
            index = DriveQueue.ReduceProject(2836)
            flag = DriveQueue.ReduceProject(2840) <> 0
            ' DiskCollection.zr always receives an index and a flag read from two DriveQueue
            ' offsets four apart, such as 2836 and 2840; every zr call in this class follows that
            ' pairing.
            MenuStack.ReduceProject(Me.LblUser, DiskCollection.zr(index, flag))
            MenuStack.ReduceProject(Me.LblData, DialogResolver.ReduceProject(ContextDictionary.fn))
            MenuStack.ReduceProject(Me.DaysOfEnd, PluginSerializer.ReduceProject(ContextDictionary.windowHeader))
        Else
            index = DriveQueue.ReduceProject(2844)
            flag = DriveQueue.ReduceProject(2848) <> 0
            Dim prompt As String = DiskCollection.zr(index, flag)
            Dim titleIndex As Integer = DriveQueue.ReduceProject(2852)
            Dim titleFlag As Boolean = DriveQueue.ReduceProject(2856) <> 0
            PartitionSettings.ReduceProject(prompt, DiskCollection.zr(titleIndex, titleFlag), DriveQueue.ReduceProject(2860), DriveQueue.ReduceProject(2864))
            StubSet.ReduceProject(Me.Command1, DriveQueue.ReduceProject(2868) <> 0)
            StubSet.ReduceProject(Me.Button4, DriveQueue.ReduceProject(2872) <> 0)
            StubSet.ReduceProject(Me.RegistrGr, DriveQueue.ReduceProject(2876) <> 0)
            ConnectionManager.ReduceProject(Me.Info, DriveQueue.ReduceProject(2880) <> 0)
            ConnectionManager.ReduceProject(Me.Frame1, DriveQueue.ReduceProject(2884) <> 0)
            ' Runs after Frame1 has received its own setting, so whatever ActivityConverter reads
            ' from Frame1 reflects that call. RegistrGr thus gets a second value here after its
            ' StubSet call above.
            AssistantTable.ReduceProject(Me.RegistrGr, ActivityConverter.ReduceProject(Me.Frame1))
        End If
        settingsLine = ContextDictionary.fl
        ' ToolbarOptions.ReduceProject turns fl into the parts array, using a value from
        ' OutlineProvider entry 4499 and a DriveQueue number; the five boxes below index into this
        ' array.
        parts = ToolbarOptions.ReduceProject(settingsLine, TextFileSettings.ReduceProject(OutlineProvider.ReduceProject(4499)), DriveQueue.ReduceProject(2888))
        ' The empty Catch swallows every exception, including an index past the end of parts when
        ' fl yields fewer pieces than an offset asks for. Boxes after the failing one then keep
        ' their current contents.
        Try
            ' Each box is filled only when its part, after ConfigEventArgs.ReduceProject with
            ' OutlineProvider entry 1 and an empty string, is compared with an empty string by
            ' DeviceLoader and the result differs from the DriveQueue reference. The tested part
            ' and the assigned part use separate DriveQueue offsets.
            If DeviceLoader.ReduceProject(ConfigEventArgs.ReduceProject(parts(DriveQueue.ReduceProject(2892)), OutlineProvider.ReduceProject(1), ""), "", DriveQueue.ReduceProject(2896) <> 0) <> DriveQueue.ReduceProject(2900) Then
                ActionQueue.ReduceProject(Me.textBox1, parts(DriveQueue.ReduceProject(2904)))
            End If
            If DeviceLoader.ReduceProject(ConfigEventArgs.ReduceProject(parts(DriveQueue.ReduceProject(2908)), OutlineProvider.ReduceProject(1), ""), "", DriveQueue.ReduceProject(2912) <> 0) <> DriveQueue.ReduceProject(2916) Then
                ActionQueue.ReduceProject(Me.textBox2, parts(DriveQueue.ReduceProject(2920)))
            End If
            If DeviceLoader.ReduceProject(ConfigEventArgs.ReduceProject(parts(DriveQueue.ReduceProject(2924)), OutlineProvider.ReduceProject(1), ""), "", DriveQueue.ReduceProject(2928) <> 0) <> DriveQueue.ReduceProject(2932) Then
                ActionQueue.ReduceProject(Me.textBox3, parts(DriveQueue.ReduceProject(2936)))
            End If
            If DeviceLoader.ReduceProject(ConfigEventArgs.ReduceProject(parts(DriveQueue.ReduceProject(2940)), OutlineProvider.ReduceProject(1), ""), "", DriveQueue.ReduceProject(2944) <> 0) <> DriveQueue.ReduceProject(2948) Then
                ActionQueue.ReduceProject(Me.textBox5, parts(DriveQueue.ReduceProject(2952)))
            End If
            If DeviceLoader.ReduceProject(ConfigEventArgs.ReduceProject(parts(DriveQueue.ReduceProject(2956)), OutlineProvider.ReduceProject(1), ""), "", DriveQueue.ReduceProject(2960) <> 0) <> DriveQueue.ReduceProject(2964) Then
                ActionQueue.ReduceProject(Me.textBox6, parts(DriveQueue.ReduceProject(2968)))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Passes the form to DeviceAttribute.ReduceProject, the same call that ends Command3 and the
    ''' Button4 reply path once a ClientFactory check succeeds.
    ''' </summary>
    Private Sub FreeStream(ByVal sender As Object, ByVal e As EventArgs) Handles button3.Click
        DeviceAttribute.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' Derives a folder from DirectoryResolver through three helper calls and PartitionLayout.
    ''' TreeNodeList.ReduceProject then combines that folder with a zr name. StreamSet.ReduceProject
    ''' receives the form, that path, a DriveQueue number and a second zr value.
    ''' </summary>
    Private Sub UpdateDialog(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim helpFile As String = AspectConverter.ReduceProject(ActivityList.ReduceProject(DockingPaneDictionary.ReduceProject(DirectoryResolver.ReduceProject())))
        Dim folder As String = PartitionLayout.ReduceProject(helpFile)
        Dim helpPath As String
        Dim index As Integer = DriveQueue.ReduceProject(2176)
        Dim flag As Boolean = DriveQueue.ReduceProject(2180) <> 0
        helpPath = TreeNodeList.ReduceProject(folder, DiskCollection.zr(index, flag))
        Dim navigator As Integer = DriveQueue.ReduceProject(2184)
        index = DriveQueue.ReduceProject(2188)
        flag = DriveQueue.ReduceProject(2192) <> 0
        StreamSet.ReduceProject(Me, helpPath, navigator, DiskCollection.zr(index, flag))
    End Sub

    ''' <summary>
    ''' Both link handlers hand ProcessOptions.ReduceProject an OutlineProvider entry combined with
    ''' the link label's text as read by ComponentInfo. They differ only in the entry (2389 or 2412)
    ''' and the label.
    ''' </summary>
    Private Sub FreeStream(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabel1.LinkClicked
        ProcessOptions.ReduceProject(TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(2389), ComponentInfo.ReduceProject(Me.linkLabel1)))
    End Sub

    Private Sub UpdateDialog(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabel2.LinkClicked
        ProcessOptions.ReduceProject(TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(2412), ComponentInfo.ReduceProject(Me.linkLabel2)))
    End Sub

    ''' <summary>
    ''' Failures anywhere before the final dialog go to the outer Catch. A failure of
    ''' ActivatorProvider or MethodService is handled by the inner Catch, so the info dialog still
    ''' appears afterwards.
    ''' </summary>
    Private Sub ExtractPciture(ByVal sender As Object, ByVal e As EventArgs) Handles Command1.Click
        Dim encoded As String
        Dim requestDate As Date
        Dim prefix As String
        Dim answer As Object
        Dim root As System.Xml.XmlElement
        Dim declaration As System.Xml.XmlProcessingInstruction
        Dim details As System.Xml.XmlElement
        Dim document As System.Xml.XmlDocument
        Dim request As String, keyText As String
        Dim crypto As AspectDictionary
        Dim innerError As Exception, outerError As Exception
        Dim index As Integer
        Dim flag As Boolean
        Dim index2 As Integer
        Dim flag2 As Boolean
        Try
            ' fk and fm are set before fm is tested. keyText and every key-derived value below
            ' come from this fm, which TextFileSet.ReduceProject computes from two DriveQueue
            ' flags.
            ContextDictionary.fk = DriveQueue.ReduceProject(2196) <> 0
            ContextDictionary.fm = TextFileSet.ReduceProject(DriveQueue.ReduceProject(2200) <> 0, DriveQueue.ReduceProject(2204) <> 0)
            ' When DeviceLoader's comparison of fm with an empty string gives the DriveQueue
            ' result, the handler sets ContextDictionary.fo, shows OutlineProvider entry 2427 and
            ' returns before any document is built.
            If DeviceLoader.ReduceProject(ContextDictionary.fm, "", DriveQueue.ReduceProject(2208) <> 0) = DriveQueue.ReduceProject(2212) Then
                ContextDictionary.fo = DriveQueue.ReduceProject(2216) <> 0
                PathAttribute.ReduceProject(OutlineProvider.ReduceProject(2427))
                Return
            End If
            ' keyText is computed once. It feeds the first details value, the AspectDictionary
            ' constructor and the text inserted into both composed values below.
            keyText = ResourceOptions.ReduceProject(TextFileSet.aac(ContextDictionary.fm))
            requestDate = StoreStack.ReduceProject()
            document = FunctionConverter.ReduceProject()
            index = DriveQueue.ReduceProject(2220)
            flag = DriveQueue.ReduceProject(2224) <> 0
            Dim versionText As String = DiskCollection.zr(index, flag)
            index2 = DriveQueue.ReduceProject(2228)
            flag2 = DriveQueue.ReduceProject(2232) <> 0
            ' FunctionList.ReduceProject is called with the document and this processing
            ' instruction now, and with the document and root only after root is complete, so the
            ' instruction is attached first.
            declaration = AssistantDesigner.ReduceProject(document, versionText, DiskCollection.zr(index2, flag2))
            FunctionList.ReduceProject(document, declaration)
            index2 = DriveQueue.ReduceProject(2236)
            flag2 = DriveQueue.ReduceProject(2240) <> 0
            Dim rootName As String = DiskCollection.zr(index2, flag2)
            index = DriveQueue.ReduceProject(2244)
            flag = DriveQueue.ReduceProject(2248) <> 0
            root = AssemblySerializer.ReduceProject(document, rootName, DiskCollection.zr(index, flag))
            index2 = DriveQueue.ReduceProject(2252)
            flag2 = DriveQueue.ReduceProject(2256) <> 0
            Dim attributeName As String = DiskCollection.zr(index2, flag2)
            index = DriveQueue.ReduceProject(2260)
            flag = DriveQueue.ReduceProject(2264) <> 0
            EmulatorInvoker.ReduceProject(root, attributeName, DiskCollection.zr(index, flag))
            index2 = DriveQueue.ReduceProject(2268)
            flag2 = DriveQueue.ReduceProject(2272) <> 0
            Dim idName As String = DiskCollection.zr(index2, flag2)
            ' ComponentStack.ReduceProject supplies a fresh Guid whose string form becomes a root
            ' attribute. requestId is overwritten with a second Guid before the prefix is cut, so
            ' the two values are independent.
            Dim requestId As Guid = ComponentStack.ReduceProject()
            EmulatorInvoker.ReduceProject(root, idName, requestId.ToString())
            ' Writes a fixed pair of OutlineProvider entries, 2615 and 2632. AddReference writes
            ' the same name with 2632 or 3995 depending on retry.
            EmulatorInvoker.ReduceProject(root, OutlineProvider.ReduceProject(2615), OutlineProvider.ReduceProject(2632))
            index2 = DriveQueue.ReduceProject(2276)
            flag2 = DriveQueue.ReduceProject(2280) <> 0
            Dim detailsName As String = DiskCollection.zr(index2, flag2)
            index = DriveQueue.ReduceProject(2284)
            flag = DriveQueue.ReduceProject(2288) <> 0
            details = AssemblySerializer.ReduceProject(document, detailsName, DiskCollection.zr(index, flag))
            index2 = DriveQueue.ReduceProject(2292)
            flag2 = DriveQueue.ReduceProject(2296) <> 0
            ' The first details value is keyText passed through TextFileSet.aab, ResourceOptions
            ' and TextFileSet.ReduceProject. The next two come from ProjectHelper and from
            ' requestDate combined with OutlineProvider entry 2639 by ProjectSettings.
            EmulatorInvoker.ReduceProject(details, DiskCollection.zr(index2, flag2), TextFileSet.ReduceProject(ResourceOptions.ReduceProject(TextFileSet.aab(keyText))))
            index2 = DriveQueue.ReduceProject(2300)
            flag2 = DriveQueue.ReduceProject(2304) <> 0
            EmulatorInvoker.ReduceProject(details, DiskCollection.zr(index2, flag2), ProjectHelper.ReduceProject())
            index2 = DriveQueue.ReduceProject(2308)
            flag2 = DriveQueue.ReduceProject(2312) <> 0
            EmulatorInvoker.ReduceProject(details, DiskCollection.zr(index2, flag2), ProjectSettings.ReduceProject(requestDate, OutlineProvider.ReduceProject(2639)))
            ' details joins root, and root joins document, only after all their attributes are
            ' set. DiskDictionary.ReduceProject then turns the finished document into the argument
            ' for the AspectDictionary below.
            FunctionList.ReduceProject(root, details)
            FunctionList.ReduceProject(document, root)
            ' The AspectDictionary is built from keyText through the same chain used for the
            ' inserted text, plus a DriveQueue flag. Its ReduceProject output becomes encoded.
            crypto = New AspectDictionary(TextFileSet.UnregisterProject(TextFileSet.ReduceProject(ResourceOptions.ReduceProject(TextFileSet.aab(keyText)))), DriveQueue.ReduceProject(2316) <> 0)
            encoded = crypto.ReduceProject(DiskDictionary.ReduceProject(document))
            requestId = ComponentStack.ReduceProject()
            ' prefix begins as a piece of the second Guid string, chosen by two DriveQueue
            ' numbers. request combines it with OutlineProvider entry 2660 and encoded, then
            ' passes twice through ConfigEventArgs.ReduceProject with an empty string as last
            ' argument: first for entry 1, then for the EmulatorInfo value.
            prefix = NetworkManager.ReduceProject(requestId.ToString(), DriveQueue.ReduceProject(2320), DriveQueue.ReduceProject(2324))
            request = NetworkContext.ReduceProject(prefix, OutlineProvider.ReduceProject(2660), encoded)
            request = ConfigEventArgs.ReduceProject(request, OutlineProvider.ReduceProject(1), "")
            request = ConfigEventArgs.ReduceProject(request, EmulatorInfo.ReduceProject(), "")
            ' prefix is reused for the displayed text. Two NetworkManager results are taken from
            ' request around a position computed as PackageAttribute.ReduceProject(request) minus
            ' a DriveQueue value, and the key-derived text is placed between them.
            prefix = NetworkContext.ReduceProject(NetworkManager.ReduceProject(request, DriveQueue.ReduceProject(2328), PackageAttribute.ReduceProject(request) - DriveQueue.ReduceProject(2332)), TextFileSet.UnregisterProject(TextFileSet.ReduceProject(ResourceOptions.ReduceProject(TextFileSet.aab(keyText)))), NetworkManager.ReduceProject(request, PackageAttribute.ReduceProject(request) - DriveQueue.ReduceProject(2336), DriveQueue.ReduceProject(2340)))
            ActionQueue.ReduceProject(Me.AutorizeKey, prefix)
            Try
                ' Any exception from ActivatorProvider or from MethodService, whose argument is
                ' recomposed with its own DriveQueue offsets, is kept in innerError. It is
                ' reported with a message built from OutlineProvider entries 2665 and 2782 and
                ' TemplateScope.lockInitialized, and the handler then continues.
                ActivatorProvider.ReduceProject()
                MethodService.ReduceProject(NetworkContext.ReduceProject(NetworkManager.ReduceProject(request, DriveQueue.ReduceProject(2344), PackageAttribute.ReduceProject(request) - DriveQueue.ReduceProject(2348)), TextFileSet.UnregisterProject(TextFileSet.ReduceProject(ResourceOptions.ReduceProject(TextFileSet.aab(keyText)))), NetworkManager.ReduceProject(request, PackageAttribute.ReduceProject(request) - DriveQueue.ReduceProject(2352), DriveQueue.ReduceProject(2356))))
            Catch ex As Exception
                innerError = ex
                PathAttribute.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(OutlineProvider.ReduceProject(2665), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(2782))))
            End Try
            ' lines has DriveQueue(2360) slots. Fifteen assignments alternate eight
            ' OutlineProvider texts with seven copies of the EmulatorInfo value, and every slot
            ' index is read from DriveQueue. ComponentScope.ReduceProject joins the array into one
            ' message.
            Dim lines(DriveQueue.ReduceProject(2360) - 1) As String
            lines(DriveQueue.ReduceProject(2364)) = OutlineProvider.ReduceProject(2829)
            lines(DriveQueue.ReduceProject(2368)) = EmulatorInfo.ReduceProject()
            lines(DriveQueue.ReduceProject(2372)) = OutlineProvider.ReduceProject(2932)
            lines(DriveQueue.ReduceProject(2376)) = EmulatorInfo.ReduceProject()
            lines(DriveQueue.ReduceProject(2380)) = OutlineProvider.ReduceProject(3059)
            lines(DriveQueue.ReduceProject(2384)) = EmulatorInfo.ReduceProject()
            lines(DriveQueue.ReduceProject(2388)) = OutlineProvider.ReduceProject(3158)
            lines(DriveQueue.ReduceProject(2392)) = EmulatorInfo.ReduceProject()
            lines(DriveQueue.ReduceProject(2396)) = OutlineProvider.ReduceProject(3296)
            lines(DriveQueue.ReduceProject(2400)) = EmulatorInfo.ReduceProject()
            lines(DriveQueue.ReduceProject(2404)) = OutlineProvider.ReduceProject(3456)
            lines(DriveQueue.ReduceProject(2408)) = EmulatorInfo.ReduceProject()
            lines(DriveQueue.ReduceProject(2412)) = OutlineProvider.ReduceProject(3614)
            lines(DriveQueue.ReduceProject(2416)) = EmulatorInfo.ReduceProject()
            lines(DriveQueue.ReduceProject(2420)) = OutlineProvider.ReduceProject(3774)
            Dim message As String = ComponentScope.ReduceProject(lines)
            index2 = DriveQueue.ReduceProject(2424)
            flag2 = DriveQueue.ReduceProject(2428) <> 0
            ' answer holds whatever PartitionSettings returns for the message. DockingPaneLayout
            ' compares it with a DialogResult cast from a DriveQueue number, and on a match
            ' ProcessOptions.ReduceProject receives a zr value.
            answer = PartitionSettings.ReduceProject(message, DiskCollection.zr(index2, flag2), DriveQueue.ReduceProject(2432), DriveQueue.ReduceProject(2436))
            If DockingPaneLayout.ReduceProject(answer, CType(DriveQueue.ReduceProject(2440), System.Windows.Forms.DialogResult), DriveQueue.ReduceProject(2444) <> 0) Then
                index2 = DriveQueue.ReduceProject(2448)
                flag2 = DriveQueue.ReduceProject(2452) <> 0
                ProcessOptions.ReduceProject(DiskCollection.zr(index2, flag2))
            End If
        Catch ex As Exception
            ' Outer failures are reported twice: first the exception through PluginHelper and
            ' PathAttribute, then a fixed zr message through PartitionSettings with two DriveQueue
            ' numbers.
            outerError = ex
            PathAttribute.ReduceProject(PluginHelper.ReduceProject(outerError))
            index2 = DriveQueue.ReduceProject(2456)
            flag2 = DriveQueue.ReduceProject(2460) <> 0
            Dim failureText As String = DiskCollection.zr(index2, flag2)
            index = DriveQueue.ReduceProject(2464)
            flag = DriveQueue.ReduceProject(2468) <> 0
            PartitionSettings.ReduceProject(failureText, DiskCollection.zr(index, flag), DriveQueue.ReduceProject(2472), DriveQueue.ReduceProject(2476))
        End Try
    End Sub

    Private Sub ReduceBitmap(ByVal sender As Object, ByVal e As EventArgs) Handles RegistetionKey.TextChanged
        ' Command3 gets one DriveQueue-derived boolean when PackageAttribute of the key text, read
        ' through ReferenceHelper, exceeds the DriveQueue threshold, and a different one
        ' otherwise. Its state therefore follows every edit of RegistetionKey.
        If PackageAttribute.ReduceProject(ReferenceHelper.ReduceProject(Me.RegistetionKey)) > DriveQueue.ReduceProject(2480) Then
            StubSet.ReduceProject(Me.Command3, DriveQueue.ReduceProject(2484) <> 0)
        Else
            StubSet.ReduceProject(Me.Command3, DriveQueue.ReduceProject(2488) <> 0)
        End If
    End Sub

    ''' <summary>
    ''' Up to four checks run in two pairs. The first pair tests ClientFactory.OrderBookmark and the
    ''' second tests ClientFactory.UnregisterProject, each after a save through FreeStream(String).
    ''' The first check that returns True shows a message and passes the form to
    ''' DeviceAttribute.ReduceProject, ending the handler.
    ''' </summary>
    Private Sub GenerateImage(ByVal sender As Object, ByVal e As EventArgs) Handles Command3.Click
        ' fk and fm are set before the first save because FreeStream(String) builds its
        ' AspectDictionary from fm as it is when called.
        ContextDictionary.fk = DriveQueue.ReduceProject(2492) <> 0
        ContextDictionary.fm = TextFileSet.ReduceProject(DriveQueue.ReduceProject(2496) <> 0, DriveQueue.ReduceProject(2500) <> 0)
        Me.FreeStream(ReferenceHelper.ReduceProject(Me.RegistetionKey))
        Dim index As Integer
        Dim flag As Boolean
        If ClientFactory.OrderBookmark() Then
            index = DriveQueue.ReduceProject(2504)
            flag = DriveQueue.ReduceProject(2508) <> 0
            PathAttribute.ReduceProject(DiskCollection.zr(index, flag))
            DeviceAttribute.ReduceProject(Me)
        Else
            ' This second save runs while fm still holds the value set above, because fm is
            ' cleared only afterwards. The check that follows therefore runs with fm set to an
            ' empty string.
            Me.FreeStream(ReferenceHelper.ReduceProject(Me.RegistetionKey))
            ContextDictionary.fm = ""
            If ClientFactory.OrderBookmark() Then
                index = DriveQueue.ReduceProject(2512)
                flag = DriveQueue.ReduceProject(2516) <> 0
                PathAttribute.ReduceProject(DiskCollection.zr(index, flag))
                DeviceAttribute.ReduceProject(Me)
            Else
                ' Before the second pair, fk and fm are recomputed from DriveQueue flags, since
                ' the first pair left fm set to an empty string.
                ContextDictionary.fk = DriveQueue.ReduceProject(2520) <> 0
                ContextDictionary.fm = TextFileSet.ReduceProject(DriveQueue.ReduceProject(2524) <> 0, DriveQueue.ReduceProject(2528) <> 0)
                Me.FreeStream(ReferenceHelper.ReduceProject(Me.RegistetionKey))
                If ClientFactory.UnregisterProject() Then
                    index = DriveQueue.ReduceProject(2532)
                    flag = DriveQueue.ReduceProject(2536) <> 0
                    PathAttribute.ReduceProject(DiskCollection.zr(index, flag))
                    DeviceAttribute.ReduceProject(Me)
                Else
                    Me.FreeStream(ReferenceHelper.ReduceProject(Me.RegistetionKey))
                    ContextDictionary.fm = ""
                    If ClientFactory.UnregisterProject() Then
                        index = DriveQueue.ReduceProject(2540)
                        flag = DriveQueue.ReduceProject(2544) <> 0
                        PathAttribute.ReduceProject(DiskCollection.zr(index, flag))
                        DeviceAttribute.ReduceProject(Me)
                    Else
                        ' When all four checks fail, a message is shown and fm is rebuilt from
                        ' DriveQueue flags instead of staying as the empty string set by the last
                        ' attempt.
                        index = DriveQueue.ReduceProject(2548)
                        flag = DriveQueue.ReduceProject(2552) <> 0
                        PathAttribute.ReduceProject(DiskCollection.zr(index, flag))
                        ContextDictionary.fm = TextFileSet.ReduceProject(DriveQueue.ReduceProject(2556) <> 0, DriveQueue.ReduceProject(2560) <> 0)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' filePath comes from a PcitureSerializer folder combined with OutlineProvider entry 3912. Its
    ''' folder is created through MethodInvoker when Disk.ReduceProject returns False for it. The
    ''' key then goes through the AspectDictionary and on to DockingPaneTable with filePath and a
    ''' ToolbarFactory value.
    ''' </summary>
    Private Sub FreeStream(ByVal registrationKey As String)
        Dim filePath, folderPath, content As String
        Dim crypto As AspectDictionary
        Dim failure As Exception
        Dim index As Integer = DriveQueue.ReduceProject(2564)
        Dim flag As Boolean = DriveQueue.ReduceProject(2568) <> 0
        filePath = TreeNodeList.ReduceProject(PcitureSerializer.ReduceProject(DiskCollection.zr(index, flag)), OutlineProvider.ReduceProject(3912))
        Try
            ' folderPath is derived from filePath through FunctionSet and NodeConverter. An
            ' exception here or in MethodInvoker reaches the outer Catch and is shown through
            ' PluginHelper.
            folderPath = NodeConverter.ReduceProject(FunctionSet.ReduceProject(filePath))
            If Not Disk.ReduceProject(folderPath) Then
                MethodInvoker.ReduceProject(folderPath)
            End If
            Try
                ' The instance is built from ContextDictionary.fm at call time. This is why
                ' Command3 and the Button4 reply path set or clear fm before calling this method.
                crypto = New AspectDictionary(TextFileSet.UnregisterProject(TextFileSet.ReduceProject(ContextDictionary.fm)), DriveQueue.ReduceProject(2572) <> 0)
                ' OrderBookmark and then ReduceProject run on the same instance. The result is
                ' passed through TextFileSet.ReduceProject before DockingPaneTable receives it.
                content = crypto.OrderBookmark(registrationKey)
                content = crypto.ReduceProject(content)
                DockingPaneTable.ReduceProject(filePath, TextFileSet.ReduceProject(content), ToolbarFactory.ReduceProject())
                Return
            Catch saveError As Exception
                index = DriveQueue.ReduceProject(2576)
                flag = DriveQueue.ReduceProject(2580) <> 0
                Dim message As String = DiskCollection.zr(index, flag)
                Dim titleIndex As Integer = DriveQueue.ReduceProject(2584)
                Dim titleFlag As Boolean = DriveQueue.ReduceProject(2588) <> 0
                PartitionSettings.ReduceProject(message, DiskCollection.zr(titleIndex, titleFlag), DriveQueue.ReduceProject(2592), DriveQueue.ReduceProject(2596))
                Return
            End Try
        Catch ex As Exception
            failure = ex
            PathAttribute.ReduceProject(PluginHelper.ReduceProject(failure))
        End Try
    End Sub

    ''' <summary>
    ''' Passes the form to DeviceAttribute.ReduceProject. Editor.ReduceProject receives filePath
    ''' only when BookmarkSerializer.ReduceProject returns True for it, and AspectProvider then gets
    ''' ContextDictionary.fe.aan(). The empty Catch swallows every exception, so a failure skips the
    ''' remaining steps without a message.
    ''' </summary>
    Private Sub DetachPage(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim filePath As String
        Dim index As Integer = DriveQueue.ReduceProject(2600)
        Dim flag As Boolean = DriveQueue.ReduceProject(2604) <> 0
        ' Built in the same shape as in FreeStream(String), with OutlineProvider entry 3912 added,
        ' though the folder name here uses its own DriveQueue offsets.
        filePath = TreeNodeList.ReduceProject(PcitureSerializer.ReduceProject(DiskCollection.zr(index, flag)), OutlineProvider.ReduceProject(3912))
        Try
            DeviceAttribute.ReduceProject(Me)
            If BookmarkSerializer.ReduceProject(filePath) Then
                Editor.ReduceProject(filePath)
            End If
            AspectProvider.ReduceProject(ContextDictionary.fe.aan())
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After the PageList form, each loop pass builds a document like Command1's, with one extra
    ''' details value. It posts login, password, two choice fields and the composed payload as JSON
    ''' through FreeStream(url, body) and branches on the reply's status fields.
    ''' </summary>
    Private Sub AddReference(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        Dim encoded As String
        Dim requestDate As Date
        Dim fields As Dictionary(Of String, String)
        Dim retry As Boolean
        Dim payload As String
        Dim serializer As System.Web.Script.Serialization.JavaScriptSerializer
        Dim serverMessage As String, login As String
        Dim loginForm As PageList
        Dim root As System.Xml.XmlElement
        Dim declaration As System.Xml.XmlProcessingInstruction
        Dim details As System.Xml.XmlElement
        Dim document As System.Xml.XmlDocument
        Dim hardwareId, request, password, response, body, keyText As String
        Dim crypto As AspectDictionary
        Dim status As String
        Dim failure As Exception
        Dim index As Integer
        Dim flag As Boolean
        Dim index2 As Integer
        Dim flag2 As Boolean
        Try
            ' retry selects the root attribute value and the JSON field under entry 4023. It also
            ' decides whether a reply carrying the 4290 field starts another pass.
            retry = DriveQueue.ReduceProject(2608) <> 0
            serverMessage = ""
            loginForm = New PageList()
            AddinInfo.ReduceProject(loginForm, Me)
            ' Returns unless StreamOptions.ReduceProject on the shown loginForm yields the
            ' DriveQueue value. login and password are read from the form only after that check.
            If StreamOptions.ReduceProject(loginForm) <> DriveQueue.ReduceProject(2612) Then
                Return
            End If
            login = ReferenceHelper.ReduceProject(loginForm.CloneMemory())
            password = ReferenceHelper.ReduceProject(loginForm.UncheckView())
            ' The Do loop has no condition. It ends through Return, through Exit Do when retry is
            ' False after a reply with the 4290 field, or through an exception caught below.
            Do
                ContextDictionary.fk = retry
                ' fk takes the current retry value. fm is rebuilt on every pass and tested against
                ' an empty string as in Command1 before any document is built.
                ContextDictionary.fm = TextFileSet.ReduceProject(DriveQueue.ReduceProject(2616) <> 0, DriveQueue.ReduceProject(2620) <> 0)
                If DeviceLoader.ReduceProject(ContextDictionary.fm, "", DriveQueue.ReduceProject(2624) <> 0) = DriveQueue.ReduceProject(2628) Then
                    ContextDictionary.fo = DriveQueue.ReduceProject(2632) <> 0
                    PathAttribute.ReduceProject(OutlineProvider.ReduceProject(2427))
                    Return
                End If
                keyText = ResourceOptions.ReduceProject(TextFileSet.aac(ContextDictionary.fm))
                ' hardwareId uses the same TextFileSet.ReduceProject overload as fm with its own
                ' DriveQueue flags. It is written to details under OutlineProvider entry 4002.
                hardwareId = TextFileSet.ReduceProject(DriveQueue.ReduceProject(2636) <> 0, DriveQueue.ReduceProject(2640) <> 0)
                requestDate = StoreStack.ReduceProject()
                document = FunctionConverter.ReduceProject()
                index = DriveQueue.ReduceProject(2644)
                flag = DriveQueue.ReduceProject(2648) <> 0
                Dim versionText As String = DiskCollection.zr(index, flag)
                index2 = DriveQueue.ReduceProject(2652)
                flag2 = DriveQueue.ReduceProject(2656) <> 0
                declaration = AssistantDesigner.ReduceProject(document, versionText, DiskCollection.zr(index2, flag2))
                FunctionList.ReduceProject(document, declaration)
                index2 = DriveQueue.ReduceProject(2660)
                flag2 = DriveQueue.ReduceProject(2664) <> 0
                Dim rootName As String = DiskCollection.zr(index2, flag2)
                index = DriveQueue.ReduceProject(2668)
                flag = DriveQueue.ReduceProject(2672) <> 0
                root = AssemblySerializer.ReduceProject(document, rootName, DiskCollection.zr(index, flag))
                index2 = DriveQueue.ReduceProject(2676)
                flag2 = DriveQueue.ReduceProject(2680) <> 0
                Dim attributeName As String = DiskCollection.zr(index2, flag2)
                index = DriveQueue.ReduceProject(2684)
                flag = DriveQueue.ReduceProject(2688) <> 0
                EmulatorInvoker.ReduceProject(root, attributeName, DiskCollection.zr(index, flag))
                index2 = DriveQueue.ReduceProject(2692)
                flag2 = DriveQueue.ReduceProject(2696) <> 0
                EmulatorInvoker.ReduceProject(root, DiskCollection.zr(index2, flag2), ComponentStack.ReduceProject().ToString())
                ' Both this attribute and the JSON field under entry 4023 switch between
                ' OutlineProvider entries 2632 and 3995 on the same retry value within one pass.
                If retry Then
                    EmulatorInvoker.ReduceProject(root, OutlineProvider.ReduceProject(2615), OutlineProvider.ReduceProject(2632))
                Else
                    EmulatorInvoker.ReduceProject(root, OutlineProvider.ReduceProject(2615), OutlineProvider.ReduceProject(3995))
                End If
                index2 = DriveQueue.ReduceProject(2700)
                flag2 = DriveQueue.ReduceProject(2704) <> 0
                Dim detailsName As String = DiskCollection.zr(index2, flag2)
                index = DriveQueue.ReduceProject(2708)
                flag = DriveQueue.ReduceProject(2712) <> 0
                details = AssemblySerializer.ReduceProject(document, detailsName, DiskCollection.zr(index, flag))
                index2 = DriveQueue.ReduceProject(2716)
                flag2 = DriveQueue.ReduceProject(2720) <> 0
                EmulatorInvoker.ReduceProject(details, DiskCollection.zr(index2, flag2), TextFileSet.ReduceProject(ResourceOptions.ReduceProject(TextFileSet.aab(keyText))))
                EmulatorInvoker.ReduceProject(details, OutlineProvider.ReduceProject(4002), TextFileSet.ReduceProject(hardwareId))
                index2 = DriveQueue.ReduceProject(2724)
                flag2 = DriveQueue.ReduceProject(2728) <> 0
                EmulatorInvoker.ReduceProject(details, DiskCollection.zr(index2, flag2), ProjectHelper.ReduceProject())
                index2 = DriveQueue.ReduceProject(2732)
                flag2 = DriveQueue.ReduceProject(2736) <> 0
                EmulatorInvoker.ReduceProject(details, DiskCollection.zr(index2, flag2), ProjectSettings.ReduceProject(requestDate, OutlineProvider.ReduceProject(2639)))
                FunctionList.ReduceProject(root, details)
                FunctionList.ReduceProject(document, root)
                crypto = New AspectDictionary(TextFileSet.UnregisterProject(TextFileSet.ReduceProject(ResourceOptions.ReduceProject(TextFileSet.aab(keyText)))), DriveQueue.ReduceProject(2740) <> 0)
                encoded = crypto.ReduceProject(DiskDictionary.ReduceProject(document))
                payload = NetworkManager.ReduceProject(ComponentStack.ReduceProject().ToString(), DriveQueue.ReduceProject(2744), DriveQueue.ReduceProject(2748))
                request = NetworkContext.ReduceProject(payload, OutlineProvider.ReduceProject(2660), encoded)
                request = ConfigEventArgs.ReduceProject(request, OutlineProvider.ReduceProject(1), "")
                request = ConfigEventArgs.ReduceProject(request, EmulatorInfo.ReduceProject(), "")
                ' payload is reused: first it holds a Guid piece, then the composed value with the
                ' key-derived text inserted, which is sent under entry 4029.
                payload = NetworkContext.ReduceProject(NetworkManager.ReduceProject(request, DriveQueue.ReduceProject(2752), PackageAttribute.ReduceProject(request) - DriveQueue.ReduceProject(2756)), TextFileSet.UnregisterProject(TextFileSet.ReduceProject(ResourceOptions.ReduceProject(TextFileSet.aab(keyText)))), NetworkManager.ReduceProject(request, PackageAttribute.ReduceProject(request) - DriveQueue.ReduceProject(2760), DriveQueue.ReduceProject(2764)))
                ' The serializer comes from ControlResolver and receives a DriveQueue number
                ' through PluginCollection. The same instance serializes the outgoing fields and
                ' deserializes the reply.
                serializer = ControlResolver.ReduceProject()
                PluginCollection.ReduceProject(serializer, DriveQueue.ReduceProject(2768))
                fields = StubSite.ReduceProject()
                MenuItemProvider.ReduceProject(fields, OutlineProvider.ReduceProject(4017), StreamEditor.ReduceProject(login))
                MenuItemProvider.ReduceProject(fields, OutlineProvider.ReduceProject(4020), StreamEditor.ReduceProject(password))
                If retry Then
                    MenuItemProvider.ReduceProject(fields, OutlineProvider.ReduceProject(4023), OutlineProvider.ReduceProject(2632))
                Else
                    MenuItemProvider.ReduceProject(fields, OutlineProvider.ReduceProject(4023), OutlineProvider.ReduceProject(3995))
                End If
                ' The field under entry 4026 is OutlineProvider entry 223 or 226, depending on
                ' ViewTable.ReduceProject of loginForm.FormatGroup().
                If ViewTable.ReduceProject(loginForm.FormatGroup()) Then
                    MenuItemProvider.ReduceProject(fields, OutlineProvider.ReduceProject(4026), OutlineProvider.ReduceProject(223))
                Else
                    MenuItemProvider.ReduceProject(fields, OutlineProvider.ReduceProject(4026), OutlineProvider.ReduceProject(226))
                End If
                MenuItemProvider.ReduceProject(fields, OutlineProvider.ReduceProject(4029), StreamEditor.ReduceProject(payload))
                ' The body is entry 4036 combined with the serialized fields and is posted to
                ' entry 4041. A reply that is not a JSON object of string values makes Deserialize
                ' throw, and the outer Catch reports that.
                body = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(4036), DockingPane.ReduceProject(serializer, fields))
                response = Me.FreeStream(OutlineProvider.ReduceProject(4041), body)
                fields = serializer.Deserialize(Of Dictionary(Of String, String))(response)
                ' A reply without the 4118 key shows a message built from entries 4293 and 4362
                ' with TemplateScope.lockInitialized, then returns.
                If Not LineStack.ReduceProject(fields, OutlineProvider.ReduceProject(4118)) Then
                    PathAttribute.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(OutlineProvider.ReduceProject(4293), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(4362))))
                    Return
                End If
                status = NetworkSite.ReduceProject(fields, OutlineProvider.ReduceProject(4118))
                ' When status matches entry 4121, the 4026 field decides the outcome. If it equals
                ' entry 4126, the handler either repeats the pass with serverMessage set (when
                ' retry) or shows serverMessage and returns. Any other value is passed to
                ' FreeStream(String) as the key.
                If DeviceLoader.ReduceProject(status, OutlineProvider.ReduceProject(4121), DriveQueue.ReduceProject(2772) <> 0) = DriveQueue.ReduceProject(2776) Then
                    If Not LineStack.ReduceProject(fields, OutlineProvider.ReduceProject(4026)) Then
                        Return
                    End If
                    status = NetworkSite.ReduceProject(fields, OutlineProvider.ReduceProject(4026))
                    If DeviceLoader.ReduceProject(status, OutlineProvider.ReduceProject(4126), DriveQueue.ReduceProject(2780) <> 0) = DriveQueue.ReduceProject(2784) Then
                        If retry Then
                            serverMessage = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(OutlineProvider.ReduceProject(4147), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(4232)))
                            retry = DriveQueue.ReduceProject(2788) <> 0
                            Continue Do
                        End If
                        PathAttribute.ReduceProject(serverMessage)
                        Return
                    End If
                    ' This follows the same save-and-check pattern as Command3, using
                    ' ClientFactory.ReduceProject. Here fm is cleared before the second save, so
                    ' that save builds its AspectDictionary from the cleared fm rather than the
                    ' value from this pass.
                    FreeStream(status)
                    ContextDictionary.fm = ""
                    If ClientFactory.ReduceProject() Then
                        index2 = DriveQueue.ReduceProject(2792)
                        flag2 = DriveQueue.ReduceProject(2796) <> 0
                        PathAttribute.ReduceProject(DiskCollection.zr(index2, flag2))
                        DeviceAttribute.ReduceProject(Me)
                    Else
                        FreeStream(status)
                        ContextDictionary.fm = ""
                        If ClientFactory.ReduceProject() Then
                            index2 = DriveQueue.ReduceProject(2800)
                            flag2 = DriveQueue.ReduceProject(2804) <> 0
                            PathAttribute.ReduceProject(DiskCollection.zr(index2, flag2))
                            DeviceAttribute.ReduceProject(Me)
                        Else
                            index2 = DriveQueue.ReduceProject(2808)
                            flag2 = DriveQueue.ReduceProject(2812) <> 0
                            PathAttribute.ReduceProject(DiskCollection.zr(index2, flag2))
                            ContextDictionary.fm = TextFileSet.ReduceProject(DriveQueue.ReduceProject(2816) <> 0, DriveQueue.ReduceProject(2820) <> 0)
                        End If
                    End If
                    Return
                End If
                ' Any status other than entry 4285 ends the handler silently, as does a reply
                ' without the 4290 field.
                If DeviceLoader.ReduceProject(status, OutlineProvider.ReduceProject(4285), DriveQueue.ReduceProject(2824) <> 0) <> DriveQueue.ReduceProject(2828) Then
                    Return
                End If
                If Not LineStack.ReduceProject(fields, OutlineProvider.ReduceProject(4290)) Then
                    Return
                End If
                ' With retry False the loop exits and shows serverMessage, which is still the
                ' empty string set at the start unless an earlier pass assigned it. Otherwise the
                ' 4290 field becomes serverMessage and another pass runs with retry from
                ' DriveQueue.
                If Not retry Then
                    Exit Do
                End If
                serverMessage = NetworkSite.ReduceProject(fields, OutlineProvider.ReduceProject(4290))
                retry = DriveQueue.ReduceProject(2832) <> 0
            Loop
            PathAttribute.ReduceProject(serverMessage)
        Catch ex As Exception
            failure = ex
            PathAttribute.ReduceProject(PluginHelper.ReduceProject(failure))
        End Try
    End Sub

    ''' <summary>
    ''' Returns the reply text for one HttpWebRequest. The request is created by BuilderOptions from
    ''' url and configured through ImageList and BuilderConverter with OutlineProvider entries 4423
    ''' and 4490. The reply is read through a StreamReader by SelectionLayout.ReduceProject.
    ''' </summary>
    Private Function FreeStream(ByVal url As String, ByVal body As String) As String
        Dim response As System.Net.WebResponse
        Dim responseStream As System.IO.Stream
        Dim reader As System.IO.StreamReader
        Dim request As System.Net.HttpWebRequest = CType(BuilderOptions.ReduceProject(url), System.Net.HttpWebRequest)
        ImageList.ReduceProject(request, OutlineProvider.ReduceProject(4423))
        BuilderConverter.ReduceProject(request, OutlineProvider.ReduceProject(4490))
        ' The Using block disposes the StreamWriter over the stream ActivityProvider returns,
        ' which flushes and closes it before the response is requested. HttpWebRequest needs the
        ' body completely written before the response is fetched.
        Using writer As System.IO.StreamWriter = ConfigType.ReduceProject(ActivityProvider.ReduceProject(request))
            NetworkInfo.ReduceProject(writer, body)
        End Using
        ' This function catches nothing, so any exception while sending or reading propagates to
        ' AddReference's outer Catch, which shows it through PluginHelper.
        response = ConfigSerializer.ReduceProject(request)
        responseStream = ProcessEditor.ReduceProject(response)
        reader = ActivatorManager.ReduceProject(responseStream)
        Return SelectionLayout.ReduceProject(reader)
    End Function
End Class
