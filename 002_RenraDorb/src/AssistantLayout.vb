' Produces a list of ObjectIds by splitting a closed, user-selected point ring into pieces whose
' measured length is close to a spacing taken from an options dialog. The command entry checks the
' editor state, shows the dialog and passes its TreeNodeAttribute to the main routine. The main
' routine orders the points into a route, may clip the route with two rays at the chosen angle,
' and then runs up to four sweep routines in turn. Each sweep orders the ring from an extreme
' corner, slides a probe ray through the bounding box, and splits off a piece once that piece's
' measure is within tolerance of the target. Sweeps rewrite the ByRef point list and the ByRef
' placed counter before the next stop test reads them, and the leftover route can be passed to
' PageLayout.SearchServer at the end.
Imports System.Math
Imports System.IO, System.Text
Imports Teigha.DatabaseServices
Imports Teigha.Runtime
Module AssistantLayout
#Region "自动派生multiline和lline"
    ''' <summary>
    ''' Entry point for the command. When AssemblySet.ee.NavigateCondition() is false, the value
    ''' from AssemblySet.ee.aaf() goes to XmlFileManager and the command ends there. When
    ''' PageLayout.NavigateCondition() is false, the user gets a Yes/No question, and only Yes opens
    ''' a StubEditor. An exception in that step is reported, and CommandProvider.NavigateCondition()
    ''' runs instead of the command aborting. Because PageLayout.NavigateCondition() is checked
    ''' again after AssemblySet.ace(), both the Yes path and the exception path fall through to that
    ''' second check, which is the real gate before the options dialog.
    ''' </summary>
    Friend Sub NavigateCondition()

        If Not AssemblySet.ee.NavigateCondition() Then
            XmlFileManager.NavigateCondition(AssemblySet.ee.aaf())
            Return
        End If
        ' The question text is built from several TreeNodeSerializer strings placed around
        ' PageLayout.pathHeader. Answering No returns at once, so AssemblySet.ace() does not run
        ' on that path.
        If Not PageLayout.NavigateCondition() Then
            Try
                If PaneTable.NavigateCondition(Emulator.NavigateCondition( _
                                                    ClientStream.NavigateCondition(ClientStream.NavigateCondition( _
                                                                TreeNodeSerializer.NavigateCondition(10626), PageLayout.pathHeader), TreeNodeSerializer.NavigateCondition(10339))), _
                                                TreeNodeSerializer.NavigateCondition(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The Using block disposes the StubEditor as soon as
                    ' XmlFileManager.NavigateCondition returns, even when that call throws into
                    ' the Catch below.
                    Using editor As New StubEditor()
                        XmlFileManager.NavigateCondition(editor)
                    End Using
                Else
                    Return
                End If
            Catch ex As Exception
                ' An exception from the dialog or editor step goes to
                ' OutlineQueue.NavigateCondition, and then CommandProvider.NavigateCondition runs.
                ' Control then continues to AssemblySet.ace() instead of returning.
                OutlineQueue.NavigateCondition(ex)
                CommandProvider.NavigateCondition()
            End Try
        End If

        AssemblySet.ace()
        ' Second gate: if the earlier steps did not make PageLayout.NavigateCondition() true, the
        ' options dialog is never shown.
        If Not PageLayout.NavigateCondition() Then Return
        Dim options As New TreeNodeAttribute
        Dim created As List(Of ObjectId)
        ' Only DialogResult.OK runs the layout. Any other dialog result returns before
        ' AssistantLayout.NavigateCondition is called.
        If XmlFileManager.NavigateCondition(options) = DialogResult.OK Then
            created = AssistantLayout.NavigateCondition(options)
        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' Main routine that turns the selected points and the dialog options into the ObjectIds
    ''' produced by the sweeps. Its steps run in a fixed order: read the options, choose the
    ''' traversal direction, trim and mark the selected indices when only some points were chosen,
    ''' build route, clip route with rays through its head and tail points, adjust spacing, then
    ''' call the sweeps while the remaining measure still exceeds spacing. The order matters because
    ''' every sweep rewrites route through its ByRef parameter, and each later stop test measures
    ''' route again.
    ''' </summary>
    Friend Function NavigateCondition(ByVal options As TreeNodeAttribute) As List(Of ObjectId)
        '同一个目的：使多个线共一个基点。
        Dim result As List(Of ObjectId) = MenuItemOptions.NavigateCondition()

        ' indices comes from options.ia. PackageOptions later queries it with positions 0, 1, 2
        ' and 3 and with its count minus one, so fewer entries than that leave those lookups
        ' without a target.
        Dim indices As List(Of Integer) = SolutionAttribute.NavigateCondition(options.ia)
        Dim minY As Double
        Dim minX As Double
        Dim selection As SelectionSet = options.hz
        ' mode chooses among the stopping rules further down. A value of 0 enables the even
        ' re-spacing step, and a value of 2 enables the early stop at 1.5 times spacing.
        Dim mode As Integer = QueueSerializer.NavigateCondition(options.SelectPartition())
        Dim points As List(Of AspectContext) = PluginTable.NavigateCondition(selection.Points)
        Dim route As List(Of AspectContext) = ClientList.NavigateCondition()

        ' limit goes to every sweep together with placed and is compared with placed in the stop
        ' tests. It stays 1000 unless both option checks pass and the number parsed from the same
        ' HideEditor text is positive, so an entry of 0 or below keeps 1000. For example, an entry
        ' of 25 sets limit to 25.
        Dim limit As Integer = 1000
        If MethodInfo.NavigateCondition(options.BuildStore()) Then
            If ToolboxEditor.NavigateCondition(ConnectionOptions.NavigateCondition(options.HideEditor())) Then
                Dim number As Integer = DockingPaneContext.NavigateCondition(AssemblySet.PublishConnection(ConnectionOptions.NavigateCondition(options.HideEditor())))
                If number > 0 Then
                    limit = number
                End If
            End If
        End If
        ' The option value is treated as degrees and converted with PI / 180, so 30 becomes about
        ' 0.5236. angle is a Decimal, so the Double product is narrowed once here, and every sweep
        ' receives that same value.
        Dim angle As Decimal = PI * NodeConverter.NavigateCondition(AssemblySet.HideTreeNode(ConnectionOptions.NavigateCondition(options.SaveTreeNode()))) / 180
        ' dirX and dirY are derived from angle by StreamOptions and StubSettings. Throughout the
        ' module a ray runs from a point P to P + 1000·(dirX, dirY), with dirX always added to
        ' pathHeader and dirY to messageEnabled, so these two values fix the direction of every
        ' ray and probe.
        Dim dirX As Decimal = StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(angle))
        Dim dirY As Decimal = StubSettings.NavigateCondition(MethodResolver.NavigateCondition(angle))
        ' reversed starts as False, because 0 converts to False. It becomes True when the value
        ' PackageOptions gives for position 0 exceeds the value for position 1 by more than 5. For
        ' example, 12 and 3 give 9, which is greater than 5, so reversed is set.
        Dim reversed As Boolean = 0
        If PackageOptions.NavigateCondition(indices, 0) - PackageOptions.NavigateCondition(indices, 1) > 5 Then
            reversed = 1
        End If
        ' Second trigger: the value for position 2 is 0 while the value for position 3 equals the
        ' last point index, so with ten points the pair 0 and 9 sets reversed. VB's And does not
        ' short-circuit, so both comparisons are evaluated every time.
        If (PackageOptions.NavigateCondition(indices, 2) = 0 And PackageOptions.NavigateCondition(indices, 3) = Assistant.NavigateCondition(points) - 1) Then
            reversed = 1
        End If

        If reversed Then
            ' When reversed is set, indices goes through OptionsType.NavigateCondition before any
            ' later position is read from it, so every later lookup sees the result of that call.
            OptionsType.NavigateCondition(indices)
            reversed = reversed = 1 '重新修改创新的变量
        End If
        Dim lastIndex As Integer
        Dim firstIndex As Integer
        ' This block runs only when the number of indices differs from the number of
        ' selection.Points, which means only part of the selection was chosen. It ranks the chosen
        ' indices, narrows them to a span and marks the points in that span.
        If ToolboxResolver.NavigateCondition(indices) <> Assistant.NavigateCondition(selection.Points) Then
            Dim pt = QueueCollection.NavigateCondition(points, 1)
            minY = pt.messageEnabled
            pt = QueueCollection.NavigateCondition(points, 0)
            minX = pt.pathHeader '用于X线的定位
            ' Scans every point for the smallest pathHeader (paired with dirX) and the smallest
            ' messageEnabled (paired with dirY). The two minimums are then used to place a
            ' reference point outside the selection's bounds.
            For i As Integer = 1 To Assistant.NavigateCondition(points) - 1
                pt = QueueCollection.NavigateCondition(points, i)
                If pt.messageEnabled < minY Then
                    minY = QueueCollection.NavigateCondition(points, i).messageEnabled
                End If
                If QueueCollection.NavigateCondition(points, i).pathHeader < minX Then
                    minX = QueueCollection.NavigateCondition(points, i).pathHeader
                End If
            Next
            ' corner sits beyond the smaller side of both bounds: 1 below minX on pathHeader and
            ' 100 below minY on messageEnabled. For example, minX 200 and minY 50 give corner
            ' (199, -50). Every selected index is measured against this single reference point.
            Dim corner As New AspectContext
            corner.pathHeader = minX - 1
            corner.messageEnabled = minY - 100

            Dim ranking As List(Of AssemblyLayout) = LineSerializer.NavigateCondition()
            ' For each selected index, a ray runs from its point over 1000 units along (dirX,
            ' dirY), and StreamAttribute.NavigateCondition measures corner against that ray. The
            ' index goes into jg and the measure into jf, so sorting by jf orders the indices by
            ' how their rays lie relative to corner.
            For Each index As Integer In indices
                Dim source = QueueCollection.NavigateCondition(points, index)
                Dim start = source
                Dim target As New AspectContext
                target.pathHeader = start.pathHeader + dirX * 1000
                target.messageEnabled = start.messageEnabled + dirY * 1000
                Dim distance As Double = StreamAttribute.NavigateCondition(corner, start, target)
                Dim item As New AssemblyLayout
                item.jg = index
                item.jf = distance
                NetworkHelper.NavigateCondition(ranking, item)
            Next
            ' The comparer sorts ranking by jf in ascending order, so the first entry holds the
            ' smallest measure and the last entry holds the largest.
            QueueResolver.NavigateCondition(ranking, Function(p As AssemblyLayout, q As AssemblyLayout) p.jf.CompareTo(q.jf))

            ' firstIndex and lastIndex are the point indices at the two ends of the ranking. The
            ' trimming below keeps only the part of indices that runs between them.
            firstIndex = ControlTable.NavigateCondition(ranking, 0).jg
            lastIndex = ControlTable.NavigateCondition(ranking, ClientDesigner.NavigateCondition(ranking) - 1).jg

            ' startPos and endPos are positions inside indices found through GroupHelper, where
            ' endPos is one past the position of lastIndex. If firstIndex comes first,
            ' ResourceScope is given the stretch before it as (0, startPos) and the stretch after
            ' lastIndex as (endPos, count − endPos); otherwise the two indices swap roles.
            ' Positions are looked up again before each ResourceScope call because the first call
            ' runs between the lookups. For example, with indices 4..8, firstIndex 5 and lastIndex
            ' 7, the calls use (0, 1) and (4, count − 4).
            Dim startPos As Integer = GroupHelper.NavigateCondition(indices, firstIndex)
            Dim endPos As Integer = GroupHelper.NavigateCondition(indices, lastIndex) + 1
            If startPos < endPos Then
                startPos = GroupHelper.NavigateCondition(indices, firstIndex)
                ResourceScope.NavigateCondition(indices, 0, startPos)
                endPos = GroupHelper.NavigateCondition(indices, lastIndex) + 1
                firstIndex = ToolboxResolver.NavigateCondition(indices)
                ResourceScope.NavigateCondition(indices, endPos, ToolboxResolver.NavigateCondition(indices) - endPos)
            Else
                startPos = GroupHelper.NavigateCondition(indices, lastIndex)
                ResourceScope.NavigateCondition(indices, 0, startPos)
                endPos = GroupHelper.NavigateCondition(indices, firstIndex) + 1
                lastIndex = ToolboxResolver.NavigateCondition(indices)
                ResourceScope.NavigateCondition(indices, endPos, ToolboxResolver.NavigateCondition(indices) - endPos)
            End If
            ' Each index left in indices gets i set to 1 on its point, and the point is stored
            ' back at the same position. The clipping loops below keep any segment start whose i
            ' is 1 whatever the crossing state, so these marked points survive clipping.
            For Each index As Integer In indices
                Dim marked = QueueCollection.NavigateCondition(points, index)
                marked.i = 1
                FileService.NavigateCondition(points, index, marked)
            Next
        End If

        ' spacing is the target measure for each piece, read from options.SelectDomain(). It can
        ' still be recomputed further down when mode is 0.
        Dim spacing As Double = NodeConverter.NavigateCondition(AssemblySet.HideTreeNode(ConnectionOptions.NavigateCondition(options.SelectDomain())))
        ' route is built by walking points with wrap-around. Let s be the value PackageOptions
        ' gives for position 0 and e the value for position 1. The forward walk is s up to the
        ' last index, then 0 up to e − 1; with 10 points, s = 7 and e = 3 give 7, 8, 9, 0, 1, 2.
        ' The backward walk is s down to 0, then the last index down to e + 1; s = 2 and e = 6
        ' give 2, 1, 0, 9, 8, 7.
        If Not reversed Then
            For i As Integer = PackageOptions.NavigateCondition(indices, 0) To Assistant.NavigateCondition(points) - 1
                FunctionStream.NavigateCondition(route, QueueCollection.NavigateCondition(points, i))
            Next
            For i As Integer = 0 To PackageOptions.NavigateCondition(indices, 1) - 1
                FunctionStream.NavigateCondition(route, QueueCollection.NavigateCondition(points, i))
            Next
        Else
            For i As Integer = PackageOptions.NavigateCondition(indices, 0) To 0 Step -1
                FunctionStream.NavigateCondition(route, QueueCollection.NavigateCondition(points, i))
            Next
            For i As Integer = Assistant.NavigateCondition(points) - 1 To PackageOptions.NavigateCondition(indices, 1) + 1 Step -1
                FunctionStream.NavigateCondition(route, QueueCollection.NavigateCondition(points, i))
            Next
        End If

        ' Clipping applies only to a partial selection. route's first point is added to route
        ' again, so the segment walk below also covers the closing edge. route is then cut by two
        ' rays along (dirX, dirY): one from the point at indices position 2 (headPoint) and one
        ' from the point at the last indices position (tailPoint).
        If ToolboxResolver.NavigateCondition(indices) <> Assistant.NavigateCondition(selection.Points) Then
            FunctionStream.NavigateCondition(route, QueueCollection.NavigateCondition(route, 0))
            Dim headPoint As AspectContext = QueueCollection.NavigateCondition(points, PackageOptions.NavigateCondition(indices, 2))
            Dim tailPoint As AspectContext = QueueCollection.NavigateCondition(points, PackageOptions.NavigateCondition(indices, ToolboxResolver.NavigateCondition(indices) - 1))
            Dim headTarget As New AspectContext
            headTarget.pathHeader = headPoint.pathHeader + dirX * 1000
            headTarget.messageEnabled = headPoint.messageEnabled + dirY * 1000

            Dim tailTarget As New AspectContext
            tailTarget.pathHeader = tailPoint.pathHeader + dirX * 1000
            tailTarget.messageEnabled = tailPoint.messageEnabled + dirY * 1000
            ' tolerance is 500: a crossing counts only when it lies more than 500 from the ray's
            ' start in X or in Y. A crossing offset by (800, 0) counts, while one offset by (300,
            ' 200) is ignored, so a ray is not cut at the point it starts from.
            Dim tolerance As Double = 500.0
            Dim filtered As List(Of AspectContext) = ClientList.NavigateCondition() '过滤掉出界的标记点后的点集
            headPoint.g = 0
            Dim hit As Boolean = 0
            ' First pass: hit flips at each counted crossing with the head ray. A segment start is
            ' kept while hit is True or when its i is 1, and each counted crossing is kept too,
            ' with g cleared. The result keeps the stretches of route that lie between pairs of
            ' crossings, plus every marked point.
            For index As Integer = 1 To Assistant.NavigateCondition(route) - 1
                Dim cross As New AspectContext
                Dim segStart As AspectContext = QueueCollection.NavigateCondition(route, index - 1)
                If hit Or segStart.i = 1 Then
                    FunctionStream.NavigateCondition(filtered, segStart)
                End If
                Dim segEnd As AspectContext = QueueCollection.NavigateCondition(route, index)
                If StreamAttribute.SearchServer(segStart, segEnd, headPoint, headTarget, cross) Then
                    If FileSettings.NavigateCondition(headPoint.pathHeader - cross.pathHeader) > tolerance Or FileSettings.NavigateCondition(headPoint.messageEnabled - cross.messageEnabled) > tolerance Then
                        cross.g = 0
                        hit = Not hit
                        FunctionStream.NavigateCondition(filtered, cross)
                    End If
                End If
            Next
            ' If only as many points survived as there are indices, nothing beyond the marked
            ' points was kept. In that case the head clip is dropped and route stays as it was;
            ' otherwise the clipped list replaces route, and its first point is added again before
            ' the second pass.
            If Assistant.NavigateCondition(filtered) = ToolboxResolver.NavigateCondition(indices) Then
                filtered = route '排除透传线
            Else
                route = filtered
                FunctionStream.NavigateCondition(route, QueueCollection.NavigateCondition(route, 0))
            End If
            '增强乱序，过滤重复，组合。-----------------------
            filtered = ClientList.NavigateCondition()
            hit = 0
            ' Second pass: the same toggle filter runs against the tail ray on the head-clipped
            ' route. Its output replaces route with no count check and without adding the first
            ' point again.
            For index As Integer = 1 To Assistant.NavigateCondition(route) - 1
                Dim cross As New AspectContext
                Dim segStart As AspectContext = QueueCollection.NavigateCondition(route, index - 1)
                If hit Or segStart.i = 1 Then
                    FunctionStream.NavigateCondition(filtered, segStart)
                End If
                Dim segEnd As AspectContext = QueueCollection.NavigateCondition(route, index)
                If StreamAttribute.SearchServer(segStart, segEnd, tailPoint, tailTarget, cross) Then
                    If FileSettings.NavigateCondition(tailPoint.pathHeader - cross.pathHeader) > tolerance Or FileSettings.NavigateCondition(tailPoint.messageEnabled - cross.messageEnabled) > tolerance Then
                        cross.g = 0
                        hit = Not hit
                        FunctionStream.NavigateCondition(filtered, cross)
                    End If
                End If
            Next
            route = filtered
        End If

        ' total is the measure of the clipped route, taken through StreamAttribute.SearchServer
        ' and FileSettings. It drives both the re-spacing step and the early return below.
        Dim total As Decimal = FileSettings.NavigateCondition(StreamAttribute.SearchServer(route))
        ' In mode 0, when Fix(spacing) is at least 1, spacing is recomputed so the route splits
        ' into a whole number of pieces. pieces = total \ Fix(spacing), and spacing is then
        ' derived from total and pieces. For example, total 1050 and spacing 300 give 3 pieces,
        ' and spacing is recomputed from 1050 and 3. A total below spacing gives 0 pieces and
        ' leaves spacing unchanged.
        If mode = 0 And Fix(ActivityContext.NavigateCondition(spacing)) >= 1 Then
            Dim pieces As Integer = CInt(ConditionStream.NavigateCondition(total) \ CLng(Fix(ActivityContext.NavigateCondition(spacing))))
            If pieces > 0 Then
                spacing = MethodResolver.NavigateCondition(FormEventArgs.NavigateCondition(total, CDec(pieces)))
            End If
        End If
        ' If the route's measure is not larger than one spacing, no sweep runs and result is
        ' returned as first created.
        If MethodResolver.NavigateCondition(total) <= spacing Then
            Return result
        End If
        ' placed starts at 0 and is shared ByRef by all sweeps, so pieces placed by one sweep
        ' count in the next sweep's limit tests. The cascade runs the X sweep with byX False, then
        ' True, then the Y sweep with byY False, then True, measuring route again after each call.
        ' It stops when mode is 2 and the remainder is under 1.5 × spacing, when the remainder is
        ' at most spacing, or when limit is 2 and placed is still below it. For example, spacing
        ' 300 in mode 2 stops at a remainder of 420, since 420 < 450.
        Dim placed As Integer = 0
        SymbolOptions.NavigateCondition(result, NavigateCondition(route, spacing, angle, 0, mode, placed, limit))
        total = FileSettings.NavigateCondition(StreamAttribute.SearchServer(route))
        If mode = 2 And MethodResolver.NavigateCondition(total) < spacing * 1.5 Then
        ElseIf MethodResolver.NavigateCondition(total) <= spacing Then
        ElseIf (limit = 2) = True And (placed < limit) = True Then
        Else
            SymbolOptions.NavigateCondition(result, NavigateCondition(route, spacing, angle, 1, mode, placed, limit))
            total = FileSettings.NavigateCondition(StreamAttribute.SearchServer(route))
            If mode = 2 And MethodResolver.NavigateCondition(total) < spacing * 1.5 Then
            ElseIf FileSettings.NavigateCondition(StreamAttribute.SearchServer(route)) <= spacing Then
            ElseIf (limit = 2) = True And (placed < limit) = True Then
            Else
                SymbolOptions.NavigateCondition(result, SearchServer(route, spacing, angle, 0, mode, placed, limit))
                total = FileSettings.NavigateCondition(StreamAttribute.SearchServer(route))
                If mode = 2 And MethodResolver.NavigateCondition(total) < spacing * 1.5 Then
                ElseIf FileSettings.NavigateCondition(StreamAttribute.SearchServer(route)) <= spacing Then
                ElseIf (limit = 2) = True And (placed < limit) = True Then
                Else
                    SymbolOptions.NavigateCondition(result, SearchServer(route, spacing, angle, 1, mode, placed, limit))
                End If
            End If
        End If
        ' After the sweeps, the leftover route is measured again. In at most one of four branches
        ' it is passed to PageLayout.SearchServer, and the returned ObjectId is added to result.
        ' The branches are: mode 2 with a remainder under 1.5 × spacing, a remainder within 400 of
        ' spacing, a remainder above spacing with a limit/placed relation, and a test on
        ' PaneSerializer of total. The first three also need limit, or the limit = placed
        ' comparison, to match a ConditionFactory value. For example, spacing 300 and remainder
        ' 650 pass the distance test, because |650 − 300| = 350 < 400.
        total = FileSettings.NavigateCondition(StreamAttribute.SearchServer(route))
        If mode = 2 And MethodResolver.NavigateCondition(total) < spacing * 1.5 And limit = ConditionFactory.NavigateCondition(112556) Then
            TemplateFactory.NavigateCondition(result, PageLayout.SearchServer(route, "", ConditionFactory.NavigateCondition(112560), CBool(ConditionFactory.NavigateCondition(112564))))
        ElseIf FileSettings.NavigateCondition(MethodResolver.NavigateCondition(total) - spacing) < 400 And limit = ConditionFactory.NavigateCondition(112576) Then
            TemplateFactory.NavigateCondition(result, PageLayout.SearchServer(route, "", ConditionFactory.NavigateCondition(112580), CBool(ConditionFactory.NavigateCondition(112584))))
        ElseIf MethodResolver.NavigateCondition(total) > spacing And (limit = placed) = CBool(ConditionFactory.NavigateCondition(112588)) Then
            TemplateFactory.NavigateCondition(result, PageLayout.SearchServer(route, "", ConditionFactory.NavigateCondition(112592), CBool(ConditionFactory.NavigateCondition(112596))))
        ElseIf MethodResolver.NavigateCondition(PaneSerializer.NavigateCondition(total)) > ConditionFactory.zw(112600) Then
            TemplateFactory.NavigateCondition(result, PageLayout.SearchServer(route, "", ConditionFactory.NavigateCondition(112608), CBool(ConditionFactory.NavigateCondition(112612))))
        End If
        Return result
    End Function

    ''' <summary>
    ''' Recursive splitter that removes one piece per call, working on two copies of points. For
    ''' each point of one copy, a ray along (dirX, dirY) is crossed with the other copy's segments,
    ''' and the first crossing more than 500 away builds a candidate path from a range of each copy
    ''' plus the crossing point. Both directions are tried, and the candidate whose measure is
    ''' nearer targetLength wins. Points close to the winner are dropped from points, and the sub
    ''' calls itself again until points measures less than targetLength.
    ''' </summary>
    Private Sub NavigateCondition(ByVal points As List(Of AspectContext), ByVal targetLength As Double, ByVal angle As Decimal)
        Dim firstLength As Double, secondLength As Double
        Dim useSecond As Boolean
        Dim dirX As Decimal = StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(angle))
        Dim minDist As Double
        Dim innerIndex As Integer
        Dim ends As List(Of AspectContext), reversedCopy As List(Of AspectContext), copy As List(Of AspectContext)
        Dim outerIndex As Integer
        Dim dirY As Decimal = StubSettings.NavigateCondition(MethodResolver.NavigateCondition(angle))
        reversedCopy = PluginTable.NavigateCondition(points)
        copy = PluginTable.NavigateCondition(points)
        ' reversedCopy gets one of its own entries added back and is then handed to AddinInvoker,
        ' while copy keeps the original order. The two scans below cross rays from one list with
        ' the segments of the other.
        FunctionStream.NavigateCondition(reversedCopy, QueueCollection.NavigateCondition(reversedCopy, ConditionFactory.NavigateCondition(112616)))
        AddinInvoker.NavigateCondition(reversedCopy)
        ' minDist (500) has two roles: it is the X or Y offset a crossing must exceed to count,
        ' and it is the closeness window used later to drop points near the chosen path.
        minDist = 500
        outerIndex = ConditionFactory.NavigateCondition(112628)
        innerIndex = ConditionFactory.NavigateCondition(112632)
        Dim firstPath As List(Of AspectContext) = ClientList.NavigateCondition()
        ' Both lengths start at 5000, so a direction that never finds a crossing is compared as
        ' |targetLength − 5000|. With targetLength 1000 that gives 4000, so any real candidate
        ' closer than that wins.
        firstLength = 5000
        secondLength = 5000
        useSecond = CBool(CByte(ConditionFactory.NavigateCondition(112656)))

        ' Outer scan over copy. It stops at the first candidate longer than targetLength, and Exit
        ' Do leaves that path in firstPath. Otherwise firstLength takes the latest candidate's
        ' measure unless it equals a ConditionFactory.zw value, the path is rebuilt from the same
        ' ranges, and Exit For moves on to the next origin.
        Do While outerIndex < Assistant.NavigateCondition(copy) - ConditionFactory.NavigateCondition(112732)
            Dim origin As AspectContext = QueueCollection.NavigateCondition(copy, outerIndex)
            Dim target As New AspectContext
            target.pathHeader = origin.pathHeader + dirX * 1000
            target.messageEnabled = origin.messageEnabled + dirY * 1000
            Dim cross As New AspectContext
            For segIndex As Integer = ConditionFactory.NavigateCondition(112668) To Assistant.NavigateCondition(reversedCopy) - ConditionFactory.NavigateCondition(112672) Step ConditionFactory.NavigateCondition(112724)
                Dim segStart As AspectContext = QueueCollection.NavigateCondition(reversedCopy, segIndex - ConditionFactory.NavigateCondition(112676))
                Dim segEnd As AspectContext = QueueCollection.NavigateCondition(reversedCopy, segIndex)
                If StreamAttribute.SearchServer(segStart, segEnd, origin, target, cross) Then
                    If FileSettings.NavigateCondition(origin.pathHeader - cross.pathHeader) > minDist Or FileSettings.NavigateCondition(origin.messageEnabled - cross.messageEnabled) > minDist Then
                        ' firstPath is reset through SolutionFactory and then filled with a range
                        ' of reversedCopy that ends near the crossing segment. The list then goes
                        ' to AddinInvoker, is extended by a range of copy offset from outerIndex,
                        ' and ends with the crossing point. The measure of the result is the
                        ' candidate length.
                        SolutionFactory.NavigateCondition(firstPath)
                        PcitureLayout.NavigateCondition(firstPath, PcitureResolver.NavigateCondition(reversedCopy, ConditionFactory.NavigateCondition(112680), segIndex - ConditionFactory.NavigateCondition(112684)))
                        AddinInvoker.NavigateCondition(firstPath)
                        PcitureLayout.NavigateCondition(firstPath, PcitureResolver.NavigateCondition(copy, ConditionFactory.NavigateCondition(112688), outerIndex + ConditionFactory.NavigateCondition(112692)))
                        FunctionStream.NavigateCondition(firstPath, cross)
                        Dim length As Double = FileSettings.NavigateCondition(StreamAttribute.SearchServer(firstPath))
                        If length > targetLength Then
                            firstLength = length
                            Exit Do
                        End If
                        If length <> ConditionFactory.zw(112700) Then
                            firstLength = length
                        End If
                        SolutionFactory.NavigateCondition(firstPath)
                        PcitureLayout.NavigateCondition(firstPath, PcitureResolver.NavigateCondition(reversedCopy, ConditionFactory.NavigateCondition(112708), segIndex - ConditionFactory.NavigateCondition(112712)))
                        AddinInvoker.NavigateCondition(firstPath)
                        PcitureLayout.NavigateCondition(firstPath, PcitureResolver.NavigateCondition(copy, ConditionFactory.NavigateCondition(112716), outerIndex + ConditionFactory.NavigateCondition(112720)))
                        FunctionStream.NavigateCondition(firstPath, cross)
                        Exit For
                    End If
                End If
            Next
            outerIndex += ConditionFactory.NavigateCondition(112728)
        Loop

        ' Mirror scan: origins now come from reversedCopy and crossings from copy's segments. It
        ' fills secondPath and secondLength with the same accept and stop rules as the first scan.
        Dim secondPath As List(Of AspectContext) = ClientList.NavigateCondition()
        Do While innerIndex < Assistant.NavigateCondition(reversedCopy) - ConditionFactory.NavigateCondition(112808)
            Dim cross As New AspectContext
            Dim origin As AspectContext = QueueCollection.NavigateCondition(reversedCopy, innerIndex)
            Dim target As New AspectContext
            target.pathHeader = origin.pathHeader + dirX * 1000
            target.messageEnabled = origin.messageEnabled + dirY * 1000
            For segIndex As Integer = ConditionFactory.NavigateCondition(112744) To Assistant.NavigateCondition(copy) - ConditionFactory.NavigateCondition(112748) Step ConditionFactory.NavigateCondition(112800)
                Dim segStart As AspectContext = QueueCollection.NavigateCondition(copy, segIndex - ConditionFactory.NavigateCondition(112752))
                Dim segEnd As AspectContext = QueueCollection.NavigateCondition(copy, segIndex)
                If StreamAttribute.SearchServer(segStart, segEnd, origin, target, cross) Then
                    If FileSettings.NavigateCondition(origin.pathHeader - cross.pathHeader) > minDist Or FileSettings.NavigateCondition(origin.messageEnabled - cross.messageEnabled) > minDist Then
                        SolutionFactory.NavigateCondition(secondPath)
                        PcitureLayout.NavigateCondition(secondPath, PcitureResolver.NavigateCondition(copy, ConditionFactory.NavigateCondition(112756), segIndex - ConditionFactory.NavigateCondition(112760)))
                        AddinInvoker.NavigateCondition(secondPath)
                        PcitureLayout.NavigateCondition(secondPath, PcitureResolver.NavigateCondition(reversedCopy, ConditionFactory.NavigateCondition(112764), innerIndex + ConditionFactory.NavigateCondition(112768)))
                        FunctionStream.NavigateCondition(secondPath, cross)
                        Dim length As Double = FileSettings.NavigateCondition(StreamAttribute.SearchServer(secondPath))
                        If length > targetLength Then
                            secondLength = length
                            Exit Do
                        End If
                        If length <> ConditionFactory.zw(112776) Then
                            secondLength = length
                        End If
                        SolutionFactory.NavigateCondition(secondPath)
                        PcitureLayout.NavigateCondition(secondPath, PcitureResolver.NavigateCondition(copy, ConditionFactory.NavigateCondition(112784), segIndex - ConditionFactory.NavigateCondition(112788)))
                        AddinInvoker.NavigateCondition(secondPath)
                        PcitureLayout.NavigateCondition(secondPath, PcitureResolver.NavigateCondition(reversedCopy, ConditionFactory.NavigateCondition(112792), innerIndex + ConditionFactory.NavigateCondition(112796)))
                        FunctionStream.NavigateCondition(secondPath, cross)
                        Exit For
                    End If
                End If
            Next
            innerIndex += ConditionFactory.NavigateCondition(112804)
        Loop

        ' Keeps the candidate nearer to targetLength. For example, with target 1000, firstLength
        ' 1300 and secondLength 900, |1000 − 900| = 100 is less than 300, so secondPath replaces
        ' firstPath and useSecond is set from ConditionFactory. On a tie the first candidate
        ' stays.
        If FileSettings.NavigateCondition(targetLength - secondLength) < FileSettings.NavigateCondition(targetLength - firstLength) Then
            firstPath = secondPath
            firstLength = secondLength
            useSecond = CBool(CByte(ConditionFactory.NavigateCondition(112812)))
        End If
        ' ends collects four entries of the chosen path: one at a ConditionFactory position and
        ' three addressed back from its end. When AssemblySet.ee.aah(firstPath) is below a
        ' ConditionFactory.zw value, ends first goes through AddinInvoker, and the same test later
        ' decides which entries of ends overwrite the path.
        Dim area As Double = AssemblySet.ee.aah(firstPath)
        ends = ClientList.NavigateCondition()
        FunctionStream.NavigateCondition(ends, QueueCollection.NavigateCondition(firstPath, ConditionFactory.NavigateCondition(112816)))
        FunctionStream.NavigateCondition(ends, QueueCollection.NavigateCondition(firstPath, Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112820)))
        FunctionStream.NavigateCondition(ends, QueueCollection.NavigateCondition(firstPath, Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112824)))
        FunctionStream.NavigateCondition(ends, QueueCollection.NavigateCondition(firstPath, Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112828)))
        If area < ConditionFactory.zw(112832) Then
            AddinInvoker.NavigateCondition(ends)
        End If
        ' Each path point removes at most one entry from points: the first whose X and Y both
        ' differ from it by less than minDist. For example, path point (1000, 1000) removes (1300,
        ' 1400) but not (1600, 1000), since 600 is not below 500. Exit For ends the inner scan
        ' right after the PageSettings call, so the scan never continues over the list it has just
        ' changed.
        For pathIndex As Integer = ConditionFactory.NavigateCondition(112840) To Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112844) Step ConditionFactory.NavigateCondition(112860)
            Dim pathPoint As AspectContext = QueueCollection.NavigateCondition(firstPath, pathIndex)
            For pointIndex As Integer = ConditionFactory.NavigateCondition(112848) To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(112852) Step ConditionFactory.NavigateCondition(112856)
                Dim point As AspectContext = QueueCollection.NavigateCondition(points, pointIndex)
                If FileSettings.NavigateCondition(point.pathHeader - pathPoint.pathHeader) < minDist And FileSettings.NavigateCondition(QueueCollection.NavigateCondition(points, pointIndex).messageEnabled - pathPoint.messageEnabled) < minDist Then
                    PageSettings.NavigateCondition(points, pointIndex)
                    Exit For
                End If
            Next
        Next
        ' Both branches overwrite two entries near the end of firstPath with entries from ends.
        ' The same area test that decided whether ends went through AddinInvoker chooses which
        ' entries are used.
        If area < ConditionFactory.zw(112864) Then
            FileService.NavigateCondition(firstPath, Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112872), QueueCollection.NavigateCondition(ends, ConditionFactory.NavigateCondition(112876)))
            FileService.NavigateCondition(firstPath, Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112880), QueueCollection.NavigateCondition(ends, ConditionFactory.NavigateCondition(112884)))
        Else
            FileService.NavigateCondition(firstPath, Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112888), QueueCollection.NavigateCondition(ends, ConditionFactory.NavigateCondition(112892)))
            FileService.NavigateCondition(firstPath, Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112896), QueueCollection.NavigateCondition(ends, ConditionFactory.NavigateCondition(112900)))
        End If
        ' useSecond decides how entries of firstPath go back into points: PackageConverter inserts
        ' one at a ConditionFactory position, and FunctionStream adds another at the end.
        If useSecond Then
            PackageConverter.NavigateCondition(points, ConditionFactory.NavigateCondition(112904), QueueCollection.NavigateCondition(firstPath, Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112908)))
            FunctionStream.NavigateCondition(points, QueueCollection.NavigateCondition(firstPath, Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112912)))
        Else
            PackageConverter.NavigateCondition(points, ConditionFactory.NavigateCondition(112916), QueueCollection.NavigateCondition(firstPath, Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112920)))
            FunctionStream.NavigateCondition(points, QueueCollection.NavigateCondition(firstPath, Assistant.NavigateCondition(firstPath) - ConditionFactory.NavigateCondition(112924)))
        End If
        ' The chosen path goes to PageLayout.SearchServer. Recursion stops once the remaining
        ' points measure less than targetLength; otherwise the sub runs again on the reduced
        ' points, adding one call level per piece.
        Dim pathId As ObjectId = PageLayout.SearchServer(firstPath, "", ConditionFactory.NavigateCondition(112928), CBool(ConditionFactory.NavigateCondition(112932)))
        If FileSettings.NavigateCondition(StreamAttribute.SearchServer(points)) < targetLength Then
            Return
        End If
        NavigateCondition(points, targetLength, angle)
    End Sub

    ''' <summary>
    ''' X sweep that only reshapes points. It orders the ring from an extreme corner, slides a probe
    ''' ray through the bounding box along pathHeader, and accepts the piece cut off by the probe
    ''' when that piece measures within tolerance of targetLength. On acceptance it rewrites points
    ''' and starts again on the smaller ring. points is ByRef, so the caller sees every rewrite, and
    ''' the ObjectId of each accepted piece stays local.
    ''' </summary>
    Private Sub NavigateCondition(ByRef points As List(Of AspectContext), ByVal targetLength As Double, ByVal angle As Decimal, ByVal byX As Boolean)
        Dim first As AssemblyLayout = Nothing, second As AssemblyLayout = Nothing
        Dim anchor As New AspectContext
        Dim turn As Double
        Dim midX As Decimal, midY As Decimal, stepSize As Decimal
        Dim dirX As Decimal = StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(angle))
        Dim tolerance As Double
        Dim prevIndex As Integer, nextIndex As Integer
        Dim clockwise As Boolean
        Dim attempt As Integer
        Dim ordered As List(Of AspectContext)
        Dim maxX As Double, maxY As Double, minX As Double
        Dim cornerIndex As Integer
        Dim minY As Double
        Dim edgeA2 As AspectContext, edgeA1 As AspectContext, edgeB2 As AspectContext, edgeB1 As AspectContext
        Dim direction As Integer, lastDirection As Integer
        Dim dirY As Decimal = StubSettings.NavigateCondition(MethodResolver.NavigateCondition(angle))
        tolerance = ConditionFactory.zw(112936)
        ' Each Do pass recomputes the bounds from the current points. With byX, the corner is the
        ' point with the smallest pathHeader, and ties go to the smaller messageEnabled; without
        ' byX it is the point with the largest pathHeader, with the same tie rule. For example,
        ' with byX, (0, 5) and (0, 2) tie on X, and (0, 2) wins.
        Do
            cornerIndex = ConditionFactory.NavigateCondition(112944)
            minY = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(112948)).messageEnabled
            maxY = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(112952)).messageEnabled
            minX = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(112956)).pathHeader
            maxX = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(112960)).pathHeader
            Dim cornerY As Double = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(112964)).messageEnabled
            For i As Integer = ConditionFactory.NavigateCondition(112968) To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(112972) Step ConditionFactory.NavigateCondition(112976)
                If byX Then
                    If QueueCollection.NavigateCondition(points, i).pathHeader < minX Or
                        (QueueCollection.NavigateCondition(points, i).pathHeader = minX And QueueCollection.NavigateCondition(points, i).messageEnabled < cornerY) Then
                        minX = QueueCollection.NavigateCondition(points, i).pathHeader
                        cornerY = QueueCollection.NavigateCondition(points, i).messageEnabled
                        cornerIndex = i
                    End If
                    If QueueCollection.NavigateCondition(points, i).pathHeader > maxX Then
                        maxX = QueueCollection.NavigateCondition(points, i).pathHeader
                    End If
                Else
                    If QueueCollection.NavigateCondition(points, i).pathHeader > maxX Or
                        (QueueCollection.NavigateCondition(points, i).pathHeader = maxX And QueueCollection.NavigateCondition(points, i).messageEnabled < cornerY) Then
                        maxX = QueueCollection.NavigateCondition(points, i).pathHeader
                        cornerY = QueueCollection.NavigateCondition(points, i).messageEnabled
                        cornerIndex = i
                    End If
                    If QueueCollection.NavigateCondition(points, i).pathHeader < minX Then
                        minX = QueueCollection.NavigateCondition(points, i).pathHeader
                    End If
                End If
                If QueueCollection.NavigateCondition(points, i).messageEnabled > maxY Then
                    maxY = QueueCollection.NavigateCondition(points, i).messageEnabled
                End If
                If QueueCollection.NavigateCondition(points, i).messageEnabled < minY Then
                    minY = QueueCollection.NavigateCondition(points, i).messageEnabled
                End If
            Next
            ordered = ClientList.NavigateCondition()
            ' prevIndex and nextIndex are the corner's neighbours in the ring, wrapping around
            ' both ends of the list. This way a corner at either end still gets a neighbour on
            ' each side.
            If cornerIndex = ConditionFactory.NavigateCondition(112980) Then
                prevIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(112984)
            Else
                prevIndex = cornerIndex - ConditionFactory.NavigateCondition(112988)
            End If
            If cornerIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(112992) Then
                nextIndex = ConditionFactory.NavigateCondition(112996)
            Else
                nextIndex = cornerIndex + ConditionFactory.NavigateCondition(113000)
            End If
            ' ToolboxEditor computes turn from the neighbour, corner and next coordinates.
            ' Comparing turn with a ConditionFactory.zw value sets clockwise, and the comparison
            ' flips when byX is False, so the side of the box decides the walking direction.
            turn = ToolboxEditor.NavigateCondition(QueueCollection.NavigateCondition(points, prevIndex).pathHeader, QueueCollection.NavigateCondition(points, prevIndex).messageEnabled,
                                                   QueueCollection.NavigateCondition(points, cornerIndex).pathHeader, QueueCollection.NavigateCondition(points, cornerIndex).messageEnabled,
                                                   QueueCollection.NavigateCondition(points, nextIndex).pathHeader, QueueCollection.NavigateCondition(points, nextIndex).messageEnabled)
            clockwise = turn < ConditionFactory.zw(113004)
            If Not byX Then
                clockwise = turn > ConditionFactory.zw(113012)
            End If
            ' ordered starts at the corner and walks the ring in the chosen direction with
            ' wrap-around, so it always begins at the extreme point. points is then replaced from
            ' ordered, and one more entry is added to ordered alone, so ordered has one entry more
            ' than points during the segment scan.
            If clockwise Then
                For i As Integer = cornerIndex To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113020) Step ConditionFactory.NavigateCondition(113024)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
                For i As Integer = ConditionFactory.NavigateCondition(113028) To cornerIndex - ConditionFactory.NavigateCondition(113032) Step ConditionFactory.NavigateCondition(113036)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
            Else
                For i As Integer = cornerIndex To ConditionFactory.NavigateCondition(113044) Step ConditionFactory.NavigateCondition(113040)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
                For i As Integer = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113048) To cornerIndex + ConditionFactory.NavigateCondition(113052) Step ConditionFactory.NavigateCondition(113056)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
            End If
            points = PluginTable.NavigateCondition(ordered)
            FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(ordered, ConditionFactory.NavigateCondition(113060)))
            direction = ConditionFactory.NavigateCondition(113064)
            ' midX and midY are derived from the bounds using ConditionFactory.zw divisors.
            ' stepSize starts as the box width (maxX − minX), so the probe's first moves are on
            ' the scale of the whole box.
            midX = (maxX - minX) / ConditionFactory.zw(113068) + minX
            midY = (maxY - minY) / ConditionFactory.zw(113076) + minY
            stepSize = maxX - minX
            Dim area As Double = AssemblySet.ee.aah(ordered)
            If Not byX Then
                direction = ConditionFactory.NavigateCondition(113084)
            End If
            attempt = ConditionFactory.NavigateCondition(113088)
            ' edgeA has messageEnabled equal to minY at both ends, and edgeB has pathHeader equal
            ' to minX at both ends, so they lie on the lower Y bound and the lower X bound of the
            ' box. The probe is crossed with edgeA, and with edgeB only if that fails. The
            ' branches are empty because only the value written into anchor matters, and anchor is
            ' the reference for the jf values of crossings.
            edgeA1 = New AspectContext
            edgeA1.pathHeader = ConditionFactory.zw(113092)
            edgeA1.messageEnabled = minY
            edgeA2 = New AspectContext
            edgeA2.pathHeader = minX
            edgeA2.messageEnabled = minY
            edgeB1 = New AspectContext
            edgeB1.pathHeader = minX
            edgeB1.messageEnabled = ConditionFactory.zw(113100)
            edgeB2 = New AspectContext
            edgeB2.pathHeader = minX
            edgeB2.messageEnabled = minY
            lastDirection = ConditionFactory.NavigateCondition(113108)
            ' Search loop. attempt counts the tries. Each try places probe from midX and midY,
            ' extends it along (dirX, dirY) to probeEnd, collects its crossings with ordered
            ' beyond tolerance, and sorts them by jf.
            While True
                attempt += ConditionFactory.NavigateCondition(113112)
                Dim probe As New AspectContext
                probe.pathHeader = MethodResolver.NavigateCondition(ReferenceContext.NavigateCondition(midX, Decimal.One))
                probe.messageEnabled = MethodResolver.NavigateCondition(ReferenceContext.NavigateCondition(midY, Decimal.One))
                Dim pairs As List(Of AssemblyLayout) = LineSerializer.NavigateCondition()
                Dim probeEnd As New AspectContext
                probeEnd.pathHeader = probe.pathHeader + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(CDec(ConditionFactory.NavigateCondition(113124)), dirX))
                probeEnd.messageEnabled = probe.messageEnabled + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(CDec(ConditionFactory.NavigateCondition(113128)), dirY))
                If StreamAttribute.HideTreeNode(probe, probeEnd, edgeA1, edgeA2, anchor) Then
                ElseIf StreamAttribute.HideTreeNode(probe, probeEnd, edgeB1, edgeB2, anchor) Then
                End If
                Dim upper As List(Of AspectContext) = ClientList.NavigateCondition()
                For i As Integer = ConditionFactory.NavigateCondition(113132) To Assistant.NavigateCondition(ordered) - ConditionFactory.NavigateCondition(113136) Step ConditionFactory.NavigateCondition(113164)
                    Dim cross As New AspectContext
                    Dim segStart As AspectContext = QueueCollection.NavigateCondition(ordered, i - ConditionFactory.NavigateCondition(113140))
                    Dim segEnd As AspectContext = QueueCollection.NavigateCondition(ordered, i)
                    If StreamAttribute.SearchServer(segStart, segEnd, probe, probeEnd, cross) Then
                        ' Crossings within tolerance of the probe start in both X and Y are
                        ' dropped. Each kept crossing stores the crossing point, the index i of
                        ' the segment's end in ordered, and a value built from its X and Y offsets
                        ' to anchor, which serves as the sort key.
                        If FileSettings.NavigateCondition(probe.pathHeader - cross.pathHeader) > tolerance Or FileSettings.NavigateCondition(probe.messageEnabled - cross.messageEnabled) > tolerance Then
                            Dim item As New AssemblyLayout
                            cross.g = ConditionFactory.NavigateCondition(113144)
                            item.pathHeader = cross
                            item.jg = i
                            item.jf = OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(anchor.pathHeader - cross.pathHeader, ConditionFactory.zw(113148)) + AspectProvider.NavigateCondition(anchor.messageEnabled - cross.messageEnabled, ConditionFactory.zw(113156)))
                            NetworkHelper.NavigateCondition(pairs, item)
                        End If
                    End If
                Next
                Dim lower As List(Of AspectContext) = ClientList.NavigateCondition()
                QueueResolver.NavigateCondition(pairs, Function(p As AssemblyLayout, q As AssemblyLayout) p.jf.CompareTo(q.jf))
                ' Sorted crossings are taken in consecutive pairs. pairCount uses integer
                ' division, so an odd leftover crossing is ignored. For each pair, partA is a
                ' range of ordered ending at first's crossing and partB starts at second's
                ' crossing; the first.jg > second.jg branch handles pairs whose segment indices
                ' come in reverse order. The loop keeps the first pair that passes the measure
                ' test, or the last pair if none does.
                If ClientDesigner.NavigateCondition(pairs) > ConditionFactory.NavigateCondition(113168) Then
                    Dim pairCount As Integer = ClientDesigner.NavigateCondition(pairs) \ ConditionFactory.NavigateCondition(113172)
                    For pairIndex As Integer = ConditionFactory.NavigateCondition(113180) To pairCount - ConditionFactory.NavigateCondition(113184) Step ConditionFactory.NavigateCondition(113212)
                        Dim partA As List(Of AspectContext) = ClientList.NavigateCondition()
                        Dim partB As List(Of AspectContext) = ClientList.NavigateCondition()
                        Dim joined As List(Of AspectContext) = ClientList.NavigateCondition()
                        first = ControlTable.NavigateCondition(pairs, ConditionFactory.NavigateCondition(113188) * pairIndex)
                        second = ControlTable.NavigateCondition(pairs, ConditionFactory.NavigateCondition(113192) * pairIndex + ConditionFactory.NavigateCondition(113196))
                        If first.jg > second.jg Then
                            PcitureLayout.NavigateCondition(partA, PcitureResolver.NavigateCondition(ordered, second.jg, first.jg - second.jg))
                            FunctionStream.NavigateCondition(partA, first.pathHeader)
                            FunctionStream.NavigateCondition(partB, second.pathHeader)
                        Else
                            PcitureLayout.NavigateCondition(partA, PcitureResolver.NavigateCondition(ordered, ConditionFactory.NavigateCondition(113200), first.jg))
                            FunctionStream.NavigateCondition(partA, first.pathHeader)
                            FunctionStream.NavigateCondition(partB, second.pathHeader)
                            PcitureLayout.NavigateCondition(partB, PcitureResolver.NavigateCondition(ordered, second.jg, Assistant.NavigateCondition(ordered) - second.jg))
                        End If
                        PcitureLayout.NavigateCondition(joined, partA)
                        PcitureLayout.NavigateCondition(joined, partB)
                        Dim pieceLength As Double = FileSettings.NavigateCondition(StreamAttribute.SearchServer(joined))
                        If (Not (pieceLength >= targetLength)) = CBool(ConditionFactory.NavigateCondition(113204)) Or pairIndex = pairCount - ConditionFactory.NavigateCondition(113208) Then
                            lower = partB
                            upper = partA
                            Exit For
                        End If
                    Next
                End If
                ' merged is upper followed by lower, and both stay empty when no pair was chosen.
                ' The measure of merged decides acceptance against a ConditionFactory.zw
                ' tolerance.
                Dim merged As List(Of AspectContext) = ClientList.NavigateCondition()
                PcitureLayout.NavigateCondition(merged, upper)
                PcitureLayout.NavigateCondition(merged, lower)
                Dim mergedLength As Double = FileSettings.NavigateCondition(StreamAttribute.SearchServer(merged))
                If FileSettings.NavigateCondition(mergedLength - targetLength) < ConditionFactory.zw(113216) Then
                    ' On acceptance, merged goes to PageLayout.SearchServer. The ring entries the
                    ' piece covered are removed from points through Pane.NavigateCondition, and
                    ' the two crossing points are inserted in their place, so the remaining ring
                    ' passes through both crossings. Continue Do then restarts the corner search
                    ' on that reduced ring.
                    Dim pathId As ObjectId = PageLayout.SearchServer(merged, "", ConditionFactory.NavigateCondition(113224), CBool(ConditionFactory.NavigateCondition(113228)))
                    If first.jg > second.jg Then
                        Pane.NavigateCondition(points, second.jg, first.jg - second.jg)
                        PackageConverter.NavigateCondition(points, second.jg, QueueCollection.NavigateCondition(lower, ConditionFactory.NavigateCondition(113232)))
                        PackageConverter.NavigateCondition(points, second.jg + ConditionFactory.NavigateCondition(113236), QueueCollection.NavigateCondition(upper, Assistant.NavigateCondition(upper) - ConditionFactory.NavigateCondition(113240)))
                        Continue Do
                    End If
                    Pane.NavigateCondition(points, second.jg, Assistant.NavigateCondition(points) - second.jg)
                    Pane.NavigateCondition(points, ConditionFactory.NavigateCondition(113244), first.jg)
                    PackageConverter.NavigateCondition(points, ConditionFactory.NavigateCondition(113248), QueueCollection.NavigateCondition(upper, Assistant.NavigateCondition(upper) - ConditionFactory.NavigateCondition(113252)))
                    FunctionStream.NavigateCondition(points, QueueCollection.NavigateCondition(lower, ConditionFactory.NavigateCondition(113256)))
                    Continue Do
                End If
                ' The search gives up when the comparison of stepSize with zero yields a
                ' ConditionFactory value, or when attempt exceeds a ConditionFactory limit. Exit
                ' While then reaches Exit Do and ends the sub.
                If AspectSerializer.NavigateCondition(stepSize, Decimal.Zero) = ConditionFactory.NavigateCondition(113260) Or attempt > ConditionFactory.NavigateCondition(113264) Then
                    Exit While
                End If
                ' Otherwise the step is rescaled and midX moves. When the probe has passed maxX or
                ' minX and merged equals a set value, midX is brought back toward the box. When
                ' merged is longer than targetLength, midX moves through ContextScope by direction
                ' × stepSize and direction is recorded. Otherwise, unless merged equals that set
                ' value, it moves through ReferenceContext and the complementary value is
                ' recorded; the remaining case repeats the lastDirection move.
                stepSize = FormEventArgs.NavigateCondition(stepSize, CDec(ConditionFactory.NavigateCondition(113268)))
                If MethodResolver.NavigateCondition(midX) > maxX And mergedLength = ConditionFactory.zw(113272) Then
                    midX = ContextScope.NavigateCondition(midX, stepSize)
                ElseIf MethodResolver.NavigateCondition(midX) < minX And mergedLength = ConditionFactory.zw(113280) Then
                    midX = ReferenceContext.NavigateCondition(midX, stepSize)
                ElseIf mergedLength > targetLength Then
                    midX = ContextScope.NavigateCondition(midX, ActionCollection.NavigateCondition(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf mergedLength <> ConditionFactory.zw(113288) Then
                    midX = ReferenceContext.NavigateCondition(midX, ActionCollection.NavigateCondition(CDec(direction), stepSize))
                    lastDirection = ConditionFactory.NavigateCondition(113296) - direction
                Else
                    midX = ReferenceContext.NavigateCondition(midX, ActionCollection.NavigateCondition(CDec(lastDirection), stepSize))
                End If
            End While
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Y counterpart of the reshaping X sweep: the corner is found on messageEnabled, stepSize
    ''' starts as the box height, and midY is the coordinate that moves. It also passes every
    ''' candidate joined piece to PageLayout.SearchServer while testing pairs, and it passes the
    ''' whole current points list when it gives up.
    ''' </summary>
    Private Sub SearchServer(ByRef points As List(Of AspectContext), ByVal targetLength As Double, ByVal angle As Decimal, ByVal byY As Boolean)
        Dim first As AssemblyLayout = Nothing, second As AssemblyLayout = Nothing
        Dim anchor As New AspectContext
        Dim turn As Double
        Dim midX As Decimal, midY As Decimal, stepSize As Decimal
        Dim dirX As Decimal = StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(angle))
        Dim tolerance As Double
        Dim prevIndex As Integer, nextIndex As Integer
        Dim clockwise As Boolean
        Dim attempt As Integer
        Dim ordered As List(Of AspectContext)
        Dim maxX As Double, maxY As Double, minX As Double
        Dim cornerIndex As Integer
        Dim minY As Double
        Dim edgeA2 As AspectContext, edgeA1 As AspectContext, edgeB2 As AspectContext, edgeB1 As AspectContext
        Dim direction As Integer, lastDirection As Integer
        Dim dirY As Decimal = StubSettings.NavigateCondition(MethodResolver.NavigateCondition(angle))
        tolerance = ConditionFactory.zw(113300)
        Do
            cornerIndex = ConditionFactory.NavigateCondition(113312)
            minY = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(113316)).messageEnabled
            maxY = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(113320)).messageEnabled
            minX = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(113324)).pathHeader
            maxX = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(113328)).pathHeader
            Dim cornerX As Double = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(113332)).pathHeader
            For i As Integer = ConditionFactory.NavigateCondition(113336) To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113340) Step ConditionFactory.NavigateCondition(113344)
                ' With byY, the corner is the point with the lowest messageEnabled, and ties go to
                ' the smaller pathHeader. Without byY it is the point with the highest
                ' messageEnabled, with the same tie rule.
                If byY Then
                    If QueueCollection.NavigateCondition(points, i).messageEnabled < minY Or
                        (QueueCollection.NavigateCondition(points, i).messageEnabled = minY And QueueCollection.NavigateCondition(points, i).pathHeader < cornerX) Then
                        minY = QueueCollection.NavigateCondition(points, i).messageEnabled
                        cornerX = QueueCollection.NavigateCondition(points, i).pathHeader
                        cornerIndex = i
                    End If
                    If QueueCollection.NavigateCondition(points, i).messageEnabled > maxY Then
                        maxY = QueueCollection.NavigateCondition(points, i).messageEnabled
                    End If
                Else
                    If QueueCollection.NavigateCondition(points, i).messageEnabled > maxY Or
                        (QueueCollection.NavigateCondition(points, i).messageEnabled = maxY And QueueCollection.NavigateCondition(points, i).pathHeader < cornerX) Then
                        maxY = QueueCollection.NavigateCondition(points, i).messageEnabled
                        cornerX = QueueCollection.NavigateCondition(points, i).pathHeader
                        cornerIndex = i
                    End If
                    If QueueCollection.NavigateCondition(points, i).messageEnabled < minY Then
                        minY = QueueCollection.NavigateCondition(points, i).messageEnabled
                    End If
                End If
                If QueueCollection.NavigateCondition(points, i).pathHeader > maxX Then
                    maxX = QueueCollection.NavigateCondition(points, i).pathHeader
                End If
                If QueueCollection.NavigateCondition(points, i).pathHeader < minX Then
                    minX = QueueCollection.NavigateCondition(points, i).pathHeader
                End If
            Next
            ordered = ClientList.NavigateCondition()
            If cornerIndex = ConditionFactory.NavigateCondition(113348) Then
                prevIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113352)
            Else
                prevIndex = cornerIndex - ConditionFactory.NavigateCondition(113356)
            End If
            If cornerIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113360) Then
                nextIndex = ConditionFactory.NavigateCondition(113364)
            Else
                nextIndex = cornerIndex + ConditionFactory.NavigateCondition(113368)
            End If
            turn = ToolboxEditor.NavigateCondition(QueueCollection.NavigateCondition(points, prevIndex).pathHeader, QueueCollection.NavigateCondition(points, prevIndex).messageEnabled,
                                                   QueueCollection.NavigateCondition(points, cornerIndex).pathHeader, QueueCollection.NavigateCondition(points, cornerIndex).messageEnabled,
                                                   QueueCollection.NavigateCondition(points, nextIndex).pathHeader, QueueCollection.NavigateCondition(points, nextIndex).messageEnabled)
            ' The walk test is inverted compared with the X sweep: when clockwise is False, the
            ' ring is walked forward from the corner.
            clockwise = (turn > ConditionFactory.zw(113372)) = CBool(ConditionFactory.NavigateCondition(113380))
            If Not byY Then
                clockwise = turn > ConditionFactory.zw(113384)
            End If
            If Not clockwise Then
                For i As Integer = cornerIndex To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113392) Step ConditionFactory.NavigateCondition(113396)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
                For i As Integer = ConditionFactory.NavigateCondition(113400) To cornerIndex - ConditionFactory.NavigateCondition(113404) Step ConditionFactory.NavigateCondition(113408)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
            Else
                For i As Integer = cornerIndex To ConditionFactory.NavigateCondition(113416) Step ConditionFactory.NavigateCondition(113412)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
                For i As Integer = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113420) To cornerIndex + ConditionFactory.NavigateCondition(113424) Step ConditionFactory.NavigateCondition(113428)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
            End If
            points = PluginTable.NavigateCondition(ordered)
            FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(ordered, ConditionFactory.NavigateCondition(113432)))
            direction = ConditionFactory.NavigateCondition(113436)
            midX = (maxX - minX) / ConditionFactory.zw(113440) + minX
            midY = (maxY - minY) / ConditionFactory.zw(113448) + minY
            stepSize = maxY - minY
            Dim area As Double = AssemblySet.ee.aah(ordered)
            If Not byY Then
                direction = ConditionFactory.NavigateCondition(113456)
            End If
            attempt = ConditionFactory.NavigateCondition(113460)
            ' The box edges are the same as in the X sweep, with edgeA on the minY line and edgeB
            ' on the minX line. anchor comes from whichever edge the probe meets first.
            edgeA1 = New AspectContext
            edgeA1.pathHeader = ConditionFactory.zw(113464)
            edgeA1.messageEnabled = minY
            edgeA2 = New AspectContext
            edgeA2.pathHeader = minX
            edgeA2.messageEnabled = minY
            edgeB1 = New AspectContext
            edgeB1.pathHeader = minX
            edgeB1.messageEnabled = ConditionFactory.zw(113472)
            edgeB2 = New AspectContext
            edgeB2.pathHeader = minX
            edgeB2.messageEnabled = minY
            lastDirection = ConditionFactory.NavigateCondition(113480)
            ' Same search loop as the X sweep, except that the probe position comes from midY, and
            ' only midY changes between tries.
            While True
                attempt += ConditionFactory.NavigateCondition(113484)
                Dim probe As New AspectContext
                probe.pathHeader = MethodResolver.NavigateCondition(ReferenceContext.NavigateCondition(midX, Decimal.One))
                probe.messageEnabled = MethodResolver.NavigateCondition(ReferenceContext.NavigateCondition(midY, Decimal.One))
                Dim pairs As List(Of AssemblyLayout) = LineSerializer.NavigateCondition()
                Dim probeEnd As New AspectContext
                probeEnd.pathHeader = probe.pathHeader + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(CDec(ConditionFactory.NavigateCondition(113496)), dirX))
                probeEnd.messageEnabled = probe.messageEnabled + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(CDec(ConditionFactory.NavigateCondition(113500)), dirY))
                If StreamAttribute.HideTreeNode(probe, probeEnd, edgeA1, edgeA2, anchor) Then
                ElseIf StreamAttribute.HideTreeNode(probe, probeEnd, edgeB1, edgeB2, anchor) Then
                End If
                Dim upper As List(Of AspectContext) = ClientList.NavigateCondition()
                For i As Integer = ConditionFactory.NavigateCondition(113504) To Assistant.NavigateCondition(ordered) - ConditionFactory.NavigateCondition(113508) Step ConditionFactory.NavigateCondition(113532)
                    Dim cross As New AspectContext
                    Dim segStart As AspectContext = QueueCollection.NavigateCondition(ordered, i - ConditionFactory.NavigateCondition(113512))
                    Dim segEnd As AspectContext = QueueCollection.NavigateCondition(ordered, i)
                    If StreamAttribute.SearchServer(segStart, segEnd, probe, probeEnd, cross) Then
                        If FileSettings.NavigateCondition(probe.pathHeader - cross.pathHeader) > tolerance Or FileSettings.NavigateCondition(probe.messageEnabled - cross.messageEnabled) > tolerance Then
                            Dim item As New AssemblyLayout
                            item.pathHeader = cross
                            item.jg = i
                            item.jf = OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(anchor.pathHeader - cross.pathHeader, ConditionFactory.zw(113516)) + AspectProvider.NavigateCondition(anchor.messageEnabled - cross.messageEnabled, ConditionFactory.zw(113524)))
                            NetworkHelper.NavigateCondition(pairs, item)
                        End If
                    End If
                Next
                Dim lower As List(Of AspectContext) = ClientList.NavigateCondition()
                QueueResolver.NavigateCondition(pairs, Function(p As AssemblyLayout, q As AssemblyLayout) p.jf.CompareTo(q.jf))
                If ClientDesigner.NavigateCondition(pairs) > ConditionFactory.NavigateCondition(113536) Then
                    Dim pairCount As Integer = ClientDesigner.NavigateCondition(pairs) \ ConditionFactory.NavigateCondition(113540)
                    For pairIndex As Integer = ConditionFactory.NavigateCondition(113548) To pairCount - ConditionFactory.NavigateCondition(113552) Step ConditionFactory.NavigateCondition(113588)
                        Dim partA As List(Of AspectContext) = ClientList.NavigateCondition()
                        Dim partB As List(Of AspectContext) = ClientList.NavigateCondition()
                        Dim joined As List(Of AspectContext) = ClientList.NavigateCondition()
                        first = ControlTable.NavigateCondition(pairs, ConditionFactory.NavigateCondition(113556) * pairIndex)
                        second = ControlTable.NavigateCondition(pairs, ConditionFactory.NavigateCondition(113560) * pairIndex + ConditionFactory.NavigateCondition(113564))
                        If first.jg > second.jg Then
                            PcitureLayout.NavigateCondition(partA, PcitureResolver.NavigateCondition(ordered, second.jg, first.jg - second.jg))
                            FunctionStream.NavigateCondition(partA, first.pathHeader)
                            FunctionStream.NavigateCondition(partB, second.pathHeader)
                        Else
                            PcitureLayout.NavigateCondition(partA, PcitureResolver.NavigateCondition(ordered, ConditionFactory.NavigateCondition(113568), first.jg))
                            FunctionStream.NavigateCondition(partA, first.pathHeader)
                            FunctionStream.NavigateCondition(partB, second.pathHeader)
                            PcitureLayout.NavigateCondition(partB, PcitureResolver.NavigateCondition(ordered, second.jg, Assistant.NavigateCondition(ordered) - second.jg))
                        End If
                        PcitureLayout.NavigateCondition(joined, partA)
                        PcitureLayout.NavigateCondition(joined, partB)
                        ' Every candidate pair goes to PageLayout.SearchServer before its measure
                        ' test, so that call sees each tested candidate whether or not it is kept.
                        Dim pieceId As ObjectId = PageLayout.SearchServer(joined, "", ConditionFactory.NavigateCondition(113572), CBool(ConditionFactory.NavigateCondition(113576)))
                        Dim pieceLength As Double = FileSettings.NavigateCondition(StreamAttribute.SearchServer(joined))
                        If (Not (pieceLength >= targetLength)) = CBool(ConditionFactory.NavigateCondition(113580)) Or pairIndex = pairCount - ConditionFactory.NavigateCondition(113584) Then
                            lower = partB
                            upper = partA
                            Exit For
                        End If
                    Next
                End If
                Dim merged As List(Of AspectContext) = ClientList.NavigateCondition()
                PcitureLayout.NavigateCondition(merged, upper)
                PcitureLayout.NavigateCondition(merged, lower)
                Dim mergedLength As Double = FileSettings.NavigateCondition(StreamAttribute.SearchServer(merged))
                If FileSettings.NavigateCondition(mergedLength - targetLength) < ConditionFactory.zw(113592) Then
                    Dim pathId As ObjectId = PageLayout.SearchServer(merged, "", ConditionFactory.NavigateCondition(113600), CBool(ConditionFactory.NavigateCondition(113604)))
                    If first.jg > second.jg Then
                        Pane.NavigateCondition(points, second.jg, first.jg - second.jg)
                        PackageConverter.NavigateCondition(points, second.jg, QueueCollection.NavigateCondition(lower, ConditionFactory.NavigateCondition(113608)))
                        PackageConverter.NavigateCondition(points, second.jg + ConditionFactory.NavigateCondition(113612), QueueCollection.NavigateCondition(upper, Assistant.NavigateCondition(upper) - ConditionFactory.NavigateCondition(113616)))
                        Continue Do
                    End If
                    Pane.NavigateCondition(points, second.jg, Assistant.NavigateCondition(points) - second.jg)
                    Pane.NavigateCondition(points, ConditionFactory.NavigateCondition(113620), first.jg)
                    PackageConverter.NavigateCondition(points, ConditionFactory.NavigateCondition(113624), QueueCollection.NavigateCondition(upper, Assistant.NavigateCondition(upper) - ConditionFactory.NavigateCondition(113628)))
                    FunctionStream.NavigateCondition(points, QueueCollection.NavigateCondition(lower, ConditionFactory.NavigateCondition(113632)))
                    Continue Do
                End If
                If AspectSerializer.NavigateCondition(stepSize, Decimal.Zero) = ConditionFactory.NavigateCondition(113636) Or attempt > ConditionFactory.NavigateCondition(113640) Then
                    ' On giving up, the current points list goes to PageLayout.SearchServer before
                    ' the loop is left.
                    Dim outlineId As ObjectId = PageLayout.SearchServer(points, "", ConditionFactory.NavigateCondition(113644), CBool(ConditionFactory.NavigateCondition(113648)))
                    Exit While
                End If
                stepSize = FormEventArgs.NavigateCondition(stepSize, CDec(ConditionFactory.NavigateCondition(113652)))
                ' The step rules are the same as in the X sweep, applied to midY, with maxY and
                ' minY as the bounds.
                If MethodResolver.NavigateCondition(midY) > maxY And mergedLength = ConditionFactory.zw(113656) Then
                    midY = ContextScope.NavigateCondition(midY, stepSize)
                ElseIf MethodResolver.NavigateCondition(midY) < minY And mergedLength = ConditionFactory.zw(113664) Then
                    midY = ReferenceContext.NavigateCondition(midY, stepSize)
                ElseIf mergedLength > targetLength Then
                    midY = ContextScope.NavigateCondition(midY, ActionCollection.NavigateCondition(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf mergedLength <> ConditionFactory.zw(113672) Then
                    midY = ReferenceContext.NavigateCondition(midY, ActionCollection.NavigateCondition(CDec(direction), stepSize))
                    lastDirection = ConditionFactory.NavigateCondition(113680) - direction
                Else
                    midY = ReferenceContext.NavigateCondition(midY, ActionCollection.NavigateCondition(CDec(lastDirection), stepSize))
                End If
            End While
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' X sweep used by the main routine. It works like the reshaping X sweep, but it also numbers
    ''' the points, collects the ObjectId of each accepted piece in result, counts pieces in the
    ''' ByRef placed, and applies the mode, limit and remaining-measure stop rules. After an
    ''' accepted piece it restarts on the remaining ring while that ring still measures at least
    ''' targetLength. When the probe search runs out of steps or attempts, it returns what it has
    ''' collected so far.
    ''' </summary>
    Private Function NavigateCondition(ByRef points As List(Of AspectContext), ByVal targetLength As Double, ByVal angle As Decimal,
                                       ByVal byX As Boolean, ByVal mode As Integer, ByRef placed As Integer, ByVal limit As Integer) As List(Of ObjectId)
        Dim first As AssemblyLayout = Nothing, second As AssemblyLayout = Nothing
        Dim anchor As New AspectContext
        Dim turn As Double
        Dim midX As Decimal, midY As Decimal, stepSize As Decimal, dirX As Decimal
        Dim tolerance As Double
        Dim prevIndex As Integer, nextIndex As Integer
        Dim clockwise As Boolean
        Dim attempt As Integer
        Dim ordered As List(Of AspectContext)
        Dim maxPairs As Integer
        Dim maxX As Double, maxY As Double, minX As Double
        Dim cornerIndex As Integer
        Dim minY As Double
        Dim edgeA2 As AspectContext, edgeA1 As AspectContext, edgeB2 As AspectContext, edgeB1 As AspectContext
        Dim result As List(Of ObjectId) = MenuItemOptions.NavigateCondition()
        dirX = StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(angle))
        Dim direction As Integer, lastDirection As Integer
        Dim dirY As Decimal = StubSettings.NavigateCondition(MethodResolver.NavigateCondition(angle))
        tolerance = ConditionFactory.zw(113684)
        maxPairs = ConditionFactory.NavigateCondition(113696)
        Do
            cornerIndex = ConditionFactory.NavigateCondition(113700)
            minY = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(113704)).messageEnabled
            maxY = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(113708)).messageEnabled
            minX = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(113712)).pathHeader
            maxX = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(113716)).pathHeader
            Dim cornerY As Double = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(113720)).messageEnabled
            For i As Integer = ConditionFactory.NavigateCondition(113724) To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113728) Step ConditionFactory.NavigateCondition(113732)
                If byX Then
                    If QueueCollection.NavigateCondition(points, i).pathHeader < minX Or
                        (QueueCollection.NavigateCondition(points, i).pathHeader = minX And QueueCollection.NavigateCondition(points, i).messageEnabled < cornerY) Then
                        minX = QueueCollection.NavigateCondition(points, i).pathHeader
                        cornerY = QueueCollection.NavigateCondition(points, i).messageEnabled
                        cornerIndex = i
                    End If
                    If QueueCollection.NavigateCondition(points, i).pathHeader > maxX Then
                        maxX = QueueCollection.NavigateCondition(points, i).pathHeader
                    End If
                Else
                    If QueueCollection.NavigateCondition(points, i).pathHeader > maxX Or
                        (QueueCollection.NavigateCondition(points, i).pathHeader = maxX And QueueCollection.NavigateCondition(points, i).messageEnabled < cornerY) Then
                        maxX = QueueCollection.NavigateCondition(points, i).pathHeader
                        cornerY = QueueCollection.NavigateCondition(points, i).messageEnabled
                        cornerIndex = i
                    End If
                    If QueueCollection.NavigateCondition(points, i).pathHeader < minX Then
                        minX = QueueCollection.NavigateCondition(points, i).pathHeader
                    End If
                End If
                If QueueCollection.NavigateCondition(points, i).messageEnabled > maxY Then
                    maxY = QueueCollection.NavigateCondition(points, i).messageEnabled
                End If
                If QueueCollection.NavigateCondition(points, i).messageEnabled < minY Then
                    minY = QueueCollection.NavigateCondition(points, i).messageEnabled
                End If
            Next
            ordered = ClientList.NavigateCondition()
            If cornerIndex = ConditionFactory.NavigateCondition(113736) Then
                prevIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113740)
            Else
                prevIndex = cornerIndex - ConditionFactory.NavigateCondition(113744)
            End If
            If cornerIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113748) Then
                nextIndex = ConditionFactory.NavigateCondition(113752)
            Else
                nextIndex = cornerIndex + ConditionFactory.NavigateCondition(113756)
            End If
            turn = ToolboxEditor.NavigateCondition(QueueCollection.NavigateCondition(points, prevIndex).pathHeader, QueueCollection.NavigateCondition(points, prevIndex).messageEnabled,
                                                   QueueCollection.NavigateCondition(points, cornerIndex).pathHeader, QueueCollection.NavigateCondition(points, cornerIndex).messageEnabled,
                                                   QueueCollection.NavigateCondition(points, nextIndex).pathHeader, QueueCollection.NavigateCondition(points, nextIndex).messageEnabled)
            clockwise = turn < ConditionFactory.zw(113760)
            If Not byX Then
                clockwise = turn > ConditionFactory.zw(113768)
            End If
            If clockwise Then
                For i As Integer = cornerIndex To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113776) Step ConditionFactory.NavigateCondition(113780)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
                For i As Integer = ConditionFactory.NavigateCondition(113784) To cornerIndex - ConditionFactory.NavigateCondition(113788) Step ConditionFactory.NavigateCondition(113792)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
            Else
                For i As Integer = cornerIndex To ConditionFactory.NavigateCondition(113800) Step ConditionFactory.NavigateCondition(113796)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
                For i As Integer = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(113804) To cornerIndex + ConditionFactory.NavigateCondition(113808) Step ConditionFactory.NavigateCondition(113812)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
            End If
            ' Each entry of ordered gets g set to its position, and points is rebuilt from ordered
            ' afterwards, so g starts out equal to the position in points. Once entries are
            ' removed, positions and g can differ, which is why accepted pieces are matched back
            ' to points by g and not by index.
            For i As Integer = ConditionFactory.NavigateCondition(113816) To Assistant.NavigateCondition(ordered) - ConditionFactory.NavigateCondition(113820) Step ConditionFactory.NavigateCondition(113824)
                Dim numbered As AspectContext = QueueCollection.NavigateCondition(ordered, i)
                numbered.g = i
                FileService.NavigateCondition(ordered, i, numbered)
            Next
            points = PluginTable.NavigateCondition(ordered)
            direction = ConditionFactory.NavigateCondition(113828)
            midX = (maxX - minX) / ConditionFactory.zw(113832) + minX
            midY = (maxY - minY) / ConditionFactory.zw(113840) + minY
            stepSize = maxX - minX
            Dim area As Double = AssemblySet.ee.aah(ordered)
            If Not byX Then
                direction = ConditionFactory.NavigateCondition(113848)
            End If
            attempt = ConditionFactory.NavigateCondition(113852)
            edgeA1 = New AspectContext
            edgeA1.pathHeader = ConditionFactory.zw(113856)
            edgeA1.messageEnabled = minY
            edgeA2 = New AspectContext
            edgeA2.pathHeader = minX
            edgeA2.messageEnabled = minY
            edgeB1 = New AspectContext
            edgeB1.pathHeader = minX
            edgeB1.messageEnabled = ConditionFactory.zw(113864)
            edgeB2 = New AspectContext
            edgeB2.pathHeader = minX
            edgeB2.messageEnabled = minY
            lastDirection = ConditionFactory.NavigateCondition(113872)
            While True
                ' An entry of ordered is added back only when the X or Y comparison between two
                ' entries of ordered at ConditionFactory positions matches a ConditionFactory
                ' flag. The check runs on every try because ordered can be replaced by merged
                ' further down.
                If (QueueCollection.NavigateCondition(ordered, Assistant.NavigateCondition(ordered) - ConditionFactory.NavigateCondition(113876)).pathHeader = QueueCollection.NavigateCondition(ordered, ConditionFactory.NavigateCondition(113880)).pathHeader) = CBool(ConditionFactory.NavigateCondition(113884)) Or
                    (QueueCollection.NavigateCondition(ordered, Assistant.NavigateCondition(ordered) - ConditionFactory.NavigateCondition(113888)).messageEnabled = QueueCollection.NavigateCondition(ordered, ConditionFactory.NavigateCondition(113892)).messageEnabled) = CBool(ConditionFactory.NavigateCondition(113896)) Then
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(ordered, ConditionFactory.NavigateCondition(113900)))
                End If
                attempt += ConditionFactory.NavigateCondition(113904)
                Dim probe As New AspectContext
                probe.pathHeader = MethodResolver.NavigateCondition(ReferenceContext.NavigateCondition(midX, Decimal.One))
                probe.messageEnabled = MethodResolver.NavigateCondition(ReferenceContext.NavigateCondition(midY, Decimal.One))
                Dim probeEnd As New AspectContext
                probeEnd.pathHeader = probe.pathHeader + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(CDec(ConditionFactory.NavigateCondition(113916)), dirX))
                probeEnd.messageEnabled = probe.messageEnabled + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(CDec(ConditionFactory.NavigateCondition(113920)), dirY))
                Dim pairs As List(Of AssemblyLayout) = LineSerializer.NavigateCondition()
                If StreamAttribute.HideTreeNode(probe, probeEnd, edgeA1, edgeA2, anchor) Then
                ElseIf StreamAttribute.HideTreeNode(probe, probeEnd, edgeB1, edgeB2, anchor) Then
                End If
                Dim upper As List(Of AspectContext) = ClientList.NavigateCondition()
                For i As Integer = ConditionFactory.NavigateCondition(113924) To Assistant.NavigateCondition(ordered) - ConditionFactory.NavigateCondition(113928) Step ConditionFactory.NavigateCondition(113956)
                    Dim cross As New AspectContext
                    Dim segStart As AspectContext = QueueCollection.NavigateCondition(ordered, i - ConditionFactory.NavigateCondition(113932))
                    Dim segEnd As AspectContext = QueueCollection.NavigateCondition(ordered, i)
                    If StreamAttribute.SearchServer(segStart, segEnd, probe, probeEnd, cross) Then
                        If FileSettings.NavigateCondition(probe.pathHeader - cross.pathHeader) > tolerance Or FileSettings.NavigateCondition(probe.messageEnabled - cross.messageEnabled) > tolerance Then
                            Dim item As New AssemblyLayout
                            ' Crossing points get g from ConditionFactory. The acceptance loop
                            ' below treats points with that g as crossings and puts them in
                            ' skipped instead of looking them up in points.
                            cross.g = ConditionFactory.NavigateCondition(113936)
                            item.pathHeader = cross
                            item.jg = i
                            item.jf = OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(anchor.pathHeader - cross.pathHeader, ConditionFactory.zw(113940)) + AspectProvider.NavigateCondition(anchor.messageEnabled - cross.messageEnabled, ConditionFactory.zw(113948)))
                            NetworkHelper.NavigateCondition(pairs, item)
                        End If
                    End If
                Next
                ' This comparer orders crossings by jf, smallest first.
                QueueResolver.NavigateCondition(pairs, Function(p As AssemblyLayout, q As AssemblyLayout) p.jf.CompareTo(q.jf))
                Dim lower As List(Of AspectContext) = ClientList.NavigateCondition()
                Dim merged As List(Of AspectContext) = ClientList.NavigateCondition()
                If ClientDesigner.NavigateCondition(pairs) > ConditionFactory.NavigateCondition(113960) Then
                    Dim pairCount As Integer = ClientDesigner.NavigateCondition(pairs) \ ConditionFactory.NavigateCondition(113964)
                    If maxPairs < pairCount Then
                        maxPairs = pairCount
                    End If
                    For pairIndex As Integer = ConditionFactory.NavigateCondition(113972) To pairCount - ConditionFactory.NavigateCondition(113976) Step ConditionFactory.NavigateCondition(114004)
                        Dim partA As List(Of AspectContext) = ClientList.NavigateCondition()
                        Dim partB As List(Of AspectContext) = ClientList.NavigateCondition()
                        Dim joined As List(Of AspectContext) = ClientList.NavigateCondition()
                        first = ControlTable.NavigateCondition(pairs, ConditionFactory.NavigateCondition(113980) * pairIndex)
                        second = ControlTable.NavigateCondition(pairs, ConditionFactory.NavigateCondition(113984) * pairIndex + ConditionFactory.NavigateCondition(113988))
                        If first.jg > second.jg Then
                            PcitureLayout.NavigateCondition(partA, PcitureResolver.NavigateCondition(ordered, second.jg, first.jg - second.jg))
                            FunctionStream.NavigateCondition(partA, first.pathHeader)
                            FunctionStream.NavigateCondition(partB, second.pathHeader)
                        Else
                            PcitureLayout.NavigateCondition(partA, PcitureResolver.NavigateCondition(ordered, ConditionFactory.NavigateCondition(113992), first.jg))
                            FunctionStream.NavigateCondition(partA, first.pathHeader)
                            FunctionStream.NavigateCondition(partB, second.pathHeader)
                            PcitureLayout.NavigateCondition(partB, PcitureResolver.NavigateCondition(ordered, second.jg, Assistant.NavigateCondition(ordered) - second.jg))
                        End If
                        PcitureLayout.NavigateCondition(joined, partA)
                        PcitureLayout.NavigateCondition(joined, partB)
                        Dim pieceLength As Double = FileSettings.NavigateCondition(StreamAttribute.SearchServer(joined))
                        If (Not (pieceLength >= targetLength)) = CBool(ConditionFactory.NavigateCondition(113996)) Or pairIndex = pairCount - ConditionFactory.NavigateCondition(114000) Then
                            lower = partB
                            upper = partA
                            Exit For
                        End If
                    Next
                End If
                PcitureLayout.NavigateCondition(merged, upper)
                PcitureLayout.NavigateCondition(merged, lower)
                Dim mergedLength As Double = FileSettings.NavigateCondition(StreamAttribute.SearchServer(merged))
                If FileSettings.NavigateCondition(mergedLength - targetLength) < ConditionFactory.zw(114008) Then
                    ' Accepted piece: its ObjectId goes into result, and each non-crossing entry
                    ' of merged is removed from points by matching g. startG takes the g of the
                    ' first such entry, endG is set when the startG, endG and g conditions hold,
                    ' and the two then become second.jg and first.jg. Those values decide where
                    ' the lower and upper crossing points are inserted into points.
                    TemplateFactory.NavigateCondition(result, PageLayout.SearchServer(merged, "", ConditionFactory.NavigateCondition(114016), CBool(ConditionFactory.NavigateCondition(114020))))
                    Dim skipped As List(Of AspectContext) = ClientList.NavigateCondition()
                    ' startG and endG start from ConditionFactory values that the tests below
                    ' compare against, so the first non-crossing entry is the one that fixes
                    ' startG.
                    Dim startG As Integer = ConditionFactory.NavigateCondition(114024)
                    Dim endG As Integer = ConditionFactory.NavigateCondition(114028)
                    For i As Integer = ConditionFactory.NavigateCondition(114032) To Assistant.NavigateCondition(merged) - ConditionFactory.NavigateCondition(114036) Step ConditionFactory.NavigateCondition(114076)
                        Dim pt As AspectContext = QueueCollection.NavigateCondition(merged, i)
                        If pt.g = ConditionFactory.NavigateCondition(114040) Then
                            FunctionStream.NavigateCondition(skipped, pt)
                        Else
                            If (startG = ConditionFactory.NavigateCondition(114044)) = CBool(ConditionFactory.NavigateCondition(114048)) And endG = ConditionFactory.NavigateCondition(114052) And (pt.g = startG) = CBool(ConditionFactory.NavigateCondition(114056)) Then
                                endG = pt.g
                            End If
                            If startG = ConditionFactory.NavigateCondition(114060) Then
                                startG = pt.g
                            End If
                            ' For each merged entry, only the first point with the same g is
                            ' removed, and Exit For stops the scan right after that removal.
                            For j As Integer = ConditionFactory.NavigateCondition(114064) To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(114068) Step ConditionFactory.NavigateCondition(114072)
                                If QueueCollection.NavigateCondition(merged, i).g = QueueCollection.NavigateCondition(points, j).g Then
                                    PageSettings.NavigateCondition(points, j)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    first.jg = endG
                    second.jg = startG
                    If first.jg > second.jg Or endG = ConditionFactory.NavigateCondition(114080) Then
                        PackageConverter.NavigateCondition(points, second.jg, QueueCollection.NavigateCondition(lower, ConditionFactory.NavigateCondition(114084)))
                        PackageConverter.NavigateCondition(points, second.jg + ConditionFactory.NavigateCondition(114088), QueueCollection.NavigateCondition(upper, Assistant.NavigateCondition(upper) - ConditionFactory.NavigateCondition(114092)))
                    Else
                        PackageConverter.NavigateCondition(points, ConditionFactory.NavigateCondition(114096), QueueCollection.NavigateCondition(upper, Assistant.NavigateCondition(upper) - ConditionFactory.NavigateCondition(114100)))
                        FunctionStream.NavigateCondition(points, QueueCollection.NavigateCondition(lower, ConditionFactory.NavigateCondition(114104)))
                    End If
                    ' placed counts accepted pieces across all sweeps because it is ByRef. The run
                    ' ends early when limit equals a ConditionFactory value and placed is under
                    ' it. It also ends when mode matches a set value and points measures below
                    ' targetLength × a ConditionFactory factor, or when points measures below
                    ' targetLength. With at least targetLength left, Continue Do starts a fresh
                    ' corner search.
                    placed += ConditionFactory.NavigateCondition(114108)
                    If (limit = ConditionFactory.NavigateCondition(114112)) = CBool(ConditionFactory.NavigateCondition(114116)) And (placed < limit) = CBool(ConditionFactory.NavigateCondition(114120)) Then
                        Exit While
                    End If
                    mergedLength = FileSettings.NavigateCondition(StreamAttribute.SearchServer(points))
                    If mode = ConditionFactory.NavigateCondition(114124) And mergedLength < targetLength * ConditionFactory.zw(114128) Then
                        Exit While
                    End If
                    If Not (mergedLength < targetLength) Then
                        Continue Do
                    End If
                    Exit While
                End If
                ' Giving up returns result directly, bypassing Exit Do, and the ObjectIds
                ' collected so far are kept.
                If AspectSerializer.NavigateCondition(stepSize, Decimal.Zero) = ConditionFactory.NavigateCondition(114136) Or attempt > ConditionFactory.NavigateCondition(114140) Then
                    Return result
                End If
                stepSize = FormEventArgs.NavigateCondition(stepSize, CDec(ConditionFactory.NavigateCondition(114144)))
                If MethodResolver.NavigateCondition(midX) > maxX And mergedLength = ConditionFactory.zw(114148) Then
                    midX = ContextScope.NavigateCondition(midX, stepSize)
                ElseIf MethodResolver.NavigateCondition(midX) < minX And mergedLength = ConditionFactory.zw(114156) Then
                    midX = ReferenceContext.NavigateCondition(midX, stepSize)
                ElseIf mergedLength > targetLength Then
                    ordered = PluginTable.NavigateCondition(merged)
                    midX = ContextScope.NavigateCondition(midX, ActionCollection.NavigateCondition(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf mergedLength <> ConditionFactory.zw(114164) Then
                    midX = ReferenceContext.NavigateCondition(midX, ActionCollection.NavigateCondition(CDec(direction), stepSize))
                    lastDirection = ConditionFactory.NavigateCondition(114172) - direction
                Else
                    midX = ReferenceContext.NavigateCondition(midX, ActionCollection.NavigateCondition(CDec(lastDirection), stepSize))
                End If
            End While
            Exit Do
        Loop
        Return result
    End Function

    ''' <summary>
    ''' Y counterpart of the collecting X sweep: the corner comes from messageEnabled, stepSize
    ''' starts as the box height, and midY is the coordinate that moves. Numbering, matching by g,
    ''' counting placed and the stop rules are the same. When merged is too long, ordered is
    ''' narrowed to merged here as well.
    ''' </summary>
    Private Function SearchServer(ByRef points As List(Of AspectContext), ByVal targetLength As Double, ByVal angle As Decimal,
                                  ByVal byY As Boolean, ByVal mode As Integer, ByRef placed As Integer, ByVal limit As Integer) As List(Of ObjectId)
        Dim first As AssemblyLayout = Nothing, second As AssemblyLayout = Nothing
        Dim anchor As New AspectContext
        Dim turn As Double
        Dim midX As Decimal, midY As Decimal, stepSize As Decimal, dirX As Decimal
        Dim tolerance As Double
        Dim prevIndex As Integer, nextIndex As Integer
        Dim clockwise As Boolean
        Dim attempt As Integer
        Dim ordered As List(Of AspectContext)
        Dim maxPairs As Integer
        Dim maxX As Double, maxY As Double, minX As Double
        Dim cornerIndex As Integer
        Dim minY As Double
        Dim edgeA2 As AspectContext, edgeA1 As AspectContext, edgeB2 As AspectContext, edgeB1 As AspectContext
        Dim result As List(Of ObjectId) = MenuItemOptions.NavigateCondition()
        dirX = StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(angle))
        Dim direction As Integer, lastDirection As Integer
        Dim dirY As Decimal = StubSettings.NavigateCondition(MethodResolver.NavigateCondition(angle))
        tolerance = ConditionFactory.zw(114176)
        maxPairs = ConditionFactory.NavigateCondition(114188)
        Do
            cornerIndex = ConditionFactory.NavigateCondition(114196)
            minY = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(114200)).messageEnabled
            maxY = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(114204)).messageEnabled
            minX = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(114208)).pathHeader
            maxX = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(114212)).pathHeader
            Dim cornerX As Double = QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(114216)).pathHeader
            For i As Integer = ConditionFactory.NavigateCondition(114220) To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(114224) Step ConditionFactory.NavigateCondition(114228)
                If byY Then
                    If QueueCollection.NavigateCondition(points, i).messageEnabled < minY Or
                        (QueueCollection.NavigateCondition(points, i).messageEnabled = minY And QueueCollection.NavigateCondition(points, i).pathHeader < cornerX) Then
                        minY = QueueCollection.NavigateCondition(points, i).messageEnabled
                        cornerX = QueueCollection.NavigateCondition(points, i).pathHeader
                        cornerIndex = i
                    End If
                    If QueueCollection.NavigateCondition(points, i).messageEnabled > maxY Then
                        maxY = QueueCollection.NavigateCondition(points, i).messageEnabled
                    End If
                Else
                    If QueueCollection.NavigateCondition(points, i).messageEnabled > maxY Or
                        (QueueCollection.NavigateCondition(points, i).messageEnabled = maxY And QueueCollection.NavigateCondition(points, i).pathHeader < cornerX) Then
                        maxY = QueueCollection.NavigateCondition(points, i).messageEnabled
                        cornerX = QueueCollection.NavigateCondition(points, i).pathHeader
                        cornerIndex = i
                    End If
                    If QueueCollection.NavigateCondition(points, i).messageEnabled < minY Then
                        minY = QueueCollection.NavigateCondition(points, i).messageEnabled
                    End If
                End If
                If QueueCollection.NavigateCondition(points, i).pathHeader > maxX Then
                    maxX = QueueCollection.NavigateCondition(points, i).pathHeader
                End If
                If QueueCollection.NavigateCondition(points, i).pathHeader < minX Then
                    minX = QueueCollection.NavigateCondition(points, i).pathHeader
                End If
            Next
            ordered = ClientList.NavigateCondition()
            If cornerIndex = ConditionFactory.NavigateCondition(114232) Then
                prevIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(114236)
            Else
                prevIndex = cornerIndex - ConditionFactory.NavigateCondition(114240)
            End If
            If cornerIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(114244) Then
                nextIndex = ConditionFactory.NavigateCondition(114248)
            Else
                nextIndex = cornerIndex + ConditionFactory.NavigateCondition(114252)
            End If
            turn = ToolboxEditor.NavigateCondition(QueueCollection.NavigateCondition(points, prevIndex).pathHeader, QueueCollection.NavigateCondition(points, prevIndex).messageEnabled,
                                                   QueueCollection.NavigateCondition(points, cornerIndex).pathHeader, QueueCollection.NavigateCondition(points, cornerIndex).messageEnabled,
                                                   QueueCollection.NavigateCondition(points, nextIndex).pathHeader, QueueCollection.NavigateCondition(points, nextIndex).messageEnabled)
            ' As in the other Y sweep, the forward walk from the corner is taken when clockwise is
            ' False.
            clockwise = (turn > ConditionFactory.zw(114256)) = CBool(ConditionFactory.NavigateCondition(114264))
            If Not byY Then
                clockwise = turn > ConditionFactory.zw(114268)
            End If
            If Not clockwise Then
                For i As Integer = cornerIndex To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(114276) Step ConditionFactory.NavigateCondition(114280)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
                For i As Integer = ConditionFactory.NavigateCondition(114284) To cornerIndex - ConditionFactory.NavigateCondition(114288) Step ConditionFactory.NavigateCondition(114292)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
            Else
                For i As Integer = cornerIndex To ConditionFactory.NavigateCondition(114300) Step ConditionFactory.NavigateCondition(114296)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
                For i As Integer = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(114304) To cornerIndex + ConditionFactory.NavigateCondition(114308) Step ConditionFactory.NavigateCondition(114312)
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(points, i))
                Next
            End If
            ' Positions are numbered into g here too, so that the acceptance step can match the
            ' entries of merged back to points after earlier removals.
            For i As Integer = ConditionFactory.NavigateCondition(114316) To Assistant.NavigateCondition(ordered) - ConditionFactory.NavigateCondition(114320) Step ConditionFactory.NavigateCondition(114324)
                Dim numbered As AspectContext = QueueCollection.NavigateCondition(ordered, i)
                numbered.g = i
                FileService.NavigateCondition(ordered, i, numbered)
            Next
            points = PluginTable.NavigateCondition(ordered)
            direction = ConditionFactory.NavigateCondition(114328)
            midX = (maxX - minX) / ConditionFactory.zw(114332) + minX
            midY = (maxY - minY) / ConditionFactory.zw(114340) + minY
            stepSize = maxY - minY
            Dim area As Double = AssemblySet.ee.aah(ordered)
            If Not byY Then
                direction = ConditionFactory.NavigateCondition(114348)
            End If
            attempt = ConditionFactory.NavigateCondition(114352)
            edgeA1 = New AspectContext
            edgeA1.pathHeader = ConditionFactory.zw(114356)
            edgeA1.messageEnabled = minY
            edgeA2 = New AspectContext
            edgeA2.pathHeader = minX
            edgeA2.messageEnabled = minY
            edgeB1 = New AspectContext
            edgeB1.pathHeader = minX
            edgeB1.messageEnabled = ConditionFactory.zw(114364)
            edgeB2 = New AspectContext
            edgeB2.pathHeader = minX
            edgeB2.messageEnabled = minY
            lastDirection = ConditionFactory.NavigateCondition(114372)
            ' The conditional add-back of an entry of ordered runs before every try, for the same
            ' reason as in the X sweep: ordered can be narrowed to merged between tries.
            While True
                If (QueueCollection.NavigateCondition(ordered, Assistant.NavigateCondition(ordered) - ConditionFactory.NavigateCondition(114376)).pathHeader = QueueCollection.NavigateCondition(ordered, ConditionFactory.NavigateCondition(114380)).pathHeader) = CBool(ConditionFactory.NavigateCondition(114384)) Or
                    (QueueCollection.NavigateCondition(ordered, Assistant.NavigateCondition(ordered) - ConditionFactory.NavigateCondition(114388)).messageEnabled = QueueCollection.NavigateCondition(ordered, ConditionFactory.NavigateCondition(114392)).messageEnabled) = CBool(ConditionFactory.NavigateCondition(114396)) Then
                    FunctionStream.NavigateCondition(ordered, QueueCollection.NavigateCondition(ordered, ConditionFactory.NavigateCondition(114400)))
                End If
                attempt += ConditionFactory.NavigateCondition(114404)
                Dim probe As New AspectContext
                probe.pathHeader = MethodResolver.NavigateCondition(ReferenceContext.NavigateCondition(midX, Decimal.One))
                probe.messageEnabled = MethodResolver.NavigateCondition(ReferenceContext.NavigateCondition(midY, Decimal.One))
                Dim pairs As List(Of AssemblyLayout) = LineSerializer.NavigateCondition()
                Dim probeEnd As New AspectContext
                probeEnd.pathHeader = probe.pathHeader + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(CDec(ConditionFactory.NavigateCondition(114416)), dirX))
                probeEnd.messageEnabled = probe.messageEnabled + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(CDec(ConditionFactory.NavigateCondition(114420)), dirY))
                If StreamAttribute.HideTreeNode(probe, probeEnd, edgeA1, edgeA2, anchor) Then
                ElseIf StreamAttribute.HideTreeNode(probe, probeEnd, edgeB1, edgeB2, anchor) Then
                End If
                Dim upper As List(Of AspectContext) = ClientList.NavigateCondition()
                For i As Integer = ConditionFactory.NavigateCondition(114424) To Assistant.NavigateCondition(ordered) - ConditionFactory.NavigateCondition(114428) Step ConditionFactory.NavigateCondition(114456)
                    Dim cross As New AspectContext
                    Dim segStart As AspectContext = QueueCollection.NavigateCondition(ordered, i - ConditionFactory.NavigateCondition(114432))
                    Dim segEnd As AspectContext = QueueCollection.NavigateCondition(ordered, i)
                    If StreamAttribute.SearchServer(segStart, segEnd, probe, probeEnd, cross) Then
                        If FileSettings.NavigateCondition(probe.pathHeader - cross.pathHeader) > tolerance Or FileSettings.NavigateCondition(probe.messageEnabled - cross.messageEnabled) > tolerance Then
                            Dim item As New AssemblyLayout
                            cross.g = ConditionFactory.NavigateCondition(114436)
                            item.pathHeader = cross
                            item.jg = i
                            item.jf = OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(anchor.pathHeader - cross.pathHeader, ConditionFactory.zw(114440)) + AspectProvider.NavigateCondition(anchor.messageEnabled - cross.messageEnabled, ConditionFactory.zw(114448)))
                            NetworkHelper.NavigateCondition(pairs, item)
                        End If
                    End If
                Next
                Dim lower As List(Of AspectContext) = ClientList.NavigateCondition()
                QueueResolver.NavigateCondition(pairs, Function(p As AssemblyLayout, q As AssemblyLayout) p.jf.CompareTo(q.jf))
                If ClientDesigner.NavigateCondition(pairs) > ConditionFactory.NavigateCondition(114460) Then
                    Dim pairCount As Integer = ClientDesigner.NavigateCondition(pairs) \ ConditionFactory.NavigateCondition(114464)
                    If maxPairs < pairCount Then
                        maxPairs = pairCount
                    End If
                    For pairIndex As Integer = ConditionFactory.NavigateCondition(114472) To pairCount - ConditionFactory.NavigateCondition(114476) Step ConditionFactory.NavigateCondition(114504)
                        Dim partA As List(Of AspectContext) = ClientList.NavigateCondition()
                        Dim partB As List(Of AspectContext) = ClientList.NavigateCondition()
                        Dim joined As List(Of AspectContext) = ClientList.NavigateCondition()
                        first = ControlTable.NavigateCondition(pairs, ConditionFactory.NavigateCondition(114480) * pairIndex)
                        second = ControlTable.NavigateCondition(pairs, ConditionFactory.NavigateCondition(114484) * pairIndex + ConditionFactory.NavigateCondition(114488))
                        If first.jg > second.jg Then
                            PcitureLayout.NavigateCondition(partA, PcitureResolver.NavigateCondition(ordered, second.jg, first.jg - second.jg))
                            FunctionStream.NavigateCondition(partA, first.pathHeader)
                            FunctionStream.NavigateCondition(partB, second.pathHeader)
                        Else
                            PcitureLayout.NavigateCondition(partA, PcitureResolver.NavigateCondition(ordered, ConditionFactory.NavigateCondition(114492), first.jg))
                            FunctionStream.NavigateCondition(partA, first.pathHeader)
                            FunctionStream.NavigateCondition(partB, second.pathHeader)
                            PcitureLayout.NavigateCondition(partB, PcitureResolver.NavigateCondition(ordered, second.jg, Assistant.NavigateCondition(ordered) - second.jg))
                        End If
                        PcitureLayout.NavigateCondition(joined, partA)
                        PcitureLayout.NavigateCondition(joined, partB)
                        Dim pieceLength As Double = FileSettings.NavigateCondition(StreamAttribute.SearchServer(joined))
                        If (Not (pieceLength >= targetLength)) = CBool(ConditionFactory.NavigateCondition(114496)) Or pairIndex = pairCount - ConditionFactory.NavigateCondition(114500) Then
                            lower = partB
                            upper = partA
                            Exit For
                        End If
                    Next
                End If
                Dim merged As List(Of AspectContext) = ClientList.NavigateCondition()
                PcitureLayout.NavigateCondition(merged, upper)
                PcitureLayout.NavigateCondition(merged, lower)
                Dim mergedLength As Double = FileSettings.NavigateCondition(StreamAttribute.SearchServer(merged))
                ' The acceptance path matches the X sweep: it collects the ObjectId, removes the
                ' covered entries by g, inserts the crossing points at startG/endG, and then
                ' applies the placed, mode and remaining-measure checks.
                If FileSettings.NavigateCondition(mergedLength - targetLength) < ConditionFactory.zw(114508) Then
                    TemplateFactory.NavigateCondition(result, PageLayout.SearchServer(merged, "", ConditionFactory.NavigateCondition(114516), CBool(ConditionFactory.NavigateCondition(114520))))
                    Dim skipped As List(Of AspectContext) = ClientList.NavigateCondition()
                    Dim startG As Integer = ConditionFactory.NavigateCondition(114524)
                    Dim endG As Integer = ConditionFactory.NavigateCondition(114528)
                    For i As Integer = ConditionFactory.NavigateCondition(114532) To Assistant.NavigateCondition(merged) - ConditionFactory.NavigateCondition(114536) Step ConditionFactory.NavigateCondition(114576)
                        Dim pt As AspectContext = QueueCollection.NavigateCondition(merged, i)
                        If pt.g = ConditionFactory.NavigateCondition(114540) Then
                            FunctionStream.NavigateCondition(skipped, pt)
                        Else
                            If (startG = ConditionFactory.NavigateCondition(114544)) = CBool(ConditionFactory.NavigateCondition(114548)) And endG = ConditionFactory.NavigateCondition(114552) And (pt.g = startG) = CBool(ConditionFactory.NavigateCondition(114556)) Then
                                endG = pt.g
                            End If
                            If startG = ConditionFactory.NavigateCondition(114560) Then
                                startG = pt.g
                            End If
                            For j As Integer = ConditionFactory.NavigateCondition(114564) To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(114568) Step ConditionFactory.NavigateCondition(114572)
                                If QueueCollection.NavigateCondition(merged, i).g = QueueCollection.NavigateCondition(points, j).g Then
                                    PageSettings.NavigateCondition(points, j)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    first.jg = endG
                    second.jg = startG
                    If first.jg > second.jg Or endG = ConditionFactory.NavigateCondition(114580) Then
                        PackageConverter.NavigateCondition(points, second.jg, QueueCollection.NavigateCondition(lower, ConditionFactory.NavigateCondition(114584)))
                        PackageConverter.NavigateCondition(points, second.jg + ConditionFactory.NavigateCondition(114588), QueueCollection.NavigateCondition(upper, Assistant.NavigateCondition(upper) - ConditionFactory.NavigateCondition(114592)))
                    Else
                        PackageConverter.NavigateCondition(points, ConditionFactory.NavigateCondition(114596), QueueCollection.NavigateCondition(upper, Assistant.NavigateCondition(upper) - ConditionFactory.NavigateCondition(114600)))
                        FunctionStream.NavigateCondition(points, QueueCollection.NavigateCondition(lower, ConditionFactory.NavigateCondition(114604)))
                    End If
                    placed += ConditionFactory.NavigateCondition(114608)
                    If (limit = ConditionFactory.NavigateCondition(114612)) = CBool(ConditionFactory.NavigateCondition(114616)) And (placed < limit) = CBool(ConditionFactory.NavigateCondition(114620)) Then
                        Exit While
                    End If
                    mergedLength = FileSettings.NavigateCondition(StreamAttribute.SearchServer(points))
                    If mode = ConditionFactory.NavigateCondition(114624) And mergedLength < targetLength * ConditionFactory.zw(114628) Then
                        Exit While
                    End If
                    If Not (mergedLength < targetLength) Then
                        Continue Do
                    End If
                    Exit While
                End If
                ' Giving up returns result at once, with every piece accepted during this call
                ' already in it.
                If AspectSerializer.NavigateCondition(stepSize, Decimal.Zero) = ConditionFactory.NavigateCondition(114636) Or attempt > ConditionFactory.NavigateCondition(114640) Then
                    Return result
                End If
                stepSize = FormEventArgs.NavigateCondition(stepSize, CDec(ConditionFactory.NavigateCondition(114644)))
                If MethodResolver.NavigateCondition(midY) > maxY And mergedLength = ConditionFactory.zw(114648) Then
                    midY = ContextScope.NavigateCondition(midY, stepSize)
                ElseIf MethodResolver.NavigateCondition(midY) < minY And mergedLength = ConditionFactory.zw(114656) Then
                    midY = ReferenceContext.NavigateCondition(midY, stepSize)
                ElseIf mergedLength > targetLength Then
                    ' A piece that is too long narrows ordered to merged before midY moves, so the
                    ' next probe only splits that piece.
                    ordered = PluginTable.NavigateCondition(merged)
                    midY = ContextScope.NavigateCondition(midY, ActionCollection.NavigateCondition(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf mergedLength <> ConditionFactory.zw(114664) Then
                    midY = ReferenceContext.NavigateCondition(midY, ActionCollection.NavigateCondition(CDec(direction), stepSize))
                    lastDirection = ConditionFactory.NavigateCondition(114672) - direction
                Else
                    midY = ReferenceContext.NavigateCondition(midY, ActionCollection.NavigateCondition(CDec(lastDirection), stepSize))
                End If
            End While
            Exit Do
        Loop
        Return result
    End Function
#End Region

    ''' <summary>
    ''' Entry used for ranking and splitting. pathHeader holds a crossing point in the sweeps. jg
    ''' holds an index, either a segment end in ordered or, in the main routine, a selected point
    ''' index. jf holds the value that the lists are sorted by.
    ''' </summary>
    Friend Class AssemblyLayout
        Public pathHeader As AspectContext
        Public jf As Double
        Public jg As Integer
    End Class

    ''' <summary>
    ''' Groups two AssemblyLayout entries in its two fields.
    ''' </summary>
    Friend Class DeploymentScope
        Public pathHeader As AssemblyLayout
        Public uriLength As AssemblyLayout
    End Class

End Module
