' Geometry and text helpers over outlines, which are point lists whose lockInitialized and
' windowCollection act as x and y, as the point-in-polygon overload's parameters show. They cover
' signed and nested areas, point-in-outline tests by summing subtended angles, nesting outlines
' that contain one another and flattening them again level by level, ordering outlines by several
' modes, and quicksorts that keep parallel arrays aligned. Many methods share one gate: if
' ContextDictionary.fo is False they first call ClientFactory.ReduceProject, then work only if fo
' is True, and otherwise pass a new ViewCollection to ConfigDesigner.ReduceProject and return a
' fallback. Loop bounds, steps, thresholds and fallbacks come from DriveQueue lookups. Containment
' builds on the angle helpers, nesting builds on containment and point-set equality, and ordering
' ends with a nearest-centre chain.
Option Explicit On
Imports System
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Partial Friend Module FormInvoker

    Private Const Pi As Double = 3.14159265358979

    'index of the point nearest to the target among the leftmost and the topmost point
    Public Function ReduceProject(ByVal target As AssemblyScope, ByVal points As List(Of AssemblyScope)) As Integer
        ' When ContextDictionary.fo is False, ClientFactory.ReduceProject runs before fo is read
        ' again below, and its Boolean is kept only in a local; the second test on fo alone
        ' decides whether the real work runs.
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result, index, nearestIndex As Integer
        Dim leftIndex As Integer
        Dim topIndex As Integer
        Dim lastIndex As Integer
        Dim leftDistance, topDistance As Double
        Dim current As AssemblyScope
        Dim leftPoint As AssemblyScope
        Dim topPoint As AssemblyScope
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            lastIndex = MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(53540)
            ' Each point is visited once; the top candidate is replaced only on a strictly larger
            ' windowCollection and the left candidate only on a strictly smaller lockInitialized,
            ' so among equal coordinates the earliest index is kept.
            For index = DriveQueue.ReduceProject(53544) To lastIndex Step DriveQueue.ReduceProject(53560)
                current = ImageService.ReduceProject(points, index)
                ' The first index seeds both candidates from the same point, so later comparisons
                ' never read leftPoint or topPoint at their default values.
                If index = DriveQueue.ReduceProject(53548) Then
                    leftIndex = DriveQueue.ReduceProject(53552)
                    topIndex = DriveQueue.ReduceProject(53556)
                    leftPoint = current
                    topPoint = current
                Else
                    If current.windowCollection > topPoint.windowCollection Then
                        topPoint = current
                        topIndex = index
                    End If
                    If current.lockInitialized < leftPoint.lockInitialized Then
                        leftPoint = current
                        leftIndex = index
                    End If
                End If
            Next
            ' Squared Euclidean distances are enough to choose the nearer candidate, so no root is
            ' taken; for a target at (0, 0) and a leftPoint at (3, 4), leftDistance is 9 + 16 =
            ' 25.
            leftDistance = (target.lockInitialized - leftPoint.lockInitialized) * (target.lockInitialized - leftPoint.lockInitialized) + (target.windowCollection - leftPoint.windowCollection) * (target.windowCollection - leftPoint.windowCollection)
            topDistance = (target.lockInitialized - topPoint.lockInitialized) * (target.lockInitialized - topPoint.lockInitialized) + (target.windowCollection - topPoint.windowCollection) * (target.windowCollection - topPoint.windowCollection)
            ' The comparison is strict, so when both candidates are equally far away the leftmost
            ' point's index is returned.
            If topDistance < leftDistance Then
                nearestIndex = topIndex
            Else
                nearestIndex = leftIndex
            End If
            result = nearestIndex
        Else
            ' The DialogResult is stored but plays no part in the return value, which comes from a
            ' DriveQueue lookup rather than from a point index.
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = DriveQueue.ReduceProject(53564)
        End If
        Return result
    End Function

    'total area of the outlines and of the outlines nested in them
    Public Function ReduceProject(ByVal outlines As List(Of StubTable)) As Double
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Double
        Dim outerIndex, innerIndex As Long
        Dim outline, inner As StubTable
        Dim total As Double
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            total = DriveQueue.aaa(54160)
            For outerIndex = DriveQueue.ReduceProject(54168) To AssemblyCollection.ReduceProject(outlines) - DriveQueue.ReduceProject(54172) Step DriveQueue.ReduceProject(54192)
                outline = ConfigScope.ReduceProject(outlines, CInt(outerIndex))
                ' Each outline's signed area from abf passes through ClientDesigner.ReduceProject
                ' before it is added, and nested entries are then added as well rather than
                ' subtracted, so the total sums every level.
                total += ClientDesigner.ReduceProject(abf(outline.ReduceProject()))
                ' The inner loop walks the entries reached through
                ' outline.ReduceProject(innerIndex); any entry that has entries of its own beyond
                ' the DriveQueue threshold goes back into this same method, so nesting of any
                ' depth is summed by recursion.
                For innerIndex = DriveQueue.ReduceProject(54176) To AssemblyCollection.ReduceProject(outline.ReduceProject()) - DriveQueue.ReduceProject(54180) Step DriveQueue.ReduceProject(54188)
                    inner = outline.ReduceProject(innerIndex)
                    If AssemblyCollection.ReduceProject(inner.ReduceProject()) > DriveQueue.ReduceProject(54184) Then
                        total += ReduceProject(inner.ReduceProject())
                    End If
                Next
            Next
            result = total
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = DriveQueue.aaa(54196)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Splits text at the first matching character, then reads the run of digits after it and
    ''' rebuilds the string through AssemblySet.ReduceProject from the head, replacement, the
    ''' digits' value plus offset, and the rest of the tail. If no character matches, head and tail
    ''' stay empty and only replacement and the computed number feed the result.
    ''' </summary>
    Public Function ReduceProject(ByVal text As String, ByVal replacement As String, ByVal offset As Long) As String
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result, digits As String
        Dim position As Long
        Dim head, tail, character As String
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            head = ""
            tail = ""
            digits = ""
            ' The scan starts at the position XmlFileLoader.ReduceProject gives for the whole text
            ' and moves toward the DriveQueue bound one character at a time; the first character
            ' equal to either OutlineProvider string ends it, so only the first match met is used.
            For position = XmlFileLoader.ReduceProject(text) To DriveQueue.ReduceProject(54808) Step DriveQueue.ReduceProject(54804)
                character = PcitureStream.ReduceProject(text, CInt(position), DriveQueue.ReduceProject(54764))
                If DeviceLoader.ReduceProject(character, OutlineProvider.ReduceProject(8399), CBool(DriveQueue.ReduceProject(54768))) = DriveQueue.ReduceProject(54772) Or DeviceLoader.ReduceProject(character, OutlineProvider.ReduceProject(8405), CBool(DriveQueue.ReduceProject(54776))) = DriveQueue.ReduceProject(54780) Then
                    ' head takes everything before the matched position, and tail's length is the
                    ' text length minus the position plus a DriveQueue offset, so the matched
                    ' character itself lands in neither part.
                    head = XmlFileSite.ReduceProject(text, CInt(position - DriveQueue.ReduceProject(54784)))
                    tail = TextFileContext.ReduceProject(text, CInt(XmlFileLoader.ReduceProject(text) - position + DriveQueue.ReduceProject(54788)))
                    ' tail, replacement and an empty string go in with start, count and
                    ' CompareMethod values from DriveQueue, in the parameter order of the Visual
                    ' Basic Replace function, before any digits are read.
                    tail = TreeNodeFactory.ReduceProject(tail, replacement, "", DriveQueue.ReduceProject(54792), DriveQueue.ReduceProject(54796), CType(DriveQueue.ReduceProject(54800), CompareMethod))
                    Exit For
                End If
            Next
            ' text is reused as the output remainder; clearing it here means that a tail made only
            ' of digits leaves the remainder empty.
            text = ""
            ' Leading characters of tail that pass CommandDictionary.ReduceProject are appended to
            ' digits; the first one that fails puts the tail from that character onward into text
            ' and ends the loop.
            For position = DriveQueue.ReduceProject(54812) To XmlFileLoader.ReduceProject(tail) Step DriveQueue.ReduceProject(54824)
                character = PcitureStream.ReduceProject(tail, CInt(position), DriveQueue.ReduceProject(54816))
                If CommandDictionary.ReduceProject(character) Then
                    digits = TreeNodeList.ReduceProject(digits, character)
                Else
                    text = TextFileContext.ReduceProject(tail, CInt(XmlFileLoader.ReduceProject(tail) - position + DriveQueue.ReduceProject(54820)))
                    Exit For
                End If
            Next
            ' The digits' value plus offset goes through DatabaseOptions.ReduceProject before
            ' joining, so digits 12 with an offset of 3 place the value 15 between replacement and
            ' the remaining text.
            result = AssemblySet.ReduceProject(head, replacement, DatabaseOptions.ReduceProject(MenuScope.ReduceProject(digits) + offset), text)
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = ""
        End If
        Return result
    End Function

    ''' <summary>
    ''' Uses the same split and digit scan as the overload above, but number replaces the digits
    ''' found instead of being added to them; with digits 12 and number 7 the rebuilt string carries
    ''' 7.
    ''' </summary>
    Public Function OrderBookmark(ByVal text As String, ByVal replacement As String, ByVal number As Long) As String
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result, digits As String
        Dim position As Long
        Dim head, tail, character As String
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            head = ""
            tail = ""
            digits = ""
            For position = XmlFileLoader.ReduceProject(text) To DriveQueue.ReduceProject(54872) Step DriveQueue.ReduceProject(54868)
                character = PcitureStream.ReduceProject(text, CInt(position), DriveQueue.ReduceProject(54828))
                If DeviceLoader.ReduceProject(character, OutlineProvider.ReduceProject(8399), CBool(DriveQueue.ReduceProject(54832))) = DriveQueue.ReduceProject(54836) Or DeviceLoader.ReduceProject(character, OutlineProvider.ReduceProject(8405), CBool(DriveQueue.ReduceProject(54840))) = DriveQueue.ReduceProject(54844) Then
                    head = XmlFileSite.ReduceProject(text, CInt(position - DriveQueue.ReduceProject(54848)))
                    tail = TextFileContext.ReduceProject(text, CInt(XmlFileLoader.ReduceProject(text) - position + DriveQueue.ReduceProject(54852)))
                    tail = TreeNodeFactory.ReduceProject(tail, replacement, "", DriveQueue.ReduceProject(54856), DriveQueue.ReduceProject(54860), CType(DriveQueue.ReduceProject(54864), CompareMethod))
                    Exit For
                End If
            Next
            text = ""
            For position = DriveQueue.ReduceProject(54876) To XmlFileLoader.ReduceProject(tail) Step DriveQueue.ReduceProject(54888)
                character = PcitureStream.ReduceProject(tail, CInt(position), DriveQueue.ReduceProject(54880))
                If CommandDictionary.ReduceProject(character) Then
                    digits = TreeNodeList.ReduceProject(digits, character)
                Else
                    text = TextFileContext.ReduceProject(tail, CInt(XmlFileLoader.ReduceProject(tail) - position + DriveQueue.ReduceProject(54884)))
                    Exit For
                End If
            Next
            result = AssemblySet.ReduceProject(head, replacement, DatabaseOptions.ReduceProject(number), text)
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = ""
        End If
        Return result
    End Function

    'signed area of a closed outline
    Public Function abf(ByVal points As List(Of AssemblyScope)) As Double
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result, area As Double
        Dim index, count As Integer
        Dim outline As List(Of AssemblyScope)
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            area = DriveQueue.aaa(55544)
            ' The work uses the list that ProcessAttribute.ReduceProject returns for points, and
            ' any closing point appended below goes into that list.
            outline = ProcessAttribute.ReduceProject(points)
            ' The first and last points are compared on x and on y, each comparison turned into 1
            ' or 0 and checked against a DriveQueue value; when either check holds, the first
            ' point is appended at the end of the list.
            If If(ImageService.ReduceProject(outline, DriveQueue.ReduceProject(55556)).lockInitialized = ImageService.ReduceProject(outline, MenuItemResolver.ReduceProject(outline) - DriveQueue.ReduceProject(55560)).lockInitialized, 1, 0) = DriveQueue.ReduceProject(55564) Or If(ImageService.ReduceProject(outline, DriveQueue.ReduceProject(55568)).windowCollection = ImageService.ReduceProject(outline, MenuItemResolver.ReduceProject(outline) - DriveQueue.ReduceProject(55572)).windowCollection, 1, 0) = DriveQueue.ReduceProject(55576) Then
                DatabaseManager.ReduceProject(outline, ImageService.ReduceProject(outline, DriveQueue.ReduceProject(55580)))
            End If
            count = MenuItemResolver.ReduceProject(outline)
            ' Outlines whose point count is no greater than the DriveQueue threshold return a
            ' DriveQueue.aaa value at once, without entering the loop.
            If count <= DriveQueue.ReduceProject(55584) Then
                Return DriveQueue.aaa(55588)
            End If
            ' Each term multiplies a point's x by the difference between the y of an earlier and a
            ' later point; the first index takes its earlier point from the end of the list and
            ' the last index its later point from the start, so the sum wraps around the ring in
            ' the shoelace pattern. For x 2 with y values 5 and 1 the term is 2 × (5 − 1) = 8.
            For index = DriveQueue.ReduceProject(55596) To count - DriveQueue.ReduceProject(55600) Step DriveQueue.ReduceProject(55636)
                If index = DriveQueue.ReduceProject(55604) Then
                    area += ImageService.ReduceProject(outline, index).lockInitialized * (ImageService.ReduceProject(outline, count - DriveQueue.ReduceProject(55608)).windowCollection - ImageService.ReduceProject(outline, index + DriveQueue.ReduceProject(55612)).windowCollection)
                ElseIf index = count - DriveQueue.ReduceProject(55616) Then
                    area += ImageService.ReduceProject(outline, index).lockInitialized * (ImageService.ReduceProject(outline, index - DriveQueue.ReduceProject(55620)).windowCollection - ImageService.ReduceProject(outline, DriveQueue.ReduceProject(55624)).windowCollection)
                Else
                    area += ImageService.ReduceProject(outline, index).lockInitialized * (ImageService.ReduceProject(outline, index - DriveQueue.ReduceProject(55628)).windowCollection - ImageService.ReduceProject(outline, index + DriveQueue.ReduceProject(55632)).windowCollection)
                End If
            Next
            ' The sum is scaled by DriveQueue.aaa(55640) and its sign is kept, so the direction in
            ' which the points run decides the sign of the result.
            area /= DriveQueue.aaa(55640)
            result = area
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = DriveQueue.aaa(55648)
        End If
        Return result
    End Function

    'nest the outlines: every outline gets the outlines that lie inside it
    Public Function ReduceProject(ByRef outlines As List(Of StubTable), ByRef depth As Long) As List(Of StubTable)
        Dim result As List(Of StubTable)
        Dim startDepth As Long
        Dim isSame As Boolean
        Dim outerIndex As Integer
        Dim collected As List(Of StubTable)
        Dim innerIndex As Integer
        Dim outer As StubTable
        Dim topLevel As List(Of StubTable)
        Dim inner As StubTable
        Dim answer As DialogResult
        Dim empty As List(Of StubTable)
        ' Unlike most methods here, this one gates directly on the value
        ' ClientFactory.ReduceProject returns.
        If ClientFactory.ReduceProject() Then
            ' topLevel starts from WindowInfo.ReduceProject(outlines); collected is the list the
            ' flattening step fills when this call is the outermost one.
            topLevel = WindowInfo.ReduceProject(outlines)
            collected = PaneSite.ReduceProject()
            outer = New StubTable()
            inner = New StubTable()
            startDepth = depth
            ' First pass: every ordered pair is tested, including each outline against itself.
            ' When the outer one holds every point of the inner one and their point sets differ,
            ' the inner one is taken out of topLevel through CommandCollection.ReduceProject,
            ' which narrows topLevel to outlines that lie inside no other.
            For outerIndex = DriveQueue.ReduceProject(55656) To AssemblyCollection.ReduceProject(outlines) - DriveQueue.ReduceProject(55660) Step DriveQueue.ReduceProject(55676)
                outer = ConfigScope.ReduceProject(outlines, outerIndex)
                For innerIndex = DriveQueue.ReduceProject(55664) To AssemblyCollection.ReduceProject(outlines) - DriveQueue.ReduceProject(55668) Step DriveQueue.ReduceProject(55672)
                    inner = ConfigScope.ReduceProject(outlines, innerIndex)
                    If OrderBookmark(outer, inner) Then
                        ' The point-set check stops an outline from counting as inside itself or
                        ' inside an exact duplicate, since containment alone holds in both cases.
                        isSame = UnregisterProject(outer.ReduceProject(), inner.ReduceProject())
                        If Not isSame Then
                            Dim removed As Boolean = CommandCollection.ReduceProject(topLevel, inner)
                        End If
                    End If
                Next
            Next
            ' Second pass: each remaining top-level outline gets in Children every other outline
            ' it contains, including ones that lie deeper inside those; the recursion below sorts
            ' out the deeper levels.
            For outerIndex = DriveQueue.ReduceProject(55680) To AssemblyCollection.ReduceProject(topLevel) - DriveQueue.ReduceProject(55684) Step DriveQueue.ReduceProject(55700)
                outer = ConfigScope.ReduceProject(topLevel, outerIndex)
                For innerIndex = DriveQueue.ReduceProject(55688) To AssemblyCollection.ReduceProject(outlines) - DriveQueue.ReduceProject(55692) Step DriveQueue.ReduceProject(55696)
                    inner = ConfigScope.ReduceProject(outlines, innerIndex)
                    If OrderBookmark(outer, inner) Then
                        If Not UnregisterProject(outer.ReduceProject(), inner.ReduceProject()) Then
                            StubToken.ReduceProject(outer.Children, inner)
                        End If
                    End If
                Next
            Next
            ' outlines is ByRef, so from here the caller's variable points at topLevel.
            outlines = topLevel
            ' Third pass: depth is raised before each nested call and is ByRef, so it keeps
            ' accumulating across siblings and levels rather than following a single branch.
            For outerIndex = DriveQueue.ReduceProject(55704) To AssemblyCollection.ReduceProject(outlines) - DriveQueue.ReduceProject(55708) Step DriveQueue.ReduceProject(55720)
                outer = ConfigScope.ReduceProject(outlines, outerIndex)
                If AssemblyCollection.ReduceProject(outer.ReduceProject()) > DriveQueue.ReduceProject(55712) Then
                    depth += DriveQueue.ReduceProject(55716)
                    Dim children As List(Of StubTable) = outer.Children
                    ' children is passed ByRef, so after the call it holds the nested call's
                    ' top-level list; both it and the returned list are then given to outer
                    ' through its ReduceProject overloads, in that order.
                    Dim nested As List(Of StubTable) = ReduceProject(children, depth)
                    outer.ReduceProject(children)
                    outer.ReduceProject(nested)
                End If
            Next
            result = topLevel
            ' Only the call that began with depth equal to the DriveQueue value flattens the tree;
            ' nested calls begin from a depth that the increment above has already changed, so
            ' they return their top-level list as is.
            If startDepth = DriveQueue.ReduceProject(55724) Then
                result = ReduceProject(topLevel, collected, CLng(DriveQueue.ReduceProject(55728)))
            End If
        Else
            ' On the fallback path the new list from PaneSite.ReduceProject is returned, and
            ' outlines and depth are left untouched.
            empty = PaneSite.ReduceProject()
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = empty
        End If
        Return result
    End Function

    'true when all points of the inner outline lie inside the outer outline
    Private Function OrderBookmark(ByVal outer As StubTable, ByVal inner As StubTable) As Boolean
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Boolean
        Dim outerLast, innerLast, index As Integer
        Dim outerPoints(), innerPoints() As AssemblyScope
        Dim pointInside, allInside As Boolean
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            allInside = CBool(DriveQueue.ReduceProject(55732))
            outerLast = MenuItemResolver.ReduceProject(outer.ReduceProject()) - DriveQueue.ReduceProject(55736)
            innerLast = MenuItemResolver.ReduceProject(inner.ReduceProject()) - DriveQueue.ReduceProject(55740)
            ' The arrays are filled field by field without New, which relies on AssemblyScope
            ' being a structure; they exist because the point-in-polygon overload called below
            ' takes arrays.
            outerPoints = New AssemblyScope(outerLast + DriveQueue.ReduceProject(55744) - 1) {}
            innerPoints = New AssemblyScope(innerLast + DriveQueue.ReduceProject(55748) - 1) {}
            For index = DriveQueue.ReduceProject(55752) To outerLast Step DriveQueue.ReduceProject(55756)
                outerPoints(index).lockInitialized = outer.ReduceProject(index).lockInitialized
                outerPoints(index).windowCollection = outer.ReduceProject(index).windowCollection
            Next
            For index = DriveQueue.ReduceProject(55760) To innerLast Step DriveQueue.ReduceProject(55764)
                innerPoints(index).lockInitialized = inner.ReduceProject(index).lockInitialized
                innerPoints(index).windowCollection = inner.ReduceProject(index).windowCollection
            Next
            ' Each inner point is tested against the outer polygon, and the first one outside sets
            ' the other DriveQueue value and ends the loop, so a True result requires every inner
            ' point to pass.
            For index = DriveQueue.ReduceProject(55768) To innerLast Step DriveQueue.ReduceProject(55776)
                pointInside = ReduceProject(outerPoints, innerPoints(index).lockInitialized, innerPoints(index).windowCollection)
                If Not pointInside Then
                    allInside = CBool(DriveQueue.ReduceProject(55772))
                    Exit For
                End If
            Next
            result = allInside
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = CBool(DriveQueue.ReduceProject(55780))
        End If
        Return result
    End Function

    ''' <summary>
    ''' Probe for whether value converts to a Double: when DockingPaneLayout.ReduceProject's check
    ''' on value passes, the result is one DriveQueue value with no conversion; otherwise the chain
    ''' through ResourceOptions, ContextDictionary.UnregisterProject and FormManager runs, and only
    ''' whether it throws chooses between the other two values.
    ''' </summary>
    Public Function ReduceProject(ByVal value As Object) As Boolean
        Dim result As Boolean
        Try
            If DockingPaneLayout.ReduceProject(value, "", CBool(DriveQueue.ReduceProject(55784))) Then
                result = CBool(DriveQueue.ReduceProject(55788))
                Exit Try
            End If
            Dim number As Double = FormManager.ReduceProject(ContextDictionary.UnregisterProject(ResourceOptions.ReduceProject(value)))
            result = CBool(DriveQueue.ReduceProject(55792))
        Catch ex As Exception
            ' The exception is reported through ConditionService.ReduceProject before
            ' PartitionOptions.ReduceProject runs and is not rethrown, so callers see only the
            ' Boolean.
            ConditionService.ReduceProject(ex)
            result = CBool(DriveQueue.ReduceProject(55796))
            PartitionOptions.ReduceProject()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Same shape as the Double probe, passing the value through XmlFileCollection and DiskInfo
    ''' into an Integer.
    ''' </summary>
    Public Function OrderBookmark(ByVal value As Object) As Boolean
        Dim result As Boolean
        Try
            If DockingPaneLayout.ReduceProject(value, "", CBool(DriveQueue.ReduceProject(55800))) Then
                result = CBool(DriveQueue.ReduceProject(55804))
                Exit Try
            End If
            Dim number As Integer = DiskInfo.ReduceProject(XmlFileCollection.ReduceProject(value))
            result = CBool(DriveQueue.ReduceProject(55808))
        Catch ex As Exception
            ConditionService.ReduceProject(ex)
            result = CBool(DriveQueue.ReduceProject(55812))
            PartitionOptions.ReduceProject()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Same shape again, passing the value through XmlFileCollection and AssemblyTable into a
    ''' Boolean.
    ''' </summary>
    Public Function UnregisterProject(ByVal value As Object) As Boolean
        Dim result As Boolean
        Try
            If DockingPaneLayout.ReduceProject(value, "", CBool(DriveQueue.ReduceProject(55816))) Then
                result = CBool(DriveQueue.ReduceProject(55820))
                Exit Try
            End If
            Dim flag As Boolean = AssemblyTable.ReduceProject(XmlFileCollection.ReduceProject(value))
            result = CBool(DriveQueue.ReduceProject(55824))
        Catch ex As Exception
            ConditionService.ReduceProject(ex)
            result = CBool(DriveQueue.ReduceProject(55828))
            PartitionOptions.ReduceProject()
        End Try
        Return result
    End Function

    'sort the values and their points together from low to high
    Public Sub ReduceProject(ByRef values() As Double, ByRef points() As AssemblyScope, ByVal low As Long, ByVal high As Long)
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            Dim tempPoint As AssemblyScope
            Dim j As Long
            Dim i As Long = low
            j = high
            ' The pivot is the value at the midpoint between low and high, held as an Object; it
            ' stays fixed for the whole partition even when swaps move that element.
            Dim key As Object = values((low + high) \ DriveQueue.ReduceProject(55832))
            Do While i <= j
                ' i advances while the comparison of values(i) with the pivot holds and i is still
                ' below high, and that bound keeps i inside the range when no element stops it; j
                ' moves down the same way, bounded by low.
                Do While ConfigLoader.ReduceProject(VectorLayout.ReduceProject(PaneEditor.ReduceProject(values(i), key, CBool(DriveQueue.ReduceProject(55840))), i < high))
                    i += DriveQueue.ReduceProject(55836)
                Loop
                Do While ConfigLoader.ReduceProject(VectorLayout.ReduceProject(PaneEditor.ReduceProject(key, values(j), CBool(DriveQueue.ReduceProject(55848))), j > low))
                    j -= DriveQueue.ReduceProject(55844)
                Loop
                ' Each swap moves a value and its point together, so every value stays paired with
                ' the point it started with: values {3, 1} with points {A, B} become {1, 3} with
                ' {B, A}.
                If i <= j Then
                    Dim tempValue As Object = values(i)
                    tempPoint = points(i)
                    values(i) = values(j)
                    points(i) = points(j)
                    ' The held value comes back from Object through WindowSerializer.ReduceProject
                    ' to fit the Double array.
                    values(j) = WindowSerializer.ReduceProject(tempValue)
                    points(j) = tempPoint
                    i += DriveQueue.ReduceProject(55852)
                    j -= DriveQueue.ReduceProject(55856)
                End If
            Loop
            ' The partition loop ends only once i has passed j, so the recursive ranges low to j
            ' and i to high never overlap.
            If low < j Then
                ReduceProject(values, points, low, j)
            End If
            If i < high Then
                ReduceProject(values, points, i, high)
            End If
        Else
            Dim answer As DialogResult
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            ' ByRef points is set to Nothing, so the caller loses its point array while values is
            ' left as it was.
            points = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same partition scheme for an Object array; every element read or written passes through
    ''' XmlFileCollection.ReduceProject, and the fallback sets the caller's array to Nothing.
    ''' </summary>
    Public Sub ReduceProject(ByRef items() As Object, ByVal low As Long, ByVal high As Long)
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            Dim j As Long
            Dim i As Long = low
            j = high
            Dim key As Object = XmlFileCollection.ReduceProject(items((low + high) \ DriveQueue.ReduceProject(55860)))
            Do While i <= j
                Do While ConfigLoader.ReduceProject(VectorLayout.ReduceProject(PaneEditor.ReduceProject(items(i), key, CBool(DriveQueue.ReduceProject(55868))), i < high))
                    i += DriveQueue.ReduceProject(55864)
                Loop
                Do While ConfigLoader.ReduceProject(VectorLayout.ReduceProject(PaneEditor.ReduceProject(key, items(j), CBool(DriveQueue.ReduceProject(55876))), j > low))
                    j -= DriveQueue.ReduceProject(55872)
                Loop
                If i <= j Then
                    Dim temp As Object = XmlFileCollection.ReduceProject(items(i))
                    items(i) = XmlFileCollection.ReduceProject(items(j))
                    items(j) = XmlFileCollection.ReduceProject(temp)
                    i += DriveQueue.ReduceProject(55880)
                    j -= DriveQueue.ReduceProject(55884)
                End If
            Loop
            If low < j Then
                ReduceProject(items, low, j)
            End If
            If i < high Then
                ReduceProject(items, i, high)
            End If
        Else
            Dim answer As DialogResult
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            items = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same scheme again, ordering ContextList items by their lockInitialized value and swapping
    ''' whole items; the pivot value is taken through XmlFileCollection.ReduceProject.
    ''' </summary>
    Public Sub ReduceProject(ByRef items() As ContextList, ByVal low As Long, ByVal high As Long)
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            Dim j As Long
            Dim i As Long = low
            j = high
            Dim key As Object = XmlFileCollection.ReduceProject(items((low + high) \ DriveQueue.ReduceProject(55888)).lockInitialized)
            Do While i <= j
                Do While ConfigLoader.ReduceProject(VectorLayout.ReduceProject(PaneEditor.ReduceProject(items(i).lockInitialized, key, CBool(DriveQueue.ReduceProject(55896))), i < high))
                    i += DriveQueue.ReduceProject(55892)
                Loop
                Do While ConfigLoader.ReduceProject(VectorLayout.ReduceProject(PaneEditor.ReduceProject(key, items(j).lockInitialized, CBool(DriveQueue.ReduceProject(55904))), j > low))
                    j -= DriveQueue.ReduceProject(55900)
                Loop
                If i <= j Then
                    Dim temp As ContextList = items(i)
                    items(i) = items(j)
                    items(j) = temp
                    i += DriveQueue.ReduceProject(55908)
                    j -= DriveQueue.ReduceProject(55912)
                End If
            Loop
            If low < j Then
                ReduceProject(items, low, j)
            End If
            If i < high Then
                ReduceProject(items, i, high)
            End If
        Else
            Dim answer As DialogResult
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            items = Nothing
        End If
    End Sub

    'the list of points made to start at the given index
    Public Function ReduceProject(ByRef points As List(Of AssemblyScope), ByVal startIndex As Integer) As List(Of AssemblyScope)
        ' rotated is created before the gate, so the fallback path returns it exactly as
        ' SelectionDictionary.ReduceProject produced it.
        Dim rotated As List(Of AssemblyScope) = SelectionDictionary.ReduceProject()
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As List(Of AssemblyScope)
        Dim index As Integer
        Dim head As List(Of AssemblyScope)
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            head = SelectionDictionary.ReduceProject()
            ' Points before startIndex go into head and points from startIndex on go into rotated,
            ' and head is added after them unless startIndex equals the DriveQueue value; for A,
            ' B, C, D with a start index naming C, the result reads C, D, A, B.
            For index = DriveQueue.ReduceProject(55920) To startIndex - DriveQueue.ReduceProject(55924) Step DriveQueue.ReduceProject(55928)
                DatabaseManager.ReduceProject(head, ImageService.ReduceProject(points, index))
            Next
            DatabaseManager.ReduceProject(rotated, ImageService.ReduceProject(points, startIndex))
            For index = startIndex + DriveQueue.ReduceProject(55932) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(55936) Step DriveQueue.ReduceProject(55940)
                DatabaseManager.ReduceProject(rotated, ImageService.ReduceProject(points, index))
            Next
            If startIndex <> DriveQueue.ReduceProject(55944) Then
                BuilderQueue.ReduceProject(rotated, head)
            End If
            result = rotated
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = rotated
        End If
        Return result
    End Function

    'the points in reverse order
    Public Function ReduceProject(ByRef points() As AssemblyScope) As AssemblyScope()
        Dim result() As AssemblyScope
        Dim reversed() As AssemblyScope = Nothing
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim index As Integer
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            ' Each index is written to the slot that mirrors it from the upper bound
            ' WindowCollection.ReduceProject reports; with an upper bound of 3, index 0 lands in
            ' slot 3 and index 3 in slot 0.
            reversed = New AssemblyScope(WindowCollection.ReduceProject(points, DriveQueue.ReduceProject(55948)) + DriveQueue.ReduceProject(55952) - 1) {}
            For index = PageService.ReduceProject(points, DriveQueue.ReduceProject(55956)) To WindowCollection.ReduceProject(points, DriveQueue.ReduceProject(55960)) Step DriveQueue.ReduceProject(55968)
                reversed(WindowCollection.ReduceProject(points, DriveQueue.ReduceProject(55964)) - index) = points(index)
            Next
            result = reversed
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            ' On the fallback path reversed is still Nothing, so callers get Nothing rather than
            ' an array.
            result = reversed
        End If
        Return result
    End Function

    'true when both outlines have the same points
    Friend Function UnregisterProject(ByVal first As List(Of AssemblyScope), ByVal second As List(Of AssemblyScope)) As Boolean
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Boolean
        Dim index As Integer
        Dim point As AssemblyScope
        Dim same As Boolean
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            same = CBool(DriveQueue.ReduceProject(55972))
            ' Outlines with different point counts count as different at once. Otherwise each
            ' point of first is looked up in the whole of second through abg, and the first lookup
            ' that returns the DriveQueue value changes the result and stops. Because no positions
            ' are compared, the same points in another order or from another start still compare
            ' equal.
            If MenuItemResolver.ReduceProject(first) = MenuItemResolver.ReduceProject(second) Then
                For index = DriveQueue.ReduceProject(55976) To MenuItemResolver.ReduceProject(first) - DriveQueue.ReduceProject(55980) Step DriveQueue.ReduceProject(55992)
                    point = ImageService.ReduceProject(first, index)
                    If abg(second, point) = DriveQueue.ReduceProject(55984) Then
                        same = CBool(DriveQueue.ReduceProject(55988))
                        Exit For
                    End If
                Next
            Else
                same = CBool(DriveQueue.ReduceProject(55996))
            End If
            result = same
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = CBool(DriveQueue.ReduceProject(56000))
        End If
        Return result
    End Function

    'flatten the nested outlines level by level
    Private Function ReduceProject(ByVal outlines As List(Of StubTable), ByRef collected As List(Of StubTable), ByVal depth As Long) As List(Of StubTable)
        Dim flattened As List(Of StubTable) = PaneSite.ReduceProject()
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As List(Of StubTable)
        Dim level, index As Long
        Dim parity As Integer
        Dim evenOutline As StubTable
        Dim oddOutline As StubTable
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            ' One StubTable per branch is reused for every entry at this level: each pass copies
            ' points and BoundaryId into it, adds what it yields to a list, and calls aav on it
            ' before the next entry.
            evenOutline = New StubTable()
            oddOutline = New StubTable()
            level = depth
            ' depth Mod the DriveQueue value chooses which loop handles this level; each recursive
            ' call passes level plus a DriveQueue step, so the branch can change from one level to
            ' the next.
            parity = CInt(depth Mod DriveQueue.ReduceProject(56004))
            If parity = DriveQueue.ReduceProject(56008) Then
                For index = DriveQueue.ReduceProject(56016) To AssemblyCollection.ReduceProject(outlines) - DriveQueue.ReduceProject(56020) Step DriveQueue.ReduceProject(56032)
                    evenOutline.ReduceProject(ConfigScope.ReduceProject(outlines, CInt(index)).ReduceProject())
                    evenOutline.BoundaryId = XmlFileCollection.ReduceProject(ConfigScope.ReduceProject(outlines, CInt(index)).BoundaryId)
                    If AssemblyCollection.ReduceProject(ConfigScope.ReduceProject(outlines, CInt(index)).ReduceProject()) > DriveQueue.ReduceProject(56024) Then
                        evenOutline.ReduceProject(ConfigScope.ReduceProject(outlines, CInt(index)).ReduceProject())
                        ' Here the children's result comes back from the recursive call and is
                        ' stored on evenOutline before evenOutline.OrderBookmark() is added to
                        ' collected, which is ByRef and shared by every level; this branch returns
                        ' that shared list.
                        evenOutline.ReduceProject(ReduceProject(evenOutline.Children, collected, level + DriveQueue.ReduceProject(56028)))
                    End If
                    StubToken.ReduceProject(collected, evenOutline.OrderBookmark())
                    evenOutline.aav()
                Next
                result = collected
            Else
                For index = DriveQueue.ReduceProject(56036) To AssemblyCollection.ReduceProject(outlines) - DriveQueue.ReduceProject(56040) Step DriveQueue.ReduceProject(56052)
                    oddOutline.ReduceProject(ConfigScope.ReduceProject(outlines, CInt(index)).ReduceProject())
                    oddOutline.BoundaryId = XmlFileCollection.ReduceProject(ConfigScope.ReduceProject(outlines, CInt(index)).BoundaryId)
                    If AssemblyCollection.ReduceProject(ConfigScope.ReduceProject(outlines, CInt(index)).ReduceProject()) > DriveQueue.ReduceProject(56044) Then
                        oddOutline.ReduceProject(ConfigScope.ReduceProject(outlines, CInt(index)).ReduceProject())
                        ' Here the recursive call's returned list is dropped, but the call still
                        ' adds to collected through the ByRef argument; this level's entries go
                        ' from oddOutline.aau() into the local flattened list, which this branch
                        ' returns.
                        ReduceProject(oddOutline.Children, collected, level + DriveQueue.ReduceProject(56048))
                    End If
                    StubToken.ReduceProject(flattened, oddOutline.aau())
                    oddOutline.aav()
                Next
                result = flattened
            End If
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            ' The fallback passes both lists to XmlFileStack.ReduceProject before returning
            ' flattened.
            XmlFileStack.ReduceProject(outlines)
            XmlFileStack.ReduceProject(collected)
            result = flattened
        End If
        Return result
    End Function

    'true when the point (x, y) lies inside the polygon
    Public Function ReduceProject(ByVal polygon() As AssemblyScope, ByVal x As Double, ByVal y As Double) As Boolean
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Boolean
        Dim index, lastIndex As Integer
        Dim angleSum As Double
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            lastIndex = WindowCollection.ReduceProject(polygon, DriveQueue.ReduceProject(56056))
            ' Sums the signed angle each edge subtends at (x, y), starting with the edge from the
            ' last vertex back to the first and then the edges between neighbouring vertices. For
            ' a point inside a simple polygon the angles add up to a full turn, and outside they
            ' cancel toward zero; at the centre of a square with corners at (±1, ±1) each edge
            ' gives a quarter turn and the four make one full turn.
            angleSum = ReduceProject(polygon(lastIndex).lockInitialized, polygon(lastIndex).windowCollection, x, y, polygon(DriveQueue.ReduceProject(56060)).lockInitialized, polygon(DriveQueue.ReduceProject(56064)).windowCollection)
            For index = DriveQueue.ReduceProject(56068) To lastIndex - DriveQueue.ReduceProject(56072) Step DriveQueue.ReduceProject(56084)
                angleSum += ReduceProject(polygon(index).lockInitialized, polygon(index).windowCollection, x, y, polygon(index + DriveQueue.ReduceProject(56076)).lockInitialized, polygon(index + DriveQueue.ReduceProject(56080)).windowCollection)
            Next
            ' The sum, after ClientDesigner.ReduceProject, is compared with a DriveQueue threshold
            ' instead of being tested for equality, because floating-point angle sums only come
            ' close to their ideal values.
            result = ClientDesigner.ReduceProject(angleSum) > DriveQueue.aaa(56088)
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = CBool(DriveQueue.ReduceProject(56096))
        End If
        Return result
    End Function

    'true when the point lies inside the outline
    Public Function ReduceProject(ByVal outline As List(Of AssemblyScope), ByVal point As AssemblyScope) As Boolean
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Boolean
        Dim index, lastIndex As Integer
        Dim angleSum As Double
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            ' Same angle-sum test on a list and a point; point's coordinates serve as the centre
            ' of every angle.
            lastIndex = MenuItemResolver.ReduceProject(outline) - DriveQueue.ReduceProject(56100)
            angleSum = ReduceProject(ImageService.ReduceProject(outline, lastIndex).lockInitialized, ImageService.ReduceProject(outline, lastIndex).windowCollection, point.lockInitialized, point.windowCollection, ImageService.ReduceProject(outline, DriveQueue.ReduceProject(56104)).lockInitialized, ImageService.ReduceProject(outline, DriveQueue.ReduceProject(56108)).windowCollection)
            For index = DriveQueue.ReduceProject(56112) To lastIndex - DriveQueue.ReduceProject(56116) Step DriveQueue.ReduceProject(56128)
                angleSum += ReduceProject(ImageService.ReduceProject(outline, index).lockInitialized, ImageService.ReduceProject(outline, index).windowCollection, point.lockInitialized, point.windowCollection, ImageService.ReduceProject(outline, index + DriveQueue.ReduceProject(56120)).lockInitialized, ImageService.ReduceProject(outline, index + DriveQueue.ReduceProject(56124)).windowCollection)
            Next
            result = ClientDesigner.ReduceProject(angleSum) > DriveQueue.aaa(56132)
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = CBool(DriveQueue.ReduceProject(56140))
        End If
        Return result
    End Function

    'true when one outline has a point inside the other
    Friend Function DisposeAspect(ByVal first As StubTable, ByVal second As StubTable) As Boolean
        ' Identical point sets count as overlapping at once; otherwise every vertex of each
        ' outline is tested inside the other. Only vertices are tested, so two outlines whose
        ' edges cross while neither has a vertex inside the other reach the final value.
        If UnregisterProject(first.ReduceProject(), second.ReduceProject()) Then
            Return CBool(DriveQueue.ReduceProject(56144))
        End If
        For Each point As AssemblyScope In first.ReduceProject()
            If ReduceProject(second.ReduceProject(), point) Then
                Return CBool(DriveQueue.ReduceProject(56148))
            End If
        Next
        For Each point As AssemblyScope In second.ReduceProject()
            If ReduceProject(first.ReduceProject(), point) Then
                Return CBool(DriveQueue.ReduceProject(56152))
            End If
        Next
        Return CBool(DriveQueue.ReduceProject(56156))
    End Function

    'angle at (centreX, centreY) between the two points
    Friend Function ReduceProject(ByVal x1 As Double, ByVal y1 As Double, ByVal centreX As Double, ByVal centreY As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Double
        If ContextDictionary.fo Then
            Dim cross As Double
            ' The dot and cross of the same two vectors carry the cosine and sine of the angle
            ' between them, scaled by the same lengths, so passing both to
            ' OptionsEventArgs.ReduceProject keeps the angle's sign; for (1, 0) and (0, 1) around
            ' the origin the dot is 0 and the cross is 1.
            Dim dot As Double = OrderBookmark(x1, y1, centreX, centreY, x2, y2)
            cross = UnregisterProject(x1, y1, centreX, centreY, x2, y2)
            result = OptionsEventArgs.ReduceProject(cross, dot)
        Else
            Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
            result = DriveQueue.aaa(56160)
        End If
        Return result
    End Function

    'dot product of the two vectors from the centre
    Private Function OrderBookmark(ByVal x1 As Double, ByVal y1 As Double, ByVal centreX As Double, ByVal centreY As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Double
        If ContextDictionary.fo Then
            Dim dx1 As Double = x1 - centreX
            Dim dy1 As Double = y1 - centreY
            Dim dx2 As Double = x2 - centreX
            Dim dy2 As Double = y2 - centreY
            ' For vectors (2, 1) and (3, −1) from the centre this gives 6 − 1 = 5; a result of
            ' zero means the vectors are perpendicular.
            result = dx1 * dx2 + dy1 * dy2
        Else
            Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
            result = DriveQueue.aaa(56168)
        End If
        Return result
    End Function

    'cross product of the two vectors from the centre
    Private Function UnregisterProject(ByVal x1 As Double, ByVal y1 As Double, ByVal centreX As Double, ByVal centreY As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Double
        If ContextDictionary.fo Then
            Dim dx1 As Double = x1 - centreX
            Dim dy1 As Double = y1 - centreY
            Dim dx2 As Double = x2 - centreX
            Dim dy2 As Double = y2 - centreY
            ' Positive when the second vector turns counterclockwise from the first with y
            ' increasing upward: (1, 0) then (0, 1) gives 1, and the swapped order gives −1. This
            ' sign is what gives the summed angles their direction.
            result = dx1 * dy2 - dy1 * dx2
        Else
            Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
            result = DriveQueue.aaa(56176)
        End If
        Return result
    End Function

    Friend Function ReduceProject(ByVal fromPoint As AssemblyScope, ByVal toPoint As AssemblyScope) As AssemblyScope
        ' Vector from fromPoint to toPoint in x and y only: from (1, 2) to (4, 6) it is (3, 4),
        ' and urlInstance keeps its default.
        Return New AssemblyScope With {.lockInitialized = toPoint.lockInitialized - fromPoint.lockInitialized, .windowCollection = toPoint.windowCollection - fromPoint.windowCollection}
    End Function

    Private Function DisposeAspect(ByVal numerator As Double, ByVal denominator As Double) As Double
        ' angle starts from a DriveQueue value and keeps it when no Case matches, which happens
        ' for a NaN denominator because every comparison with NaN is False.
        Dim angle As Double = DriveQueue.aaa(56184)
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            ' The split on the denominator follows a two-argument arctangent: above the threshold
            ' the ratio goes straight to DirectoryDesigner; below it, DirectoryDesigner is applied
            ' to the ratio through ClientDesigner, subtracted from a fixed amount and signed by
            ' SolutionList from the numerator; at the exact DriveQueue value a signed fixed angle
            ' is used and no division happens.
            Select Case denominator
                Case Is > DriveQueue.aaa(56192)
                    angle = DirectoryDesigner.ReduceProject(numerator / denominator)
                Case Is < DriveQueue.aaa(56200)
                    angle = SolutionList.ReduceProject(numerator) * (DriveQueue.aaa(56208) - DirectoryDesigner.ReduceProject(ClientDesigner.ReduceProject(numerator / denominator)))
                Case DriveQueue.aaa(56216)
                    angle = SolutionList.ReduceProject(numerator) * DriveQueue.aaa(56224) / DriveQueue.aaa(56232)
            End Select
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            angle = DriveQueue.aaa(56240)
        End If
        Return angle
    End Function

    'index of the segment that joins the two points in either direction
    Public Function ReduceProject(ByVal segments() As MethodProvider, ByVal startX As Double, ByVal startY As Double, ByVal endX As Double, ByVal endY As Double) As Long
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim segment As MethodProvider
        Dim result, found, index As Long
        Dim tolerance As Double
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            found = DriveQueue.ReduceProject(56512)
            tolerance = DriveQueue.aaa(56516)
            Try
                ' An array whose length equals the DriveQueue value skips the search; a Nothing
                ' array makes Length throw, the Catch absorbs that, and found keeps its starting
                ' DriveQueue value.
                If segments.Length <> DriveQueue.ReduceProject(56524) Then
                    For index = DriveQueue.ReduceProject(56528) To segments.Length - DriveQueue.ReduceProject(56532) Step DriveQueue.ReduceProject(56536)
                        segment = segments(CInt(index))
                        ' And binds tighter than Or in Visual Basic, so this reads as all four
                        ' coordinates matching start to start and end to end, Or all four matching
                        ' with the ends swapped, and a segment stored in either direction matches.
                        ' And and Or do not short-circuit, so every comparison is evaluated.
                        If ClientDesigner.ReduceProject(segment.lockInitialized.lockInitialized - startX) < tolerance And ClientDesigner.ReduceProject(segment.lockInitialized.windowCollection - startY) < tolerance And ClientDesigner.ReduceProject(segment.logSet.lockInitialized - endX) < tolerance And ClientDesigner.ReduceProject(segment.logSet.windowCollection - endY) < tolerance Or ClientDesigner.ReduceProject(segment.lockInitialized.lockInitialized - endX) < tolerance And ClientDesigner.ReduceProject(segment.lockInitialized.windowCollection - endY) < tolerance And ClientDesigner.ReduceProject(segment.logSet.lockInitialized - startX) < tolerance And ClientDesigner.ReduceProject(segment.logSet.windowCollection - startY) < tolerance Then
                            ' The first matching segment wins, even if a later one also matches.
                            found = index
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                ConditionService.ReduceProject(ex)
                PartitionOptions.ReduceProject()
            End Try
            result = found
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = DriveQueue.ReduceProject(56540)
        End If
        Return result
    End Function

    'true when the outline has an edge between the two points
    Private Function ReduceProject(ByVal outline As List(Of AssemblyScope), ByVal firstPoint As AssemblyScope, ByVal secondPoint As AssemblyScope) As Boolean
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Boolean
        Dim tolerance As Double
        Dim index, lastIndex As Integer
        Dim current, nextPoint As AssemblyScope
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            tolerance = DriveQueue.aaa(56792)
            lastIndex = MenuItemResolver.ReduceProject(outline) - DriveQueue.ReduceProject(56800)
            For index = DriveQueue.ReduceProject(56804) To lastIndex Step DriveQueue.ReduceProject(56824)
                ' The last index pairs with the first point, so the closing edge is checked too;
                ' each edge is tried in both directions, and the first match returns at once.
                If index = lastIndex Then
                    nextPoint = ImageService.ReduceProject(outline, DriveQueue.ReduceProject(56808))
                Else
                    nextPoint = ImageService.ReduceProject(outline, index + DriveQueue.ReduceProject(56812))
                End If
                current = ImageService.ReduceProject(outline, index)
                If ClientDesigner.ReduceProject(current.lockInitialized - firstPoint.lockInitialized) < tolerance And ClientDesigner.ReduceProject(current.windowCollection - firstPoint.windowCollection) < tolerance And ClientDesigner.ReduceProject(nextPoint.lockInitialized - secondPoint.lockInitialized) < tolerance And ClientDesigner.ReduceProject(nextPoint.windowCollection - secondPoint.windowCollection) < tolerance Then
                    Return CBool(DriveQueue.ReduceProject(56816))
                End If
                If ClientDesigner.ReduceProject(nextPoint.lockInitialized - firstPoint.lockInitialized) < tolerance And ClientDesigner.ReduceProject(nextPoint.windowCollection - firstPoint.windowCollection) < tolerance And ClientDesigner.ReduceProject(current.lockInitialized - secondPoint.lockInitialized) < tolerance And ClientDesigner.ReduceProject(current.windowCollection - secondPoint.windowCollection) < tolerance Then
                    Return CBool(DriveQueue.ReduceProject(56820))
                End If
            Next
            result = CBool(DriveQueue.ReduceProject(56828))
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = CBool(DriveQueue.ReduceProject(56832))
        End If
        Return result
    End Function

    'the number made of the digits in the text
    Public Function ReduceProject(ByVal text As String) As Integer
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result, index, lastIndex As Integer
        Dim digits, character As String
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            digits = ""
            ' Every character from the DriveQueue start index to PackageAttribute's length minus
            ' an offset is examined; characters that pass the ReferenceList test are appended in
            ' order, so digits separated by other characters are joined before
            ' MenuScope.ReduceProject converts them.
            lastIndex = PackageAttribute.ReduceProject(text) - DriveQueue.ReduceProject(57232)
            For index = DriveQueue.ReduceProject(57236) To lastIndex Step DriveQueue.ReduceProject(57240)
                character = NetworkStack.ReduceProject(ImageProvider.ReduceProject(text, index))
                If ReferenceList.ReduceProject(RegistryStream.ReduceProject(character)) Then
                    digits = TreeNodeList.ReduceProject(digits, character)
                End If
            Next
            result = MenuScope.ReduceProject(digits)
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = DriveQueue.ReduceProject(57244)
        End If
        Return result
    End Function

    'distance from the point to the segment
    Friend Function ReduceProject(ByVal point As AssemblyScope, ByVal segmentStart As AssemblyScope, ByVal segmentEnd As AssemblyScope) As Double
        Dim ratio, projection, squaredLength, distance As Double
        Dim nearest As AssemblyScope
        Dim direction As AssemblyScope
        Dim offset As AssemblyScope
        ' direction and offset set only x and y, so the third term of CloneMemory uses the default
        ' urlInstance of these locals.
        direction.lockInitialized = segmentEnd.lockInitialized - segmentStart.lockInitialized
        direction.windowCollection = segmentEnd.windowCollection - segmentStart.windowCollection
        offset.lockInitialized = point.lockInitialized - segmentStart.lockInitialized
        offset.windowCollection = point.windowCollection - segmentStart.windowCollection
        ' projection is the dot product of offset with direction. At or below the DriveQueue
        ' threshold the start point is used, at or beyond the squared length the end point is
        ' used, and in between the foot of the perpendicular is used. For a direction of (4, 0)
        ' and an offset of (1, 3) the projection is 4 and the squared length 16, so the ratio is
        ' 0.25, the nearest point lies one unit along the segment and the distance is 3.
        projection = CloneMemory(offset, direction)
        If projection <= DriveQueue.aaa(57248) Then
            distance = FreeReference(point, segmentStart)
        Else
            squaredLength = CloneMemory(direction, direction)
            If squaredLength <= projection Then
                distance = FreeReference(point, segmentEnd)
            Else
                ratio = projection / squaredLength
                nearest.lockInitialized = segmentStart.lockInitialized + ratio * direction.lockInitialized
                nearest.windowCollection = segmentStart.windowCollection + ratio * direction.windowCollection
                distance = FreeReference(point, nearest)
            End If
        End If
        Return distance
    End Function

    Private Function OrderBookmark(ByVal origin As AssemblyScope, ByVal first As AssemblyScope, ByVal second As AssemblyScope) As Double
        ' Cross product of first − origin and second − origin: origin (0, 0), first (1, 0) and
        ' second (0, 1) give 1·1 − 0·0 = 1, which is positive when second lies counterclockwise of
        ' first around origin.
        Dim cross As Double = (second.windowCollection - origin.windowCollection) * (first.lockInitialized - origin.lockInitialized) - (second.lockInitialized - origin.lockInitialized) * (first.windowCollection - origin.windowCollection)
        Return cross
    End Function

    Private Function CloneMemory(ByVal first As AssemblyScope, ByVal second As AssemblyScope) As Double
        ' Unlike the angle helpers, this product includes urlInstance as a third component.
        Dim dot As Double = first.lockInitialized * second.lockInitialized + first.windowCollection * second.windowCollection + first.urlInstance * second.urlInstance
        Return dot
    End Function

    Private Function UnregisterProject(ByVal vector As AssemblyScope) As Double
        ' The length comes from BuilderContext.ReduceProject applied to the vector's dot product
        ' with itself; for (3, 4) that squared length is 25.
        Dim length As Double = BuilderContext.ReduceProject(CloneMemory(vector, vector))
        Return length
    End Function

    Private Function FreeReference(ByVal first As AssemblyScope, ByVal second As AssemblyScope) As Double
        ' The difference vector sets only x and y, so any urlInstance on the inputs has no effect
        ' on the distance.
        Dim distance As Double = UnregisterProject(New AssemblyScope With {.lockInitialized = first.lockInitialized - second.lockInitialized, .windowCollection = first.windowCollection - second.windowCollection})
        Return distance
    End Function

    'order the outlines by the chosen mode
    Public Function ReduceProject(ByRef outlines As List(Of StubTable), ByVal mode As Integer) As List(Of StubTable)
        Dim result As List(Of StubTable) = PaneSite.ReduceProject()
        Dim sorted As List(Of StubTable)
        Dim distances As List(Of Double)
        Dim outerIndex, innerIndex As Integer
        Dim sortValue As Double
        Dim lastOutline, lastPoint As Integer
        Dim outline As StubTable
        Dim centre As AssemblyScope
        Dim swapped As Boolean
        Dim value, maxX, maxRight, minX, maxY, minY As Double
        Dim path As List(Of AssemblyScope)
        Dim pathStart, pathEnd As AssemblyScope
        Dim crossed As List(Of StubTable)
        Dim points As List(Of AssemblyScope)
        Dim candidate As StubTable
        Dim edgeIndex As Integer
        Dim edgeStart, edgeEnd, crossing As AssemblyScope
        Dim crossDistance As Double
        Dim answer As DialogResult
        ' Gates directly on ClientFactory.ReduceProject; on the fallback path sorted is the new
        ' list from PaneSite.ReduceProject.
        If ClientFactory.ReduceProject() Then
            outline = New StubTable()
            distances = WindowStack.ReduceProject()
            lastOutline = AssemblyCollection.ReduceProject(outlines) - DriveQueue.ReduceProject(57504)
            ' The path mode returns from inside this block, so neither the sort-key passes nor the
            ' nearest-centre chain below apply to it.
            If mode = DriveQueue.ReduceProject(57508) Then
                ' The path comes from TemplateScope.GetVertices with ContextDictionary.fr.
                ' Each pair of successive path points forms one segment, and outlines are
                ' taken in the order the segments cross them.
                path = TemplateScope.GetVertices(ContextDictionary.fr, "", CBool(DriveQueue.ReduceProject(57512)), DriveQueue.ReduceProject(57516))
                ' Each step takes the path segment from the previous path point to the current one
                ' and gathers the outlines it crosses.
                For outerIndex = DriveQueue.ReduceProject(57520) To MenuItemResolver.ReduceProject(path) - DriveQueue.ReduceProject(57524) Step DriveQueue.ReduceProject(57620)
                    pathStart = ImageService.ReduceProject(path, outerIndex - DriveQueue.ReduceProject(57528))
                    pathEnd = ImageService.ReduceProject(path, outerIndex)
                    crossed = PaneSite.ReduceProject()
                    For innerIndex = DriveQueue.ReduceProject(57532) To AssemblyCollection.ReduceProject(outlines) - DriveQueue.ReduceProject(57536) Step DriveQueue.ReduceProject(57616)
                        candidate = ConfigScope.ReduceProject(outlines, innerIndex)
                        points = ProcessAttribute.ReduceProject(candidate.ReduceProject())
                        ' The same first-and-last comparison as in abf decides whether the first
                        ' point is appended, so each candidate's closing edge can be tested as
                        ' well.
                        If If(ImageService.ReduceProject(points, DriveQueue.ReduceProject(57540)).lockInitialized = ImageService.ReduceProject(points, MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(57544)).lockInitialized, 1, 0) = DriveQueue.ReduceProject(57548) Or If(ImageService.ReduceProject(points, DriveQueue.ReduceProject(57552)).windowCollection = ImageService.ReduceProject(points, MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(57556)).windowCollection, 1, 0) = DriveQueue.ReduceProject(57560) Then
                            DatabaseManager.ReduceProject(points, ImageService.ReduceProject(points, DriveQueue.ReduceProject(57564)))
                        End If
                        For edgeIndex = DriveQueue.ReduceProject(57568) To MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(57572) Step DriveQueue.ReduceProject(57604)
                            edgeStart = ImageService.ReduceProject(points, edgeIndex - DriveQueue.ReduceProject(57576))
                            edgeEnd = ImageService.ReduceProject(points, edgeIndex)
                            ' For each edge that Line.Perspectiveline80 reports as crossed, the
                            ' distance from the segment's start to the crossing is measured, and
                            ' the smallest one is written to candidate.ce, which takes the first
                            ' value directly while it still holds the DriveQueue value.
                            If Line.Perspectiveline80(pathStart, pathEnd, edgeStart, edgeEnd, crossing) Then
                                crossDistance = BuilderContext.ReduceProject(VectorLoader.ReduceProject(pathStart.lockInitialized - crossing.lockInitialized, DriveQueue.aaa(57580)) + VectorLoader.ReduceProject(pathStart.windowCollection - crossing.windowCollection, DriveQueue.aaa(57588)))
                                If candidate.ce = DriveQueue.aaa(57596) Or candidate.ce > crossDistance Then
                                    candidate.ce = crossDistance
                                End If
                            End If
                        Next
                        ' Only candidates whose candidate.ce differs from that DriveQueue value
                        ' are counted as crossed by this segment.
                        If candidate.ce <> DriveQueue.aaa(57608) Then
                            StubToken.ReduceProject(crossed, candidate)
                        End If
                    Next
                    ' OrderBy is a stable sort, so outlines crossed at equal distances keep their
                    ' order from outlines; each crossed outline is then passed with outlines to
                    ' CommandCollection.ReduceProject, and the whole batch is appended to result.
                    crossed = crossed.OrderBy(Function(entry) entry.ce).ToList()
                    For Each item As StubTable In crossed
                        Dim removed As Boolean = CommandCollection.ReduceProject(outlines, item)
                    Next
                    PageInvoker.ReduceProject(result, crossed)
                Next
                ' Whatever outlines holds after the last segment is appended after the crossed
                ' batches.
                PageInvoker.ReduceProject(result, outlines)
                Return result
            End If
            ' maxRight becomes the largest x over every point of every outline, seeded from the
            ' first point of the first outline; only the centre-distance branch that measures from
            ' maxRight reads it.
            If mode = DriveQueue.ReduceProject(57624) Or mode = DriveQueue.ReduceProject(57628) Then
                For outerIndex = DriveQueue.ReduceProject(57632) To lastOutline Step DriveQueue.ReduceProject(57656)
                    outline = ConfigScope.ReduceProject(outlines, outerIndex)
                    For innerIndex = DriveQueue.ReduceProject(57636) To MenuItemResolver.ReduceProject(outline.ReduceProject()) - DriveQueue.ReduceProject(57640) Step DriveQueue.ReduceProject(57652)
                        If innerIndex = DriveQueue.ReduceProject(57644) And outerIndex = DriveQueue.ReduceProject(57648) Then
                            maxRight = ImageService.ReduceProject(outline.ReduceProject(), innerIndex).lockInitialized
                        End If
                        If ImageService.ReduceProject(outline.ReduceProject(), innerIndex).lockInitialized > maxRight Then
                            maxRight = ImageService.ReduceProject(outline.ReduceProject(), innerIndex).lockInitialized
                        End If
                    Next
                Next
            End If
            For outerIndex = DriveQueue.ReduceProject(57660) To lastOutline Step DriveQueue.ReduceProject(57892)
                outline = ConfigScope.ReduceProject(outlines, outerIndex)
                ' Each outline joins result in the same iteration that adds its key to distances,
                ' so entry i of both lists refers to the same outline as long as result starts
                ' empty.
                StubToken.ReduceProject(result, outline)
                lastPoint = MenuItemResolver.ReduceProject(outline.ReduceProject()) - DriveQueue.ReduceProject(57664)
                ' These two branches key on the smallest y and the smallest x over the outline's
                ' points; when lastPoint equals the DriveQueue value, each value is first reduced
                ' by a DriveQueue.aaa amount.
                If mode = DriveQueue.ReduceProject(57668) Or mode = DriveQueue.ReduceProject(57672) Then
                    For innerIndex = DriveQueue.ReduceProject(57676) To lastPoint Step DriveQueue.ReduceProject(57696)
                        If lastPoint = DriveQueue.ReduceProject(57680) Then
                            value = outline.ReduceProject(innerIndex).windowCollection - DriveQueue.aaa(57684)
                        Else
                            value = outline.ReduceProject(innerIndex).windowCollection
                        End If
                        If innerIndex = DriveQueue.ReduceProject(57692) Then
                            sortValue = value
                        ElseIf value < sortValue Then
                            sortValue = value
                        End If
                    Next
                ElseIf mode = DriveQueue.ReduceProject(57700) Or mode = DriveQueue.ReduceProject(57704) Then
                    For innerIndex = DriveQueue.ReduceProject(57708) To lastPoint Step DriveQueue.ReduceProject(57728)
                        If lastPoint = DriveQueue.ReduceProject(57712) Then
                            value = outline.ReduceProject(innerIndex).lockInitialized - DriveQueue.aaa(57716)
                        Else
                            value = outline.ReduceProject(innerIndex).lockInitialized
                        End If
                        If innerIndex = DriveQueue.ReduceProject(57724) Then
                            sortValue = value
                        ElseIf value < sortValue Then
                            sortValue = value
                        End If
                    Next
                ElseIf mode = DriveQueue.ReduceProject(57732) Or mode = DriveQueue.ReduceProject(57736) Then
                    ' This branch takes the centre of the bounding box, which is the minimum plus
                    ' the span divided by a DriveQueue divisor on each axis, and keys on
                    ' BuilderContext of the VectorLoader terms of that centre's offset from two
                    ' DriveQueue.aaa coordinates.
                    maxX = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(57740)).lockInitialized
                    minX = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(57744)).lockInitialized
                    maxY = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(57748)).windowCollection
                    minY = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(57752)).windowCollection
                    For innerIndex = DriveQueue.ReduceProject(57756) To lastPoint Step DriveQueue.ReduceProject(57760)
                        centre = ImageService.ReduceProject(outline.ReduceProject(), innerIndex)
                        If centre.lockInitialized > maxX Then
                            maxX = centre.lockInitialized
                        End If
                        If centre.lockInitialized < minX Then
                            minX = centre.lockInitialized
                        End If
                        If centre.windowCollection > maxY Then
                            maxY = centre.windowCollection
                        End If
                        If centre.windowCollection < minY Then
                            minY = centre.windowCollection
                        End If
                    Next
                    centre = New AssemblyScope With {.lockInitialized = (maxX - minX) / DriveQueue.aaa(57764) + minX, .windowCollection = (maxY - minY) / DriveQueue.aaa(57772) + minY}
                    sortValue = BuilderContext.ReduceProject(VectorLoader.ReduceProject(centre.lockInitialized - DriveQueue.aaa(57780), DriveQueue.aaa(57788)) + VectorLoader.ReduceProject(centre.windowCollection - DriveQueue.aaa(57796), DriveQueue.aaa(57804)))
                ElseIf mode = DriveQueue.ReduceProject(57812) Or mode = DriveQueue.ReduceProject(57816) Then
                    ' Same bounding-box centre, but the x term is measured from maxRight plus a
                    ' DriveQueue.aaa offset, so this key is taken relative to the rightmost point
                    ' of all outlines rather than to a fixed x.
                    maxX = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(57820)).lockInitialized
                    minX = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(57824)).lockInitialized
                    maxY = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(57828)).windowCollection
                    minY = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(57832)).windowCollection
                    For innerIndex = DriveQueue.ReduceProject(57836) To lastPoint Step DriveQueue.ReduceProject(57840)
                        centre = ImageService.ReduceProject(outline.ReduceProject(), innerIndex)
                        If centre.lockInitialized > maxX Then
                            maxX = centre.lockInitialized
                        End If
                        If centre.lockInitialized < minX Then
                            minX = centre.lockInitialized
                        End If
                        If centre.windowCollection > maxY Then
                            maxY = centre.windowCollection
                        End If
                        If centre.windowCollection < minY Then
                            minY = centre.windowCollection
                        End If
                    Next
                    centre = New AssemblyScope With {.lockInitialized = (maxX - minX) / DriveQueue.aaa(57844) + minX, .windowCollection = (maxY - minY) / DriveQueue.aaa(57852) + minY}
                    sortValue = BuilderContext.ReduceProject(VectorLoader.ReduceProject(maxRight - centre.lockInitialized + DriveQueue.aaa(57860), DriveQueue.aaa(57868)) + VectorLoader.ReduceProject(centre.windowCollection - DriveQueue.aaa(57876), DriveQueue.aaa(57884)))
                End If
                ' For a mode outside these groups, sortValue is not set for this outline and keeps
                ' whatever the previous outline left in it.
                PaneOptions.ReduceProject(distances, sortValue)
            Next
            ' Bubble sort: passes repeat until one makes no swap, and each swap moves the key in
            ' distances and the outline in result together so they stay aligned; this group orders
            ' keys from low to high, the next one from high to low.
            If mode = DriveQueue.ReduceProject(57896) Or mode = DriveQueue.ReduceProject(57900) Or mode = DriveQueue.ReduceProject(57904) Or mode = DriveQueue.ReduceProject(57908) Then
                swapped = CBool(DriveQueue.ReduceProject(57912))
                While swapped
                    swapped = CBool(DriveQueue.ReduceProject(57916))
                    For outerIndex = DriveQueue.ReduceProject(57920) To lastOutline - DriveQueue.ReduceProject(57924) Step DriveQueue.ReduceProject(57952)
                        If DeviceService.ReduceProject(distances, outerIndex) > DeviceService.ReduceProject(distances, outerIndex + DriveQueue.ReduceProject(57928)) Then
                            value = DeviceService.ReduceProject(distances, outerIndex)
                            AddinDictionary.ReduceProject(distances, outerIndex, DeviceService.ReduceProject(distances, outerIndex + DriveQueue.ReduceProject(57932)))
                            AddinDictionary.ReduceProject(distances, outerIndex + DriveQueue.ReduceProject(57936), value)
                            outline = ConfigScope.ReduceProject(result, outerIndex)
                            SymbolEditor.ReduceProject(result, outerIndex, ConfigScope.ReduceProject(result, outerIndex + DriveQueue.ReduceProject(57940)))
                            SymbolEditor.ReduceProject(result, outerIndex + DriveQueue.ReduceProject(57944), outline)
                            swapped = CBool(DriveQueue.ReduceProject(57948))
                        End If
                    Next
                End While
            ElseIf mode = DriveQueue.ReduceProject(57956) Or mode = DriveQueue.ReduceProject(57960) Or mode = DriveQueue.ReduceProject(57964) Or mode = DriveQueue.ReduceProject(57968) Then
                swapped = CBool(DriveQueue.ReduceProject(57972))
                While swapped
                    swapped = CBool(DriveQueue.ReduceProject(57976))
                    For outerIndex = DriveQueue.ReduceProject(57980) To lastOutline - DriveQueue.ReduceProject(57984) Step DriveQueue.ReduceProject(58012)
                        If DeviceService.ReduceProject(distances, outerIndex) < DeviceService.ReduceProject(distances, outerIndex + DriveQueue.ReduceProject(57988)) Then
                            value = DeviceService.ReduceProject(distances, outerIndex)
                            AddinDictionary.ReduceProject(distances, outerIndex, DeviceService.ReduceProject(distances, outerIndex + DriveQueue.ReduceProject(57992)))
                            AddinDictionary.ReduceProject(distances, outerIndex + DriveQueue.ReduceProject(57996), value)
                            outline = ConfigScope.ReduceProject(result, outerIndex)
                            SymbolEditor.ReduceProject(result, outerIndex, ConfigScope.ReduceProject(result, outerIndex + DriveQueue.ReduceProject(58000)))
                            SymbolEditor.ReduceProject(result, outerIndex + DriveQueue.ReduceProject(58004), outline)
                            swapped = CBool(DriveQueue.ReduceProject(58008))
                        End If
                    Next
                End While
            End If
            ' Every non-path mode ends by chaining outlines from the first one through
            ' OrderByNearestCentre, so the sort mainly decides which outline starts the chain and
            ' how ties between equal centre distances fall.
            sorted = OrderByNearestCentre(result)
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            sorted = result
        End If
        Return sorted
    End Function

    'starting with the first outline, always take the outline whose centre is nearest to the last one
    Private Function OrderByNearestCentre(ByVal outlines As List(Of StubTable)) As List(Of StubTable)
        Dim centres As List(Of AssemblyScope)
        Dim distances As List(Of Double)
        Dim ordered As List(Of StubTable) = PaneSite.ReduceProject()
        centres = SelectionDictionary.ReduceProject()
        distances = WindowStack.ReduceProject()
        Dim outline As StubTable
        Dim current As AssemblyScope
        Dim nearestIndex As Integer
        Dim maxX, minX, maxY, minY As Double
        Dim outlineIndex, pointIndex, centreIndex, distanceIndex As Integer
        Dim point As AssemblyScope
        ' One bounding-box centre is built per outline, in the same order as outlines, so index k
        ' in centres and in outlines refers to the same outline.
        For outlineIndex = DriveQueue.ReduceProject(58016) To AssemblyCollection.ReduceProject(outlines) - DriveQueue.ReduceProject(58020) Step DriveQueue.ReduceProject(58068)
            outline = ConfigScope.ReduceProject(outlines, outlineIndex)
            maxX = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(58024)).lockInitialized
            minX = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(58028)).lockInitialized
            maxY = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(58032)).windowCollection
            minY = ImageService.ReduceProject(outline.ReduceProject(), DriveQueue.ReduceProject(58036)).windowCollection
            For pointIndex = DriveQueue.ReduceProject(58040) To MenuItemResolver.ReduceProject(outline.ReduceProject()) - DriveQueue.ReduceProject(58044) Step DriveQueue.ReduceProject(58048)
                current = ImageService.ReduceProject(outline.ReduceProject(), pointIndex)
                If current.lockInitialized > maxX Then
                    maxX = current.lockInitialized
                End If
                If current.lockInitialized < minX Then
                    minX = current.lockInitialized
                End If
                If current.windowCollection > maxY Then
                    maxY = current.windowCollection
                End If
                If current.windowCollection < minY Then
                    minY = current.windowCollection
                End If
            Next
            DatabaseManager.ReduceProject(centres, New AssemblyScope With {.lockInitialized = (maxX - minX) / DriveQueue.aaa(58052) + minX, .windowCollection = (maxY - minY) / DriveQueue.aaa(58060) + minY})
        Next
        ' The first outline starts the chain: its centre becomes the current position, and that
        ' index is dropped from both centres and outlines through RegistryService and PluginScope
        ' so the two lists stay aligned.
        StubToken.ReduceProject(ordered, ConfigScope.ReduceProject(outlines, DriveQueue.ReduceProject(58072)))
        current = ImageService.ReduceProject(centres, DriveQueue.ReduceProject(58076))
        RegistryService.ReduceProject(centres, DriveQueue.ReduceProject(58080))
        PluginScope.ReduceProject(outlines, DriveQueue.ReduceProject(58084))
        ' Each round refills distances from the current centre to every remaining centre and takes
        ' the smallest, with a strict comparison so the earlier remaining outline wins a tie. With
        ' centres (0, 0) first, then (5, 0) and (1, 0), the chain goes to (1, 0) and then to (5,
        ' 0).
        While MenuItemResolver.ReduceProject(centres) <> DriveQueue.ReduceProject(58136)
            FormConverter.ReduceProject(distances)
            For centreIndex = DriveQueue.ReduceProject(58088) To MenuItemResolver.ReduceProject(centres) - DriveQueue.ReduceProject(58092) Step DriveQueue.ReduceProject(58112)
                point = ImageService.ReduceProject(centres, centreIndex)
                PaneOptions.ReduceProject(distances, BuilderContext.ReduceProject(VectorLoader.ReduceProject(current.lockInitialized - point.lockInitialized, DriveQueue.aaa(58096)) + VectorLoader.ReduceProject(current.windowCollection - ImageService.ReduceProject(centres, centreIndex).windowCollection, DriveQueue.aaa(58104))))
            Next
            ' minX is reused here to hold the smallest distance found so far, not an x coordinate.
            minX = DeviceService.ReduceProject(distances, DriveQueue.ReduceProject(58116))
            nearestIndex = DriveQueue.ReduceProject(58120)
            For distanceIndex = DriveQueue.ReduceProject(58124) To TreeNodeScope.ReduceProject(distances) - DriveQueue.ReduceProject(58128) Step DriveQueue.ReduceProject(58132)
                If DeviceService.ReduceProject(distances, distanceIndex) < minX Then
                    nearestIndex = distanceIndex
                    minX = DeviceService.ReduceProject(distances, distanceIndex)
                End If
            Next
            current = ImageService.ReduceProject(centres, nearestIndex)
            StubToken.ReduceProject(ordered, ConfigScope.ReduceProject(outlines, nearestIndex))
            RegistryService.ReduceProject(centres, nearestIndex)
            PluginScope.ReduceProject(outlines, nearestIndex)
        End While
        Return ordered
    End Function

    'true when the point matches a pair of coordinates in the list
    Public Function ReduceProject(ByVal coordinates As List(Of Double), ByVal point As AssemblyScope) As Boolean
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Boolean
        Dim tolerance As Double
        Dim index, lastIndex As Integer
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            tolerance = DriveQueue.aaa(58140)
            ' The list is read as interleaved x and y values: x is compared with the entry at
            ' index and y with the entry a DriveQueue offset later, both within the DriveQueue.aaa
            ' tolerance, and the first match returns at once.
            lastIndex = TreeNodeScope.ReduceProject(coordinates) - DriveQueue.ReduceProject(58148)
            For index = DriveQueue.ReduceProject(58152) To lastIndex Step DriveQueue.ReduceProject(58164)
                If ClientDesigner.ReduceProject(point.lockInitialized - DeviceService.ReduceProject(coordinates, index)) < tolerance And ClientDesigner.ReduceProject(point.windowCollection - DeviceService.ReduceProject(coordinates, index + DriveQueue.ReduceProject(58156))) < tolerance Then
                    Return CBool(DriveQueue.ReduceProject(58160))
                End If
            Next
            result = CBool(DriveQueue.ReduceProject(58168))
        Else
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            ' The fallback also passes coordinates to FormConverter.ReduceProject, the call
            ' OrderByNearestCentre makes on distances before refilling it.
            FormConverter.ReduceProject(coordinates)
            result = CBool(DriveQueue.ReduceProject(58172))
        End If
        Return result
    End Function

    'the number in the text, allowing one decimal separator
    Public Function abh(ByVal text As String) As Double
        Dim number As String = ""
        Dim separators As Integer = DriveQueue.ReduceProject(58400)
        Dim firstIndex As Integer = DriveQueue.ReduceProject(58404)
        Dim index As Integer
        ' Each character must be a digit by ReferenceList's test or equal to one of the two
        ' OutlineProvider separator strings; any other character returns DriveQueue.aaa(58460) at
        ' once, so no partial number is ever produced.
        For index = firstIndex To PackageAttribute.ReduceProject(text) - DriveQueue.ReduceProject(58408) Step DriveQueue.ReduceProject(58468)
            If ReferenceList.ReduceProject(ImageProvider.ReduceProject(text, index)) Or DeviceLoader.ReduceProject(NetworkStack.ReduceProject(ImageProvider.ReduceProject(text, index)), OutlineProvider.ReduceProject(12900), CBool(DriveQueue.ReduceProject(58412))) = DriveQueue.ReduceProject(58416) Or DeviceLoader.ReduceProject(NetworkStack.ReduceProject(ImageProvider.ReduceProject(text, index)), OutlineProvider.ReduceProject(7744), CBool(DriveQueue.ReduceProject(58420))) = DriveQueue.ReduceProject(58424) Then
                ' Separators are counted as they are met, and once the count reaches the
                ' DriveQueue limit the method returns DriveQueue.aaa(58452) instead of appending
                ' the character.
                If DeviceLoader.ReduceProject(NetworkStack.ReduceProject(ImageProvider.ReduceProject(text, index)), OutlineProvider.ReduceProject(12900), CBool(DriveQueue.ReduceProject(58428))) = DriveQueue.ReduceProject(58432) Or DeviceLoader.ReduceProject(NetworkStack.ReduceProject(ImageProvider.ReduceProject(text, index)), OutlineProvider.ReduceProject(7744), CBool(DriveQueue.ReduceProject(58436))) = DriveQueue.ReduceProject(58440) Then
                    separators += DriveQueue.ReduceProject(58444)
                End If
                If separators < DriveQueue.ReduceProject(58448) Then
                    number = TreeNodeList.ReduceProject(number, NetworkStack.ReduceProject(ImageProvider.ReduceProject(text, index)))
                    Continue For
                End If
                Return DriveQueue.aaa(58452)
            End If
            Return DriveQueue.aaa(58460)
        Next
        ' Only text made entirely of accepted characters reaches the conversion through
        ' ContextDictionary.UnregisterProject and FormManager.ReduceProject.
        Return FormManager.ReduceProject(ContextDictionary.UnregisterProject(number))
    End Function

End Module
