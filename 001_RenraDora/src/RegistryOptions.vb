' Divides a closed outline of table points into pieces of a requested area by moving a straight
' cut line across it until the piece on one side matches the target. The parameterless
' ReduceProject runs the ContextDictionary and TemplateScope checks, shows frmContourParcelCut and
' passes the form to ReduceProject(config), which builds and trims the outline and then calls the
' sweeps in a fixed order. The ReduceProject sweeps move the cut along X and the OrderBookmark
' sweeps move it along Y. Each sweep takes the outline ByRef and, after an accepted piece, splices
' the crossing points in and restarts on the remainder. QueueOptions carries a candidate point,
' its list index and its sort distance.
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.DatabaseServices

Friend Module RegistryOptions

    ''' <summary>
    ''' Holds one candidate for sorting: lockInitialized is the point, distance is the sort key and
    ''' Index is a list position. In the corner step of ReduceProject(config), Index is a position
    ''' in points. In the sweeps it is the index in ordered of the segment end where the cut
    ''' crossed. The result-returning sweeps later overwrite it with an aq value, so the crossing
    ''' points are spliced into polygon at positions taken from vertex numbers.
    ''' </summary>
    Friend Class QueueOptions
        Public lockInitialized As AssemblyScope
        Public distance As Double
        Public Index As Integer
    End Class

    Friend Class OutlineHelper
        Public lockInitialized As QueueOptions
        Public logSet As QueueOptions
    End Class

    ''' <summary>
    ''' Entry command. The checks run in a fixed order: the fe test, which stops on False; the first
    ''' TemplateScope test with its prompt; ContextDictionary.acm; and a second TemplateScope test.
    ''' Any answer to the prompt other than the accepted one returns at once, and the accepted one
    ''' opens StreamLayout. The parcel form is reached only if TemplateScope reports True after acm.
    ''' </summary>
    Friend Sub ReduceProject()
        ' On a False fe check, the value from fe.aan() is handed to AspectProvider.ReduceProject
        ' and the command ends without looking at the returned DialogResult.
        If Not ContextDictionary.fe.ReduceProject() Then
            Dim answer As DialogResult = AspectProvider.ReduceProject(ContextDictionary.fe.aan())
            Return
        End If
        Dim config As frmContourParcelCut
        If Not TemplateScope.ReduceProject() Then
            ' Exceptions raised while building or showing the prompt, or from the StreamLayout
            ' dialog, are caught and dropped. Control then falls through to acm and the second
            ' check instead of ending the command.
            Try
                ' The prompt text is assembled from OutlineProvider strings and
                ' TemplateScope.lockInitialized, with its buttons and icon cast from DriveQueue
                ' values to MessageBoxButtons and MessageBoxIcon. The answer is converted to
                ' Integer so it can be compared with a DriveQueue value.
                Dim choice As Integer = CInt(PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(15238), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14951))), OutlineProvider.ReduceProject(13905), CType(DriveQueue.ReduceProject(112104), MessageBoxButtons), CType(DriveQueue.ReduceProject(112108), MessageBoxIcon)))
                If choice = DriveQueue.ReduceProject(112112) Then
                    Dim registration As DialogResult = AspectProvider.ReduceProject(New StreamLayout())
                Else
                    Return
                End If
            Catch ex As Exception
            End Try
        End If
        ' acm runs on every path that gets this far. TemplateScope is then asked again, because
        ' only this later answer decides whether the form is shown. A False here ends the command
        ' without any message.
        ContextDictionary.acm()
        If Not TemplateScope.ReduceProject() Then
            Return
        End If
        ' The form is passed to AspectProvider.ReduceProject, and cutting starts only when the
        ' returned result, as Integer, equals a DriveQueue value. The id list from the cut is kept
        ' only in a local.
        config = New frmContourParcelCut()
        If CInt(AspectProvider.ReduceProject(config)) = DriveQueue.ReduceProject(112116) Then
            Dim ids As List(Of ObjectId) = ReduceProject(config)
        End If
    End Sub

    ''' <summary>
    ''' Turns the form input into an outline and drives the sweeps. Order matters: indexes is
    ''' rotated and trimmed before it picks the outline start, the outline is trimmed by the first
    ''' and last corner rays before its area is taken, and targetArea is adjusted for mode only once
    ''' that area is known. The returned list holds the ids gathered from the sweeps and, when one
    ''' of the final tests applies, the id of the drawn remainder.
    ''' </summary>
    Friend Function ReduceProject(ByVal config As frmContourParcelCut) As List(Of ObjectId)
        Dim angle, area, directionX As Decimal
        Dim passes As Integer
        Dim wrap As Boolean
        Dim points As List(Of AssemblyScope)
        Dim indexes As List(Of Integer)
        Dim outline As List(Of AssemblyScope)
        Dim parts As Integer
        Dim result As List(Of ObjectId) = FileSite.ReduceProject()
        ' indexes holds positions into points for the corners picked in config.selectedIndexes. It drives
        ' the wrap test, the corner trimming and the start of the outline.
        indexes = ServerProvider.ReduceProject(config.selectedIndexes)
        Dim targetArea As Double
        Dim mode As Integer
        Dim directionY As Decimal
        Dim region As StubTable = config.pointTable
        ' mode comes from ComboBox1 and is compared with DriveQueue values in the mode adjustment,
        ' in every sweep guard, inside the result-returning sweeps and in the final remainder
        ' test. A new mode therefore has to be handled in all of those comparisons.
        mode = LineEventArgs.ReduceProject(config.ComboBox1)
        ' Every entry of indexes is a position in points, and points is built from the table rows
        ' through ProcessAttribute. The corner values written further down go into points, not
        ' into region.
        points = ProcessAttribute.ReduceProject(region.ReduceProject())
        outline = SelectionDictionary.ReduceProject()
        parts = DriveQueue.ReduceProject(112120)
        Dim partCount As Integer
        ' parts keeps its DriveQueue default unless CheckBox1 is set, TextBox1 passes the
        ' FormInvoker test and the parsed count is above DriveQueue.ReduceProject(112124). A
        ' smaller or rejected entry keeps the default without notice. The sweeps compare passes
        ' with parts so they can stop after a given number of pieces.
        If RegistryDictionary.ReduceProject(config.CheckBox1) Then
            If FormInvoker.ReduceProject(CObj(ReferenceHelper.ReduceProject(config.TextBox1))) Then
                partCount = MenuScope.ReduceProject(ContextDictionary.DisposeAspect(ReferenceHelper.ReduceProject(config.TextBox1)))
                If partCount > DriveQueue.ReduceProject(112124) Then
                    parts = partCount
                End If
            End If
        End If
        ' angle is the txtAngle value scaled by the ratio of two DriveQueue.aaa values and held as
        ' Decimal; directionX and directionY derive from it through AssistantQueue and
        ' ResourceResolver. Every ray in this module starts at a point and adds a DriveQueue
        ' length times this pair, so all corner rays and cut lines are parallel.
        angle = CDec(DriveQueue.aaa(112128) * FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(config.txtAngle))) / DriveQueue.aaa(112136))
        directionX = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        directionY = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        ' wrap is seeded from DriveQueue and then set by two tests in turn. The first checks
        ' whether the gap between two entries of indexes is above a threshold. The second checks
        ' whether two entries sit at a fixed position and at the points count less an offset. Both
        ' assign the flag outright, so when both hold, the later one decides.
        wrap = DriveQueue.ReduceProject(112144) <> 0
        If AssemblyInvoker.ReduceProject(indexes, DriveQueue.ReduceProject(112148)) - AssemblyInvoker.ReduceProject(indexes, DriveQueue.ReduceProject(112152)) > DriveQueue.ReduceProject(112156) Then
            wrap = DriveQueue.ReduceProject(112160) <> 0
        End If
        If AssemblyInvoker.ReduceProject(indexes, DriveQueue.ReduceProject(112164)) = DriveQueue.ReduceProject(112168) And AssemblyInvoker.ReduceProject(indexes, DriveQueue.ReduceProject(112172)) = MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(112176) Then
            wrap = DriveQueue.ReduceProject(112180) <> 0
        End If
        ' With wrap set, indexes is passed to ImageResolver first, and wrap is recomputed from its
        ' 0/1 form against DriveQueue.ReduceProject(112184). The recomputed flag, not the original
        ' one, chooses which outline-building loops run below.
        If wrap Then
            ImageResolver.ReduceProject(indexes)
            wrap = (If(wrap, 1, 0) = DriveQueue.ReduceProject(112184))
        End If

        ' This block runs only when the picked corners, as counted for indexes, differ in number
        ' from the table rows. Picking every row therefore skips the corner ordering and both ray
        ' trims.
        If PcitureLoader.ReduceProject(indexes) <> MenuItemResolver.ReduceProject(region.ReduceProject()) Then
            ' The minimum of each coordinate over points is found, and origin is offset from that
            ' minimum by two DriveQueue.aaa amounts. origin is one fixed reference for measuring
            ' every corner line, which is what makes the distances below comparable.
            Dim minY As Double = ImageService.ReduceProject(points, DriveQueue.ReduceProject(112188)).windowCollection
            Dim minX As Double = ImageService.ReduceProject(points, DriveQueue.ReduceProject(112192)).lockInitialized
            For i As Integer = DriveQueue.ReduceProject(112196) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(112200) Step DriveQueue.ReduceProject(112204)
                If ImageService.ReduceProject(points, i).windowCollection < minY Then
                    minY = ImageService.ReduceProject(points, i).windowCollection
                End If
                If ImageService.ReduceProject(points, i).lockInitialized < minX Then
                    minX = ImageService.ReduceProject(points, i).lockInitialized
                End If
            Next
            Dim origin As New AssemblyScope
            origin.lockInitialized = minX - DriveQueue.aaa(112208)
            origin.windowCollection = minY - DriveQueue.aaa(112216)
            Dim distances As List(Of QueueOptions) = ReferenceToken.ReduceProject()
            ' For each picked corner, a line in the cut direction is formed and its distance from
            ' origin is stored with the corner's position in points. All these lines are parallel,
            ' so their distances from one reference place them in order across the cut direction,
            ' as long as origin lies on the same side of all of them.
            For Each pointIndex As Integer In indexes
                Dim corner As AssemblyScope = ImageService.ReduceProject(points, pointIndex)
                Dim start As AssemblyScope = corner
                Dim ending As New AssemblyScope
                ending.lockInitialized = start.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(112224)), directionX))
                ending.windowCollection = start.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(112228)), directionY))
                Dim distance As Double = Line.GetDistanceFromlinePoint(origin, start, ending)
                Dim item As New QueueOptions()
                item.Index = pointIndex
                item.distance = distance
                ToolbarService.ReduceProject(distances, item)
            Next
            ' The comparison is built from the two strict distance comparisons. Two equal
            ' distances therefore give the same value in both directions and count as a tie.
            BitmapEventArgs.ReduceProject(distances, New Comparison(Of QueueOptions)(Function(itemA, itemB) CInt(CUInt(If(itemA.distance < itemB.distance, 1, 0)) > CUInt(DriveQueue.ReduceProject(114656))) - CInt(CUInt(If(itemA.distance > itemB.distance, 1, 0)) > CUInt(DriveQueue.ReduceProject(114656)))))
            ' nearIndex and farIndex are the corners at the two ends of the sorted list, read at a
            ' DriveQueue position and at the list count less an offset. PaneConverter then finds
            ' where each of them sits inside indexes.
            Dim nearIndex As Integer = DeploymentEditor.ReduceProject(distances, DriveQueue.ReduceProject(112232)).Index
            Dim farIndex As Integer = DeploymentEditor.ReduceProject(distances, PartitionInfo.ReduceProject(distances) - DriveQueue.ReduceProject(112236)).Index
            Dim cutStart As Integer = PaneConverter.ReduceProject(indexes, nearIndex)
            Dim cutEnd As Integer = PaneConverter.ReduceProject(indexes, farIndex) + DriveQueue.ReduceProject(112240)
            ' Whichever extreme corner comes first in indexes starts the kept run.
            ' SelectionConverter is applied from a DriveQueue position up to that corner, then
            ' from just past the other corner to the end, so indexes keeps the corners between the
            ' two extremes. The second boundary is looked up again after the first call, so it
            ' reflects indexes as that call left it.
            If cutStart < cutEnd Then
                cutStart = PaneConverter.ReduceProject(indexes, nearIndex)
                SelectionConverter.ReduceProject(indexes, DriveQueue.ReduceProject(112244), cutStart)
                cutEnd = PaneConverter.ReduceProject(indexes, farIndex) + DriveQueue.ReduceProject(112248)
                Dim remaining As Integer = PcitureLoader.ReduceProject(indexes)
                SelectionConverter.ReduceProject(indexes, cutEnd, PcitureLoader.ReduceProject(indexes) - cutEnd)
            Else
                cutStart = PaneConverter.ReduceProject(indexes, farIndex)
                SelectionConverter.ReduceProject(indexes, DriveQueue.ReduceProject(112252), cutStart)
                cutEnd = PaneConverter.ReduceProject(indexes, nearIndex) + DriveQueue.ReduceProject(112256)
                Dim remaining As Integer = PcitureLoader.ReduceProject(indexes)
                SelectionConverter.ReduceProject(indexes, cutEnd, PcitureLoader.ReduceProject(indexes) - cutEnd)
            End If
            ' Each corner left in indexes gets at set to a DriveQueue value and is written back
            ' into points with ResourceStream. The ray trims below copy any outline point whose at
            ' equals a DriveQueue value regardless of keep, which is how these corners stay in the
            ' trimmed outline.
            For Each pointIndex As Integer In indexes
                Dim marked As AssemblyScope = ImageService.ReduceProject(points, pointIndex)
                marked.at = DriveQueue.ReduceProject(112260)
                ResourceStream.ReduceProject(points, pointIndex, marked)
            Next
        End If

        ' targetArea is the requested area from txtXmlArea, parsed through
        ' ContextDictionary.UnregisterProject and FormManager. It is first needed by the mode
        ' adjustment after the outline area is measured.
        targetArea = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ReferenceHelper.ReduceProject(config.txtXmlArea)))
        ' The outline is the points ring rotated to begin at the first entry of indexes. Without
        ' wrap, it takes that point to the end of points and then the start up to just before it.
        ' The wrap branch uses other DriveQueue bounds and steps: one loop starts at the same
        ' corner and the other starts at the points count less an offset.
        If Not wrap Then
            For i As Integer = AssemblyInvoker.ReduceProject(indexes, DriveQueue.ReduceProject(112264)) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(112268) Step DriveQueue.ReduceProject(112272)
                DatabaseManager.ReduceProject(outline, ImageService.ReduceProject(points, i))
            Next
            For i As Integer = DriveQueue.ReduceProject(112276) To AssemblyInvoker.ReduceProject(indexes, DriveQueue.ReduceProject(112280)) - DriveQueue.ReduceProject(112284) Step DriveQueue.ReduceProject(112288)
                DatabaseManager.ReduceProject(outline, ImageService.ReduceProject(points, i))
            Next
        Else
            For i As Integer = AssemblyInvoker.ReduceProject(indexes, DriveQueue.ReduceProject(112292)) To DriveQueue.ReduceProject(112300) Step DriveQueue.ReduceProject(112296)
                DatabaseManager.ReduceProject(outline, ImageService.ReduceProject(points, i))
            Next
            For i As Integer = MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(112304) To AssemblyInvoker.ReduceProject(indexes, DriveQueue.ReduceProject(112308)) + DriveQueue.ReduceProject(112312) Step DriveQueue.ReduceProject(112316)
                DatabaseManager.ReduceProject(outline, ImageService.ReduceProject(points, i))
            Next
        End If

        ' With only part of the contour picked, the outline is closed by re-appending one of its
        ' own points. It is then trimmed by two rays in the cut direction, one from the first and
        ' one from the last remaining picked corner. Each trim walks the closed outline segment by
        ' segment and switches copying on and off at each counted crossing, so only the stretch
        ' bounded by the two corner lines survives.
        If PcitureLoader.ReduceProject(indexes) <> MenuItemResolver.ReduceProject(region.ReduceProject()) Then
            DatabaseManager.ReduceProject(outline, ImageService.ReduceProject(outline, DriveQueue.ReduceProject(112320)))
            Dim firstCorner As AssemblyScope = ImageService.ReduceProject(points, AssemblyInvoker.ReduceProject(indexes, DriveQueue.ReduceProject(112324)))
            Dim lastCorner As AssemblyScope = ImageService.ReduceProject(points, AssemblyInvoker.ReduceProject(indexes, PcitureLoader.ReduceProject(indexes) - DriveQueue.ReduceProject(112328)))
            Dim firstEnd As New AssemblyScope
            firstEnd.lockInitialized = firstCorner.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(112332)), directionX))
            firstEnd.windowCollection = firstCorner.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(112336)), directionY))
            Dim lastEnd As New AssemblyScope
            lastEnd.lockInitialized = lastCorner.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(112340)), directionX))
            lastEnd.windowCollection = lastCorner.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(112344)), directionY))
            Dim tolerance As Double = DriveQueue.aaa(112348)
            Dim trimmed As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
            firstCorner.aq = DriveQueue.ReduceProject(112356)
            Dim keep As Boolean = DriveQueue.ReduceProject(112360) <> 0
            ' keep starts from a DriveQueue value. segStart is copied when keep is set or when its
            ' at equals a DriveQueue value, so the picked corners are kept even inside a stretch
            ' where copying is off.
            For i As Integer = DriveQueue.ReduceProject(112364) To MenuItemResolver.ReduceProject(outline) - DriveQueue.ReduceProject(112368) Step DriveQueue.ReduceProject(112388)
                Dim crossing As New AssemblyScope
                Dim segStart As AssemblyScope = ImageService.ReduceProject(outline, i - DriveQueue.ReduceProject(112372))
                If keep Or segStart.at = DriveQueue.ReduceProject(112376) Then
                    DatabaseManager.ReduceProject(trimmed, segStart)
                End If
                Dim segEnd As AssemblyScope = ImageService.ReduceProject(outline, i)
                If Line.GetWayNewFromSegment(segStart, segEnd, firstCorner, firstEnd, crossing) Then
                    ' A crossing within tolerance of firstCorner in both coordinates is the ray's
                    ' own start vertex and is ignored. Any other crossing gets aq set, flips keep
                    ' and is itself copied, so the cut edge becomes part of the outline. Example
                    ' with a tolerance of 0.01: firstCorner (10, 5) and crossing (10.004, 5.002)
                    ' is ignored, while (10, 8) counts because its Y differs by 3.
                    If ClientDesigner.ReduceProject(firstCorner.lockInitialized - crossing.lockInitialized) > tolerance Or ClientDesigner.ReduceProject(firstCorner.windowCollection - crossing.windowCollection) > tolerance Then
                        crossing.aq = DriveQueue.ReduceProject(112380)
                        keep = (If(keep, 1, 0) = DriveQueue.ReduceProject(112384))
                        DatabaseManager.ReduceProject(trimmed, crossing)
                    End If
                End If
            Next
            ' If the first trim produced exactly as many points as there are picked corners, the
            ' original outline is kept. Otherwise trimmed replaces it and is closed again by
            ' re-appending a point before the second ray runs over it.
            If MenuItemResolver.ReduceProject(trimmed) = PcitureLoader.ReduceProject(indexes) Then
                trimmed = outline
            Else
                outline = trimmed
                DatabaseManager.ReduceProject(outline, ImageService.ReduceProject(outline, DriveQueue.ReduceProject(112392)))
            End If
            trimmed = SelectionDictionary.ReduceProject()
            keep = DriveQueue.ReduceProject(112396) <> 0
            ' The second trim repeats the walk with the ray from lastCorner toward lastEnd,
            ' starting from a fresh list with keep reset. Its result replaces outline without any
            ' count check.
            For i As Integer = DriveQueue.ReduceProject(112400) To MenuItemResolver.ReduceProject(outline) - DriveQueue.ReduceProject(112404) Step DriveQueue.ReduceProject(112424)
                Dim crossing As New AssemblyScope
                Dim segStart As AssemblyScope = ImageService.ReduceProject(outline, i - DriveQueue.ReduceProject(112408))
                If keep Or segStart.at = DriveQueue.ReduceProject(112412) Then
                    DatabaseManager.ReduceProject(trimmed, segStart)
                End If
                Dim segEnd As AssemblyScope = ImageService.ReduceProject(outline, i)
                If Line.GetWayNewFromSegment(segStart, segEnd, lastCorner, lastEnd, crossing) Then
                    If ClientDesigner.ReduceProject(lastCorner.lockInitialized - crossing.lockInitialized) > tolerance Or ClientDesigner.ReduceProject(lastCorner.windowCollection - crossing.windowCollection) > tolerance Then
                        crossing.aq = DriveQueue.ReduceProject(112416)
                        keep = (If(keep, 1, 0) = DriveQueue.ReduceProject(112420))
                        DatabaseManager.ReduceProject(trimmed, crossing)
                    End If
                End If
            Next
            outline = trimmed
        End If

        area = CDec(ClientDesigner.ReduceProject(Line.GetArea(outline)))
        ' In this mode the requested area only sets the number of pieces, and targetArea
        ' becomes the exact share. Example: an area of 1000 with 300 requested gives 1000 \
        ' 300 = 3 pieces, so each parcel gets 333.33. A requested area that rounds to 0 is kept as
        ' it is.
        If mode = DriveQueue.ReduceProject(112428) AndAlso StubOptions.ReduceProject(targetArea) <> 0 Then
            Dim pieces As Integer = CInt(BuilderStream.ReduceProject(area) \ StubOptions.ReduceProject(targetArea))
            If pieces > 0 Then
                targetArea = ActivityAttribute.ReduceProject(FormDesigner.ReduceProject(area, CDec(pieces)))
            End If
        End If
        ' If the outline is not larger than one share, nothing is cut. For example, with an area
        ' of 250 and a targetArea of 300, the method returns result as FileSite created it and
        ' draws no piece.
        If ActivityAttribute.ReduceProject(area) <= targetArea Then
            Return result
        End If
        ' passes is reset here and handed ByRef to every sweep, which adds to it for each accepted
        ' piece. Each guard below therefore sees the running total across all sweeps made so far.
        passes = DriveQueue.ReduceProject(112432)
        ' The sweeps run in a fixed order on the same outline: two X sweeps with DriveQueue-chosen
        ' horizontal flags, then two Y sweeps. Each takes outline ByRef, so a later sweep
        ' continues on what the previous one left, and area is measured again after each call.
        PluginStack.ReduceProject(result, ReduceProject(outline, targetArea, angle, DriveQueue.ReduceProject(112436) <> 0, mode, passes, parts))
        area = CDec(ClientDesigner.ReduceProject(Line.GetArea(outline)))
        ' A further sweep runs only when three things hold. First, it is not the case that the
        ' share mode applies with the remainder below targetArea times a DriveQueue.aaa factor.
        ' Second, the remainder is still above targetArea. Third, the part-count stop built from
        ' parts and passes < parts does not apply. The same three tests, in the same shape, gate
        ' every later call in this cascade.
        If Not (mode = DriveQueue.ReduceProject(112440) And ActivityAttribute.ReduceProject(area) < targetArea * DriveQueue.aaa(112444)) _
            AndAlso ActivityAttribute.ReduceProject(area) > targetArea _
            AndAlso Not ((If(parts = DriveQueue.ReduceProject(112452), 1, 0) = DriveQueue.ReduceProject(112456)) And (If(passes < parts, 1, 0) = DriveQueue.ReduceProject(112460))) Then
            PluginStack.ReduceProject(result, ReduceProject(outline, targetArea, angle, DriveQueue.ReduceProject(112464) <> 0, mode, passes, parts))
            area = CDec(ClientDesigner.ReduceProject(Line.GetArea(outline)))
            ' This area test calls Line.GetArea(outline) again instead of reading area, which
            ' holds the same measurement of the outline left by the second sweep.
            If Not (mode = DriveQueue.ReduceProject(112468) And ActivityAttribute.ReduceProject(area) < targetArea * DriveQueue.aaa(112472)) _
                AndAlso ClientDesigner.ReduceProject(Line.GetArea(outline)) > targetArea _
                AndAlso Not ((If(parts = DriveQueue.ReduceProject(112480), 1, 0) = DriveQueue.ReduceProject(112484)) And (If(passes < parts, 1, 0) = DriveQueue.ReduceProject(112488))) Then
                PluginStack.ReduceProject(result, OrderBookmark(outline, targetArea, angle, DriveQueue.ReduceProject(112492) <> 0, mode, passes, parts))
                area = CDec(ClientDesigner.ReduceProject(Line.GetArea(outline)))
                If Not (mode = DriveQueue.ReduceProject(112496) And ActivityAttribute.ReduceProject(area) < targetArea * DriveQueue.aaa(112500)) _
                    AndAlso ClientDesigner.ReduceProject(Line.GetArea(outline)) > targetArea _
                    AndAlso Not ((If(parts = DriveQueue.ReduceProject(112508), 1, 0) = DriveQueue.ReduceProject(112512)) And (If(passes < parts, 1, 0) = DriveQueue.ReduceProject(112516))) Then
                    PluginStack.ReduceProject(result, OrderBookmark(outline, targetArea, angle, DriveQueue.ReduceProject(112520) <> 0, mode, passes, parts))
                End If
            End If
        End If

        ' The remainder is drawn at most once, through the first branch that applies. The branches
        ' are: the share mode with a small remainder and a specific parts value; a remainder
        ' within DriveQueue.aaa(112548) of targetArea with a specific parts value; a remainder
        ' above targetArea when the parts = passes test matches a DriveQueue value; or a
        ' DatabaseToken value above a DriveQueue.aaa threshold. Each branch adds the drawn id to
        ' result.
        area = CDec(ClientDesigner.ReduceProject(Line.GetArea(outline)))
        If mode = DriveQueue.ReduceProject(112524) And ActivityAttribute.ReduceProject(area) < targetArea * DriveQueue.aaa(112528) And parts = DriveQueue.ReduceProject(112536) Then
            ToolbarSerializer.ReduceProject(result, TemplateScope.OrderBookmark(outline, "", DriveQueue.ReduceProject(112540), DriveQueue.ReduceProject(112544) <> 0))
        ElseIf ClientDesigner.ReduceProject(ActivityAttribute.ReduceProject(area) - targetArea) < DriveQueue.aaa(112548) And parts = DriveQueue.ReduceProject(112556) Then
            ToolbarSerializer.ReduceProject(result, TemplateScope.OrderBookmark(outline, "", DriveQueue.ReduceProject(112560), DriveQueue.ReduceProject(112564) <> 0))
        ElseIf ActivityAttribute.ReduceProject(area) > targetArea And (If(parts = passes, 1, 0) = DriveQueue.ReduceProject(112568)) Then
            ToolbarSerializer.ReduceProject(result, TemplateScope.OrderBookmark(outline, "", DriveQueue.ReduceProject(112572), DriveQueue.ReduceProject(112576) <> 0))
        ElseIf ActivityAttribute.ReduceProject(DatabaseToken.ReduceProject(area)) > DriveQueue.aaa(112580) Then
            ToolbarSerializer.ReduceProject(result, TemplateScope.OrderBookmark(outline, "", DriveQueue.ReduceProject(112588), DriveQueue.ReduceProject(112592) <> 0))
        End If
        Return result
    End Function

    ''' <summary>
    ''' Cuts one piece off polygon by casting rays in the cut direction from its vertices, then
    ''' recurses on the rest. It searches two views of the ring: sourcePoints, and reversedPoints,
    ''' which is closed with a re-appended point and passed to DirectoryScope. It keeps whichever
    ''' candidate's area is closer to targetArea. polygon is edited through the caller's list, and
    ''' recursion ends once the remainder's area is below targetArea.
    ''' </summary>
    Private Sub ReduceProject(ByVal polygon As List(Of AssemblyScope), ByVal targetArea As Double, ByVal angle As Decimal)
        Dim firstArea, secondArea, orientation As Double
        Dim useSecond As Boolean
        Dim directionX As Decimal = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        Dim tolerance As Double
        Dim found As Boolean
        Dim second As Integer
        Dim corners, reversedPoints, sourcePoints As List(Of AssemblyScope)
        Dim first As Integer
        Dim directionY As Decimal = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        reversedPoints = ProcessAttribute.ReduceProject(polygon)
        sourcePoints = ProcessAttribute.ReduceProject(polygon)
        DatabaseManager.ReduceProject(reversedPoints, ImageService.ReduceProject(reversedPoints, DriveQueue.ReduceProject(112596)))
        DirectoryScope.ReduceProject(reversedPoints)
        tolerance = DriveQueue.aaa(112600)
        first = DriveQueue.ReduceProject(112608)
        second = DriveQueue.ReduceProject(112612)
        Dim firstPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        firstArea = DriveQueue.aaa(112616)
        secondArea = DriveQueue.aaa(112624)
        found = DriveQueue.ReduceProject(112632) <> 0
        useSecond = (DriveQueue.ReduceProject(112636) And &HFF) <> 0

        ' For each vertex of sourcePoints, a ray is cast and the segments of reversedPoints are
        ' scanned for the first crossing that is not the vertex itself. The candidate piece is
        ' built in three steps: a range of reversedPoints ending before that segment, passed to
        ' DirectoryScope; then a range of sourcePoints up to the vertex; then the crossing point,
        ' which closes the piece along the ray.
        While first < MenuItemResolver.ReduceProject(sourcePoints) - DriveQueue.ReduceProject(112712)
            Dim start As AssemblyScope = ImageService.ReduceProject(sourcePoints, first)
            Dim ending As New AssemblyScope
            ending.lockInitialized = start.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(112640)), directionX))
            ending.windowCollection = start.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(112644)), directionY))
            Dim crossing As New AssemblyScope
            For j As Integer = DriveQueue.ReduceProject(112648) To MenuItemResolver.ReduceProject(reversedPoints) - DriveQueue.ReduceProject(112652) Step DriveQueue.ReduceProject(112704)
                Dim segStart As AssemblyScope = ImageService.ReduceProject(reversedPoints, j - DriveQueue.ReduceProject(112656))
                Dim segEnd As AssemblyScope = ImageService.ReduceProject(reversedPoints, j)
                If Line.GetWayNewFromSegment(segStart, segEnd, start, ending, crossing) Then
                    If ClientDesigner.ReduceProject(start.lockInitialized - crossing.lockInitialized) > tolerance Or ClientDesigner.ReduceProject(start.windowCollection - crossing.windowCollection) > tolerance Then
                        ClientSite.ReduceProject(firstPart)
                        BuilderQueue.ReduceProject(firstPart, EditorList.ReduceProject(reversedPoints, DriveQueue.ReduceProject(112660), j - DriveQueue.ReduceProject(112664)))
                        DirectoryScope.ReduceProject(firstPart)
                        BuilderQueue.ReduceProject(firstPart, EditorList.ReduceProject(sourcePoints, DriveQueue.ReduceProject(112668), first + DriveQueue.ReduceProject(112672)))
                        DatabaseManager.ReduceProject(firstPart, crossing)
                        Dim partArea As Double = ClientDesigner.ReduceProject(Line.GetArea(firstPart))
                        ' A candidate above targetArea ends the whole search with found set and
                        ' its area stored. A smaller candidate has its area kept when that area
                        ' differs from a DriveQueue.aaa value, is rebuilt from the same ranges,
                        ' and the scan moves to the next vertex. firstPart therefore ends up
                        ' holding the last candidate tried.
                        If partArea > targetArea Then
                            firstArea = partArea
                            found = DriveQueue.ReduceProject(112676) <> 0
                            Exit While
                        End If
                        If partArea <> DriveQueue.aaa(112680) Then
                            firstArea = partArea
                        End If
                        ClientSite.ReduceProject(firstPart)
                        BuilderQueue.ReduceProject(firstPart, EditorList.ReduceProject(reversedPoints, DriveQueue.ReduceProject(112688), j - DriveQueue.ReduceProject(112692)))
                        DirectoryScope.ReduceProject(firstPart)
                        BuilderQueue.ReduceProject(firstPart, EditorList.ReduceProject(sourcePoints, DriveQueue.ReduceProject(112696), first + DriveQueue.ReduceProject(112700)))
                        DatabaseManager.ReduceProject(firstPart, crossing)
                        Exit For
                    End If
                End If
            Next
            first += DriveQueue.ReduceProject(112708)
        End While

        Dim secondPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        ' The second search swaps the roles: rays start at reversedPoints vertices and cross
        ' sourcePoints segments. This gives the candidate cut from the other way around the ring.
        While second < MenuItemResolver.ReduceProject(reversedPoints) - DriveQueue.ReduceProject(112788)
            Dim crossing As New AssemblyScope
            Dim start As AssemblyScope = ImageService.ReduceProject(reversedPoints, second)
            Dim ending As New AssemblyScope
            ending.lockInitialized = start.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(112716)), directionX))
            ending.windowCollection = start.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(112720)), directionY))
            For j As Integer = DriveQueue.ReduceProject(112724) To MenuItemResolver.ReduceProject(sourcePoints) - DriveQueue.ReduceProject(112728) Step DriveQueue.ReduceProject(112780)
                Dim segStart As AssemblyScope = ImageService.ReduceProject(sourcePoints, j - DriveQueue.ReduceProject(112732))
                Dim segEnd As AssemblyScope = ImageService.ReduceProject(sourcePoints, j)
                If Line.GetWayNewFromSegment(segStart, segEnd, start, ending, crossing) Then
                    If ClientDesigner.ReduceProject(start.lockInitialized - crossing.lockInitialized) > tolerance Or ClientDesigner.ReduceProject(start.windowCollection - crossing.windowCollection) > tolerance Then
                        ClientSite.ReduceProject(secondPart)
                        BuilderQueue.ReduceProject(secondPart, EditorList.ReduceProject(sourcePoints, DriveQueue.ReduceProject(112736), j - DriveQueue.ReduceProject(112740)))
                        DirectoryScope.ReduceProject(secondPart)
                        BuilderQueue.ReduceProject(secondPart, EditorList.ReduceProject(reversedPoints, DriveQueue.ReduceProject(112744), second + DriveQueue.ReduceProject(112748)))
                        DatabaseManager.ReduceProject(secondPart, crossing)
                        Dim partArea As Double = ClientDesigner.ReduceProject(Line.GetArea(secondPart))
                        If partArea > targetArea Then
                            secondArea = partArea
                            found = DriveQueue.ReduceProject(112752) <> 0
                            Exit While
                        End If
                        If partArea <> DriveQueue.aaa(112756) Then
                            secondArea = partArea
                        End If
                        ClientSite.ReduceProject(secondPart)
                        BuilderQueue.ReduceProject(secondPart, EditorList.ReduceProject(sourcePoints, DriveQueue.ReduceProject(112764), j - DriveQueue.ReduceProject(112768)))
                        DirectoryScope.ReduceProject(secondPart)
                        BuilderQueue.ReduceProject(secondPart, EditorList.ReduceProject(reversedPoints, DriveQueue.ReduceProject(112772), second + DriveQueue.ReduceProject(112776)))
                        DatabaseManager.ReduceProject(secondPart, crossing)
                        Exit For
                    End If
                End If
            Next
            second += DriveQueue.ReduceProject(112784)
        End While

        ' The candidate whose area is closer to targetArea wins. Example: targetArea 500,
        ' firstArea 440 and secondArea 470 give differences of 60 and 30. Since 30 is smaller,
        ' secondPart is used, and useSecond is set from a DriveQueue value masked to its low byte.
        If ClientDesigner.ReduceProject(targetArea - secondArea) < ClientDesigner.ReduceProject(targetArea - firstArea) Then
            firstPart = secondPart
            firstArea = secondArea
            useSecond = (DriveQueue.ReduceProject(112792) And &HFF) <> 0
        End If
        ' orientation is the value fe.aap gives for the chosen piece. Its comparison with a
        ' DriveQueue.aaa threshold decides whether corners is passed to DirectoryScope. A second,
        ' matching test later decides which corners go into the last places of firstPart, so the
        ' two tests must stay alike.
        orientation = ContextDictionary.fe.aap(firstPart)
        ' corners collects four points of the chosen piece: one at a DriveQueue position and three
        ' counted back from its end by DriveQueue offsets.
        corners = SelectionDictionary.ReduceProject()
        DatabaseManager.ReduceProject(corners, ImageService.ReduceProject(firstPart, DriveQueue.ReduceProject(112796)))
        DatabaseManager.ReduceProject(corners, ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112800)))
        DatabaseManager.ReduceProject(corners, ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112804)))
        DatabaseManager.ReduceProject(corners, ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112808)))
        If orientation < DriveQueue.aaa(112812) Then
            DirectoryScope.ReduceProject(corners)
        End If
        ' Each vertex of the chosen piece that matches a polygon vertex within tolerance in both
        ' coordinates is handed, with its polygon index, to RegistryService, stopping at the first
        ' match. This runs before the crossing points are inserted, so the insertion indices below
        ' refer to polygon as RegistryService left it. The X test reads polygonPoint and the Y
        ' test re-reads polygon(k); both refer to the same vertex.
        For i As Integer = DriveQueue.ReduceProject(112820) To MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112824) Step DriveQueue.ReduceProject(112840)
            Dim partPoint As AssemblyScope = ImageService.ReduceProject(firstPart, i)
            For k As Integer = DriveQueue.ReduceProject(112828) To MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(112832) Step DriveQueue.ReduceProject(112836)
                Dim polygonPoint As AssemblyScope = ImageService.ReduceProject(polygon, k)
                If ClientDesigner.ReduceProject(polygonPoint.lockInitialized - partPoint.lockInitialized) < tolerance And ClientDesigner.ReduceProject(ImageService.ReduceProject(polygon, k).windowCollection - partPoint.windowCollection) < tolerance Then
                    RegistryService.ReduceProject(polygon, k)
                    Exit For
                End If
            Next
        Next
        ' Two entries near the end of firstPart are overwritten with points taken from corners.
        ' Which corners go where depends on the same orientation test used for the DirectoryScope
        ' call above.
        If orientation < DriveQueue.aaa(112844) Then
            ResourceStream.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112852), ImageService.ReduceProject(corners, DriveQueue.ReduceProject(112856)))
            ResourceStream.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112860), ImageService.ReduceProject(corners, DriveQueue.ReduceProject(112864)))
        Else
            ResourceStream.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112868), ImageService.ReduceProject(corners, DriveQueue.ReduceProject(112872)))
            ResourceStream.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112876), ImageService.ReduceProject(corners, DriveQueue.ReduceProject(112880)))
        End If
        ' useSecond is set when the second search won. It picks the DriveQueue index and the
        ' firstPart entries used to put the crossing points back into polygon: one goes in through
        ' DockingPaneInvoker at a fixed index and the other is appended.
        If useSecond Then
            DockingPaneInvoker.ReduceProject(polygon, DriveQueue.ReduceProject(112884), ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112888)))
            DatabaseManager.ReduceProject(polygon, ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112892)))
        Else
            DockingPaneInvoker.ReduceProject(polygon, DriveQueue.ReduceProject(112896), ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112900)))
            DatabaseManager.ReduceProject(polygon, ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(112904)))
        End If
        ' The piece is drawn first. The recursion test then uses polygon after all edits, so the
        ' final remainder below targetArea is never drawn by this Sub.
        Dim polylineId As ObjectId = TemplateScope.OrderBookmark(firstPart, "", DriveQueue.ReduceProject(112908), DriveQueue.ReduceProject(112912) <> 0)
        If ClientDesigner.ReduceProject(Line.GetArea(polygon)) < targetArea Then
            Return
        End If
        ReduceProject(polygon, targetArea, angle)
    End Sub

    ''' <summary>
    ''' X sweep without a result list. Each outer round finds the extreme vertex, rebuilds the ring
    ''' from it in a chosen winding, and then moves the cut position cutX, cutting the ring and
    ''' measuring the piece until one lands within tolerance of targetArea. An accepted piece is
    ''' drawn, polygon is spliced into the remainder and the outer loop restarts. If stepSize
    ''' collapses or attempts run out, the Sub returns with polygon as it stands.
    ''' </summary>
    Private Sub ReduceProject(ByRef polygon As List(Of AssemblyScope), ByVal targetArea As Double, ByVal angle As Decimal, ByVal horizontal As Boolean)
        Dim firstCrossing As QueueOptions = Nothing
        Dim secondCrossing As QueueOptions = Nothing
        Dim hit As New AssemblyScope
        Dim turn As Double
        Dim cutX, cutY, stepSize As Decimal
        Dim directionX As Decimal = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        Dim tolerance As Double
        Dim previousIndex, nextIndex As Integer
        Dim clockwise As Boolean
        Dim attempts As Integer
        Dim ordered As List(Of AssemblyScope)
        Dim maxX, maxY, minX As Double
        Dim extremeIndex As Integer
        Dim minY As Double
        Dim bottomFar, bottomNear, leftFar, leftNear As AssemblyScope
        Dim stepDirection, lastDirection As Integer
        Dim directionY As Decimal = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        tolerance = DriveQueue.aaa(112916)
        Dim restart As Boolean
        Do
            restart = False
            extremeIndex = DriveQueue.ReduceProject(112924)
            minY = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(112928)).windowCollection
            maxY = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(112932)).windowCollection
            minX = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(112936)).lockInitialized
            maxX = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(112940)).lockInitialized
            Dim extremeY As Double = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(112944)).windowCollection
            ' With horizontal set, the extreme vertex has the lowest X, with ties going to the
            ' lower Y; otherwise it has the highest X, again with ties going to the lower Y. VB's
            ' And binds tighter than Or, so each test reads as "X better, or X equal and Y lower".
            ' Example: with minX already 2 and extremeY 5, a vertex (2, 3) takes over because 3 <
            ' 5, while (2, 7) does not.
            For i As Integer = DriveQueue.ReduceProject(112948) To MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(112952) Step DriveQueue.ReduceProject(112956)
                If horizontal Then
                    If ImageService.ReduceProject(polygon, i).lockInitialized < minX Or ImageService.ReduceProject(polygon, i).lockInitialized = minX And ImageService.ReduceProject(polygon, i).windowCollection < extremeY Then
                        minX = ImageService.ReduceProject(polygon, i).lockInitialized
                        extremeY = ImageService.ReduceProject(polygon, i).windowCollection
                        extremeIndex = i
                    End If
                    If ImageService.ReduceProject(polygon, i).lockInitialized > maxX Then
                        maxX = ImageService.ReduceProject(polygon, i).lockInitialized
                    End If
                Else
                    If ImageService.ReduceProject(polygon, i).lockInitialized > maxX Or ImageService.ReduceProject(polygon, i).lockInitialized = maxX And ImageService.ReduceProject(polygon, i).windowCollection < extremeY Then
                        maxX = ImageService.ReduceProject(polygon, i).lockInitialized
                        extremeY = ImageService.ReduceProject(polygon, i).windowCollection
                        extremeIndex = i
                    End If
                    If ImageService.ReduceProject(polygon, i).lockInitialized < minX Then
                        minX = ImageService.ReduceProject(polygon, i).lockInitialized
                    End If
                End If
                If ImageService.ReduceProject(polygon, i).windowCollection > maxY Then
                    maxY = ImageService.ReduceProject(polygon, i).windowCollection
                End If
                If ImageService.ReduceProject(polygon, i).windowCollection < minY Then
                    minY = ImageService.ReduceProject(polygon, i).windowCollection
                End If
            Next
            ordered = SelectionDictionary.ReduceProject()
            ' previousIndex and nextIndex wrap around the ends of polygon, so the turn test always
            ' has two neighbours even when the extreme vertex is the first or last entry.
            If extremeIndex = DriveQueue.ReduceProject(112960) Then
                previousIndex = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(112964)
            Else
                previousIndex = extremeIndex - DriveQueue.ReduceProject(112968)
            End If
            If extremeIndex = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(112972) Then
                nextIndex = DriveQueue.ReduceProject(112976)
            Else
                nextIndex = extremeIndex + DriveQueue.ReduceProject(112980)
            End If
            ' turn is FormInvoker's value for the previous, extreme and next vertex coordinates.
            ' clockwise compares it with a DriveQueue.aaa threshold, using the opposite comparison
            ' when horizontal is False. The walk order therefore depends on both the turn and the
            ' search direction.
            turn = FormInvoker.ReduceProject(ImageService.ReduceProject(polygon, previousIndex).lockInitialized, ImageService.ReduceProject(polygon, previousIndex).windowCollection, ImageService.ReduceProject(polygon, extremeIndex).lockInitialized, ImageService.ReduceProject(polygon, extremeIndex).windowCollection, ImageService.ReduceProject(polygon, nextIndex).lockInitialized, ImageService.ReduceProject(polygon, nextIndex).windowCollection)
            clockwise = turn < DriveQueue.aaa(112984)
            If Not horizontal Then
                clockwise = turn > DriveQueue.aaa(112992)
            End If
            ' ordered is rebuilt to begin at the extreme vertex and list every vertex once. One
            ' branch walks forward from it to the end and then from the start up to it. The other
            ' uses DriveQueue bounds and steps that run from it toward the start and then from the
            ' end back to just after it.
            If clockwise Then
                For i As Integer = extremeIndex To MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113000) Step DriveQueue.ReduceProject(113004)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
                For i As Integer = DriveQueue.ReduceProject(113008) To extremeIndex - DriveQueue.ReduceProject(113012) Step DriveQueue.ReduceProject(113016)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
            Else
                For i As Integer = extremeIndex To DriveQueue.ReduceProject(113024) Step DriveQueue.ReduceProject(113020)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
                For i As Integer = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113028) To extremeIndex + DriveQueue.ReduceProject(113032) Step DriveQueue.ReduceProject(113036)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
            End If
            ' polygon is taken from ordered before ordered gets its re-appended point. Every
            ' crossing Index is a position in ordered, so it also names the same vertex in polygon
            ' when polygon is spliced after a cut.
            polygon = ProcessAttribute.ReduceProject(ordered)
            DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(113040)))
            stepDirection = DriveQueue.ReduceProject(113044)
            ' cutX starts at a DriveQueue fraction of the X range above minX, and cutY does the
            ' same in Y. stepSize starts at the full X width and is divided through FormDesigner
            ' by a DriveQueue value before each move, so the moves shrink as the search narrows.
            ' stepDirection is reset when horizontal is False, so the move made for a too-large
            ' piece changes with the extreme-vertex choice.
            cutX = CDec((maxX - minX) / DriveQueue.aaa(113048) + minX)
            cutY = CDec((maxY - minY) / DriveQueue.aaa(113056) + minY)
            stepSize = CDec(maxX - minX)
            Dim orientation As Double = ContextDictionary.fe.aap(ordered)
            If Not horizontal Then
                stepDirection = DriveQueue.ReduceProject(113064)
            End If
            attempts = DriveQueue.ReduceProject(113068)
            ' Two reference segments follow the minY and minX sides of the bounding box, each
            ' reaching to a DriveQueue.aaa coordinate. The cut line is intersected with the bottom
            ' segment, or with the left one when that fails. The point left in hit is the
            ' reference from which every crossing's sort distance is measured.
            bottomFar = New AssemblyScope()
            bottomFar.lockInitialized = DriveQueue.aaa(113072)
            bottomFar.windowCollection = minY
            bottomNear = New AssemblyScope()
            bottomNear.lockInitialized = minX
            bottomNear.windowCollection = minY
            leftFar = New AssemblyScope()
            leftFar.lockInitialized = minX
            leftFar.windowCollection = DriveQueue.aaa(113080)
            leftNear = New AssemblyScope()
            leftNear.lockInitialized = minX
            leftNear.windowCollection = minY
            lastDirection = DriveQueue.ReduceProject(113088)
            Do
                attempts += DriveQueue.ReduceProject(113092)
                Dim splitState As Integer = DriveQueue.ReduceProject(113096)
                Dim splitIndex As Integer = DriveQueue.ReduceProject(113100)
                Dim cutStart As New AssemblyScope
                cutStart.lockInitialized = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(cutX, Decimal.One))
                cutStart.windowCollection = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(cutY, Decimal.One))
                Dim crossings As List(Of QueueOptions) = ReferenceToken.ReduceProject()
                Dim cutEnd As New AssemblyScope
                cutEnd.lockInitialized = cutStart.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(113104)), directionX))
                cutEnd.windowCollection = cutStart.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(113108)), directionY))
                If Not Line.GetWayNewFromSegmentGauss(cutStart, cutEnd, bottomFar, bottomNear, hit) Then
                    Dim hitLeft As Boolean = Line.GetWayNewFromSegmentGauss(cutStart, cutEnd, leftFar, leftNear, hit)
                End If
                Dim firstPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                ' Each ring segment the cut line crosses yields a QueueOptions entry, except
                ' crossings within tolerance of cutStart in both coordinates. The entry holds the
                ' crossing, the index of the segment end in ordered, and the crossing's distance
                ' from hit through VectorLoader and BuilderContext. Sorting by that distance lines
                ' the crossings up along the cut line starting from the reference side.
                For i As Integer = DriveQueue.ReduceProject(113112) To MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(113116) Step DriveQueue.ReduceProject(113144)
                    Dim crossing As New AssemblyScope
                    Dim segStart As AssemblyScope = ImageService.ReduceProject(ordered, i - DriveQueue.ReduceProject(113120))
                    Dim segEnd As AssemblyScope = ImageService.ReduceProject(ordered, i)
                    If Line.GetWayNewFromSegment(segStart, segEnd, cutStart, cutEnd, crossing) Then
                        If ClientDesigner.ReduceProject(cutStart.lockInitialized - crossing.lockInitialized) > tolerance Or ClientDesigner.ReduceProject(cutStart.windowCollection - crossing.windowCollection) > tolerance Then
                            Dim item As New QueueOptions()
                            crossing.aq = DriveQueue.ReduceProject(113124)
                            item.lockInitialized = crossing
                            item.Index = i
                            item.distance = BuilderContext.ReduceProject(VectorLoader.ReduceProject(hit.lockInitialized - crossing.lockInitialized, DriveQueue.aaa(113128)) + VectorLoader.ReduceProject(hit.windowCollection - crossing.windowCollection, DriveQueue.aaa(113136)))
                            ToolbarService.ReduceProject(crossings, item)
                        End If
                    End If
                Next
                Dim secondPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                BitmapEventArgs.ReduceProject(crossings, New Comparison(Of QueueOptions)(Function(itemA, itemB) CInt(CUInt(If(itemA.distance < itemB.distance, 1, 0)) > CUInt(DriveQueue.ReduceProject(114660))) - CInt(CUInt(If(itemA.distance > itemB.distance, 1, 0)) > CUInt(DriveQueue.ReduceProject(114660)))))
                ' Sorted crossings are taken in pairs, at positions built from pair and DriveQueue
                ' factors. If the first index is higher, leftPart is the ordered run between the
                ' two indices plus the first crossing, and rightPart is only the second crossing.
                ' Otherwise leftPart runs from the start of ordered to the first crossing, and
                ' rightPart is the second crossing plus the rest. The first pair passing the 0/1
                ' area test, or the last pair, becomes the candidate. With too few crossings, both
                ' parts stay as newly created lists.
                If PartitionInfo.ReduceProject(crossings) > DriveQueue.ReduceProject(113148) Then
                    Dim pairCount As Integer = PartitionInfo.ReduceProject(crossings) \ DriveQueue.ReduceProject(113152)
                    Dim pairStart As Integer = DriveQueue.ReduceProject(113156)
                    For pair As Integer = DriveQueue.ReduceProject(113160) To pairCount - DriveQueue.ReduceProject(113164) Step DriveQueue.ReduceProject(113192)
                        Dim leftPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        Dim rightPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        Dim joined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        firstCrossing = DeploymentEditor.ReduceProject(crossings, DriveQueue.ReduceProject(113168) * pair)
                        secondCrossing = DeploymentEditor.ReduceProject(crossings, DriveQueue.ReduceProject(113172) * pair + DriveQueue.ReduceProject(113176))
                        If firstCrossing.Index > secondCrossing.Index Then
                            BuilderQueue.ReduceProject(leftPart, EditorList.ReduceProject(ordered, secondCrossing.Index, firstCrossing.Index - secondCrossing.Index))
                            DatabaseManager.ReduceProject(leftPart, firstCrossing.lockInitialized)
                            DatabaseManager.ReduceProject(rightPart, secondCrossing.lockInitialized)
                        Else
                            BuilderQueue.ReduceProject(leftPart, EditorList.ReduceProject(ordered, DriveQueue.ReduceProject(113180), firstCrossing.Index))
                            DatabaseManager.ReduceProject(leftPart, firstCrossing.lockInitialized)
                            DatabaseManager.ReduceProject(rightPart, secondCrossing.lockInitialized)
                            BuilderQueue.ReduceProject(rightPart, EditorList.ReduceProject(ordered, secondCrossing.Index, MenuItemResolver.ReduceProject(ordered) - secondCrossing.Index))
                        End If
                        BuilderQueue.ReduceProject(joined, leftPart)
                        BuilderQueue.ReduceProject(joined, rightPart)
                        Dim partArea As Double = ClientDesigner.ReduceProject(Line.GetArea(joined))
                        If (If(Not (partArea >= targetArea), 1, 0) = DriveQueue.ReduceProject(113184)) Or pair = pairCount - DriveQueue.ReduceProject(113188) Then
                            secondPart = rightPart
                            firstPart = leftPart
                            Exit For
                        End If
                    Next
                End If
                Dim combined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                BuilderQueue.ReduceProject(combined, firstPart)
                BuilderQueue.ReduceProject(combined, secondPart)
                Dim combinedArea As Double = ClientDesigner.ReduceProject(Line.GetArea(combined))
                ' A candidate within DriveQueue.aaa(113196) of targetArea is accepted: it is drawn
                ' and polygon is spliced. Example: firstCrossing.Index 5 and secondCrossing.Index
                ' 2 give TemplateService the arguments (polygon, 2, 3). A secondPart point then
                ' goes in at 2, and firstPart's last point goes in at 2 plus a DriveQueue offset.
                ' restart then reruns the whole setup on the new polygon.
                If ClientDesigner.ReduceProject(combinedArea - targetArea) < DriveQueue.aaa(113196) Then
                    Dim polylineId As ObjectId = TemplateScope.OrderBookmark(combined, "", DriveQueue.ReduceProject(113204), DriveQueue.ReduceProject(113208) <> 0)
                    Dim pointCount As Integer = MenuItemResolver.ReduceProject(polygon)
                    If firstCrossing.Index > secondCrossing.Index Then
                        TemplateService.ReduceProject(polygon, secondCrossing.Index, firstCrossing.Index - secondCrossing.Index)
                        DockingPaneInvoker.ReduceProject(polygon, secondCrossing.Index, ImageService.ReduceProject(secondPart, DriveQueue.ReduceProject(113212)))
                        DockingPaneInvoker.ReduceProject(polygon, secondCrossing.Index + DriveQueue.ReduceProject(113216), ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(113220)))
                    Else
                        TemplateService.ReduceProject(polygon, secondCrossing.Index, MenuItemResolver.ReduceProject(polygon) - secondCrossing.Index)
                        TemplateService.ReduceProject(polygon, DriveQueue.ReduceProject(113224), firstCrossing.Index)
                        DockingPaneInvoker.ReduceProject(polygon, DriveQueue.ReduceProject(113228), ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(113232)))
                        DatabaseManager.ReduceProject(polygon, ImageService.ReduceProject(secondPart, DriveQueue.ReduceProject(113236)))
                    End If
                    restart = True
                    Exit Do
                End If
                ' The search gives up when DriveConverter's comparison of stepSize with zero
                ' returns a DriveQueue value, or when attempts pass a DriveQueue limit. Here
                ' giving up only leaves both loops, because restart is still False, so polygon
                ' keeps the cuts already accepted.
                If DriveConverter.ReduceProject(stepSize, Decimal.Zero) = DriveQueue.ReduceProject(113240) Or attempts > DriveQueue.ReduceProject(113244) Then
                    Exit Do
                End If
                ' After each miss the cut moves. A cut beyond maxX, or below minX, with
                ' combinedArea equal to a DriveQueue.aaa value is stepped back by stepSize. A
                ' piece larger than targetArea moves cutX by stepDirection times stepSize and
                ' records that direction. Any other piece whose area differs from that value moves
                ' cutX the opposite way and records the opposite direction. The remaining case
                ' repeats lastDirection.
                stepSize = FormDesigner.ReduceProject(stepSize, CDec(DriveQueue.ReduceProject(113248)))
                If ActivityAttribute.ReduceProject(cutX) > maxX And combinedArea = DriveQueue.aaa(113252) Then
                    cutX = DomainStack.ReduceProject(cutX, stepSize)
                ElseIf ActivityAttribute.ReduceProject(cutX) < minX And combinedArea = DriveQueue.aaa(113260) Then
                    cutX = OptionsStream.ReduceProject(cutX, stepSize)
                ElseIf combinedArea > targetArea Then
                    cutX = DomainStack.ReduceProject(cutX, ConditionScope.ReduceProject(CDec(stepDirection), stepSize))
                    lastDirection = stepDirection
                ElseIf combinedArea <> DriveQueue.aaa(113268) Then
                    cutX = OptionsStream.ReduceProject(cutX, ConditionScope.ReduceProject(CDec(stepDirection), stepSize))
                    lastDirection = DriveQueue.ReduceProject(113276) - stepDirection
                Else
                    cutX = OptionsStream.ReduceProject(cutX, ConditionScope.ReduceProject(CDec(lastDirection), stepSize))
                End If
            Loop
        Loop While restart
    End Sub

    ''' <summary>
    ''' Y counterpart of the four-argument ReduceProject Sub. When horizontal is set the extreme
    ''' vertex is the lowest Y, with ties going to the lower X; otherwise it is the highest Y. The
    ''' search moves cutY, with stepSize starting at the full height. Unlike the X version, it draws
    ''' every candidate piece it evaluates, and it draws the whole remaining polygon when the search
    ''' gives up.
    ''' </summary>
    Private Sub OrderBookmark(ByRef polygon As List(Of AssemblyScope), ByVal targetArea As Double, ByVal angle As Decimal, ByVal horizontal As Boolean)
        Dim firstCrossing As QueueOptions = Nothing
        Dim secondCrossing As QueueOptions = Nothing
        Dim hit As New AssemblyScope
        Dim turn As Double
        Dim cutX, cutY, stepSize As Decimal
        Dim directionX As Decimal = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        Dim tolerance As Double
        Dim previousIndex, nextIndex As Integer
        Dim started, clockwise As Boolean
        Dim attempts As Integer
        Dim ordered As List(Of AssemblyScope)
        Dim maxX, maxY, minX As Double
        Dim extremeIndex As Integer
        Dim minY As Double
        Dim bottomNear, bottomFar, leftNear, leftFar As AssemblyScope
        Dim stepDirection, lastDirection As Integer
        Dim directionY As Decimal = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        tolerance = DriveQueue.aaa(113280)
        started = DriveQueue.ReduceProject(113288) <> 0
        Dim restart As Boolean
        Do
            restart = False
            extremeIndex = DriveQueue.ReduceProject(113292)
            minY = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(113296)).windowCollection
            maxY = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(113300)).windowCollection
            minX = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(113304)).lockInitialized
            maxX = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(113308)).lockInitialized
            Dim extremeX As Double = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(113312)).lockInitialized
            For i As Integer = DriveQueue.ReduceProject(113316) To MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113320) Step DriveQueue.ReduceProject(113324)
                If horizontal Then
                    If ImageService.ReduceProject(polygon, i).windowCollection < minY Or ImageService.ReduceProject(polygon, i).windowCollection = minY And ImageService.ReduceProject(polygon, i).lockInitialized < extremeX Then
                        minY = ImageService.ReduceProject(polygon, i).windowCollection
                        extremeX = ImageService.ReduceProject(polygon, i).lockInitialized
                        extremeIndex = i
                    End If
                    If ImageService.ReduceProject(polygon, i).windowCollection > maxY Then
                        maxY = ImageService.ReduceProject(polygon, i).windowCollection
                    End If
                Else
                    If ImageService.ReduceProject(polygon, i).windowCollection > maxY Or ImageService.ReduceProject(polygon, i).windowCollection = maxY And ImageService.ReduceProject(polygon, i).lockInitialized < extremeX Then
                        maxY = ImageService.ReduceProject(polygon, i).windowCollection
                        extremeX = ImageService.ReduceProject(polygon, i).lockInitialized
                        extremeIndex = i
                    End If
                    If ImageService.ReduceProject(polygon, i).windowCollection < minY Then
                        minY = ImageService.ReduceProject(polygon, i).windowCollection
                    End If
                End If
                If ImageService.ReduceProject(polygon, i).lockInitialized > maxX Then
                    maxX = ImageService.ReduceProject(polygon, i).lockInitialized
                End If
                If ImageService.ReduceProject(polygon, i).lockInitialized < minX Then
                    minX = ImageService.ReduceProject(polygon, i).lockInitialized
                End If
            Next
            ordered = SelectionDictionary.ReduceProject()
            If extremeIndex = DriveQueue.ReduceProject(113328) Then
                previousIndex = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113332)
            Else
                previousIndex = extremeIndex - DriveQueue.ReduceProject(113336)
            End If
            If extremeIndex = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113340) Then
                nextIndex = DriveQueue.ReduceProject(113344)
            Else
                nextIndex = extremeIndex + DriveQueue.ReduceProject(113348)
            End If
            turn = FormInvoker.ReduceProject(ImageService.ReduceProject(polygon, previousIndex).lockInitialized, ImageService.ReduceProject(polygon, previousIndex).windowCollection, ImageService.ReduceProject(polygon, extremeIndex).lockInitialized, ImageService.ReduceProject(polygon, extremeIndex).windowCollection, ImageService.ReduceProject(polygon, nextIndex).lockInitialized, ImageService.ReduceProject(polygon, nextIndex).windowCollection)
            ' Here the flag comes from the 0/1 form of turn above a DriveQueue.aaa threshold
            ' compared with a DriveQueue value. The forward walk below runs when the flag is
            ' False, the reverse of the X Sub's branch order.
            clockwise = (If(turn > DriveQueue.aaa(113352), 1, 0) = DriveQueue.ReduceProject(113360))
            If Not horizontal Then
                clockwise = turn > DriveQueue.aaa(113364)
            End If
            If Not clockwise Then
                For i As Integer = extremeIndex To MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113372) Step DriveQueue.ReduceProject(113376)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
                For i As Integer = DriveQueue.ReduceProject(113380) To extremeIndex - DriveQueue.ReduceProject(113384) Step DriveQueue.ReduceProject(113388)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
            Else
                For i As Integer = extremeIndex To DriveQueue.ReduceProject(113396) Step DriveQueue.ReduceProject(113392)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
                For i As Integer = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113400) To extremeIndex + DriveQueue.ReduceProject(113404) Step DriveQueue.ReduceProject(113408)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
            End If
            polygon = ProcessAttribute.ReduceProject(ordered)
            DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(113412)))
            stepDirection = DriveQueue.ReduceProject(113416)
            cutX = CDec((maxX - minX) / DriveQueue.aaa(113420) + minX)
            cutY = CDec((maxY - minY) / DriveQueue.aaa(113428) + minY)
            ' stepSize here is the full height because cutY is the coordinate that moves. cutX
            ' stays at its starting value and only fixes where cutStart lies across the shape.
            stepSize = CDec(maxY - minY)
            Dim orientation As Double = ContextDictionary.fe.aap(ordered)
            If Not horizontal Then
                stepDirection = DriveQueue.ReduceProject(113436)
            End If
            attempts = DriveQueue.ReduceProject(113440)
            bottomFar = New AssemblyScope()
            bottomFar.lockInitialized = DriveQueue.aaa(113444)
            bottomFar.windowCollection = minY
            bottomNear = New AssemblyScope()
            bottomNear.lockInitialized = minX
            bottomNear.windowCollection = minY
            leftFar = New AssemblyScope()
            leftFar.lockInitialized = minX
            leftFar.windowCollection = DriveQueue.aaa(113452)
            leftNear = New AssemblyScope()
            leftNear.lockInitialized = minX
            leftNear.windowCollection = minY
            lastDirection = DriveQueue.ReduceProject(113460)
            Do
                attempts += DriveQueue.ReduceProject(113464)
                Dim splitState As Integer = DriveQueue.ReduceProject(113468)
                Dim splitIndex As Integer = DriveQueue.ReduceProject(113472)
                Dim cutStart As New AssemblyScope
                cutStart.lockInitialized = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(cutX, Decimal.One))
                cutStart.windowCollection = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(cutY, Decimal.One))
                Dim crossings As List(Of QueueOptions) = ReferenceToken.ReduceProject()
                Dim cutEnd As New AssemblyScope
                cutEnd.lockInitialized = cutStart.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(113476)), directionX))
                cutEnd.windowCollection = cutStart.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(113480)), directionY))
                If Not Line.GetWayNewFromSegmentGauss(cutStart, cutEnd, bottomFar, bottomNear, hit) Then
                    Dim hitLeft As Boolean = Line.GetWayNewFromSegmentGauss(cutStart, cutEnd, leftFar, leftNear, hit)
                End If
                Dim firstPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                For i As Integer = DriveQueue.ReduceProject(113484) To MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(113488) Step DriveQueue.ReduceProject(113512)
                    Dim crossing As New AssemblyScope
                    Dim segStart As AssemblyScope = ImageService.ReduceProject(ordered, i - DriveQueue.ReduceProject(113492))
                    Dim segEnd As AssemblyScope = ImageService.ReduceProject(ordered, i)
                    If Line.GetWayNewFromSegment(segStart, segEnd, cutStart, cutEnd, crossing) Then
                        If ClientDesigner.ReduceProject(cutStart.lockInitialized - crossing.lockInitialized) > tolerance Or ClientDesigner.ReduceProject(cutStart.windowCollection - crossing.windowCollection) > tolerance Then
                            Dim item As New QueueOptions()
                            item.lockInitialized = crossing
                            item.Index = i
                            item.distance = BuilderContext.ReduceProject(VectorLoader.ReduceProject(hit.lockInitialized - crossing.lockInitialized, DriveQueue.aaa(113496)) + VectorLoader.ReduceProject(hit.windowCollection - crossing.windowCollection, DriveQueue.aaa(113504)))
                            ToolbarService.ReduceProject(crossings, item)
                        End If
                    End If
                Next
                Dim secondPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                BitmapEventArgs.ReduceProject(crossings, New Comparison(Of QueueOptions)(Function(itemA, itemB) CInt(CUInt(If(itemA.distance < itemB.distance, 1, 0)) > CUInt(DriveQueue.ReduceProject(114664))) - CInt(CUInt(If(itemA.distance > itemB.distance, 1, 0)) > CUInt(DriveQueue.ReduceProject(114664)))))
                If PartitionInfo.ReduceProject(crossings) > DriveQueue.ReduceProject(113516) Then
                    Dim pairCount As Integer = PartitionInfo.ReduceProject(crossings) \ DriveQueue.ReduceProject(113520)
                    Dim pairStart As Integer = DriveQueue.ReduceProject(113524)
                    For pair As Integer = DriveQueue.ReduceProject(113528) To pairCount - DriveQueue.ReduceProject(113532) Step DriveQueue.ReduceProject(113568)
                        Dim leftPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        Dim rightPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        Dim joined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        firstCrossing = DeploymentEditor.ReduceProject(crossings, DriveQueue.ReduceProject(113536) * pair)
                        secondCrossing = DeploymentEditor.ReduceProject(crossings, DriveQueue.ReduceProject(113540) * pair + DriveQueue.ReduceProject(113544))
                        If firstCrossing.Index > secondCrossing.Index Then
                            BuilderQueue.ReduceProject(leftPart, EditorList.ReduceProject(ordered, secondCrossing.Index, firstCrossing.Index - secondCrossing.Index))
                            DatabaseManager.ReduceProject(leftPart, firstCrossing.lockInitialized)
                            DatabaseManager.ReduceProject(rightPart, secondCrossing.lockInitialized)
                        Else
                            BuilderQueue.ReduceProject(leftPart, EditorList.ReduceProject(ordered, DriveQueue.ReduceProject(113548), firstCrossing.Index))
                            DatabaseManager.ReduceProject(leftPart, firstCrossing.lockInitialized)
                            DatabaseManager.ReduceProject(rightPart, secondCrossing.lockInitialized)
                            BuilderQueue.ReduceProject(rightPart, EditorList.ReduceProject(ordered, secondCrossing.Index, MenuItemResolver.ReduceProject(ordered) - secondCrossing.Index))
                        End If
                        BuilderQueue.ReduceProject(joined, leftPart)
                        BuilderQueue.ReduceProject(joined, rightPart)
                        ' Each joined candidate is drawn as soon as it is built, before its area
                        ' is tested. Every pair and round tried by this search therefore yields
                        ' its own drawn piece.
                        Dim pieceId As ObjectId = TemplateScope.OrderBookmark(joined, "", DriveQueue.ReduceProject(113552), DriveQueue.ReduceProject(113556) <> 0)
                        Dim partArea As Double = ClientDesigner.ReduceProject(Line.GetArea(joined))
                        If (If(Not (partArea >= targetArea), 1, 0) = DriveQueue.ReduceProject(113560)) Or pair = pairCount - DriveQueue.ReduceProject(113564) Then
                            secondPart = rightPart
                            firstPart = leftPart
                            Exit For
                        End If
                    Next
                End If
                Dim combined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                BuilderQueue.ReduceProject(combined, firstPart)
                BuilderQueue.ReduceProject(combined, secondPart)
                Dim combinedArea As Double = ClientDesigner.ReduceProject(Line.GetArea(combined))
                If ClientDesigner.ReduceProject(combinedArea - targetArea) < DriveQueue.aaa(113572) Then
                    Dim polylineId As ObjectId = TemplateScope.OrderBookmark(combined, "", DriveQueue.ReduceProject(113580), DriveQueue.ReduceProject(113584) <> 0)
                    Dim pointCount As Integer = MenuItemResolver.ReduceProject(polygon)
                    If firstCrossing.Index > secondCrossing.Index Then
                        TemplateService.ReduceProject(polygon, secondCrossing.Index, firstCrossing.Index - secondCrossing.Index)
                        DockingPaneInvoker.ReduceProject(polygon, secondCrossing.Index, ImageService.ReduceProject(secondPart, DriveQueue.ReduceProject(113588)))
                        DockingPaneInvoker.ReduceProject(polygon, secondCrossing.Index + DriveQueue.ReduceProject(113592), ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(113596)))
                    Else
                        TemplateService.ReduceProject(polygon, secondCrossing.Index, MenuItemResolver.ReduceProject(polygon) - secondCrossing.Index)
                        TemplateService.ReduceProject(polygon, DriveQueue.ReduceProject(113600), firstCrossing.Index)
                        DockingPaneInvoker.ReduceProject(polygon, DriveQueue.ReduceProject(113604), ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(113608)))
                        DatabaseManager.ReduceProject(polygon, ImageService.ReduceProject(secondPart, DriveQueue.ReduceProject(113612)))
                    End If
                    restart = True
                    Exit Do
                End If
                ' On giving up, this Sub draws the whole remaining polygon before leaving the
                ' loops, so the remainder appears even though no piece matched.
                If DriveConverter.ReduceProject(stepSize, Decimal.Zero) = DriveQueue.ReduceProject(113616) Or attempts > DriveQueue.ReduceProject(113620) Then
                    Dim outlineId As ObjectId = TemplateScope.OrderBookmark(polygon, "", DriveQueue.ReduceProject(113624), DriveQueue.ReduceProject(113628) <> 0)
                    Exit Do
                End If
                stepSize = FormDesigner.ReduceProject(stepSize, CDec(DriveQueue.ReduceProject(113632)))
                ' The cutY moves mirror the cutX moves of the X Sub, bounded by maxY and minY
                ' instead of the X bounds, with the same record of lastDirection.
                If ActivityAttribute.ReduceProject(cutY) > maxY And combinedArea = DriveQueue.aaa(113636) Then
                    cutY = DomainStack.ReduceProject(cutY, stepSize)
                ElseIf ActivityAttribute.ReduceProject(cutY) < minY And combinedArea = DriveQueue.aaa(113644) Then
                    cutY = OptionsStream.ReduceProject(cutY, stepSize)
                ElseIf combinedArea > targetArea Then
                    cutY = DomainStack.ReduceProject(cutY, ConditionScope.ReduceProject(CDec(stepDirection), stepSize))
                    lastDirection = stepDirection
                ElseIf combinedArea <> DriveQueue.aaa(113652) Then
                    cutY = OptionsStream.ReduceProject(cutY, ConditionScope.ReduceProject(CDec(stepDirection), stepSize))
                    lastDirection = DriveQueue.ReduceProject(113660) - stepDirection
                Else
                    cutY = OptionsStream.ReduceProject(cutY, ConditionScope.ReduceProject(CDec(lastDirection), stepSize))
                End If
            Loop
        Loop While restart
    End Sub

    ''' <summary>
    ''' X sweep that returns the ids of drawn pieces and reports through passes. Each vertex's
    ''' position in ordered is stored in aq before polygon is copied from it, so after a cut,
    ''' polygon vertices inside the accepted piece are found by aq rather than by index. It stops on
    ''' the parts limit, on a small share-mode remainder, on a remainder below targetArea, or when
    ''' the search gives up; otherwise it restarts on the remainder.
    ''' </summary>
    Private Function ReduceProject(ByRef polygon As List(Of AssemblyScope), ByVal targetArea As Double, ByVal angle As Decimal, ByVal horizontal As Boolean, ByVal mode As Integer, ByRef passes As Integer, ByVal parts As Integer) As List(Of ObjectId)
        Dim firstCrossing As QueueOptions = Nothing
        Dim secondCrossing As QueueOptions = Nothing
        Dim hit As New AssemblyScope
        Dim turn As Double
        Dim cutX, cutY, stepSize, directionX As Decimal
        Dim tolerance As Double
        Dim startState, previousIndex, nextIndex As Integer
        Dim clockwise As Boolean
        Dim attempts As Integer
        Dim ordered As List(Of AssemblyScope)
        Dim maxPairs As Integer
        Dim maxX, maxY, minX As Double
        Dim extremeIndex As Integer
        Dim minY As Double
        Dim bottomNear, bottomFar, leftNear, leftFar As AssemblyScope
        Dim result As List(Of ObjectId) = FileSite.ReduceProject()
        directionX = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        Dim stepDirection, lastDirection As Integer
        Dim directionY As Decimal = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        tolerance = DriveQueue.aaa(113664)
        startState = DriveQueue.ReduceProject(113672)
        maxPairs = DriveQueue.ReduceProject(113676)
        Dim restart As Boolean
        Do
            restart = False
            extremeIndex = DriveQueue.ReduceProject(113680)
            minY = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(113684)).windowCollection
            maxY = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(113688)).windowCollection
            minX = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(113692)).lockInitialized
            maxX = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(113696)).lockInitialized
            Dim extremeY As Double = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(113700)).windowCollection
            For i As Integer = DriveQueue.ReduceProject(113704) To MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113708) Step DriveQueue.ReduceProject(113712)
                If horizontal Then
                    If ImageService.ReduceProject(polygon, i).lockInitialized < minX Or ImageService.ReduceProject(polygon, i).lockInitialized = minX And ImageService.ReduceProject(polygon, i).windowCollection < extremeY Then
                        minX = ImageService.ReduceProject(polygon, i).lockInitialized
                        extremeY = ImageService.ReduceProject(polygon, i).windowCollection
                        extremeIndex = i
                    End If
                    If ImageService.ReduceProject(polygon, i).lockInitialized > maxX Then
                        maxX = ImageService.ReduceProject(polygon, i).lockInitialized
                    End If
                Else
                    If ImageService.ReduceProject(polygon, i).lockInitialized > maxX Or ImageService.ReduceProject(polygon, i).lockInitialized = maxX And ImageService.ReduceProject(polygon, i).windowCollection < extremeY Then
                        maxX = ImageService.ReduceProject(polygon, i).lockInitialized
                        extremeY = ImageService.ReduceProject(polygon, i).windowCollection
                        extremeIndex = i
                    End If
                    If ImageService.ReduceProject(polygon, i).lockInitialized < minX Then
                        minX = ImageService.ReduceProject(polygon, i).lockInitialized
                    End If
                End If
                If ImageService.ReduceProject(polygon, i).windowCollection > maxY Then
                    maxY = ImageService.ReduceProject(polygon, i).windowCollection
                End If
                If ImageService.ReduceProject(polygon, i).windowCollection < minY Then
                    minY = ImageService.ReduceProject(polygon, i).windowCollection
                End If
            Next
            ordered = SelectionDictionary.ReduceProject()
            If extremeIndex = DriveQueue.ReduceProject(113716) Then
                previousIndex = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113720)
            Else
                previousIndex = extremeIndex - DriveQueue.ReduceProject(113724)
            End If
            If extremeIndex = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113728) Then
                nextIndex = DriveQueue.ReduceProject(113732)
            Else
                nextIndex = extremeIndex + DriveQueue.ReduceProject(113736)
            End If
            turn = FormInvoker.ReduceProject(ImageService.ReduceProject(polygon, previousIndex).lockInitialized, ImageService.ReduceProject(polygon, previousIndex).windowCollection, ImageService.ReduceProject(polygon, extremeIndex).lockInitialized, ImageService.ReduceProject(polygon, extremeIndex).windowCollection, ImageService.ReduceProject(polygon, nextIndex).lockInitialized, ImageService.ReduceProject(polygon, nextIndex).windowCollection)
            clockwise = turn < DriveQueue.aaa(113740)
            If Not horizontal Then
                clockwise = turn > DriveQueue.aaa(113748)
            End If
            If clockwise Then
                For i As Integer = extremeIndex To MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113756) Step DriveQueue.ReduceProject(113760)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
                For i As Integer = DriveQueue.ReduceProject(113764) To extremeIndex - DriveQueue.ReduceProject(113768) Step DriveQueue.ReduceProject(113772)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
            Else
                For i As Integer = extremeIndex To DriveQueue.ReduceProject(113780) Step DriveQueue.ReduceProject(113776)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
                For i As Integer = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(113784) To extremeIndex + DriveQueue.ReduceProject(113788) Step DriveQueue.ReduceProject(113792)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
            End If
            ' Numbering happens before polygon is taken from ordered, so both lists carry the same
            ' aq values. Crossing points get a DriveQueue value in aq instead, which is how the
            ' accepted piece's crossings are told apart from numbered vertices.
            For i As Integer = DriveQueue.ReduceProject(113796) To MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(113800) Step DriveQueue.ReduceProject(113804)
                Dim numbered As AssemblyScope = ImageService.ReduceProject(ordered, i)
                numbered.aq = i
                ResourceStream.ReduceProject(ordered, i, numbered)
            Next
            polygon = ProcessAttribute.ReduceProject(ordered)
            stepDirection = DriveQueue.ReduceProject(113808)
            cutX = CDec((maxX - minX) / DriveQueue.aaa(113812) + minX)
            cutY = CDec((maxY - minY) / DriveQueue.aaa(113820) + minY)
            stepSize = CDec(maxX - minX)
            Dim orientation As Double = ContextDictionary.fe.aap(ordered)
            If Not horizontal Then
                stepDirection = DriveQueue.ReduceProject(113828)
            End If
            attempts = DriveQueue.ReduceProject(113832)
            bottomFar = New AssemblyScope()
            bottomFar.lockInitialized = DriveQueue.aaa(113836)
            bottomFar.windowCollection = minY
            bottomNear = New AssemblyScope()
            bottomNear.lockInitialized = minX
            bottomNear.windowCollection = minY
            leftFar = New AssemblyScope()
            leftFar.lockInitialized = minX
            leftFar.windowCollection = DriveQueue.aaa(113844)
            leftNear = New AssemblyScope()
            leftNear.lockInitialized = minX
            leftNear.windowCollection = minY
            lastDirection = DriveQueue.ReduceProject(113852)
            Do
                ' ordered is not closed before this loop, and it can be replaced by combined
                ' further down. Each attempt therefore first re-appends a point whenever the 0/1
                ' tests on its last and first points match their DriveQueue values.
                If (If(ImageService.ReduceProject(ordered, MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(113856)).lockInitialized = ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(113860)).lockInitialized, 1, 0) = DriveQueue.ReduceProject(113864)) Or (If(ImageService.ReduceProject(ordered, MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(113868)).windowCollection = ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(113872)).windowCollection, 1, 0) = DriveQueue.ReduceProject(113876)) Then
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(113880)))
                End If
                attempts += DriveQueue.ReduceProject(113884)
                Dim splitState As Integer = DriveQueue.ReduceProject(113888)
                Dim splitIndex As Integer = DriveQueue.ReduceProject(113892)
                Dim cutStart As New AssemblyScope
                cutStart.lockInitialized = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(cutX, Decimal.One))
                cutStart.windowCollection = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(cutY, Decimal.One))
                Dim cutEnd As New AssemblyScope
                cutEnd.lockInitialized = cutStart.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(113896)), directionX))
                cutEnd.windowCollection = cutStart.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(113900)), directionY))
                Dim crossings As List(Of QueueOptions) = ReferenceToken.ReduceProject()
                If Not Line.GetWayNewFromSegmentGauss(cutStart, cutEnd, bottomFar, bottomNear, hit) Then
                    Dim hitLeft As Boolean = Line.GetWayNewFromSegmentGauss(cutStart, cutEnd, leftFar, leftNear, hit)
                End If
                Dim firstPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                For i As Integer = DriveQueue.ReduceProject(113904) To MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(113908) Step DriveQueue.ReduceProject(113936)
                    Dim crossing As New AssemblyScope
                    Dim segStart As AssemblyScope = ImageService.ReduceProject(ordered, i - DriveQueue.ReduceProject(113912))
                    Dim segEnd As AssemblyScope = ImageService.ReduceProject(ordered, i)
                    If Line.GetWayNewFromSegment(segStart, segEnd, cutStart, cutEnd, crossing) Then
                        If ClientDesigner.ReduceProject(cutStart.lockInitialized - crossing.lockInitialized) > tolerance Or ClientDesigner.ReduceProject(cutStart.windowCollection - crossing.windowCollection) > tolerance Then
                            Dim item As New QueueOptions()
                            crossing.aq = DriveQueue.ReduceProject(113916)
                            item.lockInitialized = crossing
                            item.Index = i
                            item.distance = BuilderContext.ReduceProject(VectorLoader.ReduceProject(hit.lockInitialized - crossing.lockInitialized, DriveQueue.aaa(113920)) + VectorLoader.ReduceProject(hit.windowCollection - crossing.windowCollection, DriveQueue.aaa(113928)))
                            ToolbarService.ReduceProject(crossings, item)
                        End If
                    End If
                Next
                BitmapEventArgs.ReduceProject(crossings, New Comparison(Of QueueOptions)(Function(itemA, itemB) CInt(CUInt(If(itemA.distance < itemB.distance, 1, 0)) > CUInt(DriveQueue.ReduceProject(114668))) - CInt(CUInt(If(itemA.distance > itemB.distance, 1, 0)) > CUInt(DriveQueue.ReduceProject(114668)))))
                Dim secondPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                Dim combined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                If PartitionInfo.ReduceProject(crossings) > DriveQueue.ReduceProject(113940) Then
                    Dim pairCount As Integer = PartitionInfo.ReduceProject(crossings) \ DriveQueue.ReduceProject(113944)
                    Dim pairStart As Integer = DriveQueue.ReduceProject(113948)
                    If maxPairs < pairCount Then
                        maxPairs = pairCount
                    End If
                    For pair As Integer = DriveQueue.ReduceProject(113952) To pairCount - DriveQueue.ReduceProject(113956) Step DriveQueue.ReduceProject(113984)
                        Dim leftPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        Dim rightPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        Dim joined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        firstCrossing = DeploymentEditor.ReduceProject(crossings, DriveQueue.ReduceProject(113960) * pair)
                        secondCrossing = DeploymentEditor.ReduceProject(crossings, DriveQueue.ReduceProject(113964) * pair + DriveQueue.ReduceProject(113968))
                        If firstCrossing.Index > secondCrossing.Index Then
                            BuilderQueue.ReduceProject(leftPart, EditorList.ReduceProject(ordered, secondCrossing.Index, firstCrossing.Index - secondCrossing.Index))
                            DatabaseManager.ReduceProject(leftPart, firstCrossing.lockInitialized)
                            DatabaseManager.ReduceProject(rightPart, secondCrossing.lockInitialized)
                        Else
                            BuilderQueue.ReduceProject(leftPart, EditorList.ReduceProject(ordered, DriveQueue.ReduceProject(113972), firstCrossing.Index))
                            DatabaseManager.ReduceProject(leftPart, firstCrossing.lockInitialized)
                            DatabaseManager.ReduceProject(rightPart, secondCrossing.lockInitialized)
                            BuilderQueue.ReduceProject(rightPart, EditorList.ReduceProject(ordered, secondCrossing.Index, MenuItemResolver.ReduceProject(ordered) - secondCrossing.Index))
                        End If
                        BuilderQueue.ReduceProject(joined, leftPart)
                        BuilderQueue.ReduceProject(joined, rightPart)
                        Dim partArea As Double = ClientDesigner.ReduceProject(Line.GetArea(joined))
                        If (If(Not (partArea >= targetArea), 1, 0) = DriveQueue.ReduceProject(113976)) Or pair = pairCount - DriveQueue.ReduceProject(113980) Then
                            secondPart = rightPart
                            firstPart = leftPart
                            Exit For
                        End If
                    Next
                End If
                BuilderQueue.ReduceProject(combined, firstPart)
                BuilderQueue.ReduceProject(combined, secondPart)
                Dim combinedArea As Double = ClientDesigner.ReduceProject(Line.GetArea(combined))
                ' An accepted piece is drawn and its id goes into result. Its points are then
                ' scanned: points with the crossing value in aq go to crossingPoints, and each
                ' numbered vertex is matched by aq against polygon, with that entry handed to
                ' RegistryService at the first match. secondMark takes the aq of the first
                ' numbered vertex met while it still holds its start value. firstMark is set from
                ' a later vertex when the combined 0/1 tests allow.
                If ClientDesigner.ReduceProject(combinedArea - targetArea) < DriveQueue.aaa(113988) Then
                    ToolbarSerializer.ReduceProject(result, TemplateScope.OrderBookmark(combined, "", DriveQueue.ReduceProject(113996), DriveQueue.ReduceProject(114000) <> 0))
                    Dim combinedCount As Integer = MenuItemResolver.ReduceProject(combined)
                    Dim crossingPoints As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                    Dim secondMark As Integer = DriveQueue.ReduceProject(114004)
                    Dim firstMark As Integer = DriveQueue.ReduceProject(114008)
                    For k As Integer = DriveQueue.ReduceProject(114012) To MenuItemResolver.ReduceProject(combined) - DriveQueue.ReduceProject(114016) Step DriveQueue.ReduceProject(114056)
                        Dim point As AssemblyScope = ImageService.ReduceProject(combined, k)
                        If point.aq = DriveQueue.ReduceProject(114020) Then
                            DatabaseManager.ReduceProject(crossingPoints, point)
                        Else
                            If (If(secondMark = DriveQueue.ReduceProject(114024), 1, 0) = DriveQueue.ReduceProject(114028)) And firstMark = DriveQueue.ReduceProject(114032) And (If(point.aq = secondMark, 1, 0) = DriveQueue.ReduceProject(114036)) Then
                                firstMark = point.aq
                            End If
                            If secondMark = DriveQueue.ReduceProject(114040) Then
                                secondMark = point.aq
                            End If
                            For m As Integer = DriveQueue.ReduceProject(114044) To MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(114048) Step DriveQueue.ReduceProject(114052)
                                If ImageService.ReduceProject(combined, k).aq = ImageService.ReduceProject(polygon, m).aq Then
                                    RegistryService.ReduceProject(polygon, m)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    ' The crossing entries are re-pointed at these aq marks, so the crossing
                    ' points go into polygon at positions taken from vertex numbers, not from
                    ' indices in ordered, which may be combined from an earlier attempt. Example:
                    ' firstMark 7 and secondMark 3 take the first branch, inserting a secondPart
                    ' point at 3 and firstPart's last point at 3 plus a DriveQueue offset. A
                    ' firstMark still at its start value also takes that branch.
                    firstCrossing.Index = firstMark
                    secondCrossing.Index = secondMark
                    If firstCrossing.Index > secondCrossing.Index Or firstMark = DriveQueue.ReduceProject(114060) Then
                        DockingPaneInvoker.ReduceProject(polygon, secondCrossing.Index, ImageService.ReduceProject(secondPart, DriveQueue.ReduceProject(114064)))
                        DockingPaneInvoker.ReduceProject(polygon, secondCrossing.Index + DriveQueue.ReduceProject(114068), ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(114072)))
                    Else
                        DockingPaneInvoker.ReduceProject(polygon, DriveQueue.ReduceProject(114076), ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(114080)))
                        DatabaseManager.ReduceProject(polygon, ImageService.ReduceProject(secondPart, DriveQueue.ReduceProject(114084)))
                    End If
                    ' passes is ByRef, so this count reaches the guards in ReduceProject(config).
                    ' The parts stop leaves the loops with restart False, so the sweep returns
                    ' after only some of the possible pieces.
                    passes += DriveQueue.ReduceProject(114088)
                    If (If(parts = DriveQueue.ReduceProject(114092), 1, 0) = DriveQueue.ReduceProject(114096)) And (If(passes < parts, 1, 0) = DriveQueue.ReduceProject(114100)) Then
                        Exit Do
                    End If
                    ' The remainder's area decides what happens next. In the share mode, a
                    ' remainder below targetArea times a DriveQueue.aaa factor ends the sweep. A
                    ' remainder of at least targetArea sets restart to cut the next piece. A
                    ' smaller one ends the sweep and leaves the remainder to the caller's final
                    ' test.
                    combinedArea = ClientDesigner.ReduceProject(Line.GetArea(polygon))
                    If mode = DriveQueue.ReduceProject(114104) And combinedArea < targetArea * DriveQueue.aaa(114108) Then
                        Exit Do
                    End If
                    If Not (combinedArea < targetArea) Then
                        restart = True
                    End If
                    Exit Do
                End If
                ' Giving up returns at once with the ids collected so far, and polygon keeps only
                ' the cuts accepted in earlier rounds.
                If DriveConverter.ReduceProject(stepSize, Decimal.Zero) = DriveQueue.ReduceProject(114116) Or attempts > DriveQueue.ReduceProject(114120) Then
                    Return result
                End If
                stepSize = FormDesigner.ReduceProject(stepSize, CDec(DriveQueue.ReduceProject(114124)))
                If ActivityAttribute.ReduceProject(cutX) > maxX And combinedArea = DriveQueue.aaa(114128) Then
                    cutX = DomainStack.ReduceProject(cutX, stepSize)
                ElseIf ActivityAttribute.ReduceProject(cutX) < minX And combinedArea = DriveQueue.aaa(114136) Then
                    cutX = OptionsStream.ReduceProject(cutX, stepSize)
                ElseIf combinedArea > targetArea Then
                    ' When the piece is too large, the next attempt searches inside that piece
                    ' alone: ordered becomes a list built from combined, while polygon stays
                    ' unchanged until a cut is accepted. The aq numbers carried in combined are
                    ' what still tie its vertices back to polygon.
                    ordered = ProcessAttribute.ReduceProject(combined)
                    cutX = DomainStack.ReduceProject(cutX, ConditionScope.ReduceProject(CDec(stepDirection), stepSize))
                    lastDirection = stepDirection
                ElseIf combinedArea <> DriveQueue.aaa(114144) Then
                    cutX = OptionsStream.ReduceProject(cutX, ConditionScope.ReduceProject(CDec(stepDirection), stepSize))
                    lastDirection = DriveQueue.ReduceProject(114152) - stepDirection
                Else
                    cutX = OptionsStream.ReduceProject(cutX, ConditionScope.ReduceProject(CDec(lastDirection), stepSize))
                End If
            Loop
        Loop While restart
        Return result
    End Function

    ''' <summary>
    ''' Y counterpart of the result-returning ReduceProject. It picks the lowest-Y vertex, with ties
    ''' going to the lower X, when horizontal is set, and the highest-Y vertex otherwise. It moves
    ''' cutY with a step that starts at the full height. The aq numbering, splice, passes counting
    ''' and restart rules are the same as in the X version. ReduceProject(config) calls it only for
    ''' the third and fourth sweeps.
    ''' </summary>
    Private Function OrderBookmark(ByRef polygon As List(Of AssemblyScope), ByVal targetArea As Double, ByVal angle As Decimal, ByVal horizontal As Boolean, ByVal mode As Integer, ByRef passes As Integer, ByVal parts As Integer) As List(Of ObjectId)
        Dim firstCrossing As QueueOptions = Nothing
        Dim secondCrossing As QueueOptions = Nothing
        Dim hit As New AssemblyScope
        Dim turn As Double
        Dim cutX, cutY, stepSize, directionX As Decimal
        Dim tolerance As Double
        Dim startState, previousIndex, nextIndex As Integer
        Dim started, clockwise As Boolean
        Dim attempts As Integer
        Dim ordered As List(Of AssemblyScope)
        Dim maxPairs As Integer
        Dim maxX, maxY, minX As Double
        Dim extremeIndex As Integer
        Dim minY As Double
        Dim bottomNear, bottomFar, leftNear, leftFar As AssemblyScope
        Dim result As List(Of ObjectId) = FileSite.ReduceProject()
        directionX = CDec(AssistantQueue.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        Dim stepDirection, lastDirection As Integer
        Dim directionY As Decimal = CDec(ResourceResolver.ReduceProject(ActivityAttribute.ReduceProject(angle)))
        tolerance = DriveQueue.aaa(114156)
        startState = DriveQueue.ReduceProject(114164)
        maxPairs = DriveQueue.ReduceProject(114168)
        started = DriveQueue.ReduceProject(114172) <> 0
        Dim restart As Boolean
        Do
            restart = False
            extremeIndex = DriveQueue.ReduceProject(114176)
            minY = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(114180)).windowCollection
            maxY = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(114184)).windowCollection
            minX = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(114188)).lockInitialized
            maxX = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(114192)).lockInitialized
            Dim extremeX As Double = ImageService.ReduceProject(polygon, DriveQueue.ReduceProject(114196)).lockInitialized
            For i As Integer = DriveQueue.ReduceProject(114200) To MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(114204) Step DriveQueue.ReduceProject(114208)
                If horizontal Then
                    If ImageService.ReduceProject(polygon, i).windowCollection < minY Or ImageService.ReduceProject(polygon, i).windowCollection = minY And ImageService.ReduceProject(polygon, i).lockInitialized < extremeX Then
                        minY = ImageService.ReduceProject(polygon, i).windowCollection
                        extremeX = ImageService.ReduceProject(polygon, i).lockInitialized
                        extremeIndex = i
                    End If
                    If ImageService.ReduceProject(polygon, i).windowCollection > maxY Then
                        maxY = ImageService.ReduceProject(polygon, i).windowCollection
                    End If
                Else
                    If ImageService.ReduceProject(polygon, i).windowCollection > maxY Or ImageService.ReduceProject(polygon, i).windowCollection = maxY And ImageService.ReduceProject(polygon, i).lockInitialized < extremeX Then
                        maxY = ImageService.ReduceProject(polygon, i).windowCollection
                        extremeX = ImageService.ReduceProject(polygon, i).lockInitialized
                        extremeIndex = i
                    End If
                    If ImageService.ReduceProject(polygon, i).windowCollection < minY Then
                        minY = ImageService.ReduceProject(polygon, i).windowCollection
                    End If
                End If
                If ImageService.ReduceProject(polygon, i).lockInitialized > maxX Then
                    maxX = ImageService.ReduceProject(polygon, i).lockInitialized
                End If
                If ImageService.ReduceProject(polygon, i).lockInitialized < minX Then
                    minX = ImageService.ReduceProject(polygon, i).lockInitialized
                End If
            Next
            ordered = SelectionDictionary.ReduceProject()
            If extremeIndex = DriveQueue.ReduceProject(114212) Then
                previousIndex = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(114216)
            Else
                previousIndex = extremeIndex - DriveQueue.ReduceProject(114220)
            End If
            If extremeIndex = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(114224) Then
                nextIndex = DriveQueue.ReduceProject(114228)
            Else
                nextIndex = extremeIndex + DriveQueue.ReduceProject(114232)
            End If
            turn = FormInvoker.ReduceProject(ImageService.ReduceProject(polygon, previousIndex).lockInitialized, ImageService.ReduceProject(polygon, previousIndex).windowCollection, ImageService.ReduceProject(polygon, extremeIndex).lockInitialized, ImageService.ReduceProject(polygon, extremeIndex).windowCollection, ImageService.ReduceProject(polygon, nextIndex).lockInitialized, ImageService.ReduceProject(polygon, nextIndex).windowCollection)
            ' As in the Y Sub, the flag comes from the 0/1 form of turn above a DriveQueue.aaa
            ' threshold, and the forward walk runs when it is False. When horizontal is False, the
            ' plain comparison replaces it.
            clockwise = (If(turn > DriveQueue.aaa(114236), 1, 0) = DriveQueue.ReduceProject(114244))
            If Not horizontal Then
                clockwise = turn > DriveQueue.aaa(114248)
            End If
            If Not clockwise Then
                For i As Integer = extremeIndex To MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(114256) Step DriveQueue.ReduceProject(114260)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
                For i As Integer = DriveQueue.ReduceProject(114264) To extremeIndex - DriveQueue.ReduceProject(114268) Step DriveQueue.ReduceProject(114272)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
            Else
                For i As Integer = extremeIndex To DriveQueue.ReduceProject(114280) Step DriveQueue.ReduceProject(114276)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
                For i As Integer = MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(114284) To extremeIndex + DriveQueue.ReduceProject(114288) Step DriveQueue.ReduceProject(114292)
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(polygon, i))
                Next
            End If
            ' Vertex numbers are assigned in ordered and copied into polygon below, so the aq
            ' lookups after a cut search the same numbering.
            For i As Integer = DriveQueue.ReduceProject(114296) To MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(114300) Step DriveQueue.ReduceProject(114304)
                Dim numbered As AssemblyScope = ImageService.ReduceProject(ordered, i)
                numbered.aq = i
                ResourceStream.ReduceProject(ordered, i, numbered)
            Next
            polygon = ProcessAttribute.ReduceProject(ordered)
            stepDirection = DriveQueue.ReduceProject(114308)
            cutX = CDec((maxX - minX) / DriveQueue.aaa(114312) + minX)
            cutY = CDec((maxY - minY) / DriveQueue.aaa(114320) + minY)
            ' stepSize begins at the height because cutY is the coordinate that moves. cutX stays
            ' at its starting fraction and only fixes where cutStart lies.
            stepSize = CDec(maxY - minY)
            Dim orientation As Double = ContextDictionary.fe.aap(ordered)
            If Not horizontal Then
                stepDirection = DriveQueue.ReduceProject(114328)
            End If
            attempts = DriveQueue.ReduceProject(114332)
            bottomFar = New AssemblyScope()
            bottomFar.lockInitialized = DriveQueue.aaa(114336)
            bottomFar.windowCollection = minY
            bottomNear = New AssemblyScope()
            bottomNear.lockInitialized = minX
            bottomNear.windowCollection = minY
            leftFar = New AssemblyScope()
            leftFar.lockInitialized = minX
            leftFar.windowCollection = DriveQueue.aaa(114344)
            leftNear = New AssemblyScope()
            leftNear.lockInitialized = minX
            leftNear.windowCollection = minY
            lastDirection = DriveQueue.ReduceProject(114352)
            Do
                If (If(ImageService.ReduceProject(ordered, MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(114356)).lockInitialized = ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(114360)).lockInitialized, 1, 0) = DriveQueue.ReduceProject(114364)) Or (If(ImageService.ReduceProject(ordered, MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(114368)).windowCollection = ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(114372)).windowCollection, 1, 0) = DriveQueue.ReduceProject(114376)) Then
                    DatabaseManager.ReduceProject(ordered, ImageService.ReduceProject(ordered, DriveQueue.ReduceProject(114380)))
                End If
                attempts += DriveQueue.ReduceProject(114384)
                Dim splitState As Integer = DriveQueue.ReduceProject(114388)
                Dim splitIndex As Integer = DriveQueue.ReduceProject(114392)
                Dim cutStart As New AssemblyScope
                cutStart.lockInitialized = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(cutX, Decimal.One))
                cutStart.windowCollection = ActivityAttribute.ReduceProject(OptionsStream.ReduceProject(cutY, Decimal.One))
                Dim crossings As List(Of QueueOptions) = ReferenceToken.ReduceProject()
                Dim cutEnd As New AssemblyScope
                cutEnd.lockInitialized = cutStart.lockInitialized + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(114396)), directionX))
                cutEnd.windowCollection = cutStart.windowCollection + ActivityAttribute.ReduceProject(ConditionScope.ReduceProject(CDec(DriveQueue.ReduceProject(114400)), directionY))
                If Not Line.GetWayNewFromSegmentGauss(cutStart, cutEnd, bottomFar, bottomNear, hit) Then
                    Dim hitLeft As Boolean = Line.GetWayNewFromSegmentGauss(cutStart, cutEnd, leftFar, leftNear, hit)
                End If
                Dim firstPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                For i As Integer = DriveQueue.ReduceProject(114404) To MenuItemResolver.ReduceProject(ordered) - DriveQueue.ReduceProject(114408) Step DriveQueue.ReduceProject(114436)
                    Dim crossing As New AssemblyScope
                    Dim segStart As AssemblyScope = ImageService.ReduceProject(ordered, i - DriveQueue.ReduceProject(114412))
                    Dim segEnd As AssemblyScope = ImageService.ReduceProject(ordered, i)
                    If Line.GetWayNewFromSegment(segStart, segEnd, cutStart, cutEnd, crossing) Then
                        If ClientDesigner.ReduceProject(cutStart.lockInitialized - crossing.lockInitialized) > tolerance Or ClientDesigner.ReduceProject(cutStart.windowCollection - crossing.windowCollection) > tolerance Then
                            Dim item As New QueueOptions()
                            crossing.aq = DriveQueue.ReduceProject(114416)
                            item.lockInitialized = crossing
                            item.Index = i
                            item.distance = BuilderContext.ReduceProject(VectorLoader.ReduceProject(hit.lockInitialized - crossing.lockInitialized, DriveQueue.aaa(114420)) + VectorLoader.ReduceProject(hit.windowCollection - crossing.windowCollection, DriveQueue.aaa(114428)))
                            ToolbarService.ReduceProject(crossings, item)
                        End If
                    End If
                Next
                Dim secondPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                BitmapEventArgs.ReduceProject(crossings, New Comparison(Of QueueOptions)(Function(itemA, itemB) CInt(CUInt(If(itemA.distance < itemB.distance, 1, 0)) > CUInt(DriveQueue.ReduceProject(114672))) - CInt(CUInt(If(itemA.distance > itemB.distance, 1, 0)) > CUInt(DriveQueue.ReduceProject(114672)))))
                If PartitionInfo.ReduceProject(crossings) > DriveQueue.ReduceProject(114440) Then
                    Dim pairCount As Integer = PartitionInfo.ReduceProject(crossings) \ DriveQueue.ReduceProject(114444)
                    Dim pairStart As Integer = DriveQueue.ReduceProject(114448)
                    If maxPairs < pairCount Then
                        maxPairs = pairCount
                    End If
                    For pair As Integer = DriveQueue.ReduceProject(114452) To pairCount - DriveQueue.ReduceProject(114456) Step DriveQueue.ReduceProject(114484)
                        Dim leftPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        Dim rightPart As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        Dim joined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                        firstCrossing = DeploymentEditor.ReduceProject(crossings, DriveQueue.ReduceProject(114460) * pair)
                        secondCrossing = DeploymentEditor.ReduceProject(crossings, DriveQueue.ReduceProject(114464) * pair + DriveQueue.ReduceProject(114468))
                        If firstCrossing.Index > secondCrossing.Index Then
                            BuilderQueue.ReduceProject(leftPart, EditorList.ReduceProject(ordered, secondCrossing.Index, firstCrossing.Index - secondCrossing.Index))
                            DatabaseManager.ReduceProject(leftPart, firstCrossing.lockInitialized)
                            DatabaseManager.ReduceProject(rightPart, secondCrossing.lockInitialized)
                        Else
                            BuilderQueue.ReduceProject(leftPart, EditorList.ReduceProject(ordered, DriveQueue.ReduceProject(114472), firstCrossing.Index))
                            DatabaseManager.ReduceProject(leftPart, firstCrossing.lockInitialized)
                            DatabaseManager.ReduceProject(rightPart, secondCrossing.lockInitialized)
                            BuilderQueue.ReduceProject(rightPart, EditorList.ReduceProject(ordered, secondCrossing.Index, MenuItemResolver.ReduceProject(ordered) - secondCrossing.Index))
                        End If
                        BuilderQueue.ReduceProject(joined, leftPart)
                        BuilderQueue.ReduceProject(joined, rightPart)
                        Dim partArea As Double = ClientDesigner.ReduceProject(Line.GetArea(joined))
                        If (If(Not (partArea >= targetArea), 1, 0) = DriveQueue.ReduceProject(114476)) Or pair = pairCount - DriveQueue.ReduceProject(114480) Then
                            secondPart = rightPart
                            firstPart = leftPart
                            Exit For
                        End If
                    Next
                End If
                Dim combined As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                BuilderQueue.ReduceProject(combined, firstPart)
                BuilderQueue.ReduceProject(combined, secondPart)
                Dim combinedArea As Double = ClientDesigner.ReduceProject(Line.GetArea(combined))
                ' Acceptance follows the X function step by step. The piece is drawn and its id
                ' added to result; numbered vertices are matched by aq against polygon; then the
                ' two crossing points are spliced in at the positions given by the marks.
                If ClientDesigner.ReduceProject(combinedArea - targetArea) < DriveQueue.aaa(114488) Then
                    ToolbarSerializer.ReduceProject(result, TemplateScope.OrderBookmark(combined, "", DriveQueue.ReduceProject(114496), DriveQueue.ReduceProject(114500) <> 0))
                    Dim combinedCount As Integer = MenuItemResolver.ReduceProject(combined)
                    Dim crossingPoints As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
                    Dim secondMark As Integer = DriveQueue.ReduceProject(114504)
                    Dim firstMark As Integer = DriveQueue.ReduceProject(114508)
                    For k As Integer = DriveQueue.ReduceProject(114512) To MenuItemResolver.ReduceProject(combined) - DriveQueue.ReduceProject(114516) Step DriveQueue.ReduceProject(114556)
                        Dim point As AssemblyScope = ImageService.ReduceProject(combined, k)
                        If point.aq = DriveQueue.ReduceProject(114520) Then
                            DatabaseManager.ReduceProject(crossingPoints, point)
                        Else
                            If (If(secondMark = DriveQueue.ReduceProject(114524), 1, 0) = DriveQueue.ReduceProject(114528)) And firstMark = DriveQueue.ReduceProject(114532) And (If(point.aq = secondMark, 1, 0) = DriveQueue.ReduceProject(114536)) Then
                                firstMark = point.aq
                            End If
                            If secondMark = DriveQueue.ReduceProject(114540) Then
                                secondMark = point.aq
                            End If
                            For m As Integer = DriveQueue.ReduceProject(114544) To MenuItemResolver.ReduceProject(polygon) - DriveQueue.ReduceProject(114548) Step DriveQueue.ReduceProject(114552)
                                If ImageService.ReduceProject(combined, k).aq = ImageService.ReduceProject(polygon, m).aq Then
                                    RegistryService.ReduceProject(polygon, m)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    firstCrossing.Index = firstMark
                    secondCrossing.Index = secondMark
                    If firstCrossing.Index > secondCrossing.Index Or firstMark = DriveQueue.ReduceProject(114560) Then
                        DockingPaneInvoker.ReduceProject(polygon, secondCrossing.Index, ImageService.ReduceProject(secondPart, DriveQueue.ReduceProject(114564)))
                        DockingPaneInvoker.ReduceProject(polygon, secondCrossing.Index + DriveQueue.ReduceProject(114568), ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(114572)))
                    Else
                        DockingPaneInvoker.ReduceProject(polygon, DriveQueue.ReduceProject(114576), ImageService.ReduceProject(firstPart, MenuItemResolver.ReduceProject(firstPart) - DriveQueue.ReduceProject(114580)))
                        DatabaseManager.ReduceProject(polygon, ImageService.ReduceProject(secondPart, DriveQueue.ReduceProject(114584)))
                    End If
                    ' The running count is shared with the caller through ByRef. The parts stop
                    ' here ends this sweep before the remainder area is measured.
                    passes += DriveQueue.ReduceProject(114588)
                    If (If(parts = DriveQueue.ReduceProject(114592), 1, 0) = DriveQueue.ReduceProject(114596)) And (If(passes < parts, 1, 0) = DriveQueue.ReduceProject(114600)) Then
                        Exit Do
                    End If
                    combinedArea = ClientDesigner.ReduceProject(Line.GetArea(polygon))
                    If mode = DriveQueue.ReduceProject(114604) And combinedArea < targetArea * DriveQueue.aaa(114608) Then
                        Exit Do
                    End If
                    If Not (combinedArea < targetArea) Then
                        restart = True
                    End If
                    Exit Do
                End If
                ' Giving up returns result without drawing the remainder. ReduceProject(config)
                ' decides afterwards whether the leftover outline is drawn.
                If DriveConverter.ReduceProject(stepSize, Decimal.Zero) = DriveQueue.ReduceProject(114616) Or attempts > DriveQueue.ReduceProject(114620) Then
                    Return result
                End If
                stepSize = FormDesigner.ReduceProject(stepSize, CDec(DriveQueue.ReduceProject(114624)))
                ' The Y moves mirror the X function. A cut that leaves the shape beyond maxY or
                ' below minY steps back. A too-large piece narrows ordered to combined and moves
                ' cutY by stepDirection. Any other piece moves cutY the opposite way or repeats
                ' lastDirection.
                If ActivityAttribute.ReduceProject(cutY) > maxY And combinedArea = DriveQueue.aaa(114628) Then
                    cutY = DomainStack.ReduceProject(cutY, stepSize)
                ElseIf ActivityAttribute.ReduceProject(cutY) < minY And combinedArea = DriveQueue.aaa(114636) Then
                    cutY = OptionsStream.ReduceProject(cutY, stepSize)
                ElseIf combinedArea > targetArea Then
                    ordered = ProcessAttribute.ReduceProject(combined)
                    cutY = DomainStack.ReduceProject(cutY, ConditionScope.ReduceProject(CDec(stepDirection), stepSize))
                    lastDirection = stepDirection
                ElseIf combinedArea <> DriveQueue.aaa(114644) Then
                    cutY = OptionsStream.ReduceProject(cutY, ConditionScope.ReduceProject(CDec(stepDirection), stepSize))
                    lastDirection = DriveQueue.ReduceProject(114652) - stepDirection
                Else
                    cutY = OptionsStream.ReduceProject(cutY, ConditionScope.ReduceProject(CDec(lastDirection), stepSize))
                End If
            Loop
        Loop While restart
        ' Reached when the outer loop ends without restart: after the parts stop, a small
        ' share-mode remainder, or a remainder below targetArea. result holds the id of every
        ' piece accepted in this call.
        Return result
    End Function

End Module
