' Builds cut paths inside a closed outline chosen in the frmContourParcelCut dialog, and
' separately attaches selected MText contents to the outlines that hold them. The cut command
' reads angle, spacing, length and limit values from the dialog and lays parallel grid lines over
' the outline. It merges the outline's vertices with the grid-line crossings and splits that list
' into groups along the lines. For each long enough group it then sweeps a ray along X or Y to
' carve off pieces near a target length, collecting the ObjectIds that MenuInfo.OrderBookmark
' returns. Points travel as FormSerializer lists whose lockInitialized is used as X and
' windowCollection as Y, with aw, aq, ax and at carrying tags between stages.
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Module PackageToken
#Region "Read"
    ''' <summary>
    ''' Entry command for the cut workflow, with two gates checked in order. If
    ''' Builder.fe.ReduceProject fails, the dialog built from Builder.fe.aan() is shown and the
    ''' command ends. If MenuInfo.ReduceProject fails, a message box decides whether the
    ''' ProjectService dialog opens or the command stops. The MenuInfo check runs again after
    ''' Builder.acm(), so getting through the message box alone does not let the command reach the
    ''' cut dialog.
    ''' </summary>
    Friend Sub ReduceProject()
        If Not Builder.fe.ReduceProject() Then
            ' The dialog result is not read; once the dialog closes the command returns, whatever
            ' the user chose.
            Dim licenceResult As DialogResult = DeploymentEventArgs.ReduceProject(Builder.fe.aan())
            Return
        End If
        Dim connection As frmContourParcelCut
        If Not MenuInfo.ReduceProject() Then
            ' Any exception raised while building or showing the message box is swallowed by the
            ' empty Catch. Control then falls through to Builder.acm() and the second MenuInfo
            ' check, which decides on its own whether the command goes on.
            Try
                ' The message text joins two VectorDesigner strings around
                ' MenuInfo.lockInitialized, a third VectorDesigner string is passed alongside it,
                ' and the buttons and icon are SolutionSite lookups cast to the WinForms enums.
                ' The DialogResult is compared as an Integer.
                Dim answer As Integer = CInt(TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(15247), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14960))), VectorDesigner.ReduceProject(13914), CType(SolutionSite.ReduceProject(114684), MessageBoxButtons), CType(SolutionSite.ReduceProject(114688), MessageBoxIcon)))
                ' Only the looked-up answer opens the ProjectService dialog; any other answer
                ' returns before the cut dialog is ever shown.
                If answer = SolutionSite.ReduceProject(114692) Then
                    Dim setupResult As DialogResult = DeploymentEventArgs.ReduceProject(New ProjectService())
                Else
                    Return
                End If
            Catch ex As Exception
            End Try
        End If
        ' Builder.acm() runs between the two MenuInfo checks, so the second check is made after it
        ' and after any ProjectService dialog has closed.
        Builder.acm()
        If Not MenuInfo.ReduceProject() Then
            Return
        End If
        connection = New frmContourParcelCut()
        ' The main pass runs only when the frmContourParcelCut dialog returns the fixed result.
        If CInt(DeploymentEventArgs.ReduceProject(connection)) = SolutionSite.ReduceProject(114696) Then
            ' The returned ObjectIds are kept only in a local; every effect of the pass happens
            ' inside ReduceProject(connection) itself.
            Dim ids As List(Of ObjectId) = ReduceProject(connection)
        End If
    End Sub 'ReduceProject

#End Region

    ''' <summary>
    ''' Returns the position that QueueOptionsDatabaseLayout.ReduceProject reports for points under
    ''' a predicate that tests each item's aw against index with AssistantAttribute. The lambda
    ''' answers with looked-up Booleans instead of literals. The second splitting pass reads the
    ''' result as firstHit and stops work on a line when it equals a looked-up value.
    ''' UnregisterProject compares it against a lookup in the same way.
    ''' </summary>
    Private Function ReduceProject(ByRef points As List(Of FormSerializer), ByVal index As Integer) As Integer
        Return QueueOptionsDatabaseLayout.ReduceProject(points, New Predicate(Of FormSerializer)(Function(candidate As FormSerializer)
                                                                                                     If AssistantAttribute.ReduceProject(candidate.aw, index, SolutionSite.ReduceProject(157932) <> 0) Then
                                                                                                         Return SolutionSite.ReduceProject(157936) <> 0
                                                                                                     End If
                                                                                                     Return SolutionSite.ReduceProject(157940) <> 0
                                                                                                 End Function))
    End Function 'ReduceProject

    ''' <summary>
    ''' Uses the same predicate as the overload above but passes it to
    ''' OutlineHelperDatabaseLayout.ReduceProject. The second splitting pass reads its result as
    ''' lastHit and treats firstHit = lastHit as a line with a single tagged item.
    ''' </summary>
    Private Function OrderBookmark(ByRef points As List(Of FormSerializer), ByVal index As Integer) As Integer
        Return OutlineHelperDatabaseLayout.ReduceProject(points, New Predicate(Of FormSerializer)(Function(candidate As FormSerializer)
                                                                                                      If AssistantAttribute.ReduceProject(candidate.aw, index, SolutionSite.ReduceProject(157944) <> 0) Then
                                                                                                          Return SolutionSite.ReduceProject(157948) <> 0
                                                                                                      End If
                                                                                                      Return SolutionSite.ReduceProject(157952) <> 0
                                                                                                  End Function))
    End Function 'OrderBookmark

    ''' <summary>
    ''' Builds a new list that walks points starting at startIndex. Without reverse, the first loop
    ''' runs from startIndex up to the count minus a lookup, and the second runs from a looked-up
    ''' start to just before startIndex. With reverse, the first loop runs from startIndex to a
    ''' looked-up index, and the second runs from near the end of the list to just past startIndex.
    ''' points is never reassigned here, so callers assign the returned list themselves when they
    ''' want the new order.
    ''' </summary>
    Private Function ReduceProject(ByRef points As List(Of FormSerializer), ByVal startIndex As Integer, ByVal reverse As Boolean) As List(Of FormSerializer)
        Dim rotated As List(Of FormSerializer) = SelectionToken.ReduceProject()
        If Not reverse Then
            For i As Integer = startIndex To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(114700) Step SolutionSite.ReduceProject(114704)
                QueueContext.ReduceProject(rotated, AssistantEventArgs.ReduceProject(points, i))
            Next i
            For i As Integer = SolutionSite.ReduceProject(114708) To startIndex - SolutionSite.ReduceProject(114712) Step SolutionSite.ReduceProject(114716)
                QueueContext.ReduceProject(rotated, AssistantEventArgs.ReduceProject(points, i))
            Next i
        Else
            For i As Integer = startIndex To SolutionSite.ReduceProject(114724) Step SolutionSite.ReduceProject(114720)
                QueueContext.ReduceProject(rotated, AssistantEventArgs.ReduceProject(points, i))
            Next i
            For i As Integer = MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(114728) To startIndex + SolutionSite.ReduceProject(114732) Step SolutionSite.ReduceProject(114736)
                QueueContext.ReduceProject(rotated, AssistantEventArgs.ReduceProject(points, i))
            Next i
        End If
        Return rotated
    End Function 'ReduceProject

    ''' <summary>
    ''' Splits the closed crossing list links into groups along grid lines firstIndex to lastIndex
    ''' of points. For each grid line it gathers the links that lie on it, sorts them by jd and
    ''' pairs them off. For each pair it rotates links to begin at the pair's first item and scans
    ''' for the matching item tagged for that line. A match sitting exactly on the pair's second
    ''' link closes a plain group. Any other match splits off branches, which are handled by
    ''' recursion, and the method returns at once.
    ''' </summary>
    Private Function ReduceProject(ByVal firstIndex As Integer, ByVal lastIndex As Integer, ByVal links As List(Of FormSerializer), ByVal reverse As Boolean, ByVal points As List(Of FormSerializer)) As List(Of WindowSite)
        Dim matchIndex As Integer = 0
        Dim tolerance As Double
        ' groups gathers every WindowSite made here and in recursive calls. It is the return value
        ' on both exit paths.
        Dim groups As List(Of WindowSite) = DriveDictionary.ReduceProject()
        ' tolerance bounds the X and Y gaps used to decide, after a group is cut out, whether the
        ' first and last items of links coincide.
        tolerance = SolutionSite.aaa(114740)
        Dim startIdx As Integer
        For i As Integer = firstIndex To lastIndex Step SolutionSite.ReduceProject(114956)
            Dim point As FormSerializer = AssistantEventArgs.ReduceProject(points, i)
            ' Each grid line carries its far end as a FormSerializer in aw, set when gridLines is
            ' built, so point and target are the two ends of line i.
            Dim target As FormSerializer = DirectCast(point.aw, FormSerializer)
            Dim candidates As List(Of NodeDictionary.DialogConverter) = StubDatabaseLayout.ReduceProject()
            For j As Integer = SolutionSite.ReduceProject(114748) To MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(114752) Step SolutionSite.ReduceProject(114764)
                Dim link As FormSerializer = AssistantEventArgs.ReduceProject(links, j)
                ' Links whose aw passes this AssistantAttribute test are skipped before any
                ' geometry test, so items tagged that way never join a pair.
                If AssistantAttribute.ReduceProject(link.aw, SolutionSite.ReduceProject(114756), SolutionSite.ReduceProject(114760) <> 0) Then Continue For
                ' The three-point AssemblyType.UnregisterProject decides whether link is a
                ' candidate for line i. jd then holds what the two-point overload gives for target
                ' and link. je keeps the link's position, so the pair can be located in links
                ' again.
                If AssemblyType.UnregisterProject(link, point, target) Then
                    Dim candidate As New NodeDictionary.DialogConverter
                    candidate.lockInitialized = link
                    candidate.jd = AssemblyType.UnregisterProject(target, link)
                    candidate.je = j
                    LineDatabaseLayout.ReduceProject(candidates, candidate)
                End If
            Next j
            ' The comparer subtracts two Boolean-to-Integer conversions built from jd < and jd >
            ' tests; in Visual Basic True converts to -1. Equal jd values make both terms
            ' identical, so ties compare as equal. Which way the list is ordered depends on the
            ' looked-up threshold inside the comparer.
            SymbolTypeDatabaseLayout.ReduceProject(candidates, New Comparison(Of NodeDictionary.DialogConverter)(Function(itemA, itemB) CInt(CUInt(If(itemA.jd < itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117136))) - CInt(CUInt(If(itemA.jd > itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117136)))))
            ' When the candidate count equals the looked-up value, this grid line gets no pairs
            ' and the loop moves to the next line.
            If StubManagerDatabaseLayout.ReduceProject(candidates) <> SolutionSite.ReduceProject(114768) Then
                Dim pairs As List(Of NodeDictionary.AssistantType) = SolutionTokenDatabaseLayout.ReduceProject()
                ' Pairs are formed from the sorted candidates at a looked-up multiple of k and the
                ' slot a lookup after it. The number of pairs is the candidate count divided by
                ' one looked-up value and reduced by another, passed through NodeList before CInt.
                For k As Integer = SolutionSite.ReduceProject(114772) To CInt(NodeList.ReduceProject(StubManagerDatabaseLayout.ReduceProject(candidates) / SolutionSite.aaa(114776) - SolutionSite.aaa(114784))) Step SolutionSite.ReduceProject(114804)
                    Dim pair As New NodeDictionary.AssistantType
                    pair.lockInitialized = StreamLayoutDatabaseLayout.ReduceProject(candidates, SolutionSite.ReduceProject(114792) * k)
                    pair.logSet = StreamLayoutDatabaseLayout.ReduceProject(candidates, SolutionSite.ReduceProject(114796) * k + SolutionSite.ReduceProject(114800))
                    StreamServiceDatabaseLayout.ReduceProject(pairs, pair)
                Next k

                Dim segment As List(Of FormSerializer) = SelectionToken.ReduceProject()
                For p As Integer = SolutionSite.ReduceProject(114808) To ConnectionDesignerDatabaseLayout.ReduceProject(pairs) - SolutionSite.ReduceProject(114812) Step SolutionSite.ReduceProject(114952)
                    ' startIdx is what Builder.fe.ReduceProject returns for links and the pair's
                    ' first link. links is then rotated to begin there, with reverse passed
                    ' through an If comparison against a lookup. After that, the item at a
                    ' looked-up index is appended to links again.
                    startIdx = CInt(Builder.fe.ReduceProject(links, ActivityResolverDatabaseLayout.ReduceProject(pairs, p).lockInitialized.lockInitialized))
                    links = ReduceProject(links, startIdx, If(reverse, 1, 0) = SolutionSite.ReduceProject(114816))
                    QueueContext.ReduceProject(links, AssistantEventArgs.ReduceProject(links, SolutionSite.ReduceProject(114820)))

                    ' After the rotation, startIdx is reset to a looked-up position. That position
                    ' is used as the start of the range cut out below.
                    startIdx = SolutionSite.ReduceProject(114824)
                    Dim current As FormSerializer
                    Dim rescan As Boolean
                    ' The scan stops at the first item tagged for line i and records its position
                    ' in matchIndex. If it first meets an item tagged for line i plus a lookup,
                    ' links goes through ConditionSettings and the scan restarts from the top. The
                    ' Do repeats until a pass ends without such a restart. If nothing matches,
                    ' matchIndex keeps its value from an earlier pair or its initial 0.
                    Do
                        rescan = False
                        For idx As Integer = SolutionSite.ReduceProject(114828) To MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(114832) Step SolutionSite.ReduceProject(114848)
                            current = AssistantEventArgs.ReduceProject(links, idx)
                            If AssistantAttribute.ReduceProject(current.aw, i + SolutionSite.ReduceProject(114836), SolutionSite.ReduceProject(114840) <> 0) Then
                                ConditionSettings.ReduceProject(links)
                                rescan = True
                                Exit For
                            End If
                            If AssistantAttribute.ReduceProject(current.aw, i, SolutionSite.ReduceProject(114844) <> 0) Then
                                matchIndex = idx
                                Exit For
                            End If
                        Next idx
                    Loop While rescan

                    Dim endPoint As FormSerializer = ActivityResolverDatabaseLayout.ReduceProject(pairs, p).logSet.lockInitialized
                    Dim matched As FormSerializer = AssistantEventArgs.ReduceProject(links, matchIndex)
                    ' A clean close requires the matched item to sit exactly on the pair's second
                    ' link. Both coordinates are compared with plain =, so no tolerance applies,
                    ' and Visual Basic's And evaluates both sides.
                    If matched.lockInitialized = endPoint.lockInitialized And AssistantEventArgs.ReduceProject(links, matchIndex).windowCollection = endPoint.windowCollection Then
                        ' Both ends of the cut get a looked-up tag in aw. Each item is read into a
                        ' local, changed, and stored back by index through QueueSerializer.
                        current = AssistantEventArgs.ReduceProject(links, startIdx)
                        current.aw = SolutionSite.ReduceProject(114852)
                        QueueSerializer.ReduceProject(links, startIdx, current)
                        current = AssistantEventArgs.ReduceProject(links, matchIndex)
                        current.aw = SolutionSite.ReduceProject(114856)
                        QueueSerializer.ReduceProject(links, matchIndex, current)

                        ' segment is passed to ViewConverter and refilled with the items from
                        ' startIdx through matchIndex. PathCollection.ReduceProject of segment
                        ' then becomes the new group's GeneralList.
                        ViewConverter.ReduceProject(segment)
                        PackageLoader.ReduceProject(segment, GroupLayoutDatabaseLayout.ReduceProject(links, startIdx, matchIndex - startIdx + SolutionSite.ReduceProject(114860)))
                        Dim closedGroup As New WindowSite
                        closedGroup.GeneralList = PathCollection.ReduceProject(segment)
                        PartitionManager.ReduceProject(groups, closedGroup)
                        ' The items between startIdx and matchIndex, bounded by looked-up offsets,
                        ' are removed from links, so later pairs work on the shorter loop.
                        RegistryOptionsDatabaseLayout.ReduceProject(links, startIdx + SolutionSite.ReduceProject(114864), matchIndex - startIdx - SolutionSite.ReduceProject(114868))
                        Dim firstX As Double = AssistantEventArgs.ReduceProject(links, SolutionSite.ReduceProject(114872)).lockInitialized
                        matched = AssistantEventArgs.ReduceProject(links, MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(114876))
                        ' If the first and last items of links now lie within tolerance in both X
                        ' and Y, the last item is removed. With a tolerance of 0.001, for
                        ' instance, items at (10, 5) and (10.0004, 5) would count as the same
                        ' point and the second would be dropped.
                        If EditorSerializer.ReduceProject(firstX - matched.lockInitialized) < tolerance And EditorSerializer.ReduceProject(AssistantEventArgs.ReduceProject(links, SolutionSite.ReduceProject(114880)).windowCollection - AssistantEventArgs.ReduceProject(links, MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(114884)).windowCollection) < tolerance Then
                            WindowDictionary.ReduceProject(links, MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(114888))
                        End If
                    Else
                        ' Here the item found for line i does not sit on the pair's second link,
                        ' so the section is split. Both ends are tagged, segment takes the range
                        ' between them, and the items past matchIndex are divided into branches.
                        current = AssistantEventArgs.ReduceProject(links, startIdx)
                        Dim other As FormSerializer = AssistantEventArgs.ReduceProject(links, matchIndex)
                        current.aw = SolutionSite.ReduceProject(114892)
                        QueueSerializer.ReduceProject(links, startIdx, current)
                        other.aw = SolutionSite.ReduceProject(114896)
                        QueueSerializer.ReduceProject(links, matchIndex, other)

                        ViewConverter.ReduceProject(segment)
                        PackageLoader.ReduceProject(segment, GroupLayoutDatabaseLayout.ReduceProject(links, startIdx, matchIndex - startIdx + SolutionSite.ReduceProject(114900)))
                        Dim branches As List(Of WindowSite) = DriveDictionary.ReduceProject()
                        ' inSegment starts from a looked-up Boolean. The first branch begins with
                        ' the last item of segment, so that branch starts from the current end of
                        ' the main piece.
                        Dim inSegment As Boolean = SolutionSite.ReduceProject(114904) <> 0
                        Dim branch As New WindowSite

                        QueueContext.ReduceProject(branch.ReduceProject(), AssistantEventArgs.ReduceProject(segment, MenuItemTable.ReduceProject(segment) - SolutionSite.ReduceProject(114908)))
                        ' Past matchIndex, each point that passes PointAndVectorAreCollinear against the two ends is
                        ' tagged and closes the current branch. inSegment flips at each such
                        ' point, so points alternate between the segment and the branches.
                        For q As Integer = matchIndex + SolutionSite.ReduceProject(114912) To MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(114916) Step SolutionSite.ReduceProject(114928)
                            Dim nextPoint As FormSerializer = AssistantEventArgs.ReduceProject(links, q)
                            If AssemblyType.PointAndVectorAreCollinear(nextPoint, current, other) Then
                                nextPoint.aw = SolutionSite.ReduceProject(114920)
                                ' A tagged point joins segment only while inSegment is set, and it
                                ' always goes into the branch being closed.
                                If inSegment Then QueueContext.ReduceProject(segment, nextPoint)
                                QueueContext.ReduceProject(branch.ReduceProject(), nextPoint)
                                ' The finished branch is added to branches and a fresh WindowSite
                                ' replaces it. The branch still open when the loop ends is not
                                ' added to branches.
                                PartitionManager.ReduceProject(branches, branch)
                                branch = New WindowSite
                                inSegment = If(inSegment, 1, 0) = SolutionSite.ReduceProject(114924)
                            End If

                            ' This runs for tagged points too, after inSegment has been
                            ' recomputed. A tagged point is therefore added once more, to
                            ' whichever list the new flag selects.
                            If inSegment Then
                                QueueContext.ReduceProject(segment, nextPoint)
                            Else
                                QueueContext.ReduceProject(branch.ReduceProject(), nextPoint)
                            End If
                        Next q
                        ' Each branch is split again by a recursive call over grid lines i to
                        ' lastIndex, and its groups are appended to groups. Branches inside
                        ' branches recurse once per level.
                        For r As Integer = SolutionSite.ReduceProject(114932) To PluginInvoker.ReduceProject(branches) - SolutionSite.ReduceProject(114936) Step SolutionSite.ReduceProject(114940)
                            EditorStack.ReduceProject(groups, ReduceProject(i, lastIndex, LineStream.ReduceProject(branches, r).ReduceProject(), reverse, points))
                        Next r
                        ' The collected segment becomes a group only after the branches are
                        ' handled. Its interior range is then removed from links, and the method
                        ' returns without visiting the remaining pairs or grid lines.
                        Dim remaining As New WindowSite
                        remaining.GeneralList = PathCollection.ReduceProject(segment)
                        PartitionManager.ReduceProject(groups, remaining)

                        RegistryOptionsDatabaseLayout.ReduceProject(links, startIdx + SolutionSite.ReduceProject(114944), matchIndex - startIdx - SolutionSite.ReduceProject(114948))
                        Return groups
                    End If
                Next p
            End If

        Next i
        ' Whatever is left of links after all grid lines becomes a final group, but only when its
        ' count exceeds a looked-up minimum. links itself is stored in that group.
        If MenuItemTable.ReduceProject(links) > SolutionSite.ReduceProject(114960) Then
            Dim lastGroup As New WindowSite
            lastGroup.GeneralList = links
            PartitionManager.ReduceProject(groups, lastGroup)
        End If
        Return groups
    End Function 'ReduceProject

