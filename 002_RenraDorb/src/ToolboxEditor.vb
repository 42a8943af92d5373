Partial Module ToolboxEditor
    Private Const Pi As Double = 3.14159265358979

#Region "Nearest extreme vertex"
    ''' <summary>
    ''' Returns the index of one of two extreme vertices: the one with the largest messageEnabled
    ''' (Y) or the one with the smallest pathHeader (X), whichever lies closer to point. Worked
    ''' example: point (0,0), smallest-X vertex (1,5) and largest-Y vertex (3,3) give squared
    ''' distances 1+25 = 26 and 9+9 = 18, so the largest-Y index is returned.
    ''' </summary>
    Public Function NavigateCondition(ByVal point As AspectContext, ByVal points As List(Of AspectContext)) As Integer
        ' When AssemblySet.eo is off, ClientEventArgs.NavigateCondition is called first and the
        ' flag is read again below, after that call, to choose between computing and the fallback
        ' branch; the Boolean it returns is only kept in a local.
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Integer
        Dim i As Integer
        Dim selectedIndex As Integer
        Dim minIndex As Integer
        Dim maxIndex As Integer
        Dim lastIndex As Integer
        Dim distanceToMin As Double, distanceToMax As Double
        Dim current As AspectContext
        Dim minPoint As AspectContext
        Dim maxPoint As AspectContext
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            ' The upper loop bound is the point count from Assistant.NavigateCondition less a
            ' ConditionFactory offset; vertices are read back by index through
            ' QueueCollection.NavigateCondition.
            lastIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(49228)
            For i = ConditionFactory.NavigateCondition(49232) To lastIndex Step ConditionFactory.NavigateCondition(49248)
                current = QueueCollection.NavigateCondition(points, i)
                ' On the iteration whose index equals this ConditionFactory value both extremes
                ' are set to the current vertex and their indices to ConditionFactory values;
                ' later iterations only compare against them, and since the tests are strict a
                ' vertex tying an extreme never replaces it.
                If i = ConditionFactory.NavigateCondition(49236) Then
                    minIndex = ConditionFactory.NavigateCondition(49240)
                    maxIndex = ConditionFactory.NavigateCondition(49244)
                    minPoint = current
                    maxPoint = current
                Else
                    ' The Y maximum and the X minimum are tracked independently, so both may end
                    ' up as the same vertex; the two distances are then equal and minIndex is
                    ' returned.
                    If current.messageEnabled > maxPoint.messageEnabled Then
                        maxPoint = current
                        maxIndex = i
                    End If
                    If current.pathHeader < minPoint.pathHeader Then
                        minPoint = current
                        minIndex = i
                    End If
                End If
            Next i

            ' Squared distances are compared, so no square root is taken; squaring keeps the order
            ' of non-negative distances and the winner is the same.
            distanceToMin = (point.pathHeader - minPoint.pathHeader) * (point.pathHeader - minPoint.pathHeader) + (point.messageEnabled - minPoint.messageEnabled) * (point.messageEnabled - minPoint.messageEnabled)

            distanceToMax = (point.pathHeader - maxPoint.pathHeader) * (point.pathHeader - maxPoint.pathHeader) + (point.messageEnabled - maxPoint.messageEnabled) * (point.messageEnabled - maxPoint.messageEnabled)

            ' Ties go to minIndex because only a strictly smaller distance selects the largest-Y
            ' vertex.
            If distanceToMax < distanceToMin Then
                selectedIndex = maxIndex
            Else
                selectedIndex = minIndex
            End If
            result = selectedIndex
        Else
            ' Fallback: LineFactory.NavigateCondition gets a new ConditionContext, its
            ' DialogResult stays in a local, and a ConditionFactory value is returned in place of
            ' an index.
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.NavigateCondition(49252)
        End If
        Return result
    End Function
#End Region
#Region "Calculation of the area polygon (Gauss formula)"
    'Sum of the absolute areas of the polygons, nested polygons included

    Public Function NavigateCondition(ByVal polygons As List(Of SelectionSet)) As Double
        ' Adds the absolute value of each listed polygon's signed aax area, then recurses into the
        ' ChildShapes of each child entry that has children of its own. The child entries' own
        ' areas are not added here; the recursion adds the areas of the lists two levels down and
        ' repeats the same step, so lists at nesting depths 0, 2, 4 and so on contribute to the
        ' total.
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Double
        Dim i As Long
        Dim j As Long
        Dim polygon As SelectionSet
        Dim child As SelectionSet
        Dim total As Double
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            total = ConditionFactory.zw(49848)
            ' The indices are Long while ClientHelper.NavigateCondition takes an Integer index,
            ' hence the CInt; total starts from a ConditionFactory.zw value.
            For i = ConditionFactory.NavigateCondition(49856) To MemoryOptions.NavigateCondition(polygons) - ConditionFactory.NavigateCondition(49860) Step ConditionFactory.NavigateCondition(49880)
                polygon = ClientHelper.NavigateCondition(polygons, CInt(i))
                ' aax returns a signed area whose sign depends on vertex direction, so
                ' FileSettings.NavigateCondition is applied to each term before it is added.
                total += FileSettings.NavigateCondition(aax(polygon.Points))
                ' The j loop is bounded by the ChildShapes count of the current polygon, and each
                ' entry is fetched through polygon.NavigateCondition(j).
                For j = ConditionFactory.NavigateCondition(49864) To MemoryOptions.NavigateCondition(polygon.ChildShapes) - ConditionFactory.NavigateCondition(49868) Step ConditionFactory.NavigateCondition(49876)
                    child = polygon.NavigateCondition(j)
                    ' Only a child whose own ChildShapes count exceeds the ConditionFactory
                    ' threshold triggers the recursive call on that list.
                    If MemoryOptions.NavigateCondition(child.ChildShapes) > ConditionFactory.NavigateCondition(49872) Then
                        total += NavigateCondition(child.ChildShapes)
                    End If
                Next j
            Next i
            result = total
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.zw(49884)
        End If
        Return result
    End Function
#End Region


#Region "Searching for Word"

    ''' <summary>
    ''' Locates a marker in FilePath, splits the text there into head and rest, passes rest with
    ''' sFind to VectorOptions.NavigateCondition, then reads a leading run from rest and hands head,
    ''' sFind, a computed position and the remaining tail to DeviceStream.NavigateCondition. Unlike
    ''' SearchServer below, the position handed on is the number read from the leading run plus
    ''' lStringBeginPosition.
    ''' </summary>
    Public Function NavigateCondition(ByVal FilePath As String, ByVal sFind As String, ByVal lStringBeginPosition As Long) As String
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        Dim firstWords As String
        Dim position As Long
        Dim head As String, rest As String, line As String
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            head = ""
            rest = ""
            firstWords = ""
            ' First scan: starting at XmlFileHelper.NavigateCondition(FilePath),
            ' WindowScope.NavigateCondition cuts a piece at each position and TemplateQueue tests
            ' it against two strings from TreeNodeSerializer; the first position where either test
            ' matches ends the scan. If none matches, head and rest keep their empty initial
            ' values.
            For position = XmlFileHelper.NavigateCondition(FilePath) To ConditionFactory.NavigateCondition(50496) Step ConditionFactory.NavigateCondition(50492)
                line = WindowScope.NavigateCondition(FilePath, CInt(position), ConditionFactory.NavigateCondition(50452))

                ' Or does not short-circuit in VB, so both TemplateQueue tests run for every
                ' piece.
                If TemplateQueue.NavigateCondition(line, TreeNodeSerializer.NavigateCondition(3768), CBool(ConditionFactory.NavigateCondition(50456))) = ConditionFactory.NavigateCondition(50460) Or TemplateQueue.NavigateCondition(line, TreeNodeSerializer.NavigateCondition(3774), CBool(ConditionFactory.NavigateCondition(50464))) = ConditionFactory.NavigateCondition(50468) Then
                    ' PathLoader.NavigateCondition gets a length based on the matched position,
                    ' and ConditionScope.NavigateCondition a length based on how much of the text
                    ' follows that position, both adjusted by ConditionFactory offsets.
                    head = PathLoader.NavigateCondition(FilePath, CInt(position - ConditionFactory.NavigateCondition(50472)))
                    rest = ConditionScope.NavigateCondition(FilePath, CInt(XmlFileHelper.NavigateCondition(FilePath) - position + ConditionFactory.NavigateCondition(50476)))
                    ' rest is passed with sFind, an empty string, two ConditionFactory values and
                    ' a CompareMethod, and is replaced by the call's result before the second scan
                    ' reads it.
                    rest = VectorOptions.NavigateCondition(rest, sFind, "", ConditionFactory.NavigateCondition(50480), ConditionFactory.NavigateCondition(50484), CType(ConditionFactory.NavigateCondition(50488), CompareMethod))
                    Exit For
                End If
            Next position
            ' FilePath is a ByVal parameter reused to hold the tail; clearing it first means the
            ' tail stays empty when every piece of rest passes the DeploymentOptions test.
            FilePath = ""
            ' Second scan: pieces of rest are appended to firstWords through QueueLayout while
            ' DeploymentOptions.NavigateCondition accepts them; the first rejected piece stops the
            ' scan, and the part of rest from that position on becomes the tail.
            For position = ConditionFactory.NavigateCondition(50500) To XmlFileHelper.NavigateCondition(rest) Step ConditionFactory.NavigateCondition(50512)
                line = WindowScope.NavigateCondition(rest, CInt(position), ConditionFactory.NavigateCondition(50504))
                If DeploymentOptions.NavigateCondition(line) Then
                    firstWords = QueueLayout.NavigateCondition(firstWords, line)
                Else
                    FilePath = ConditionScope.NavigateCondition(rest, CInt(XmlFileHelper.NavigateCondition(rest) - position + ConditionFactory.NavigateCondition(50508)))
                    Exit For
                End If
            Next position
            ' DockingPaneContext.NavigateCondition turns the collected run into a value (the same
            ' call turns a digit string into an Integer further down); it is added to
            ' lStringBeginPosition and the sum goes through ComponentSet.NavigateCondition before
            ' DeviceStream receives it.
            result = DeviceStream.NavigateCondition(head, sFind, ComponentSet.NavigateCondition(DockingPaneContext.NavigateCondition(firstWords) + lStringBeginPosition), FilePath)
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = ""
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same two scans as the method above, each with its own ConditionFactory values; the only
    ''' difference in the call to DeviceStream is that lStringBeginPosition goes to
    ''' ComponentSet.NavigateCondition unchanged, so the leading run does not shift the position.
    ''' </summary>
    Public Function SearchServer(ByVal FilePath As String, ByVal sFind As String, ByVal lStringBeginPosition As Long) As String
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As String
        Dim firstWords As String
        Dim position As Long
        Dim head As String, rest As String, line As String
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            head = ""
            rest = ""
            firstWords = ""
            For position = XmlFileHelper.NavigateCondition(FilePath) To ConditionFactory.NavigateCondition(50560) Step ConditionFactory.NavigateCondition(50556)
                line = WindowScope.NavigateCondition(FilePath, CInt(position), ConditionFactory.NavigateCondition(50516))

                If TemplateQueue.NavigateCondition(line, TreeNodeSerializer.NavigateCondition(3768), CBool(ConditionFactory.NavigateCondition(50520))) = ConditionFactory.NavigateCondition(50524) Or TemplateQueue.NavigateCondition(line, TreeNodeSerializer.NavigateCondition(3774), CBool(ConditionFactory.NavigateCondition(50528))) = ConditionFactory.NavigateCondition(50532) Then
                    head = PathLoader.NavigateCondition(FilePath, CInt(position - ConditionFactory.NavigateCondition(50536)))
                    rest = ConditionScope.NavigateCondition(FilePath, CInt(XmlFileHelper.NavigateCondition(FilePath) - position + ConditionFactory.NavigateCondition(50540)))
                    rest = VectorOptions.NavigateCondition(rest, sFind, "", ConditionFactory.NavigateCondition(50544), ConditionFactory.NavigateCondition(50548), CType(ConditionFactory.NavigateCondition(50552), CompareMethod))
                    Exit For
                End If
            Next position
            FilePath = ""
            For position = ConditionFactory.NavigateCondition(50564) To XmlFileHelper.NavigateCondition(rest) Step ConditionFactory.NavigateCondition(50576)
                line = WindowScope.NavigateCondition(rest, CInt(position), ConditionFactory.NavigateCondition(50568))
                If DeploymentOptions.NavigateCondition(line) Then
                    firstWords = QueueLayout.NavigateCondition(firstWords, line)
                Else
                    FilePath = ConditionScope.NavigateCondition(rest, CInt(XmlFileHelper.NavigateCondition(rest) - position + ConditionFactory.NavigateCondition(50572)))
                    Exit For
                End If

            Next position
            result = DeviceStream.NavigateCondition(head, sFind, ComponentSet.NavigateCondition(lStringBeginPosition), FilePath)
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = ""
        End If
        Return result
    End Function
