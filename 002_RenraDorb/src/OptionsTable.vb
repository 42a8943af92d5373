' Drives two interactive CAD routines that share this module's helpers. The first checks a state
' flag and offers a settings dialog when DatabaseStack is not ready. It then prompts repeatedly
' for a filtered selection inside a transaction and collects the picked ObjectIds into ptgroups.
' The second serializes two arguments to JSON, writes them to an HttpWebRequest and decodes the
' reply twice, building ConfigStream point lists for a current project and for each known block
' line. Those blocks are ranked by an offset computed at their crossings with the current
' project's segments, and a text report of them is placed in a PaneDesigner. The finder classes at
' the end carry a pathPosition into Predicate callbacks used for list searches.
Option Compare Text

Imports System.Web.Script.Serialization
Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports System.IO
Imports System.Net

Partial Module OptionsTable

    ''' <summary>
    ''' Runs in a fixed order: check ee, make sure DatabaseStack reports ready (offering the
    ''' XmlFileDictionary dialog if not), check again, then collect selected ids. Every failed check
    ''' ends the Sub early rather than continuing with a partial setup.
    ''' </summary>
    Friend Sub NavigateReference()

        ' When ee.NavigateReference returns False, the value from ee.aae() is handed to
        ' DomainResolver and nothing else runs.
        If AddinManager.ee.NavigateReference() = False Then
            DomainResolver.NavigateReference(AddinManager.ee.aae())
            Exit Sub
        End If

        Dim fO As Integer

        ' The prompt is only shown while DatabaseStack is not ready; a ready state falls straight
        ' through to namevalue.
        If DatabaseStack.NavigateReference() = False Then
            Try
                Dim intNavigateReference As Integer
                ' The prompt text joins two DeviceSite strings around DatabaseStack.pathPosition,
                ' and the returned integer is compared with a DirectorySet value to decide whether
                ' to open the dialog.
                intNavigateReference = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(&H2982), DatabaseStack.pathPosition), DeviceSite.NavigateReference(&H2863))), DeviceSite.NavigateReference(&H2440),
                              DirectorySet.NavigateReference(&H1AB9C), DirectorySet.NavigateReference(&H1ABA0))

                If intNavigateReference = DirectorySet.NavigateReference(&H1ABA4) Then
                    ' Using disposes the dialog as soon as DomainResolver returns, before control
                    ' jumps to namevalue.
                    Using indexDialog As New XmlFileDictionary()
                        DomainResolver.NavigateReference(indexDialog)
                    End Using
                    GoTo namevalue
                End If

            Catch ex As System.Exception
                ' An exception while prompting goes to ResourceLoader, RegistryLoader runs, and
                ' the command still continues at namevalue, where readiness is checked again.
                ResourceLoader.NavigateReference(ex)
                RegistryLoader.NavigateReference()
                GoTo namevalue

            End Try
            ' Reached when the answer does not match, so the command stops without touching the
            ' drawing.
            Exit Sub
        End If

namevalue:

        AddinManager.acd()

        ' Readiness is checked again because the dialog or the exception path may have run; if it
        ' is still not ready, the command ends here.
        If DatabaseStack.NavigateReference() = False Then
            Exit Sub
        End If

        Dim ptgroups As List(Of ObjectId) = StoreTable.NavigateReference()

        Dim adoc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())

        Dim db As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(adoc)

        ' The transaction spans the whole selection loop, and Using disposes it even if the loop
        ' throws.
        Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            Dim ss1 As SelectionFilter
            ' The filter array length comes from a DirectorySet value; IconCollection stores the
            ' one TypedValue built by AssistantScope into it before the SelectionFilter is made.
            Dim filList(0 To DirectorySet.NavigateReference(&H1ABA8) - 1) As TypedValue
            Dim Result4 As TypedValue
            AssistantScope.NavigateReference(Result4, DirectorySet.NavigateReference(&H1ABAC), DeviceSite.NavigateReference(&H689D))
            IconCollection.NavigateReference(filList, Result4, DirectorySet.NavigateReference(&H1ABB0))
            ss1 = DockingPaneOptions.NavigateReference(filList)

            Dim PE22 As PromptSelectionOptions = SolutionTable.NavigateReference()
            LineOptions.NavigateReference(PE22, DeviceSite.NavigateReference(&H75DB))
            ' Repeats until a selection succeeds or the follow-up answer differs from the
            ' DirectorySet value tested in Loop While. In the second case ptgroups is left as
            ' StoreTable returned it.
            Do
                Dim sset As PromptSelectionResult = ConditionManager.NavigateReference(DeploymentAttribute.NavigateReference(adoc), PE22, ss1)
                ' Only a result whose status matches the DirectorySet value adds ids. Each
                ' SelectedObject's id from OutlineResolver is appended to ptgroups, and the loop
                ' ends at once, skipping the retry prompt.
                If (ResourceLayout.NavigateReference(sset) = DirectorySet.NavigateReference(&H1ABB4)) Then
                    Dim selOl As HostMgd.EditorInput.SelectionSet = CommandSettings.NavigateReference(sset)
                    For Each ent As SelectedObject In selOl
                        DatabaseResolver.NavigateReference(ptgroups, OutlineResolver.NavigateReference(ent))
                    Next
                    Exit Do
                End If
                ' The retry prompt is reached only after a non-matching selection; its answer in
                ' fO decides whether the Do loop runs again.
                fO = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(&H7632), DatabaseStack.pathPosition), DeviceSite.NavigateReference(&H37AC))), DeviceSite.NavigateReference(&H7667),
                              DirectorySet.NavigateReference(&H1ABB8), DirectorySet.NavigateReference(&H1ABBC))
            Loop While (fO = DirectorySet.NavigateReference(&H1ABC0))

        End Using

        ' Too few collected ids, as counted by Server.NavigateReference against a DirectorySet
        ' threshold, end the command before further processing.
        If (Server.NavigateReference(ptgroups) < DirectorySet.NavigateReference(&H1ABC4)) Then
            Exit Sub
        End If
        Dim targetslist As List(Of ObjectId) = NavigateReference(ptgroups)

    End Sub


    ''' <summary>
    ''' Wraps pathPosition in a SymbolDictionary so its instance method can serve as a Predicate(Of
    ''' ConfigStream), which receives only the list element. PageFactory gets the list and
    ''' predicate, and its integer result is returned unchanged.
    ''' </summary>
    Private Function NavigateReference(ByRef ptgroups As List(Of ConfigStream), ByVal pathPosition As Integer) As Integer
        Dim finder As New SymbolDictionary()
        finder.pathPosition = pathPosition
        Return PageFactory.NavigateReference(ptgroups, New Predicate(Of ConfigStream)(AddressOf finder.NavigateReference))
    End Function

    ''' <summary>
    ''' Same pattern as the SymbolDictionary search, but ActivityScope is the finder and LineStream
    ''' receives the list and predicate.
    ''' </summary>
    Private Function CloseToolbox(ByRef mylist As List(Of ConfigStream), ByVal pathPosition As Integer) As Integer
        Dim finder As New ActivityScope()
        finder.pathPosition = pathPosition
        Return LineStream.NavigateReference(mylist, New Predicate(Of ConfigStream)(AddressOf finder.NavigateReference))
    End Function

    ''' <summary>
    ''' Builds a new list from the elements of lines in two passes per branch: the first pass starts
    ''' at pathPosition, and the second covers another index range. The previous flag chooses which
    ''' pair of ranges and steps is used.
    ''' </summary>
    Private Function NavigateReference(ByRef lines As List(Of ConfigStream), ByVal pathPosition As Integer, ByVal previous As Boolean) As List(Of ConfigStream)
        Dim result As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        Dim i As Integer

        ' Without previous, indices run from pathPosition up to a bound derived from the element
        ' count, then from a DirectorySet start up to a bound computed from pathPosition.
        If Not previous Then
            For i = pathPosition To PluginProvider.NavigateReference(lines) - DirectorySet.NavigateReference(&H1ABC8) Step DirectorySet.NavigateReference(&H1ABCC)
                Connection.NavigateReference(result, BuilderCollection.NavigateReference(lines, i))
            Next

            ' If the start already lies past the end bound in the step's direction, this loop runs
            ' zero times and adds nothing.
            For i = DirectorySet.NavigateReference(&H1ABD0) To pathPosition - DirectorySet.NavigateReference(&H1ABD4) Step DirectorySet.NavigateReference(&H1ABD8)
                Connection.NavigateReference(result, BuilderCollection.NavigateReference(lines, i))
            Next

        Else

            ' With previous set, the walk starts at pathPosition and heads toward a DirectorySet
            ' bound; the second loop then begins from a count-based index and stops at a bound
            ' computed from pathPosition.
            For i = pathPosition To DirectorySet.NavigateReference(&H1ABE0) Step DirectorySet.NavigateReference(&H1ABDC)
                Connection.NavigateReference(result, BuilderCollection.NavigateReference(lines, i))
            Next

            For i = PluginProvider.NavigateReference(lines) - DirectorySet.NavigateReference(&H1ABE4) To pathPosition + DirectorySet.NavigateReference(&H1ABE8) Step DirectorySet.NavigateReference(&H1ABEC)
                Connection.NavigateReference(result, BuilderCollection.NavigateReference(lines, i))
            Next

        End If

        Return result
    End Function

    ''' <summary>
    ''' For each line, a string is built from line.l combined with a DeviceSite string, extended by
    ''' every entry of line.h when h is set. It is then passed to DirectoryInvoker with the line and
    ''' many empty strings.
    ''' </summary>
    Private Sub NavigateReference(ByVal _lines As List(Of ConfigStream))

        For Each line As ConfigStream In _lines
            Dim ss2 As String = MenuType.NavigateReference(SolutionScope.CloseToolbox(line.l), DeviceSite.NavigateReference(&H1154))
            ' A Nothing h is skipped, so such lines still get the string built from l alone.
            If Not line.h Is Nothing Then
                For Each val As Object In line.h
                    ss2 = StoreSet.NavigateReference(ss2, SolutionScope.CloseToolbox(val), DeviceSite.NavigateReference(&H476))
                Next
            End If
            DirectoryInvoker.NavigateReference(line, DeviceSite.NavigateReference(&H486), DirectorySet.NavigateReference(&H1B560), ss2, "", "", "", "", "", "", "", "", "", "", "", "", "")
        Next
    End Sub

    ''' <summary>
    ''' Order matters here: the JSON body must be fully written and its writer disposed before the
    ''' response is requested. The reply must also be decoded twice before the point lists can be
    ''' built from it.
    ''' </summary>
    Friend Sub CloseToolbox()
        Dim studname As String

        ' One serializer is configured once by NodeDictionary and reused for the request body and
        ' both decodes, so that setting applies to all three.
        Dim Serializer As JavaScriptSerializer = QueueScope.NavigateReference()
        NodeDictionary.NavigateReference(Serializer, DirectorySet.NavigateReference(&H1B564))

        ' Two key/value pairs, each value produced by EmulatorHelper, form the object that is
        ' serialized and combined with a DeviceSite prefix into paramKV.
        Dim arguments As Dictionary(Of String, String) = AddinStack.NavigateReference()
        XmlFileEditor.NavigateReference(arguments, DeviceSite.NavigateReference(&H7776), EmulatorHelper.NavigateReference(DeviceSite.NavigateReference(&H7781)))
        XmlFileEditor.NavigateReference(arguments, DeviceSite.NavigateReference(&H778C), EmulatorHelper.NavigateReference(DeviceSite.NavigateReference(&H7795)))

        Dim paramKV As String = MenuType.NavigateReference(DeviceSite.NavigateReference(&H77A0), NodeAttribute.NavigateReference(Serializer, arguments))

        Dim request As HttpWebRequest
        ' The request is created from a DeviceSite string and configured by ProcessList,
        ' ViewEditor (on the object from NetworkService) and StoreEditor before any body is
        ' written.
        request = MemorySettings.NavigateReference(DeviceSite.NavigateReference(&H77AB))
        ProcessList.NavigateReference(request, DeviceSite.NavigateReference(&H669E))
        ViewEditor.NavigateReference(NetworkService.NavigateReference(request), DeviceSite.NavigateReference(&H77F2), DeviceSite.NavigateReference(&H7813))
        StoreEditor.NavigateReference(request, DeviceSite.NavigateReference(&H66E1))

        ' Disposing the StreamWriter at the end of Using flushes paramKV before the response is
        ' requested below.
        Using streamWriter As StreamWriter = BookmarkQueue.NavigateReference(ImageContext.NavigateReference(request))
            ControlInvoker.NavigateReference(streamWriter, paramKV)
        End Using

        Dim weird As String = ""
        ' The nested Using blocks dispose reader, stream and response in reverse order once the
        ' whole reply has been read into weird.
        Using response As WebResponse = AssemblyResolver.NavigateReference(request)
            Using streamStream As System.IO.Stream = OutlineStream.NavigateReference(response)
                Using reader As StreamReader = ConditionStream.NavigateReference(streamStream)
                    weird = StubContext.NavigateReference(reader)
                End Using
            End Using
        End Using

        ' One entry of the JSON reply is turned into a string and passed through
        ' StubAttribute.CloseToolbox, whose output is itself parsed as JSON into pResDic.
        Dim p2dic As Dictionary(Of String, Object) = Serializer.Deserialize(Of Dictionary(Of String, Object))(weird)
        weird = NodeConverter.NavigateReference(NetworkSerializer.NavigateReference(p2dic, DeviceSite.NavigateReference(&H7830)))

        Dim SSP As New StubAttribute(DeviceSite.NavigateReference(&H7839), DirectorySet.NavigateReference(&H1B568) <> 0)
        studname = SSP.CloseToolbox(weird)

        Dim pResDic As Dictionary(Of String, Object) = Serializer.Deserialize(Of Dictionary(Of String, Object))(studname)
        ' Both entries must hold arrays; DirectCast throws InvalidCastException when the stored
        ' value is not an ArrayList.
        Dim plines As ArrayList = DirectCast(NetworkSerializer.NavigateReference(pResDic, DeviceSite.NavigateReference(&H29FC)), ArrayList)
        Dim rlines As ArrayList = DirectCast(NetworkSerializer.NavigateReference(pResDic, DeviceSite.NavigateReference(&H785A)), ArrayList)

        Dim _knownProjectLines As List(Of OutlineSettings) = ReferenceEditor.NavigateReference()

        ' _currentProject collects one ConfigStream per rlines entry, with pathPosition and
        ' uriCache read from two positions in each inner ArrayList.
        Dim _currentProject As OutlineSettings = New OutlineSettings()
        Dim PH As ArrayList
        Dim Ln As ArrayList
        For Each PH In rlines
            Dim allPoints As List(Of ConfigStream) = _currentProject.NavigateReference()
            Dim ssPPS As New ConfigStream()
            With ssPPS
                .pathPosition = ReferenceLoader.NavigateReference(ProcessOptions.NavigateReference(BookmarkDictionary.NavigateReference(PH, DirectorySet.NavigateReference(&H1B56C))))
                .uriCache = ReferenceLoader.NavigateReference(ProcessOptions.NavigateReference(BookmarkDictionary.NavigateReference(PH, DirectorySet.NavigateReference(&H1B570))))
            End With
            Connection.NavigateReference(allPoints, ssPPS)
        Next

        ' Every plines entry is itself a list of points. Each becomes one OutlineSettings whose
        ' points are read the same way, and the finished block is added to _knownProjectLines.
        For Each PH In plines
            Ln = PH
            Dim PCXX As OutlineSettings = New OutlineSettings()
            For Each point As ArrayList In Ln
                Dim allPoints As List(Of ConfigStream) = PCXX.NavigateReference()
                Dim ssPPS As New ConfigStream()
                With ssPPS
                    .pathPosition = ReferenceLoader.NavigateReference(ProcessOptions.NavigateReference(BookmarkDictionary.NavigateReference(point, DirectorySet.NavigateReference(&H1B574))))
                    .uriCache = ReferenceLoader.NavigateReference(ProcessOptions.NavigateReference(BookmarkDictionary.NavigateReference(point, DirectorySet.NavigateReference(&H1B578))))
                End With
                Connection.NavigateReference(allPoints, ssPPS)
            Next
            MenuQueue.NavigateReference(_knownProjectLines, PCXX)
        Next

        ' now read the actual design data collected like this
        _knownProjectLines = AddinManager.ee.NavigateReference(_knownProjectLines, DirectorySet.NavigateReference(&H1B57C))
        ' The known lines, replaced by the result of ee.NavigateReference, are ranked against the
        ' current project's points by the function below.
        Dim mmplist As List(Of OutlineSettings) = NavigateReference(_knownProjectLines, _currentProject.NavigateReference())
        Dim reportText As String = ""
        ' mpoptions is reused for every block: one slot is overwritten with the current block
        ' before ee.NavigateReference reads the array.
        Dim mpoptions(0 To DirectorySet.NavigateReference(&H1B580) - 1) As OutlineSettings

        reportText = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(MenuType.NavigateReference(DeviceSite.NavigateReference(&H7863), ContextScope.NavigateReference(ActivityQueue.NavigateReference(mmplist))), DatabaseStack.pathPosition))

        ' cnts numbers the blocks in the report; it starts at a DirectorySet value and grows by
        ' another after each block.
        Dim cnts As Integer = DirectorySet.NavigateReference(&H1B584)

        For Each mmp As OutlineSettings In mmplist
            mpoptions(DirectorySet.NavigateReference(&H1B588)) = mmp
            Dim linelength As Double = AddinManager.ee.NavigateReference(mpoptions)

            ' Each block adds three lines: its number with linelength, a value from
            ' DatabaseDictionary.aaw given the block's points, and the count of those points. A
            ' line built from DatabaseStack.pathPosition follows.
            reportText = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(reportText, RegistryEventArgs.NavigateReference(MenuType.NavigateReference(MenuType.NavigateReference(MenuType.NavigateReference(DeviceSite.NavigateReference(&H7892), ContextScope.NavigateReference(cnts)), DeviceSite.NavigateReference(&H78A1)), CommandInvoker.NavigateReference(linelength)), DatabaseStack.pathPosition)))
            reportText = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(reportText, RegistryEventArgs.NavigateReference(MenuType.NavigateReference(DeviceSite.NavigateReference(&H78C2), CommandInvoker.NavigateReference(PathOptions.NavigateReference(DatabaseDictionary.aaw(mmp.NavigateReference())))), DatabaseStack.pathPosition)))
            reportText = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(reportText, RegistryEventArgs.NavigateReference(MenuType.NavigateReference(DeviceSite.NavigateReference(&H7909), ContextScope.NavigateReference(ActivityQueue.NavigateReference(mmp.NavigateReference()))), DatabaseStack.pathPosition)))
            cnts += DirectorySet.NavigateReference(&H1B58C)

            reportText = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(reportText, DatabaseStack.pathPosition))
        Next

        ' The finished text goes to the object from OrderFile, and ResourceResolver gives the
        ' designer a DeviceSite string. DialogLayout receives it last, so all content is set
        ' before that call.
        Dim result2 = New PaneDesigner
        DeploymentStack.NavigateReference(result2.OrderFile(), reportText)
        ResourceResolver.NavigateReference(result2, DeviceSite.NavigateReference(&H2440))
        DialogLayout.NavigateReference(result2)
    End Sub

    ''' <summary>
    ''' For each pair of points from _lines, every block's ax is lowered to the smallest crossing
    ''' offset found. Blocks with an ax differing from a zv value are sorted by it and passed on,
    ''' and after all pairs _blocklines itself also goes to BookmarkType.
    ''' </summary>
    Private Function NavigateReference(ByVal _blocklines As List(Of OutlineSettings), ByVal _lines As List(Of ConfigStream)) As List(Of OutlineSettings)
        Dim _processedblocks As List(Of OutlineSettings)
        Dim crossPoint As ConfigStream
        _processedblocks = ReferenceEditor.NavigateReference()


        For i = DirectorySet.NavigateReference(&H1B590) To PluginProvider.NavigateReference(_lines) - DirectorySet.NavigateReference(&H1B594) Step DirectorySet.NavigateReference(&H1B5F4)

            ' l0 and l1 form the segment for this pass, taken at an index offset below i and at i.
            Dim l0 As ConfigStream = BuilderCollection.NavigateReference(_lines, i - DirectorySet.NavigateReference(&H1B598))
            Dim l1 As ConfigStream = BuilderCollection.NavigateReference(_lines, i)

            ' _sortedblocks is rebuilt for each segment, so a block can be collected once for each
            ' segment in which it qualifies.
            Dim _sortedblocks As List(Of OutlineSettings) = ReferenceEditor.NavigateReference()

            For j = DirectorySet.NavigateReference(&H1B59C) To ActivityQueue.NavigateReference(_blocklines) - DirectorySet.NavigateReference(&H1B5A0) Step DirectorySet.NavigateReference(&H1B5F0)
                Dim _block As OutlineSettings = ConnectionLoader.NavigateReference(_blocklines, j)
                ' go through each block line

                Dim lns As List(Of ConfigStream) = Toolbox.NavigateReference(_block.NavigateReference())

                ' Each comparison becomes 1 or 0 through If() and is tested against DirectorySet
                ' values. Depending on whether the first and last points agree in pathPosition or
                ' uriCache, the point at a fixed index is appended to lns again, giving the loop
                ' below one more pair.
                If If(BuilderCollection.NavigateReference(lns, DirectorySet.NavigateReference(&H1B5A4)).pathPosition = BuilderCollection.NavigateReference(lns, PluginProvider.NavigateReference(lns) - DirectorySet.NavigateReference(&H1B5A8)).pathPosition, 1, 0) = DirectorySet.NavigateReference(&H1B5AC) Or If(BuilderCollection.NavigateReference(lns, DirectorySet.NavigateReference(&H1B5B0)).uriCache = BuilderCollection.NavigateReference(lns, PluginProvider.NavigateReference(lns) - DirectorySet.NavigateReference(&H1B5B4)).uriCache, 1, 0) = DirectorySet.NavigateReference(&H1B5B8) Then
                    Connection.NavigateReference(lns, BuilderCollection.NavigateReference(lns, DirectorySet.NavigateReference(&H1B5BC)))
                End If

                For k = DirectorySet.NavigateReference(&H1B5C0) To PluginProvider.NavigateReference(lns) - DirectorySet.NavigateReference(&H1B5C4) Step DirectorySet.NavigateReference(&H1B5E4)
                    Dim p0 As ConfigStream = BuilderCollection.NavigateReference(lns, k - DirectorySet.NavigateReference(&H1B5C8))
                    Dim p1 As ConfigStream = BuilderCollection.NavigateReference(lns, k)

                    ' When PathSerializer reports True for segments l0-l1 and p0-p1, crossPoint is
                    ' read to measure the offset from l0.
                    If PathSerializer.NavigateReference(l0, l1, p0, p1, crossPoint) = True Then
                        ' here to find shortest distance between the two lines
                        Dim _minlength As Double = ResourceDictionary.NavigateReference(WindowType.NavigateReference((l0.pathPosition) - (crossPoint.pathPosition), DirectorySet.zv(&H1B5CC)) + WindowType.NavigateReference((l0.uriCache) - (crossPoint.uriCache), DirectorySet.zv(&H1B5D4)))
                        ' ax is replaced when it still equals a DirectorySet.zv value or is
                        ' larger, so it keeps the smallest offset seen. Nothing in this function
                        ' resets ax, so the minimum carries across all segments.
                        If _block.ax = DirectorySet.zv(&H1B5DC) Or _block.ax > _minlength Then _block.ax = _minlength
                    End If
                Next

                If _block.ax <> DirectorySet.zv(&H1B5E8) Then
                    MenuQueue.NavigateReference(_sortedblocks, _block)
                End If
            Next

            ' OrderBy sorts ascending by ax and is stable, so blocks with equal ax keep their
            ' _blocklines order.
            _sortedblocks = _sortedblocks.OrderBy(Function(blk As OutlineSettings) blk.ax).ToList()

            For Each _sblock As OutlineSettings In _sortedblocks
                ' Each ranked block is handed to ProjectOptions together with _blocklines, in
                ' ascending ax order.
                Dim guardian As Boolean = ProjectOptions.NavigateReference(_blocklines, _sblock)
            Next

            BookmarkType.NavigateReference(_processedblocks, _sortedblocks)

        Next
        BookmarkType.NavigateReference(_processedblocks, _blocklines)
        Return _processedblocks

    End Function

    ''' <summary>
    ''' Holds the pathPosition that the predicate compares against, because Predicate(Of
    ''' ConfigStream) receives only the element.
    ''' </summary>
    Friend Class SymbolDictionary
        Public pathPosition As Integer

        Public Function NavigateReference(ByVal line As ConfigStream) As Boolean
            ' EmulatorType tests line.l against pathPosition with a flag; the Boolean returned in
            ' each branch comes from a DirectorySet value.
            If EmulatorType.NavigateReference(line.l, pathPosition, DirectorySet.NavigateReference(&H268E0) <> 0) Then
                Return DirectorySet.NavigateReference(&H268E4) <> 0
            End If
            Return DirectorySet.NavigateReference(&H268E8) <> 0
        End Function
    End Class

    ''' <summary>
    ''' Same shape as SymbolDictionary, with its own DirectorySet values for the flag and both
    ''' results.
    ''' </summary>
    Friend Class ActivityScope
        Public pathPosition As Integer

        Public Function NavigateReference(ByVal line As ConfigStream) As Boolean
            If EmulatorType.NavigateReference(line.l, pathPosition, DirectorySet.NavigateReference(&H268EC) <> 0) Then
                Return DirectorySet.NavigateReference(&H268F0) <> 0
            End If
            Return DirectorySet.NavigateReference(&H268F4) <> 0
        End Function
    End Class

End Module