#Region "Read from file"
    ''' <summary>
    ''' Runs the cut for the accepted dialog and returns the ObjectIds of every piece drawn. In
    ''' order, it reads the dialog values and picks the grid direction and the run of selected
    ''' outline indexes. It then builds the grid lines, merges the outline's vertices with the grid
    ''' crossings, and trims that list when only part of the outline was selected. Finally it splits
    ''' the list into groups and makes up to four ray-sweep extension attempts per group. An empty
    ''' txtDistance, or a spacing that rounds to zero, returns an empty list before anything is
    ''' drawn.
    ''' </summary>
    Friend Function ReduceProject(ByVal connection As frmContourParcelCut) As List(Of ObjectId)
        Dim gridIndex As Integer
        Dim result As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        ' selectedIndexes holds positions in the outline's point list, taken from numVertexArray.
        ' It is trimmed and possibly reordered below, and its entries later pick the start and end
        ' points.
        Dim selectedIndexes As List(Of Integer) = TemplateQueueDatabaseLayout.ReduceProject(connection.numVertexArray)

        ' extendMode comes from a lookup and is never changed from the dialog, so each comparison
        ' of extendMode with a lookup gives the same answer on every run.
        Dim outline As WindowSite = connection.placeForm
        Dim extendMode As Integer = SolutionSite.ReduceProject(114964)

        ' gridPoints is the working point list of the outline. The items still selected after
        ' trimming get their at field tagged.
        Dim gridPoints As List(Of FormSerializer) = PathCollection.ReduceProject(outline.ReduceProject())
        Dim workPoints As List(Of FormSerializer) = SelectionToken.ReduceProject()

        Dim maxExtensions As Integer = SolutionSite.ReduceProject(114968)

        ' maxExtensions keeps its default unless the TextBox1 text passes the NodeInfo
        ' test and its parsed count is above the fixed floor.
        If LineEditor.ReduceProject(connection.CheckBox1) Then
            If NodeInfo.ReduceProject(ControlSet.ReduceProject(connection.TextBox1)) Then
                ' The TextBox1 text goes through Builder.DisposeAspect and ControlStack to become
                ' count. The NodeInfo test on the raw text runs first, so only text it accepts is
                ' converted.
                Dim count As Integer = ControlStack.ReduceProject(Builder.DisposeAspect(ControlSet.ReduceProject(connection.TextBox1)))
                If count > SolutionSite.ReduceProject(114972) Then maxExtensions = count
            End If
        End If

        ' Both angles are a dialog value passed through Builder.UnregisterProject and ViewList,
        ' then multiplied and divided by looked-up factors and held as Decimal. Later calls turn
        ' them back into Double through ConditionDictionaryDatabaseLayout.
        Dim gridAngle As Decimal = New Decimal(SolutionSite.aaa(114976) * ViewList.ReduceProject(Builder.UnregisterProject(ControlSet.ReduceProject(connection.txtAngleParall))) / SolutionSite.aaa(114984))
        Dim extendAngle As Decimal = New Decimal(SolutionSite.aaa(114992) * ViewList.ReduceProject(Builder.UnregisterProject(ControlSet.ReduceProject(connection.txtAngle2))) / SolutionSite.aaa(115000))
        If ControlSet.ReduceProject(connection.txtDistance) = "" Then Return result
        ' spacing is the gap between neighbouring grid lines: line n starts n * spacing away from
        ' startPoint along the shift direction.
        Dim spacing As Double = GroupToken.ReduceProject(Builder.DisposeAspect(ControlSet.ReduceProject(connection.txtDistance)))
        ' cosAngle and sinAngle act as the X and Y factors of the grid direction. Every move along
        ' that direction scales both by one distance; a distance of 100 with factors 0.6 and 0.8
        ' moves a point by (60, 80).
        Dim cosAngle As Decimal = New Decimal(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(gridAngle)))
        Dim sinAngle As Decimal = New Decimal(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(gridAngle)))

        ' reverse starts from a lookup and can be overridden by two tests on selectedIndexes. The
        ' first checks whether the difference of two entries exceeds a looked-up bound. The second
        ' checks whether one entry equals a lookup while another equals the gridPoints count minus
        ' a lookup. The second test runs last, so it wins when both apply.
        Dim reverse As Boolean = SolutionSite.ReduceProject(115008) <> 0
        If ComponentSet.ReduceProject(selectedIndexes, SolutionSite.ReduceProject(115012)) - ComponentSet.ReduceProject(selectedIndexes, SolutionSite.ReduceProject(115016)) > SolutionSite.ReduceProject(115020) Then reverse = SolutionSite.ReduceProject(115024) <> 0
        If ComponentSet.ReduceProject(selectedIndexes, SolutionSite.ReduceProject(115028)) = SolutionSite.ReduceProject(115032) And ComponentSet.ReduceProject(selectedIndexes, SolutionSite.ReduceProject(115036)) = MenuItemTable.ReduceProject(gridPoints) - SolutionSite.ReduceProject(115040) Then reverse = SolutionSite.ReduceProject(115044) <> 0
        ' originalReverse keeps the choice made above, because reverse is rewritten next and the
        ' start/end point choice further down reads the earlier value.
        Dim originalReverse As Boolean = reverse
        If reverse Then
            ' When reverse holds, selectedIndexes goes through ContextLayoutDatabaseLayout and
            ' reverse is recomputed against a lookup. The flag used by later rotations can
            ' therefore differ from originalReverse.
            ContextLayoutDatabaseLayout.ReduceProject(selectedIndexes)
            reverse = If(reverse, 1, 0) = SolutionSite.ReduceProject(115048)
        End If

        ' boundaries for grid lines
        Dim corner As FormSerializer = AssistantEventArgs.ReduceProject(gridPoints, SolutionSite.ReduceProject(115052))
        ' The bounds start from items at four looked-up positions, and the loop widens them over
        ' the points it visits, keeping the X and Y extremes separately. For points (2,7), (5,1)
        ' and (4,9), the result is minX 2, maxX 5, minY 1 and maxY 9.
        Dim minY As Double = corner.windowCollection
        corner = AssistantEventArgs.ReduceProject(gridPoints, SolutionSite.ReduceProject(115056))
        Dim minX As Double = corner.lockInitialized
        corner = AssistantEventArgs.ReduceProject(gridPoints, SolutionSite.ReduceProject(115060))
        Dim maxY As Double = corner.windowCollection
        corner = AssistantEventArgs.ReduceProject(gridPoints, SolutionSite.ReduceProject(115064))
        Dim maxX As Double = corner.lockInitialized
        Dim other As FormSerializer

        For idx As Integer = SolutionSite.ReduceProject(115068) To MenuItemTable.ReduceProject(gridPoints) - SolutionSite.ReduceProject(115072) Step SolutionSite.ReduceProject(115076)
            corner = AssistantEventArgs.ReduceProject(gridPoints, idx)
            If corner.windowCollection < minY Then
                other = AssistantEventArgs.ReduceProject(gridPoints, idx)
                minY = other.windowCollection
            End If
            other = AssistantEventArgs.ReduceProject(gridPoints, idx)
            If other.lockInitialized < minX Then
                corner = AssistantEventArgs.ReduceProject(gridPoints, idx)
                minX = corner.lockInitialized
            End If
            other = AssistantEventArgs.ReduceProject(gridPoints, idx)
            If other.lockInitialized > maxX Then
                corner = AssistantEventArgs.ReduceProject(gridPoints, idx)
                maxX = corner.lockInitialized
            End If
            other = AssistantEventArgs.ReduceProject(gridPoints, idx)
            If other.windowCollection > maxY Then
                corner = AssistantEventArgs.ReduceProject(gridPoints, idx)
                maxY = corner.windowCollection
            End If
        Next idx

        ' allSelected changes to a lookup only when selectedIndexes has as many entries as the
        ' outline has points. It later decides whether the crossing list is trimmed.
        Dim allSelected As Boolean = CByte(SolutionSite.ReduceProject(115080)) <> 0

        If MenuItemTable.ReduceProject(outline.ReduceProject()) = ProjectSerializer.ReduceProject(selectedIndexes) Then allSelected = CByte(SolutionSite.ReduceProject(115084)) <> 0

        ' lowerCorner lies below and left of the bounds by looked-up offsets. upperCorner is
        ' placed from it along gridAngle plus a looked-up angle, at a distance that
        ' TreeNodeContext gives for the width and height of the bounds.
        Dim lowerCorner As New FormSerializer
        lowerCorner.lockInitialized = minX - SolutionSite.aaa(115088)
        lowerCorner.windowCollection = minY - SolutionSite.aaa(115096)
        Dim upperCorner As New FormSerializer
        upperCorner.lockInitialized = lowerCorner.lockInitialized + TreeNodeContext.ReduceProject(maxX - minX, maxY - minY) * TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(gridAngle) + SolutionSite.aaa(115104))
        upperCorner.windowCollection = lowerCorner.windowCollection + TreeNodeContext.ReduceProject(maxX - minX, maxY - minY) * NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(gridAngle) + SolutionSite.aaa(115112))

        Dim spareList As List(Of FormSerializer) = SelectionToken.ReduceProject()
        Dim distances As List(Of NodeDictionary.DialogConverter) = StubDatabaseLayout.ReduceProject()

        ' Each selected index gets a value. A short line from its point along the grid direction,
        ' scaled by a lookup, is passed with upperCorner to AssemblyType.ReduceProject. The index
        ' goes into je and the result into jd.
        Dim indexEnumerator As List(Of Integer).Enumerator = Nothing
        Try
            indexEnumerator = PageListDatabaseLayout.ReduceProject(selectedIndexes)
            While RegistryTypeDatabaseLayout.ReduceProject(indexEnumerator)
                Dim index As Integer = SelectionDesignerDatabaseLayout.ReduceProject(indexEnumerator)
                Dim gridPoint As FormSerializer = AssistantEventArgs.ReduceProject(gridPoints, index)
                Dim basePoint As FormSerializer = gridPoint
                Dim shifted As New FormSerializer
                shifted.lockInitialized = basePoint.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(SolutionSite.ReduceProject(115120)), cosAngle))
                shifted.windowCollection = basePoint.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(SolutionSite.ReduceProject(115124)), sinAngle))
                Dim distance As Double = AssemblyType.ReduceProject(upperCorner, basePoint, shifted)
                Dim entry As New NodeDictionary.DialogConverter
                entry.je = index
                entry.jd = distance
                LineDatabaseLayout.ReduceProject(distances, entry)
            End While
        Finally
            ' indexEnumerator is a List(Of Integer).Enumerator structure. Disposing it in Finally
            ' runs even when the loop body throws.
            indexEnumerator.Dispose()
        End Try

        ' After the sort, firstIndex and lastIndex are the je of the first and last entries, that
        ' is, the selected indexes at the two ends of that order.
        SymbolTypeDatabaseLayout.ReduceProject(distances, New Comparison(Of NodeDictionary.DialogConverter)(Function(itemA, itemB) CInt(CUInt(If(itemA.jd < itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117140))) - CInt(CUInt(If(itemA.jd > itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117140)))))
        Dim firstIndex As Integer = StreamLayoutDatabaseLayout.ReduceProject(distances, SolutionSite.ReduceProject(115128)).je
        Dim lastIndex As Integer = StreamLayoutDatabaseLayout.ReduceProject(distances, StubManagerDatabaseLayout.ReduceProject(distances) - SolutionSite.ReduceProject(115132)).je

        ' cutStart and cutEnd are the positions of firstIndex and lastIndex inside
        ' selectedIndexes. The branch below removes a leading run and then a trailing run, so only
        ' the stretch between the two extremes stays.
        Dim cutStart As Integer = ActivityDictionaryDatabaseLayout.ReduceProject(selectedIndexes, firstIndex)
        Dim cutEnd As Integer = ActivityDictionaryDatabaseLayout.ReduceProject(selectedIndexes, lastIndex) + SolutionSite.ReduceProject(115136)
        Dim remainingCount As Integer
        ' Both positions are looked up again inside the branch. cutEnd is read only after the
        ' first removal call, so it counts positions in selectedIndexes as that call left the
        ' list.
        If cutStart < cutEnd Then
            cutStart = ActivityDictionaryDatabaseLayout.ReduceProject(selectedIndexes, firstIndex)
            XmlFileLayoutDatabaseLayout.ReduceProject(selectedIndexes, SolutionSite.ReduceProject(115140), cutStart)
            cutEnd = ActivityDictionaryDatabaseLayout.ReduceProject(selectedIndexes, lastIndex) + SolutionSite.ReduceProject(115144)
            remainingCount = ProjectSerializer.ReduceProject(selectedIndexes)
            XmlFileLayoutDatabaseLayout.ReduceProject(selectedIndexes, cutEnd, ProjectSerializer.ReduceProject(selectedIndexes) - cutEnd)
        Else
            ' When lastIndex comes before firstIndex in selectedIndexes, the same two-step trim
            ' runs with the two roles swapped.
            cutStart = ActivityDictionaryDatabaseLayout.ReduceProject(selectedIndexes, lastIndex)
            XmlFileLayoutDatabaseLayout.ReduceProject(selectedIndexes, SolutionSite.ReduceProject(115148), cutStart)
            cutEnd = ActivityDictionaryDatabaseLayout.ReduceProject(selectedIndexes, firstIndex) + SolutionSite.ReduceProject(115152)
            remainingCount = ProjectSerializer.ReduceProject(selectedIndexes)
            XmlFileLayoutDatabaseLayout.ReduceProject(selectedIndexes, cutEnd, ProjectSerializer.ReduceProject(selectedIndexes) - cutEnd)
        End If

        ' Every index left in selectedIndexes gets at set to a lookup on its gridPoints item, and
        ' the item is stored back by index.
        Dim markEnumerator As List(Of Integer).Enumerator = Nothing
        Try
            markEnumerator = PageListDatabaseLayout.ReduceProject(selectedIndexes)
            While RegistryTypeDatabaseLayout.ReduceProject(markEnumerator)
                Dim index As Integer = SelectionDesignerDatabaseLayout.ReduceProject(markEnumerator)
                Dim marked As FormSerializer = AssistantEventArgs.ReduceProject(gridPoints, index)
                marked.at = SolutionSite.ReduceProject(115156)
                QueueSerializer.ReduceProject(gridPoints, index, marked)
            End While
        Finally
            markEnumerator.Dispose()
        End Try

        ' minLength is the length threshold for groups. When extendMode matches its lookup,
        ' minLength is overwritten inside the group loop, and the new value carries on to the
        ' groups after it.
        Dim minLength As Double = ViewList.ReduceProject(Builder.UnregisterProject(ControlSet.ReduceProject(connection.txtXmlArea)))
        ' workPoints is gridPoints walked from a selected entry in the order reverse now selects.
        ' startPoint and endPoint come from entries near the end and the start of selectedIndexes.
        workPoints = ReduceProject(gridPoints, ComponentSet.ReduceProject(selectedIndexes, SolutionSite.ReduceProject(115160)), reverse)
        Dim startPoint As FormSerializer = AssistantEventArgs.ReduceProject(gridPoints, ComponentSet.ReduceProject(selectedIndexes, ProjectSerializer.ReduceProject(selectedIndexes) - SolutionSite.ReduceProject(115164)))
        Dim endPoint As FormSerializer = AssistantEventArgs.ReduceProject(gridPoints, ComponentSet.ReduceProject(selectedIndexes, SolutionSite.ReduceProject(115168)))

        ' Without originalReverse, startPoint takes endPoint's item, endPoint is read again from
        ' near the end of selectedIndexes, and workPoints goes through ConditionSettings.
        If Not originalReverse Then
            startPoint = endPoint
            endPoint = AssistantEventArgs.ReduceProject(gridPoints, ComponentSet.ReduceProject(selectedIndexes, ProjectSerializer.ReduceProject(selectedIndexes) - SolutionSite.ReduceProject(115172)))
            ConditionSettings.ReduceProject(workPoints)
        End If
        Dim startShifted As New FormSerializer
        startShifted.lockInitialized = startPoint.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(SolutionSite.ReduceProject(115176)), cosAngle))
        startShifted.windowCollection = startPoint.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(SolutionSite.ReduceProject(115180)), sinAngle))

        Dim endShifted As New FormSerializer
        endShifted.lockInitialized = endPoint.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(SolutionSite.ReduceProject(115184)), cosAngle))
        endShifted.windowCollection = endPoint.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(SolutionSite.ReduceProject(115188)), sinAngle))

        ' side is what AssemblyType.OrderBookmark gives for startPoint and endPoint, each paired
        ' with a point moved along the grid direction. Its sign against a looked-up bound decides
        ' which way shiftAngle turns from gridAngle, and its size through EditorSerializer sets
        ' lineCount.
        Dim side As Double = AssemblyType.OrderBookmark(startPoint, startShifted, endPoint, endShifted)
        Dim pointTolerance As Double = SolutionSite.aaa(115192)
        Dim counter As Integer = SolutionSite.ReduceProject(115200)
        Dim shiftAngle As Decimal = gridAngle

        If side < SolutionSite.aaa(115204) Then
            shiftAngle = New Decimal(ConditionDictionaryDatabaseLayout.ReduceProject(shiftAngle) - SolutionSite.aaa(115212))
        Else
            shiftAngle = New Decimal(ConditionDictionaryDatabaseLayout.ReduceProject(shiftAngle) + SolutionSite.aaa(115220))
        End If

        ' shiftCos and shiftSin give the direction in which successive grid lines are offset.
        ' cosAngle and sinAngle give the direction in which each line runs.
        Dim shiftCos As Decimal = New Decimal(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(shiftAngle)))
        Dim shiftSin As Decimal = New Decimal(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(shiftAngle)))
        ' lineCount uses integer division. If NodeList gives 1250 for side and 300 for
        ' spacing, lineCount is 4. A side shorter than spacing gives no lines past the first. A
        ' spacing that rounds to zero ends the command without building paths.
        If CLng(NodeList.ReduceProject(spacing)) = 0 Then
            Return result
        End If
        Dim lineCount As Integer = CInt(CLng(NodeList.ReduceProject(EditorSerializer.ReduceProject(side))) \ CLng(NodeList.ReduceProject(spacing)))
        ' span is the width plus the height of the bounds, for example 40 + 30 = 70. Each grid
        ' line runs that far from its start, which is never shorter than the bounds' diagonal (50
        ' in this example).
        Dim span As Double = maxX - minX + maxY - minY

        Dim gridLines As List(Of FormSerializer) = SelectionToken.ReduceProject()
        For n As Integer = SolutionSite.ReduceProject(115228) To lineCount Step SolutionSite.ReduceProject(115232)
            Dim linePoint As New FormSerializer
            linePoint.lockInitialized = startPoint.lockInitialized + n * spacing * ConditionDictionaryDatabaseLayout.ReduceProject(shiftCos)
            linePoint.windowCollection = startPoint.windowCollection + n * spacing * ConditionDictionaryDatabaseLayout.ReduceProject(shiftSin)
            linePoint.aw = New FormSerializer With {.lockInitialized = linePoint.lockInitialized + span * ConditionDictionaryDatabaseLayout.ReduceProject(cosAngle), .windowCollection = linePoint.windowCollection + span * ConditionDictionaryDatabaseLayout.ReduceProject(sinAngle)}
            QueueContext.ReduceProject(gridLines, linePoint)
        Next n

        Dim crossings As List(Of FormSerializer) = SelectionToken.ReduceProject()
        ' The item at a looked-up index of workPoints is appended again before the edge loop reads
        ' consecutive items from it.
        QueueContext.ReduceProject(workPoints, AssistantEventArgs.ReduceProject(workPoints, SolutionSite.ReduceProject(115236)))
        Dim hitEnumerator As List(Of NodeDictionary.DialogConverter).Enumerator = Nothing
        ' Each edge runs from segStart to segEnd, and every grid line is intersected with it. A
        ' crossing that lands on segStart or segEnd for one looked-up line index only tags that
        ' vertex. Any other crossing away from startPoint is kept with aw = m, the grid line
        ' index, and with jd built from its X and Y differences to segStart.
        For k As Integer = SolutionSite.ReduceProject(115240) To MenuItemTable.ReduceProject(workPoints) - SolutionSite.ReduceProject(115244) Step SolutionSite.ReduceProject(115304)
            Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(workPoints, k - SolutionSite.ReduceProject(115248))
            ' A vertex whose aw does not yet hold an Integer gets a looked-up Integer. Every
            ' vertex added to crossings therefore carries an Integer aw, as the grid crossings do.
            If Not TypeOf segStart.aw Is Integer Then segStart.aw = SolutionSite.ReduceProject(115252)
            Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(workPoints, k)
            ' distances is reused here as scratch for this edge's crossings and is cleared first,
            ' so the per-index values computed earlier are gone by now.
            ActionHelperDatabaseLayout.ReduceProject(distances)
            For m As Integer = SolutionSite.ReduceProject(115256) To MenuItemTable.ReduceProject(gridLines) - SolutionSite.ReduceProject(115260) Step SolutionSite.ReduceProject(115300)
                Dim lineStart As FormSerializer = AssistantEventArgs.ReduceProject(gridLines, m)
                Dim lineEnd As FormSerializer = DirectCast(lineStart.aw, FormSerializer)
                Dim crossing As New FormSerializer
                If AssemblyType.OrderBookmark(segStart, segEnd, lineStart, lineEnd, crossing) Then
                    ' The vertex-tagging branches also require m to equal a looked-up line index.
                    ' A crossing within pointTolerance of startPoint in both X and Y falls through
                    ' all three branches and is dropped.
                    If EditorSerializer.ReduceProject(segStart.lockInitialized - crossing.lockInitialized) < pointTolerance And EditorSerializer.ReduceProject(segStart.windowCollection - crossing.windowCollection) < pointTolerance And m = SolutionSite.ReduceProject(115264) Then
                        segStart.aw = SolutionSite.ReduceProject(115268)
                        QueueSerializer.ReduceProject(workPoints, k - SolutionSite.ReduceProject(115272), segStart)
                    ElseIf EditorSerializer.ReduceProject(segEnd.lockInitialized - crossing.lockInitialized) < pointTolerance And EditorSerializer.ReduceProject(segEnd.windowCollection - crossing.windowCollection) < pointTolerance And m = SolutionSite.ReduceProject(115276) Then
                        segEnd.aw = SolutionSite.ReduceProject(115280)
                        QueueSerializer.ReduceProject(workPoints, k, segEnd)
                    ElseIf EditorSerializer.ReduceProject(startPoint.lockInitialized - crossing.lockInitialized) > pointTolerance Or EditorSerializer.ReduceProject(startPoint.windowCollection - crossing.windowCollection) > pointTolerance Then
                        Dim hit As New NodeDictionary.DialogConverter
                        crossing.aw = m
                        hit.lockInitialized = crossing
                        hit.jd = NodeInvoker.ReduceProject(ActionStack.ReduceProject(segStart.lockInitialized - crossing.lockInitialized, SolutionSite.aaa(115284)) + ActionStack.ReduceProject(segStart.windowCollection - crossing.windowCollection, SolutionSite.aaa(115292)))
                        LineDatabaseLayout.ReduceProject(distances, hit)
                    End If
                End If
            Next m
            SymbolTypeDatabaseLayout.ReduceProject(distances, New Comparison(Of NodeDictionary.DialogConverter)(Function(itemA, itemB) CInt(CUInt(If(itemA.jd < itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117144))) - CInt(CUInt(If(itemA.jd > itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117144)))))
            ' crossings receives the edge's start vertex, followed by that edge's crossings in the
            ' sorted jd order. Each vertex after the first arrives as segStart of the following
            ' edge.
            QueueContext.ReduceProject(crossings, segStart)
            Try
                hitEnumerator = AssistantOptionsDatabaseLayout.ReduceProject(distances)
                While SymbolScopeDatabaseLayout.ReduceProject(hitEnumerator)
                    Dim hitEntry As NodeDictionary.DialogConverter = ActionEventArgsDatabaseLayout.ReduceProject(hitEnumerator)
                    QueueContext.ReduceProject(crossings, hitEntry.lockInitialized)
                End While
            Finally
                hitEnumerator.Dispose()
            End Try
        Next k

        ' gridIndex marks the grid line where the trimmed list starts and ends. It moves by
        ' lookups when the marker count allows it and again after trimming.
        gridIndex = SolutionSite.ReduceProject(115308)
        ' When only part of the outline was selected, crossings is cut down to the runs bounded by
        ' crossings tagged gridIndex or lineCount before the split.
        If Not allSelected Then
            Dim markerCount As Integer = SolutionSite.ReduceProject(115312)
            ' markerCount counts crossings whose aw passes the AssistantAttribute test and stops
            ' at a looked-up count. gridIndex moves by a lookup unless the count equals another
            ' lookup.
            For t As Integer = SolutionSite.ReduceProject(115316) To MenuItemTable.ReduceProject(crossings) - SolutionSite.ReduceProject(115320) Step SolutionSite.ReduceProject(115340)
                other = AssistantEventArgs.ReduceProject(crossings, t)
                If AssistantAttribute.ReduceProject(other.aw, SolutionSite.ReduceProject(115324), SolutionSite.ReduceProject(115328) <> 0) Then
                    markerCount += SolutionSite.ReduceProject(115332)
                End If
                If markerCount = SolutionSite.ReduceProject(115336) Then Exit For
            Next t
            If markerCount <> SolutionSite.ReduceProject(115344) Then
                gridIndex += SolutionSite.ReduceProject(115348)
            End If
            ' startAt is the first crossing whose aw passes ConditionList.OrderBookmark against
            ' gridIndex, and crossings is rotated to begin there.
            Dim startAt As Integer = QueueOptionsDatabaseLayout.ReduceProject(crossings, New Predicate(Of FormSerializer)(Function(pointItem As FormSerializer) ConditionList.OrderBookmark(pointItem.aw, gridIndex)))
            crossings = ReduceProject(crossings, startAt, reverse)
            Dim flag As Boolean = SolutionSite.ReduceProject(115352) <> 0
            ' flag is set if a ViewAttribute match on gridIndex comes before the first
            ' AssistantEditor match. In that case crossings gets its first item appended, goes
            ' through ConditionSettings, and loses its last item.
            For t As Integer = SolutionSite.ReduceProject(115356) To MenuItemTable.ReduceProject(crossings) - SolutionSite.ReduceProject(115360) Step SolutionSite.ReduceProject(115376)
                Dim item As FormSerializer = AssistantEventArgs.ReduceProject(crossings, t)
                If ViewAttribute.ReduceProject(item.aw, gridIndex, SolutionSite.ReduceProject(115364) <> 0) Then
                    flag = SolutionSite.ReduceProject(115368) <> 0
                End If
                If AssistantEditor.ReduceProject(item.aw, gridIndex, SolutionSite.ReduceProject(115372) <> 0) Then Exit For
            Next t
            If flag Then
                QueueContext.ReduceProject(crossings, AssistantEventArgs.ReduceProject(crossings, SolutionSite.ReduceProject(115380)))
                ConditionSettings.ReduceProject(crossings)
                WindowDictionary.ReduceProject(crossings, MenuItemTable.ReduceProject(crossings) - SolutionSite.ReduceProject(115384))
            End If
            ' anchor is grid line gridIndex with its far end read from aw. nearHits collects the
            ' crossings that the three-point AssemblyType.UnregisterProject accepts for that line,
            ' with jd measured from the far end and je holding the crossing's position.
            Dim anchor As FormSerializer = AssistantEventArgs.ReduceProject(gridLines, gridIndex)
            Dim anchorEnd As FormSerializer = DirectCast(anchor.aw, FormSerializer)
            Dim nearHits As List(Of NodeDictionary.DialogConverter) = StubDatabaseLayout.ReduceProject()
            For t As Integer = SolutionSite.ReduceProject(115388) To MenuItemTable.ReduceProject(crossings) - SolutionSite.ReduceProject(115392) Step SolutionSite.ReduceProject(115396)
                Dim item As FormSerializer = AssistantEventArgs.ReduceProject(crossings, t)
                If AssemblyType.UnregisterProject(item, anchor, anchorEnd) Then
                    Dim hit As New NodeDictionary.DialogConverter
                    hit.lockInitialized = item
                    hit.jd = AssemblyType.UnregisterProject(anchorEnd, item)
                    hit.je = t
                    LineDatabaseLayout.ReduceProject(nearHits, hit)
                End If
            Next t
            ' Only when the number of such crossings passes the Mod test is the one within
            ' pointTolerance of startPoint retagged in crossings. Removing it from nearHits
            ' affects only this scan, which exits right away.
            If StubManagerDatabaseLayout.ReduceProject(nearHits) Mod SolutionSite.ReduceProject(115400) = SolutionSite.ReduceProject(115404) Then
                For t As Integer = SolutionSite.ReduceProject(115408) To StubManagerDatabaseLayout.ReduceProject(nearHits) - SolutionSite.ReduceProject(115412) Step SolutionSite.ReduceProject(115420)
                    Dim item As FormSerializer = StreamLayoutDatabaseLayout.ReduceProject(nearHits, t).lockInitialized
                    If EditorSerializer.ReduceProject(startPoint.lockInitialized - item.lockInitialized) < pointTolerance And EditorSerializer.ReduceProject(startPoint.windowCollection - item.windowCollection) < pointTolerance Then
                        item = AssistantEventArgs.ReduceProject(crossings, StreamLayoutDatabaseLayout.ReduceProject(nearHits, t).je)
                        item.aw = SolutionSite.ReduceProject(115416)
                        QueueSerializer.ReduceProject(crossings, StreamLayoutDatabaseLayout.ReduceProject(nearHits, t).je, item)
                        ResourceTableDatabaseLayout.ReduceProject(nearHits, t)
                        Exit For
                    End If
                Next t
            End If
            ' trimmed starts with the first crossing and then takes items while flag is set. At a
            ' crossing tagged gridIndex or lineCount, the item is added if flag did not already
            ' add it, and flag is recomputed from its own value against a lookup.
            Dim trimmed As List(Of FormSerializer) = SelectionToken.ReduceProject()
            flag = SolutionSite.ReduceProject(115424) <> 0
            QueueContext.ReduceProject(trimmed, AssistantEventArgs.ReduceProject(crossings, SolutionSite.ReduceProject(115428)))
            For t As Integer = SolutionSite.ReduceProject(115432) To MenuItemTable.ReduceProject(crossings) - SolutionSite.ReduceProject(115436) Step SolutionSite.ReduceProject(115456)
                If flag Then
                    QueueContext.ReduceProject(trimmed, AssistantEventArgs.ReduceProject(crossings, t))
                End If
                other = AssistantEventArgs.ReduceProject(crossings, t)
                If AssistantAttribute.ReduceProject(other.aw, gridIndex, SolutionSite.ReduceProject(115440) <> 0) Then
                    If Not flag Then
                        QueueContext.ReduceProject(trimmed, AssistantEventArgs.ReduceProject(crossings, t))
                    End If
                    flag = If(flag, 1, 0) = SolutionSite.ReduceProject(115444)
                End If
                other = AssistantEventArgs.ReduceProject(crossings, t)
                If AssistantAttribute.ReduceProject(other.aw, lineCount, SolutionSite.ReduceProject(115448) <> 0) Then
                    If Not flag Then
                        QueueContext.ReduceProject(trimmed, AssistantEventArgs.ReduceProject(crossings, t))
                    End If
                    flag = If(flag, 1, 0) = SolutionSite.ReduceProject(115452)
                End If
            Next t
            ' crossings is replaced by trimmed, and lineCount and gridIndex are moved by lookups
            ' before the splitting pass is called with that range.
            crossings = trimmed
            lineCount -= SolutionSite.ReduceProject(115460)
            gridIndex += SolutionSite.ReduceProject(115464)
        End If

        ' The splitting pass groups the crossing list along grid lines gridIndex to lineCount of
        ' gridLines.
        Dim groups As List(Of WindowSite) = ReduceProject(gridIndex, lineCount, crossings, reverse, gridLines)
        For g As Integer = SolutionSite.ReduceProject(115468) To PluginInvoker.ReduceProject(groups) - SolutionSite.ReduceProject(115472) Step SolutionSite.ReduceProject(115476)
            workPoints = LineStream.ReduceProject(groups, g).ReduceProject()
        Next g
        Dim extended As Integer = SolutionSite.ReduceProject(115480)
        ' Each group gets up to four extension attempts: two through the X sweep (ReduceProject)
        ' and two through the Y sweep (OrderBookmark). workPoints is passed ByRef, so each attempt
        ' works on the outline the previous one reshaped. A further attempt runs only if the count
        ' of created ids differs from a lookup and the measured length still clears the
        ' thresholds. When the maxExtensions test passes, created is added to result and Exit For
        ' leaves the group loop, so later groups are not processed.
        For g As Integer = SolutionSite.ReduceProject(115484) To PluginInvoker.ReduceProject(groups) - SolutionSite.ReduceProject(115488) Step SolutionSite.ReduceProject(115648)
            Dim created As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
            workPoints = LineStream.ReduceProject(groups, g).ReduceProject()
            ' length is what EditorSerializer gives for AssemblyType.OrderBookmark of the group's
            ' points, held as Decimal for the division below.
            Dim length As Decimal = New Decimal(EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(workPoints)))
            If extendMode = SolutionSite.ReduceProject(115492) AndAlso NodeList.ReduceProject(minLength) <> 0 Then
                ' parts is length \ minLength with integer division. For 1000 and 300 it is 3.
                ' When parts is above zero, minLength is then replaced by TextFileProvider of
                ' length and parts. A minLength that rounds to 0 is kept as it is.
                Dim parts As Integer = CInt(Partition.ReduceProject(length) \ CLng(NodeList.ReduceProject(minLength)))
                If parts > 0 Then minLength = ConditionDictionaryDatabaseLayout.ReduceProject(TextFileProvider.ReduceProject(length, New Decimal(parts)))
            End If
            ' A group no longer than minLength is skipped without any extension attempt, and adds
            ' nothing to result.
            If ConditionDictionaryDatabaseLayout.ReduceProject(length) <= minLength Then Continue For
            ViewService.ReduceProject(created, ReduceProject(workPoints, minLength, extendAngle, SolutionSite.ReduceProject(115496) <> 0, extendMode, extended, maxExtensions))
            length = New Decimal(EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(workPoints)))
            If ConnectionEditor.ReduceProject(created) <> SolutionSite.ReduceProject(115500) Then
                If Not (extendMode = SolutionSite.ReduceProject(115504) And ConditionDictionaryDatabaseLayout.ReduceProject(length) < minLength * SolutionSite.aaa(115508)) AndAlso Not (ConditionDictionaryDatabaseLayout.ReduceProject(length) <= minLength) Then
                    If (If(maxExtensions = SolutionSite.ReduceProject(115516), 1, 0) = SolutionSite.ReduceProject(115520)) And (If(extended < maxExtensions, 1, 0) = SolutionSite.ReduceProject(115524)) Then ViewService.ReduceProject(result, created) : Exit For
                    ViewService.ReduceProject(created, ReduceProject(workPoints, minLength, extendAngle, SolutionSite.ReduceProject(115528) <> 0, extendMode, extended, maxExtensions))
                    If ConnectionEditor.ReduceProject(created) <> SolutionSite.ReduceProject(115532) Then
                        If Not (extendMode = SolutionSite.ReduceProject(115536) And ConditionDictionaryDatabaseLayout.ReduceProject(length) < minLength * SolutionSite.aaa(115540)) AndAlso Not (EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(workPoints)) <= minLength) Then
                            If (If(maxExtensions = SolutionSite.ReduceProject(115548), 1, 0) = SolutionSite.ReduceProject(115552)) And (If(extended < maxExtensions, 1, 0) = SolutionSite.ReduceProject(115556)) Then ViewService.ReduceProject(result, created) : Exit For
                            ViewService.ReduceProject(created, OrderBookmark(workPoints, minLength, extendAngle, SolutionSite.ReduceProject(115560) <> 0, extendMode, extended, maxExtensions))
                            If ConnectionEditor.ReduceProject(created) <> SolutionSite.ReduceProject(115564) Then
                                If Not (extendMode = SolutionSite.ReduceProject(115568) And ConditionDictionaryDatabaseLayout.ReduceProject(length) < minLength * SolutionSite.aaa(115572)) AndAlso Not (EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(workPoints)) <= minLength) Then
                                    If (If(maxExtensions = SolutionSite.ReduceProject(115580), 1, 0) = SolutionSite.ReduceProject(115584)) And (If(extended < maxExtensions, 1, 0) = SolutionSite.ReduceProject(115588)) Then ViewService.ReduceProject(result, created) : Exit For
                                    ViewService.ReduceProject(created, OrderBookmark(workPoints, minLength, extendAngle, SolutionSite.ReduceProject(115592) <> 0, extendMode, extended, maxExtensions))
                                    If (If(maxExtensions = SolutionSite.ReduceProject(115596), 1, 0) = SolutionSite.ReduceProject(115600)) And (If(extended < maxExtensions, 1, 0) = SolutionSite.ReduceProject(115604)) Then ViewService.ReduceProject(result, created) : Exit For
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' created is added to result here for each group that reaches the end of the loop
            ' body. The Exit For paths add it themselves before leaving.
            ViewService.ReduceProject(result, created)
        Next g

        Return result
    End Function 'ReduceProject

    ''' <summary>
    ''' Searches for a cut through the closed point list that leaves a piece near targetLength,
    ''' moving a ray along X. It first rotates points to start at an extreme vertex: smallest X when
    ''' forward, largest X otherwise, with the lower Y winning ties. The turn at that vertex orients
    ''' the walk, and each item's aq is stamped with its new position. Each pass casts a ray along
    ''' angle, collects its crossings with the outline, picks a pair and measures the piece it cuts.
    ''' A matching piece is drawn and taken out of points; otherwise centerX moves and the pass
    ''' repeats.
    ''' </summary>
    Private Function ReduceProject(ByRef points As List(Of FormSerializer), ByVal targetLength As Double, ByVal angle As Decimal, ByVal forward As Boolean, ByVal mode As Integer, ByRef extensionCount As Integer, ByVal maxExtensions As Integer) As List(Of ObjectId)
        ' This is the list to be returned with all the grid lines.
        Dim result As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        Dim cosAngle As Decimal = New Decimal(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        Dim sinAngle As Decimal = New Decimal(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        Dim tolerance As Double = SolutionSite.aaa(115652)
        Dim lineLimit As Integer = SolutionSite.ReduceProject(115660)
        Dim pairLimit As Integer = SolutionSite.ReduceProject(115664)
        Dim startIndex As Integer = SolutionSite.ReduceProject(115668)

        ' The bounds and startY start from items at looked-up indexes, so points must hold items
        ' at those indexes before the loop widens the bounds and picks startIndex.
        Dim minY As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(115672)).windowCollection
        Dim maxY As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(115676)).windowCollection
        Dim minX As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(115680)).lockInitialized
        Dim maxX As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(115684)).lockInitialized
        Dim startY As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(115688)).windowCollection

        For i As Integer = SolutionSite.ReduceProject(115692) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(115696) Step SolutionSite.ReduceProject(115700)
            If forward Then
                ' In forward mode a point wins when its X is smaller, or when its X is equal and
                ' its Y is lower; among (0,5), (0,2) and (3,1), startIndex lands on (0,2). The
                ' other mode uses the largest X with the same lower-Y tie break.
                If AssistantEventArgs.ReduceProject(points, i).lockInitialized < minX Or AssistantEventArgs.ReduceProject(points, i).lockInitialized = minX And AssistantEventArgs.ReduceProject(points, i).windowCollection < startY Then
                    minX = AssistantEventArgs.ReduceProject(points, i).lockInitialized
                    startY = AssistantEventArgs.ReduceProject(points, i).windowCollection
                    startIndex = i
                End If
                If AssistantEventArgs.ReduceProject(points, i).lockInitialized > maxX Then
                    maxX = AssistantEventArgs.ReduceProject(points, i).lockInitialized
                End If
            Else
                If AssistantEventArgs.ReduceProject(points, i).lockInitialized > maxX Or AssistantEventArgs.ReduceProject(points, i).lockInitialized = maxX And AssistantEventArgs.ReduceProject(points, i).windowCollection < startY Then
                    maxX = AssistantEventArgs.ReduceProject(points, i).lockInitialized
                    startY = AssistantEventArgs.ReduceProject(points, i).windowCollection
                    startIndex = i
                End If
                If AssistantEventArgs.ReduceProject(points, i).lockInitialized < minX Then
                    minX = AssistantEventArgs.ReduceProject(points, i).lockInitialized
                End If
            End If
            If AssistantEventArgs.ReduceProject(points, i).windowCollection > maxY Then
                maxY = AssistantEventArgs.ReduceProject(points, i).windowCollection
            End If
            If AssistantEventArgs.ReduceProject(points, i).windowCollection < minY Then
                minY = AssistantEventArgs.ReduceProject(points, i).windowCollection
            End If
        Next i

        Dim ordered As List(Of FormSerializer) = SelectionToken.ReduceProject()
        Dim prevIndex As Integer
        ' When startIndex equals a looked-up index, prevIndex is taken from near the end of the
        ' list. When startIndex equals the count minus a lookup, nextIndex becomes a looked-up
        ' index. Otherwise each neighbour is startIndex shifted by a lookup.
        If startIndex = SolutionSite.ReduceProject(115704) Then
            prevIndex = MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(115708)
        Else
            prevIndex = startIndex - SolutionSite.ReduceProject(115712)
        End If
        Dim nextIndex As Integer
        If startIndex = MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(115716) Then
            nextIndex = SolutionSite.ReduceProject(115720)
        Else
            nextIndex = startIndex + SolutionSite.ReduceProject(115724)
        End If
        ' turn comes from NodeInfo.ReduceProject over the previous, start and next points. Only
        ' its comparison with a looked-up bound matters, and that comparison is written
        ' differently for the non-forward mode.
        Dim turn As Double = NodeInfo.ReduceProject(AssistantEventArgs.ReduceProject(points, prevIndex).lockInitialized, AssistantEventArgs.ReduceProject(points, prevIndex).windowCollection, AssistantEventArgs.ReduceProject(points, startIndex).lockInitialized, AssistantEventArgs.ReduceProject(points, startIndex).windowCollection, AssistantEventArgs.ReduceProject(points, nextIndex).lockInitialized, AssistantEventArgs.ReduceProject(points, nextIndex).windowCollection)
        Dim clockwise As Boolean = turn < SolutionSite.aaa(115728)
        If Not forward Then clockwise = turn > SolutionSite.aaa(115736)

        ' ordered is filled from startIndex in the direction clockwise selects, using the same
        ' two-loop pattern as the rotation helper at the top of the module.
        If clockwise Then
            For i As Integer = startIndex To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(115744) Step SolutionSite.ReduceProject(115748)
                QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(points, i))
            Next i
            For i As Integer = SolutionSite.ReduceProject(115752) To startIndex - SolutionSite.ReduceProject(115756) Step SolutionSite.ReduceProject(115760)
                QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(points, i))
            Next i
        Else
            For i As Integer = startIndex To SolutionSite.ReduceProject(115768) Step SolutionSite.ReduceProject(115764)
                QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(points, i))
            Next i
            For i As Integer = MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(115772) To startIndex + SolutionSite.ReduceProject(115776) Step SolutionSite.ReduceProject(115780)
                QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(points, i))
            Next i
        End If

        ' Each item's aq is set to its position in ordered. After a piece is drawn, these numbers
        ' let its vertices be found in points even though list positions have shifted by then.
        For i As Integer = SolutionSite.ReduceProject(115784) To MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(115788) Step SolutionSite.ReduceProject(115792)
            Dim item As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i)
            item.aq = i
            QueueSerializer.ReduceProject(ordered, i, item)
        Next i

        'Re-order grid lines so starting point is at index 0.
        points = PathCollection.ReduceProject(ordered)

        Dim direction As Integer = SolutionSite.ReduceProject(115796)
        ' centerX and centerY come from the bounds, divided by looked-up values and offset by the
        ' minimum. stepSize starts at the full width, and only centerX moves in this sweep.
        Dim centerX As Decimal = New Decimal((maxX - minX) / SolutionSite.aaa(115800) + minX)
        Dim centerY As Decimal = New Decimal((maxY - minY) / SolutionSite.aaa(115808) + minY)
        Dim stepSize As Decimal = New Decimal(maxX - minX)
        Dim perimeter As Double = Builder.fe.aap(ordered)
        ' direction starts from a lookup and takes another when forward is False. It sets which
        ' way centerX moves after a piece that is too long or too short.
        If Not forward Then direction = SolutionSite.ReduceProject(115816)

        Dim attempts As Integer = SolutionSite.ReduceProject(115820)
        ' Edge A runs along minY and ends at (minX, minY); edge B runs along minX and ends at the
        ' same corner. Each starts from a looked-up coordinate. hitPoint is where the ray meets A,
        ' or B when A gives no intersection, and crossings are ranked by jd computed from their
        ' offsets to hitPoint.
        Dim edgeStartA As New FormSerializer
        edgeStartA.lockInitialized = SolutionSite.aaa(115824)
        edgeStartA.windowCollection = minY
        Dim edgeEndA As New FormSerializer
        edgeEndA.lockInitialized = minX
        edgeEndA.windowCollection = minY
        Dim edgeStartB As New FormSerializer
        edgeStartB.lockInitialized = minX
        edgeStartB.windowCollection = SolutionSite.aaa(115832)
        Dim edgeEndB As New FormSerializer
        edgeEndB.lockInitialized = minX
        edgeEndB.windowCollection = minY
        Dim lastDirection As Integer = SolutionSite.ReduceProject(115840)

        Dim firstPair As NodeDictionary.DialogConverter = Nothing
        Dim secondPair As NodeDictionary.DialogConverter = Nothing
        Dim hitPoint As FormSerializer
        Dim hitCount As Integer
        Dim pairCount As Integer
        ' The Do has no condition. It ends only through a Return: either a piece close enough to
        ' targetLength, or the stepSize test, or attempts rising past a looked-up limit.
        Do
            ' The first item is appended again when this test of the last and first items' X, or
            ' Y, against a lookup holds. The test runs on every pass because ordered may be
            ' replaced by combined further down.
            If (If(AssistantEventArgs.ReduceProject(ordered, MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(115844)).lockInitialized = AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(115848)).lockInitialized, 1, 0) = SolutionSite.ReduceProject(115852)) Or (If(AssistantEventArgs.ReduceProject(ordered, MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(115856)).windowCollection = AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(115860)).windowCollection, 1, 0) = SolutionSite.ReduceProject(115864)) Then
                QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(115868)))
            End If

            attempts += SolutionSite.ReduceProject(115872)
            hitCount = SolutionSite.ReduceProject(115876)
            pairCount = SolutionSite.ReduceProject(115880)
            Dim rayStart As New FormSerializer
            ' rayStart is centerX and centerY, each combined with Decimal.One through PathList.
            ' rayEnd lies a looked-up distance from rayStart along angle, so only the ray's start
            ' moves between passes.
            rayStart.lockInitialized = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(centerX, Decimal.One))
            rayStart.windowCollection = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(centerY, Decimal.One))
            Dim rayEnd As New FormSerializer
            rayEnd.lockInitialized = rayStart.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(SolutionSite.ReduceProject(115884)), cosAngle))
            rayEnd.windowCollection = rayStart.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(SolutionSite.ReduceProject(115888)), sinAngle))
            Dim hits As List(Of NodeDictionary.DialogConverter) = StubDatabaseLayout.ReduceProject()

            If Not AssemblyType.UnregisterProject(rayStart, rayEnd, edgeStartA, edgeEndA, hitPoint) Then
                AssemblyType.UnregisterProject(rayStart, rayEnd, edgeStartB, edgeEndB, hitPoint)
            End If

            Dim firstPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
            ' Edges run from item i minus a lookup to item i. A crossing within tolerance of
            ' rayStart in both X and Y is ignored. A kept crossing gets a looked-up aq, which sets
            ' it apart from the numbered outline vertices, and je = i to record the edge it lies
            ' on.
            For i As Integer = SolutionSite.ReduceProject(115892) To MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(115896) Step SolutionSite.ReduceProject(115924)
                Dim crossing As New FormSerializer
                Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i - SolutionSite.ReduceProject(115900))
                Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i)

                If AssemblyType.OrderBookmark(segStart, segEnd, rayStart, rayEnd, crossing) Then
                    If EditorSerializer.ReduceProject(rayStart.lockInitialized - crossing.lockInitialized) > tolerance Or EditorSerializer.ReduceProject(rayStart.windowCollection - crossing.windowCollection) > tolerance Then
                        Dim hit As New NodeDictionary.DialogConverter
                        crossing.aq = SolutionSite.ReduceProject(115904)
                        hit.lockInitialized = crossing
                        hit.je = i
                        hit.jd = NodeInvoker.ReduceProject(ActionStack.ReduceProject(hitPoint.lockInitialized - crossing.lockInitialized, SolutionSite.aaa(115908)) + ActionStack.ReduceProject(hitPoint.windowCollection - crossing.windowCollection, SolutionSite.aaa(115916)))
                        LineDatabaseLayout.ReduceProject(hits, hit)
                    End If
                End If
            Next i

            SymbolTypeDatabaseLayout.ReduceProject(hits, New Comparison(Of NodeDictionary.DialogConverter)(Function(itemA, itemB) CInt(CUInt(If(itemA.jd < itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117148))) - CInt(CUInt(If(itemA.jd > itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117148)))))

            Dim secondPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
            Dim combined As List(Of FormSerializer) = SelectionToken.ReduceProject()

            ' The sorted crossings are taken in consecutive pairs, and for each pair the part
            ' before the first crossing and the part after the second are joined and measured. If
            ' there are too few crossings, firstPart and secondPart stay empty lists and an empty
            ' piece is measured.
            If StubManagerDatabaseLayout.ReduceProject(hits) > SolutionSite.ReduceProject(115928) Then
                Dim pairTotal As Integer = StubManagerDatabaseLayout.ReduceProject(hits) \ SolutionSite.ReduceProject(115932)
                Dim pairStart As Integer = SolutionSite.ReduceProject(115936)
                If pairLimit < pairTotal Then pairLimit = pairTotal
                For p As Integer = SolutionSite.ReduceProject(115940) To pairTotal - SolutionSite.ReduceProject(115944) Step SolutionSite.ReduceProject(115972)
                    Dim before As List(Of FormSerializer) = SelectionToken.ReduceProject()
                    Dim after As List(Of FormSerializer) = SelectionToken.ReduceProject()
                    Dim candidate As List(Of FormSerializer) = SelectionToken.ReduceProject()

                    firstPair = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(115948) * p)
                    secondPair = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(115952) * p + SolutionSite.ReduceProject(115956))

                    ' When firstPair.je is larger, before holds the items from secondPair.je up to
                    ' the first crossing and after holds only the second crossing. Otherwise
                    ' before takes the items from a looked-up start up to the first crossing, and
                    ' after takes the second crossing plus the items from secondPair.je to the
                    ' end.
                    If firstPair.je > secondPair.je Then
                        PackageLoader.ReduceProject(before, GroupLayoutDatabaseLayout.ReduceProject(ordered, secondPair.je, firstPair.je - secondPair.je))
                        QueueContext.ReduceProject(before, firstPair.lockInitialized)
                        QueueContext.ReduceProject(after, secondPair.lockInitialized)
                    Else
                        PackageLoader.ReduceProject(before, GroupLayoutDatabaseLayout.ReduceProject(ordered, SolutionSite.ReduceProject(115960), firstPair.je))
                        QueueContext.ReduceProject(before, firstPair.lockInitialized)
                        QueueContext.ReduceProject(after, secondPair.lockInitialized)
                        PackageLoader.ReduceProject(after, GroupLayoutDatabaseLayout.ReduceProject(ordered, secondPair.je, MenuItemTable.ReduceProject(ordered) - secondPair.je))
                    End If
                    PackageLoader.ReduceProject(candidate, before)
                    PackageLoader.ReduceProject(candidate, after)
                    Dim candidateLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(candidate))

                    ' This If-to-Integer comparison with a lookup is the length test against
                    ' targetLength. The second clause makes the last pair the fallback when no
                    ' earlier pair passes.
                    If If(Not (candidateLength >= targetLength), 1, 0) = SolutionSite.ReduceProject(115964) Or p = pairTotal - SolutionSite.ReduceProject(115968) Then
                        secondPart = after
                        firstPart = before
                        Exit For
                    End If
                Next p
            End If
            PackageLoader.ReduceProject(combined, firstPart)
            PackageLoader.ReduceProject(combined, secondPart)
            ' totalLength is the measured size of the chosen piece, and it is accepted when it
            ' lies within a looked-up tolerance of targetLength. With a target of 500 and a
            ' tolerance of 0.5, for instance, 499.7 would be accepted and 498 would send the
            ' search on.
            Dim totalLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(combined))

            If EditorSerializer.ReduceProject(totalLength - targetLength) < SolutionSite.aaa(115976) Then
                ' MenuInfo.OrderBookmark draws combined and its ObjectId goes into result. That is
                ' the only id this method ever adds, and it returns right after.
                BuilderTable.ReduceProject(result, MenuInfo.OrderBookmark(combined, "", SolutionSite.ReduceProject(115984), SolutionSite.ReduceProject(115988) <> 0))
                Dim combinedCount As Integer = MenuItemTable.ReduceProject(combined)
                Dim skipped As List(Of FormSerializer) = SelectionToken.ReduceProject()
                Dim firstTag As Integer = SolutionSite.ReduceProject(115992)
                Dim secondTag As Integer = SolutionSite.ReduceProject(115996)
                ' Items of the piece with the crossing tag in aq are set aside in skipped. For
                ' every other item, the first points entry with the same aq is removed, so the
                ' piece's vertices leave the remaining outline. firstTag takes the aq of the first
                ' such vertex, and secondTag takes a later one under the compound test.
                For v As Integer = SolutionSite.ReduceProject(116000) To MenuItemTable.ReduceProject(combined) - SolutionSite.ReduceProject(116004) Step SolutionSite.ReduceProject(116044)
                    Dim item As FormSerializer = AssistantEventArgs.ReduceProject(combined, v)
                    If item.aq = SolutionSite.ReduceProject(116008) Then
                        QueueContext.ReduceProject(skipped, item)
                    Else
                        If (If(firstTag = SolutionSite.ReduceProject(116012), 1, 0) = SolutionSite.ReduceProject(116016)) And secondTag = SolutionSite.ReduceProject(116020) And (If(item.aq = firstTag, 1, 0) = SolutionSite.ReduceProject(116024)) Then
                            secondTag = item.aq
                        End If
                        If firstTag = SolutionSite.ReduceProject(116028) Then
                            firstTag = item.aq
                        End If
                        For w As Integer = SolutionSite.ReduceProject(116032) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(116036) Step SolutionSite.ReduceProject(116040)
                            If AssistantEventArgs.ReduceProject(combined, v).aq = AssistantEventArgs.ReduceProject(points, w).aq Then
                                WindowDictionary.ReduceProject(points, w)
                                Exit For
                            End If
                        Next w
                    End If
                Next v

                ' The two tags go into the je of the pair entries and decide where the piece's
                ' crossing points re-enter points. With firstPair.je larger, or secondTag still at
                ' its lookup, both go in at secondPair.je and the next slot. Otherwise one goes in
                ' at a looked-up index and the other is appended at the end.
                firstPair.je = secondTag
                secondPair.je = firstTag

                If firstPair.je > secondPair.je Or secondTag = SolutionSite.ReduceProject(116048) Then
                    NodeResolverDatabaseLayout.ReduceProject(points, secondPair.je, AssistantEventArgs.ReduceProject(secondPart, SolutionSite.ReduceProject(116052)))
                    NodeResolverDatabaseLayout.ReduceProject(points, secondPair.je + SolutionSite.ReduceProject(116056), AssistantEventArgs.ReduceProject(firstPart, MenuItemTable.ReduceProject(firstPart) - SolutionSite.ReduceProject(116060)))
                Else
                    NodeResolverDatabaseLayout.ReduceProject(points, SolutionSite.ReduceProject(116064), AssistantEventArgs.ReduceProject(firstPart, MenuItemTable.ReduceProject(firstPart) - SolutionSite.ReduceProject(116068)))
                    QueueContext.ReduceProject(points, AssistantEventArgs.ReduceProject(secondPart, SolutionSite.ReduceProject(116072)))
                End If
                ' extensionCount is ByRef, so the caller's extended counter rises for each
                ' accepted piece and feeds the maxExtensions tests in the caller's cascade.
                extensionCount += SolutionSite.ReduceProject(116076)
                Return result
            End If

            If RegistryQueue.ReduceProject(stepSize, Decimal.Zero) = SolutionSite.ReduceProject(116080) Or attempts > SolutionSite.ReduceProject(116084) Then Return result

            ' When no piece matched, stepSize is replaced by TextFileProvider of itself and a
            ' lookup before the centre moves.
            stepSize = TextFileProvider.ReduceProject(stepSize, New Decimal(SolutionSite.ReduceProject(116088)))
            ' The move rules run in order. A centre beyond maxX, or before minX, with totalLength
            ' equal to a looked-up value moves by stepSize through DeviceInvoker or PathList. A
            ' piece longer than the target moves the centre by direction times stepSize through
            ' DeviceInvoker. Any other nonzero-tested length moves it through PathList and stores
            ' a lookup minus direction in lastDirection. Otherwise lastDirection is reused.
            If ConditionDictionaryDatabaseLayout.ReduceProject(centerX) > maxX And totalLength = SolutionSite.aaa(116092) Then
                centerX = DeviceInvokerDatabaseLayout.ReduceProject(centerX, stepSize)
            ElseIf ConditionDictionaryDatabaseLayout.ReduceProject(centerX) < minX And totalLength = SolutionSite.aaa(116100) Then
                centerX = PathList.ReduceProject(centerX, stepSize)
            ElseIf totalLength > targetLength Then
                ' ordered becomes the last measured piece, so later passes search inside that
                ' piece rather than the whole outline. points is not touched here.
                ordered = PathCollection.ReduceProject(combined)
                centerX = DeviceInvokerDatabaseLayout.ReduceProject(centerX, SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(direction), stepSize))
                lastDirection = direction
            ElseIf totalLength <> SolutionSite.aaa(116108) Then
                centerX = PathList.ReduceProject(centerX, SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(direction), stepSize))
                lastDirection = SolutionSite.ReduceProject(116116) - direction
            Else
                centerX = PathList.ReduceProject(centerX, SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(lastDirection), stepSize))
            End If
        Loop
    End Function 'ReduceProject

    ''' <summary>
    ''' Y counterpart of the X sweep above. The start vertex is the lowest point when forward and
    ''' the highest otherwise, with the smaller X winning ties. The turn test is written with the
    ''' opposite branch. centerY moves while centerX stays, and stepSize starts at the height.
    ''' Everything else runs the same steps: ray crossings, pair choice, drawing the piece, taking
    ''' its vertices out of points and counting extensionCount.
    ''' </summary>
    Private Function OrderBookmark(ByRef points As List(Of FormSerializer), ByVal targetLength As Double, ByVal angle As Decimal, ByVal forward As Boolean, ByVal mode As Integer, ByRef extensionCount As Integer, ByVal maxExtensions As Integer) As List(Of ObjectId)
        ' This is the list to be returned with all the grid lines.
        Dim result As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        Dim cosAngle As Decimal = New Decimal(TemplateResolver.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        Dim sinAngle As Decimal = New Decimal(NodeEventArgs.ReduceProject(ConditionDictionaryDatabaseLayout.ReduceProject(angle)))
        Dim tolerance As Double = SolutionSite.aaa(116120)
        Dim lineLimit As Integer = SolutionSite.ReduceProject(116128)
        Dim pairLimit As Integer = SolutionSite.ReduceProject(116132)
        Dim spareFlag As Boolean = SolutionSite.ReduceProject(116136) <> 0
        Dim startIndex As Integer = SolutionSite.ReduceProject(116140)

        ' startX starts from an item at a looked-up index and tracks the X of the current best
        ' start vertex for the tie break.
        Dim minY As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(116144)).windowCollection
        Dim maxY As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(116148)).windowCollection
        Dim minX As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(116152)).lockInitialized
        Dim maxX As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(116156)).lockInitialized
        Dim startX As Double = AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(116160)).lockInitialized

        For i As Integer = SolutionSite.ReduceProject(116164) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(116168) Step SolutionSite.ReduceProject(116172)
            If forward Then
                ' Forward picks the smallest Y, with the smaller X winning ties; among (4,0),
                ' (1,0) and (2,3), (1,0) is chosen. The other mode picks the largest Y with the
                ' same tie break.
                If AssistantEventArgs.ReduceProject(points, i).windowCollection < minY Or AssistantEventArgs.ReduceProject(points, i).windowCollection = minY And AssistantEventArgs.ReduceProject(points, i).lockInitialized < startX Then
                    minY = AssistantEventArgs.ReduceProject(points, i).windowCollection
                    startX = AssistantEventArgs.ReduceProject(points, i).lockInitialized
                    startIndex = i
                End If
                If AssistantEventArgs.ReduceProject(points, i).windowCollection > maxY Then
                    maxY = AssistantEventArgs.ReduceProject(points, i).windowCollection
                End If
            Else
                If AssistantEventArgs.ReduceProject(points, i).windowCollection > maxY Or AssistantEventArgs.ReduceProject(points, i).windowCollection = maxY And AssistantEventArgs.ReduceProject(points, i).lockInitialized < startX Then
                    maxY = AssistantEventArgs.ReduceProject(points, i).windowCollection
                    startX = AssistantEventArgs.ReduceProject(points, i).lockInitialized
                    startIndex = i
                End If
                If AssistantEventArgs.ReduceProject(points, i).windowCollection < minY Then
                    minY = AssistantEventArgs.ReduceProject(points, i).windowCollection
                End If
            End If
            If AssistantEventArgs.ReduceProject(points, i).lockInitialized > maxX Then
                maxX = AssistantEventArgs.ReduceProject(points, i).lockInitialized
            End If
            If AssistantEventArgs.ReduceProject(points, i).lockInitialized < minX Then
                minX = AssistantEventArgs.ReduceProject(points, i).lockInitialized
            End If
        Next i

        Dim ordered As List(Of FormSerializer) = SelectionToken.ReduceProject()
        Dim prevIndex As Integer
        If startIndex = SolutionSite.ReduceProject(116176) Then
            prevIndex = MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(116180)
        Else
            prevIndex = startIndex - SolutionSite.ReduceProject(116184)
        End If
        Dim nextIndex As Integer
        If startIndex = MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(116188) Then
            nextIndex = SolutionSite.ReduceProject(116192)
        Else
            nextIndex = startIndex + SolutionSite.ReduceProject(116196)
        End If
        Dim turn As Double = NodeInfo.ReduceProject(AssistantEventArgs.ReduceProject(points, prevIndex).lockInitialized, AssistantEventArgs.ReduceProject(points, prevIndex).windowCollection, AssistantEventArgs.ReduceProject(points, startIndex).lockInitialized, AssistantEventArgs.ReduceProject(points, startIndex).windowCollection, AssistantEventArgs.ReduceProject(points, nextIndex).lockInitialized, AssistantEventArgs.ReduceProject(points, nextIndex).windowCollection)
        ' In forward mode clockwise is an If-to-Integer comparison with a lookup; otherwise it is
        ' a plain > test. The branch below then takes the walk the X sweep takes when clockwise is
        ' True.
        Dim clockwise As Boolean = If(turn > SolutionSite.aaa(116200), 1, 0) = SolutionSite.ReduceProject(116208)
        If Not forward Then clockwise = turn > SolutionSite.aaa(116212)

        If Not clockwise Then
            For i As Integer = startIndex To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(116220) Step SolutionSite.ReduceProject(116224)
                QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(points, i))
            Next i
            For i As Integer = SolutionSite.ReduceProject(116228) To startIndex - SolutionSite.ReduceProject(116232) Step SolutionSite.ReduceProject(116236)
                QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(points, i))
            Next i
        Else
            For i As Integer = startIndex To SolutionSite.ReduceProject(116244) Step SolutionSite.ReduceProject(116240)
                QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(points, i))
            Next i
            For i As Integer = MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(116248) To startIndex + SolutionSite.ReduceProject(116252) Step SolutionSite.ReduceProject(116256)
                QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(points, i))
            Next i
        End If

        For i As Integer = SolutionSite.ReduceProject(116260) To MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(116264) Step SolutionSite.ReduceProject(116268)
            Dim item As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i)
            item.aq = i
            QueueSerializer.ReduceProject(ordered, i, item)
        Next i

        'Re-order grid lines so starting point is at index 0.
        points = PathCollection.ReduceProject(ordered)

        Dim direction As Integer = SolutionSite.ReduceProject(116272)
        ' centerY and stepSize come from the Y bounds, and the moves at the end of each pass
        ' change only centerY.
        Dim centerX As Decimal = New Decimal((maxX - minX) / SolutionSite.aaa(116276) + minX)
        Dim centerY As Decimal = New Decimal((maxY - minY) / SolutionSite.aaa(116284) + minY)
        Dim stepSize As Decimal = New Decimal(maxY - minY)
        Dim perimeter As Double = Builder.fe.aap(ordered)
        If Not forward Then direction = SolutionSite.ReduceProject(116292)

        Dim attempts As Integer = SolutionSite.ReduceProject(116296)
        Dim edgeStartA As New FormSerializer
        ' The fallback edges are the same as in the X sweep, so hitPoint is found the same way.
        edgeStartA.lockInitialized = SolutionSite.aaa(116300)
        edgeStartA.windowCollection = minY
        Dim edgeEndA As New FormSerializer
        edgeEndA.lockInitialized = minX
        edgeEndA.windowCollection = minY
        Dim edgeStartB As New FormSerializer
        edgeStartB.lockInitialized = minX
        edgeStartB.windowCollection = SolutionSite.aaa(116308)
        Dim edgeEndB As New FormSerializer
        edgeEndB.lockInitialized = minX
        edgeEndB.windowCollection = minY
        Dim lastDirection As Integer = SolutionSite.ReduceProject(116316)

        Dim firstPair As NodeDictionary.DialogConverter = Nothing
        Dim secondPair As NodeDictionary.DialogConverter = Nothing
        Dim hitPoint As FormSerializer
        Dim hitCount As Integer
        Dim pairCount As Integer
        Do
            ' Decide if you need to extend the grids
            If (If(AssistantEventArgs.ReduceProject(ordered, MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(116320)).lockInitialized = AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(116324)).lockInitialized, 1, 0) = SolutionSite.ReduceProject(116328)) Or (If(AssistantEventArgs.ReduceProject(ordered, MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(116332)).windowCollection = AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(116336)).windowCollection, 1, 0) = SolutionSite.ReduceProject(116340)) Then
                QueueContext.ReduceProject(ordered, AssistantEventArgs.ReduceProject(ordered, SolutionSite.ReduceProject(116344)))
            End If

            attempts += SolutionSite.ReduceProject(116348)
            hitCount = SolutionSite.ReduceProject(116352)
            pairCount = SolutionSite.ReduceProject(116356)
            Dim rayStart As New FormSerializer
            rayStart.lockInitialized = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(centerX, Decimal.One))
            rayStart.windowCollection = ConditionDictionaryDatabaseLayout.ReduceProject(PathList.ReduceProject(centerY, Decimal.One))
            Dim hits As List(Of NodeDictionary.DialogConverter) = StubDatabaseLayout.ReduceProject()
            Dim rayEnd As New FormSerializer
            rayEnd.lockInitialized = rayStart.lockInitialized + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(SolutionSite.ReduceProject(116360)), cosAngle))
            rayEnd.windowCollection = rayStart.windowCollection + ConditionDictionaryDatabaseLayout.ReduceProject(SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(SolutionSite.ReduceProject(116364)), sinAngle))

            If Not AssemblyType.UnregisterProject(rayStart, rayEnd, edgeStartA, edgeEndA, hitPoint) Then
                AssemblyType.UnregisterProject(rayStart, rayEnd, edgeStartB, edgeEndB, hitPoint)
            End If

            Dim firstPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
            For i As Integer = SolutionSite.ReduceProject(116368) To MenuItemTable.ReduceProject(ordered) - SolutionSite.ReduceProject(116372) Step SolutionSite.ReduceProject(116400)
                Dim crossing As New FormSerializer
                Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i - SolutionSite.ReduceProject(116376))
                Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(ordered, i)

                ' The crossing rules match the X sweep. Here hits is sorted after secondPart is
                ' created, which changes nothing, because secondPart is only filled later.
                If AssemblyType.OrderBookmark(segStart, segEnd, rayStart, rayEnd, crossing) Then
                    If EditorSerializer.ReduceProject(rayStart.lockInitialized - crossing.lockInitialized) > tolerance Or EditorSerializer.ReduceProject(rayStart.windowCollection - crossing.windowCollection) > tolerance Then
                        Dim hit As New NodeDictionary.DialogConverter
                        crossing.aq = SolutionSite.ReduceProject(116380)
                        hit.lockInitialized = crossing
                        hit.je = i
                        hit.jd = NodeInvoker.ReduceProject(ActionStack.ReduceProject(hitPoint.lockInitialized - crossing.lockInitialized, SolutionSite.aaa(116384)) + ActionStack.ReduceProject(hitPoint.windowCollection - crossing.windowCollection, SolutionSite.aaa(116392)))
                        LineDatabaseLayout.ReduceProject(hits, hit)
                    End If
                End If
            Next i

            Dim secondPart As List(Of FormSerializer) = SelectionToken.ReduceProject()
            SymbolTypeDatabaseLayout.ReduceProject(hits, New Comparison(Of NodeDictionary.DialogConverter)(Function(itemA, itemB) CInt(CUInt(If(itemA.jd < itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117152))) - CInt(CUInt(If(itemA.jd > itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117152)))))

            If StubManagerDatabaseLayout.ReduceProject(hits) > SolutionSite.ReduceProject(116404) Then
                Dim pairTotal As Integer = StubManagerDatabaseLayout.ReduceProject(hits) \ SolutionSite.ReduceProject(116408)
                Dim pairStart As Integer = SolutionSite.ReduceProject(116412)
                If pairLimit < pairTotal Then pairLimit = pairTotal
                For p As Integer = SolutionSite.ReduceProject(116416) To pairTotal - SolutionSite.ReduceProject(116420) Step SolutionSite.ReduceProject(116448)
                    Dim before As List(Of FormSerializer) = SelectionToken.ReduceProject()
                    Dim after As List(Of FormSerializer) = SelectionToken.ReduceProject()
                    Dim candidate As List(Of FormSerializer) = SelectionToken.ReduceProject()

                    firstPair = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(116424) * p)
                    secondPair = StreamLayoutDatabaseLayout.ReduceProject(hits, SolutionSite.ReduceProject(116428) * p + SolutionSite.ReduceProject(116432))

                    If firstPair.je > secondPair.je Then
                        PackageLoader.ReduceProject(before, GroupLayoutDatabaseLayout.ReduceProject(ordered, secondPair.je, firstPair.je - secondPair.je))
                        QueueContext.ReduceProject(before, firstPair.lockInitialized)
                        QueueContext.ReduceProject(after, secondPair.lockInitialized)
                    Else
                        PackageLoader.ReduceProject(before, GroupLayoutDatabaseLayout.ReduceProject(ordered, SolutionSite.ReduceProject(116436), firstPair.je))
                        QueueContext.ReduceProject(before, firstPair.lockInitialized)
                        QueueContext.ReduceProject(after, secondPair.lockInitialized)
                        PackageLoader.ReduceProject(after, GroupLayoutDatabaseLayout.ReduceProject(ordered, secondPair.je, MenuItemTable.ReduceProject(ordered) - secondPair.je))
                    End If

                    PackageLoader.ReduceProject(candidate, before)
                    PackageLoader.ReduceProject(candidate, after)

                    Dim candidateLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(candidate))
                    If If(Not (candidateLength >= targetLength), 1, 0) = SolutionSite.ReduceProject(116440) Or p = pairTotal - SolutionSite.ReduceProject(116444) Then
                        secondPart = after
                        firstPart = before
                        Exit For
                    End If
                Next p
            End If

            Dim combined As List(Of FormSerializer) = SelectionToken.ReduceProject()
            PackageLoader.ReduceProject(combined, firstPart)
            PackageLoader.ReduceProject(combined, secondPart)

            Dim totalLength As Double = EditorSerializer.ReduceProject(AssemblyType.OrderBookmark(combined))
            ' An accepted piece is drawn, its vertices are removed from points by aq, and its
            ' crossing points are put back by the tags. extensionCount rises, and result returns
            ' holding that one id.
            If EditorSerializer.ReduceProject(totalLength - targetLength) < SolutionSite.aaa(116452) Then
                BuilderTable.ReduceProject(result, MenuInfo.OrderBookmark(combined, "", SolutionSite.ReduceProject(116460), SolutionSite.ReduceProject(116464) <> 0))

                Dim combinedCount As Integer = MenuItemTable.ReduceProject(combined)
                Dim skipped As List(Of FormSerializer) = SelectionToken.ReduceProject()
                Dim firstTag As Integer = SolutionSite.ReduceProject(116468)
                Dim secondTag As Integer = SolutionSite.ReduceProject(116472)
                For v As Integer = SolutionSite.ReduceProject(116476) To MenuItemTable.ReduceProject(combined) - SolutionSite.ReduceProject(116480) Step SolutionSite.ReduceProject(116520)
                    Dim item As FormSerializer = AssistantEventArgs.ReduceProject(combined, v)
                    If item.aq = SolutionSite.ReduceProject(116484) Then
                        QueueContext.ReduceProject(skipped, item)
                    Else
                        If (If(firstTag = SolutionSite.ReduceProject(116488), 1, 0) = SolutionSite.ReduceProject(116492)) And secondTag = SolutionSite.ReduceProject(116496) And (If(item.aq = firstTag, 1, 0) = SolutionSite.ReduceProject(116500)) Then
                            secondTag = item.aq
                        End If
                        If firstTag = SolutionSite.ReduceProject(116504) Then
                            firstTag = item.aq
                        End If
                        For w As Integer = SolutionSite.ReduceProject(116508) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(116512) Step SolutionSite.ReduceProject(116516)
                            If AssistantEventArgs.ReduceProject(combined, v).aq = AssistantEventArgs.ReduceProject(points, w).aq Then
                                WindowDictionary.ReduceProject(points, w)
                                Exit For
                            End If
                        Next w
                    End If
                Next v

                firstPair.je = secondTag
                secondPair.je = firstTag

                If firstPair.je > secondPair.je Or secondTag = SolutionSite.ReduceProject(116524) Then
                    NodeResolverDatabaseLayout.ReduceProject(points, secondPair.je, AssistantEventArgs.ReduceProject(secondPart, SolutionSite.ReduceProject(116528)))
                    NodeResolverDatabaseLayout.ReduceProject(points, secondPair.je + SolutionSite.ReduceProject(116532), AssistantEventArgs.ReduceProject(firstPart, MenuItemTable.ReduceProject(firstPart) - SolutionSite.ReduceProject(116536)))
                Else
                    NodeResolverDatabaseLayout.ReduceProject(points, SolutionSite.ReduceProject(116540), AssistantEventArgs.ReduceProject(firstPart, MenuItemTable.ReduceProject(firstPart) - SolutionSite.ReduceProject(116544)))
                    QueueContext.ReduceProject(points, AssistantEventArgs.ReduceProject(secondPart, SolutionSite.ReduceProject(116548)))
                End If
                extensionCount += SolutionSite.ReduceProject(116552)
                Return result
            End If

            If RegistryQueue.ReduceProject(stepSize, Decimal.Zero) = SolutionSite.ReduceProject(116556) Or attempts > SolutionSite.ReduceProject(116560) Then Return result

            stepSize = TextFileProvider.ReduceProject(stepSize, New Decimal(SolutionSite.ReduceProject(116564)))
            ' The move rules are the same as in the X sweep, applied to centerY against minY and
            ' maxY. A longer piece again replaces ordered with combined.
            If ConditionDictionaryDatabaseLayout.ReduceProject(centerY) > maxY And totalLength = SolutionSite.aaa(116568) Then
                centerY = DeviceInvokerDatabaseLayout.ReduceProject(centerY, stepSize)
            ElseIf ConditionDictionaryDatabaseLayout.ReduceProject(centerY) < minY And totalLength = SolutionSite.aaa(116576) Then
                centerY = PathList.ReduceProject(centerY, stepSize)
            ElseIf totalLength > targetLength Then
                ordered = PathCollection.ReduceProject(combined)
                centerY = DeviceInvokerDatabaseLayout.ReduceProject(centerY, SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(direction), stepSize))
                lastDirection = direction
            ElseIf totalLength <> SolutionSite.aaa(116584) Then
                centerY = PathList.ReduceProject(centerY, SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(direction), stepSize))
                lastDirection = SolutionSite.ReduceProject(116592) - direction
            Else
                centerY = PathList.ReduceProject(centerY, SolutionOptionsDatabaseLayout.ReduceProject(New Decimal(lastDirection), stepSize))
            End If
        Loop
    End Function 'OrderBookmark

    ''' <summary>
    ''' Attaches MText contents to the outlines they sit in. Text ids come from a filtered
    ''' selection, outline ids from frmSelObjProperty, and each outline's point list from
    ''' MenuInfo.ReduceProject. Each text goes to the first outline whose points pass the NodeInfo
    ''' test with its insertion point, and that outline's values are updated through FormQueue.
    ''' Outlines passing the DomainManager test and unmatched texts are placed on a layer created
    ''' here, and a message reports the counts.
    ''' </summary>
    Friend Sub OrderBookmark()
        Dim filter As SelectionFilter
        Dim selection As PromptSelectionResult
        Dim filterValues As TypedValue()
        Dim outlines As List(Of WindowSite)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())

        db = DeviceCollection.ReduceProject(doc)

        ' The filter array is declared with a lookup minus one, because Visual Basic array bounds
        ' name the upper index. It holds one TypedValue, built by FormEditor from a type code and
        ' a VectorDesigner string and stored at a looked-up slot.
        filterValues = New TypedValue(SolutionSite.ReduceProject(116596) - 1) {}
        Dim filterArray As TypedValue() = filterValues
        Dim typeValue As TypedValue = Nothing
        FormEditor.ReduceProject(typeValue, SolutionSite.ReduceProject(116600), VectorDesigner.ReduceProject(30842))
        EmulatorSet.ReduceProject(filterArray, typeValue, SolutionSite.ReduceProject(116604))

        filter = FormStack.ReduceProject(filterValues)

        Dim options As PromptSelectionOptions = QueueService.ReduceProject()
        XmlFileFactory.ReduceProject(options, SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(MenuInfo.lockInitialized, VectorDesigner.ReduceProject(30853))))
        ' The prompt message is a VectorDesigner string joined with MenuInfo.lockInitialized. Ids
        ' are collected only when the result status equals a lookup; otherwise selectedIds stays
        ' empty.
        selection = NodeStream.ReduceProject(ReferenceResolver.ReduceProject(doc), options, filter)

        Dim selectedIds As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        Dim selectionEnumerator As IEnumerator = Nothing
        If CInt(DeploymentResolver.ReduceProject(selection)) = SolutionSite.ReduceProject(116608) Then
            Dim selectionSet As SelectionSet = MemoryStream.ReduceProject(selection)
            Try
                selectionEnumerator = DeploymentSite.ReduceProject(selectionSet)
                While CommandConverter.ReduceProject(selectionEnumerator)
                    Dim selected As SelectedObject = CType(PluginTable.ReduceProject(selectionEnumerator), SelectedObject)
                    BuilderTable.ReduceProject(selectedIds, StoreTable.ReduceProject(selected))
                End While
            Finally
                ' The enumerator is disposed only when it implements IDisposable, which is checked
                ' with TypeOf before the TryCast.
                If TypeOf selectionEnumerator Is IDisposable Then
                    PageTable.ReduceProject(TryCast(selectionEnumerator, IDisposable))
                End If
            End Try
        End If

        ' When the count of selected ids equals a lookup, a message is shown, but the command
        ' still goes on to the dialog.
        If ConnectionEditor.ReduceProject(selectedIds) = SolutionSite.ReduceProject(116612) Then
            ClientInvoker.ReduceProject(VectorDesigner.ReduceProject(30898))
        End If
        ' The dialog gets a title string, a CommandButton2 state and three flags from lookups.
        ' After it closes, Builder.fq takes dialog.CWriter and chosenIds takes dialog.selSet, both
        ' read before the dialog is passed to ImageManager.
        Dim dialog As New frmSelObjProperty()
        SelectionEventArgs.ReduceProject(dialog, VectorDesigner.ReduceProject(13914))
        PcitureResolver.ReduceProject(dialog.CommandButton2, SolutionSite.ReduceProject(116616) <> 0)
        dialog.OK = SolutionSite.ReduceProject(116620) <> 0
        dialog.IsCmdDiesel = SolutionSite.ReduceProject(116624) <> 0
        dialog.IsCmdPlusbuss = SolutionSite.ReduceProject(116628) <> 0
        Dim answer As DialogResult = DeploymentEventArgs.ReduceProject(dialog)
        Builder.fq = dialog.CWriter
        Dim chosenIds As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        chosenIds = dialog.selSet
        ImageManager.ReduceProject(dialog)

        If ConnectionEditor.ReduceProject(chosenIds) = SolutionSite.ReduceProject(116632) Then Return
        outlines = DriveDictionary.ReduceProject()

        ' Each chosen id becomes an outline whose lockInitialized holds the ObjectId, cast back
        ' with DirectCast later. Its GeneralList is the point list that MenuInfo.ReduceProject
        ' returns for that id.
        For i As Integer = SolutionSite.ReduceProject(116636) To ConnectionEditor.ReduceProject(chosenIds) - SolutionSite.ReduceProject(116640) Step SolutionSite.ReduceProject(116652)
            Dim outline As New WindowSite
            outline.lockInitialized = XmlFile.ReduceProject(chosenIds, i)
            outline.GeneralList = MenuInfo.ReduceProject(XmlFile.ReduceProject(chosenIds, i), "", SolutionSite.ReduceProject(116644) <> 0, SolutionSite.ReduceProject(116648))
            PartitionManager.ReduceProject(outlines, outline)
        Next i

        Dim selectedCount As Integer = ConnectionEditor.ReduceProject(selectedIds)
        Dim labelled As Integer = SolutionSite.ReduceProject(116656)
        Dim outlineCount As Integer = PluginInvoker.ReduceProject(outlines)
        Dim unmatched As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        Dim keepGoing As Boolean
        Dim remaining As Integer
        ' Each pass handles the item of selectedIds at a looked-up index and removes an item at
        ' the end, until keepGoing or the outline-count test stops the loop. The surrounding If
        ' keeps an empty selection from reaching that read.
        If ConnectionEditor.ReduceProject(selectedIds) > 0 Then
        Do
            Dim properties As List(Of Integer) = ProjectAttribute.ReduceProject()
            Dim values As List(Of Object) = SelectionType.ReduceProject()
            Dim textId As ObjectId = XmlFile.ReduceProject(selectedIds, SolutionSite.ReduceProject(116660))
            Dim text As String
            Dim position As FormSerializer
            ' The MText is opened in a transaction that is disposed without a commit. Only its
            ' contents and the insertion point's X and Y are read.
            Dim trans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
            Try
                Dim label As MText = CType(MethodHelper.ReduceProject(trans, textId, CType(SolutionSite.ReduceProject(116664), OpenMode)), MText)
                text = TextFileHelperDatabaseLayout.ReduceProject(label)
                Dim location As New FormSerializer
                Dim insertPoint As Point3d = DriveSettingsDatabaseLayout.ReduceProject(label)
                location.lockInitialized = XmlFileStream.ReduceProject(insertPoint)
                Dim insertPoint2 As Point3d = DriveSettingsDatabaseLayout.ReduceProject(label)
                location.windowCollection = ConditionTable.ReduceProject(insertPoint2)
                position = location
            Finally
                If trans IsNot Nothing Then
                    PageTable.ReduceProject(trans)
                End If
            End Try

            ' SelectionInfo.ReduceProject gets the text as source, a member name from
            ' VectorDesigner, two arguments and the copyBack flags. The arguments are
            ' MenuInfo.lockInitialized through CommandTable and a character from a lookup. If the
            ' copyBack flag at a looked-up slot is set afterwards, MenuInfo.lockInitialized is
            ' updated from the argument array. The outcome, through SelectionSerializer, replaces
            ' text.
            Dim source As String = text
            Dim memberName As String = VectorDesigner.ReduceProject(30945)
            Dim args As Object() = New Object(SolutionSite.ReduceProject(116668) - 1) {}
            args(SolutionSite.ReduceProject(116672)) = CommandTable.ReduceProject(MenuInfo.lockInitialized)
            args(SolutionSite.ReduceProject(116676)) = ChrW(SolutionSite.ReduceProject(116680))
            Dim callArgs As Object() = args
            Dim copyBack As Boolean() = New Boolean(SolutionSite.ReduceProject(116684) - 1) {}
            copyBack(SolutionSite.ReduceProject(116688)) = SolutionSite.ReduceProject(116692) <> 0
            copyBack(SolutionSite.ReduceProject(116696)) = SolutionSite.ReduceProject(116700) <> 0
            Dim outcome As Object = SelectionInfo.ReduceProject(source, Nothing, memberName, callArgs, Nothing, Nothing, copyBack)
            If copyBack(SolutionSite.ReduceProject(116704)) Then
                MenuInfo.lockInitialized = CommandTable.ReduceProject(callArgs(SolutionSite.ReduceProject(116708)))
            End If
            text = SelectionSerializer.ReduceProject(outcome)

            Dim found As Boolean = CByte(SolutionSite.ReduceProject(116712)) <> 0
            ' Outlines are tried in list order. found is set as soon as one passes the point test,
            ' even if its values are Nothing or too short, so that text is never counted as
            ' unmatched.
            For j As Integer = SolutionSite.ReduceProject(116716) To PluginInvoker.ReduceProject(outlines) - SolutionSite.ReduceProject(116720) Step SolutionSite.ReduceProject(116752)
                Dim outline As WindowSite = LineStream.ReduceProject(outlines, j)
                If NodeInfo.ReduceProject(GroupEventArgs.ReduceProject(outline.ReduceProject()), position.lockInitialized, position.windowCollection) Then
                    Dim outlineId As ObjectId = DirectCast(outline.lockInitialized, ObjectId)
                    FormQueue.ReduceProject(outlineId, properties, values)
                    found = CByte(SolutionSite.ReduceProject(116724)) <> 0
                    If values Is Nothing Then Continue For
                    If AspectStack.ReduceProject(values) >= SolutionSite.ReduceProject(116728) Then
                        ' When the outline's cm passes DomainManager, the text replaces a
                        ' looked-up slot and labelled rises. Otherwise the text is added to that
                        ' slot's current value with a VectorDesigner string. In both cases cm gets
                        ' a VectorDesigner value, the values are written with
                        ' FormQueue.WriteXData, and the search stops at this outline.
                        If DomainManager.ReduceProject(outline.cm, "", SolutionSite.ReduceProject(116732) <> 0) = SolutionSite.ReduceProject(116736) Then
                            ResourceLoader.ReduceProject(values, SolutionSite.ReduceProject(116740), text)
                            labelled += SolutionSite.ReduceProject(116744)
                        Else
                            Dim slot As Integer = SolutionSite.ReduceProject(116748)
                            ResourceLoader.ReduceProject(values, slot, XmlFileQueue.ReduceProject(NodeHelper.ReduceProject(values, slot), NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(20487), text)))
                        End If
                        outline.cm = VectorDesigner.ReduceProject(223)
                        Dim updatedId As ObjectId = DirectCast(outline.lockInitialized, ObjectId)
                        FormQueue.WriteXData(updatedId, properties, values)
                        Exit For
                    End If
                End If
            Next j

            ' An unmatched text id is kept for copying. An item of selectedIds at a looked-up
            ' index is then removed, and keepGoing and remaining are refreshed for the loop test.
            If Not found Then BuilderTable.ReduceProject(unmatched, textId)
            SelectionAttributeDatabaseLayout.ReduceProject(selectedIds, SolutionSite.ReduceProject(116756))
            keepGoing = If(ConnectionEditor.ReduceProject(selectedIds) = SolutionSite.ReduceProject(116760), 1, 0) = SolutionSite.ReduceProject(116764)
            remaining = PluginInvoker.ReduceProject(outlines)
        Loop While keepGoing And If(remaining = SolutionSite.ReduceProject(116768), 1, 0) = SolutionSite.ReduceProject(116772)
        End If

        ' The layer named by a VectorDesigner string is created, and registered is not read.
        ' Outlines passing the DomainManager test on cm are drawn with that layer name through
        ' MenuInfo.OrderBookmark.
        Dim registered As Boolean = AssistantCollection.CreateLayer(VectorDesigner.ReduceProject(30960))
        For k As Integer = SolutionSite.ReduceProject(116776) To PluginInvoker.ReduceProject(outlines) - SolutionSite.ReduceProject(116780) Step SolutionSite.ReduceProject(116800)
            Dim outline As WindowSite = LineStream.ReduceProject(outlines, k)
            If DomainManager.ReduceProject(LineStream.ReduceProject(outlines, k).cm, "", SolutionSite.ReduceProject(116784) <> 0) = SolutionSite.ReduceProject(116788) Then
                Dim blockId As ObjectId = MenuInfo.OrderBookmark(outline.ReduceProject(), VectorDesigner.ReduceProject(30960), SolutionSite.ReduceProject(116792), SolutionSite.ReduceProject(116796) <> 0)
            End If
        Next k

        ' In a second transaction, model space is opened through the block table. Each unmatched
        ' MText is opened, turned into copy through CommandInvokerDatabaseLayout, put on the same
        ' layer, given a looked-up value through AssistantConverter, appended to model space and
        ' added to the transaction. ComponentHelper then commits the transaction.
        Dim trans2 As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
        Try
            Dim blocks As BlockTable = CType(MethodHelper.ReduceProject(trans2, DirectorySerializer.ReduceProject(db), CType(SolutionSite.ReduceProject(116804), OpenMode)), BlockTable)
            Dim modelSpace As BlockTableRecord = CType(MethodHelper.ReduceProject(trans2, ImageSite.ReduceProject(blocks, BlockTableRecord.ModelSpace), CType(SolutionSite.ReduceProject(116808), OpenMode)), BlockTableRecord)
            For k As Integer = SolutionSite.ReduceProject(116812) To ConnectionEditor.ReduceProject(unmatched) - SolutionSite.ReduceProject(116816) Step SolutionSite.ReduceProject(116832)
                Dim ent As Entity = CType(MethodHelper.ReduceProject(trans2, XmlFile.ReduceProject(unmatched, k), CType(SolutionSite.ReduceProject(116820), OpenMode)), Entity)
                Dim copy As MText = CType(CommandInvokerDatabaseLayout.ReduceProject(ent), MText)
                PackageEditor.ReduceProject(copy, VectorDesigner.ReduceProject(30960))
                AssistantConverter.ReduceProject(copy, SolutionSite.ReduceProject(116824))
                Dim copyId As ObjectId = PackageService.ReduceProject(modelSpace, copy)
                SolutionType.ReduceProject(trans2, copy, SolutionSite.ReduceProject(116828) <> 0)
            Next k
            ComponentHelper.ReduceProject(trans2)
        Finally
            If trans2 IsNot Nothing Then
                PageTable.ReduceProject(trans2)
            End If
        End Try

        ' The closing message joins VectorDesigner strings with labelled, selectedCount,
        ' MenuInfo.lockInitialized, labelled again and outlineCount. selectedCount was taken
        ' before the loop shrank selectedIds.
        ClientInvoker.ReduceProject(SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(31007), FileType.ReduceProject(labelled)), VectorDesigner.ReduceProject(31038)), FileType.ReduceProject(selectedCount)), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(31077)), FileType.ReduceProject(labelled)), VectorDesigner.ReduceProject(31110)), FileType.ReduceProject(outlineCount)), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(31139))))
    End Sub 'OrderBookmark

    ''' <summary>
    ''' Second splitting pass over links along grid lines firstIndex to lastIndex. For each line it
    ''' ranks the links lying on it by jd and stores each rank in ax. It then keeps cutting the
    ''' stretch between the first link tagged for the line and its partner, drawing each piece. If
    ''' further links on the line pass PointAndVectorAreCollinear, the piece is marked split, its
    ''' side branches are walked recursively, and the method returns. Otherwise cutting goes on
    ''' until no pair is left on the line.
    ''' </summary>
    Private Function OrderBookmark(ByVal firstIndex As Integer, ByVal lastIndex As Integer, ByVal links As List(Of FormSerializer), ByVal reverse As Boolean, ByVal points As List(Of FormSerializer)) As List(Of WindowSite)
        Dim endIndex As Integer = 0
        Dim follower As FormSerializer
        Dim groups As List(Of WindowSite) = DriveDictionary.ReduceProject()
        For i As Integer = firstIndex To lastIndex Step SolutionSite.ReduceProject(117084)
            Dim point As FormSerializer = AssistantEventArgs.ReduceProject(points, i)
            Dim target As FormSerializer = DirectCast(point.aw, FormSerializer)
            Dim hits As List(Of NodeDictionary.DialogConverter) = StubDatabaseLayout.ReduceProject()

            For j As Integer = SolutionSite.ReduceProject(116836) To MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(116840) Step SolutionSite.ReduceProject(116844)
                Dim link As FormSerializer = AssistantEventArgs.ReduceProject(links, j)
                If AssemblyType.UnregisterProject(link, point, target) Then
                    Dim hit As New NodeDictionary.DialogConverter
                    hit.jd = AssemblyType.UnregisterProject(target, link)
                    hit.je = j
                    LineDatabaseLayout.ReduceProject(hits, hit)
                End If
            Next j
            SymbolTypeDatabaseLayout.ReduceProject(hits, New Comparison(Of NodeDictionary.DialogConverter)(Function(itemA, itemB) CInt(CUInt(If(itemA.jd < itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117156))) - CInt(CUInt(If(itemA.jd > itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117156)))))
            ' ax receives each link's rank in the jd order, and the partner search below compares
            ' these ranks.
            For j As Integer = SolutionSite.ReduceProject(116848) To StubManagerDatabaseLayout.ReduceProject(hits) - SolutionSite.ReduceProject(116852) Step SolutionSite.ReduceProject(116856)
                Dim link As FormSerializer = AssistantEventArgs.ReduceProject(links, StreamLayoutDatabaseLayout.ReduceProject(hits, j).je)
                link.ax = j
                QueueSerializer.ReduceProject(links, StreamLayoutDatabaseLayout.ReduceProject(hits, j).je, link)
            Next j

            Do
                Dim segment As List(Of FormSerializer) = SelectionToken.ReduceProject()
                Dim firstHit As Integer = ReduceProject(links, i)
                Dim lastHit As Integer = OrderBookmark(links, i)
                ' firstHit equal to a lookup ends work on line i. A single tagged link, where
                ' firstHit equals lastHit, is retagged and also ends it.
                If firstHit = SolutionSite.ReduceProject(116860) Then
                    Exit Do
                End If

                Dim current As FormSerializer = AssistantEventArgs.ReduceProject(links, firstHit)
                If firstHit = lastHit Then
                    current.aw = SolutionSite.ReduceProject(116864)
                    QueueSerializer.ReduceProject(links, firstHit, current)
                    Exit Do
                End If
                Dim spare As List(Of NodeDictionary.AssistantType) = SolutionTokenDatabaseLayout.ReduceProject()
                ' Walking on from firstHit, the first link tagged for line i is the partner unless
                ' LineContext of the two ranks passes the Mod test. In that case links is rotated
                ' from near its end and the outer Do starts over. Meeting a link tagged for the
                ' next line first rotates links to begin there and also starts over. If no partner
                ' turns up, endIndex keeps its previous value.
                For k As Integer = firstHit + SolutionSite.ReduceProject(116868) To MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(116872) Step SolutionSite.ReduceProject(116912)
                    follower = AssistantEventArgs.ReduceProject(links, k)
                    If AssistantAttribute.ReduceProject(follower.aw, i, SolutionSite.ReduceProject(116876) <> 0) Then
                        Dim currentRank As Integer = AddinQueue.ReduceProject(current.ax)
                        Dim followerRank As Integer = AddinQueue.ReduceProject(follower.ax)
                        Dim gap As Integer = RegistryScope.ReduceProject(currentRank - followerRank)
                        followerRank = LineContextDatabaseLayout.ReduceProject(followerRank, currentRank)
                        If followerRank Mod SolutionSite.ReduceProject(116880) = SolutionSite.ReduceProject(116884) Then
                            links = ReduceProject(links, MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(116888), If(reverse, 1, 0) = SolutionSite.ReduceProject(116892))
                            Continue Do
                        End If
                        follower.aw = SolutionSite.ReduceProject(116896)
                        QueueSerializer.ReduceProject(links, k, follower)
                        endIndex = k
                        Exit For
                    End If
                    If AssistantAttribute.ReduceProject(follower.aw, i + SolutionSite.ReduceProject(116900), SolutionSite.ReduceProject(116904) <> 0) Then
                        links = ReduceProject(links, k, If(reverse, 1, 0) = SolutionSite.ReduceProject(116908))
                        Continue Do
                    End If
                Next k

                ' The first link is tagged, the stretch from firstHit to endIndex goes into
                ' segment, and the items between the two ends are removed from links.
                current.aw = SolutionSite.ReduceProject(116916)
                QueueSerializer.ReduceProject(links, firstHit, current)
                PackageLoader.ReduceProject(segment, GroupLayoutDatabaseLayout.ReduceProject(links, firstHit, endIndex - firstHit + SolutionSite.ReduceProject(116920)))
                RegistryOptionsDatabaseLayout.ReduceProject(links, firstHit + SolutionSite.ReduceProject(116924), endIndex - firstHit - SolutionSite.ReduceProject(116928))

                Dim split As Boolean = CByte(SolutionSite.ReduceProject(116932)) <> 0
                ' The inner loop keeps cutting further stretches on line i that pass PointAndVectorAreCollinear
                ' against the last pair. Any such cut marks the piece as split.
                Do
                    ' foundStart is reset from a lookup on each pass. The For runs only when it
                    ' starts False, and the Do ends on a pass that finds no start.
                    Dim foundStart As Boolean = CByte(SolutionSite.ReduceProject(116936)) <> 0
                    If Not foundStart Then
                        For m As Integer = SolutionSite.ReduceProject(116940) To MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(116944) Step SolutionSite.ReduceProject(116956)
                            Dim candidate As FormSerializer = AssistantEventArgs.ReduceProject(links, m)
                            If AssistantAttribute.ReduceProject(candidate.aw, i, SolutionSite.ReduceProject(116948) <> 0) Then
                                ' The first link on line i that passes PointAndVectorAreCollinear
                                ' becomes firstHit and the second becomes endIndex. If only one is
                                ' found, endIndex keeps its earlier value.
                                If AssemblyType.PointAndVectorAreCollinear(candidate, follower, current) Then
                                    If Not foundStart Then
                                        firstHit = m
                                        foundStart = CByte(SolutionSite.ReduceProject(116952)) <> 0
                                    Else
                                        endIndex = m
                                        Exit For
                                    End If
                                End If
                            End If
                        Next m
                    End If
                    If Not foundStart Then
                        Exit Do
                    End If
                    split = CByte(SolutionSite.ReduceProject(116960)) <> 0
                    Dim marker As FormSerializer = AssistantEventArgs.ReduceProject(links, firstHit)
                    marker.aw = SolutionSite.ReduceProject(116964)
                    QueueSerializer.ReduceProject(links, firstHit, marker)
                    marker = AssistantEventArgs.ReduceProject(links, endIndex)
                    marker.aw = SolutionSite.ReduceProject(116968)
                    QueueSerializer.ReduceProject(links, endIndex, marker)
                    PackageLoader.ReduceProject(segment, GroupLayoutDatabaseLayout.ReduceProject(links, firstHit, endIndex - firstHit + SolutionSite.ReduceProject(116972)))
                    RegistryOptionsDatabaseLayout.ReduceProject(links, firstHit + SolutionSite.ReduceProject(116976), endIndex - firstHit - SolutionSite.ReduceProject(116980))
                Loop

                ' A split piece is drawn and stored, and the links on line i are ranked and paired
                ' again. For each pair, links is rotated from the pair's first entry, or from its
                ' second when BookmarkConverter flags the first, and a branch is taken from it.
                ' Each branch goes through this pass recursively from line i, links goes to
                ' ViewConverter, and groups returns without visiting later lines.
                If split Then
                    Dim drawnId As ObjectId = MenuInfo.OrderBookmark(segment, "", SolutionSite.ReduceProject(116984), SolutionSite.ReduceProject(116988) <> 0)
                    Dim group As New WindowSite
                    group.GeneralList = segment
                    PartitionManager.ReduceProject(groups, group)
                    Dim sideHits As List(Of NodeDictionary.DialogConverter) = StubDatabaseLayout.ReduceProject()
                    For m As Integer = SolutionSite.ReduceProject(116992) To MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(116996) Step SolutionSite.ReduceProject(117000)
                        Dim candidate As FormSerializer = AssistantEventArgs.ReduceProject(links, m)
                        If AssemblyType.UnregisterProject(candidate, point, target) Then
                            Dim hit As New NodeDictionary.DialogConverter
                            hit.jd = AssemblyType.UnregisterProject(target, candidate)
                            hit.je = m
                            LineDatabaseLayout.ReduceProject(sideHits, hit)
                        End If
                    Next m
                    SymbolTypeDatabaseLayout.ReduceProject(sideHits, New Comparison(Of NodeDictionary.DialogConverter)(Function(itemA, itemB) CInt(CUInt(If(itemA.jd < itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117160))) - CInt(CUInt(If(itemA.jd > itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117160)))))
                    Dim lowest As Integer = MenuItemTable.ReduceProject(links)
                    Dim branch As List(Of FormSerializer) = SelectionToken.ReduceProject()
                    For n As Integer = SolutionSite.ReduceProject(117004) To StubManagerDatabaseLayout.ReduceProject(sideHits) \ SolutionSite.ReduceProject(117008) - SolutionSite.ReduceProject(117012) Step SolutionSite.ReduceProject(117072)
                        Dim firstEntry As NodeDictionary.DialogConverter = StreamLayoutDatabaseLayout.ReduceProject(sideHits, SolutionSite.ReduceProject(117016) * n)
                        Dim secondEntry As NodeDictionary.DialogConverter = StreamLayoutDatabaseLayout.ReduceProject(sideHits, SolutionSite.ReduceProject(117020) * n + SolutionSite.ReduceProject(117024))
                        Dim startAt As Integer = firstEntry.je
                        If BookmarkConverter.ReduceProject(AssistantEventArgs.ReduceProject(links, startAt).aw, SolutionSite.ReduceProject(117028), SolutionSite.ReduceProject(117032) <> 0) Then
                            startAt = secondEntry.je
                        End If
                        Dim rotated As List(Of FormSerializer) = ReduceProject(links, startAt, SolutionSite.ReduceProject(117036) <> 0)
                        QueueContext.ReduceProject(rotated, AssistantEventArgs.ReduceProject(rotated, SolutionSite.ReduceProject(117040)))
                        If AssistantAttribute.ReduceProject(AssistantEventArgs.ReduceProject(rotated, SolutionSite.ReduceProject(117044)).aw, SolutionSite.ReduceProject(117048), SolutionSite.ReduceProject(117052) <> 0) Then
                            ConditionSettings.ReduceProject(rotated)
                        End If
                        If lowest > firstEntry.je Then
                            lowest = firstEntry.je
                        End If
                        If lowest > secondEntry.je Then
                            lowest = secondEntry.je
                        End If
                        branch = SelectionToken.ReduceProject()
                        QueueContext.ReduceProject(branch, AssistantEventArgs.ReduceProject(rotated, SolutionSite.ReduceProject(117056)))
                        ' The branch starts with rotated's item at a looked-up index and grows
                        ' until an item passes the three-point UnregisterProject test for line i.
                        ' That item is included, so each branch ends on the grid line.
                        For q As Integer = SolutionSite.ReduceProject(117060) To MenuItemTable.ReduceProject(rotated) - SolutionSite.ReduceProject(117064) Step SolutionSite.ReduceProject(117068)
                            If AssemblyType.UnregisterProject(AssistantEventArgs.ReduceProject(rotated, q), point, target) Then
                                QueueContext.ReduceProject(branch, AssistantEventArgs.ReduceProject(rotated, q))
                                Exit For
                            End If
                            QueueContext.ReduceProject(branch, AssistantEventArgs.ReduceProject(rotated, q))
                        Next q
                        EditorStack.ReduceProject(groups, OrderBookmark(i, lastIndex, branch, reverse, points))
                    Next n
                    ViewConverter.ReduceProject(links)
                    Return groups
                End If

                ' An unsplit piece becomes a group and is drawn, and the Do moves on to the next
                ' tagged pair on line i.
                Dim piece As New WindowSite
                piece.GeneralList = segment
                PartitionManager.ReduceProject(groups, piece)
                Dim pieceId As ObjectId = MenuInfo.OrderBookmark(segment, "", SolutionSite.ReduceProject(117076), SolutionSite.ReduceProject(117080) <> 0)
            Loop
        Next i

        ' Whatever links still holds after all lines becomes the final group and is drawn. Unlike
        ' the first splitting pass, there is no minimum count here.
        Dim rest As New WindowSite
        rest.GeneralList = links
        PartitionManager.ReduceProject(groups, rest)
        Dim restId As ObjectId = MenuInfo.OrderBookmark(links, "", SolutionSite.ReduceProject(117088), SolutionSite.ReduceProject(117092) <> 0)
        Return groups
    End Function 'OrderBookmark

    ''' <summary>
    ''' Ranks the links on each grid line as the other passes do. At the first line with a tagged
    ''' link, it rotates links to begin there and returns groups with nothing added. Only when no
    ''' line has a tagged link does all of links become one group, which is drawn.
    ''' </summary>
    Private Function UnregisterProject(ByVal firstIndex As Integer, ByVal lastIndex As Integer, ByVal links As List(Of FormSerializer), ByVal reverse As Boolean, ByVal points As List(Of FormSerializer)) As List(Of WindowSite)
        Dim groups As List(Of WindowSite) = DriveDictionary.ReduceProject()
        For i As Integer = firstIndex To lastIndex Step SolutionSite.ReduceProject(117124)
            Dim point As FormSerializer = AssistantEventArgs.ReduceProject(points, i)
            Dim target As FormSerializer = DirectCast(point.aw, FormSerializer)
            Dim hits As List(Of NodeDictionary.DialogConverter) = StubDatabaseLayout.ReduceProject()
            For j As Integer = SolutionSite.ReduceProject(117096) To MenuItemTable.ReduceProject(links) - SolutionSite.ReduceProject(117100) Step SolutionSite.ReduceProject(117104)
                Dim link As FormSerializer = AssistantEventArgs.ReduceProject(links, j)
                If AssemblyType.UnregisterProject(link, point, target) Then
                    Dim hit As New NodeDictionary.DialogConverter
                    hit.jd = AssemblyType.UnregisterProject(target, link)
                    hit.je = j
                    LineDatabaseLayout.ReduceProject(hits, hit)
                End If
            Next j

            SymbolTypeDatabaseLayout.ReduceProject(hits, New Comparison(Of NodeDictionary.DialogConverter)(Function(itemA, itemB) CInt(CUInt(If(itemA.jd < itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117164))) - CInt(CUInt(If(itemA.jd > itemB.jd, 1, 0)) > CUInt(SolutionSite.ReduceProject(117164)))))
            For j As Integer = SolutionSite.ReduceProject(117108) To StubManagerDatabaseLayout.ReduceProject(hits) - SolutionSite.ReduceProject(117112) Step SolutionSite.ReduceProject(117116)
                Dim link As FormSerializer = AssistantEventArgs.ReduceProject(links, StreamLayoutDatabaseLayout.ReduceProject(hits, j).je)
                link.ax = j
                QueueSerializer.ReduceProject(links, StreamLayoutDatabaseLayout.ReduceProject(hits, j).je, link)
            Next j
            Dim segment As List(Of FormSerializer) = SelectionToken.ReduceProject()
            ' firstHit comes from the same predicate helper the second splitting pass uses,
            ' compared here against a lookup.
            Dim firstHit As Integer = ReduceProject(links, i)

            If firstHit <> SolutionSite.ReduceProject(117120) Then
                links = ReduceProject(links, firstHit, reverse)
                Return groups
            End If
        Next i
        Dim rest As New WindowSite
        rest.GeneralList = links
        PartitionManager.ReduceProject(groups, rest)
        Dim restId As ObjectId = MenuInfo.OrderBookmark(links, "", SolutionSite.ReduceProject(117128), SolutionSite.ReduceProject(117132) <> 0)
        Return groups
    End Function 'UnregisterProject
#End Region
End Module 'PackageToken