#End Region

#Region "Area of one polygon"
    ''' <summary>
    ''' Signed area by the Gauss formula, computed over the list returned by
    ''' PluginTable.NavigateCondition(points); the sign follows the direction in which the vertices
    ''' run.
    ''' </summary>
    Public Function aax(ByVal points As List(Of AspectContext)) As Double
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Double
        Dim area As Double
        Dim i As Integer
        Dim count As Integer
        Dim polygon As List(Of AspectContext)
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            area = ConditionFactory.zw(51232)
            count = ConditionFactory.NavigateCondition(51240)
            polygon = PluginTable.NavigateCondition(points)

            'compare the last vertex of the polygon with the first one
            If If(QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(51244)).pathHeader = QueueCollection.NavigateCondition(polygon, Assistant.NavigateCondition(polygon) - ConditionFactory.NavigateCondition(51248)).pathHeader, 1, 0) = ConditionFactory.NavigateCondition(51252) Or If(QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(51256)).messageEnabled = QueueCollection.NavigateCondition(polygon, Assistant.NavigateCondition(polygon) - ConditionFactory.NavigateCondition(51260)).messageEnabled, 1, 0) = ConditionFactory.NavigateCondition(51264) Then
                ' When the first/last comparison yields the ConditionFactory value, the first
                ' vertex is passed with the list to FunctionStream.NavigateCondition.
                FunctionStream.NavigateCondition(polygon, QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(51268)))
            End If

            ' count is read only after that call, so whatever the call does to the list is
            ' reflected in the loop bounds and in the wrap-around indices.
            count = Assistant.NavigateCondition(polygon)
            ' Lists at or below this ConditionFactory size return a zw value at once, skipping
            ' both the sum and the division.
            If count <= ConditionFactory.NavigateCondition(51272) Then
                Return ConditionFactory.zw(51276)
            End If
            ' Each term multiplies one vertex's X by the difference between the Y values of the
            ' vertices on either side of it; the branch for the starting index takes its other
            ' neighbour from the end of the list and the branch for the final index takes its
            ' other neighbour from the front, so the outline is treated as closed.
            For i = ConditionFactory.NavigateCondition(51284) To count - ConditionFactory.NavigateCondition(51288) Step ConditionFactory.NavigateCondition(51324)

                If i = ConditionFactory.NavigateCondition(51292) Then
                    area += QueueCollection.NavigateCondition(polygon, i).pathHeader * (QueueCollection.NavigateCondition(polygon, count - ConditionFactory.NavigateCondition(51296)).messageEnabled - QueueCollection.NavigateCondition(polygon, i + ConditionFactory.NavigateCondition(51300)).messageEnabled)

                ElseIf i = count - ConditionFactory.NavigateCondition(51304) Then
                    area += QueueCollection.NavigateCondition(polygon, i).pathHeader * (QueueCollection.NavigateCondition(polygon, i - ConditionFactory.NavigateCondition(51308)).messageEnabled - QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(51312)).messageEnabled)

                Else
                    area += QueueCollection.NavigateCondition(polygon, i).pathHeader * (QueueCollection.NavigateCondition(polygon, i - ConditionFactory.NavigateCondition(51316)).messageEnabled - QueueCollection.NavigateCondition(polygon, i + ConditionFactory.NavigateCondition(51320)).messageEnabled)
                End If
            Next i
            ' The accumulated sum is divided by a zw value; the sign is kept, which is why the
            ' area total takes FileSettings.NavigateCondition of each result.
            area /= ConditionFactory.zw(51328)

            'the area keeps its sign, which depends on the direction of the vertices
            result = area
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.zw(51336)
        End If
        Return result
    End Function
#End Region
#Region "Nesting of polygons"
    ''' <summary>
    ''' Builds the nesting tree. Each polygon that SearchServer finds wholly inside another,
    ''' non-identical polygon is passed with the root list to TreeNodeSet.NavigateCondition; each
    ''' remaining root then collects every polygon inside it as ChildShapes, and each root with
    ''' children is processed again recursively on those children. polygons is ByRef and ends up
    ''' referring to the root list; level is ByRef and grows by one for every root that has
    ''' children, so the caller sees the raised value.
    ''' </summary>
    Public Function NavigateCondition(ByRef polygons As List(Of SelectionSet), ByRef level As Long) As List(Of SelectionSet)
        Dim result As List(Of SelectionSet)
        Dim startLevel As Long
        Dim touching As Boolean
        Dim i As Integer
        Dim collected As List(Of SelectionSet)
        Dim j As Integer
        Dim outer As SelectionSet
        Dim roots As List(Of SelectionSet)
        Dim inner As SelectionSet
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        Dim emptyList As List(Of SelectionSet)
        ' Unlike most routines here, this one gates directly on the result of
        ' ClientEventArgs.NavigateCondition instead of on AssemblySet.eo.
        If ClientEventArgs.NavigateCondition() Then
            ' roots starts from DeviceService.NavigateCondition(polygons); collected, from
            ' PartitionStack.NavigateCondition, is only used by the level-by-level collection at
            ' the end.
            roots = DeviceService.NavigateCondition(polygons)
            collected = PartitionStack.NavigateCondition()
            outer = New SelectionSet()
            inner = New SelectionSet()
            ' startLevel keeps the entry value of level before any recursion raises it; only a
            ' call whose entry level equals the ConditionFactory value checked at the end runs the
            ' final collection.
            startLevel = level
            ' First pass over pairs of polygons. The HideTreeNode identity check keeps a polygon
            ' paired with itself, or with an outline of exactly the same vertices, out of the
            ' TreeNodeSet call, whose Boolean result is kept only in a local.
            For i = ConditionFactory.NavigateCondition(51344) To MemoryOptions.NavigateCondition(polygons) - ConditionFactory.NavigateCondition(51348) Step ConditionFactory.NavigateCondition(51364)
                outer = ClientHelper.NavigateCondition(polygons, i)
                For j = ConditionFactory.NavigateCondition(51352) To MemoryOptions.NavigateCondition(polygons) - ConditionFactory.NavigateCondition(51356) Step ConditionFactory.NavigateCondition(51360)
                    inner = ClientHelper.NavigateCondition(polygons, j)
                    ' SearchServer tests only vertices, so containment here means every vertex of
                    ' inner lies inside outer by the angle-sum test.
                    If SearchServer(outer, inner) Then
                        touching = HideTreeNode(outer.Points, inner.Points)
                        If Not touching Then
                            Dim removed As Boolean = TreeNodeSet.NavigateCondition(roots, inner)
                        End If
                    End If
                Next j
            Next i
            ' Second pass: every polygon inside a remaining root and not identical to it is added
            ' to that root's ChildShapes through DeviceContext.NavigateCondition. All contained
            ' polygons are added, not only the directly enclosed ones, and the recursive call on
            ' the children repeats the same partition one layer down.
            For i = ConditionFactory.NavigateCondition(51368) To MemoryOptions.NavigateCondition(roots) - ConditionFactory.NavigateCondition(51372) Step ConditionFactory.NavigateCondition(51388)
                outer = ClientHelper.NavigateCondition(roots, i)
                For j = ConditionFactory.NavigateCondition(51376) To MemoryOptions.NavigateCondition(polygons) - ConditionFactory.NavigateCondition(51380) Step ConditionFactory.NavigateCondition(51384)
                    inner = ClientHelper.NavigateCondition(polygons, j)
                    If SearchServer(outer, inner) Then
                        If Not HideTreeNode(outer.Points, inner.Points) Then
                            DeviceContext.NavigateCondition(outer.ChildShapes, inner)
                        End If
                    End If
                Next j
            Next i
            ' From here polygons refers to the root list, and because it is ByRef the caller's
            ' variable changes too.
            polygons = roots
            ' For each root with children, level grows before the recursive call, so a later
            ' root's recursion starts from a level raised by the earlier ones; outer then receives
            ' the children list and the nested result through its NavigateCondition overloads, in
            ' that order.
            For i = ConditionFactory.NavigateCondition(51392) To MemoryOptions.NavigateCondition(polygons) - ConditionFactory.NavigateCondition(51396) Step ConditionFactory.NavigateCondition(51408)
                outer = ClientHelper.NavigateCondition(polygons, i)
                If MemoryOptions.NavigateCondition(outer.ChildShapes) > ConditionFactory.NavigateCondition(51400) Then
                    level = level + ConditionFactory.NavigateCondition(51404)
                    Dim children As List(Of SelectionSet) = outer.ChildShapes
                    Dim nested As List(Of SelectionSet) = NavigateCondition(children, level)
                    outer.NavigateCondition(children)
                    outer.NavigateCondition(nested)
                End If
            Next i
            result = roots
            If startLevel = ConditionFactory.NavigateCondition(51412) Then
                ' The level-by-level collection gets the roots, the collected list and a
                ' ConditionFactory level, and its result replaces the plain root list as the
                ' return value.
                result = NavigateCondition(roots, collected, CLng(ConditionFactory.NavigateCondition(51416)))
            End If
        Else
            ' Fallback returns the list from PartitionStack.NavigateCondition and leaves polygons
            ' and level as they were.
            emptyList = PartitionStack.NavigateCondition()
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = emptyList
        End If
        Return result
    End Function

    'True when every vertex of the second polygon lies inside the first one
    Private Function SearchServer(ByVal first As SelectionSet, ByVal second As SelectionSet) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Boolean
        Dim lastFirst As Integer, lastSecond As Integer, i As Integer
        Dim firstPoints() As AspectContext, secondPoints() As AspectContext
        Dim inside As Boolean, allInside As Boolean
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            ' allInside starts from a ConditionFactory value and is changed only when a vertex of
            ' second is found outside first.
            allInside = CBool(ConditionFactory.NavigateCondition(51420))
            lastFirst = Assistant.NavigateCondition(first.Points) - ConditionFactory.NavigateCondition(51424)
            lastSecond = Assistant.NavigateCondition(second.Points) - ConditionFactory.NavigateCondition(51428)
            ' Coordinates of both outlines are copied into arrays sized from the Assistant counts
            ' so that the array overload of the point-in-polygon test can be used; only pathHeader
            ' and messageEnabled are copied.
            firstPoints = New AspectContext(lastFirst + ConditionFactory.NavigateCondition(51432) - 1) {}
            secondPoints = New AspectContext(lastSecond + ConditionFactory.NavigateCondition(51436) - 1) {}
            For i = ConditionFactory.NavigateCondition(51440) To lastFirst Step ConditionFactory.NavigateCondition(51444)
                firstPoints(i).pathHeader = first.NavigateCondition(i).pathHeader
                firstPoints(i).messageEnabled = first.NavigateCondition(i).messageEnabled
            Next i
            For i = ConditionFactory.NavigateCondition(51448) To lastSecond Step ConditionFactory.NavigateCondition(51452)
                secondPoints(i).pathHeader = second.NavigateCondition(i).pathHeader
                secondPoints(i).messageEnabled = second.NavigateCondition(i).messageEnabled
            Next i
            ' Each vertex of second is tested against first's array; the first vertex found
            ' outside changes allInside and ends the loop, so the remaining vertices are not
            ' tested.
            For i = ConditionFactory.NavigateCondition(51456) To lastSecond Step ConditionFactory.NavigateCondition(51464)
                inside = NavigateCondition(firstPoints, secondPoints(i).pathHeader, secondPoints(i).messageEnabled)
                If Not inside Then
                    allInside = CBool(ConditionFactory.NavigateCondition(51460))
                    Exit For
                End If
            Next i
            result = allInside
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = CBool(ConditionFactory.NavigateCondition(51468))
        End If
        Return result
    End Function
#End Region
#Region "Checks of values"
    ''' <summary>
    ''' Reports whether value can be converted to a Double. VectorConverter.NavigateCondition is
    ''' given value and an empty string, and a match returns a fixed answer. Otherwise the chain
    ''' Emulator, AssemblySet.HideTreeNode and NodeConverter runs; the number is discarded, so only
    ''' whether the chain throws decides between the two remaining answers.
    ''' </summary>
    Public Function NavigateCondition(ByVal value As Object) As Boolean
        Try
            If VectorConverter.NavigateCondition(value, "", CBool(ConditionFactory.NavigateCondition(51472))) Then
                Return CBool(ConditionFactory.NavigateCondition(51476))
            End If
            Dim number As Double = NodeConverter.NavigateCondition(AssemblySet.HideTreeNode(Emulator.NavigateCondition(value)))
            Return CBool(ConditionFactory.NavigateCondition(51480))
        Catch ex As Exception
            ' Any exception type is caught here, not only conversion failures, and each one yields
            ' the same answer.
            Return CBool(ConditionFactory.NavigateCondition(51484))
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for Integer: ProcessService.NavigateCondition then
    ''' DockingPaneOptions.NavigateCondition do the conversion, and an exception from either selects
    ''' the Catch answer.
    ''' </summary>
    Public Function SearchServer(ByVal value As Object) As Boolean
        Try
            If VectorConverter.NavigateCondition(value, "", CBool(ConditionFactory.NavigateCondition(51488))) Then
                Return CBool(ConditionFactory.NavigateCondition(51492))
            End If
            Dim number As Integer = DockingPaneOptions.NavigateCondition(ProcessService.NavigateCondition(value))
            Return CBool(ConditionFactory.NavigateCondition(51496))
        Catch ex As Exception
            Return CBool(ConditionFactory.NavigateCondition(51500))
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for Boolean, with the conversion done by EditorLoader.NavigateCondition after
    ''' ProcessService.NavigateCondition.
    ''' </summary>
    Public Function HideTreeNode(ByVal value As Object) As Boolean
        Try
            If VectorConverter.NavigateCondition(value, "", CBool(ConditionFactory.NavigateCondition(51504))) Then
                Return CBool(ConditionFactory.NavigateCondition(51508))
            End If
            Dim flag As Boolean = EditorLoader.NavigateCondition(ProcessService.NavigateCondition(value))
            Return CBool(ConditionFactory.NavigateCondition(51512))
        Catch ex As Exception
            Return CBool(ConditionFactory.NavigateCondition(51516))
        End Try
    End Function
