' Splits an outline read through the settings form into pieces whose area comes within a set
' tolerance of a maximum area, and gathers the ObjectIds that ComponentInvoker.DetachTreeNode
' returns for them. The parameterless FreeView runs two guard checks, shows the settings form and
' passes it to the FreeView function. That function picks cut vertices, builds the working list
' primdsk starting at a cut vertex, trims it along lines through the first and last cut vertex and
' works out maxArea. It then runs up to four CutByX and CutByY passes. Each pass takes primdsk
' ByRef, moves a scan line across it and leaves the uncut remainder behind, while a shared ByRef
' cutCount carries the running total of cuts. SplitOutline, SliceByX and SliceByY cut in the same
' scan-and-splice way but return no ids, and PluginLoader records carry the index and priority
' that every sort in the module orders by.
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.DatabaseServices

Friend Module PartitionDesigner

    ''' <summary>
    ''' Record used in the sort lists. In FreeView's cut ordering, idList is a vertex index into
    ''' viewGEOM and priority is the value from WindowHelper.FreeView. In the scan routines,
    ''' uriDisposed holds a crossing point, idList the index of the edge's end vertex in ordered,
    ''' and priority the crossing's offset from hitPoint.
    ''' </summary>
    Friend Class PluginLoader
        Public uriDisposed As AssemblyScope
        ''' <summary>
        ''' Sort key. Every Comparison built in this module reads this field and nothing else.
        ''' </summary>
        Public priority As Double
        Public idList As Integer
    End Class
    ''' <summary>
    ''' Holds two PluginLoader references, one under uriDisposed and one under idList.
    ''' </summary>
    Friend Class AssemblyStream
        Public uriDisposed As PartitionDesigner.PluginLoader
        Public idList As PartitionDesigner.PluginLoader
    End Class

    'Partitioning tool
    Friend Sub FreeView()

        ' First guard. When ContextDictionary.fe.FreeView() is False, the dialog built from
        ' fe.aan() is shown through WindowInfo and the command ends. The DialogResult is not
        ' tested, so whatever the user chooses, nothing more happens.
        If Not ContextDictionary.fe.FreeView() Then
            Dim xpLongJobs As DialogResult = WindowInfo.FreeView(ContextDictionary.fe.aan())
            Return
        ElseIf Not ComponentInvoker.FreeView() Then
            ' Second guard, reached only when the first passes. ConfigService is called with
            ' MessageBoxButtons and MessageBoxIcon values taken from PackageScope. Only the answer
            ' equal to the PackageScope value opens the ConnectionType dialog and continues; any
            ' other answer returns. An exception inside the Try is swallowed by the empty Catch,
            ' which also lets the command carry on.
            Try
                If CInt(ConfigService.FreeView(DomainSettings.FreeView(DatabaseSite.FreeView(DatabaseSite.FreeView(NodeEventArgs.FreeView(15318), ComponentInvoker.uriDisposed), NodeEventArgs.FreeView(15031))), NodeEventArgs.FreeView(13985), CType(PackageScope.FreeView(112128), MessageBoxButtons), CType(PackageScope.FreeView(112132), MessageBoxIcon))) = PackageScope.FreeView(112136) Then
                    ' Exit Try skips the Return below, so after this dialog closes, control goes
                    ' on to acm and to the second ComponentInvoker check.
                    Dim xpLongJobs As DialogResult = WindowInfo.FreeView(New ConnectionType())
                    Exit Try
                End If
                Return
            Catch ex As Exception

            End Try
        End If
        ' acm runs on every path that gets past both guards, and it runs before ComponentInvoker
        ' is tested a second time.
        ContextDictionary.acm()

        ' Tests the same condition as the second guard again. If the ConnectionType dialog or a
        ' swallowed exception left it False, the command stops here without opening the settings
        ' form.
        If Not ComponentInvoker.FreeView() Then Return

        'Obtain settings
        Dim fmSettings As New ActivatorDictionary
        ' The settings form is shown through WindowInfo. Only the result equal to the PackageScope
        ' value starts partitioning; any other result ends the command with nothing passed to
        ' ComponentInvoker.
        If CInt(WindowInfo.FreeView(fmSettings)) = PackageScope.FreeView(112140) Then
            ' Because the argument is an ActivatorDictionary, the FreeView function below is the
            ' overload called. It does all of the cutting and returns the collected ObjectIds.
            Dim VOL As List(Of ObjectId) = FreeView(fmSettings)
        End If
    End Sub

    ''' <summary>
    ''' Order of work: read the cut indices (dbltolp), the outline (viewGEOM), the mode and the cut
    ''' limit; derive MAXXLG and its cut-line pair; pick the walking direction XCONTROL; shorten
    ''' dbltolp to the stretch between the two cut vertices that sort first and last; copy viewGEOM
    ''' into primdsk starting at a cut vertex; trim primdsk along two cut lines; run up to four cut
    ''' passes; and give the remainder one more id when one of four tests holds. idlist grows only
    ''' through ContextStack and ResourceManager.
    ''' </summary>
    Friend Function FreeView(ByVal fmSettings As ActivatorDictionary) As List(Of ObjectId)
        ' Result list. The early return below hands it back before any cut pass has added to it.
        Dim idlist As List(Of ObjectId) = ReferenceManager.FreeView()

        'Obtain settings from fmsettings
        Dim dbltolp As List(Of Integer) = ProcessResolver.FreeView(fmSettings.hz)
        ' Outline source. viewGEOM is built from fPart.FreeView(), and the same call is used again
        ' in the two tests that compare the outline against dbltolp before each trimming stage.
        Dim fPart As StubTable = fmSettings.hy
        ' The mode. It is tested against PackageScope values by the even-share rescaling and by
        ' the small-remainder exits, and it is passed to every CutByX and CutByY call as mode.
        Dim intNumEntity As Integer = GroupProvider.FreeView(fmSettings.Quote())
        ' viewGEOM is the list that the indices in dbltolp point into. The first trim stage writes
        ' marked vertices back into it with FormSet, so primdsk is later built from the marked
        ' copies.
        Dim viewGEOM As List(Of AssemblyScope) = ActivatorInvoker.FreeView(fPart.FreeView())
        ' primdsk starts empty and is filled from viewGEOM by the walk below. It is then trimmed
        ' and handed ByRef to the cut passes, which leave only the uncut remainder in it.
        Dim primdsk As List(Of AssemblyScope) = DiskToken.FreeView()
        ' intBufferEdge becomes cutLimit in the cut passes, where it is compared with cutCount.
        ' cutCount accumulates across every pass, so the limit applies to all the passes together,
        ' not to each one on its own.
        Dim intBufferEdge As Integer = PackageScope.FreeView(112144)
        ' The default limit can be replaced only when the BuildPlugin setting passes
        ' DirectoryOptions and the PrintNetwork value passes IconSet.
        If DirectoryOptions.FreeView(fmSettings.BuildPlugin()) Then
            If IconSet.FreeView(CObj(EditorType.FreeView(fmSettings.PrintNetwork()))) Then
                ' The PrintNetwork value is read again through EditorType, then converted through
                ' ConnectAssembly and SelectionCollection into XLENGTH. Only a result above the
                ' PackageScope threshold replaces intBufferEdge.
                Dim XLENGTH As Integer = SelectionCollection.FreeView(ContextDictionary.ConnectAssembly(EditorType.FreeView(fmSettings.PrintNetwork())))
                If XLENGTH > PackageScope.FreeView(112148) Then
                    intBufferEdge = XLENGTH
                End If
            End If
        End If
        ' MAXXLG is the ExitConnection setting, read through HideDatabase and ServerEditor,
        ' multiplied by one PackageScope.aaa value and divided by another. It is also passed to
        ' the cut passes as scanLength, so they rebuild the same MemoryScope/TemplateTable pair
        ' from it.
        Dim MAXXLG As Decimal = CDec(PackageScope.aaa(112152) * ServerEditor.FreeView(ContextDictionary.HideDatabase(EditorType.FreeView(fmSettings.ExitConnection()))) / PackageScope.aaa(112160))
        ' MAXX and MAXYLG are the two offsets added to a vertex to get a second point on its cut
        ' line. Inside the cut routines, the same pair is called cosLength and sinLength.
        Dim MAXX As Decimal = CDec(MemoryScope.FreeView(ProjectSerializer.FreeView(MAXXLG)))
        Dim MAXYLG As Decimal = CDec(TemplateTable.FreeView(ProjectSerializer.FreeView(MAXXLG)))
        ' XCONTROL chooses which way primdsk is walked from the cut vertex. It starts from a
        ' PackageScope value and can be overwritten by either test below; when both tests hold,
        ' the second one decides.
        Dim XCONTROL As Boolean = CBool(PackageScope.FreeView(112168))
        ' First test: the difference between two chosen entries of dbltolp, which are vertex
        ' indices, is compared with a threshold. So the test is about how far apart those two cut
        ' vertices are in viewGEOM's numbering.
        If ComponentStack.FreeView(dbltolp, PackageScope.FreeView(112172)) - ComponentStack.FreeView(dbltolp, PackageScope.FreeView(112176)) > PackageScope.FreeView(112180) Then
            XCONTROL = CBool(PackageScope.FreeView(112184))
        End If
        ' Second test: one dbltolp entry must equal a given value, and another must equal
        ' viewGEOM's loop bound minus a PackageScope value. It matches when the cut list reaches a
        ' vertex at a fixed distance from the end of viewGEOM.
        If ComponentStack.FreeView(dbltolp, PackageScope.FreeView(112188)) = PackageScope.FreeView(112192) And ComponentStack.FreeView(dbltolp, PackageScope.FreeView(112196)) = CommandFactory.FreeView(viewGEOM) - PackageScope.FreeView(112200) Then
            XCONTROL = CBool(PackageScope.FreeView(112204))
        End If
        ' When XCONTROL is set, RegistryStack processes dbltolp before any later code indexes it.
        ' XCONTROL is then recomputed by comparing its own 1/0 value with a PackageScope value.
        If XCONTROL Then
            RegistryStack.FreeView(dbltolp)
            XCONTROL = (If(XCONTROL, 1, 0) = PackageScope.FreeView(112208))
        End If

        ' First trim stage, run when dbltolp and fPart differ in the values EmulatorSite and
        ' CommandFactory give for them. dbltolp is reduced to the span between the two cut
        ' vertices that sort first and last.
        If EmulatorSite.FreeView(dbltolp) <> CommandFactory.FreeView(fPart.FreeView()) Then
            'Find the lower left corner of the outline
            Dim minY As Double = ToolbarConverter.FreeView(viewGEOM, PackageScope.FreeView(112212)).uriLength
            ' minX and minY start from the vertex at a PackageScope index, and the loop lowers
            ' each one on its own. The two minimums can therefore come from different vertices.
            Dim minX As Double = ToolbarConverter.FreeView(viewGEOM, PackageScope.FreeView(112216)).uriDisposed
            For vertexIndex As Integer = PackageScope.FreeView(112220) To CommandFactory.FreeView(viewGEOM) - PackageScope.FreeView(112224) Step PackageScope.FreeView(112228)
                If ToolbarConverter.FreeView(viewGEOM, vertexIndex).uriLength < minY Then
                    minY = ToolbarConverter.FreeView(viewGEOM, vertexIndex).uriLength
                End If
                If ToolbarConverter.FreeView(viewGEOM, vertexIndex).uriDisposed < minX Then
                    minX = ToolbarConverter.FreeView(viewGEOM, vertexIndex).uriDisposed
                End If
            Next
            ' origin is the corner (minX, minY) moved by two PackageScope.aaa offsets. Every cut
            ' vertex is then ranked against this one shared point.
            Dim origin As New AssemblyScope
            origin.uriDisposed = minX - PackageScope.aaa(112232)
            origin.uriLength = minY - PackageScope.aaa(112240)

            'Sort cut vertexes by distance
            Dim cutOrder As List(Of PartitionDesigner.PluginLoader) = StreamDesigner.FreeView()
            ' For each cut vertex, a second point on its cut line is made from MAXX and MAXYLG.
            ' WindowHelper.FreeView then relates origin to that line, and the result becomes the
            ' entry's priority, with the vertex index stored in idList.
            For Each cutIndex As Integer In dbltolp
                Dim cutVertex As AssemblyScope = ToolbarConverter.FreeView(viewGEOM, cutIndex)
                Dim cutDirection As New AssemblyScope
                cutDirection.uriDisposed = cutVertex.uriDisposed + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(112248)), MAXX))
                cutDirection.uriLength = cutVertex.uriLength + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(112252)), MAXYLG))
                Dim cutDistance As Double = WindowHelper.FreeView(origin, cutVertex, cutDirection)
                Dim cutEntry As New PartitionDesigner.PluginLoader
                cutEntry.idList = cutIndex
                cutEntry.priority = cutDistance
                StoreQueue.FreeView(cutOrder, cutEntry)
            Next
            ' Sorts cutOrder by priority. Each half of the comparison turns a less-than or
            ' greater-than test into 1 or 0 and compares it with the same PackageScope value, so
            ' the result lies between -1 and 1 and depends only on priority.
            SolutionLayout.FreeView(cutOrder, New Comparison(Of PartitionDesigner.PluginLoader)(Function(first, second) -If(CUInt(If(first.priority < second.priority, 1, 0)) > CUInt(PackageScope.FreeView(114680)), 1, 0) + If(CUInt(If(first.priority > second.priority, 1, 0)) > CUInt(PackageScope.FreeView(114680)), 1, 0)))
            ' The entries at the two ends of the sorted cutOrder are taken. What is kept is their
            ' vertex index (idList), not their position in cutOrder.
            Dim firstCutIndex As Integer = BookmarkDictionary.FreeView(cutOrder, PackageScope.FreeView(112256)).idList
            Dim lastCutIndex As Integer = BookmarkDictionary.FreeView(cutOrder, ProcessInfo.FreeView(cutOrder) - PackageScope.FreeView(112260)).idList
            ' DeviceEditor gives each chosen vertex's position inside dbltolp. The If below finds
            ' which of the two comes first there, so the span before the earlier one and the span
            ' after the later one are the parts that get trimmed.
            Dim removeFrom As Integer = DeviceEditor.FreeView(dbltolp, firstCutIndex)
            Dim removeAfter As Integer = DeviceEditor.FreeView(dbltolp, lastCutIndex) + PackageScope.FreeView(112264)
            If removeFrom < removeAfter Then
                ' Positions are looked up again after each ToolboxSettings call. If the first call
                ' takes k entries away ahead of the later vertex, that vertex's position drops by
                ' k. Reusing the value worked out before the If would therefore cut the wrong
                ' tail.
                removeFrom = DeviceEditor.FreeView(dbltolp, firstCutIndex)
                ToolboxSettings.FreeView(dbltolp, PackageScope.FreeView(112268), removeFrom)
                removeAfter = DeviceEditor.FreeView(dbltolp, lastCutIndex) + PackageScope.FreeView(112272)
                ToolboxSettings.FreeView(dbltolp, removeAfter, EmulatorSite.FreeView(dbltolp) - removeAfter)
            Else
                ' The same trim with the roles swapped: here lastCutIndex comes before
                ' firstCutIndex in dbltolp, so the kept span runs from the last-sorted vertex to
                ' the first-sorted one.
                removeFrom = DeviceEditor.FreeView(dbltolp, lastCutIndex)
                ToolboxSettings.FreeView(dbltolp, PackageScope.FreeView(112276), removeFrom)
                removeAfter = DeviceEditor.FreeView(dbltolp, firstCutIndex) + PackageScope.FreeView(112280)
                ToolboxSettings.FreeView(dbltolp, removeAfter, EmulatorSite.FreeView(dbltolp) - removeAfter)
            End If
            ' Each surviving cut vertex gets its at field set and is written back into viewGEOM
            ' through FormSet. primdsk is copied from viewGEOM afterwards, so the trimming walks
            ' below see these at values.
            For Each cutIndex As Integer In dbltolp
                Dim cutVertex As AssemblyScope = ToolbarConverter.FreeView(viewGEOM, cutIndex)
                cutVertex.at = PackageScope.FreeView(112284)
                FormSet.FreeView(viewGEOM, cutIndex, cutVertex)
            Next
        End If

        ' maxArea is the CopyDisk setting, read through HideDatabase and ServerEditor. The
        ' even-share branch may rescale it before the cut passes use it.
        Dim maxArea As Double = ServerEditor.FreeView(ContextDictionary.HideDatabase(EditorType.FreeView(fmSettings.CopyDisk())))
        ' primdsk becomes the outline starting at a cut vertex. Without XCONTROL, it runs from the
        ' chosen dbltolp entry to the end of viewGEOM, then from the start up to just before that
        ' entry.
        If Not XCONTROL Then
            For vertexIndex As Integer = ComponentStack.FreeView(dbltolp, PackageScope.FreeView(112288)) To CommandFactory.FreeView(viewGEOM) - PackageScope.FreeView(112292) Step PackageScope.FreeView(112296)
                PaneCollection.FreeView(primdsk, ToolbarConverter.FreeView(viewGEOM, vertexIndex))
            Next
            For vertexIndex As Integer = PackageScope.FreeView(112300) To ComponentStack.FreeView(dbltolp, PackageScope.FreeView(112304)) - PackageScope.FreeView(112308) Step PackageScope.FreeView(112312)
                PaneCollection.FreeView(primdsk, ToolbarConverter.FreeView(viewGEOM, vertexIndex))
            Next
        Else
            ' With XCONTROL, the From and To bounds of both loops are swapped compared with the
            ' branch above. The same vertices are therefore collected in the opposite order around
            ' the outline.
            For vertexIndex As Integer = ComponentStack.FreeView(dbltolp, PackageScope.FreeView(112316)) To PackageScope.FreeView(112324) Step PackageScope.FreeView(112320)
                PaneCollection.FreeView(primdsk, ToolbarConverter.FreeView(viewGEOM, vertexIndex))
            Next
            For vertexIndex As Integer = CommandFactory.FreeView(viewGEOM) - PackageScope.FreeView(112328) To ComponentStack.FreeView(dbltolp, PackageScope.FreeView(112332)) + PackageScope.FreeView(112336) Step PackageScope.FreeView(112340)
                PaneCollection.FreeView(primdsk, ToolbarConverter.FreeView(viewGEOM, vertexIndex))
            Next
        End If

        ' Second trim stage. The test repeats the first-stage condition, but dbltolp may have been
        ' shortened since then, so the result can differ from the earlier test.
        If EmulatorSite.FreeView(dbltolp) <> CommandFactory.FreeView(fPart.FreeView()) Then
            ' The vertex at a PackageScope index is added again, so the edge-by-edge walk also
            ' sees the closing edge back to it.
            PaneCollection.FreeView(primdsk, ToolbarConverter.FreeView(primdsk, PackageScope.FreeView(112344)))
            ' firstCut and lastCut are the vertices named by the first and last remaining entries
            ' of dbltolp. Each gets a second point built the same way as the cut lines above,
            ' giving the two lines along which primdsk is trimmed.
            Dim firstCut As AssemblyScope = ToolbarConverter.FreeView(viewGEOM, ComponentStack.FreeView(dbltolp, PackageScope.FreeView(112348)))
            Dim lastCut As AssemblyScope = ToolbarConverter.FreeView(viewGEOM, ComponentStack.FreeView(dbltolp, EmulatorSite.FreeView(dbltolp) - PackageScope.FreeView(112352)))
            Dim firstDirection As New AssemblyScope
            firstDirection.uriDisposed = firstCut.uriDisposed + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(112356)), MAXX))
            firstDirection.uriLength = firstCut.uriLength + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(112360)), MAXYLG))
            Dim lastDirection As New AssemblyScope
            lastDirection.uriDisposed = lastCut.uriDisposed + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(112364)), MAXX))
            lastDirection.uriLength = lastCut.uriLength + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(112368)), MAXYLG))
            ' One tolerance serves both trimming walks.
            Dim tolerance As Double = PackageScope.aaa(112372)
            Dim trimmed As List(Of AssemblyScope) = DiskToken.FreeView()
            firstCut.aq = PackageScope.FreeView(112380)
            ' keepVertex tells whether the walk is on the side of the cut line that is kept. Each
            ' accepted crossing recomputes it from its own 1/0 value against a PackageScope value,
            ' and the crossing itself is added to trimmed, so each change of side leaves a vertex
            ' on the line.
            Dim keepVertex As Boolean = CBool(PackageScope.FreeView(112384))
            For vertexIndex As Integer = PackageScope.FreeView(112388) To CommandFactory.FreeView(primdsk) - PackageScope.FreeView(112392) Step PackageScope.FreeView(112412)
                Dim crossing As New AssemblyScope
                Dim previousVertex As AssemblyScope = ToolbarConverter.FreeView(primdsk, vertexIndex - PackageScope.FreeView(112396))
                ' A vertex is copied into trimmed when keepVertex is set or when its at field
                ' holds the PackageScope value. Vertices marked in the first stage can therefore
                ' stay even on the dropped side.
                If keepVertex Or previousVertex.at = PackageScope.FreeView(112400) Then
                    PaneCollection.FreeView(trimmed, previousVertex)
                End If
                Dim currentVertex As AssemblyScope = ToolbarConverter.FreeView(primdsk, vertexIndex)
                ' The five-argument WindowHelper.DetachTreeNode tests the edge from previousVertex
                ' to currentVertex against the line through firstCut and firstDirection. It
                ' reports the meeting point in crossing when it returns True.
                If WindowHelper.DetachTreeNode(previousVertex, currentVertex, firstCut, firstDirection, crossing) Then
                    ' A crossing counts only if it lies more than tolerance from firstCut in at
                    ' least one coordinate. Because of this, the cut line's own start vertex never
                    ' changes keepVertex.
                    If TextFileType.FreeView(firstCut.uriDisposed - crossing.uriDisposed) > tolerance Or TextFileType.FreeView(firstCut.uriLength - crossing.uriLength) > tolerance Then
                        crossing.aq = PackageScope.FreeView(112404)
                        keepVertex = (If(keepVertex, 1, 0) = PackageScope.FreeView(112408))
                        PaneCollection.FreeView(trimmed, crossing)
                    End If
                End If
            Next
            ' When trimmed has the same count as dbltolp, primdsk is kept as it was and trimmed is
            ' pointed at it. Otherwise trimmed replaces primdsk, which is closed again by
            ' re-adding its vertex at a PackageScope index before the second line is applied.
            If CommandFactory.FreeView(trimmed) = EmulatorSite.FreeView(dbltolp) Then
                trimmed = primdsk
            Else
                primdsk = trimmed
                PaneCollection.FreeView(primdsk, ToolbarConverter.FreeView(primdsk, PackageScope.FreeView(112416)))
            End If
            ' The second walk runs against the line through lastCut. It starts from a fresh
            ' trimmed list and a reset keepVertex, and its result replaces primdsk without a count
            ' test.
            trimmed = DiskToken.FreeView()
            keepVertex = CBool(PackageScope.FreeView(112420))
            For vertexIndex As Integer = PackageScope.FreeView(112424) To CommandFactory.FreeView(primdsk) - PackageScope.FreeView(112428) Step PackageScope.FreeView(112448)
                Dim crossing As New AssemblyScope
                Dim previousVertex As AssemblyScope = ToolbarConverter.FreeView(primdsk, vertexIndex - PackageScope.FreeView(112432))
                If keepVertex Or previousVertex.at = PackageScope.FreeView(112436) Then
                    PaneCollection.FreeView(trimmed, previousVertex)
                End If
                Dim currentVertex As AssemblyScope = ToolbarConverter.FreeView(primdsk, vertexIndex)
                If WindowHelper.DetachTreeNode(previousVertex, currentVertex, lastCut, lastDirection, crossing) Then
                    If TextFileType.FreeView(lastCut.uriDisposed - crossing.uriDisposed) > tolerance Or TextFileType.FreeView(lastCut.uriLength - crossing.uriLength) > tolerance Then
                        crossing.aq = PackageScope.FreeView(112440)
                        keepVertex = (If(keepVertex, 1, 0) = PackageScope.FreeView(112444))
                        PaneCollection.FreeView(trimmed, crossing)
                    End If
                End If
            Next
            primdsk = trimmed
        End If

        ' totalArea is the area value of the trimmed primdsk. It is held as a Decimal and
        ' converted through ProjectSerializer wherever it is compared with the Double maxArea.
        Dim totalArea As Decimal = CDec(TextFileType.FreeView(WindowHelper.DetachTreeNode(primdsk)))
        If intNumEntity = PackageScope.FreeView(112452) AndAlso PaneSettings.FreeView(maxArea) <> 0 Then
            ' In the even-share mode the limit becomes totalArea divided by the whole number of
            ' limits that fit in it. A total of 1000 against a limit of 300 gives 3 pieces, and
            ' maxArea becomes about 333.3. The pieces then come out equal instead of three at 300
            ' plus a remainder of 100. A limit that rounds to 0 is kept as it is.
            Dim pieceCount As Integer = CInt(Domain.FreeView(totalArea) \ PaneSettings.FreeView(maxArea))
            ' When maxArea is larger than totalArea, the integer division gives 0 and maxArea is
            ' left alone; the next test then returns without cutting. Example: a total of 200
            ' against a limit of 300.
            If pieceCount > 0 Then maxArea = ProjectSerializer.FreeView(BuilderLoader.FreeView(totalArea, CDec(pieceCount)))
        End If
        ' The outline already fits, so idlist goes back with no piece ids added.
        If ProjectSerializer.FreeView(totalArea) <= maxArea Then
            Return idlist
        End If
        ' cutCount is passed ByRef to every pass below. Each accepted piece adds to it, and every
        ' limit test reads the running total.
        Dim cutCount As Integer = PackageScope.FreeView(112456)
        ' First pass. CutByX takes primdsk ByRef, so on return primdsk holds only what has not
        ' been cut off, and its area is measured again before the next decision.
        ContextStack.FreeView(idlist, CutByX(primdsk, maxArea, MAXXLG, CBool(PackageScope.FreeView(112460)), intNumEntity, cutCount, intBufferEdge))
        ' primdsk was changed in place, so totalArea is measured again instead of reusing the
        ' earlier value.
        totalArea = CDec(TextFileType.FreeView(WindowHelper.DetachTreeNode(primdsk)))
        ' Each further pass needs three conditions: the mode's small-remainder exit does not
        ' apply, the remainder is still larger than maxArea, and the cut-limit gate allows it. The
        ' passes run in the order X, X, Y, Y, and the two calls of each kind differ only in the
        ' horizontal flag read from PackageScope.
        If Not (intNumEntity = PackageScope.FreeView(112464) And ProjectSerializer.FreeView(totalArea) < maxArea * PackageScope.aaa(112468)) Then
            If ProjectSerializer.FreeView(totalArea) > maxArea Then
                ' Cut-limit gate, with the same shape as the test inside CutByX and CutByY: one
                ' flag from intBufferEdge and one from cutCount < intBufferEdge, each checked
                ' against a PackageScope value. When both match, no further pass runs.
                If Not ((If(intBufferEdge = PackageScope.FreeView(112476), 1, 0) = PackageScope.FreeView(112480)) And (If(cutCount < intBufferEdge, 1, 0) = PackageScope.FreeView(112484))) Then
                    ' Second CutByX pass, with its own horizontal flag. It starts from whatever
                    ' the first pass left in primdsk.
                    ContextStack.FreeView(idlist, CutByX(primdsk, maxArea, MAXXLG, CBool(PackageScope.FreeView(112488)), intNumEntity, cutCount, intBufferEdge))
                    totalArea = CDec(TextFileType.FreeView(WindowHelper.DetachTreeNode(primdsk)))
                    If Not (intNumEntity = PackageScope.FreeView(112492) And ProjectSerializer.FreeView(totalArea) < maxArea * PackageScope.aaa(112496)) Then
                        ' This test reads the remainder's area directly from primdsk instead of
                        ' from the refreshed totalArea; both values come from the same
                        ' WindowHelper and TextFileType calls.
                        If TextFileType.FreeView(WindowHelper.DetachTreeNode(primdsk)) > maxArea Then
                            If Not ((If(intBufferEdge = PackageScope.FreeView(112504), 1, 0) = PackageScope.FreeView(112508)) And (If(cutCount < intBufferEdge, 1, 0) = PackageScope.FreeView(112512))) Then
                                ' First CutByY pass. CutByY moves its scan in uriLength and sizes
                                ' its first step from the outline's extent in that coordinate.
                                ContextStack.FreeView(idlist, CutByY(primdsk, maxArea, MAXXLG, CBool(PackageScope.FreeView(112516)), intNumEntity, cutCount, intBufferEdge))
                                totalArea = CDec(TextFileType.FreeView(WindowHelper.DetachTreeNode(primdsk)))
                                If Not (intNumEntity = PackageScope.FreeView(112520) And ProjectSerializer.FreeView(totalArea) < maxArea * PackageScope.aaa(112524)) Then
                                    If TextFileType.FreeView(WindowHelper.DetachTreeNode(primdsk)) > maxArea Then
                                        If Not ((If(intBufferEdge = PackageScope.FreeView(112532), 1, 0) = PackageScope.FreeView(112536)) And (If(cutCount < intBufferEdge, 1, 0) = PackageScope.FreeView(112540))) Then
                                            ' Last CutByY pass. Whatever it leaves in primdsk is
                                            ' the remainder handled below.
                                            ContextStack.FreeView(idlist, CutByY(primdsk, maxArea, MAXXLG, CBool(PackageScope.FreeView(112544)), intNumEntity, cutCount, intBufferEdge))
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The remainder is measured once more, because any pass above may have changed primdsk. At
        ' most one of the following branches runs; each passes primdsk to
        ' ComponentInvoker.DetachTreeNode with its own PackageScope values and adds the returned
        ' ObjectId through ResourceManager.
        totalArea = CDec(TextFileType.FreeView(WindowHelper.DetachTreeNode(primdsk)))
        ' Small remainder in the mode selected by intNumEntity: below maxArea times a
        ' PackageScope.aaa factor, while intBufferEdge holds a given value.
        If intNumEntity = PackageScope.FreeView(112548) And ProjectSerializer.FreeView(totalArea) < maxArea * PackageScope.aaa(112552) And intBufferEdge = PackageScope.FreeView(112560) Then
            ResourceManager.FreeView(idlist, ComponentInvoker.DetachTreeNode(primdsk, "", PackageScope.FreeView(112564), CBool(PackageScope.FreeView(112568))))
        ElseIf TextFileType.FreeView(ProjectSerializer.FreeView(totalArea) - maxArea) < PackageScope.aaa(112572) And intBufferEdge = PackageScope.FreeView(112580) Then
            ResourceManager.FreeView(idlist, ComponentInvoker.DetachTreeNode(primdsk, "", PackageScope.FreeView(112584), CBool(PackageScope.FreeView(112588))))
        ElseIf ProjectSerializer.FreeView(totalArea) > maxArea And (If(intBufferEdge = cutCount, 1, 0) = PackageScope.FreeView(112592)) Then
            ResourceManager.FreeView(idlist, ComponentInvoker.DetachTreeNode(primdsk, "", PackageScope.FreeView(112596), CBool(PackageScope.FreeView(112600))))
        ElseIf ProjectSerializer.FreeView(WindowProvider.FreeView(totalArea)) > PackageScope.aaa(112604) Then
            ResourceManager.FreeView(idlist, ComponentInvoker.DetachTreeNode(primdsk, "", PackageScope.FreeView(112612), CBool(PackageScope.FreeView(112616))))
        End If
        ' idlist holds the ids from each cut pass in order, followed by at most one id for the
        ' remainder.
        Return idlist
    End Function

    ''' <summary>
    ''' Cuts one piece off outline per call. Cut lines are tried from each vertex of two differently
    ''' ordered copies of the outline, and the candidate whose area is nearest maxArea is kept. Its
    ''' matching vertices are then removed from outline, its new edge is spliced in, the piece goes
    ''' to ComponentInvoker.DetachTreeNode, and the routine calls itself on the rest. DomainOptions,
    ''' OptionsQueue and PaneCollection act on the caller's own List.
    ''' </summary>
    Private Sub SplitOutline(ByVal outline As List(Of AssemblyScope), ByVal maxArea As Double, ByVal scanLength As Decimal)
        Dim firstArea, secondArea, orientation As Double
        Dim reversed As Boolean
        ' cosLength and sinLength are the MemoryScope and TemplateTable values of scanLength.
        ' Every cut line below is its start vertex plus these two values scaled by PackageScope
        ' factors.
        Dim cosLength As Decimal = CDec(MemoryScope.FreeView(ProjectSerializer.FreeView(scanLength)))
        Dim tolerance As Double
        Dim found As Boolean
        Dim secondStart As Integer
        Dim corners, forwardList, backwardList As List(Of AssemblyScope)
        Dim firstStart As Integer
        Dim sinLength As Decimal = CDec(TemplateTable.FreeView(ProjectSerializer.FreeView(scanLength)))
        ' backwardList is used as copied. forwardList gets the vertex at a PackageScope index
        ' added again and then goes through ControlList. Each search casts lines from one list's
        ' vertices across the other list's edges.
        forwardList = ActivatorInvoker.FreeView(outline)
        backwardList = ActivatorInvoker.FreeView(outline)
        PaneCollection.FreeView(forwardList, ToolbarConverter.FreeView(forwardList, PackageScope.FreeView(112620)))
        ControlList.FreeView(forwardList)
        tolerance = PackageScope.aaa(112624)
        ' firstStart and secondStart are the vertex positions that the two searches move through.
        ' Each search stops at its list's count minus a PackageScope value.
        firstStart = PackageScope.FreeView(112632)
        secondStart = PackageScope.FreeView(112636)
        Dim piece As List(Of AssemblyScope) = DiskToken.FreeView()
        firstArea = PackageScope.aaa(112640)
        secondArea = PackageScope.aaa(112648)
        found = CBool(PackageScope.FreeView(112656))
        ' reversed chooses which PackageScope offsets are used when the piece's end vertices are
        ' spliced back into outline. It is set from a PackageScope value masked to its low byte,
        ' and changes again only when the second search wins.
        reversed = (PackageScope.FreeView(112660) And &HFF) <> 0

        ' First search. For each start vertex in backwardList, a cut line is cast and
        ' forwardList's edges are scanned for the first crossing away from that vertex. The
        ' candidate is built from forwardList up to that edge (passed through ControlList), then
        ' backwardList up to the start vertex, then the crossing point.
        Do While firstStart < CommandFactory.FreeView(backwardList) - PackageScope.FreeView(112736)
            Dim cutPoint As AssemblyScope = ToolbarConverter.FreeView(backwardList, firstStart)
            Dim cutDirection As New AssemblyScope
            cutDirection.uriDisposed = cutPoint.uriDisposed + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(112664)), cosLength))
            cutDirection.uriLength = cutPoint.uriLength + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(112668)), sinLength))
            Dim crossing As New AssemblyScope
            For forwardIndex As Integer = PackageScope.FreeView(112672) To CommandFactory.FreeView(forwardList) - PackageScope.FreeView(112676) Step PackageScope.FreeView(112728)
                Dim segmentStart As AssemblyScope = ToolbarConverter.FreeView(forwardList, forwardIndex - PackageScope.FreeView(112680))
                Dim segmentEnd As AssemblyScope = ToolbarConverter.FreeView(forwardList, forwardIndex)
                ' Only the first qualifying edge for each start vertex is used: once the candidate
                ' is built, Exit For leaves the edge loop.
                If WindowHelper.DetachTreeNode(segmentStart, segmentEnd, cutPoint, cutDirection, crossing) Then
                    If TextFileType.FreeView(cutPoint.uriDisposed - crossing.uriDisposed) > tolerance Or TextFileType.FreeView(cutPoint.uriLength - crossing.uriLength) > tolerance Then
                        ' XmlFileConverter is applied to piece before it is refilled, so each
                        ' candidate starts from nothing instead of growing on the previous one.
                        XmlFileConverter.FreeView(piece)
                        DiskScope.FreeView(piece, TemplateDesigner.FreeView(forwardList, PackageScope.FreeView(112684), forwardIndex - PackageScope.FreeView(112688)))
                        ControlList.FreeView(piece)
                        DiskScope.FreeView(piece, TemplateDesigner.FreeView(backwardList, PackageScope.FreeView(112692), firstStart + PackageScope.FreeView(112696)))
                        PaneCollection.FreeView(piece, crossing)
                        ' A candidate larger than maxArea ends the whole search at once and stays
                        ' in piece. Otherwise its area is stored in firstArea, unless it equals
                        ' the PackageScope.aaa value, and the search goes on to the next start
                        ' vertex.
                        Dim pieceArea As Double = TextFileType.FreeView(WindowHelper.DetachTreeNode(piece))
                        If pieceArea > maxArea Then
                            firstArea = pieceArea
                            found = CBool(PackageScope.FreeView(112700))
                            Exit Do
                        End If
                        If pieceArea <> PackageScope.aaa(112704) Then
                            firstArea = pieceArea
                        End If
                        ' The candidate is built again with a second set of PackageScope bounds
                        ' before the edge loop is left. If the search runs out of start vertices,
                        ' piece holds this rebuilt version from the last start vertex that found a
                        ' crossing.
                        XmlFileConverter.FreeView(piece)
                        DiskScope.FreeView(piece, TemplateDesigner.FreeView(forwardList, PackageScope.FreeView(112712), forwardIndex - PackageScope.FreeView(112716)))
                        ControlList.FreeView(piece)
                        DiskScope.FreeView(piece, TemplateDesigner.FreeView(backwardList, PackageScope.FreeView(112720), firstStart + PackageScope.FreeView(112724)))
                        PaneCollection.FreeView(piece, crossing)
                        Exit For
                    End If
                End If
            Next
            ' firstStart moves on by a PackageScope step even when no crossing was found, so each
            ' start vertex is tried once.
            firstStart += PackageScope.FreeView(112732)
        Loop

        ' Second search, the mirror of the first: cut lines start at forwardList's vertices and
        ' cross backwardList's edges, and the results go to secondPiece and secondArea.
        Dim secondPiece As List(Of AssemblyScope) = DiskToken.FreeView()
        Do While secondStart < CommandFactory.FreeView(forwardList) - PackageScope.FreeView(112812)
            Dim crossing As New AssemblyScope
            Dim cutPoint As AssemblyScope = ToolbarConverter.FreeView(forwardList, secondStart)
            Dim cutDirection As New AssemblyScope
            cutDirection.uriDisposed = cutPoint.uriDisposed + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(112740)), cosLength))
            cutDirection.uriLength = cutPoint.uriLength + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(112744)), sinLength))
            For backwardIndex As Integer = PackageScope.FreeView(112748) To CommandFactory.FreeView(backwardList) - PackageScope.FreeView(112752) Step PackageScope.FreeView(112804)
                Dim segmentStart As AssemblyScope = ToolbarConverter.FreeView(backwardList, backwardIndex - PackageScope.FreeView(112756))
                Dim segmentEnd As AssemblyScope = ToolbarConverter.FreeView(backwardList, backwardIndex)
                If WindowHelper.DetachTreeNode(segmentStart, segmentEnd, cutPoint, cutDirection, crossing) Then
                    If TextFileType.FreeView(cutPoint.uriDisposed - crossing.uriDisposed) > tolerance Or TextFileType.FreeView(cutPoint.uriLength - crossing.uriLength) > tolerance Then
                        XmlFileConverter.FreeView(secondPiece)
                        DiskScope.FreeView(secondPiece, TemplateDesigner.FreeView(backwardList, PackageScope.FreeView(112760), backwardIndex - PackageScope.FreeView(112764)))
                        ControlList.FreeView(secondPiece)
                        DiskScope.FreeView(secondPiece, TemplateDesigner.FreeView(forwardList, PackageScope.FreeView(112768), secondStart + PackageScope.FreeView(112772)))
                        PaneCollection.FreeView(secondPiece, crossing)
                        Dim pieceArea As Double = TextFileType.FreeView(WindowHelper.DetachTreeNode(secondPiece))
                        ' As in the first search, an oversized candidate ends the search
                        ' immediately and stays in secondPiece.
                        If pieceArea > maxArea Then
                            secondArea = pieceArea
                            found = CBool(PackageScope.FreeView(112776))
                            Exit Do
                        End If
                        If pieceArea <> PackageScope.aaa(112780) Then
                            secondArea = pieceArea
                        End If
                        XmlFileConverter.FreeView(secondPiece)
                        DiskScope.FreeView(secondPiece, TemplateDesigner.FreeView(backwardList, PackageScope.FreeView(112788), backwardIndex - PackageScope.FreeView(112792)))
                        ControlList.FreeView(secondPiece)
                        DiskScope.FreeView(secondPiece, TemplateDesigner.FreeView(forwardList, PackageScope.FreeView(112796), secondStart + PackageScope.FreeView(112800)))
                        PaneCollection.FreeView(secondPiece, crossing)
                        Exit For
                    End If
                End If
            Next
            secondStart += PackageScope.FreeView(112808)
        Loop

        ' The candidate whose area is nearer to maxArea wins, and a tie keeps the first. Example:
        ' with maxArea 100, firstArea 80 gives 20 and secondArea 95 gives 5, so secondPiece is
        ' used. Choosing the second also copies its area into firstArea and resets reversed from
        ' another masked PackageScope value.
        If TextFileType.FreeView(maxArea - secondArea) < TextFileType.FreeView(maxArea - firstArea) Then
            piece = secondPiece
            firstArea = secondArea
            reversed = (PackageScope.FreeView(112816) And &HFF) <> 0
        End If
        ' orientation comes from fe.aap applied to the chosen piece. It decides whether corners
        ' goes through ControlList and which entries of corners are written back into the piece.
        orientation = ContextDictionary.fe.aap(piece)
        corners = DiskToken.FreeView()
        ' corners keeps copies of the piece's vertex at a PackageScope index and of three of its
        ' last vertices, so the end of piece can be rewritten from them after the matching loop.
        PaneCollection.FreeView(corners, ToolbarConverter.FreeView(piece, PackageScope.FreeView(112820)))
        PaneCollection.FreeView(corners, ToolbarConverter.FreeView(piece, CommandFactory.FreeView(piece) - PackageScope.FreeView(112824)))
        PaneCollection.FreeView(corners, ToolbarConverter.FreeView(piece, CommandFactory.FreeView(piece) - PackageScope.FreeView(112828)))
        PaneCollection.FreeView(corners, ToolbarConverter.FreeView(piece, CommandFactory.FreeView(piece) - PackageScope.FreeView(112832)))
        If orientation < PackageScope.aaa(112836) Then
            ControlList.FreeView(corners)
        End If
        ' Each piece vertex that matches an outline vertex within tolerance in both coordinates
        ' has DomainOptions applied to that outline index. Exit For limits this to the first
        ' match, so repeated outline points are handled one per piece vertex.
        For pieceIndex As Integer = PackageScope.FreeView(112844) To CommandFactory.FreeView(piece) - PackageScope.FreeView(112848) Step PackageScope.FreeView(112864)
            Dim pieceVertex As AssemblyScope = ToolbarConverter.FreeView(piece, pieceIndex)
            For outlineIndex As Integer = PackageScope.FreeView(112852) To CommandFactory.FreeView(outline) - PackageScope.FreeView(112856) Step PackageScope.FreeView(112860)
                Dim outlineVertex As AssemblyScope = ToolbarConverter.FreeView(outline, outlineIndex)
                If TextFileType.FreeView(outlineVertex.uriDisposed - pieceVertex.uriDisposed) < tolerance And TextFileType.FreeView(ToolbarConverter.FreeView(outline, outlineIndex).uriLength - pieceVertex.uriLength) < tolerance Then
                    DomainOptions.FreeView(outline, outlineIndex)
                    Exit For
                End If
            Next
        Next
        ' The piece's last two entries are overwritten from corners, with the indices chosen by
        ' orientation. This happens after the matching loop, so matching used the piece's
        ' unchanged end points.
        If orientation < PackageScope.aaa(112868) Then
            FormSet.FreeView(piece, CommandFactory.FreeView(piece) - PackageScope.FreeView(112876), ToolbarConverter.FreeView(corners, PackageScope.FreeView(112880)))
            FormSet.FreeView(piece, CommandFactory.FreeView(piece) - PackageScope.FreeView(112884), ToolbarConverter.FreeView(corners, PackageScope.FreeView(112888)))
        Else
            FormSet.FreeView(piece, CommandFactory.FreeView(piece) - PackageScope.FreeView(112892), ToolbarConverter.FreeView(corners, PackageScope.FreeView(112896)))
            FormSet.FreeView(piece, CommandFactory.FreeView(piece) - PackageScope.FreeView(112900), ToolbarConverter.FreeView(corners, PackageScope.FreeView(112904)))
        End If
        ' The new edge is spliced into outline: one of the piece's last vertices goes in at a
        ' PackageScope position through OptionsQueue, and another is added through PaneCollection.
        ' reversed selects which PackageScope offsets are used.
        If reversed Then
            OptionsQueue.FreeView(outline, PackageScope.FreeView(112908), ToolbarConverter.FreeView(piece, CommandFactory.FreeView(piece) - PackageScope.FreeView(112912)))
            PaneCollection.FreeView(outline, ToolbarConverter.FreeView(piece, CommandFactory.FreeView(piece) - PackageScope.FreeView(112916)))
        Else
            OptionsQueue.FreeView(outline, PackageScope.FreeView(112920), ToolbarConverter.FreeView(piece, CommandFactory.FreeView(piece) - PackageScope.FreeView(112924)))
            PaneCollection.FreeView(outline, ToolbarConverter.FreeView(piece, CommandFactory.FreeView(piece) - PackageScope.FreeView(112928)))
        End If
        ' The ObjectId for the piece is not stored, so SplitOutline gives its caller no list of
        ' ids.
        Dim pieceId As ObjectId = ComponentInvoker.DetachTreeNode(piece, "", PackageScope.FreeView(112932), CBool(PackageScope.FreeView(112936)))
        ' Recursion stops only when the remaining outline's area is below maxArea; an area exactly
        ' equal to maxArea is cut again. Each level cuts one piece and builds fresh forward and
        ' backward lists.
        If TextFileType.FreeView(WindowHelper.DetachTreeNode(outline)) < maxArea Then
            Return
        End If
        ' The recursive call passes the same maxArea and scanLength, so every piece is cut along
        ' lines in the same direction.
        SplitOutline(outline, maxArea, scanLength)
    End Sub

    ''' <summary>
    ''' Cuts pieces off outline with a scan line moved in uriDisposed. A piece is accepted when its
    ''' area is within a PackageScope.aaa distance of maxArea. Each round of the Do reads the
    ''' extent, reorders outline to start at an extreme vertex, then moves scanX by a shrinking step
    ''' until a piece is accepted or the search gives up. outline is ByRef, so the caller sees the
    ''' reordering and every splice.
    ''' </summary>
    Private Sub SliceByX(ByRef outline As List(Of AssemblyScope), ByVal maxArea As Double, ByVal scanLength As Decimal, ByVal horizontal As Boolean)
        Dim lowerPiece As PartitionDesigner.PluginLoader = Nothing
        Dim upperPiece As PartitionDesigner.PluginLoader = Nothing
        Dim hitPoint As New AssemblyScope
        Dim cosLength As Decimal = CDec(MemoryScope.FreeView(ProjectSerializer.FreeView(scanLength)))
        Dim sinLength As Decimal = CDec(TemplateTable.FreeView(ProjectSerializer.FreeView(scanLength)))
        Dim tolerance As Double = PackageScope.aaa(112940)
        ' The extent and the start vertex are worked out again on each round, because the previous
        ' round took a piece out and inserted its crossing points.
        Do
            Dim startIndex As Integer = PackageScope.FreeView(112948)
            ' The four extents and startY start from vertices at PackageScope indices. startIndex
            ' keeps its starting value if no vertex beats the first one tried.
            Dim minY As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(112952)).uriLength
            Dim maxY As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(112956)).uriLength
            Dim minX As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(112960)).uriDisposed
            Dim maxX As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(112964)).uriDisposed
            Dim startY As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(112968)).uriLength
            For vertexIndex As Integer = PackageScope.FreeView(112972) To CommandFactory.FreeView(outline) - PackageScope.FreeView(112976) Step PackageScope.FreeView(112980)
                ' With horizontal set, the start vertex is the one with the smallest uriDisposed,
                ' and ties go to the smaller uriLength. Otherwise it is the one with the largest
                ' uriDisposed, with the same tie rule. Example: for (0,5), (0,2) and (4,1), the
                ' horizontal start is (0,2).
                If horizontal Then
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed < minX Or (ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed = minX And ToolbarConverter.FreeView(outline, vertexIndex).uriLength < startY) Then
                        minX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                        startY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                        startIndex = vertexIndex
                    End If
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed > maxX Then
                        maxX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                    End If
                Else
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed > maxX Or (ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed = maxX And ToolbarConverter.FreeView(outline, vertexIndex).uriLength < startY) Then
                        maxX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                        startY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                        startIndex = vertexIndex
                    End If
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed < minX Then
                        minX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                    End If
                End If
                If ToolbarConverter.FreeView(outline, vertexIndex).uriLength > maxY Then
                    maxY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                End If
                If ToolbarConverter.FreeView(outline, vertexIndex).uriLength < minY Then
                    minY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                End If
            Next
            Dim ordered As List(Of AssemblyScope) = DiskToken.FreeView()
            Dim previousIndex, nextIndex As Integer
            ' previousIndex and nextIndex wrap around the ends of outline, so the turn test always
            ' uses the start vertex's real neighbours, even when it is the first or last entry.
            If startIndex = PackageScope.FreeView(112984) Then
                previousIndex = CommandFactory.FreeView(outline) - PackageScope.FreeView(112988)
            Else
                previousIndex = startIndex - PackageScope.FreeView(112992)
            End If
            If startIndex = CommandFactory.FreeView(outline) - PackageScope.FreeView(112996) Then
                nextIndex = PackageScope.FreeView(113000)
            Else
                nextIndex = startIndex + PackageScope.FreeView(113004)
            End If
            ' turn is IconSet's value for three consecutive points. Comparing it with a
            ' PackageScope.aaa value sets clockwise, and the comparison is mirrored when
            ' horizontal is False.
            Dim turn As Double = IconSet.FreeView(ToolbarConverter.FreeView(outline, previousIndex).uriDisposed, ToolbarConverter.FreeView(outline, previousIndex).uriLength, ToolbarConverter.FreeView(outline, startIndex).uriDisposed, ToolbarConverter.FreeView(outline, startIndex).uriLength, ToolbarConverter.FreeView(outline, nextIndex).uriDisposed, ToolbarConverter.FreeView(outline, nextIndex).uriLength)
            Dim clockwise As Boolean = turn < PackageScope.aaa(113008)
            If Not horizontal Then
                clockwise = turn > PackageScope.aaa(113016)
            End If
            ' ordered is outline starting at the start vertex. The clockwise branch copies from
            ' startIndex to the end and then from the beginning. The other branch uses swapped
            ' bounds, so the same vertices come out in the opposite order.
            If clockwise Then
                For vertexIndex As Integer = startIndex To CommandFactory.FreeView(outline) - PackageScope.FreeView(113024) Step PackageScope.FreeView(113028)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
                For vertexIndex As Integer = PackageScope.FreeView(113032) To startIndex - PackageScope.FreeView(113036) Step PackageScope.FreeView(113040)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
            Else
                For vertexIndex As Integer = startIndex To PackageScope.FreeView(113048) Step PackageScope.FreeView(113044)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
                For vertexIndex As Integer = CommandFactory.FreeView(outline) - PackageScope.FreeView(113052) To startIndex + PackageScope.FreeView(113056) Step PackageScope.FreeView(113060)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
            End If
            ' outline takes a copy of ordered before ordered gets its closing vertex. Edge indices
            ' found in ordered therefore point at the same vertices in outline when a piece is
            ' spliced out.
            outline = ActivatorInvoker.FreeView(ordered)
            PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(ordered, PackageScope.FreeView(113064)))
            Dim direction As Integer = PackageScope.FreeView(113068)
            ' scanX starts at minX plus the width divided by a PackageScope.aaa value, and
            ' stepSize starts at the full width. Each failed probe passes stepSize through
            ' BuilderLoader, the same call used to split totalArea by pieceCount, before scanX
            ' moves.
            Dim scanX As Decimal = CDec((maxX - minX) / PackageScope.aaa(113072) + minX)
            Dim scanY As Decimal = CDec((maxY - minY) / PackageScope.aaa(113080) + minY)
            Dim stepSize As Decimal = CDec(maxX - minX)
            Dim orientation As Double = ContextDictionary.fe.aap(ordered)
            If Not horizontal Then
                direction = PackageScope.FreeView(113088)
            End If
            Dim attempts As Integer = PackageScope.FreeView(113092)
            ' bottomStart to bottomEnd runs along minY, and sideStart to sideEnd along minX; each
            ' goes from a PackageScope.aaa coordinate to the lower-left corner. hitPoint is where
            ' the scan line meets one of them, and it is the reference point for ordering
            ' crossings.
            Dim bottomStart As New AssemblyScope
            bottomStart.uriDisposed = PackageScope.aaa(113096)
            bottomStart.uriLength = minY
            Dim bottomEnd As New AssemblyScope
            bottomEnd.uriDisposed = minX
            bottomEnd.uriLength = minY
            Dim sideStart As New AssemblyScope
            sideStart.uriDisposed = minX
            sideStart.uriLength = PackageScope.aaa(113104)
            Dim sideEnd As New AssemblyScope
            sideEnd.uriDisposed = minX
            sideEnd.uriLength = minY
            ' lastDirection stores the last move, so a probe whose area equals the
            ' PackageScope.aaa value repeats that move.
            Dim lastDirection As Integer = PackageScope.FreeView(113112)
            ' Each pass of the loop is one probe: build the scan line, gather and sort crossings,
            ' pick a pair, then either accept and restart the Do, or change scanX.
            While True
                attempts += PackageScope.FreeView(113116)
                Dim scanPoint As New AssemblyScope
                ' The scan point is scanX and scanY, each passed through ServerList with
                ' Decimal.One. The second point adds the cosLength/sinLength pair, so every probe
                ' uses a line in the same direction and only its position changes.
                scanPoint.uriDisposed = ProjectSerializer.FreeView(ServerList.FreeView(scanX, Decimal.One))
                scanPoint.uriLength = ProjectSerializer.FreeView(ServerList.FreeView(scanY, Decimal.One))
                Dim crossings As List(Of PartitionDesigner.PluginLoader) = StreamDesigner.FreeView()
                Dim scanEnd As New AssemblyScope
                scanEnd.uriDisposed = scanPoint.uriDisposed + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(113128)), cosLength))
                scanEnd.uriLength = scanPoint.uriLength + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(113132)), sinLength))
                ' HideDatabase is tried against the bottom edge first. The side edge is tried only
                ' when that fails, and either call can set hitPoint.
                If Not WindowHelper.HideDatabase(scanPoint, scanEnd, bottomStart, bottomEnd, hitPoint) Then
                    Dim sideHit As Boolean = WindowHelper.HideDatabase(scanPoint, scanEnd, sideStart, sideEnd, hitPoint)
                End If
                Dim firstPart As List(Of AssemblyScope) = DiskToken.FreeView()
                ' Every edge of ordered is tested. A crossing within tolerance of the scan point
                ' in both coordinates is skipped; every other one becomes a candidate holding the
                ' crossing, the index of the edge's end vertex, and its offset from hitPoint.
                For segmentIndex As Integer = PackageScope.FreeView(113136) To CommandFactory.FreeView(ordered) - PackageScope.FreeView(113140) Step PackageScope.FreeView(113168)
                    Dim crossing As New AssemblyScope
                    Dim segmentStart As AssemblyScope = ToolbarConverter.FreeView(ordered, segmentIndex - PackageScope.FreeView(113144))
                    Dim segmentEnd As AssemblyScope = ToolbarConverter.FreeView(ordered, segmentIndex)
                    If WindowHelper.DetachTreeNode(segmentStart, segmentEnd, scanPoint, scanEnd, crossing) Then
                        If TextFileType.FreeView(scanPoint.uriDisposed - crossing.uriDisposed) > tolerance Or TextFileType.FreeView(scanPoint.uriLength - crossing.uriLength) > tolerance Then
                            Dim candidate As New PartitionDesigner.PluginLoader
                            crossing.aq = PackageScope.FreeView(113148)
                            candidate.uriDisposed = crossing
                            candidate.idList = segmentIndex
                            ' priority puts the uriDisposed and uriLength offsets from hitPoint
                            ' through PageStream, with the same PackageScope.aaa value for both,
                            ' and then through NetworkType. Sorting on it orders the crossings by
                            ' that combined offset.
                            candidate.priority = NetworkType.FreeView(PageStream.FreeView(hitPoint.uriDisposed - crossing.uriDisposed, PackageScope.aaa(113152)) + PageStream.FreeView(hitPoint.uriLength - crossing.uriLength, PackageScope.aaa(113160)))
                            StoreQueue.FreeView(crossings, candidate)
                        End If
                    End If
                Next
                Dim secondPart As List(Of AssemblyScope) = DiskToken.FreeView()
                ' Sorted with the same priority-only comparison that FreeView uses for cutOrder.
                SolutionLayout.FreeView(crossings, New Comparison(Of PartitionDesigner.PluginLoader)(Function(first, second) -If(CUInt(If(first.priority < second.priority, 1, 0)) > CUInt(PackageScope.FreeView(114684)), 1, 0) + If(CUInt(If(first.priority > second.priority, 1, 0)) > CUInt(PackageScope.FreeView(114684)), 1, 0)))
                ' Crossings are taken in pairs after sorting; pairCount is their count divided by
                ' a PackageScope value. Each pair marks off a stretch of ordered between two
                ' edges.
                If ProcessInfo.FreeView(crossings) > PackageScope.FreeView(113172) Then
                    Dim pairCount As Integer = ProcessInfo.FreeView(crossings) \ PackageScope.FreeView(113176)
                    For pairIndex As Integer = PackageScope.FreeView(113184) To pairCount - PackageScope.FreeView(113188) Step PackageScope.FreeView(113216)
                        Dim lowerList As List(Of AssemblyScope) = DiskToken.FreeView()
                        Dim upperList As List(Of AssemblyScope) = DiskToken.FreeView()
                        Dim combined As List(Of AssemblyScope) = DiskToken.FreeView()
                        ' lowerPiece and upperPiece are declared outside the loops, so the splice
                        ' after acceptance can still read the pair that was chosen.
                        lowerPiece = BookmarkDictionary.FreeView(crossings, PackageScope.FreeView(113192) * pairIndex)
                        upperPiece = BookmarkDictionary.FreeView(crossings, PackageScope.FreeView(113196) * pairIndex + PackageScope.FreeView(113200))
                        ' If the lower crossing has the larger edge index, the piece is the run of
                        ' ordered from the upper index, of length lower minus upper; for example,
                        ' upper 3 and lower 7 pass 3 and 4 to TemplateDesigner. Otherwise the
                        ' piece wraps past the end: the run up to the lower index, both crossings,
                        ' then the run from the upper index to the end.
                        If lowerPiece.idList > upperPiece.idList Then
                            DiskScope.FreeView(lowerList, TemplateDesigner.FreeView(ordered, upperPiece.idList, lowerPiece.idList - upperPiece.idList))
                            PaneCollection.FreeView(lowerList, lowerPiece.uriDisposed)
                            PaneCollection.FreeView(upperList, upperPiece.uriDisposed)
                        Else
                            DiskScope.FreeView(lowerList, TemplateDesigner.FreeView(ordered, PackageScope.FreeView(113204), lowerPiece.idList))
                            PaneCollection.FreeView(lowerList, lowerPiece.uriDisposed)
                            PaneCollection.FreeView(upperList, upperPiece.uriDisposed)
                            DiskScope.FreeView(upperList, TemplateDesigner.FreeView(ordered, upperPiece.idList, CommandFactory.FreeView(ordered) - upperPiece.idList))
                        End If
                        DiskScope.FreeView(combined, lowerList)
                        DiskScope.FreeView(combined, upperList)
                        Dim pieceArea As Double = TextFileType.FreeView(WindowHelper.DetachTreeNode(combined))
                        ' The first pair whose combined area passes the maxArea test is taken, or
                        ' failing that the last pair. firstPart and secondPart stay empty when the
                        ' pair threshold was not reached.
                        If (If(Not (pieceArea >= maxArea), 1, 0) = PackageScope.FreeView(113208)) Or pairIndex = pairCount - PackageScope.FreeView(113212) Then
                            secondPart = upperList
                            firstPart = lowerList
                            Exit For
                        End If
                    Next
                End If
                ' piece is firstPart followed by secondPart, so its area is the area of the chosen
                ' pair's strip.
                Dim piece As List(Of AssemblyScope) = DiskToken.FreeView()
                DiskScope.FreeView(piece, firstPart)
                DiskScope.FreeView(piece, secondPart)
                Dim area As Double = TextFileType.FreeView(WindowHelper.DetachTreeNode(piece))
                ' A piece is accepted when its area is within a PackageScope.aaa distance of
                ' maxArea. The ObjectId from ComponentInvoker.DetachTreeNode is not kept here.
                If TextFileType.FreeView(area - maxArea) < PackageScope.aaa(113220) Then
                    Dim pieceId As ObjectId = ComponentInvoker.DetachTreeNode(piece, "", PackageScope.FreeView(113228), CBool(PackageScope.FreeView(113232)))
                    ' Splice for the non-wrapping case. ActivityType takes the piece's run out of
                    ' outline, then OptionsQueue puts secondPart's first vertex and firstPart's
                    ' last vertex at that place, so the remainder follows the cut line. Continue
                    ' Do then scans the changed outline again.
                    If lowerPiece.idList > upperPiece.idList Then
                        ActivityType.FreeView(outline, upperPiece.idList, lowerPiece.idList - upperPiece.idList)
                        OptionsQueue.FreeView(outline, upperPiece.idList, ToolbarConverter.FreeView(secondPart, PackageScope.FreeView(113236)))
                        OptionsQueue.FreeView(outline, upperPiece.idList + PackageScope.FreeView(113240), ToolbarConverter.FreeView(firstPart, CommandFactory.FreeView(firstPart) - PackageScope.FreeView(113244)))
                        Continue Do
                    End If
                    ' Wrapping case. The tail from upperPiece's index goes through ActivityType
                    ' first, which leaves positions before that index unchanged for the head call.
                    ' firstPart's last vertex is then put at the front and secondPart's first at
                    ' the end.
                    ActivityType.FreeView(outline, upperPiece.idList, CommandFactory.FreeView(outline) - upperPiece.idList)
                    ActivityType.FreeView(outline, PackageScope.FreeView(113248), lowerPiece.idList)
                    OptionsQueue.FreeView(outline, PackageScope.FreeView(113252), ToolbarConverter.FreeView(firstPart, CommandFactory.FreeView(firstPart) - PackageScope.FreeView(113256)))
                    PaneCollection.FreeView(outline, ToolbarConverter.FreeView(secondPart, PackageScope.FreeView(113260)))
                    Continue Do
                End If
                ' The search gives up when stepSize compares to Decimal.Zero as the PackageScope
                ' value requires, or when attempts passes its cap.
                If ServerSite.FreeView(stepSize, Decimal.Zero) = PackageScope.FreeView(113264) Or attempts > PackageScope.FreeView(113268) Then
                    Exit While
                End If
                stepSize = BuilderLoader.FreeView(stepSize, CDec(PackageScope.FreeView(113272)))
                ' A probe beyond maxX or below minX whose area equals the PackageScope.aaa value
                ' is moved back inside by stepSize. A piece above maxArea moves scanX through
                ' AddinLayout by direction times stepSize. Any other area moves it through
                ' ServerList, and lastDirection records a PackageScope value minus direction. A
                ' piece whose area equals the PackageScope.aaa value repeats lastDirection.
                If ProjectSerializer.FreeView(scanX) > maxX And area = PackageScope.aaa(113276) Then
                    scanX = AddinLayout.FreeView(scanX, stepSize)
                ElseIf ProjectSerializer.FreeView(scanX) < minX And area = PackageScope.aaa(113284) Then
                    scanX = ServerList.FreeView(scanX, stepSize)
                ElseIf area > maxArea Then
                    scanX = AddinLayout.FreeView(scanX, SymbolFactory.FreeView(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf area <> PackageScope.aaa(113292) Then
                    scanX = ServerList.FreeView(scanX, SymbolFactory.FreeView(CDec(direction), stepSize))
                    lastDirection = PackageScope.FreeView(113300) - direction
                Else
                    scanX = ServerList.FreeView(scanX, SymbolFactory.FreeView(CDec(lastDirection), stepSize))
                End If
            End While
            ' Reached only after giving up, because an accepted piece leaves the While through
            ' Continue Do. Every call therefore ends through the give-up test.
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Counterpart of SliceByX with the scan moved in uriLength. The start vertex is the lowest, or
    ''' the highest when horizontal is False, and ties go to the smaller uriDisposed. stepSize
    ''' starts at the height, and scanY is what moves.
    ''' </summary>
    Private Sub SliceByY(ByRef outline As List(Of AssemblyScope), ByVal maxArea As Double, ByVal scanLength As Decimal, ByVal horizontal As Boolean)
        Dim lowerPiece As PartitionDesigner.PluginLoader = Nothing
        Dim upperPiece As PartitionDesigner.PluginLoader = Nothing
        Dim hitPoint As New AssemblyScope
        Dim cosLength As Decimal = CDec(MemoryScope.FreeView(ProjectSerializer.FreeView(scanLength)))
        Dim sinLength As Decimal = CDec(TemplateTable.FreeView(ProjectSerializer.FreeView(scanLength)))
        Dim tolerance As Double = PackageScope.aaa(113304)
        Do
            ' The extent search mirrors SliceByX with the coordinates swapped; startX carries the
            ' tie-break.
            Dim startIndex As Integer = PackageScope.FreeView(113316)
            Dim minY As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(113320)).uriLength
            Dim maxY As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(113324)).uriLength
            Dim minX As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(113328)).uriDisposed
            Dim maxX As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(113332)).uriDisposed
            Dim startX As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(113336)).uriDisposed
            For vertexIndex As Integer = PackageScope.FreeView(113340) To CommandFactory.FreeView(outline) - PackageScope.FreeView(113344) Step PackageScope.FreeView(113348)
                If horizontal Then
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriLength < minY Or (ToolbarConverter.FreeView(outline, vertexIndex).uriLength = minY And ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed < startX) Then
                        minY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                        startX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                        startIndex = vertexIndex
                    End If
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriLength > maxY Then
                        maxY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                    End If
                Else
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriLength > maxY Or (ToolbarConverter.FreeView(outline, vertexIndex).uriLength = maxY And ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed < startX) Then
                        maxY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                        startX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                        startIndex = vertexIndex
                    End If
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriLength < minY Then
                        minY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                    End If
                End If
                If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed > maxX Then
                    maxX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                End If
                If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed < minX Then
                    minX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                End If
            Next
            Dim ordered As List(Of AssemblyScope) = DiskToken.FreeView()
            Dim previousIndex, nextIndex As Integer
            If startIndex = PackageScope.FreeView(113352) Then
                previousIndex = CommandFactory.FreeView(outline) - PackageScope.FreeView(113356)
            Else
                previousIndex = startIndex - PackageScope.FreeView(113360)
            End If
            If startIndex = CommandFactory.FreeView(outline) - PackageScope.FreeView(113364) Then
                nextIndex = PackageScope.FreeView(113368)
            Else
                nextIndex = startIndex + PackageScope.FreeView(113372)
            End If
            Dim turn As Double = IconSet.FreeView(ToolbarConverter.FreeView(outline, previousIndex).uriDisposed, ToolbarConverter.FreeView(outline, previousIndex).uriLength, ToolbarConverter.FreeView(outline, startIndex).uriDisposed, ToolbarConverter.FreeView(outline, startIndex).uriLength, ToolbarConverter.FreeView(outline, nextIndex).uriDisposed, ToolbarConverter.FreeView(outline, nextIndex).uriLength)
            ' counterClockwise is the 1/0 result of testing turn against a PackageScope.aaa value,
            ' compared with a PackageScope value. When horizontal is False, a plain comparison
            ' replaces it. The ordering below depends on Not counterClockwise.
            Dim counterClockwise As Boolean = (If(turn > PackageScope.aaa(113376), 1, 0) = PackageScope.FreeView(113384))
            If Not horizontal Then
                counterClockwise = turn > PackageScope.aaa(113388)
            End If
            If Not counterClockwise Then
                For vertexIndex As Integer = startIndex To CommandFactory.FreeView(outline) - PackageScope.FreeView(113396) Step PackageScope.FreeView(113400)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
                For vertexIndex As Integer = PackageScope.FreeView(113404) To startIndex - PackageScope.FreeView(113408) Step PackageScope.FreeView(113412)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
            Else
                For vertexIndex As Integer = startIndex To PackageScope.FreeView(113420) Step PackageScope.FreeView(113416)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
                For vertexIndex As Integer = CommandFactory.FreeView(outline) - PackageScope.FreeView(113424) To startIndex + PackageScope.FreeView(113428) Step PackageScope.FreeView(113432)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
            End If
            ' outline takes the reordered copy before ordered is closed, as in SliceByX, so edge
            ' indices line up.
            outline = ActivatorInvoker.FreeView(ordered)
            PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(ordered, PackageScope.FreeView(113436)))
            Dim direction As Integer = PackageScope.FreeView(113440)
            Dim scanX As Decimal = CDec((maxX - minX) / PackageScope.aaa(113444) + minX)
            Dim scanY As Decimal = CDec((maxY - minY) / PackageScope.aaa(113452) + minY)
            Dim stepSize As Decimal = CDec(maxY - minY)
            Dim orientation As Double = ContextDictionary.fe.aap(ordered)
            If Not horizontal Then
                direction = PackageScope.FreeView(113460)
            End If
            Dim attempts As Integer = PackageScope.FreeView(113464)
            Dim bottomStart As New AssemblyScope
            bottomStart.uriDisposed = PackageScope.aaa(113468)
            bottomStart.uriLength = minY
            Dim bottomEnd As New AssemblyScope
            bottomEnd.uriDisposed = minX
            bottomEnd.uriLength = minY
            Dim sideStart As New AssemblyScope
            sideStart.uriDisposed = minX
            sideStart.uriLength = PackageScope.aaa(113476)
            Dim sideEnd As New AssemblyScope
            sideEnd.uriDisposed = minX
            sideEnd.uriLength = minY
            Dim lastDirection As Integer = PackageScope.FreeView(113484)
            While True
                attempts += PackageScope.FreeView(113488)
                Dim scanPoint As New AssemblyScope
                scanPoint.uriDisposed = ProjectSerializer.FreeView(ServerList.FreeView(scanX, Decimal.One))
                scanPoint.uriLength = ProjectSerializer.FreeView(ServerList.FreeView(scanY, Decimal.One))
                Dim crossings As List(Of PartitionDesigner.PluginLoader) = StreamDesigner.FreeView()
                Dim scanEnd As New AssemblyScope
                scanEnd.uriDisposed = scanPoint.uriDisposed + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(113500)), cosLength))
                scanEnd.uriLength = scanPoint.uriLength + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(113504)), sinLength))
                If Not WindowHelper.HideDatabase(scanPoint, scanEnd, bottomStart, bottomEnd, hitPoint) Then
                    Dim sideHit As Boolean = WindowHelper.HideDatabase(scanPoint, scanEnd, sideStart, sideEnd, hitPoint)
                End If
                Dim firstPart As List(Of AssemblyScope) = DiskToken.FreeView()
                For segmentIndex As Integer = PackageScope.FreeView(113508) To CommandFactory.FreeView(ordered) - PackageScope.FreeView(113512) Step PackageScope.FreeView(113536)
                    Dim crossing As New AssemblyScope
                    Dim segmentStart As AssemblyScope = ToolbarConverter.FreeView(ordered, segmentIndex - PackageScope.FreeView(113516))
                    Dim segmentEnd As AssemblyScope = ToolbarConverter.FreeView(ordered, segmentIndex)
                    If WindowHelper.DetachTreeNode(segmentStart, segmentEnd, scanPoint, scanEnd, crossing) Then
                        If TextFileType.FreeView(scanPoint.uriDisposed - crossing.uriDisposed) > tolerance Or TextFileType.FreeView(scanPoint.uriLength - crossing.uriLength) > tolerance Then
                            Dim candidate As New PartitionDesigner.PluginLoader
                            candidate.uriDisposed = crossing
                            candidate.idList = segmentIndex
                            candidate.priority = NetworkType.FreeView(PageStream.FreeView(hitPoint.uriDisposed - crossing.uriDisposed, PackageScope.aaa(113520)) + PageStream.FreeView(hitPoint.uriLength - crossing.uriLength, PackageScope.aaa(113528)))
                            StoreQueue.FreeView(crossings, candidate)
                        End If
                    End If
                Next
                Dim secondPart As List(Of AssemblyScope) = DiskToken.FreeView()
                SolutionLayout.FreeView(crossings, New Comparison(Of PartitionDesigner.PluginLoader)(Function(first, second) -If(CUInt(If(first.priority < second.priority, 1, 0)) > CUInt(PackageScope.FreeView(114688)), 1, 0) + If(CUInt(If(first.priority > second.priority, 1, 0)) > CUInt(PackageScope.FreeView(114688)), 1, 0)))
                If ProcessInfo.FreeView(crossings) > PackageScope.FreeView(113540) Then
                    Dim pairCount As Integer = ProcessInfo.FreeView(crossings) \ PackageScope.FreeView(113544)
                    For pairIndex As Integer = PackageScope.FreeView(113552) To pairCount - PackageScope.FreeView(113556) Step PackageScope.FreeView(113592)
                        Dim lowerList As List(Of AssemblyScope) = DiskToken.FreeView()
                        Dim upperList As List(Of AssemblyScope) = DiskToken.FreeView()
                        Dim combined As List(Of AssemblyScope) = DiskToken.FreeView()
                        lowerPiece = BookmarkDictionary.FreeView(crossings, PackageScope.FreeView(113560) * pairIndex)
                        upperPiece = BookmarkDictionary.FreeView(crossings, PackageScope.FreeView(113564) * pairIndex + PackageScope.FreeView(113568))
                        If lowerPiece.idList > upperPiece.idList Then
                            DiskScope.FreeView(lowerList, TemplateDesigner.FreeView(ordered, upperPiece.idList, lowerPiece.idList - upperPiece.idList))
                            PaneCollection.FreeView(lowerList, lowerPiece.uriDisposed)
                            PaneCollection.FreeView(upperList, upperPiece.uriDisposed)
                        Else
                            DiskScope.FreeView(lowerList, TemplateDesigner.FreeView(ordered, PackageScope.FreeView(113572), lowerPiece.idList))
                            PaneCollection.FreeView(lowerList, lowerPiece.uriDisposed)
                            PaneCollection.FreeView(upperList, upperPiece.uriDisposed)
                            DiskScope.FreeView(upperList, TemplateDesigner.FreeView(ordered, upperPiece.idList, CommandFactory.FreeView(ordered) - upperPiece.idList))
                        End If
                        DiskScope.FreeView(combined, lowerList)
                        DiskScope.FreeView(combined, upperList)
                        ' Each pair tried, accepted or not, is sent to
                        ' ComponentInvoker.DetachTreeNode before its area is compared, and the
                        ' returned ObjectId is not kept.
                        Dim combinedId As ObjectId = ComponentInvoker.DetachTreeNode(combined, "", PackageScope.FreeView(113576), CBool(PackageScope.FreeView(113580)))
                        Dim pieceArea As Double = TextFileType.FreeView(WindowHelper.DetachTreeNode(combined))
                        If (If(Not (pieceArea >= maxArea), 1, 0) = PackageScope.FreeView(113584)) Or pairIndex = pairCount - PackageScope.FreeView(113588) Then
                            secondPart = upperList
                            firstPart = lowerList
                            Exit For
                        End If
                    Next
                End If
                Dim piece As List(Of AssemblyScope) = DiskToken.FreeView()
                DiskScope.FreeView(piece, firstPart)
                DiskScope.FreeView(piece, secondPart)
                Dim area As Double = TextFileType.FreeView(WindowHelper.DetachTreeNode(piece))
                ' Acceptance and splicing follow SliceByX, with the same wrapping and non-wrapping
                ' cases.
                If TextFileType.FreeView(area - maxArea) < PackageScope.aaa(113596) Then
                    Dim pieceId As ObjectId = ComponentInvoker.DetachTreeNode(piece, "", PackageScope.FreeView(113604), CBool(PackageScope.FreeView(113608)))
                    If lowerPiece.idList > upperPiece.idList Then
                        ActivityType.FreeView(outline, upperPiece.idList, lowerPiece.idList - upperPiece.idList)
                        OptionsQueue.FreeView(outline, upperPiece.idList, ToolbarConverter.FreeView(secondPart, PackageScope.FreeView(113612)))
                        OptionsQueue.FreeView(outline, upperPiece.idList + PackageScope.FreeView(113616), ToolbarConverter.FreeView(firstPart, CommandFactory.FreeView(firstPart) - PackageScope.FreeView(113620)))
                        Continue Do
                    End If
                    ActivityType.FreeView(outline, upperPiece.idList, CommandFactory.FreeView(outline) - upperPiece.idList)
                    ActivityType.FreeView(outline, PackageScope.FreeView(113624), lowerPiece.idList)
                    OptionsQueue.FreeView(outline, PackageScope.FreeView(113628), ToolbarConverter.FreeView(firstPart, CommandFactory.FreeView(firstPart) - PackageScope.FreeView(113632)))
                    PaneCollection.FreeView(outline, ToolbarConverter.FreeView(secondPart, PackageScope.FreeView(113636)))
                    Continue Do
                End If
                ' When the search gives up, the whole remaining outline is passed to
                ' ComponentInvoker.DetachTreeNode before the loop is left.
                If ServerSite.FreeView(stepSize, Decimal.Zero) = PackageScope.FreeView(113640) Or attempts > PackageScope.FreeView(113644) Then
                    Dim outlineId As ObjectId = ComponentInvoker.DetachTreeNode(outline, "", PackageScope.FreeView(113648), CBool(PackageScope.FreeView(113652)))
                    Exit While
                End If
                stepSize = BuilderLoader.FreeView(stepSize, CDec(PackageScope.FreeView(113656)))
                ' Same move rules as in SliceByX, applied to scanY against minY and maxY.
                If ProjectSerializer.FreeView(scanY) > maxY And area = PackageScope.aaa(113660) Then
                    scanY = AddinLayout.FreeView(scanY, stepSize)
                ElseIf ProjectSerializer.FreeView(scanY) < minY And area = PackageScope.aaa(113668) Then
                    scanY = ServerList.FreeView(scanY, stepSize)
                ElseIf area > maxArea Then
                    scanY = AddinLayout.FreeView(scanY, SymbolFactory.FreeView(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf area <> PackageScope.aaa(113676) Then
                    scanY = ServerList.FreeView(scanY, SymbolFactory.FreeView(CDec(direction), stepSize))
                    lastDirection = PackageScope.FreeView(113684) - direction
                Else
                    scanY = ServerList.FreeView(scanY, SymbolFactory.FreeView(CDec(lastDirection), stepSize))
                End If
            End While
            ' As in SliceByX, this is reached only after giving up.
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Cutting pass used by FreeView. It works like SliceByX, but it also numbers vertices, narrows
    ''' the search to an oversized candidate, counts accepted pieces in the ByRef cutCount and
    ''' returns their ObjectIds. outline ends up holding the uncut remainder. The pass stops when
    ''' the remainder drops below maxArea, when the mode's small-remainder test or the cut limit
    ''' applies, or when the step search gives up.
    ''' </summary>
    Private Function CutByX(ByRef outline As List(Of AssemblyScope), ByVal maxArea As Double, ByVal scanLength As Decimal, ByVal horizontal As Boolean, ByVal mode As Integer, ByRef cutCount As Integer, ByVal cutLimit As Integer) As List(Of ObjectId)
        Dim lowerPiece As PartitionDesigner.PluginLoader = Nothing
        Dim upperPiece As PartitionDesigner.PluginLoader = Nothing
        Dim hitPoint As New AssemblyScope
        Dim pieceIds As List(Of ObjectId) = ReferenceManager.FreeView()
        Dim cosLength As Decimal = CDec(MemoryScope.FreeView(ProjectSerializer.FreeView(scanLength)))
        Dim sinLength As Decimal = CDec(TemplateTable.FreeView(ProjectSerializer.FreeView(scanLength)))
        Dim tolerance As Double = PackageScope.aaa(113688)
        ' maxPairs keeps the largest pairCount seen across probes; it has no effect on which pair
        ' is taken.
        Dim maxPairs As Integer = PackageScope.FreeView(113700)
        Do
            Dim startIndex As Integer = PackageScope.FreeView(113704)
            Dim minY As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(113708)).uriLength
            Dim maxY As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(113712)).uriLength
            Dim minX As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(113716)).uriDisposed
            Dim maxX As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(113720)).uriDisposed
            Dim startY As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(113724)).uriLength
            For vertexIndex As Integer = PackageScope.FreeView(113728) To CommandFactory.FreeView(outline) - PackageScope.FreeView(113732) Step PackageScope.FreeView(113736)
                If horizontal Then
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed < minX Or (ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed = minX And ToolbarConverter.FreeView(outline, vertexIndex).uriLength < startY) Then
                        minX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                        startY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                        startIndex = vertexIndex
                    End If
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed > maxX Then
                        maxX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                    End If
                Else
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed > maxX Or (ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed = maxX And ToolbarConverter.FreeView(outline, vertexIndex).uriLength < startY) Then
                        maxX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                        startY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                        startIndex = vertexIndex
                    End If
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed < minX Then
                        minX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                    End If
                End If
                If ToolbarConverter.FreeView(outline, vertexIndex).uriLength > maxY Then
                    maxY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                End If
                If ToolbarConverter.FreeView(outline, vertexIndex).uriLength < minY Then
                    minY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                End If
            Next
            Dim ordered As List(Of AssemblyScope) = DiskToken.FreeView()
            Dim previousIndex, nextIndex As Integer
            If startIndex = PackageScope.FreeView(113740) Then
                previousIndex = CommandFactory.FreeView(outline) - PackageScope.FreeView(113744)
            Else
                previousIndex = startIndex - PackageScope.FreeView(113748)
            End If
            If startIndex = CommandFactory.FreeView(outline) - PackageScope.FreeView(113752) Then
                nextIndex = PackageScope.FreeView(113756)
            Else
                nextIndex = startIndex + PackageScope.FreeView(113760)
            End If
            Dim turn As Double = IconSet.FreeView(ToolbarConverter.FreeView(outline, previousIndex).uriDisposed, ToolbarConverter.FreeView(outline, previousIndex).uriLength, ToolbarConverter.FreeView(outline, startIndex).uriDisposed, ToolbarConverter.FreeView(outline, startIndex).uriLength, ToolbarConverter.FreeView(outline, nextIndex).uriDisposed, ToolbarConverter.FreeView(outline, nextIndex).uriLength)
            Dim clockwise As Boolean = turn < PackageScope.aaa(113764)
            If Not horizontal Then
                clockwise = turn > PackageScope.aaa(113772)
            End If
            If clockwise Then
                For vertexIndex As Integer = startIndex To CommandFactory.FreeView(outline) - PackageScope.FreeView(113780) Step PackageScope.FreeView(113784)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
                For vertexIndex As Integer = PackageScope.FreeView(113788) To startIndex - PackageScope.FreeView(113792) Step PackageScope.FreeView(113796)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
            Else
                For vertexIndex As Integer = startIndex To PackageScope.FreeView(113804) Step PackageScope.FreeView(113800)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
                For vertexIndex As Integer = CommandFactory.FreeView(outline) - PackageScope.FreeView(113808) To startIndex + PackageScope.FreeView(113812) Step PackageScope.FreeView(113816)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
            End If
            'Number the vertexes
            For vertexIndex As Integer = PackageScope.FreeView(113820) To CommandFactory.FreeView(ordered) - PackageScope.FreeView(113824) Step PackageScope.FreeView(113828)
                ' Each vertex's aq is set to its position in ordered and written back with
                ' FormSet. outline is copied only after this, so outline and every candidate piece
                ' share these numbers, and an accepted piece is matched back to outline by aq, not
                ' by coordinates.
                Dim numbered As AssemblyScope = ToolbarConverter.FreeView(ordered, vertexIndex)
                numbered.aq = vertexIndex
                FormSet.FreeView(ordered, vertexIndex, numbered)
            Next
            ' No closing vertex is added here, unlike SliceByX. The check at the top of the While
            ' does that instead, because ordered can later be replaced by a candidate piece.
            outline = ActivatorInvoker.FreeView(ordered)
            Dim direction As Integer = PackageScope.FreeView(113832)
            Dim scanX As Decimal = CDec((maxX - minX) / PackageScope.aaa(113836) + minX)
            Dim scanY As Decimal = CDec((maxY - minY) / PackageScope.aaa(113844) + minY)
            Dim stepSize As Decimal = CDec(maxX - minX)
            Dim orientation As Double = ContextDictionary.fe.aap(ordered)
            If Not horizontal Then
                direction = PackageScope.FreeView(113852)
            End If
            Dim attempts As Integer = PackageScope.FreeView(113856)
            Dim bottomStart As New AssemblyScope
            bottomStart.uriDisposed = PackageScope.aaa(113860)
            bottomStart.uriLength = minY
            Dim bottomEnd As New AssemblyScope
            bottomEnd.uriDisposed = minX
            bottomEnd.uriLength = minY
            Dim sideStart As New AssemblyScope
            sideStart.uriDisposed = minX
            sideStart.uriLength = PackageScope.aaa(113868)
            Dim sideEnd As New AssemblyScope
            sideEnd.uriDisposed = minX
            sideEnd.uriLength = minY
            Dim lastDirection As Integer = PackageScope.FreeView(113876)
            While True
                ' When ordered's last and first vertices fail the coordinate tests as given by the
                ' PackageScope values, the first vertex is added again. This runs on every probe
                ' because an oversized candidate may have replaced ordered.
                If (If(ToolbarConverter.FreeView(ordered, CommandFactory.FreeView(ordered) - PackageScope.FreeView(113880)).uriDisposed = ToolbarConverter.FreeView(ordered, PackageScope.FreeView(113884)).uriDisposed, 1, 0) = PackageScope.FreeView(113888)) Or (If(ToolbarConverter.FreeView(ordered, CommandFactory.FreeView(ordered) - PackageScope.FreeView(113892)).uriLength = ToolbarConverter.FreeView(ordered, PackageScope.FreeView(113896)).uriLength, 1, 0) = PackageScope.FreeView(113900)) Then
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(ordered, PackageScope.FreeView(113904)))
                End If
                attempts += PackageScope.FreeView(113908)
                Dim scanPoint As New AssemblyScope
                scanPoint.uriDisposed = ProjectSerializer.FreeView(ServerList.FreeView(scanX, Decimal.One))
                scanPoint.uriLength = ProjectSerializer.FreeView(ServerList.FreeView(scanY, Decimal.One))
                Dim scanEnd As New AssemblyScope
                scanEnd.uriDisposed = scanPoint.uriDisposed + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(113920)), cosLength))
                scanEnd.uriLength = scanPoint.uriLength + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(113924)), sinLength))
                Dim crossings As List(Of PartitionDesigner.PluginLoader) = StreamDesigner.FreeView()
                If Not WindowHelper.HideDatabase(scanPoint, scanEnd, bottomStart, bottomEnd, hitPoint) Then
                    Dim sideHit As Boolean = WindowHelper.HideDatabase(scanPoint, scanEnd, sideStart, sideEnd, hitPoint)
                End If
                Dim firstPart As List(Of AssemblyScope) = DiskToken.FreeView()
                For segmentIndex As Integer = PackageScope.FreeView(113928) To CommandFactory.FreeView(ordered) - PackageScope.FreeView(113932) Step PackageScope.FreeView(113960)
                    Dim crossing As New AssemblyScope
                    Dim segmentStart As AssemblyScope = ToolbarConverter.FreeView(ordered, segmentIndex - PackageScope.FreeView(113936))
                    Dim segmentEnd As AssemblyScope = ToolbarConverter.FreeView(ordered, segmentIndex)
                    If WindowHelper.DetachTreeNode(segmentStart, segmentEnd, scanPoint, scanEnd, crossing) Then
                        If TextFileType.FreeView(scanPoint.uriDisposed - crossing.uriDisposed) > tolerance Or TextFileType.FreeView(scanPoint.uriLength - crossing.uriLength) > tolerance Then
                            Dim candidate As New PartitionDesigner.PluginLoader
                            ' Crossings get an aq set from a PackageScope value instead of a
                            ' vertex position. The acceptance loop tests aq to separate them from
                            ' the numbered outline vertices.
                            crossing.aq = PackageScope.FreeView(113940)
                            candidate.uriDisposed = crossing
                            candidate.idList = segmentIndex
                            candidate.priority = NetworkType.FreeView(PageStream.FreeView(hitPoint.uriDisposed - crossing.uriDisposed, PackageScope.aaa(113944)) + PageStream.FreeView(hitPoint.uriLength - crossing.uriLength, PackageScope.aaa(113952)))
                            StoreQueue.FreeView(crossings, candidate)
                        End If
                    End If
                Next
                SolutionLayout.FreeView(crossings, New Comparison(Of PartitionDesigner.PluginLoader)(Function(first, second) -If(CUInt(If(first.priority < second.priority, 1, 0)) > CUInt(PackageScope.FreeView(114692)), 1, 0) + If(CUInt(If(first.priority > second.priority, 1, 0)) > CUInt(PackageScope.FreeView(114692)), 1, 0)))
                Dim secondPart As List(Of AssemblyScope) = DiskToken.FreeView()
                Dim piece As List(Of AssemblyScope) = DiskToken.FreeView()
                ' Pairs are formed and tested as in SliceByX. piece is declared before this block
                ' so the oversized branch below can reuse it as the new ordered.
                If ProcessInfo.FreeView(crossings) > PackageScope.FreeView(113964) Then
                    Dim pairCount As Integer = ProcessInfo.FreeView(crossings) \ PackageScope.FreeView(113968)
                    If maxPairs < pairCount Then
                        maxPairs = pairCount
                    End If
                    For pairIndex As Integer = PackageScope.FreeView(113976) To pairCount - PackageScope.FreeView(113980) Step PackageScope.FreeView(114008)
                        Dim lowerList As List(Of AssemblyScope) = DiskToken.FreeView()
                        Dim upperList As List(Of AssemblyScope) = DiskToken.FreeView()
                        Dim combined As List(Of AssemblyScope) = DiskToken.FreeView()
                        lowerPiece = BookmarkDictionary.FreeView(crossings, PackageScope.FreeView(113984) * pairIndex)
                        upperPiece = BookmarkDictionary.FreeView(crossings, PackageScope.FreeView(113988) * pairIndex + PackageScope.FreeView(113992))
                        If lowerPiece.idList > upperPiece.idList Then
                            DiskScope.FreeView(lowerList, TemplateDesigner.FreeView(ordered, upperPiece.idList, lowerPiece.idList - upperPiece.idList))
                            PaneCollection.FreeView(lowerList, lowerPiece.uriDisposed)
                            PaneCollection.FreeView(upperList, upperPiece.uriDisposed)
                        Else
                            DiskScope.FreeView(lowerList, TemplateDesigner.FreeView(ordered, PackageScope.FreeView(113996), lowerPiece.idList))
                            PaneCollection.FreeView(lowerList, lowerPiece.uriDisposed)
                            PaneCollection.FreeView(upperList, upperPiece.uriDisposed)
                            DiskScope.FreeView(upperList, TemplateDesigner.FreeView(ordered, upperPiece.idList, CommandFactory.FreeView(ordered) - upperPiece.idList))
                        End If
                        DiskScope.FreeView(combined, lowerList)
                        DiskScope.FreeView(combined, upperList)
                        Dim pieceArea As Double = TextFileType.FreeView(WindowHelper.DetachTreeNode(combined))
                        If (If(Not (pieceArea >= maxArea), 1, 0) = PackageScope.FreeView(114000)) Or pairIndex = pairCount - PackageScope.FreeView(114004) Then
                            secondPart = upperList
                            firstPart = lowerList
                            Exit For
                        End If
                    Next
                End If
                DiskScope.FreeView(piece, firstPart)
                DiskScope.FreeView(piece, secondPart)
                Dim area As Double = TextFileType.FreeView(WindowHelper.DetachTreeNode(piece))
                ' On acceptance, the piece's ObjectId goes into pieceIds and the piece is taken
                ' out of outline by aq. Piece vertices whose aq equals the PackageScope value go
                ' to leftovers; each other vertex has DomainOptions applied to the first outline
                ' vertex with the same aq.
                If TextFileType.FreeView(area - maxArea) < PackageScope.aaa(114012) Then
                    ResourceManager.FreeView(pieceIds, ComponentInvoker.DetachTreeNode(piece, "", PackageScope.FreeView(114020), CBool(PackageScope.FreeView(114024))))
                    Dim leftovers As List(Of AssemblyScope) = DiskToken.FreeView()
                    Dim upperStart As Integer = PackageScope.FreeView(114028)
                    Dim lowerStart As Integer = PackageScope.FreeView(114032)
                    For pieceIndex As Integer = PackageScope.FreeView(114036) To CommandFactory.FreeView(piece) - PackageScope.FreeView(114040) Step PackageScope.FreeView(114080)
                        Dim pieceVertex As AssemblyScope = ToolbarConverter.FreeView(piece, pieceIndex)
                        If pieceVertex.aq = PackageScope.FreeView(114044) Then
                            PaneCollection.FreeView(leftovers, pieceVertex)
                        Else
                            ' The lowerStart test runs before upperStart is set, so for the first
                            ' numbered vertex it still sees upperStart's starting value.
                            ' upperStart takes a vertex's aq while it still holds that starting
                            ' value; lowerStart takes one only under this three-part test.
                            If (If(upperStart = PackageScope.FreeView(114048), 1, 0) = PackageScope.FreeView(114052)) And lowerStart = PackageScope.FreeView(114056) And (If(pieceVertex.aq = upperStart, 1, 0) = PackageScope.FreeView(114060)) Then
                                lowerStart = pieceVertex.aq
                            End If
                            If upperStart = PackageScope.FreeView(114064) Then
                                upperStart = pieceVertex.aq
                            End If
                            For outlineIndex As Integer = PackageScope.FreeView(114068) To CommandFactory.FreeView(outline) - PackageScope.FreeView(114072) Step PackageScope.FreeView(114076)
                                If ToolbarConverter.FreeView(piece, pieceIndex).aq = ToolbarConverter.FreeView(outline, outlineIndex).aq Then
                                    DomainOptions.FreeView(outline, outlineIndex)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    ' The recorded aq values replace the chosen pair's idList and become the
                    ' places where the crossing points go back into outline. The If chooses
                    ' between inserting both at upperStart, or putting firstPart's last vertex at
                    ' a PackageScope position and adding secondPart's first vertex at the end.
                    lowerPiece.idList = lowerStart
                    upperPiece.idList = upperStart
                    If lowerPiece.idList > upperPiece.idList Or lowerStart = PackageScope.FreeView(114084) Then
                        OptionsQueue.FreeView(outline, upperPiece.idList, ToolbarConverter.FreeView(secondPart, PackageScope.FreeView(114088)))
                        OptionsQueue.FreeView(outline, upperPiece.idList + PackageScope.FreeView(114092), ToolbarConverter.FreeView(firstPart, CommandFactory.FreeView(firstPart) - PackageScope.FreeView(114096)))
                    Else
                        OptionsQueue.FreeView(outline, PackageScope.FreeView(114100), ToolbarConverter.FreeView(firstPart, CommandFactory.FreeView(firstPart) - PackageScope.FreeView(114104)))
                        PaneCollection.FreeView(outline, ToolbarConverter.FreeView(secondPart, PackageScope.FreeView(114108)))
                    End If
                    ' cutCount is ByRef, so the caller's running total grows here and the next
                    ' pass starts from it.
                    cutCount += PackageScope.FreeView(114112)
                    ' Cut-limit test. When the flag from cutLimit and the flag from cutCount <
                    ' cutLimit both match their PackageScope values, the pass stops after this
                    ' piece.
                    If (If(cutLimit = PackageScope.FreeView(114116), 1, 0) = PackageScope.FreeView(114120)) And (If(cutCount < cutLimit, 1, 0) = PackageScope.FreeView(114124)) Then
                        Exit While
                    End If
                    ' The remainder's area decides what happens next. In the matching mode, an
                    ' area below maxArea times the PackageScope.aaa factor stops the pass. An area
                    ' at or above maxArea restarts the Do with fresh numbering. Anything else ends
                    ' the pass. Example: with maxArea 100, a remainder of 150 restarts and a
                    ' remainder of 60 ends.
                    area = TextFileType.FreeView(WindowHelper.DetachTreeNode(outline))
                    If mode = PackageScope.FreeView(114128) And area < maxArea * PackageScope.aaa(114132) Then
                        Exit While
                    End If
                    If Not (area < maxArea) Then
                        Continue Do
                    End If
                    Exit While
                End If
                ' Giving up returns pieceIds straight away; it is the same list the Do's final
                ' Return would give.
                If ServerSite.FreeView(stepSize, Decimal.Zero) = PackageScope.FreeView(114140) Or attempts > PackageScope.FreeView(114144) Then
                    Return pieceIds
                End If
                stepSize = BuilderLoader.FreeView(stepSize, CDec(PackageScope.FreeView(114148)))
                If ProjectSerializer.FreeView(scanX) > maxX And area = PackageScope.aaa(114152) Then
                    scanX = AddinLayout.FreeView(scanX, stepSize)
                ElseIf ProjectSerializer.FreeView(scanX) < minX And area = PackageScope.aaa(114160) Then
                    scanX = ServerList.FreeView(scanX, stepSize)
                ElseIf area > maxArea Then
                    ' A candidate above maxArea becomes the new ordered, so later probes cut only
                    ' inside it. Its vertices keep their aq numbers from outline, which the
                    ' acceptance splice matches on.
                    ordered = ActivatorInvoker.FreeView(piece)
                    scanX = AddinLayout.FreeView(scanX, SymbolFactory.FreeView(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf area <> PackageScope.aaa(114168) Then
                    scanX = ServerList.FreeView(scanX, SymbolFactory.FreeView(CDec(direction), stepSize))
                    lastDirection = PackageScope.FreeView(114176) - direction
                Else
                    scanX = ServerList.FreeView(scanX, SymbolFactory.FreeView(CDec(lastDirection), stepSize))
                End If
            End While
            Exit Do
        Loop
        ' Reached through Exit While and Exit Do after an accepted piece ends the pass.
        Return pieceIds
    End Function

    ''' <summary>
    ''' Counterpart of CutByX with the scan moved in uriLength. The start vertex is the lowest, or
    ''' the highest when horizontal is False, with ties going to the smaller uriDisposed; stepSize
    ''' starts at the height and scanY moves. Numbering, narrowing, the aq splice, the ByRef
    ''' cutCount and the stopping rules are the same as in CutByX.
    ''' </summary>
    Private Function CutByY(ByRef outline As List(Of AssemblyScope), ByVal maxArea As Double, ByVal scanLength As Decimal, ByVal horizontal As Boolean, ByVal mode As Integer, ByRef cutCount As Integer, ByVal cutLimit As Integer) As List(Of ObjectId)
        Dim lowerPiece As PartitionDesigner.PluginLoader = Nothing
        Dim upperPiece As PartitionDesigner.PluginLoader = Nothing
        Dim hitPoint As New AssemblyScope
        Dim pieceIds As List(Of ObjectId) = ReferenceManager.FreeView()
        Dim cosLength As Decimal = CDec(MemoryScope.FreeView(ProjectSerializer.FreeView(scanLength)))
        Dim sinLength As Decimal = CDec(TemplateTable.FreeView(ProjectSerializer.FreeView(scanLength)))
        Dim tolerance As Double = PackageScope.aaa(114180)
        Dim maxPairs As Integer = PackageScope.FreeView(114192)
        Do
            Dim startIndex As Integer = PackageScope.FreeView(114200)
            Dim minY As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(114204)).uriLength
            Dim maxY As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(114208)).uriLength
            Dim minX As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(114212)).uriDisposed
            Dim maxX As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(114216)).uriDisposed
            Dim startX As Double = ToolbarConverter.FreeView(outline, PackageScope.FreeView(114220)).uriDisposed
            For vertexIndex As Integer = PackageScope.FreeView(114224) To CommandFactory.FreeView(outline) - PackageScope.FreeView(114228) Step PackageScope.FreeView(114232)
                If horizontal Then
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriLength < minY Or (ToolbarConverter.FreeView(outline, vertexIndex).uriLength = minY And ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed < startX) Then
                        minY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                        startX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                        startIndex = vertexIndex
                    End If
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriLength > maxY Then
                        maxY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                    End If
                Else
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriLength > maxY Or (ToolbarConverter.FreeView(outline, vertexIndex).uriLength = maxY And ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed < startX) Then
                        maxY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                        startX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                        startIndex = vertexIndex
                    End If
                    If ToolbarConverter.FreeView(outline, vertexIndex).uriLength < minY Then
                        minY = ToolbarConverter.FreeView(outline, vertexIndex).uriLength
                    End If
                End If
                If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed > maxX Then
                    maxX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                End If
                If ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed < minX Then
                    minX = ToolbarConverter.FreeView(outline, vertexIndex).uriDisposed
                End If
            Next
            Dim ordered As List(Of AssemblyScope) = DiskToken.FreeView()
            Dim previousIndex, nextIndex As Integer
            If startIndex = PackageScope.FreeView(114236) Then
                previousIndex = CommandFactory.FreeView(outline) - PackageScope.FreeView(114240)
            Else
                previousIndex = startIndex - PackageScope.FreeView(114244)
            End If
            If startIndex = CommandFactory.FreeView(outline) - PackageScope.FreeView(114248) Then
                nextIndex = PackageScope.FreeView(114252)
            Else
                nextIndex = startIndex + PackageScope.FreeView(114256)
            End If
            Dim turn As Double = IconSet.FreeView(ToolbarConverter.FreeView(outline, previousIndex).uriDisposed, ToolbarConverter.FreeView(outline, previousIndex).uriLength, ToolbarConverter.FreeView(outline, startIndex).uriDisposed, ToolbarConverter.FreeView(outline, startIndex).uriLength, ToolbarConverter.FreeView(outline, nextIndex).uriDisposed, ToolbarConverter.FreeView(outline, nextIndex).uriLength)
            ' As in SliceByY, the ordering branches below depend on Not counterClockwise.
            Dim counterClockwise As Boolean = (If(turn > PackageScope.aaa(114260), 1, 0) = PackageScope.FreeView(114268))
            If Not horizontal Then
                counterClockwise = turn > PackageScope.aaa(114272)
            End If
            If Not counterClockwise Then
                For vertexIndex As Integer = startIndex To CommandFactory.FreeView(outline) - PackageScope.FreeView(114280) Step PackageScope.FreeView(114284)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
                For vertexIndex As Integer = PackageScope.FreeView(114288) To startIndex - PackageScope.FreeView(114292) Step PackageScope.FreeView(114296)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
            Else
                For vertexIndex As Integer = startIndex To PackageScope.FreeView(114304) Step PackageScope.FreeView(114300)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
                For vertexIndex As Integer = CommandFactory.FreeView(outline) - PackageScope.FreeView(114308) To startIndex + PackageScope.FreeView(114312) Step PackageScope.FreeView(114316)
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(outline, vertexIndex))
                Next
            End If
            'Number the vertexes
            For vertexIndex As Integer = PackageScope.FreeView(114320) To CommandFactory.FreeView(ordered) - PackageScope.FreeView(114324) Step PackageScope.FreeView(114328)
                ' Numbering as in CutByX; the aq-based splice after acceptance relies on it.
                Dim numbered As AssemblyScope = ToolbarConverter.FreeView(ordered, vertexIndex)
                numbered.aq = vertexIndex
                FormSet.FreeView(ordered, vertexIndex, numbered)
            Next
            outline = ActivatorInvoker.FreeView(ordered)
            Dim direction As Integer = PackageScope.FreeView(114332)
            Dim scanX As Decimal = CDec((maxX - minX) / PackageScope.aaa(114336) + minX)
            Dim scanY As Decimal = CDec((maxY - minY) / PackageScope.aaa(114344) + minY)
            Dim stepSize As Decimal = CDec(maxY - minY)
            Dim orientation As Double = ContextDictionary.fe.aap(ordered)
            If Not horizontal Then
                direction = PackageScope.FreeView(114352)
            End If
            Dim attempts As Integer = PackageScope.FreeView(114356)
            Dim bottomStart As New AssemblyScope
            bottomStart.uriDisposed = PackageScope.aaa(114360)
            bottomStart.uriLength = minY
            Dim bottomEnd As New AssemblyScope
            bottomEnd.uriDisposed = minX
            bottomEnd.uriLength = minY
            Dim sideStart As New AssemblyScope
            sideStart.uriDisposed = minX
            sideStart.uriLength = PackageScope.aaa(114368)
            Dim sideEnd As New AssemblyScope
            sideEnd.uriDisposed = minX
            sideEnd.uriLength = minY
            Dim lastDirection As Integer = PackageScope.FreeView(114376)
            While True
                ' Closes ordered again on every probe, as in CutByX, since the oversized branch
                ' can replace it with an unclosed piece.
                If (If(ToolbarConverter.FreeView(ordered, CommandFactory.FreeView(ordered) - PackageScope.FreeView(114380)).uriDisposed = ToolbarConverter.FreeView(ordered, PackageScope.FreeView(114384)).uriDisposed, 1, 0) = PackageScope.FreeView(114388)) Or (If(ToolbarConverter.FreeView(ordered, CommandFactory.FreeView(ordered) - PackageScope.FreeView(114392)).uriLength = ToolbarConverter.FreeView(ordered, PackageScope.FreeView(114396)).uriLength, 1, 0) = PackageScope.FreeView(114400)) Then
                    PaneCollection.FreeView(ordered, ToolbarConverter.FreeView(ordered, PackageScope.FreeView(114404)))
                End If
                attempts += PackageScope.FreeView(114408)
                Dim scanPoint As New AssemblyScope
                scanPoint.uriDisposed = ProjectSerializer.FreeView(ServerList.FreeView(scanX, Decimal.One))
                scanPoint.uriLength = ProjectSerializer.FreeView(ServerList.FreeView(scanY, Decimal.One))
                Dim crossings As List(Of PartitionDesigner.PluginLoader) = StreamDesigner.FreeView()
                Dim scanEnd As New AssemblyScope
                scanEnd.uriDisposed = scanPoint.uriDisposed + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(114420)), cosLength))
                scanEnd.uriLength = scanPoint.uriLength + ProjectSerializer.FreeView(SymbolFactory.FreeView(CDec(PackageScope.FreeView(114424)), sinLength))
                If Not WindowHelper.HideDatabase(scanPoint, scanEnd, bottomStart, bottomEnd, hitPoint) Then
                    Dim sideHit As Boolean = WindowHelper.HideDatabase(scanPoint, scanEnd, sideStart, sideEnd, hitPoint)
                End If
                Dim firstPart As List(Of AssemblyScope) = DiskToken.FreeView()
                For segmentIndex As Integer = PackageScope.FreeView(114428) To CommandFactory.FreeView(ordered) - PackageScope.FreeView(114432) Step PackageScope.FreeView(114460)
                    Dim crossing As New AssemblyScope
                    Dim segmentStart As AssemblyScope = ToolbarConverter.FreeView(ordered, segmentIndex - PackageScope.FreeView(114436))
                    Dim segmentEnd As AssemblyScope = ToolbarConverter.FreeView(ordered, segmentIndex)
                    If WindowHelper.DetachTreeNode(segmentStart, segmentEnd, scanPoint, scanEnd, crossing) Then
                        If TextFileType.FreeView(scanPoint.uriDisposed - crossing.uriDisposed) > tolerance Or TextFileType.FreeView(scanPoint.uriLength - crossing.uriLength) > tolerance Then
                            Dim candidate As New PartitionDesigner.PluginLoader
                            crossing.aq = PackageScope.FreeView(114440)
                            candidate.uriDisposed = crossing
                            candidate.idList = segmentIndex
                            candidate.priority = NetworkType.FreeView(PageStream.FreeView(hitPoint.uriDisposed - crossing.uriDisposed, PackageScope.aaa(114444)) + PageStream.FreeView(hitPoint.uriLength - crossing.uriLength, PackageScope.aaa(114452)))
                            StoreQueue.FreeView(crossings, candidate)
                        End If
                    End If
                Next
                Dim secondPart As List(Of AssemblyScope) = DiskToken.FreeView()
                SolutionLayout.FreeView(crossings, New Comparison(Of PartitionDesigner.PluginLoader)(Function(first, second) -If(CUInt(If(first.priority < second.priority, 1, 0)) > CUInt(PackageScope.FreeView(114696)), 1, 0) + If(CUInt(If(first.priority > second.priority, 1, 0)) > CUInt(PackageScope.FreeView(114696)), 1, 0)))
                ' Pair selection as in CutByX; maxPairs is only tracked here.
                If ProcessInfo.FreeView(crossings) > PackageScope.FreeView(114464) Then
                    Dim pairCount As Integer = ProcessInfo.FreeView(crossings) \ PackageScope.FreeView(114468)
                    If maxPairs < pairCount Then
                        maxPairs = pairCount
                    End If
                    For pairIndex As Integer = PackageScope.FreeView(114476) To pairCount - PackageScope.FreeView(114480) Step PackageScope.FreeView(114508)
                        Dim lowerList As List(Of AssemblyScope) = DiskToken.FreeView()
                        Dim upperList As List(Of AssemblyScope) = DiskToken.FreeView()
                        Dim combined As List(Of AssemblyScope) = DiskToken.FreeView()
                        lowerPiece = BookmarkDictionary.FreeView(crossings, PackageScope.FreeView(114484) * pairIndex)
                        upperPiece = BookmarkDictionary.FreeView(crossings, PackageScope.FreeView(114488) * pairIndex + PackageScope.FreeView(114492))
                        If lowerPiece.idList > upperPiece.idList Then
                            DiskScope.FreeView(lowerList, TemplateDesigner.FreeView(ordered, upperPiece.idList, lowerPiece.idList - upperPiece.idList))
                            PaneCollection.FreeView(lowerList, lowerPiece.uriDisposed)
                            PaneCollection.FreeView(upperList, upperPiece.uriDisposed)
                        Else
                            DiskScope.FreeView(lowerList, TemplateDesigner.FreeView(ordered, PackageScope.FreeView(114496), lowerPiece.idList))
                            PaneCollection.FreeView(lowerList, lowerPiece.uriDisposed)
                            PaneCollection.FreeView(upperList, upperPiece.uriDisposed)
                            DiskScope.FreeView(upperList, TemplateDesigner.FreeView(ordered, upperPiece.idList, CommandFactory.FreeView(ordered) - upperPiece.idList))
                        End If
                        DiskScope.FreeView(combined, lowerList)
                        DiskScope.FreeView(combined, upperList)
                        Dim pieceArea As Double = TextFileType.FreeView(WindowHelper.DetachTreeNode(combined))
                        If (If(Not (pieceArea >= maxArea), 1, 0) = PackageScope.FreeView(114500)) Or pairIndex = pairCount - PackageScope.FreeView(114504) Then
                            secondPart = upperList
                            firstPart = lowerList
                            Exit For
                        End If
                    Next
                End If
                Dim piece As List(Of AssemblyScope) = DiskToken.FreeView()
                DiskScope.FreeView(piece, firstPart)
                DiskScope.FreeView(piece, secondPart)
                Dim area As Double = TextFileType.FreeView(WindowHelper.DetachTreeNode(piece))
                ' A piece is accepted on the same PackageScope.aaa distance from maxArea, and its
                ' ObjectId goes into pieceIds.
                If TextFileType.FreeView(area - maxArea) < PackageScope.aaa(114512) Then
                    ResourceManager.FreeView(pieceIds, ComponentInvoker.DetachTreeNode(piece, "", PackageScope.FreeView(114520), CBool(PackageScope.FreeView(114524))))
                    Dim leftovers As List(Of AssemblyScope) = DiskToken.FreeView()
                    Dim upperStart As Integer = PackageScope.FreeView(114528)
                    Dim lowerStart As Integer = PackageScope.FreeView(114532)
                    For pieceIndex As Integer = PackageScope.FreeView(114536) To CommandFactory.FreeView(piece) - PackageScope.FreeView(114540) Step PackageScope.FreeView(114580)
                        Dim pieceVertex As AssemblyScope = ToolbarConverter.FreeView(piece, pieceIndex)
                        If pieceVertex.aq = PackageScope.FreeView(114544) Then
                            PaneCollection.FreeView(leftovers, pieceVertex)
                        Else
                            If (If(upperStart = PackageScope.FreeView(114548), 1, 0) = PackageScope.FreeView(114552)) And lowerStart = PackageScope.FreeView(114556) And (If(pieceVertex.aq = upperStart, 1, 0) = PackageScope.FreeView(114560)) Then
                                lowerStart = pieceVertex.aq
                            End If
                            If upperStart = PackageScope.FreeView(114564) Then
                                upperStart = pieceVertex.aq
                            End If
                            For outlineIndex As Integer = PackageScope.FreeView(114568) To CommandFactory.FreeView(outline) - PackageScope.FreeView(114572) Step PackageScope.FreeView(114576)
                                If ToolbarConverter.FreeView(piece, pieceIndex).aq = ToolbarConverter.FreeView(outline, outlineIndex).aq Then
                                    DomainOptions.FreeView(outline, outlineIndex)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    lowerPiece.idList = lowerStart
                    upperPiece.idList = upperStart
                    ' Reinsertion follows CutByX: the positions come from the recorded aq values,
                    ' not from the crossing entries' original edge indices.
                    If lowerPiece.idList > upperPiece.idList Or lowerStart = PackageScope.FreeView(114584) Then
                        OptionsQueue.FreeView(outline, upperPiece.idList, ToolbarConverter.FreeView(secondPart, PackageScope.FreeView(114588)))
                        OptionsQueue.FreeView(outline, upperPiece.idList + PackageScope.FreeView(114592), ToolbarConverter.FreeView(firstPart, CommandFactory.FreeView(firstPart) - PackageScope.FreeView(114596)))
                    Else
                        OptionsQueue.FreeView(outline, PackageScope.FreeView(114600), ToolbarConverter.FreeView(firstPart, CommandFactory.FreeView(firstPart) - PackageScope.FreeView(114604)))
                        PaneCollection.FreeView(outline, ToolbarConverter.FreeView(secondPart, PackageScope.FreeView(114608)))
                    End If
                    ' Adds to the caller's cutCount, so the limit test that follows sees the total
                    ' across all passes.
                    cutCount += PackageScope.FreeView(114612)
                    If (If(cutLimit = PackageScope.FreeView(114616), 1, 0) = PackageScope.FreeView(114620)) And (If(cutCount < cutLimit, 1, 0) = PackageScope.FreeView(114624)) Then
                        Exit While
                    End If
                    area = TextFileType.FreeView(WindowHelper.DetachTreeNode(outline))
                    ' Same remainder rules as in CutByX: a small remainder in the matching mode
                    ' stops, at or above maxArea restarts, and anything else ends the pass.
                    If mode = PackageScope.FreeView(114628) And area < maxArea * PackageScope.aaa(114632) Then
                        Exit While
                    End If
                    If Not (area < maxArea) Then
                        Continue Do
                    End If
                    Exit While
                End If
                ' Giving up returns the ids collected so far straight away.
                If ServerSite.FreeView(stepSize, Decimal.Zero) = PackageScope.FreeView(114640) Or attempts > PackageScope.FreeView(114644) Then
                    Return pieceIds
                End If
                stepSize = BuilderLoader.FreeView(stepSize, CDec(PackageScope.FreeView(114648)))
                If ProjectSerializer.FreeView(scanY) > maxY And area = PackageScope.aaa(114652) Then
                    scanY = AddinLayout.FreeView(scanY, stepSize)
                ElseIf ProjectSerializer.FreeView(scanY) < minY And area = PackageScope.aaa(114660) Then
                    scanY = ServerList.FreeView(scanY, stepSize)
                ElseIf area > maxArea Then
                    ' Narrows the search to the oversized candidate, as in CutByX.
                    ordered = ActivatorInvoker.FreeView(piece)
                    scanY = AddinLayout.FreeView(scanY, SymbolFactory.FreeView(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf area <> PackageScope.aaa(114668) Then
                    scanY = ServerList.FreeView(scanY, SymbolFactory.FreeView(CDec(direction), stepSize))
                    lastDirection = PackageScope.FreeView(114676) - direction
                Else
                    scanY = ServerList.FreeView(scanY, SymbolFactory.FreeView(CDec(lastDirection), stepSize))
                End If
            End While
            Exit Do
        Loop
        ' Reached after an accepted piece ends the pass; the list holds one id per accepted piece.
        Return pieceIds
    End Function

End Module
