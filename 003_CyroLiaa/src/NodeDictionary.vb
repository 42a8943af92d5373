' Cuts a closed outline, held as a list of FormSerializer points, into pieces whose length falls
' within a margin of a target, using the options on frmContourParcelUpdate. The command Sub checks
' its preconditions, shows the form and passes it to the ReduceProject function. That function
' reads the options, rotates and trims the point list into a path, then calls SplitAlongX and
' SplitAlongY in a fixed order. Each split moves a scan line, set along the user's angle, across
' the path and cuts off the stretch between two crossings. It hands that stretch to
' MenuInfo.OrderBookmark and shortens the path it receives ByRef, so later passes see only what is
' left. The ObjectIds of the pieces are gathered into one list, and passCount, also ByRef, carries
' the number of cuts across passes so that maxPasses can bound them together.
Imports Autodesk.AutoCAD.DatabaseServices
Imports System.Windows.Forms

Module NodeDictionary

    ''' <summary>
    ''' Runs the command in order: it checks Builder.fe, may ask about and set up a project, calls
    ''' Builder.acm(), checks MenuInfo again, and only then opens the form. Each failed check
    ''' returns before the form is created, so the split never runs on an unmet precondition.
    ''' </summary>
    Friend Sub ReduceProject()
        ' When this check fails, a dialog built from Builder.fe.aan() is shown and the command
        ' ends before any other step.
        If Not Builder.fe.ReduceProject() Then
            Dim pathResult As DialogResult = DeploymentEventArgs.ReduceProject(Builder.fe.aan())
            Return
        End If
        Dim settings As frmContourParcelUpdate
        ' The question below is asked only while MenuInfo.ReduceProject() is false. Its buttons
        ' and icon are SolutionSite values cast to the WinForms MessageBoxButtons and
        ' MessageBoxIcon enums.
        If Not MenuInfo.ReduceProject() Then
            Try
                Dim answer As Integer = CInt(TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(15247), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14960))), VectorDesigner.ReduceProject(13914), CType(SolutionSite.ReduceProject(112112), MessageBoxButtons), CType(SolutionSite.ReduceProject(112116), MessageBoxIcon)))
                ' Only the answer equal to this SolutionSite value leads to the ProjectService
                ' dialog; any other answer ends the command here.
                If answer = SolutionSite.ReduceProject(112120) Then
                    Dim setupResult As DialogResult = DeploymentEventArgs.ReduceProject(New ProjectService())
                Else
                    Return
                End If
            Catch ex As Exception
                WindowManager.ReduceProject(ex)
                TemplateSite.ReduceProject()
            End Try
        End If
        Builder.acm()
        ' Second check after Builder.acm(): whatever happened in the dialog above, the form is not
        ' opened unless MenuInfo.ReduceProject() now passes.
        If Not MenuInfo.ReduceProject() Then
            Return
        End If
        settings = New frmContourParcelUpdate()
        ' The split runs only when the form's dialog result, as an Integer, equals this
        ' SolutionSite value; any other way of closing the form builds nothing.
        If CInt(DeploymentEventArgs.ReduceProject(settings)) = SolutionSite.ReduceProject(112124) Then
            Dim ids As List(Of ObjectId) = ReduceProject(settings)
        End If
    End Sub

    ''' <summary>
    ''' Reads the form's options, builds a path from the site's points and cuts it into pieces near
    ''' the tolerance length, returning the ObjectIds collected from every piece. If the prepared
    ''' path is no longer than the tolerance, result is returned exactly as
    ''' AssemblyDesigner.ReduceProject created it.
    ''' </summary>
    Friend Function ReduceProject(o As frmContourParcelUpdate) As List(Of ObjectId)
        Dim result As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        ' indices comes from the form's orderList and is used throughout as positions into points.
        ' Its count against the site's point count decides whether the path is trimmed at all.
        Dim indices As List(Of Integer) = TemplateQueueDatabaseLayout.ReduceProject(o.orderList)
        Dim source As WindowSite = o.site
        Dim mode As Integer = CommandEventArgs.ReduceProject(o.ComboBox1)
        ' points is built from the site's list through PathCollection.ReduceProject; the path, the
        ' bounding corner and the start and end points below all read from it.
        Dim points As List(Of FormSerializer) = PathCollection.ReduceProject(source.ReduceProject())
        Dim path As List(Of FormSerializer) = SelectionToken.ReduceProject()
        ' maxPasses starts from a SolutionSite value. The TextBox1 value replaces it only when
        ' CheckBox1 is set, the text passes the NodeInfo check and the parsed count exceeds
        ' another SolutionSite value.
        Dim maxPasses As Integer = SolutionSite.ReduceProject(112128)
        If LineEditor.ReduceProject(o.CheckBox1) Then
            If NodeInfo.ReduceProject(CObj(ControlSet.ReduceProject(o.TextBox1))) Then
                Dim passes As Integer = ControlStack.ReduceProject(Builder.DisposeAspect(ControlSet.ReduceProject(o.TextBox1)))
                If passes > SolutionSite.ReduceProject(112132) Then
                    maxPasses = passes
                End If
            End If
        End If
        ' angle is the txtAngle value multiplied and divided by two SolutionSite values. cosAngle
        ' and sinAngle derived from it give the direction for every "ahead" point here and in the
        ' split functions.
        Dim angle As Decimal = CDec(SolutionSite.aaa(112136) * ViewList.ReduceProject(Builder.UnregisterProject(ControlSet.ReduceProject(o.txtAngle))) / SolutionSite.aaa(112144))
        Dim cosAngle As Decimal = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        Dim sinAngle As Decimal = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        ' reversed picks which way the path is walked from its start entry. Two tests on entries
        ' of indices may reset it; when both hold, the later assignment is the one kept.
        Dim reversed As Boolean = SolutionSite.ReduceProject(112152) <> 0
        ' Compares the difference between two entries of indices with a SolutionSite threshold.
        If ComponentSet.ReduceProject(indices, SolutionSite.ReduceProject(112156)) - ComponentSet.ReduceProject(indices, SolutionSite.ReduceProject(112160)) > SolutionSite.ReduceProject(112164) Then
            reversed = SolutionSite.ReduceProject(112168) <> 0
        End If
        ' Second test: one entry of indices is compared with a SolutionSite position and another
        ' with a position counted back from the end of points. VB's And evaluates both comparisons
        ' every time.
        If ComponentSet.ReduceProject(indices, SolutionSite.ReduceProject(112172)) = SolutionSite.ReduceProject(112176) And ComponentSet.ReduceProject(indices, SolutionSite.ReduceProject(112180)) = MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(112184) Then
            reversed = SolutionSite.ReduceProject(112188) <> 0
        End If
        ' When reversed is set, indices goes through ContextLayoutDatabaseLayout.ReduceProject.
        ' The flag is then recomputed from its 0/1 form against a SolutionSite value, so it may be
        ' cleared before the path loops read it.
        If reversed Then
            ContextLayoutDatabaseLayout.ReduceProject(indices)
            reversed = (If(reversed, 1, 0) = SolutionSite.ReduceProject(112192))
        End If

        ' Trimming happens only when indices holds a different number of entries than the site has
        ' points. With a matching count, the path is built from the whole list and no start or end
        ' cut is made.
        If ProjectSerializer.ReduceProject(indices) <> MenuItemTable.ReduceProject(source.ReduceProject()) Then
            ' Both minimums are seeded from one point and the loop lowers them. lockInitialized
            ' and windowCollection are the coordinates the code treats as x and y throughout the
            ' module.
            Dim minY As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(112196)).windowCollection
            Dim minX As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(112200)).lockInitialized
            For i As Integer = SolutionSite.ReduceProject(112204) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(112208) Step SolutionSite.ReduceProject(112212)
                If AssistantEventArgs.ReduceProject(points, i).windowCollection < minY Then
                    minY = AssistantEventArgs.ReduceProject(points, i).windowCollection
                End If
                If AssistantEventArgs.ReduceProject(points, i).lockInitialized < minX Then
                    minX = AssistantEventArgs.ReduceProject(points, i).lockInitialized
                End If
            Next
            ' corner is the minimum x and y, each reduced by a SolutionSite value. Every distance
            ' in the ranking below is measured from this single reference point.
            Dim corner As New FormSerializer
            corner.lockInitialized = minX - SolutionSite.aaa(112216)
            corner.windowCollection = minY - SolutionSite.aaa(112224)
            ' distances pairs each index from indices (in je) with the value
            ' AssemblyType.ReduceProject gives for corner, the point and a point ahead of it along
            ' (cosAngle, sinAngle). This lets the chosen points be ranked along the scan
            ' direction.
            Dim distances As List(Of DialogConverter) = StubDatabaseLayout.ReduceProject()
            For Each index As Integer In indices
                Dim point As FormSerializer = AssistantEventArgs.ReduceProject(points, index)
                Dim ahead As New FormSerializer
                ahead.lockInitialized = point.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(112232)), cosAngle))
                ahead.windowCollection = point.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(112236)), sinAngle))
                Dim distance As Double = AssemblyType.ReduceProject(corner, point, ahead)
                Dim entry As New DialogConverter()
                entry.je = index
                entry.jd = distance
                LineDatabaseLayout.ReduceProject(distances, entry)
            Next
            ' Sorts in ascending order of jd. nearIndex is then read from a fixed position at the
            ' front and farIndex from a position counted back from the end, and both are point
            ' indices taken from je.
            SymbolTypeDatabaseLayout.ReduceProject(distances, New Comparison(Of DialogConverter)(Function(a, b) a.jd.CompareTo(b.jd)))
            Dim nearIndex As Integer = StreamLayoutDatabaseLayout.ReduceProject(distances, SolutionSite.ReduceProject(112240)).je
            Dim farIndex As Integer = StreamLayoutDatabaseLayout.ReduceProject(distances, StubManagerDatabaseLayout.ReduceProject(distances) - SolutionSite.ReduceProject(112244)).je
            ' firstPos and lastPos are positions within indices, not within points;
            ' ActivityDictionaryDatabaseLayout.ReduceProject finds where nearIndex and farIndex
            ' sit in that list.
            Dim firstPos As Integer = ActivityDictionaryDatabaseLayout.ReduceProject(indices, nearIndex)
            Dim lastPos As Integer = ActivityDictionaryDatabaseLayout.ReduceProject(indices, farIndex) + SolutionSite.ReduceProject(112248)
            ' Both branches make two XmlFileLayoutDatabaseLayout.ReduceProject calls on indices
            ' with a start and a count: one from a SolutionSite start up to firstPos, one from
            ' lastPos to the list's current end. The branch only decides whether the near or the
            ' far entry bounds the front. Positions are looked up again after the first call
            ' because that call can change indices.
            If firstPos < lastPos Then
                firstPos = ActivityDictionaryDatabaseLayout.ReduceProject(indices, nearIndex)
                XmlFileLayoutDatabaseLayout.ReduceProject(indices, SolutionSite.ReduceProject(112252), firstPos)
                lastPos = ActivityDictionaryDatabaseLayout.ReduceProject(indices, farIndex) + SolutionSite.ReduceProject(112256)
                XmlFileLayoutDatabaseLayout.ReduceProject(indices, lastPos, ProjectSerializer.ReduceProject(indices) - lastPos)
            Else
                firstPos = ActivityDictionaryDatabaseLayout.ReduceProject(indices, farIndex)
                XmlFileLayoutDatabaseLayout.ReduceProject(indices, SolutionSite.ReduceProject(112260), firstPos)
                lastPos = ActivityDictionaryDatabaseLayout.ReduceProject(indices, nearIndex) + SolutionSite.ReduceProject(112264)
                XmlFileLayoutDatabaseLayout.ReduceProject(indices, lastPos, ProjectSerializer.ReduceProject(indices) - lastPos)
            End If
            ' Each point still named in indices gets its at field set to a SolutionSite value and
            ' is stored back into points with QueueSerializer.ReduceProject. The trim loops below
            ' test at when deciding which segment starts to keep.
            For Each index As Integer In indices
                Dim point As FormSerializer = AssistantEventArgs.ReduceProject(points, index)
                point.at = SolutionSite.ReduceProject(112268)
                QueueSerializer.ReduceProject(points, index, point)
            Next
        End If

        ' tolerance, read from txtXmlArea, is the length each piece aims for. It is passed on as
        ' targetLength to the split functions and tested against the remaining length after each
        ' pass.
        Dim tolerance As Double = ViewList.ReduceProject(Builder.UnregisterProject(ControlSet.ReduceProject(o.txtXmlArea)))
        ' The path starts at the point whose position is an entry of indices and is built in two
        ' loops. Forward: towards the end of points, then continuing from the front. Reversed:
        ' towards the front, then continuing from the end.
        If Not reversed Then
            For i As Integer = ComponentSet.ReduceProject(indices, SolutionSite.ReduceProject(112272)) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(112276) Step SolutionSite.ReduceProject(112280)
                QueueContext.ReduceProject(path, AssistantEventArgs.ReduceProject(points, i))
            Next
            For i As Integer = SolutionSite.ReduceProject(112284) To ComponentSet.ReduceProject(indices, SolutionSite.ReduceProject(112288)) - SolutionSite.ReduceProject(112292) Step SolutionSite.ReduceProject(112296)
                QueueContext.ReduceProject(path, AssistantEventArgs.ReduceProject(points, i))
            Next
        Else
            For i As Integer = ComponentSet.ReduceProject(indices, SolutionSite.ReduceProject(112300)) To SolutionSite.ReduceProject(112308) Step SolutionSite.ReduceProject(112304)
                QueueContext.ReduceProject(path, AssistantEventArgs.ReduceProject(points, i))
            Next
            For i As Integer = MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(112312) To ComponentSet.ReduceProject(indices, SolutionSite.ReduceProject(112316)) + SolutionSite.ReduceProject(112320) Step SolutionSite.ReduceProject(112324)
                QueueContext.ReduceProject(path, AssistantEventArgs.ReduceProject(points, i))
            Next
        End If

        ' With a partial selection, the path is first extended by one of its own points. It is
        ' then trimmed twice: against the line through startPoint along the direction, then
        ' against the line through endPoint.
        If ProjectSerializer.ReduceProject(indices) <> MenuItemTable.ReduceProject(source.ReduceProject()) Then
            QueueContext.ReduceProject(path, AssistantEventArgs.ReduceProject(path, SolutionSite.ReduceProject(112328)))
            ' startPoint comes from an entry near the front of indices and endPoint from one
            ' counted back from its end. Each gets an "ahead" point so that it defines a line
            ' along the scan direction.
            Dim startPoint As FormSerializer = AssistantEventArgs.ReduceProject(points, ComponentSet.ReduceProject(indices, SolutionSite.ReduceProject(112332)))
            Dim endPoint As FormSerializer = AssistantEventArgs.ReduceProject(points, ComponentSet.ReduceProject(indices, ProjectSerializer.ReduceProject(indices) - SolutionSite.ReduceProject(112336)))
            Dim startAhead As New FormSerializer
            startAhead.lockInitialized = startPoint.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(112340)), cosAngle))
            startAhead.windowCollection = startPoint.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(112344)), sinAngle))
            Dim endAhead As New FormSerializer
            endAhead.lockInitialized = endPoint.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(112348)), cosAngle))
            endAhead.windowCollection = endPoint.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(112352)), sinAngle))
            ' minGap rejects crossings that fall on the line's own origin: a crossing counts only
            ' if it differs from startPoint by more than minGap in x or in y.
            Dim minGap As Double = SolutionSite.aaa(112356)
            Dim trimmed As List(Of FormSerializer) = SelectionToken.ReduceProject()
            startPoint.aq = SolutionSite.ReduceProject(112364)
            ' inside controls copying. While it is set, every segment start is kept; otherwise
            ' only starts whose at equals the SolutionSite value are kept. It is recomputed from
            ' its 0/1 form at each accepted crossing.
            Dim inside As Boolean = SolutionSite.ReduceProject(112368) <> 0
            For i As Integer = SolutionSite.ReduceProject(112372) To MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(112376) Step SolutionSite.ReduceProject(112396)
                Dim crossing As New FormSerializer
                Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(path, i - SolutionSite.ReduceProject(112380))
                If inside Or segStart.at = SolutionSite.ReduceProject(112384) Then
                    QueueContext.ReduceProject(trimmed, segStart)
                End If
                Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(path, i)
                ' The five-argument AssemblyType.OrderBookmark tests segment segStart–segEnd
                ' against the line through startPoint and startAhead. When it returns True, the
                ' crossing point is read from crossing.
                If AssemblyType.OrderBookmark(segStart, segEnd, startPoint, startAhead, crossing) Then
                    If EditorSerializer.ReduceProject(startPoint.lockInitialized - crossing.lockInitialized) > minGap Or EditorSerializer.ReduceProject(startPoint.windowCollection - crossing.windowCollection) > minGap Then
                        ' An accepted crossing is marked through aq with a SolutionSite value and
                        ' added to trimmed, so the cut point itself becomes part of the path.
                        crossing.aq = SolutionSite.ReduceProject(112388)
                        inside = (If(inside, 1, 0) = SolutionSite.ReduceProject(112392))
                        QueueContext.ReduceProject(trimmed, crossing)
                    End If
                End If
            Next
            ' If trimming kept exactly as many points as indices holds, the untrimmed path stays.
            ' Otherwise trimmed replaces path and is extended again with one of its own points,
            ' ready for the second trim.
            If MenuItemTable.ReduceProject(trimmed) = ProjectSerializer.ReduceProject(indices) Then
                trimmed = path
            Else
                path = trimmed
                QueueContext.ReduceProject(path, AssistantEventArgs.ReduceProject(path, SolutionSite.ReduceProject(112400)))
            End If
            ' Same trim against the line through endPoint. Its result replaces path with no count
            ' check, so the second trim always applies.
            trimmed = SelectionToken.ReduceProject()
            inside = SolutionSite.ReduceProject(112404) <> 0
            For i As Integer = SolutionSite.ReduceProject(112408) To MenuItemTable.ReduceProject(path) - SolutionSite.ReduceProject(112412) Step SolutionSite.ReduceProject(112432)
                Dim crossing As New FormSerializer
                Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(path, i - SolutionSite.ReduceProject(112416))
                If inside Or segStart.at = SolutionSite.ReduceProject(112420) Then
                    QueueContext.ReduceProject(trimmed, segStart)
                End If
                Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(path, i)
                If AssemblyType.OrderBookmark(segStart, segEnd, endPoint, endAhead, crossing) Then
                    If EditorSerializer.ReduceProject(endPoint.lockInitialized - crossing.lockInitialized) > minGap Or EditorSerializer.ReduceProject(endPoint.windowCollection - crossing.windowCollection) > minGap Then
                        crossing.aq = SolutionSite.ReduceProject(112424)
                        inside = (If(inside, 1, 0) = SolutionSite.ReduceProject(112428))
                        QueueContext.ReduceProject(trimmed, crossing)
                    End If
                End If
            Next
            path = trimmed
        End If

        ' total is recomputed from path after each split, because path is passed ByRef and every
        ' accepted cut leaves only the remaining outline in it.
        Dim total As Decimal = CDec(EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(path)))
        ' In this mode tolerance is replaced so that the length divides into whole parts. The
        ' Long division \ drops any remainder. If both conversions return whole values, total
        ' 1050 and tolerance 100 give parts = 10, and tolerance is then recomputed from total
        ' and parts. A total below tolerance gives parts = 0. A tolerance that converts to 0
        ' is kept as it is.
        If mode = SolutionSite.ReduceProject(112436) AndAlso NodeList.ReduceProject(tolerance) <> 0 Then
            Dim parts As Integer = CInt(Partition.ReduceProject(total) \ CLng(NodeList.ReduceProject(tolerance)))
            If parts <> 0 Then
                tolerance = ConditionDictionaryDatabaseLayout.ReduceProject(TextFileProvider.ReduceProject(total, CDec(parts)))
            End If
        End If
        ' A path whose length does not exceed the tolerance (after the mode adjustment above)
        ' returns result with no split attempted.
        If ConditionDictionaryDatabaseLayout.ReduceProject(total) <= tolerance Then
            Return result
        End If
        ' passCount starts from a SolutionSite value and is passed ByRef. Every cut made by any of
        ' the four calls below adds to this one counter, which the pass-limit tests compare with
        ' maxPasses.
        Dim passCount As Integer = SolutionSite.ReduceProject(112440)
        ' Passes run in a fixed order: SplitAlongX twice, then SplitAlongY twice, each with a
        ' direction flag derived from a SolutionSite value. Before each later pass the remaining
        ' length is recomputed, and the chain stops at the first failing guard.
        ViewService.ReduceProject(result, SplitAlongX(path, tolerance, angle, SolutionSite.ReduceProject(112444) <> 0, mode, passCount, maxPasses))
        total = CDec(EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(path)))
        ' Guard before each later pass: in the mode equal to the SolutionSite value, a remainder
        ' shorter than tolerance times a SolutionSite factor stops the chain. VB's And means both
        ' sides are evaluated.
        If Not (mode = SolutionSite.ReduceProject(112448) And ConditionDictionaryDatabaseLayout.ReduceProject(total) < tolerance * SolutionSite.aaa(112452)) Then
            If ConditionDictionaryDatabaseLayout.ReduceProject(total) > tolerance Then
                ' Pass-limit test: the 0/1 forms of "maxPasses equals a SolutionSite value" and
                ' "passCount is below maxPasses" are each compared with SolutionSite values. The
                ' next pass is skipped when both comparisons hold.
                If Not (If(maxPasses = SolutionSite.ReduceProject(112460), 1, 0) = SolutionSite.ReduceProject(112464) And If(passCount < maxPasses, 1, 0) = SolutionSite.ReduceProject(112468)) Then
                    ViewService.ReduceProject(result, SplitAlongX(path, tolerance, angle, SolutionSite.ReduceProject(112472) <> 0, mode, passCount, maxPasses))
                    total = CDec(EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(path)))
                    If Not (mode = SolutionSite.ReduceProject(112476) And ConditionDictionaryDatabaseLayout.ReduceProject(total) < tolerance * SolutionSite.aaa(112480)) Then
                        If EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(path)) > tolerance Then
                            If Not (If(maxPasses = SolutionSite.ReduceProject(112488), 1, 0) = SolutionSite.ReduceProject(112492) And If(passCount < maxPasses, 1, 0) = SolutionSite.ReduceProject(112496)) Then
                                ViewService.ReduceProject(result, SplitAlongY(path, tolerance, angle, SolutionSite.ReduceProject(112500) <> 0, mode, passCount, maxPasses))
                                total = CDec(EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(path)))
                                If Not (mode = SolutionSite.ReduceProject(112504) And ConditionDictionaryDatabaseLayout.ReduceProject(total) < tolerance * SolutionSite.aaa(112508)) Then
                                    If EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(path)) > tolerance Then
                                        If Not (If(maxPasses = SolutionSite.ReduceProject(112516), 1, 0) = SolutionSite.ReduceProject(112520) And If(passCount < maxPasses, 1, 0) = SolutionSite.ReduceProject(112524)) Then
                                            ViewService.ReduceProject(result, SplitAlongY(path, tolerance, angle, SolutionSite.ReduceProject(112528) <> 0, mode, passCount, maxPasses))
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Whatever remains in path may become one last piece, chosen by the first of four cases
        ' that holds. The cases are: the short remainder in the tested mode with a given
        ' maxPasses; a remainder within a margin of tolerance with a given maxPasses; a remainder
        ' longer than tolerance with the passCount/maxPasses test; or a NetworkDatabaseLayout
        ' value of total above a threshold.
        total = CDec(EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(path)))
        If mode = SolutionSite.ReduceProject(112532) And ConditionDictionaryDatabaseLayout.ReduceProject(total) < tolerance * SolutionSite.aaa(112536) And maxPasses = SolutionSite.ReduceProject(112544) Then
            BuilderTable.ReduceProject(result, MenuInfo.OrderBookmark(path, "", SolutionSite.ReduceProject(112548), SolutionSite.ReduceProject(112552) <> 0))
        ElseIf EditorSerializer.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(total) - tolerance) < SolutionSite.aaa(112556) And maxPasses = SolutionSite.ReduceProject(112564) Then
            BuilderTable.ReduceProject(result, MenuInfo.OrderBookmark(path, "", SolutionSite.ReduceProject(112568), SolutionSite.ReduceProject(112572) <> 0))
        ElseIf ConditionDictionaryDatabaseLayout.ReduceProject(total) > tolerance And If(maxPasses = passCount, 1, 0) = SolutionSite.ReduceProject(112576) Then
            BuilderTable.ReduceProject(result, MenuInfo.OrderBookmark(path, "", SolutionSite.ReduceProject(112580), SolutionSite.ReduceProject(112584) <> 0))
        ElseIf ConditionDictionaryDatabaseLayout.ReduceProject(NetworkDatabaseLayout.ReduceProject(total)) > SolutionSite.aaa(112588) Then
            BuilderTable.ReduceProject(result, MenuInfo.OrderBookmark(path, "", SolutionSite.ReduceProject(112596), SolutionSite.ReduceProject(112600) <> 0))
        End If
        Return result
    End Function

    ''' <summary>
    ''' Builds a piece by joining a stretch of the contour walked one way to a stretch walked the
    ''' other way, meeting at a crossing of the scan line. It keeps whichever of two candidates is
    ''' closer to targetLength, patches contour and passes the piece to MenuInfo.OrderBookmark. It
    ''' then calls itself on the edited contour, stopping only when the contour's length falls below
    ''' targetLength.
    ''' </summary>
    Private Sub LinkPaths(contour As List(Of FormSerializer), targetLength As Double, angle As Decimal)
        Dim cosAngle As Decimal = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        Dim sinAngle As Decimal = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        ' forward and backward are both built from contour. backward gets one of its own points
        ' appended and then goes through ConditionSettings.ReduceProject, so the two lists are
        ' scanned against each other as opposite walks.
        Dim backward As List(Of FormSerializer) = PathCollection.ReduceProject(contour)
        Dim forward As List(Of FormSerializer) = PathCollection.ReduceProject(contour)
        QueueContext.ReduceProject(backward, AssistantEventArgs.ReduceProject(backward, SolutionSite.ReduceProject(112604)))
        ConditionSettings.ReduceProject(backward)
        ' lengthA and lengthB hold the last candidate length found from each side and start from
        ' SolutionSite values. useB records which side won and decides how contour is patched at
        ' the end.
        Dim minGap As Double = SolutionSite.aaa(112608)
        Dim forwardIndex As Integer = SolutionSite.ReduceProject(112616)
        Dim backwardIndex As Integer = SolutionSite.ReduceProject(112620)
        Dim joinedA As List(Of FormSerializer) = SelectionToken.ReduceProject()
        Dim lengthA As Double = SolutionSite.aaa(112624)
        Dim lengthB As Double = SolutionSite.aaa(112632)
        Dim useB As Boolean = SolutionSite.ReduceProject(112644) <> 0

        ' Forward search: from each forward point, a line along the direction is tested against
        ' every backward segment. The candidate is a leading run of backward passed through
        ' ConditionSettings.ReduceProject, then a leading run of forward up to forwardIndex, then
        ' the crossing.
        While forwardIndex < MenuItemTable.ReduceProject(forward) - SolutionSite.ReduceProject(112720)
            Dim origin As FormSerializer = AssistantEventArgs.ReduceProject(forward, forwardIndex)
            Dim ahead As New FormSerializer
            ahead.lockInitialized = origin.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(112648)), cosAngle))
            ahead.windowCollection = origin.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(112652)), sinAngle))
            Dim crossing As New FormSerializer
            For j As Integer = SolutionSite.ReduceProject(112656) To MenuItemTable.ReduceProject(backward) - SolutionSite.ReduceProject(112660) Step SolutionSite.ReduceProject(112712)
                Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(backward, j - SolutionSite.ReduceProject(112664))
                Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(backward, j)
                If AssemblyType.OrderBookmark(segStart, segEnd, origin, ahead, crossing) Then
                    ' The same minGap rule as the trims: a crossing counts only if it is more than
                    ' minGap from the line's origin in x or in y.
                    If EditorSerializer.ReduceProject(origin.lockInitialized - crossing.lockInitialized) > minGap Or EditorSerializer.ReduceProject(origin.windowCollection - crossing.windowCollection) > minGap Then
                        ViewConverter.ReduceProject(joinedA)
                        PackageLoader.ReduceProject(joinedA, GroupLayoutDatabaseLayout.ReduceProject(backward, SolutionSite.ReduceProject(112668), j - SolutionSite.ReduceProject(112672)))
                        ConditionSettings.ReduceProject(joinedA)
                        PackageLoader.ReduceProject(joinedA, GroupLayoutDatabaseLayout.ReduceProject(forward, SolutionSite.ReduceProject(112676), forwardIndex + SolutionSite.ReduceProject(112680)))
                        QueueContext.ReduceProject(joinedA, crossing)
                        Dim length As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(joinedA))
                        ' A candidate longer than targetLength ends the whole forward search, with
                        ' that candidate left in joinedA. A shorter one is recorded unless its
                        ' length equals the SolutionSite value, and the scan moves to the next
                        ' forward point. joinedA therefore ends as the first too-long candidate or
                        ' the last one found.
                        If length > targetLength Then
                            lengthA = length
                            Exit While
                        End If
                        If length <> SolutionSite.aaa(112688) Then
                            lengthA = length
                        End If
                        ' joinedA is rebuilt from the same ranges before Exit For, so it holds
                        ' this forwardIndex's candidate when the outer loop continues.
                        ViewConverter.ReduceProject(joinedA)
                        PackageLoader.ReduceProject(joinedA, GroupLayoutDatabaseLayout.ReduceProject(backward, SolutionSite.ReduceProject(112696), j - SolutionSite.ReduceProject(112700)))
                        ConditionSettings.ReduceProject(joinedA)
                        PackageLoader.ReduceProject(joinedA, GroupLayoutDatabaseLayout.ReduceProject(forward, SolutionSite.ReduceProject(112704), forwardIndex + SolutionSite.ReduceProject(112708)))
                        QueueContext.ReduceProject(joinedA, crossing)
                        Exit For
                    End If
                End If
            Next
            ' forwardIndex advances whether or not any crossing was found. The loop stops at a
            ' position counted back from the end of forward.
            forwardIndex += SolutionSite.ReduceProject(112716)
        End While

        ' Backward search mirrors the loop above: lines are cast from backward points against
        ' forward segments. joinedB is a leading run of forward through
        ' ConditionSettings.ReduceProject, a run of backward up to backwardIndex, then the
        ' crossing.
        Dim joinedB As List(Of FormSerializer) = SelectionToken.ReduceProject()
        While backwardIndex < MenuItemTable.ReduceProject(backward) - SolutionSite.ReduceProject(112796)
            Dim crossing As New FormSerializer
            Dim origin As FormSerializer = AssistantEventArgs.ReduceProject(backward, backwardIndex)
            Dim ahead As New FormSerializer
            ahead.lockInitialized = origin.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(112724)), cosAngle))
            ahead.windowCollection = origin.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(112728)), sinAngle))
            For j As Integer = SolutionSite.ReduceProject(112732) To MenuItemTable.ReduceProject(forward) - SolutionSite.ReduceProject(112736) Step SolutionSite.ReduceProject(112788)
                Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(forward, j - SolutionSite.ReduceProject(112740))
                Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(forward, j)
                If AssemblyType.OrderBookmark(segStart, segEnd, origin, ahead, crossing) Then
                    If EditorSerializer.ReduceProject(origin.lockInitialized - crossing.lockInitialized) > minGap Or EditorSerializer.ReduceProject(origin.windowCollection - crossing.windowCollection) > minGap Then
                        ViewConverter.ReduceProject(joinedB)
                        PackageLoader.ReduceProject(joinedB, GroupLayoutDatabaseLayout.ReduceProject(forward, SolutionSite.ReduceProject(112744), j - SolutionSite.ReduceProject(112748)))
                        ConditionSettings.ReduceProject(joinedB)
                        PackageLoader.ReduceProject(joinedB, GroupLayoutDatabaseLayout.ReduceProject(backward, SolutionSite.ReduceProject(112752), backwardIndex + SolutionSite.ReduceProject(112756)))
                        QueueContext.ReduceProject(joinedB, crossing)
                        Dim length As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(joinedB))
                        If length > targetLength Then
                            lengthB = length
                            Exit While
                        End If
                        If length <> SolutionSite.aaa(112764) Then
                            lengthB = length
                        End If
                        ViewConverter.ReduceProject(joinedB)
                        PackageLoader.ReduceProject(joinedB, GroupLayoutDatabaseLayout.ReduceProject(forward, SolutionSite.ReduceProject(112772), j - SolutionSite.ReduceProject(112776)))
                        ConditionSettings.ReduceProject(joinedB)
                        PackageLoader.ReduceProject(joinedB, GroupLayoutDatabaseLayout.ReduceProject(backward, SolutionSite.ReduceProject(112780), backwardIndex + SolutionSite.ReduceProject(112784)))
                        QueueContext.ReduceProject(joinedB, crossing)
                        Exit For
                    End If
                End If
            Next
            backwardIndex += SolutionSite.ReduceProject(112792)
        End While

        ' Keeps the side closer to targetLength, and a tie stays with A. Example: with
        ' targetLength 100, lengthA 90 and lengthB 104, |100 − 104| = 4 is below |100 − 90| = 10,
        ' so joinedB is taken and useB is set from a SolutionSite value.
        If EditorSerializer.ReduceProject(targetLength - lengthB) < EditorSerializer.ReduceProject(targetLength - lengthA) Then
            joinedA = joinedB
            lengthA = lengthB
            useB = SolutionSite.ReduceProject(112800) <> 0
        End If
        ' direction is the value Builder.fe.aap returns for the chosen candidate. The two tests on
        ' it below decide the order of the saved end points and which ones are written back.
        Dim direction As Double = Builder.fe.aap(joinedA)
        ' ends saves four points of joinedA before anything is edited: one at a fixed position and
        ' three counted back from the end. When direction is below the SolutionSite threshold,
        ' ends goes through ConditionSettings.ReduceProject.
        Dim ends As List(Of FormSerializer) = SelectionToken.ReduceProject()
        QueueContext.ReduceProject(ends, AssistantEventArgs.ReduceProject(joinedA, SolutionSite.ReduceProject(112804)))
        QueueContext.ReduceProject(ends, AssistantEventArgs.ReduceProject(joinedA, MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112808)))
        QueueContext.ReduceProject(ends, AssistantEventArgs.ReduceProject(joinedA, MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112812)))
        QueueContext.ReduceProject(ends, AssistantEventArgs.ReduceProject(joinedA, MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112816)))
        If direction < SolutionSite.aaa(112820) Then
            ConditionSettings.ReduceProject(ends)
        End If
        ' For each point of joinedA, the first contour point within minGap in both x and y is
        ' passed by index to WindowDictionary.ReduceProject. Exit For limits this to one contour
        ' point per joined point.
        For i As Integer = SolutionSite.ReduceProject(112828) To MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112832) Step SolutionSite.ReduceProject(112848)
            Dim joinedPoint As FormSerializer = AssistantEventArgs.ReduceProject(joinedA, i)
            For j As Integer = SolutionSite.ReduceProject(112836) To MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(112840) Step SolutionSite.ReduceProject(112844)
                Dim candidate As FormSerializer = AssistantEventArgs.ReduceProject(contour, j)
                If EditorSerializer.ReduceProject(candidate.lockInitialized - joinedPoint.lockInitialized) < minGap And EditorSerializer.ReduceProject(AssistantEventArgs.ReduceProject(contour, j).windowCollection - joinedPoint.windowCollection) < minGap Then
                    WindowDictionary.ReduceProject(contour, j)
                    Exit For
                End If
            Next
        Next
        ' Two positions counted back from the end of joinedA are overwritten from ends. Which
        ' saved point goes to which position follows the same direction threshold used when ends
        ' was built.
        If direction < SolutionSite.aaa(112852) Then
            QueueSerializer.ReduceProject(joinedA, MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112860), AssistantEventArgs.ReduceProject(ends, SolutionSite.ReduceProject(112864)))
            QueueSerializer.ReduceProject(joinedA, MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112868), AssistantEventArgs.ReduceProject(ends, SolutionSite.ReduceProject(112872)))
        Else
            QueueSerializer.ReduceProject(joinedA, MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112876), AssistantEventArgs.ReduceProject(ends, SolutionSite.ReduceProject(112880)))
            QueueSerializer.ReduceProject(joinedA, MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112884), AssistantEventArgs.ReduceProject(ends, SolutionSite.ReduceProject(112888)))
        End If
        ' contour is patched with points near the end of joinedA: one is placed through
        ' NodeResolverDatabaseLayout.ReduceProject at a SolutionSite position and another is
        ' appended. The two branches differ only in the SolutionSite positions they use.
        If useB Then
            NodeResolverDatabaseLayout.ReduceProject(contour, SolutionSite.ReduceProject(112892), AssistantEventArgs.ReduceProject(joinedA, MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112896)))
            QueueContext.ReduceProject(contour, AssistantEventArgs.ReduceProject(joinedA, MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112900)))
        Else
            NodeResolverDatabaseLayout.ReduceProject(contour, SolutionSite.ReduceProject(112904), AssistantEventArgs.ReduceProject(joinedA, MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112908)))
            QueueContext.ReduceProject(contour, AssistantEventArgs.ReduceProject(joinedA, MenuItemTable.ReduceProject(joinedA) - SolutionSite.ReduceProject(112912)))
        End If
        ' The piece is passed to MenuInfo.OrderBookmark before the length test, so the piece found
        ' in this call is handed over even when no further recursion follows.
        MenuInfo.OrderBookmark(joinedA, "", SolutionSite.ReduceProject(112916), SolutionSite.ReduceProject(112920) <> 0)
        ' Recursion ends only when the remaining contour is shorter than targetLength. Each call
        ' must therefore shorten contour, or the method keeps calling itself.
        If EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(contour)) < targetLength Then
            Return
        End If
        LinkPaths(contour, targetLength, angle)
    End Sub

    ''' <summary>
    ''' Repeatedly cuts from contour a piece whose length is within a margin of targetLength by
    ''' moving a scan line, set along angle, across the outline in x. Each cut replaces the removed
    ''' stretch with its two crossing points. contour is ByRef, so the caller sees every cut. The
    ''' outer While restarts the whole setup after each cut and ends only when the inner search
    ''' gives up.
    ''' </summary>
    Private Sub SweepX(ByRef contour As List(Of FormSerializer), targetLength As Double, angle As Decimal, fromLeft As Boolean)
        Dim hitA As DialogConverter = Nothing
        Dim hitB As DialogConverter = Nothing
        Dim corner As New FormSerializer
        Dim turn As Double
        Dim scanX, scanY, stepSize As Decimal
        Dim cosAngle As Decimal = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        Dim minGap As Double
        Dim prevIndex, nextIndex As Integer
        Dim clockwise As Boolean
        Dim iterations As Integer
        Dim ordered As List(Of FormSerializer)
        Dim maxX, maxY, minX As Double
        Dim startIndex As Integer
        Dim minY As Double
        Dim bottomNear, bottomFar, leftNear, leftFar As FormSerializer
        Dim direction, lastDirection As Integer
        Dim sinAngle As Decimal = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        ' minGap is the distance a crossing must exceed, in x or y, from the scan line's origin to
        ' count as a hit.
        minGap = SolutionSite.aaa(112924)

        ' Each round of the outer loop works on the current contour: it finds the start vertex and
        ' bounding range, reorders the points to begin there, and then searches for a cut.
        While True
            ' All bounds are seeded from one point and widened by the loop. With fromLeft, the
            ' start is the point with the smallest x, ties going to the smaller y. Otherwise it is
            ' the point with the largest x, ties again going to the smaller y.
            startIndex = SolutionSite.ReduceProject(112932)
            minY = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(112936)).windowCollection
            maxY = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(112940)).windowCollection
            minX = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(112944)).lockInitialized
            maxX = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(112948)).lockInitialized
            Dim startY As Double = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(112952)).windowCollection
            For i As Integer = SolutionSite.ReduceProject(112956) To MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(112960) Step SolutionSite.ReduceProject(112964)
                Dim pt As FormSerializer = AssistantEventArgs.ReduceProject(contour, i)
                If fromLeft Then
                    If pt.lockInitialized < minX Or (pt.lockInitialized = minX And pt.windowCollection < startY) Then
                        minX = pt.lockInitialized
                        startY = pt.windowCollection
                        startIndex = i
                    End If
                    If pt.lockInitialized > maxX Then
                        maxX = pt.lockInitialized
                    End If
                Else
                    If pt.lockInitialized > maxX Or (pt.lockInitialized = maxX And pt.windowCollection < startY) Then
                        maxX = pt.lockInitialized
                        startY = pt.windowCollection
                        startIndex = i
                    End If
                    If pt.lockInitialized < minX Then
                        minX = pt.lockInitialized
                    End If
                End If
                If pt.windowCollection > maxY Then
                    maxY = pt.windowCollection
                End If
                If pt.windowCollection < minY Then
                    minY = pt.windowCollection
                End If
            Next
            ordered = SelectionToken.ReduceProject()
            ' prevIndex and nextIndex are the start point's neighbours. When startIndex sits at
            ' one end of contour, the neighbour is taken from the other end, so the outline is
            ' treated as a ring.
            If startIndex = SolutionSite.ReduceProject(112968) Then
                prevIndex = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(112972)
            Else
                prevIndex = startIndex - SolutionSite.ReduceProject(112976)
            End If
            If startIndex = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(112980) Then
                nextIndex = SolutionSite.ReduceProject(112984)
            Else
                nextIndex = startIndex + SolutionSite.ReduceProject(112988)
            End If
            ' turn is computed by NodeInfo.ReduceProject from the previous, start and next points.
            ' It is compared with a SolutionSite value, and the comparison reverses when fromLeft
            ' is False; the result picks which way round contour is copied into ordered.
            turn = NodeInfo.ReduceProject(AssistantEventArgs.ReduceProject(contour, prevIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, prevIndex).windowCollection, AssistantEventArgs.ReduceProject(contour, startIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, startIndex).windowCollection, AssistantEventArgs.ReduceProject(contour, nextIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, nextIndex).windowCollection)
            clockwise = turn < SolutionSite.aaa(112992)
            If Not fromLeft Then
                clockwise = turn > SolutionSite.aaa(113000)
            End If
            ' One branch walks from startIndex towards the end of contour and continues from the
            ' front. The other walks towards the front and continues from the end. Either way
            ' ordered begins at the start vertex.
            If clockwise Then
                For i As Integer = startIndex To MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113008) Step SolutionSite.ReduceProject(113012)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
                For i As Integer = SolutionSite.ReduceProject(113016) To startIndex - SolutionSite.ReduceProject(113020) Step SolutionSite.ReduceProject(113024)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
            Else
                For i As Integer = startIndex To SolutionSite.ReduceProject(113032) Step SolutionSite.ReduceProject(113028)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
                For i As Integer = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113036) To startIndex + SolutionSite.ReduceProject(113040) Step SolutionSite.ReduceProject(113044)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
            End If
            ' contour is rebuilt from ordered before one of ordered's own points is appended, so
            ' only ordered carries the extra point. Segment indices found on ordered still address
            ' the same entries in contour.
            contour = PathCollection.ReduceProject(ordered)
            QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(113048)))
            direction = SolutionSite.ReduceProject(113052)
            ' The scan starts at (scanX, scanY), each computed from its range, a SolutionSite
            ' divisor and the minimum. The first step is the full width maxX − minX.
            scanX = CDec((maxX - minX) / SolutionSite.aaa(113056) + minX)
            scanY = CDec((maxY - minY) / SolutionSite.aaa(113064) + minY)
            stepSize = CDec(maxX - minX)
            Builder.fe.aap(ordered)
            ' direction is the factor applied to stepSize when a piece is too long or too short.
            ' Sweeping from the right gives it a different SolutionSite value.
            If Not fromLeft Then
                direction = SolutionSite.ReduceProject(113072)
            End If
            iterations = SolutionSite.ReduceProject(113076)
            ' Two reference lines through the range's lower-left: bottomFar–bottomNear lies at y =
            ' minY, and leftFar–leftNear at x = minX. Each far end takes one coordinate from a
            ' SolutionSite value.
            bottomFar = New FormSerializer With {.lockInitialized = SolutionSite.aaa(113080), .windowCollection = minY}
            bottomNear = New FormSerializer With {.lockInitialized = minX, .windowCollection = minY}
            leftFar = New FormSerializer With {.lockInitialized = minX, .windowCollection = SolutionSite.aaa(113088)}
            leftNear = New FormSerializer With {.lockInitialized = minX, .windowCollection = minY}
            lastDirection = SolutionSite.ReduceProject(113096)
            ' Each pass casts a line through scanPoint along the direction, finds where it meets
            ' ordered and tries pairs of crossings as a cut. It then either accepts the cut or
            ' moves scanX and tries again.
            Do
                iterations += SolutionSite.ReduceProject(113100)
                ' scanPoint is built from scanX and scanY through PathList.ReduceProject with
                ' Decimal.One. scanAhead lies further along the direction by a SolutionSite
                ' multiple of (cosAngle, sinAngle).
                Dim scanPoint As New FormSerializer With {.lockInitialized = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(scanX, Decimal.One)), .windowCollection = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(scanY, Decimal.One))}
                Dim hits As List(Of DialogConverter) = StubDatabaseLayout.ReduceProject()
                Dim scanAhead As New FormSerializer With {.lockInitialized = scanPoint.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(113112)), cosAngle)), .windowCollection = scanPoint.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(113116)), sinAngle))}
                ' corner is where the scan line meets the bottom reference line, or the left one
                ' when AssemblyType.UnregisterProject reports no meeting with the bottom. Hits are
                ' ranked by their offset from corner.
                If Not AssemblyType.UnregisterProject(scanPoint, scanAhead, bottomFar, bottomNear, corner) Then
                    AssemblyType.UnregisterProject(scanPoint, scanAhead, leftFar, leftNear, corner)
                End If
                Dim headPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
                ' Every segment of ordered is tested against the scan line. An accepted crossing
                ' becomes a hit holding the crossing point, the index i of the segment's end point
                ' in je, and in jd a value built from the x and y offsets to corner through
                ' ActionStack and NodeInvoker.
                For i As Integer = SolutionSite.ReduceProject(113120) To MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(113124) Step SolutionSite.ReduceProject(113152)
                    Dim crossing As New FormSerializer
                    Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i - SolutionSite.ReduceProject(113128))
                    Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i)
                    If AssemblyType.OrderBookmark(segStart, segEnd, scanPoint, scanAhead, crossing) Then
                        If EditorSerializer.ReduceProject(scanPoint.lockInitialized - crossing.lockInitialized) > minGap Or EditorSerializer.ReduceProject(scanPoint.windowCollection - crossing.windowCollection) > minGap Then
                            Dim hit As New DialogConverter()
                            ' Crossing points created here carry aq set to a SolutionSite value.
                            crossing.aq = SolutionSite.ReduceProject(113132)
                            hit.lockInitialized = crossing
                            hit.je = i
                            hit.jd = NodeInvoker.ReduceProject(ActionStack.ReduceProject(corner.lockInitialized - crossing.lockInitialized, SolutionSite.aaa(113136)) + ActionStack.ReduceProject(corner.windowCollection - crossing.windowCollection, SolutionSite.aaa(113144)))
                            LineDatabaseLayout.ReduceProject(hits, hit)
                        End If
                    End If
                Next
                Dim tailPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
                ' Sorting by jd puts hits closest to corner first, and pairs are formed in that
                ' order.
                SymbolTypeDatabaseLayout.ReduceProject(hits, New Comparison(Of DialogConverter)(Function(a, b) a.jd.CompareTo(b.jd)))
                ' Pairs are tried only when there are more hits than a SolutionSite threshold.
                ' pairCount is the hit count integer-divided by a SolutionSite value, so any
                ' remainder of that division is left unpaired.
                If StubManagerDatabaseLayout.ReduceProject(hits) > SolutionSite.ReduceProject(113156) Then
                    Dim pairCount As Integer = StubManagerDatabaseLayout.ReduceProject(hits) \ SolutionSite.ReduceProject(113160)
                    For k As Integer = SolutionSite.ReduceProject(113168) To pairCount - SolutionSite.ReduceProject(113172) Step SolutionSite.ReduceProject(113200)
                        Dim pieceA As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        Dim pieceB As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        Dim candidate As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        ' hitA and hitB are the two entries for pair k, at positions computed from
                        ' k with SolutionSite multipliers and an offset.
                        hitA = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(113176) * k)
                        hitB = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(113180) * k + SolutionSite.ReduceProject(113184))
                        ' When hitA's segment index is the larger, pieceA is the run of ordered
                        ' starting at hitB.je with hitA.je − hitB.je entries, closed by hitA's
                        ' crossing, and pieceB is only hitB's crossing. Otherwise the piece wraps
                        ' past the list's end: pieceA takes hitA.je entries from a SolutionSite
                        ' start plus hitA's crossing, and pieceB is hitB's crossing followed by
                        ' ordered from hitB.je to its end.
                        If hitA.je > hitB.je Then
                            PackageLoader.ReduceProject(pieceA, GroupLayoutDatabaseLayout.ReduceProject(ordered, hitB.je, hitA.je - hitB.je))
                            QueueContext.ReduceProject(pieceA, hitA.lockInitialized)
                            QueueContext.ReduceProject(pieceB, hitB.lockInitialized)
                        Else
                            PackageLoader.ReduceProject(pieceA, GroupLayoutDatabaseLayout.ReduceProject(ordered, SolutionSite.ReduceProject(113188), hitA.je))
                            QueueContext.ReduceProject(pieceA, hitA.lockInitialized)
                            QueueContext.ReduceProject(pieceB, hitB.lockInitialized)
                            PackageLoader.ReduceProject(pieceB, GroupLayoutDatabaseLayout.ReduceProject(ordered, hitB.je, MenuItemTable.ReduceProject(ordered) - hitB.je))
                        End If
                        PackageLoader.ReduceProject(candidate, pieceA)
                        PackageLoader.ReduceProject(candidate, pieceB)
                        Dim candidateLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(candidate))
                        ' The pair search stops at the first k where the 0/1 form of "shorter than
                        ' targetLength" equals the SolutionSite value, or at the last pair. That
                        ' pair's pieces become headPart and tailPart. If no pair is tried, both
                        ' stay empty.
                        If If(Not (candidateLength >= targetLength), 1, 0) = SolutionSite.ReduceProject(113192) Or k = pairCount - SolutionSite.ReduceProject(113196) Then
                            tailPart = pieceB
                            headPart = pieceA
                            Exit For
                        End If
                    Next
                End If
                ' joined is headPart followed by tailPart. Its length against targetLength decides
                ' between cutting now and moving the scan line.
                Dim joined As List(Of FormSerializer) = SelectionToken.ReduceProject()
                PackageLoader.ReduceProject(joined, headPart)
                PackageLoader.ReduceProject(joined, tailPart)
                Dim joinedLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(joined))
                ' A piece within the SolutionSite margin of targetLength is accepted and passed to
                ' MenuInfo.OrderBookmark. contour is then edited so the piece's stretch is
                ' replaced by its two crossing points, and Continue While restarts the setup on
                ' the shortened contour.
                If EditorSerializer.ReduceProject(joinedLength - targetLength) < SolutionSite.aaa(113204) Then
                    MenuInfo.OrderBookmark(joined, "", SolutionSite.ReduceProject(113212), SolutionSite.ReduceProject(113216) <> 0)
                    ' Non-wrapping cut: the range starting at hitB.je with hitA.je − hitB.je
                    ' entries goes to RegistryOptionsDatabaseLayout.ReduceProject. Then tailPart's
                    ' first point and headPart's last point are placed at hitB.je and at hitB.je
                    ' plus a SolutionSite offset.
                    If hitA.je > hitB.je Then
                        RegistryOptionsDatabaseLayout.ReduceProject(contour, hitB.je, hitA.je - hitB.je)
                        NodeResolverDatabaseLayout.ReduceProject(contour, hitB.je, AssistantEventArgs.ReduceProject(tailPart, SolutionSite.ReduceProject(113220)))
                        NodeResolverDatabaseLayout.ReduceProject(contour, hitB.je + SolutionSite.ReduceProject(113224), AssistantEventArgs.ReduceProject(headPart, MenuItemTable.ReduceProject(headPart) - SolutionSite.ReduceProject(113228)))
                        Continue While
                    End If
                    ' Wrapping cut: the range from hitB.je to the end is handed over before the
                    ' front range up to hitA.je, so hitB.je still refers to the right entry when
                    ' it is used. headPart's last point then goes in at a SolutionSite position,
                    ' and tailPart's first point is appended.
                    RegistryOptionsDatabaseLayout.ReduceProject(contour, hitB.je, MenuItemTable.ReduceProject(contour) - hitB.je)
                    RegistryOptionsDatabaseLayout.ReduceProject(contour, SolutionSite.ReduceProject(113232), hitA.je)
                    NodeResolverDatabaseLayout.ReduceProject(contour, SolutionSite.ReduceProject(113236), AssistantEventArgs.ReduceProject(headPart, MenuItemTable.ReduceProject(headPart) - SolutionSite.ReduceProject(113240)))
                    QueueContext.ReduceProject(contour, AssistantEventArgs.ReduceProject(tailPart, SolutionSite.ReduceProject(113244)))
                    Continue While
                End If
                ' Besides a cut, this is the only way out: when RegistryQueue.ReduceProject's
                ' comparison of stepSize with zero gives the SolutionSite value, or iterations
                ' passes its limit. Exit Do is followed directly by Exit While, which ends the
                ' method.
                If RegistryQueue.ReduceProject(stepSize, Decimal.Zero) = SolutionSite.ReduceProject(113248) Or iterations > SolutionSite.ReduceProject(113252) Then
                    Exit Do
                End If
                ' stepSize is rescaled through TextFileProvider.ReduceProject before the move, so
                ' every move uses the new step.
                stepSize = TextFileProvider.ReduceProject(stepSize, CDec(SolutionSite.ReduceProject(113256)))
                ' Move rules, in order: past maxX with joinedLength equal to the SolutionSite
                ' value, scanX moves by stepSize through DeviceInvokerDatabaseLayout; below minX,
                ' it moves through PathList; a piece too long moves it by direction × stepSize and
                ' records direction; another non-matching length moves it the other way and
                ' records the SolutionSite value minus direction; otherwise the recorded
                ' lastDirection is reused.
                If ConditionDictionaryDatabaseLayout.ReduceProject(scanX) > maxX And joinedLength = SolutionSite.aaa(113260) Then
                    scanX = DeviceInvokerDatabaseLayout.ReduceProject(scanX, stepSize)
                ElseIf ConditionDictionaryDatabaseLayout.ReduceProject(scanX) < minX And joinedLength = SolutionSite.aaa(113268) Then
                    scanX = PathList.ReduceProject(scanX, stepSize)
                ElseIf joinedLength > targetLength Then
                    scanX = DeviceInvokerDatabaseLayout.ReduceProject(scanX, SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf joinedLength <> SolutionSite.aaa(113276) Then
                    scanX = PathList.ReduceProject(scanX, SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), stepSize))
                    lastDirection = SolutionSite.ReduceProject(113284) - direction
                Else
                    scanX = PathList.ReduceProject(scanX, SolutionOptionsDatabaseLayout.ReduceProject(CDec(lastDirection), stepSize))
                End If
            Loop
            ' Reached only after Exit Do. The While exists only so that Continue While can restart
            ' the setup after a cut.
            Exit While
        End While
    End Sub

    ''' <summary>
    ''' The same search as SweepX with x and y swapped. The start vertex is the lowest point (ties
    ''' to smaller x), or the highest when fromBottom is False, and scanY moves while scanX stays
    ''' fixed. Unlike SweepX, it passes every candidate pair and, when giving up, the whole contour
    ''' to MenuInfo.OrderBookmark, and it does not set aq on its crossings.
    ''' </summary>
    Private Sub SweepY(ByRef contour As List(Of FormSerializer), targetLength As Double, angle As Decimal, fromBottom As Boolean)
        Dim hitA As DialogConverter = Nothing
        Dim hitB As DialogConverter = Nothing
        Dim corner As New FormSerializer
        Dim turn As Double
        Dim scanX, scanY, stepSize As Decimal
        Dim cosAngle As Decimal = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        Dim minGap As Double
        Dim prevIndex, nextIndex As Integer
        Dim clockwise As Boolean
        Dim iterations As Integer
        Dim ordered As List(Of FormSerializer)
        Dim maxX, maxY, minX As Double
        Dim startIndex As Integer
        Dim minY As Double
        Dim bottomNear, bottomFar, leftNear, leftFar As FormSerializer
        Dim direction, lastDirection As Integer
        Dim sinAngle As Decimal = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        minGap = SolutionSite.aaa(113288)

        While True
            startIndex = SolutionSite.ReduceProject(113300)
            minY = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(113304)).windowCollection
            maxY = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(113308)).windowCollection
            minX = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(113312)).lockInitialized
            ' Bounds are seeded from one point; in this sweep the tie-break for the start vertex
            ' is the smaller x rather than the smaller y.
            maxX = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(113316)).lockInitialized
            Dim startX As Double = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(113320)).lockInitialized
            For i As Integer = SolutionSite.ReduceProject(113324) To MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113328) Step SolutionSite.ReduceProject(113332)
                Dim pt As FormSerializer = AssistantEventArgs.ReduceProject(contour, i)
                If fromBottom Then
                    If pt.windowCollection < minY Or (pt.windowCollection = minY And pt.lockInitialized < startX) Then
                        minY = pt.windowCollection
                        startX = pt.lockInitialized
                        startIndex = i
                    End If
                    If pt.windowCollection > maxY Then
                        maxY = pt.windowCollection
                    End If
                Else
                    If pt.windowCollection > maxY Or (pt.windowCollection = maxY And pt.lockInitialized < startX) Then
                        maxY = pt.windowCollection
                        startX = pt.lockInitialized
                        startIndex = i
                    End If
                    If pt.windowCollection < minY Then
                        minY = pt.windowCollection
                    End If
                End If
                If pt.lockInitialized > maxX Then
                    maxX = pt.lockInitialized
                End If
                If pt.lockInitialized < minX Then
                    minX = pt.lockInitialized
                End If
            Next
            ordered = SelectionToken.ReduceProject()
            If startIndex = SolutionSite.ReduceProject(113336) Then
                prevIndex = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113340)
            Else
                prevIndex = startIndex - SolutionSite.ReduceProject(113344)
            End If
            If startIndex = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113348) Then
                nextIndex = SolutionSite.ReduceProject(113352)
            Else
                nextIndex = startIndex + SolutionSite.ReduceProject(113356)
            End If
            turn = NodeInfo.ReduceProject(AssistantEventArgs.ReduceProject(contour, prevIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, prevIndex).windowCollection, AssistantEventArgs.ReduceProject(contour, startIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, startIndex).windowCollection, AssistantEventArgs.ReduceProject(contour, nextIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, nextIndex).windowCollection)
            ' Here clockwise is the 0/1 form of "turn above a SolutionSite value" compared with
            ' another SolutionSite value. The copy branches are swapped relative to SweepX: a
            ' False flag walks from startIndex towards the end of contour.
            clockwise = (If(turn > SolutionSite.aaa(113360), 1, 0) = SolutionSite.ReduceProject(113368))
            If Not fromBottom Then
                clockwise = turn > SolutionSite.aaa(113372)
            End If
            If Not clockwise Then
                For i As Integer = startIndex To MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113380) Step SolutionSite.ReduceProject(113384)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
                For i As Integer = SolutionSite.ReduceProject(113388) To startIndex - SolutionSite.ReduceProject(113392) Step SolutionSite.ReduceProject(113396)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
            Else
                For i As Integer = startIndex To SolutionSite.ReduceProject(113404) Step SolutionSite.ReduceProject(113400)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
                For i As Integer = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113408) To startIndex + SolutionSite.ReduceProject(113412) Step SolutionSite.ReduceProject(113416)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
            End If
            contour = PathCollection.ReduceProject(ordered)
            QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(113420)))
            direction = SolutionSite.ReduceProject(113424)
            scanX = CDec((maxX - minX) / SolutionSite.aaa(113428) + minX)
            scanY = CDec((maxY - minY) / SolutionSite.aaa(113436) + minY)
            ' The first step is the full height maxY − minY, since this sweep moves scanY.
            stepSize = CDec(maxY - minY)
            Builder.fe.aap(ordered)
            If Not fromBottom Then
                direction = SolutionSite.ReduceProject(113444)
            End If
            iterations = SolutionSite.ReduceProject(113448)
            bottomFar = New FormSerializer With {.lockInitialized = SolutionSite.aaa(113452), .windowCollection = minY}
            bottomNear = New FormSerializer With {.lockInitialized = minX, .windowCollection = minY}
            leftFar = New FormSerializer With {.lockInitialized = minX, .windowCollection = SolutionSite.aaa(113460)}
            leftNear = New FormSerializer With {.lockInitialized = minX, .windowCollection = minY}
            lastDirection = SolutionSite.ReduceProject(113468)
            Do
                iterations += SolutionSite.ReduceProject(113472)
                Dim scanPoint As New FormSerializer With {.lockInitialized = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(scanX, Decimal.One)), .windowCollection = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(scanY, Decimal.One))}
                Dim hits As List(Of DialogConverter) = StubDatabaseLayout.ReduceProject()
                Dim scanAhead As New FormSerializer With {.lockInitialized = scanPoint.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(113484)), cosAngle)), .windowCollection = scanPoint.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(113488)), sinAngle))}
                ' The corner and reference lines are built exactly as in SweepX, so jd still
                ' measures offsets from the range's lower-left region.
                If Not AssemblyType.UnregisterProject(scanPoint, scanAhead, bottomFar, bottomNear, corner) Then
                    AssemblyType.UnregisterProject(scanPoint, scanAhead, leftFar, leftNear, corner)
                End If
                Dim headPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
                For i As Integer = SolutionSite.ReduceProject(113492) To MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(113496) Step SolutionSite.ReduceProject(113520)
                    Dim crossing As New FormSerializer
                    Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i - SolutionSite.ReduceProject(113500))
                    Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i)
                    If AssemblyType.OrderBookmark(segStart, segEnd, scanPoint, scanAhead, crossing) Then
                        If EditorSerializer.ReduceProject(scanPoint.lockInitialized - crossing.lockInitialized) > minGap Or EditorSerializer.ReduceProject(scanPoint.windowCollection - crossing.windowCollection) > minGap Then
                            Dim hit As New DialogConverter()
                            hit.lockInitialized = crossing
                            hit.je = i
                            hit.jd = NodeInvoker.ReduceProject(ActionStack.ReduceProject(corner.lockInitialized - crossing.lockInitialized, SolutionSite.aaa(113504)) + ActionStack.ReduceProject(corner.windowCollection - crossing.windowCollection, SolutionSite.aaa(113512)))
                            LineDatabaseLayout.ReduceProject(hits, hit)
                        End If
                    End If
                Next
                Dim tailPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
                SymbolTypeDatabaseLayout.ReduceProject(hits, New Comparison(Of DialogConverter)(Function(a, b) a.jd.CompareTo(b.jd)))
                If StubManagerDatabaseLayout.ReduceProject(hits) > SolutionSite.ReduceProject(113524) Then
                    Dim pairCount As Integer = StubManagerDatabaseLayout.ReduceProject(hits) \ SolutionSite.ReduceProject(113528)
                    For k As Integer = SolutionSite.ReduceProject(113536) To pairCount - SolutionSite.ReduceProject(113540) Step SolutionSite.ReduceProject(113576)
                        Dim pieceA As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        Dim pieceB As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        Dim candidate As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        hitA = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(113544) * k)
                        hitB = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(113548) * k + SolutionSite.ReduceProject(113552))
                        If hitA.je > hitB.je Then
                            PackageLoader.ReduceProject(pieceA, GroupLayoutDatabaseLayout.ReduceProject(ordered, hitB.je, hitA.je - hitB.je))
                            QueueContext.ReduceProject(pieceA, hitA.lockInitialized)
                            QueueContext.ReduceProject(pieceB, hitB.lockInitialized)
                        Else
                            PackageLoader.ReduceProject(pieceA, GroupLayoutDatabaseLayout.ReduceProject(ordered, SolutionSite.ReduceProject(113556), hitA.je))
                            QueueContext.ReduceProject(pieceA, hitA.lockInitialized)
                            QueueContext.ReduceProject(pieceB, hitB.lockInitialized)
                            PackageLoader.ReduceProject(pieceB, GroupLayoutDatabaseLayout.ReduceProject(ordered, hitB.je, MenuItemTable.ReduceProject(ordered) - hitB.je))
                        End If
                        PackageLoader.ReduceProject(candidate, pieceA)
                        PackageLoader.ReduceProject(candidate, pieceB)
                        ' Every candidate pair tried is passed to MenuInfo.OrderBookmark, not only
                        ' the accepted piece.
                        MenuInfo.OrderBookmark(candidate, "", SolutionSite.ReduceProject(113560), SolutionSite.ReduceProject(113564) <> 0)
                        Dim candidateLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(candidate))
                        If If(Not (candidateLength >= targetLength), 1, 0) = SolutionSite.ReduceProject(113568) Or k = pairCount - SolutionSite.ReduceProject(113572) Then
                            tailPart = pieceB
                            headPart = pieceA
                            Exit For
                        End If
                    Next
                End If
                Dim joined As List(Of FormSerializer) = SelectionToken.ReduceProject()
                PackageLoader.ReduceProject(joined, headPart)
                PackageLoader.ReduceProject(joined, tailPart)
                Dim joinedLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(joined))
                If EditorSerializer.ReduceProject(joinedLength - targetLength) < SolutionSite.aaa(113580) Then
                    MenuInfo.OrderBookmark(joined, "", SolutionSite.ReduceProject(113588), SolutionSite.ReduceProject(113592) <> 0)
                    If hitA.je > hitB.je Then
                        RegistryOptionsDatabaseLayout.ReduceProject(contour, hitB.je, hitA.je - hitB.je)
                        NodeResolverDatabaseLayout.ReduceProject(contour, hitB.je, AssistantEventArgs.ReduceProject(tailPart, SolutionSite.ReduceProject(113596)))
                        NodeResolverDatabaseLayout.ReduceProject(contour, hitB.je + SolutionSite.ReduceProject(113600), AssistantEventArgs.ReduceProject(headPart, MenuItemTable.ReduceProject(headPart) - SolutionSite.ReduceProject(113604)))
                        ' As in SweepX, Continue While reruns the start search and reordering on
                        ' the edited contour, so hit indices never outlive one cut.
                        Continue While
                    End If
                    RegistryOptionsDatabaseLayout.ReduceProject(contour, hitB.je, MenuItemTable.ReduceProject(contour) - hitB.je)
                    RegistryOptionsDatabaseLayout.ReduceProject(contour, SolutionSite.ReduceProject(113608), hitA.je)
                    NodeResolverDatabaseLayout.ReduceProject(contour, SolutionSite.ReduceProject(113612), AssistantEventArgs.ReduceProject(headPart, MenuItemTable.ReduceProject(headPart) - SolutionSite.ReduceProject(113616)))
                    QueueContext.ReduceProject(contour, AssistantEventArgs.ReduceProject(tailPart, SolutionSite.ReduceProject(113620)))
                    Continue While
                End If
                ' When the search gives up, the remaining contour is passed to
                ' MenuInfo.OrderBookmark before both loops end.
                If RegistryQueue.ReduceProject(stepSize, Decimal.Zero) = SolutionSite.ReduceProject(113624) Or iterations > SolutionSite.ReduceProject(113628) Then
                    MenuInfo.OrderBookmark(contour, "", SolutionSite.ReduceProject(113632), SolutionSite.ReduceProject(113636) <> 0)
                    Exit Do
                End If
                stepSize = TextFileProvider.ReduceProject(stepSize, CDec(SolutionSite.ReduceProject(113640)))
                ' The same move rules as SweepX, applied to scanY against minY and maxY.
                If ConditionDictionaryDatabaseLayout.ReduceProject(scanY) > maxY And joinedLength = SolutionSite.aaa(113644) Then
                    scanY = DeviceInvokerDatabaseLayout.ReduceProject(scanY, stepSize)
                ElseIf ConditionDictionaryDatabaseLayout.ReduceProject(scanY) < minY And joinedLength = SolutionSite.aaa(113652) Then
                    scanY = PathList.ReduceProject(scanY, stepSize)
                ElseIf joinedLength > targetLength Then
                    scanY = DeviceInvokerDatabaseLayout.ReduceProject(scanY, SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf joinedLength <> SolutionSite.aaa(113660) Then
                    scanY = PathList.ReduceProject(scanY, SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), stepSize))
                    lastDirection = SolutionSite.ReduceProject(113668) - direction
                Else
                    scanY = PathList.ReduceProject(scanY, SolutionOptionsDatabaseLayout.ReduceProject(CDec(lastDirection), stepSize))
                End If
            Loop
            Exit While
        End While
    End Sub

    ''' <summary>
    ''' Cuts pieces from contour by moving a scan line in x, and returns the ObjectIds gathered from
    ''' MenuInfo.OrderBookmark for each accepted piece. Every outline point is tagged in aq with its
    ''' position, so a piece's points can be found in contour by tag. contour and passCount are
    ''' ByRef, so the caller keeps the shortened outline and the running cut count. The method
    ''' returns on giving up, on the pass limit or mode test, or when the rest is shorter than
    ''' targetLength.
    ''' </summary>
    Private Function SplitAlongX(ByRef contour As List(Of FormSerializer), targetLength As Double, angle As Decimal, fromLeft As Boolean, mode As Integer, ByRef passCount As Integer, maxPasses As Integer) As List(Of ObjectId)
        Dim hitA As DialogConverter = Nothing
        Dim hitB As DialogConverter = Nothing
        Dim corner As New FormSerializer
        Dim turn As Double
        Dim scanX, scanY, stepSize, cosAngle As Decimal
        Dim minGap As Double
        Dim prevIndex, nextIndex As Integer
        Dim clockwise As Boolean
        Dim iterations As Integer
        Dim ordered As List(Of FormSerializer)
        Dim maxX, maxY, minX As Double
        Dim startIndex As Integer
        Dim minY As Double
        Dim bottomNear, bottomFar, leftNear, leftFar As FormSerializer
        Dim result As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        cosAngle = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        Dim direction, lastDirection As Integer
        Dim sinAngle As Decimal = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        minGap = SolutionSite.aaa(113672)

        ' Each round finds the start vertex and reorders contour exactly as SweepX does, then
        ' numbers the reordered points.
        While True
            startIndex = SolutionSite.ReduceProject(113688)
            minY = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(113692)).windowCollection
            maxY = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(113696)).windowCollection
            minX = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(113700)).lockInitialized
            maxX = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(113704)).lockInitialized
            Dim startY As Double = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(113708)).windowCollection
            For i As Integer = SolutionSite.ReduceProject(113712) To MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113716) Step SolutionSite.ReduceProject(113720)
                Dim pt As FormSerializer = AssistantEventArgs.ReduceProject(contour, i)
                If fromLeft Then
                    If pt.lockInitialized < minX Or (pt.lockInitialized = minX And pt.windowCollection < startY) Then
                        minX = pt.lockInitialized
                        startY = pt.windowCollection
                        startIndex = i
                    End If
                    If pt.lockInitialized > maxX Then
                        maxX = pt.lockInitialized
                    End If
                Else
                    If pt.lockInitialized > maxX Or (pt.lockInitialized = maxX And pt.windowCollection < startY) Then
                        maxX = pt.lockInitialized
                        startY = pt.windowCollection
                        startIndex = i
                    End If
                    If pt.lockInitialized < minX Then
                        minX = pt.lockInitialized
                    End If
                End If
                If pt.windowCollection > maxY Then
                    maxY = pt.windowCollection
                End If
                If pt.windowCollection < minY Then
                    minY = pt.windowCollection
                End If
            Next
            ordered = SelectionToken.ReduceProject()
            If startIndex = SolutionSite.ReduceProject(113724) Then
                prevIndex = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113728)
            Else
                prevIndex = startIndex - SolutionSite.ReduceProject(113732)
            End If
            If startIndex = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113736) Then
                nextIndex = SolutionSite.ReduceProject(113740)
            Else
                nextIndex = startIndex + SolutionSite.ReduceProject(113744)
            End If
            turn = NodeInfo.ReduceProject(AssistantEventArgs.ReduceProject(contour, prevIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, prevIndex).windowCollection, AssistantEventArgs.ReduceProject(contour, startIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, startIndex).windowCollection, AssistantEventArgs.ReduceProject(contour, nextIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, nextIndex).windowCollection)
            clockwise = turn < SolutionSite.aaa(113748)
            If Not fromLeft Then
                clockwise = turn > SolutionSite.aaa(113756)
            End If
            If clockwise Then
                For i As Integer = startIndex To MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113764) Step SolutionSite.ReduceProject(113768)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
                For i As Integer = SolutionSite.ReduceProject(113772) To startIndex - SolutionSite.ReduceProject(113776) Step SolutionSite.ReduceProject(113780)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
            Else
                For i As Integer = startIndex To SolutionSite.ReduceProject(113788) Step SolutionSite.ReduceProject(113784)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
                For i As Integer = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(113792) To startIndex + SolutionSite.ReduceProject(113796) Step SolutionSite.ReduceProject(113800)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
            End If
            ' Each point of ordered gets aq set to its index i and is written back. contour is
            ' then rebuilt from the numbered list, so an outline point in contour and the same
            ' point later found in a piece share one aq value.
            For i As Integer = SolutionSite.ReduceProject(113804) To MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(113808) Step SolutionSite.ReduceProject(113812)
                Dim pt As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i)
                pt.aq = i
                QueueSerializer.ReduceProject(ordered, i, pt)
            Next
            contour = PathCollection.ReduceProject(ordered)
            direction = SolutionSite.ReduceProject(113816)
            scanX = CDec((maxX - minX) / SolutionSite.aaa(113820) + minX)
            scanY = CDec((maxY - minY) / SolutionSite.aaa(113828) + minY)
            stepSize = CDec(maxX - minX)
            Builder.fe.aap(ordered)
            If Not fromLeft Then
                direction = SolutionSite.ReduceProject(113836)
            End If
            iterations = SolutionSite.ReduceProject(113840)
            bottomFar = New FormSerializer With {.lockInitialized = SolutionSite.aaa(113844), .windowCollection = minY}
            bottomNear = New FormSerializer With {.lockInitialized = minX, .windowCollection = minY}
            leftFar = New FormSerializer With {.lockInitialized = minX, .windowCollection = SolutionSite.aaa(113852)}
            leftNear = New FormSerializer With {.lockInitialized = minX, .windowCollection = minY}
            lastDirection = SolutionSite.ReduceProject(113860)
            ' Before each scan, one of ordered's own points is appended when either 0/1 comparison
            ' of its last and first points' x or y matches the SolutionSite values.
            Do
                If If(AssistantEventArgs.ReduceProject(ordered, MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(113864)).lockInitialized = AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(113868)).lockInitialized, 1, 0) = SolutionSite.ReduceProject(113872) Or If(AssistantEventArgs.ReduceProject(ordered, MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(113876)).windowCollection = AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(113880)).windowCollection, 1, 0) = SolutionSite.ReduceProject(113884) Then
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(113888)))
                End If
                iterations += SolutionSite.ReduceProject(113892)
                Dim scanPoint As New FormSerializer With {.lockInitialized = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(scanX, Decimal.One)), .windowCollection = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(scanY, Decimal.One))}
                Dim scanAhead As New FormSerializer With {.lockInitialized = scanPoint.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(113904)), cosAngle)), .windowCollection = scanPoint.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(113908)), sinAngle))}
                Dim hits As List(Of DialogConverter) = StubDatabaseLayout.ReduceProject()
                If Not AssemblyType.UnregisterProject(scanPoint, scanAhead, bottomFar, bottomNear, corner) Then
                    AssemblyType.UnregisterProject(scanPoint, scanAhead, leftFar, leftNear, corner)
                End If
                Dim headPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
                For i As Integer = SolutionSite.ReduceProject(113912) To MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(113916) Step SolutionSite.ReduceProject(113944)
                    Dim crossing As New FormSerializer
                    Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i - SolutionSite.ReduceProject(113920))
                    Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i)
                    If AssemblyType.OrderBookmark(segStart, segEnd, scanPoint, scanAhead, crossing) Then
                        If EditorSerializer.ReduceProject(scanPoint.lockInitialized - crossing.lockInitialized) > minGap Or EditorSerializer.ReduceProject(scanPoint.windowCollection - crossing.windowCollection) > minGap Then
                            Dim hit As New DialogConverter()
                            ' The SolutionSite value placed in a crossing's aq is the one the
                            ' removal loop skips, so crossing points are never matched against
                            ' contour.
                            crossing.aq = SolutionSite.ReduceProject(113924)
                            hit.lockInitialized = crossing
                            hit.je = i
                            hit.jd = NodeInvoker.ReduceProject(ActionStack.ReduceProject(corner.lockInitialized - crossing.lockInitialized, SolutionSite.aaa(113928)) + ActionStack.ReduceProject(corner.windowCollection - crossing.windowCollection, SolutionSite.aaa(113936)))
                            LineDatabaseLayout.ReduceProject(hits, hit)
                        End If
                    End If
                Next
                SymbolTypeDatabaseLayout.ReduceProject(hits, New Comparison(Of DialogConverter)(Function(a, b) a.jd.CompareTo(b.jd)))
                Dim tailPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
                ' joined is declared before the pair search here. headPart and tailPart are empty
                ' when no pair is tried, which makes joined empty too.
                Dim joined As List(Of FormSerializer) = SelectionToken.ReduceProject()
                If StubManagerDatabaseLayout.ReduceProject(hits) > SolutionSite.ReduceProject(113948) Then
                    Dim pairCount As Integer = StubManagerDatabaseLayout.ReduceProject(hits) \ SolutionSite.ReduceProject(113952)
                    For k As Integer = SolutionSite.ReduceProject(113960) To pairCount - SolutionSite.ReduceProject(113964) Step SolutionSite.ReduceProject(113992)
                        Dim pieceA As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        Dim pieceB As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        Dim candidate As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        hitA = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(113968) * k)
                        hitB = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(113972) * k + SolutionSite.ReduceProject(113976))
                        If hitA.je > hitB.je Then
                            PackageLoader.ReduceProject(pieceA, GroupLayoutDatabaseLayout.ReduceProject(ordered, hitB.je, hitA.je - hitB.je))
                            QueueContext.ReduceProject(pieceA, hitA.lockInitialized)
                            QueueContext.ReduceProject(pieceB, hitB.lockInitialized)
                        Else
                            PackageLoader.ReduceProject(pieceA, GroupLayoutDatabaseLayout.ReduceProject(ordered, SolutionSite.ReduceProject(113980), hitA.je))
                            QueueContext.ReduceProject(pieceA, hitA.lockInitialized)
                            QueueContext.ReduceProject(pieceB, hitB.lockInitialized)
                            PackageLoader.ReduceProject(pieceB, GroupLayoutDatabaseLayout.ReduceProject(ordered, hitB.je, MenuItemTable.ReduceProject(ordered) - hitB.je))
                        End If
                        PackageLoader.ReduceProject(candidate, pieceA)
                        PackageLoader.ReduceProject(candidate, pieceB)
                        Dim candidateLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(candidate))
                        If If(Not (candidateLength >= targetLength), 1, 0) = SolutionSite.ReduceProject(113984) Or k = pairCount - SolutionSite.ReduceProject(113988) Then
                            tailPart = pieceB
                            headPart = pieceA
                            Exit For
                        End If
                    Next
                End If
                PackageLoader.ReduceProject(joined, headPart)
                PackageLoader.ReduceProject(joined, tailPart)
                Dim joinedLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(joined))
                ' An accepted piece's MenuInfo.OrderBookmark result is added to result. contour is
                ' then edited by matching aq tags, not by the hit positions found on ordered.
                If EditorSerializer.ReduceProject(joinedLength - targetLength) < SolutionSite.aaa(113996) Then
                    BuilderTable.ReduceProject(result, MenuInfo.OrderBookmark(joined, "", SolutionSite.ReduceProject(114004), SolutionSite.ReduceProject(114008) <> 0))
                    ' firstId and lastId start from SolutionSite values and are filled from the aq
                    ' of outline points in joined by the SolutionSite tests below. They then take
                    ' the place of hitA.je and hitB.je as the positions where the crossing points
                    ' go.
                    Dim lastId As Integer = SolutionSite.ReduceProject(114012)
                    Dim firstId As Integer = SolutionSite.ReduceProject(114016)
                    For i As Integer = SolutionSite.ReduceProject(114020) To MenuItemTable.ReduceProject(joined) - SolutionSite.ReduceProject(114024) Step SolutionSite.ReduceProject(114064)
                        Dim pt As FormSerializer = AssistantEventArgs.ReduceProject(joined, i)
                        If pt.aq <> SolutionSite.ReduceProject(114028) Then
                            If If(lastId = SolutionSite.ReduceProject(114032), 1, 0) = SolutionSite.ReduceProject(114036) And firstId = SolutionSite.ReduceProject(114040) And If(pt.aq = lastId, 1, 0) = SolutionSite.ReduceProject(114044) Then
                                firstId = pt.aq
                            End If
                            If lastId = SolutionSite.ReduceProject(114048) Then
                                lastId = pt.aq
                            End If
                            ' For each outline point of joined, the contour entry with the same aq
                            ' is passed to WindowDictionary.ReduceProject. Exit For stops at the
                            ' first match, and aq values were unique when they were assigned from
                            ' i.
                            For j As Integer = SolutionSite.ReduceProject(114052) To MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(114056) Step SolutionSite.ReduceProject(114060)
                                If AssistantEventArgs.ReduceProject(joined, i).aq = AssistantEventArgs.ReduceProject(contour, j).aq Then
                                    WindowDictionary.ReduceProject(contour, j)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    ' hitA and hitB are DialogConverter class instances taken from hits, so
                    ' setting their je here also changes the entries stored in hits.
                    hitA.je = firstId
                    hitB.je = lastId
                    ' The crossing points go in at lastId and at lastId plus a SolutionSite offset
                    ' when firstId exceeds lastId or equals the SolutionSite value. Otherwise
                    ' headPart's last point goes in at a SolutionSite position and tailPart's
                    ' first point is appended.
                    If hitA.je > hitB.je Or firstId = SolutionSite.ReduceProject(114068) Then
                        NodeResolverDatabaseLayout.ReduceProject(contour, hitB.je, AssistantEventArgs.ReduceProject(tailPart, SolutionSite.ReduceProject(114072)))
                        NodeResolverDatabaseLayout.ReduceProject(contour, hitB.je + SolutionSite.ReduceProject(114076), AssistantEventArgs.ReduceProject(headPart, MenuItemTable.ReduceProject(headPart) - SolutionSite.ReduceProject(114080)))
                    Else
                        NodeResolverDatabaseLayout.ReduceProject(contour, SolutionSite.ReduceProject(114084), AssistantEventArgs.ReduceProject(headPart, MenuItemTable.ReduceProject(headPart) - SolutionSite.ReduceProject(114088)))
                        QueueContext.ReduceProject(contour, AssistantEventArgs.ReduceProject(tailPart, SolutionSite.ReduceProject(114092)))
                    End If
                    ' passCount counts accepted pieces across all calls. The tests that follow end
                    ' the sweep on the pass limit, on a short remainder in the tested mode, or
                    ' when contour is shorter than targetLength. Otherwise Continue While rescans
                    ' the shortened contour.
                    passCount += SolutionSite.ReduceProject(114096)
                    If If(maxPasses = SolutionSite.ReduceProject(114100), 1, 0) = SolutionSite.ReduceProject(114104) And If(passCount < maxPasses, 1, 0) = SolutionSite.ReduceProject(114108) Then
                        Exit Do
                    End If
                    ' joinedLength is reused here to hold the remaining contour's length.
                    joinedLength = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(contour))
                    If mode = SolutionSite.ReduceProject(114112) And joinedLength < targetLength * SolutionSite.aaa(114116) Then
                        Exit Do
                    End If
                    If Not (joinedLength < targetLength) Then
                        Continue While
                    End If
                    Exit Do
                End If
                ' Giving up returns the pieces collected so far. contour keeps every cut already
                ' made.
                If RegistryQueue.ReduceProject(stepSize, Decimal.Zero) = SolutionSite.ReduceProject(114124) Or iterations > SolutionSite.ReduceProject(114128) Then
                    Return result
                End If
                stepSize = TextFileProvider.ReduceProject(stepSize, CDec(SolutionSite.ReduceProject(114132)))
                If ConditionDictionaryDatabaseLayout.ReduceProject(scanX) > maxX And joinedLength = SolutionSite.aaa(114136) Then
                    scanX = DeviceInvokerDatabaseLayout.ReduceProject(scanX, stepSize)
                ElseIf ConditionDictionaryDatabaseLayout.ReduceProject(scanX) < minX And joinedLength = SolutionSite.aaa(114144) Then
                    scanX = PathList.ReduceProject(scanX, stepSize)
                ElseIf joinedLength > targetLength Then
                    ordered = PathCollection.ReduceProject(joined)
                    scanX = DeviceInvokerDatabaseLayout.ReduceProject(scanX, SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf joinedLength <> SolutionSite.aaa(114152) Then
                    scanX = PathList.ReduceProject(scanX, SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), stepSize))
                    lastDirection = SolutionSite.ReduceProject(114160) - direction
                Else
                    scanX = PathList.ReduceProject(scanX, SolutionOptionsDatabaseLayout.ReduceProject(CDec(lastDirection), stepSize))
                End If
            Loop
            Exit While
        End While
        Return result
    End Function

    ''' <summary>
    ''' The y counterpart of SplitAlongX. The start vertex and clockwise test follow SweepY, and
    ''' scanY moves while scanX stays fixed. Tagging by aq, collecting ObjectIds, editing contour by
    ''' tag and counting passes all work as in SplitAlongX, with the same exits.
    ''' </summary>
    Private Function SplitAlongY(ByRef contour As List(Of FormSerializer), targetLength As Double, angle As Decimal, fromBottom As Boolean, mode As Integer, ByRef passCount As Integer, maxPasses As Integer) As List(Of ObjectId)
        Dim hitA As DialogConverter = Nothing
        Dim hitB As DialogConverter = Nothing
        Dim corner As New FormSerializer
        Dim turn As Double
        Dim scanX, scanY, stepSize, cosAngle As Decimal
        Dim minGap As Double
        Dim prevIndex, nextIndex As Integer
        Dim clockwise As Boolean
        Dim iterations As Integer
        Dim ordered As List(Of FormSerializer)
        Dim maxX, maxY, minX As Double
        Dim startIndex As Integer
        Dim minY As Double
        Dim bottomNear, bottomFar, leftNear, leftFar As FormSerializer
        Dim result As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        cosAngle = CDec(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        Dim direction, lastDirection As Integer
        Dim sinAngle As Decimal = CDec(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        minGap = SolutionSite.aaa(114164)

        While True
            startIndex = SolutionSite.ReduceProject(114184)
            minY = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(114188)).windowCollection
            maxY = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(114192)).windowCollection
            minX = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(114196)).lockInitialized
            maxX = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(114200)).lockInitialized
            Dim startX As Double = AssistantEventArgs.ReduceProject(contour, SolutionSite.ReduceProject(114204)).lockInitialized
            For i As Integer = SolutionSite.ReduceProject(114208) To MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(114212) Step SolutionSite.ReduceProject(114216)
                Dim pt As FormSerializer = AssistantEventArgs.ReduceProject(contour, i)
                If fromBottom Then
                    If pt.windowCollection < minY Or (pt.windowCollection = minY And pt.lockInitialized < startX) Then
                        minY = pt.windowCollection
                        startX = pt.lockInitialized
                        startIndex = i
                    End If
                    If pt.windowCollection > maxY Then
                        maxY = pt.windowCollection
                    End If
                Else
                    If pt.windowCollection > maxY Or (pt.windowCollection = maxY And pt.lockInitialized < startX) Then
                        maxY = pt.windowCollection
                        startX = pt.lockInitialized
                        startIndex = i
                    End If
                    If pt.windowCollection < minY Then
                        minY = pt.windowCollection
                    End If
                End If
                If pt.lockInitialized > maxX Then
                    maxX = pt.lockInitialized
                End If
                If pt.lockInitialized < minX Then
                    minX = pt.lockInitialized
                End If
            Next
            ordered = SelectionToken.ReduceProject()
            If startIndex = SolutionSite.ReduceProject(114220) Then
                prevIndex = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(114224)
            Else
                prevIndex = startIndex - SolutionSite.ReduceProject(114228)
            End If
            If startIndex = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(114232) Then
                nextIndex = SolutionSite.ReduceProject(114236)
            Else
                nextIndex = startIndex + SolutionSite.ReduceProject(114240)
            End If
            turn = NodeInfo.ReduceProject(AssistantEventArgs.ReduceProject(contour, prevIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, prevIndex).windowCollection, AssistantEventArgs.ReduceProject(contour, startIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, startIndex).windowCollection, AssistantEventArgs.ReduceProject(contour, nextIndex).lockInitialized, AssistantEventArgs.ReduceProject(contour, nextIndex).windowCollection)
            clockwise = (If(turn > SolutionSite.aaa(114244), 1, 0) = SolutionSite.ReduceProject(114252))
            If Not fromBottom Then
                clockwise = turn > SolutionSite.aaa(114256)
            End If
            If Not clockwise Then
                For i As Integer = startIndex To MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(114264) Step SolutionSite.ReduceProject(114268)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
                For i As Integer = SolutionSite.ReduceProject(114272) To startIndex - SolutionSite.ReduceProject(114276) Step SolutionSite.ReduceProject(114280)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
            Else
                For i As Integer = startIndex To SolutionSite.ReduceProject(114288) Step SolutionSite.ReduceProject(114284)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
                For i As Integer = MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(114292) To startIndex + SolutionSite.ReduceProject(114296) Step SolutionSite.ReduceProject(114300)
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(contour, i))
                Next
            End If
            ' Each reordered point is numbered through aq with its index before contour is
            ' rebuilt, so the removal loop below can match pieces back to contour.
            For i As Integer = SolutionSite.ReduceProject(114304) To MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(114308) Step SolutionSite.ReduceProject(114312)
                Dim pt As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i)
                pt.aq = i
                QueueSerializer.ReduceProject(ordered, i, pt)
            Next
            contour = PathCollection.ReduceProject(ordered)
            direction = SolutionSite.ReduceProject(114316)
            scanX = CDec((maxX - minX) / SolutionSite.aaa(114320) + minX)
            scanY = CDec((maxY - minY) / SolutionSite.aaa(114328) + minY)
            stepSize = CDec(maxY - minY)
            Builder.fe.aap(ordered)
            If Not fromBottom Then
                direction = SolutionSite.ReduceProject(114336)
            End If
            iterations = SolutionSite.ReduceProject(114340)
            bottomFar = New FormSerializer With {.lockInitialized = SolutionSite.aaa(114344), .windowCollection = minY}
            bottomNear = New FormSerializer With {.lockInitialized = minX, .windowCollection = minY}
            leftFar = New FormSerializer With {.lockInitialized = minX, .windowCollection = SolutionSite.aaa(114352)}
            leftNear = New FormSerializer With {.lockInitialized = minX, .windowCollection = minY}
            lastDirection = SolutionSite.ReduceProject(114360)
            Do
                ' The same append test as in SplitAlongX, applied to ordered before every scan.
                If If(AssistantEventArgs.ReduceProject(ordered, MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(114364)).lockInitialized = AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(114368)).lockInitialized, 1, 0) = SolutionSite.ReduceProject(114372) Or If(AssistantEventArgs.ReduceProject(ordered, MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(114376)).windowCollection = AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(114380)).windowCollection, 1, 0) = SolutionSite.ReduceProject(114384) Then
                    QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(114388)))
                End If
                iterations += SolutionSite.ReduceProject(114392)
                Dim scanPoint As New FormSerializer With {.lockInitialized = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(scanX, Decimal.One)), .windowCollection = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(scanY, Decimal.One))}
                Dim hits As List(Of DialogConverter) = StubDatabaseLayout.ReduceProject()
                Dim scanAhead As New FormSerializer With {.lockInitialized = scanPoint.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(114404)), cosAngle)), .windowCollection = scanPoint.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(CDec(SolutionSite.ReduceProject(114408)), sinAngle))}
                If Not AssemblyType.UnregisterProject(scanPoint, scanAhead, bottomFar, bottomNear, corner) Then
                    AssemblyType.UnregisterProject(scanPoint, scanAhead, leftFar, leftNear, corner)
                End If
                Dim headPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
                For i As Integer = SolutionSite.ReduceProject(114412) To MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(114416) Step SolutionSite.ReduceProject(114444)
                    Dim crossing As New FormSerializer
                    Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i - SolutionSite.ReduceProject(114420))
                    Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i)
                    If AssemblyType.OrderBookmark(segStart, segEnd, scanPoint, scanAhead, crossing) Then
                        If EditorSerializer.ReduceProject(scanPoint.lockInitialized - crossing.lockInitialized) > minGap Or EditorSerializer.ReduceProject(scanPoint.windowCollection - crossing.windowCollection) > minGap Then
                            Dim hit As New DialogConverter()
                            crossing.aq = SolutionSite.ReduceProject(114424)
                            hit.lockInitialized = crossing
                            hit.je = i
                            hit.jd = NodeInvoker.ReduceProject(ActionStack.ReduceProject(corner.lockInitialized - crossing.lockInitialized, SolutionSite.aaa(114428)) + ActionStack.ReduceProject(corner.windowCollection - crossing.windowCollection, SolutionSite.aaa(114436)))
                            LineDatabaseLayout.ReduceProject(hits, hit)
                        End If
                    End If
                Next
                Dim tailPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
                SymbolTypeDatabaseLayout.ReduceProject(hits, New Comparison(Of DialogConverter)(Function(a, b) a.jd.CompareTo(b.jd)))
                If StubManagerDatabaseLayout.ReduceProject(hits) > SolutionSite.ReduceProject(114448) Then
                    Dim pairCount As Integer = StubManagerDatabaseLayout.ReduceProject(hits) \ SolutionSite.ReduceProject(114452)
                    For k As Integer = SolutionSite.ReduceProject(114460) To pairCount - SolutionSite.ReduceProject(114464) Step SolutionSite.ReduceProject(114492)
                        Dim pieceA As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        Dim pieceB As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        Dim candidate As List(Of FormSerializer) = SelectionToken.ReduceProject()
                        hitA = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(114468) * k)
                        hitB = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(114472) * k + SolutionSite.ReduceProject(114476))
                        If hitA.je > hitB.je Then
                            PackageLoader.ReduceProject(pieceA, GroupLayoutDatabaseLayout.ReduceProject(ordered, hitB.je, hitA.je - hitB.je))
                            QueueContext.ReduceProject(pieceA, hitA.lockInitialized)
                            QueueContext.ReduceProject(pieceB, hitB.lockInitialized)
                        Else
                            PackageLoader.ReduceProject(pieceA, GroupLayoutDatabaseLayout.ReduceProject(ordered, SolutionSite.ReduceProject(114480), hitA.je))
                            QueueContext.ReduceProject(pieceA, hitA.lockInitialized)
                            QueueContext.ReduceProject(pieceB, hitB.lockInitialized)
                            PackageLoader.ReduceProject(pieceB, GroupLayoutDatabaseLayout.ReduceProject(ordered, hitB.je, MenuItemTable.ReduceProject(ordered) - hitB.je))
                        End If
                        PackageLoader.ReduceProject(candidate, pieceA)
                        PackageLoader.ReduceProject(candidate, pieceB)
                        Dim candidateLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(candidate))
                        If If(Not (candidateLength >= targetLength), 1, 0) = SolutionSite.ReduceProject(114484) Or k = pairCount - SolutionSite.ReduceProject(114488) Then
                            tailPart = pieceB
                            headPart = pieceA
                            Exit For
                        End If
                    Next
                End If
                Dim joined As List(Of FormSerializer) = SelectionToken.ReduceProject()
                PackageLoader.ReduceProject(joined, headPart)
                PackageLoader.ReduceProject(joined, tailPart)
                Dim joinedLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(joined))
                ' An accepted piece is collected and contour edited by aq match, exactly as in
                ' SplitAlongX.
                If EditorSerializer.ReduceProject(joinedLength - targetLength) < SolutionSite.aaa(114496) Then
                    BuilderTable.ReduceProject(result, MenuInfo.OrderBookmark(joined, "", SolutionSite.ReduceProject(114504), SolutionSite.ReduceProject(114508) <> 0))
                    Dim lastId As Integer = SolutionSite.ReduceProject(114512)
                    Dim firstId As Integer = SolutionSite.ReduceProject(114516)
                    For i As Integer = SolutionSite.ReduceProject(114520) To MenuItemTable.ReduceProject(joined) - SolutionSite.ReduceProject(114524) Step SolutionSite.ReduceProject(114564)
                        Dim pt As FormSerializer = AssistantEventArgs.ReduceProject(joined, i)
                        If pt.aq <> SolutionSite.ReduceProject(114528) Then
                            If If(lastId = SolutionSite.ReduceProject(114532), 1, 0) = SolutionSite.ReduceProject(114536) And firstId = SolutionSite.ReduceProject(114540) And If(pt.aq = lastId, 1, 0) = SolutionSite.ReduceProject(114544) Then
                                firstId = pt.aq
                            End If
                            If lastId = SolutionSite.ReduceProject(114548) Then
                                lastId = pt.aq
                            End If
                            For j As Integer = SolutionSite.ReduceProject(114552) To MenuItemTable.ReduceProject(contour) - SolutionSite.ReduceProject(114556) Step SolutionSite.ReduceProject(114560)
                                If AssistantEventArgs.ReduceProject(joined, i).aq = AssistantEventArgs.ReduceProject(contour, j).aq Then
                                    WindowDictionary.ReduceProject(contour, j)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    hitA.je = firstId
                    hitB.je = lastId
                    ' The crossing points are placed at lastId and after it, or at the front and
                    ' appended, under the same firstId test as in SplitAlongX.
                    If hitA.je > hitB.je Or firstId = SolutionSite.ReduceProject(114568) Then
                        NodeResolverDatabaseLayout.ReduceProject(contour, hitB.je, AssistantEventArgs.ReduceProject(tailPart, SolutionSite.ReduceProject(114572)))
                        NodeResolverDatabaseLayout.ReduceProject(contour, hitB.je + SolutionSite.ReduceProject(114576), AssistantEventArgs.ReduceProject(headPart, MenuItemTable.ReduceProject(headPart) - SolutionSite.ReduceProject(114580)))
                    Else
                        NodeResolverDatabaseLayout.ReduceProject(contour, SolutionSite.ReduceProject(114584), AssistantEventArgs.ReduceProject(headPart, MenuItemTable.ReduceProject(headPart) - SolutionSite.ReduceProject(114588)))
                        QueueContext.ReduceProject(contour, AssistantEventArgs.ReduceProject(tailPart, SolutionSite.ReduceProject(114592)))
                    End If
                    passCount += SolutionSite.ReduceProject(114596)
                    If If(maxPasses = SolutionSite.ReduceProject(114600), 1, 0) = SolutionSite.ReduceProject(114604) And If(passCount < maxPasses, 1, 0) = SolutionSite.ReduceProject(114608) Then
                        Exit Do
                    End If
                    joinedLength = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(contour))
                    If mode = SolutionSite.ReduceProject(114612) And joinedLength < targetLength * SolutionSite.aaa(114616) Then
                        Exit Do
                    End If
                    If Not (joinedLength < targetLength) Then
                        Continue While
                    End If
                    Exit Do
                End If
                If RegistryQueue.ReduceProject(stepSize, Decimal.Zero) = SolutionSite.ReduceProject(114624) Or iterations > SolutionSite.ReduceProject(114628) Then
                    Return result
                End If
                stepSize = TextFileProvider.ReduceProject(stepSize, CDec(SolutionSite.ReduceProject(114632)))
                If ConditionDictionaryDatabaseLayout.ReduceProject(scanY) > maxY And joinedLength = SolutionSite.aaa(114636) Then
                    scanY = DeviceInvokerDatabaseLayout.ReduceProject(scanY, stepSize)
                ElseIf ConditionDictionaryDatabaseLayout.ReduceProject(scanY) < minY And joinedLength = SolutionSite.aaa(114644) Then
                    scanY = PathList.ReduceProject(scanY, stepSize)
                ElseIf joinedLength > targetLength Then
                    ' A piece that is too long narrows the next scans to joined, and scanY moves
                    ' by direction × stepSize.
                    ordered = PathCollection.ReduceProject(joined)
                    scanY = DeviceInvokerDatabaseLayout.ReduceProject(scanY, SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), stepSize))
                    lastDirection = direction
                ElseIf joinedLength <> SolutionSite.aaa(114652) Then
                    scanY = PathList.ReduceProject(scanY, SolutionOptionsDatabaseLayout.ReduceProject(CDec(direction), stepSize))
                    lastDirection = SolutionSite.ReduceProject(114660) - direction
                Else
                    scanY = PathList.ReduceProject(scanY, SolutionOptionsDatabaseLayout.ReduceProject(CDec(lastDirection), stepSize))
                End If
            Loop
            Exit While
        End While
        Return result
    End Function

    ''' <summary>
    ''' One ranked entry. lockInitialized holds a crossing point, je an index, and jd the key the
    ''' lists are sorted by. In the selection ranking, je is a point index and jd a distance from
    ''' corner; in the sweeps, je is the index of the crossed segment's end point in ordered.
    ''' </summary>
    Friend Class DialogConverter
        ''' <summary>
        ''' The crossing point for a hit; left unset by the selection ranking, which only fills je
        ''' and jd.
        ''' </summary>
        Public lockInitialized As FormSerializer
        ''' <summary>
        ''' Sort key compared by the Comparison lambdas; ties keep whatever order List sorting
        ''' leaves them in.
        ''' </summary>
        Public jd As Double
        ''' <summary>
        ''' Index into the list the hit was found on. In SplitAlongX and SplitAlongY it is later
        ''' overwritten with an aq tag value.
        ''' </summary>
        Public je As Integer
    End Class

    ''' <summary>
    ''' Groups two DialogConverter entries, lockInitialized and logSet.
    ''' </summary>
    Friend Class AssistantType
        Public lockInitialized As DialogConverter
        Public logSet As DialogConverter
    End Class

End Module