#End Region
#Region "Quick sort"
    ''' <summary>
    ''' Two-index partition quicksort of values(low..high) that moves points in step with values, so
    ''' points(k) stays paired with values(k) after sorting; both arrays must cover the same index
    ''' range.
    ''' </summary>
    Public Sub NavigateCondition(ByRef values() As Double, ByRef points() As AspectContext, ByVal low As Long, ByVal high As Long)
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Dim tempPoint As AspectContext
            Dim highIndex As Long
            Dim lowIndex As Long = low
            highIndex = high
            ' The pivot is read once, at the index (low + high) \ a ConditionFactory divisor, and
            ' held as an Object, so later swaps do not change the value partitions are compared
            ' against.
            Dim pivot As Object = values(CInt((low + high) \ ConditionFactory.NavigateCondition(51520)))
            Do While lowIndex <= highIndex
                ' The left scan moves while DockingPaneService's comparison of the element with
                ' the pivot holds and lowIndex < high; TreeNodeDesigner combines the two
                ' conditions and OutlineFactory turns them into the loop test. The bound check
                ' stops the scan at high even if no element ends it.
                Do While OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(DockingPaneService.NavigateCondition(values(CInt(lowIndex)), pivot, CBool(ConditionFactory.NavigateCondition(51528))), lowIndex < high))
                    lowIndex = lowIndex + ConditionFactory.NavigateCondition(51524)
                Loop
                ' The right scan mirrors the left one with the comparison arguments swapped and
                ' stops at low.
                Do While OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(DockingPaneService.NavigateCondition(pivot, values(CInt(highIndex)), CBool(ConditionFactory.NavigateCondition(51536))), highIndex > low))
                    highIndex = highIndex - ConditionFactory.NavigateCondition(51532)
                Loop
                ' Swap step: values and points are exchanged at the same two indices, then both
                ' indices are stepped by ConditionFactory amounts so the outer loop keeps moving
                ' even when the swapped pair equals the pivot.
                If lowIndex <= highIndex Then
                    Dim tempValue As Object = values(CInt(lowIndex))
                    tempPoint = points(CInt(lowIndex))
                    values(CInt(lowIndex)) = values(CInt(highIndex))
                    points(CInt(lowIndex)) = points(CInt(highIndex))
                    ' tempValue was held as an Object and goes through
                    ' ContextCollection.NavigateCondition before being stored back into the Double
                    ' array.
                    values(CInt(highIndex)) = ContextCollection.NavigateCondition(tempValue)
                    points(CInt(highIndex)) = tempPoint
                    lowIndex = lowIndex + ConditionFactory.NavigateCondition(51540)
                    highIndex = highIndex - ConditionFactory.NavigateCondition(51544)
                End If
            Loop
            ' Each side is sorted recursively only when its range still holds more than one index,
            ' which ends the recursion on single elements.
            If low < highIndex Then
                NavigateCondition(values, points, low, highIndex)
            End If
            If lowIndex < high Then
                NavigateCondition(values, points, lowIndex, high)
            End If
        Else
            ' Fallback sets the ByRef points array to Nothing, so the caller's variable loses its
            ' array while values is left as it was.
            Dim licenseAnswer As System.Windows.Forms.DialogResult
            Dim noPoints() As AspectContext = Nothing
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            points = noPoints
        End If
    End Sub

    ''' <summary>
    ''' Same partition scheme over an Object array, with the pivot and every element read and write
    ''' routed through ProcessService.NavigateCondition.
    ''' </summary>
    Public Sub NavigateCondition(ByRef values() As Object, ByVal low As Long, ByVal high As Long)
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Dim highIndex As Long
            Dim lowIndex As Long = low
            highIndex = high
            Dim pivot As Object = ProcessService.NavigateCondition(values(CInt((low + high) \ ConditionFactory.NavigateCondition(51548))))
            Do While lowIndex <= highIndex
                Do While OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(DockingPaneService.NavigateCondition(values(CInt(lowIndex)), pivot, CBool(ConditionFactory.NavigateCondition(51556))), lowIndex < high))
                    lowIndex = lowIndex + ConditionFactory.NavigateCondition(51552)
                Loop
                Do While OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(DockingPaneService.NavigateCondition(pivot, values(CInt(highIndex)), CBool(ConditionFactory.NavigateCondition(51564))), highIndex > low))
                    highIndex = highIndex - ConditionFactory.NavigateCondition(51560)
                Loop
                If lowIndex <= highIndex Then
                    Dim tempValue As Object = ProcessService.NavigateCondition(values(CInt(lowIndex)))
                    values(CInt(lowIndex)) = ProcessService.NavigateCondition(values(CInt(highIndex)))
                    values(CInt(highIndex)) = ProcessService.NavigateCondition(tempValue)
                    lowIndex = lowIndex + ConditionFactory.NavigateCondition(51568)
                    highIndex = highIndex - ConditionFactory.NavigateCondition(51572)
                End If
            Loop
            If low < highIndex Then
                NavigateCondition(values, low, highIndex)
            End If
            If lowIndex < high Then
                NavigateCondition(values, lowIndex, high)
            End If
        Else
            ' In the fallback the caller's values variable becomes Nothing.
            Dim licenseAnswer As System.Windows.Forms.DialogResult
            Dim noValues() As Object = Nothing
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            values = noValues
        End If
    End Sub

    ''' <summary>
    ''' Sorts DiskService items by their pathHeader field with the same scheme; whole items are
    ''' swapped, so the other fields travel with their key.
    ''' </summary>
    Public Sub NavigateCondition(ByRef items() As DiskService, ByVal low As Long, ByVal high As Long)
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Dim highIndex As Long
            Dim lowIndex As Long = low
            highIndex = high
            Dim pivot As Object = ProcessService.NavigateCondition(items(CInt((low + high) \ ConditionFactory.NavigateCondition(51576))).pathHeader)
            Do While lowIndex <= highIndex
                Do While OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(DockingPaneService.NavigateCondition(items(CInt(lowIndex)).pathHeader, pivot, CBool(ConditionFactory.NavigateCondition(51584))), lowIndex < high))
                    lowIndex = lowIndex + ConditionFactory.NavigateCondition(51580)
                Loop
                Do While OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(DockingPaneService.NavigateCondition(pivot, items(CInt(highIndex)).pathHeader, CBool(ConditionFactory.NavigateCondition(51592))), highIndex > low))
                    highIndex = highIndex - ConditionFactory.NavigateCondition(51588)
                Loop
                If lowIndex <= highIndex Then
                    Dim tempItem As DiskService = items(CInt(lowIndex))
                    items(CInt(lowIndex)) = items(CInt(highIndex))
                    items(CInt(highIndex)) = tempItem
                    lowIndex = lowIndex + ConditionFactory.NavigateCondition(51596)
                    highIndex = highIndex - ConditionFactory.NavigateCondition(51600)
                End If
            Loop
            If low < highIndex Then
                NavigateCondition(items, low, highIndex)
            End If
            If lowIndex < high Then
                NavigateCondition(items, lowIndex, high)
            End If
        Else
            ' In the fallback the caller's items variable becomes Nothing.
            Dim licenseAnswer As System.Windows.Forms.DialogResult
            Dim noItems() As DiskService = Nothing
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            items = noItems
        End If
    End Sub
#End Region
#Region "Order of vertices"
    'the list starts at the given vertex, the vertices before it go to the end
    Public Function NavigateCondition(ByRef points As List(Of AspectContext), ByVal startIndex As Integer) As List(Of AspectContext)
        ' shifted is created before the gate check, so the fallback returns it as created, with no
        ' point added. points is ByRef but is only read here.
        Dim shifted As List(Of AspectContext) = ClientList.NavigateCondition()
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As List(Of AspectContext)
        Dim i As Integer, lastIndex As Integer
        Dim head As List(Of AspectContext)
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            head = ClientList.NavigateCondition()
            lastIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(51604)
            ' Vertices with index below startIndex are collected in head, and the rest, starting
            ' at startIndex, go to shifted in their original order.
            For i = ConditionFactory.NavigateCondition(51608) To startIndex - ConditionFactory.NavigateCondition(51612) Step ConditionFactory.NavigateCondition(51616)
                FunctionStream.NavigateCondition(head, QueueCollection.NavigateCondition(points, i))
            Next i
            FunctionStream.NavigateCondition(shifted, QueueCollection.NavigateCondition(points, startIndex))
            For i = startIndex + ConditionFactory.NavigateCondition(51620) To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(51624) Step ConditionFactory.NavigateCondition(51628)
                FunctionStream.NavigateCondition(shifted, QueueCollection.NavigateCondition(points, i))
            Next i
            ' head is passed with shifted to PcitureLayout.NavigateCondition only when startIndex
            ' differs from this ConditionFactory value, so that one start index leaves head
            ' unused.
            If startIndex <> ConditionFactory.NavigateCondition(51632) Then
                PcitureLayout.NavigateCondition(shifted, head)
            End If
            result = shifted
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = shifted
        End If
        Return result
    End Function

    'array of the vertices in reverse order
    Public Function NavigateCondition(ByRef points() As AspectContext) As AspectContext()
        Dim result() As AspectContext
        ' reversed stays Nothing unless the gate passes, so the fallback returns Nothing rather
        ' than an array; points is ByRef but is not changed.
        Dim reversed() As AspectContext = Nothing
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim i As Integer
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            ' The new array is sized from SolutionEditor.NavigateCondition(points, …), and each
            ' element at i is written to the mirrored index, that same SolutionEditor value minus
            ' i, with i running from the RegistryCollection bound to the SolutionEditor bound.
            reversed = New AspectContext(SolutionEditor.NavigateCondition(points, ConditionFactory.NavigateCondition(51636)) + ConditionFactory.NavigateCondition(51640) - 1) {}
            For i = RegistryCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(51644)) To SolutionEditor.NavigateCondition(points, ConditionFactory.NavigateCondition(51648)) Step ConditionFactory.NavigateCondition(51656)
                reversed(SolutionEditor.NavigateCondition(points, ConditionFactory.NavigateCondition(51652)) - i) = points(i)
            Next i
            result = reversed
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = reversed
        End If
        Return result
    End Function

    'compares two lists of vertices
    Friend Function HideTreeNode(ByVal first As List(Of AspectContext), ByVal second As List(Of AspectContext)) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Boolean
        Dim i As Integer
        Dim point As AspectContext
        Dim same As Boolean
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            same = CBool(ConditionFactory.NavigateCondition(51660))
            ' The counts must match; otherwise the result is the mismatch value without any point
            ' being looked at.
            If Assistant.NavigateCondition(first) = Assistant.NavigateCondition(second) Then
                For i = ConditionFactory.NavigateCondition(51664) To Assistant.NavigateCondition(first) - ConditionFactory.NavigateCondition(51668) Step ConditionFactory.NavigateCondition(51680)
                    point = QueueCollection.NavigateCondition(first, i)
                    ' Each vertex of first is looked up in second through aay, which receives no
                    ' position from i, so vertex order does not matter. Nothing marks an entry of
                    ' second as used, so a vertex repeated in first is checked against the whole
                    ' of second each time; the first failed lookup ends the loop.
                    If aay(second, point) = ConditionFactory.NavigateCondition(51672) Then
                        same = CBool(ConditionFactory.NavigateCondition(51676))
                        Exit For
                    End If
                Next i
            Else
                same = CBool(ConditionFactory.NavigateCondition(51684))
            End If
            result = same
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = CBool(ConditionFactory.NavigateCondition(51688))
        End If
        Return result
    End Function

    'collects the polygons level by level of nesting
    Private Function NavigateCondition(ByVal polygons As List(Of SelectionSet), ByRef collected As List(Of SelectionSet), ByVal level As Long) As List(Of SelectionSet)
        ' gathered is created before the gate, so the fallback returns it after passing polygons
        ' and collected to SelectionLoader.NavigateCondition.
        Dim gathered As List(Of SelectionSet) = PartitionStack.NavigateCondition()
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As List(Of SelectionSet)
        Dim currentLevel As Long
        Dim i As Long
        Dim collectedCount As Long
        Dim parity As Integer
        Dim evenSet As SelectionSet
        Dim lastIndex As Long
        Dim oddSet As SelectionSet
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            evenSet = New SelectionSet()
            oddSet = New SelectionSet()
            currentLevel = level
            ' parity is level Mod a ConditionFactory value and picks one of two paths. On the
            ' matching path results are appended to the shared ByRef collected list, which is
            ' returned. On the other path they go to the local gathered list, which is returned
            ' instead.
            parity = CInt(level Mod ConditionFactory.NavigateCondition(51692))
            If parity = ConditionFactory.NavigateCondition(51696) Then
                lastIndex = MemoryOptions.NavigateCondition(polygons) - ConditionFactory.NavigateCondition(51700)
                collectedCount = MemoryOptions.NavigateCondition(collected)
                For i = ConditionFactory.NavigateCondition(51704) To MemoryOptions.NavigateCondition(polygons) - ConditionFactory.NavigateCondition(51708) Step ConditionFactory.NavigateCondition(51720)

                    ' evenSet is a single object reused for every polygon: it receives the
                    ' polygon's Points and pathHeader, the list gets the value returned by
                    ' evenSet.SearchServer() rather than evenSet itself, and evenSet.aan() is
                    ' called afterwards so the next polygon starts from what aan leaves.
                    evenSet.NavigateCondition(ClientHelper.NavigateCondition(polygons, CInt(i)).Points)
                    evenSet.pathHeader = ProcessService.NavigateCondition(ClientHelper.NavigateCondition(polygons, CInt(i)).pathHeader)

                    ' A polygon with children gets its Points loaded once more, and the recursive
                    ' call receives evenSet.ChildShapes, the same collected list and currentLevel
                    ' raised by a ConditionFactory step; its result is handed to evenSet through
                    ' the overload that takes a list.
                    If MemoryOptions.NavigateCondition(ClientHelper.NavigateCondition(polygons, CInt(i)).ChildShapes) > ConditionFactory.NavigateCondition(51712) Then
                        evenSet.NavigateCondition(ClientHelper.NavigateCondition(polygons, CInt(i)).Points)
                        evenSet.NavigateCondition(NavigateCondition(evenSet.ChildShapes, collected, currentLevel + ConditionFactory.NavigateCondition(51716)))
                    End If
                    DeviceContext.NavigateCondition(collected, evenSet.SearchServer())

                    evenSet.aan()

                Next i
                result = collected
            Else
                For i = ConditionFactory.NavigateCondition(51724) To MemoryOptions.NavigateCondition(polygons) - ConditionFactory.NavigateCondition(51728) Step ConditionFactory.NavigateCondition(51740)

                    ' oddSet follows the same per-polygon steps, but what is added to gathered is
                    ' the result of oddSet.aam().
                    oddSet.NavigateCondition(ClientHelper.NavigateCondition(polygons, CInt(i)).Points)
                    oddSet.pathHeader = ProcessService.NavigateCondition(ClientHelper.NavigateCondition(polygons, CInt(i)).pathHeader)

                    If MemoryOptions.NavigateCondition(ClientHelper.NavigateCondition(polygons, CInt(i)).ChildShapes) > ConditionFactory.NavigateCondition(51732) Then
                        oddSet.NavigateCondition(ClientHelper.NavigateCondition(polygons, CInt(i)).Points)
                        ' On this path the recursive result is kept in a local only; whatever the
                        ' recursion adds to collected is what remains of the nested levels.
                        Dim nested As List(Of SelectionSet) = NavigateCondition(oddSet.ChildShapes, collected, currentLevel + ConditionFactory.NavigateCondition(51736))
                    End If
                    DeviceContext.NavigateCondition(gathered, oddSet.aam())
                    oddSet.aan()

                Next i
                result = gathered
            End If
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            SelectionLoader.NavigateCondition(polygons)
            SelectionLoader.NavigateCondition(collected)
            result = gathered
        End If
        Return result
    End Function
#End Region
#Region "Point inside the polygon"
    'sum of the angles under which the edges of the polygon are seen from the point
    Public Function NavigateCondition(ByVal points() As AspectContext, ByVal x As Double, ByVal y As Double) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Boolean
        Dim i As Integer, lastIndex As Integer
        Dim angleSum As Double
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            ' The sum starts with the edge joining the vertex at lastIndex to the vertex at a
            ' ConditionFactory index, then adds the edges walked by the loop; each term is the
            ' angle seen from (x, y) between the two ends of an edge, from the six-argument
            ' overload.
            lastIndex = SolutionEditor.NavigateCondition(points, ConditionFactory.NavigateCondition(51744))
            angleSum = NavigateCondition(points(lastIndex).pathHeader, points(lastIndex).messageEnabled, x, y, points(ConditionFactory.NavigateCondition(51748)).pathHeader, points(ConditionFactory.NavigateCondition(51752)).messageEnabled)
            For i = ConditionFactory.NavigateCondition(51756) To lastIndex - ConditionFactory.NavigateCondition(51760) Step ConditionFactory.NavigateCondition(51772)
                angleSum += NavigateCondition(points(i).pathHeader, points(i).messageEnabled, x, y, points(i + ConditionFactory.NavigateCondition(51764)).pathHeader, points(i + ConditionFactory.NavigateCondition(51768)).messageEnabled)
            Next i
            ' With signed angles the total around a closed outline is close to a whole turn when
            ' the point is enclosed and close to zero when it is not, so only the magnitude from
            ' FileSettings.NavigateCondition is compared with the zw threshold, which makes the
            ' answer independent of vertex direction.
            result = FileSettings.NavigateCondition(angleSum) > ConditionFactory.zw(51776)
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = CBool(ConditionFactory.NavigateCondition(51784))
        End If
        Return result
    End Function

    ''' <summary>
    ''' Same angle-sum test for a List of vertices and an AspectContext point; PublishConnection
    ''' uses this overload for each vertex it checks.
    ''' </summary>
    Public Function NavigateCondition(ByVal points As List(Of AspectContext), ByVal point As AspectContext) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Boolean
        Dim i As Integer, lastIndex As Integer
        Dim angleSum As Double
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            lastIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(51788)
            ' As in the array version, the first term joins the vertex at lastIndex to the vertex
            ' at a ConditionFactory index before the loop adds the rest.
            angleSum = NavigateCondition(QueueCollection.NavigateCondition(points, lastIndex).pathHeader, QueueCollection.NavigateCondition(points, lastIndex).messageEnabled, point.pathHeader, point.messageEnabled, QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(51792)).pathHeader, QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(51796)).messageEnabled)
            For i = ConditionFactory.NavigateCondition(51800) To lastIndex - ConditionFactory.NavigateCondition(51804) Step ConditionFactory.NavigateCondition(51816)
                angleSum += NavigateCondition(QueueCollection.NavigateCondition(points, i).pathHeader, QueueCollection.NavigateCondition(points, i).messageEnabled, point.pathHeader, point.messageEnabled, QueueCollection.NavigateCondition(points, i + ConditionFactory.NavigateCondition(51808)).pathHeader, QueueCollection.NavigateCondition(points, i + ConditionFactory.NavigateCondition(51812)).messageEnabled)
            Next i
            result = FileSettings.NavigateCondition(angleSum) > ConditionFactory.zw(51820)
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = CBool(ConditionFactory.NavigateCondition(51828))
        End If
        Return result
    End Function
#End Region


#Region "functions related to intersection multisurface"
    '<summary>
    'Determine whether the two SelectionSets intersect: equal outlines, or a vertex of one inside the other
    '</summary>
    '<param name="SelectionSet1">first SelectionSet</param>
    '<param name="SelectionSet2">second SelectionSet</param>
    Friend Function PublishConnection(ByVal SelectionSet1 As SelectionSet, ByVal SelectionSet2 As SelectionSet) As Boolean
        Dim firstPoints As List(Of AspectContext).Enumerator
        Dim secondPoints As List(Of AspectContext).Enumerator
        ' Outlines with the same vertices, as judged by HideTreeNode, answer at once without any
        ' containment test.
        If HideTreeNode(SelectionSet1.Points, SelectionSet2.Points) Then
            Return CBool(ConditionFactory.NavigateCondition(51832))
        End If
        Try
            ' Each vertex of the first set is tested inside the second; the first hit returns, and
            ' the Finally block still disposes the enumerator on that early return.
            firstPoints = ActivityInfo.NavigateCondition(SelectionSet1.Points)
            Do While EditorInfo.NavigateCondition(firstPoints)
                Dim point As AspectContext = BitmapSite.NavigateCondition(firstPoints)
                If NavigateCondition(SelectionSet2.Points, point) Then
                    Return CBool(ConditionFactory.NavigateCondition(51836))
                End If
            Loop
        Finally
            firstPoints.Dispose()
        End Try
        Try
            ' The reverse direction: each vertex of the second set is tested inside the first,
            ' with its own enumerator disposed the same way.
            secondPoints = ActivityInfo.NavigateCondition(SelectionSet2.Points)
            Do While EditorInfo.NavigateCondition(secondPoints)
                Dim point As AspectContext = BitmapSite.NavigateCondition(secondPoints)
                If NavigateCondition(SelectionSet1.Points, point) Then
                    Return CBool(ConditionFactory.NavigateCondition(51840))
                End If
            Loop
        Finally
            secondPoints.Dispose()
        End Try
        Return CBool(ConditionFactory.NavigateCondition(51844))
    End Function

    '''<summary>
    '''Angle at the second point between the directions to the first and the third point
    '''</summary>
    Friend Function NavigateCondition(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal x3 As Double, ByVal y3 As Double) As Double
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Double
        If AssemblySet.eo Then
            Dim cross As Double
            ' dot and cross are taken on the vectors from (x2, y2) to the other two points and
            ' passed to PageStack.NavigateCondition in the order (cross, dot). Example: (1,0),
            ' (0,0), (0,1) give dot 0 and cross 1; swapping the first and third points leaves dot
            ' unchanged and flips only the sign of cross.
            Dim dot As Double = SearchServer(x1, y1, x2, y2, x3, y3)
            cross = HideTreeNode(x1, y1, x2, y2, x3, y3)
            result = PageStack.NavigateCondition(cross, dot)
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.zw(51848)
        End If
        Return result
    End Function
    Private Function SearchServer(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal x3 As Double, ByVal y3 As Double) As Double
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Double
        If AssemblySet.eo Then
            Dim dx1 As Double = x1 - x2
            Dim dy1 As Double = y1 - y2
            Dim dx2 As Double = x3 - x2
            Dim dy2 As Double = y3 - y2
            ' Dot product of the two direction vectors. Example: (2,0), (0,0), (3,4) give vectors
            ' (2,0) and (3,4), so 2·3 + 0·4 = 6; a zero result means the directions are
            ' perpendicular.
            result = dx1 * dx2 + dy1 * dy2
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.zw(51856)
        End If
        Return result
    End Function
    Private Function HideTreeNode(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal x3 As Double, ByVal y3 As Double) As Double
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Double
        If AssemblySet.eo Then
            Dim dx1 As Double = x1 - x2
            Dim dy1 As Double = y1 - y2
            Dim dx2 As Double = x3 - x2
            Dim dy2 As Double = y3 - y2
            ' Cross product of the same vectors. With (2,0) and (3,4) it is 2·4 − 0·3 = 8; it is
            ' positive when the turn from the first direction to the second is counter-clockwise
            ' in a Y-up frame, and zero when the vectors are collinear.
            result = dx1 * dy2 - dy1 * dx2
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.zw(51864)
        End If
        Return result
    End Function
    Friend Function NavigateCondition(ByVal first As AspectContext, ByVal second As AspectContext) As AspectContext
        ' Coordinate vector
        Dim vector As New AspectContext()
        ' Each coordinate is second minus first, and lockSet is not set. Example: from (1,2) to
        ' (4,6) gives (3,4).
        vector.pathHeader = second.pathHeader - first.pathHeader
        vector.messageEnabled = second.messageEnabled - first.messageEnabled
        Return vector
    End Function
    Private Function PublishConnection(ByVal value As Double, ByVal divisor As Double) As Double
        Dim result As Double = ConditionFactory.zw(51872)
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            ' The Case is chosen by comparing divisor with zw values: one case applies
            ' StreamSettings.NavigateCondition to value / divisor, another scales by
            ' RegistrySettings.NavigateCondition(value), and the equality case uses
            ' RegistrySettings of value with two zw factors. A NaN divisor matches no Case, so
            ' result keeps its initial zw value.
            Select Case divisor
                Case Is > ConditionFactory.zw(51880)
                    result = StreamSettings.NavigateCondition(value / divisor)
                Case Is < ConditionFactory.zw(51888)
                    result = RegistrySettings.NavigateCondition(value) * (ConditionFactory.zw(51896) - StreamSettings.NavigateCondition(FileSettings.NavigateCondition(value / divisor)))
                Case ConditionFactory.zw(51904)
                    result = RegistrySettings.NavigateCondition(value) * ConditionFactory.zw(51912) / ConditionFactory.zw(51920)

            End Select
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.zw(51928)
        End If
        Return result
    End Function
#End Region
#Region "Search function mindist"

    '''<summary>
    '''Search of the link whose ends are the two given points, in either order
    '''</summary>
    '''<param name="pn1">links</param>
    '''<param name="p1x">X coordinate of the first point</param>
    '''<param name="p1y">Y coordinate of the first point</param>
    '''<param name="p2x">X coordinate of the second point</param>
    '''<param name="p2y">Y coordinate of the second point</param>
    '''<returns>Index of the link found</returns>
    Public Function NavigateCondition(ByVal pn1() As ReferenceDictionary, ByVal p1x As Double, ByVal p1y As Double, ByVal p2x As Double, ByVal p2y As Double) As Long
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim PK As ReferenceDictionary
        Dim result As Long, found As Long, j As Long
        Dim eps As Double
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            ' found starts at a ConditionFactory sentinel and is returned unchanged when no link
            ' matches, when pn1.Length equals the ConditionFactory value, or when anything inside
            ' the Try throws; for example, a pn1 of Nothing fails at pn1.Length and the empty
            ' Catch absorbs it.
            found = ConditionFactory.NavigateCondition(52200)
            ' eps is a tolerance applied to each coordinate separately, not a distance between
            ' points.
            eps = ConditionFactory.zw(52204)
            Try
                If pn1.Length <> ConditionFactory.NavigateCondition(52212) Then

                    For j = ConditionFactory.NavigateCondition(52216) To pn1.Length - ConditionFactory.NavigateCondition(52220) Step ConditionFactory.NavigateCondition(52224)
                        PK = pn1(CInt(j))
                        ' And binds tighter than Or in VB, so the test reads (both ends match in
                        ' the given order) Or (both ends match swapped). Neither operator
                        ' short-circuits, so all eight differences are computed for every link,
                        ' and the first matching index ends the loop.
                        If FileSettings.NavigateCondition(PK.pathHeader.pathHeader - p1x) < eps And FileSettings.NavigateCondition(PK.pathHeader.messageEnabled - p1y) < eps And FileSettings.NavigateCondition(PK.uriLength.pathHeader - p2x) < eps And FileSettings.NavigateCondition(PK.uriLength.messageEnabled - p2y) < eps Or FileSettings.NavigateCondition(PK.pathHeader.pathHeader - p2x) < eps And FileSettings.NavigateCondition(PK.pathHeader.messageEnabled - p2y) < eps And FileSettings.NavigateCondition(PK.uriLength.pathHeader - p1x) < eps And FileSettings.NavigateCondition(PK.uriLength.messageEnabled - p1y) < eps Then
                            found = j
                            Exit For
                        End If
                    Next j
                End If
            Catch ex As Exception
            End Try
            result = found
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.NavigateCondition(52228)
        End If
        Return result
    End Function
#End Region
#Region "Edge of the polygon"

    '''<summary>
    '''Determine whether two points are the ends of one edge of the polygon
    '''</summary>
    '''<param name="ar">list of the polygon vertices</param>
    '''<param name="pp1">first point</param>
    '''<param name="pp2">second point</param>
    '''<returns>True if the points are the ends of an edge, in either order</returns>
    Private Function NavigateCondition(ByVal ar As List(Of AspectContext), ByVal pp1 As AspectContext, ByVal pp2 As AspectContext) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Boolean
        Dim eps As Double
        Dim i As Integer
        Dim i1 As Integer
        Dim p1 As AspectContext
        Dim p2 As AspectContext
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            ' eps is again a per-coordinate tolerance; i1 is the vertex count less a
            ' ConditionFactory offset and also marks the wrap-around step.
            eps = ConditionFactory.zw(52480)
            i1 = Assistant.NavigateCondition(ar) - ConditionFactory.NavigateCondition(52488)

            For i = ConditionFactory.NavigateCondition(52492) To i1 Step ConditionFactory.NavigateCondition(52512)
                ' At the final index the second end of the edge comes from the vertex at a
                ' ConditionFactory index, so the edge that closes the outline is checked as well.
                If i = i1 Then
                    p2 = QueueCollection.NavigateCondition(ar, ConditionFactory.NavigateCondition(52496))
                Else
                    p2 = QueueCollection.NavigateCondition(ar, i + ConditionFactory.NavigateCondition(52500))
                End If
                p1 = QueueCollection.NavigateCondition(ar, i)
                ' The pair is matched against pp1 and pp2 in the given order and then swapped, so
                ' the direction in which the edge runs does not matter; either match returns at
                ' once.
                If FileSettings.NavigateCondition(p1.pathHeader - pp1.pathHeader) < eps And FileSettings.NavigateCondition(p1.messageEnabled - pp1.messageEnabled) < eps And FileSettings.NavigateCondition(p2.pathHeader - pp2.pathHeader) < eps And FileSettings.NavigateCondition(p2.messageEnabled - pp2.messageEnabled) < eps Then
                    Return CBool(ConditionFactory.NavigateCondition(52504))
                End If
                If FileSettings.NavigateCondition(p2.pathHeader - pp1.pathHeader) < eps And FileSettings.NavigateCondition(p2.messageEnabled - pp1.messageEnabled) < eps And FileSettings.NavigateCondition(p1.pathHeader - pp2.pathHeader) < eps And FileSettings.NavigateCondition(p1.messageEnabled - pp2.messageEnabled) < eps Then
                    Return CBool(ConditionFactory.NavigateCondition(52508))
                End If
            Next i
            result = CBool(ConditionFactory.NavigateCondition(52516))
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = CBool(ConditionFactory.NavigateCondition(52520))
        End If
        Return result
    End Function
#End Region
#Region "Number from the digits of a line"

    '<summary>
    'Number made of the digits of the line
    '</summary>
    '<param name="text">line</param>
    Public Function NavigateCondition(ByVal text As String) As Integer
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Integer, i As Integer, lastIndex As Integer
        Dim digits As String, character As String
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            digits = ""
            ' Each character, taken by SolutionProvider and passed through ViewList, is appended
            ' in order when PartitionSerializer's test on StoreSet's result passes; every other
            ' character is skipped, so digits spread through the text are joined, for example
            ' a1b2c3 gives the run 123.
            lastIndex = PartitionService.NavigateCondition(text) - ConditionFactory.NavigateCondition(52920)
            For i = ConditionFactory.NavigateCondition(52924) To lastIndex Step ConditionFactory.NavigateCondition(52928)
                character = ViewList.NavigateCondition(SolutionProvider.NavigateCondition(text, i))
                If PartitionSerializer.NavigateCondition(StoreSet.NavigateCondition(character)) Then
                    digits = QueueLayout.NavigateCondition(digits, character)
                End If
            Next i
            ' DockingPaneContext.NavigateCondition converts the joined run to the Integer result.
            result = DockingPaneContext.NavigateCondition(digits)
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.NavigateCondition(52932)
        End If
        Return result
    End Function
#End Region
#Region "Distance from a point to a segment"

    '''<summary>
    '''Distance from a point to a segment
    '''</summary>
    '''<param name="pn">point</param>
    '''<param name="p1">fragment beginning</param>
    '''<param name="p2">fragment end</param>
    '''<returns>Distance from pn to the segment [p1, p2]</returns>
    Friend Function NavigateCondition(ByVal pn As AspectContext, ByVal p1 As AspectContext, ByVal p2 As AspectContext) As Double
        Dim bb As Double, c2 As Double, c1 As Double, Dist As Double
        'Coordinate vectors p1p2 and p1pn
        Dim pr As AspectContext
        Dim p12 As New AspectContext()
        Dim p1n As New AspectContext()
        pr = New AspectContext()
        p12.pathHeader = p2.pathHeader - p1.pathHeader
        p12.messageEnabled = p2.messageEnabled - p1.messageEnabled

        p1n.pathHeader = pn.pathHeader - p1.pathHeader
        p1n.messageEnabled = pn.messageEnabled - p1.messageEnabled

        ' c2 is the dot product of p1→pn with p1→p2, the projection of pn on the segment scaled by
        ' the segment length. At or below the zw threshold the nearest point is p1; if c1, the
        ' squared segment length, is not greater than c2 the projection falls at or beyond p2;
        ' otherwise the nearest point is p1 + (c2 / c1)·(p2 − p1).
        c2 = ShowPath(p1n, p12)
        If c2 <= ConditionFactory.zw(52936) Then
            Dist = DisconnectTextFile(pn, p1)
        Else
            c1 = ShowPath(p12, p12)
            If c1 <= c2 Then
                Dist = DisconnectTextFile(pn, p2)
            Else
                ' The division is reached only after c2 has passed the threshold and c1 exceeds
                ' c2. Example: p1 (0,0), p2 (4,0), pn (1,3) give c2 = 4, c1 = 16, ratio 0.25, foot
                ' (1,0), and squared length 9 handed on through DisconnectTextFile.
                bb = c2 / c1
                pr.pathHeader = p1.pathHeader + bb * p12.pathHeader
                pr.messageEnabled = p1.messageEnabled + bb * p12.messageEnabled
                Dist = DisconnectTextFile(pn, pr)
            End If
        End If
        Return Dist
    End Function
    ' Side of the line p1p2 on which pn lies
    Private Function SearchServer(ByVal p1 As AspectContext, ByVal p2 As AspectContext, ByVal pn As AspectContext) As Double
        ' Cross product of p1→p2 with p1→pn, whose sign tells the side. Example: p1 (0,0), p2
        ' (1,0), pn (0,1) give 1·1 − 0·0 = 1, positive for a point to the left in a Y-up frame,
        ' and zero on the line.
        Dim s As Double = (pn.messageEnabled - p1.messageEnabled) * (p2.pathHeader - p1.pathHeader) - (pn.pathHeader - p1.pathHeader) * (p2.messageEnabled - p1.messageEnabled)
        Return s
    End Function

    'Dot product of p1 and p2
    Private Function ShowPath(ByVal p1 As AspectContext, ByVal p2 As AspectContext) As Double
        ' The lockSet product is included, but the vectors built in this region never set lockSet,
        ' so that term contributes only the value they start with.
        Dim s As Double = p1.pathHeader * p2.pathHeader + p1.messageEnabled * p2.messageEnabled + p1.lockSet * p2.lockSet
        Return s
    End Function

    'Distance from the origin point p1
    Private Function HideTreeNode(ByVal p1 As AspectContext) As Double
        ' The dot product of p1 with itself is the squared length, which
        ' OptionsCollection.NavigateCondition turns into the returned distance.
        Dim s As Double = OptionsCollection.NavigateCondition(ShowPath(p1, p1))
        Return s
    End Function

    'Distance between p1 and p2
    Private Function DisconnectTextFile(ByVal p1 As AspectContext, ByVal p2 As AspectContext) As Double
        ' The difference vector is built with only pathHeader and messageEnabled set before
        ' HideTreeNode measures it.
        Dim length As Double = HideTreeNode(New AspectContext With {.pathHeader = (p1.pathHeader - p2.pathHeader), .messageEnabled = (p1.messageEnabled - p2.messageEnabled)})
        Dim s As Double = length
        Return s
    End Function
#End Region
#Region "Order of polygons in the given direction"
    ''' <summary>
    ''' Returns the polygons in an order chosen by direction. One code orders them by where a line
    ''' crosses them and returns straight away. Other codes give each polygon a key, bubble-sort
    ''' keys and polygons together, ascending or descending depending on direction, and then hand
    ''' the result to aaw. polygons is ByRef, and in the line branch its entries are passed with it
    ''' to TreeNodeSet.NavigateCondition, the same call the nesting code makes on roots.
    ''' </summary>
    Public Function NavigateCondition(ByRef polygons As List(Of SelectionSet), ByVal direction As Integer) As List(Of SelectionSet)
        Dim ordered As List(Of SelectionSet) = PartitionStack.NavigateCondition()
        Dim result As List(Of SelectionSet)
        Dim distances As List(Of Double)
        Dim i As Integer, j As Integer
        Dim key As Double
        Dim lastIndex As Integer, lastVertex As Integer
        Dim polygon As SelectionSet
        Dim center As AspectContext
        Dim swapped As Boolean
        Dim value As Double, maxX As Double, maxValue As Double, minX As Double, maxY As Double, minY As Double
        Dim line As List(Of AspectContext)
        Dim segmentStart As AspectContext, segmentEnd As AspectContext
        Dim crossed As List(Of SelectionSet)
        Dim vertices As List(Of AspectContext)
        Dim candidate As SelectionSet
        Dim k As Integer
        Dim edgeStart As AspectContext, edgeEnd As AspectContext, crossing As AspectContext
        Dim distance As Double
        Dim item As SelectionSet
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        Dim items As List(Of SelectionSet).Enumerator
        ' Like the nesting routine, this one gates on the result of
        ' ClientEventArgs.NavigateCondition rather than on AssemblySet.eo.
        If ClientEventArgs.NavigateCondition() Then

            polygon = New SelectionSet()

            ' distances holds one key per polygon in the same order as ordered, which is what lets
            ' the sorts below swap both lists at the same index.
            distances = RegistryDesigner.NavigateCondition()

            lastIndex = MemoryOptions.NavigateCondition(polygons) - ConditionFactory.NavigateCondition(53192)

            If direction = ConditionFactory.NavigateCondition(53196) Then
                'order along the line
                line = PageLayout.NavigateCondition(AssemblySet.er, "", CBool(ConditionFactory.NavigateCondition(53200)), ConditionFactory.NavigateCondition(53204))
                ' The line comes from PageLayout.NavigateCondition using AssemblySet.er; each step
                ' takes the segment between the points at i minus a ConditionFactory offset and at
                ' i, and tests that segment against every polygon still in polygons.
                For i = ConditionFactory.NavigateCondition(53208) To Assistant.NavigateCondition(line) - ConditionFactory.NavigateCondition(53212) Step ConditionFactory.NavigateCondition(53308)

                    segmentStart = QueueCollection.NavigateCondition(line, i - ConditionFactory.NavigateCondition(53216))
                    segmentEnd = QueueCollection.NavigateCondition(line, i)

                    crossed = PartitionStack.NavigateCondition()
                    For j = ConditionFactory.NavigateCondition(53220) To MemoryOptions.NavigateCondition(polygons) - ConditionFactory.NavigateCondition(53224) Step ConditionFactory.NavigateCondition(53304)

                        candidate = ClientHelper.NavigateCondition(polygons, j)
                        ' The vertex list gets the same first/last comparison and possible
                        ' FunctionStream call as in aax before its edges are walked.
                        vertices = PluginTable.NavigateCondition(candidate.Points)
                        'compare the first and the last points
                        If If(QueueCollection.NavigateCondition(vertices, ConditionFactory.NavigateCondition(53228)).pathHeader = QueueCollection.NavigateCondition(vertices, Assistant.NavigateCondition(vertices) - ConditionFactory.NavigateCondition(53232)).pathHeader, 1, 0) = ConditionFactory.NavigateCondition(53236) Or If(QueueCollection.NavigateCondition(vertices, ConditionFactory.NavigateCondition(53240)).messageEnabled = QueueCollection.NavigateCondition(vertices, Assistant.NavigateCondition(vertices) - ConditionFactory.NavigateCondition(53244)).messageEnabled, 1, 0) = ConditionFactory.NavigateCondition(53248) Then
                            FunctionStream.NavigateCondition(vertices, QueueCollection.NavigateCondition(vertices, ConditionFactory.NavigateCondition(53252)))
                        End If

                        For k = ConditionFactory.NavigateCondition(53256) To Assistant.NavigateCondition(vertices) - ConditionFactory.NavigateCondition(53260) Step ConditionFactory.NavigateCondition(53292)

                            edgeStart = QueueCollection.NavigateCondition(vertices, k - ConditionFactory.NavigateCondition(53264))
                            edgeEnd = QueueCollection.NavigateCondition(vertices, k)
                            ' StreamAttribute.NavigateCondition reports whether the segment and
                            ' the edge cross, and passes the crossing point back through its ByRef
                            ' argument.
                            If StreamAttribute.NavigateCondition(segmentStart, segmentEnd, edgeStart, edgeEnd, crossing) Then

                                ' The distance from the segment start to the crossing is built
                                ' from the coordinate differences through AspectProvider and
                                ' OptionsCollection; candidate.dVal keeps the smallest value
                                ' found, and the zw sentinel means that no crossing has been
                                ' recorded.
                                distance = OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(segmentStart.pathHeader - crossing.pathHeader, ConditionFactory.zw(53268)) + AspectProvider.NavigateCondition(segmentStart.messageEnabled - crossing.messageEnabled, ConditionFactory.zw(53276)))
                                ' keep the smallest distance to a crossing
                                If candidate.dVal = ConditionFactory.zw(53284) Or candidate.dVal > distance Then
                                    candidate.dVal = distance
                                End If
                            End If

                        Next k
                        ' Only polygons whose dVal differs from the sentinel join crossed; dVal is
                        ' stored on the polygon itself, so a value carried in from before this
                        ' call counts too.
                        If candidate.dVal <> ConditionFactory.zw(53296) Then
                            DeviceContext.NavigateCondition(crossed, candidate)
                        End If

                    Next j
                    ' Enumerable.OrderBy is a stable sort, so crossed polygons at equal distances
                    ' keep their list order.
                    crossed = crossed.OrderBy(Function(p) p.dVal).ToList()

                    Try
                        ' Each crossed polygon is passed with polygons to
                        ' TreeNodeSet.NavigateCondition before the whole group is appended to
                        ' ordered through EmulatorFactory.
                        items = AddinConverter.NavigateCondition(crossed)
                        Do While FileDesigner.NavigateCondition(items)
                            item = DialogDictionary.NavigateCondition(items)
                            Dim removed As Boolean = TreeNodeSet.NavigateCondition(polygons, item)
                        Loop
                    Finally
                        items.Dispose()
                    End Try
                    EmulatorFactory.NavigateCondition(ordered, crossed)
                Next i
                ' After the last segment, what remains in polygons is appended after the crossed
                ' groups, and this branch returns without the aaw reordering.
                EmulatorFactory.NavigateCondition(ordered, polygons)
                Return ordered
            End If

            ' For two direction codes maxValue becomes the largest X over every vertex of every
            ' polygon, seeded at the vertex picked by the ConditionFactory indices on the first
            ' polygon; only the mirrored-distance key below reads it.
            If direction = ConditionFactory.NavigateCondition(53312) Or direction = ConditionFactory.NavigateCondition(53316) Then
                For i = ConditionFactory.NavigateCondition(53320) To lastIndex Step ConditionFactory.NavigateCondition(53344)

                    polygon = ClientHelper.NavigateCondition(polygons, i)

                    For j = ConditionFactory.NavigateCondition(53324) To Assistant.NavigateCondition(polygon.Points) - ConditionFactory.NavigateCondition(53328) Step ConditionFactory.NavigateCondition(53340)
                        If j = ConditionFactory.NavigateCondition(53332) And i = ConditionFactory.NavigateCondition(53336) Then
                            maxValue = QueueCollection.NavigateCondition(polygon.Points, j).pathHeader
                        End If
                        If QueueCollection.NavigateCondition(polygon.Points, j).pathHeader > maxValue Then
                            maxValue = QueueCollection.NavigateCondition(polygon.Points, j).pathHeader
                        End If
                    Next j
                Next i
            End If

            ' Main pass: each polygon is appended to ordered and its key to distances in the same
            ' step. If direction matches none of the key branches, key is not reassigned, so a
            ' polygon gets the previous polygon's key (zero, the Double default, for the first
            ' one).
            For i = ConditionFactory.NavigateCondition(53348) To lastIndex Step ConditionFactory.NavigateCondition(53580)

                polygon = ClientHelper.NavigateCondition(polygons, i)
                DeviceContext.NavigateCondition(ordered, polygon)

                lastVertex = Assistant.NavigateCondition(polygon.Points) - ConditionFactory.NavigateCondition(53352)

                ' Key by the smallest Y over the polygon's vertices; when lastVertex equals the
                ' ConditionFactory value the Y values are first shifted by a zw offset. The next
                ' branch does the same with X.
                If direction = ConditionFactory.NavigateCondition(53356) Or direction = ConditionFactory.NavigateCondition(53360) Then
                    For j = ConditionFactory.NavigateCondition(53364) To lastVertex Step ConditionFactory.NavigateCondition(53384)

                        If lastVertex = ConditionFactory.NavigateCondition(53368) Then
                            value = polygon.NavigateCondition(j).messageEnabled - ConditionFactory.zw(53372)
                        Else
                            value = polygon.NavigateCondition(j).messageEnabled
                        End If

                        If j = ConditionFactory.NavigateCondition(53380) Then
                            key = value
                        ElseIf value < key Then
                            key = value
                        End If
                    Next j
                ElseIf direction = ConditionFactory.NavigateCondition(53388) Or direction = ConditionFactory.NavigateCondition(53392) Then
                    For j = ConditionFactory.NavigateCondition(53396) To lastVertex Step ConditionFactory.NavigateCondition(53416)

                        If lastVertex = ConditionFactory.NavigateCondition(53400) Then
                            value = polygon.NavigateCondition(j).pathHeader - ConditionFactory.zw(53404)
                        Else
                            value = polygon.NavigateCondition(j).pathHeader
                        End If

                        If j = ConditionFactory.NavigateCondition(53412) Then
                            key = value
                        ElseIf value < key Then
                            key = value
                        End If
                    Next j
                ElseIf direction = ConditionFactory.NavigateCondition(53420) Or direction = ConditionFactory.NavigateCondition(53424) Then
                    ' The bounding box is seeded with a vertex chosen by ConditionFactory index
                    ' and then widened by every vertex, so the loop's start does not affect the
                    ' extremes.
                    maxX = QueueCollection.NavigateCondition(polygon.Points, ConditionFactory.NavigateCondition(53428)).pathHeader
                    minX = QueueCollection.NavigateCondition(polygon.Points, ConditionFactory.NavigateCondition(53432)).pathHeader
                    maxY = QueueCollection.NavigateCondition(polygon.Points, ConditionFactory.NavigateCondition(53436)).messageEnabled
                    minY = QueueCollection.NavigateCondition(polygon.Points, ConditionFactory.NavigateCondition(53440)).messageEnabled
                    For j = ConditionFactory.NavigateCondition(53444) To lastVertex Step ConditionFactory.NavigateCondition(53448)
                        center = QueueCollection.NavigateCondition(polygon.Points, j)
                        If center.pathHeader > maxX Then
                            maxX = center.pathHeader
                        End If
                        If center.pathHeader < minX Then
                            minX = center.pathHeader
                        End If
                        If center.messageEnabled > maxY Then
                            maxY = center.messageEnabled
                        End If
                        If center.messageEnabled < minY Then
                            minY = center.messageEnabled
                        End If
                    Next j
                    ' The centre is (max − min) / zw + min on each axis, and the key is the
                    ' distance from that centre to a reference point given by zw values.
                    center = New AspectContext With {.pathHeader = (maxX - minX) / ConditionFactory.zw(53452) + minX, .messageEnabled = (maxY - minY) / ConditionFactory.zw(53460) + minY}
                    key = OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(center.pathHeader - ConditionFactory.zw(53468), ConditionFactory.zw(53476)) + AspectProvider.NavigateCondition(center.messageEnabled - ConditionFactory.zw(53484), ConditionFactory.zw(53492)))
                ElseIf direction = ConditionFactory.NavigateCondition(53500) Or direction = ConditionFactory.NavigateCondition(53504) Then
                    maxX = QueueCollection.NavigateCondition(polygon.Points, ConditionFactory.NavigateCondition(53508)).pathHeader
                    minX = QueueCollection.NavigateCondition(polygon.Points, ConditionFactory.NavigateCondition(53512)).pathHeader
                    maxY = QueueCollection.NavigateCondition(polygon.Points, ConditionFactory.NavigateCondition(53516)).messageEnabled
                    minY = QueueCollection.NavigateCondition(polygon.Points, ConditionFactory.NavigateCondition(53520)).messageEnabled

                    For j = ConditionFactory.NavigateCondition(53524) To lastVertex Step ConditionFactory.NavigateCondition(53528)
                        center = QueueCollection.NavigateCondition(polygon.Points, j)
                        If center.pathHeader > maxX Then
                            maxX = center.pathHeader
                        End If
                        If center.pathHeader < minX Then
                            minX = center.pathHeader
                        End If
                        If center.messageEnabled > maxY Then
                            maxY = center.messageEnabled
                        End If
                        If center.messageEnabled < minY Then
                            minY = center.messageEnabled
                        End If

                    Next j
                    center = New AspectContext With {.pathHeader = (maxX - minX) / ConditionFactory.zw(53532) + minX, .messageEnabled = (maxY - minY) / ConditionFactory.zw(53540) + minY}
                    ' Same box centre, but its X is replaced by maxValue − X plus a zw offset
                    ' before the distance to the zw reference is formed, which turns the ranking
                    ' along X around.
                    key = OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(maxValue - center.pathHeader + ConditionFactory.zw(53548), ConditionFactory.zw(53556)) + AspectProvider.NavigateCondition(center.messageEnabled - ConditionFactory.zw(53564), ConditionFactory.zw(53572)))

                End If
                MenuItemToken.NavigateCondition(distances, key)

            Next i
            ' Bubble sort over distances with ordered swapped at the same indices; the flag is
            ' reset at the start of each pass and set again by a swap, and the While loop repeats
            ' while it holds. Example ascending: keys 3, 1, 2 become 1, 3, 2 and then 1, 2, 3 in
            ' the first pass, and the second pass makes no swap. One group of codes sorts
            ' ascending, another descending, and any other code keeps insertion order.
            If direction = ConditionFactory.NavigateCondition(53584) Or direction = ConditionFactory.NavigateCondition(53588) Or direction = ConditionFactory.NavigateCondition(53592) Or direction = ConditionFactory.NavigateCondition(53596) Then
                'ascending bubble sort
                swapped = CBool(ConditionFactory.NavigateCondition(53600) And &HFF)
                While swapped
                    swapped = CBool(ConditionFactory.NavigateCondition(53604) And &HFF)
                    For i = ConditionFactory.NavigateCondition(53608) To lastIndex - ConditionFactory.NavigateCondition(53612) Step ConditionFactory.NavigateCondition(53640)

                        If DeviceFactory.NavigateCondition(distances, i) > DeviceFactory.NavigateCondition(distances, i + ConditionFactory.NavigateCondition(53616)) Then

                            value = DeviceFactory.NavigateCondition(distances, i)
                            ContextToken.NavigateCondition(distances, i, DeviceFactory.NavigateCondition(distances, i + ConditionFactory.NavigateCondition(53620)))
                            ContextToken.NavigateCondition(distances, i + ConditionFactory.NavigateCondition(53624), value)

                            polygon = ClientHelper.NavigateCondition(ordered, i)
                            ControlProvider.NavigateCondition(ordered, i, ClientHelper.NavigateCondition(ordered, i + ConditionFactory.NavigateCondition(53628)))
                            ControlProvider.NavigateCondition(ordered, i + ConditionFactory.NavigateCondition(53632), polygon)
                            swapped = CBool(ConditionFactory.NavigateCondition(53636) And &HFF)
                        End If

                    Next i

                End While
            ElseIf direction = ConditionFactory.NavigateCondition(53644) Or direction = ConditionFactory.NavigateCondition(53648) Or direction = ConditionFactory.NavigateCondition(53652) Or direction = ConditionFactory.NavigateCondition(53656) Then
                'descending bubble sort
                swapped = CBool(ConditionFactory.NavigateCondition(53660) And &HFF)

                While swapped
                    swapped = CBool(ConditionFactory.NavigateCondition(53664) And &HFF)
                    For i = ConditionFactory.NavigateCondition(53668) To lastIndex - ConditionFactory.NavigateCondition(53672) Step ConditionFactory.NavigateCondition(53700)

                        ' Descending variant: a pair is swapped when the earlier key is smaller
                        ' than the later one.
                        If DeviceFactory.NavigateCondition(distances, i) < DeviceFactory.NavigateCondition(distances, i + ConditionFactory.NavigateCondition(53676)) Then

                            value = DeviceFactory.NavigateCondition(distances, i)
                            ContextToken.NavigateCondition(distances, i, DeviceFactory.NavigateCondition(distances, i + ConditionFactory.NavigateCondition(53680)))
                            ContextToken.NavigateCondition(distances, i + ConditionFactory.NavigateCondition(53684), value)

                            polygon = ClientHelper.NavigateCondition(ordered, i)
                            ControlProvider.NavigateCondition(ordered, i, ClientHelper.NavigateCondition(ordered, i + ConditionFactory.NavigateCondition(53688)))
                            ControlProvider.NavigateCondition(ordered, i + ConditionFactory.NavigateCondition(53692), polygon)
                            swapped = CBool(ConditionFactory.NavigateCondition(53696) And &HFF)
                        End If

                    Next i

                End While
            End If
            ' The sorted list is then reordered by aaw, so the sort chiefly decides which polygon
            ' the nearest-neighbour chain starts from.
            result = aaw(ordered)
        Else
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            result = ordered
        End If
        Return result
    End Function
#End Region
#Region "reorder polygons so that each next one is the nearest to the previous"
    Private Function aaw(ByVal R As List(Of SelectionSet)) As List(Of SelectionSet)
        Dim centers As List(Of AspectContext)
        Dim distances As List(Of Double)
        Dim s As List(Of SelectionSet) = PartitionStack.NavigateCondition()
        centers = ClientList.NavigateCondition()
        distances = RegistryDesigner.NavigateCondition()
        Dim m As SelectionSet
        Dim zn As AspectContext
        Dim im As Integer
        Dim xmax As Double, xmin As Double, ymax As Double, ymin As Double
        Dim xminp As Double
        Dim i As Integer, j As Integer
        ' Centre of each polygon's bounding box, computed as in the ordering keys, kept in centers
        ' in the same order as R.
        For i = ConditionFactory.NavigateCondition(53704) To MemoryOptions.NavigateCondition(R) - ConditionFactory.NavigateCondition(53708) Step ConditionFactory.NavigateCondition(53756)
            m = ClientHelper.NavigateCondition(R, i)
            xmax = QueueCollection.NavigateCondition(m.Points, ConditionFactory.NavigateCondition(53712)).pathHeader
            xmin = QueueCollection.NavigateCondition(m.Points, ConditionFactory.NavigateCondition(53716)).pathHeader
            ymax = QueueCollection.NavigateCondition(m.Points, ConditionFactory.NavigateCondition(53720)).messageEnabled
            ymin = QueueCollection.NavigateCondition(m.Points, ConditionFactory.NavigateCondition(53724)).messageEnabled

            For j = ConditionFactory.NavigateCondition(53728) To Assistant.NavigateCondition(m.Points) - ConditionFactory.NavigateCondition(53732) Step ConditionFactory.NavigateCondition(53736)
                zn = QueueCollection.NavigateCondition(m.Points, j)
                If zn.pathHeader > xmax Then
                    xmax = zn.pathHeader
                End If
                If zn.pathHeader < xmin Then
                    xmin = zn.pathHeader
                End If
                If zn.messageEnabled > ymax Then
                    ymax = zn.messageEnabled
                End If
                If zn.messageEnabled < ymin Then
                    ymin = zn.messageEnabled
                End If
            Next j
            FunctionStream.NavigateCondition(centers, New AspectContext With {.pathHeader = (xmax - xmin) / ConditionFactory.zw(53740) + xmin, .messageEnabled = (ymax - ymin) / ConditionFactory.zw(53748) + ymin})
        Next i
        ' The polygon at a ConditionFactory index is placed first and its centre becomes the
        ' current point; then both are passed to PageSettings.NavigateCondition and
        ' GroupList.NavigateCondition, on which the While test over the centres count relies to
        ' end.
        DeviceContext.NavigateCondition(s, ClientHelper.NavigateCondition(R, ConditionFactory.NavigateCondition(53760)))
        zn = QueueCollection.NavigateCondition(centers, ConditionFactory.NavigateCondition(53764))
        PageSettings.NavigateCondition(centers, ConditionFactory.NavigateCondition(53768))
        GroupList.NavigateCondition(R, ConditionFactory.NavigateCondition(53772))
        ' Each round refills distances from the current centre to every remaining one, picks the
        ' first smallest (strict <, so ties go to the lower index), appends that polygon and makes
        ' its centre current. Example: current (0,0) with remaining centres (5,0) and (1,1) picks
        ' (1,1) first, then (5,0).
        While Assistant.NavigateCondition(centers) <> ConditionFactory.NavigateCondition(53824)
            ' distances is passed to DeploymentList.NavigateCondition before being refilled, so
            ' each round's search sees only this round's values.
            DeploymentList.NavigateCondition(distances)
            For j = ConditionFactory.NavigateCondition(53776) To Assistant.NavigateCondition(centers) - ConditionFactory.NavigateCondition(53780) Step ConditionFactory.NavigateCondition(53800)
                MenuItemToken.NavigateCondition(distances, OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(zn.pathHeader - QueueCollection.NavigateCondition(centers, j).pathHeader, ConditionFactory.zw(53784)) + AspectProvider.NavigateCondition(zn.messageEnabled - QueueCollection.NavigateCondition(centers, j).messageEnabled, ConditionFactory.zw(53792))))
            Next j
            xminp = DeviceFactory.NavigateCondition(distances, ConditionFactory.NavigateCondition(53804))
            im = ConditionFactory.NavigateCondition(53808)

            For i = ConditionFactory.NavigateCondition(53812) To StoreConverter.NavigateCondition(distances) - ConditionFactory.NavigateCondition(53816) Step ConditionFactory.NavigateCondition(53820)
                If DeviceFactory.NavigateCondition(distances, i) < xminp Then
                    im = i
                    xminp = DeviceFactory.NavigateCondition(distances, i)
                End If
            Next i
            zn = QueueCollection.NavigateCondition(centers, im)
            DeviceContext.NavigateCondition(s, ClientHelper.NavigateCondition(R, im))
            PageSettings.NavigateCondition(centers, im)
            GroupList.NavigateCondition(R, im)
        End While

        Return s
    End Function
#End Region
#Region "Point among the given coordinates"

    '''<summary>
    '''Verification that the point coincides with one of the given coordinate pairs
    '''</summary>
    '''<param name="xc">coordinates</param>
    '''<param name="xp">point coordinates</param>
    Public Function NavigateCondition(ByVal xc As List(Of Double), ByVal xp As AspectContext) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        Dim result As Boolean
        Dim eps As Double
        Dim i As Integer, nu As Integer
        Dim licenseAnswer As System.Windows.Forms.DialogResult
        If AssemblySet.eo Then
            eps = ConditionFactory.zw(53828)
            ' xc is a flat list read in pairs: xc(i) is compared with xp's X and the entry at i
            ' plus a ConditionFactory offset with its Y, each within eps on its own; the first
            ' matching pair returns at once.
            nu = StoreConverter.NavigateCondition(xc) - ConditionFactory.NavigateCondition(53836)
            For i = ConditionFactory.NavigateCondition(53840) To nu Step ConditionFactory.NavigateCondition(53852)
                If FileSettings.NavigateCondition(xp.pathHeader - DeviceFactory.NavigateCondition(xc, i)) < eps And FileSettings.NavigateCondition(xp.messageEnabled - DeviceFactory.NavigateCondition(xc, i + ConditionFactory.NavigateCondition(53844))) < eps Then
                    Return CBool(ConditionFactory.NavigateCondition(53848))
                End If
            Next i

            result = CBool(ConditionFactory.NavigateCondition(53856))
        Else
            ' The fallback also passes xc to DeploymentList.NavigateCondition, the same call aaw
            ' makes on distances before refilling it.
            licenseAnswer = LineFactory.NavigateCondition(New ConditionContext())
            DeploymentList.NavigateCondition(xc)
            result = CBool(ConditionFactory.NavigateCondition(53860))
        End If
        Return result
    End Function
#End Region
#Region "Number from a line"
    Public Function aaz(ByVal s As String) As Double
        Dim res As String = ""
        Dim j As Integer = ConditionFactory.NavigateCondition(54088)
        Dim i As Integer
        ' A character is accepted when PartitionSerializer's test passes or when it equals one of
        ' two strings from TreeNodeSerializer; any other character returns a zw value at once
        ' instead of a number.
        For i = ConditionFactory.NavigateCondition(54092) To PartitionService.NavigateCondition(s) - ConditionFactory.NavigateCondition(54096) Step ConditionFactory.NavigateCondition(54156)
            If PartitionSerializer.NavigateCondition(SolutionProvider.NavigateCondition(s, i)) Or _
               TemplateQueue.NavigateCondition(ViewList.NavigateCondition(SolutionProvider.NavigateCondition(s, i)), TreeNodeSerializer.NavigateCondition(8275), CBool(ConditionFactory.NavigateCondition(54100))) = ConditionFactory.NavigateCondition(54104) Or _
               TemplateQueue.NavigateCondition(ViewList.NavigateCondition(SolutionProvider.NavigateCondition(s, i)), TreeNodeSerializer.NavigateCondition(3101), CBool(ConditionFactory.NavigateCondition(54108))) = ConditionFactory.NavigateCondition(54112) Then
                ' Occurrences of the two TreeNodeSerializer strings are counted together in j;
                ' once j reaches the ConditionFactory limit, a zw value is returned rather than
                ' the text built so far.
                If TemplateQueue.NavigateCondition(ViewList.NavigateCondition(SolutionProvider.NavigateCondition(s, i)), TreeNodeSerializer.NavigateCondition(8275), CBool(ConditionFactory.NavigateCondition(54116))) = ConditionFactory.NavigateCondition(54120) Or _
                   TemplateQueue.NavigateCondition(ViewList.NavigateCondition(SolutionProvider.NavigateCondition(s, i)), TreeNodeSerializer.NavigateCondition(3101), CBool(ConditionFactory.NavigateCondition(54124))) = ConditionFactory.NavigateCondition(54128) Then
                    j = j + ConditionFactory.NavigateCondition(54132)
                End If
                If j < ConditionFactory.NavigateCondition(54136) Then
                    res = QueueLayout.NavigateCondition(res, ViewList.NavigateCondition(SolutionProvider.NavigateCondition(s, i)))
                Else
                    Return ConditionFactory.zw(54140)
                End If
            Else
                Return ConditionFactory.zw(54148)
            End If
        Next i
        ' Only a fully accepted string reaches NodeConverter through AssemblySet.HideTreeNode, the
        ' same conversion pair the Double check uses.
        Return NodeConverter.NavigateCondition(AssemblySet.HideTreeNode(res))
    End Function
#End Region
End Module
