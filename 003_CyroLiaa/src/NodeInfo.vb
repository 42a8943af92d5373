' Planar geometry and ordering for outlines held as WindowSite objects, each with a list of
' FormSerializer points whose lockInitialized and windowCollection fields serve as X and Y.
' Containment is decided by an angle-sum point-in-polygon test built from per-edge dot and cross
' products. The nesting entry point uses it to turn a flat list into ChildList trees and then
' rebuilds the tree level by level. The sorting entry point orders sites by frame crossings, a
' coordinate or a centre distance, and ends with a nearest-centre chain. Areas, segment distances,
' vector helpers, three quicksorts and string splicing and parsing helpers sit alongside; many
' methods first check Builder.fo, call DialogList.ReduceProject() while it is off, and if it stays
' off call ContextManager.ReduceProject with a new ToolboxSite and return a default, with
' thresholds, indexes and bounds taken from SolutionSite.ReduceProject and SolutionSite.aaa.
Option Compare Text

Partial Module NodeInfo
    ''' <summary>
    ''' Shares its name with the coordinate field of FormSerializer and other types; every use of
    ''' the name in this module is a qualified field access or, inside StreamQueue, that class's own
    ''' field, so none of them reads this constant.
    ''' </summary>
    Private Const lockInitialized As Double = 3.14159265358979

    ''' <summary>
    ''' Picks from x either the point with the largest windowCollection (Y) or the point with the
    ''' smallest lockInitialized (X), whichever lies nearer to o, and returns its index. Both
    ''' extremes are found in one pass, then the two squared distances to o are compared. On the
    ''' fallback path a SolutionSite value is returned instead of an index.
    ''' </summary>
    Public Function ReduceProject(ByVal o As FormSerializer, ByVal x As List(Of FormSerializer)) As Integer
        ' Guard shared by most methods here: when Builder.fo is off, DialogList.ReduceProject() is
        ' called and the flag is read again, so the fallback Else branch runs only if the flag is
        ' still off after that call.
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            ' s is the last position the scan visits: the list size from MenuItemTable less a
            ' SolutionSite offset.
            Dim s As Integer = MenuItemTable.ReduceProject(x) - SolutionSite.ReduceProject(53548)
            Dim c As FormSerializer
            Dim indexmn As Integer
            Dim mn As FormSerializer
            Dim indexmx As Integer
            Dim mx As FormSerializer
            Dim i As Integer

            For i = SolutionSite.ReduceProject(53552) To s Step SolutionSite.ReduceProject(53568)

                c = AssistantEventArgs.ReduceProject(x, i)

                ' The seeding iteration sets both extremes to c, but the indexes stored there come
                ' from SolutionSite values rather than from i, so an extreme that is never
                ' replaced reports that SolutionSite value.
                If i = SolutionSite.ReduceProject(53556) Then
                    indexmn = SolutionSite.ReduceProject(53560)
                    indexmx = SolutionSite.ReduceProject(53564)
                    mn = c
                    mx = c
                Else
                    ' Strict comparisons keep the earliest point when several points share the
                    ' extreme value.
                    If c.windowCollection > mx.windowCollection Then
                        mx = c
                        indexmx = i
                    End If
                    If c.lockInitialized < mn.lockInitialized Then
                        mn = c
                        indexmn = i
                    End If
                End If
            Next

            ' Squared distances are enough because only their order matters. With o=(3,5),
            ' mn=(0,3) and mx=(4,6): dmini = 3·3 + 2·2 = 13 and dmaxi = 1·1 + 1·1 = 2, so indexmx
            ' is returned.
            Dim dmini As Double = (o.lockInitialized - mn.lockInitialized) * (o.lockInitialized - mn.lockInitialized) + (o.windowCollection - mn.windowCollection) * (o.windowCollection - mn.windowCollection)
            Dim dmaxi As Double = (o.lockInitialized - mx.lockInitialized) * (o.lockInitialized - mx.lockInitialized) + (o.windowCollection - mx.windowCollection) * (o.windowCollection - mx.windowCollection)

            ' A tie, dmaxi equal to dmini, returns the smallest-X index.
            If dmaxi < dmini Then
                Return indexmx
            Else
                Return indexmn
            End If

        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.ReduceProject(53572)
        End If
    End Function

    ''' <summary>
    ''' Adds up outline areas over a tree of sites. For each site in o, abf computes the shoelace
    ''' area of curSlab.ReduceProject() and the value goes through EditorSerializer.ReduceProject,
    ''' the helper also applied to coordinate differences before tolerance tests. For each child
    ''' whose own ChildList is large enough, the method recurses on that ChildList, so each
    ''' recursive call sums the lists found below a child.
    ''' </summary>
    Function ReduceProject(ByVal o As List(Of WindowSite)) As Double
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            ' The running sum starts from a SolutionSite.aaa value, not from a literal.
            Dim sumMinBounds As Double = SolutionSite.aaa(54168)
            Dim x As Long
            Dim y As Long
            Dim curSlab As WindowSite
            Dim curWall As WindowSite

            For x = SolutionSite.ReduceProject(54176) To PluginInvoker.ReduceProject(o) - SolutionSite.ReduceProject(54180) Step SolutionSite.ReduceProject(54200)
                curSlab = LineStream.ReduceProject(o, CInt(x))
                sumMinBounds += EditorSerializer.ReduceProject(abf(curSlab.ReduceProject()))

                For y = SolutionSite.ReduceProject(54184) To PluginInvoker.ReduceProject(curSlab.ChildList) - SolutionSite.ReduceProject(54188) Step SolutionSite.ReduceProject(54196)

                    curWall = curSlab.GetChild(y)

                    ' Only children whose ChildList count exceeds a SolutionSite value are
                    ' descended into, which is also what ends the recursion at leaves.
                    If PluginInvoker.ReduceProject(curWall.ChildList) > SolutionSite.ReduceProject(54192) Then
                        sumMinBounds += ReduceProject(curWall.ChildList)
                    End If
                Next
            Next
            Return sumMinBounds
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.aaa(54204)
        End If
    End Function

    ''' <summary>
    ''' Rebuilds a command string. projectId is scanned from its end for one of two keywords from
    ''' VectorDesigner; at the match it is split into exiStr (left of the match) and cmdStr (right
    ''' of it), and pagesPerPage is stripped from cmdStr. Leading characters of cmdStr accepted by
    ''' BookmarkLayout.ReduceProject go into selPages and the rest becomes the tail.
    ''' AddinHelper.ReduceProject then joins exiStr, pagesPerPage, the converted selPages value plus
    ''' xDiff, and the tail.
    ''' </summary>
    Function ReduceProject(ByVal projectId As String, ByVal pagesPerPage As String, ByVal xDiff As Long) As String
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim exiStr As String = ""
            Dim cmdStr As String = ""
            Dim selPages As String = ""
            Dim nextIndex As Long
            Dim cmd As String
            For nextIndex = PartitionResolver.ReduceProject(projectId) To SolutionSite.ReduceProject(54816) Step SolutionSite.ReduceProject(54812) 'Пробегаем до ключевого слова
                cmd = TextFileSerializer.ReduceProject(projectId, CInt(nextIndex), SolutionSite.ReduceProject(54772))           'Получаем строку команды с конца (индекса)
                ' Either keyword counts as a match; the two DomainManager comparisons are joined
                ' with Or, which evaluates both.
                If DomainManager.ReduceProject(cmd, VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(54776) <> 0) = SolutionSite.ReduceProject(54780) Or DomainManager.ReduceProject(cmd, VectorDesigner.ReduceProject(8414), SolutionSite.ReduceProject(54784) <> 0) = SolutionSite.ReduceProject(54788) Then
                    ' Both pieces are measured from nextIndex, with SolutionSite offsets setting
                    ' where the split falls around the match.
                    exiStr = BitmapEditor.ReduceProject(projectId, CInt(nextIndex - SolutionSite.ReduceProject(54792)))
                    'Находим страницы (лист/и - чертежа)
                    cmdStr = SelectionInvoker.ReduceProject(projectId, CInt(PartitionResolver.ReduceProject(projectId) - nextIndex + SolutionSite.ReduceProject(54796)))

                    ' The argument shape matches Replace(text, find, replacement, start, count,
                    ' compare), with pagesPerPage as the text to find and an empty replacement.
                    cmdStr = WindowType.ReduceProject(cmdStr, pagesPerPage, "", SolutionSite.ReduceProject(54800), SolutionSite.ReduceProject(54804), CType(SolutionSite.ReduceProject(54808), CompareMethod))

                    ' The first match found ends the scan. If none is found, exiStr and cmdStr
                    ' stay empty and the second loop has nothing to read.
                    Exit For
                End If
            Next
            'ПОЛУЧАЕМ НАЗВАНИЯ СЛОЕВ (считываем по строке)
            projectId = ""
            Dim nextnext As Long
            ' projectId is reused to hold the tail; being ByVal, the caller's string is not
            ' changed. If every piece of cmdStr is accepted, the tail stays empty.
            For nextnext = SolutionSite.ReduceProject(54820) To PartitionResolver.ReduceProject(cmdStr) Step SolutionSite.ReduceProject(54832)
                cmd = TextFileSerializer.ReduceProject(cmdStr, CInt(nextnext), SolutionSite.ReduceProject(54824))
                If BookmarkLayout.ReduceProject(cmd) Then
                    selPages = NodeSerializer.ReduceProject(selPages, cmd)
                Else
                    ' The tail is everything from the first rejected piece onward, cut from the
                    ' right end of cmdStr with SelectionInvoker.
                    projectId = SelectionInvoker.ReduceProject(cmdStr, CInt(PartitionResolver.ReduceProject(cmdStr) - nextnext + SolutionSite.ReduceProject(54828)))
                    Exit For
                End If
            Next

            ' ControlStack.ReduceProject turns the gathered characters into a number before xDiff
            ' is added. If cmdStr is "12abc", each step reads one character and only digits are
            ' accepted, then selPages is "12", the tail is "abc", and with xDiff = 3 the value
            ' handed to MethodOptions.ReduceProject is 15.
            Return AddinHelper.ReduceProject(exiStr, pagesPerPage, MethodOptions.ReduceProject(ControlStack.ReduceProject(selPages) + xDiff), projectId)
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Same parse as the overload above, but the value inserted between pagesPerPage and the tail
    ''' is length itself; the characters in selPages only mark where the tail starts.
    ''' </summary>
    Function OrderBookmark(ByVal projectId As String, ByVal pagesPerPage As String, ByVal length As Long) As String
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim exiStr As String = ""
            Dim cmdStr As String = ""
            Dim selPages As String = ""
            Dim nextIndex As Long
            Dim cmd As String
            For nextIndex = PartitionResolver.ReduceProject(projectId) To SolutionSite.ReduceProject(54880) Step SolutionSite.ReduceProject(54876) 'Пробегаем до ключевого слова
                cmd = TextFileSerializer.ReduceProject(projectId, CInt(nextIndex), SolutionSite.ReduceProject(54836))           'Получаем строку команды с конца (индекса)
                If DomainManager.ReduceProject(cmd, VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(54840) <> 0) = SolutionSite.ReduceProject(54844) Or DomainManager.ReduceProject(cmd, VectorDesigner.ReduceProject(8414), SolutionSite.ReduceProject(54848) <> 0) = SolutionSite.ReduceProject(54852) Then
                    exiStr = BitmapEditor.ReduceProject(projectId, CInt(nextIndex - SolutionSite.ReduceProject(54856)))
                    'Находим страницы (лист/и - чертежа)
                    cmdStr = SelectionInvoker.ReduceProject(projectId, CInt(PartitionResolver.ReduceProject(projectId) - nextIndex + SolutionSite.ReduceProject(54860)))

                    cmdStr = WindowType.ReduceProject(cmdStr, pagesPerPage, "", SolutionSite.ReduceProject(54864), SolutionSite.ReduceProject(54868), CType(SolutionSite.ReduceProject(54872), CompareMethod))

                    Exit For
                End If
            Next
            'ПОЛУЧАЕМ НАЗВАНИЯ СЛОЕВ (считываем по строке)
            projectId = ""
            Dim nextnext As Long
            For nextnext = SolutionSite.ReduceProject(54884) To PartitionResolver.ReduceProject(cmdStr) Step SolutionSite.ReduceProject(54896)
                cmd = TextFileSerializer.ReduceProject(cmdStr, CInt(nextnext), SolutionSite.ReduceProject(54888))
                If BookmarkLayout.ReduceProject(cmd) Then
                    selPages = NodeSerializer.ReduceProject(selPages, cmd)
                Else
                    projectId = SelectionInvoker.ReduceProject(cmdStr, CInt(PartitionResolver.ReduceProject(cmdStr) - nextnext + SolutionSite.ReduceProject(54892)))
                    Exit For
                End If
            Next

            ' length takes the place of the parsed value here; selPages does not enter the result.
            Return AddinHelper.ReduceProject(exiStr, pagesPerPage, MethodOptions.ReduceProject(length), projectId)
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Signed area of an outline by the shoelace sum: each point's X is multiplied by the
    ''' difference between the Y values of its previous and next neighbours, with neighbour indexes
    ''' wrapping at both ends, and the total is divided by a SolutionSite value. Before summing, the
    ''' first point may be appended to the end, depending on whether the first and last points share
    ''' X or Y. The sign follows the winding direction of the points.
    ''' </summary>
    Function abf(ByVal pointsList As List(Of FormSerializer)) As Double
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim area As Double = SolutionSite.aaa(55552)
            Dim i As Integer
            Dim n As Integer = SolutionSite.ReduceProject(55560)
            ' points is both the list the sum reads and the list the closing point is appended to.
            Dim points As List(Of FormSerializer) = PathCollection.ReduceProject(pointsList)

            ' sameX and sameY are 1 when the first and last points share that coordinate and 0
            ' otherwise; the values they are compared with to decide the append come from
            ' SolutionSite.
            Dim sameX As Integer = If(AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(55564)).lockInitialized = AssistantEventArgs.ReduceProject(points, MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(55568)).lockInitialized, 1, 0)
            Dim sameY As Integer = If(AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(55576)).windowCollection = AssistantEventArgs.ReduceProject(points, MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(55580)).windowCollection, 1, 0)
            If sameX = SolutionSite.ReduceProject(55572) Or sameY = SolutionSite.ReduceProject(55584) Then
                'Добавляем первую точку в последние координаты
                QueueContext.ReduceProject(points, AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(55588)))
            End If

            ' n is read after the possible append, so it counts the closing point.
            n = MenuItemTable.ReduceProject(points)

            ' Lists at or below a SolutionSite size limit return a SolutionSite value without
            ' summing.
            If n <= SolutionSite.ReduceProject(55592) Then
                Return SolutionSite.aaa(55596)
            End If

            For i = SolutionSite.ReduceProject(55604) To n - SolutionSite.ReduceProject(55608) Step SolutionSite.ReduceProject(55644)
                ' The first and last positions need their own neighbour rules: the first takes its
                ' previous neighbour from the end of the list, and the last takes its next
                ' neighbour from the start.
                If i = SolutionSite.ReduceProject(55612) Then
                    'Для первой точки
                    area += AssistantEventArgs.ReduceProject(points, i).lockInitialized * (AssistantEventArgs.ReduceProject(points, n - SolutionSite.ReduceProject(55616)).windowCollection - AssistantEventArgs.ReduceProject(points, i + SolutionSite.ReduceProject(55620)).windowCollection)
                ElseIf i = n - SolutionSite.ReduceProject(55624) Then
                    'Для последней точки
                    area += AssistantEventArgs.ReduceProject(points, i).lockInitialized * (AssistantEventArgs.ReduceProject(points, i - SolutionSite.ReduceProject(55628)).windowCollection - AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(55632)).windowCollection)
                Else 'Все остальное
                    ' With immediate neighbours, the square (0,0),(1,0),(1,1),(0,1) gives the
                    ' terms 0·(1−0)=0, 1·(0−1)=−1, 1·(0−1)=−1 and 0·(1−0)=0, a sum of −2 before
                    ' the division. Appending (0,0) again leaves the total at −2, because the
                    ' duplicate only shifts which term carries the first point's contribution.
                    area += AssistantEventArgs.ReduceProject(points, i).lockInitialized * (AssistantEventArgs.ReduceProject(points, i - SolutionSite.ReduceProject(55636)).windowCollection - AssistantEventArgs.ReduceProject(points, i + SolutionSite.ReduceProject(55640)).windowCollection)
                End If
            Next
            area /= SolutionSite.aaa(55648)

            Return area
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.aaa(55656)
        End If
    End Function

    ''' <summary>
    ''' Builds a containment tree from a flat list of outlines. The first double loop takes out of
    ''' filterList every site lying inside another site of vertexList. The second loop adds each
    ''' contained site to the ChildList of every remaining outermost site that holds it. vertexList
    ''' then becomes filterList for the caller, the children of each top-level site are nested by a
    ''' recursive call, and the call entered with the chosen f runs the private pass that takes
    ''' filteredVertices.
    ''' </summary>
    Function ReduceProject(ByRef vertexList As List(Of WindowSite), ByRef f As Long) As List(Of WindowSite)
        ' This entry point tests DialogList.ReduceProject()'s return value directly instead of
        ' Builder.fo.
        If DialogList.ReduceProject() Then
            Dim filterList As List(Of WindowSite) = DirectoryService.ReduceProject(vertexList)
            Dim filteredVertices As List(Of WindowSite) = DriveDictionary.ReduceProject()
            Dim Px As New WindowSite
            Dim Py As New WindowSite
            Dim startF As Long = f
            Dim p As Integer
            Dim i As Integer

            For p = SolutionSite.ReduceProject(55664) To PluginInvoker.ReduceProject(vertexList) - SolutionSite.ReduceProject(55668) Step SolutionSite.ReduceProject(55684)
                Px = LineStream.ReduceProject(vertexList, p)
                For i = SolutionSite.ReduceProject(55672) To PluginInvoker.ReduceProject(vertexList) - SolutionSite.ReduceProject(55676) Step SolutionSite.ReduceProject(55680)
                    Py = LineStream.ReduceProject(vertexList, i)

                    ' OrderBookmark(Px, Py) checks each point of Py against Px's outline; pairs
                    ' whose point lists UnregisterProject reports True for are skipped.
                    If OrderBookmark(Px, Py) = True Then
                        If UnregisterProject(Px.ReduceProject(), Py.ReduceProject()) = False Then
                            ' A site contained in any other site is taken out of filterList, so
                            ' only outermost sites remain in it.
                            EditorProvider.ReduceProject(filterList, Py)
                        End If
                    End If
                Next
            Next

            For p = SolutionSite.ReduceProject(55688) To PluginInvoker.ReduceProject(filterList) - SolutionSite.ReduceProject(55692) Step SolutionSite.ReduceProject(55708)
                Px = LineStream.ReduceProject(filterList, p)
                For i = SolutionSite.ReduceProject(55696) To PluginInvoker.ReduceProject(vertexList) - SolutionSite.ReduceProject(55700) Step SolutionSite.ReduceProject(55704)
                    Py = LineStream.ReduceProject(vertexList, i)

                    If OrderBookmark(Px, Py) = True Then
                        If UnregisterProject(Px.ReduceProject(), Py.ReduceProject()) = False Then
                            ' Each outermost site collects every site it contains, at all depths.
                            ' If A holds B and B holds C, A.ChildList gets both B and C here, and
                            ' the recursive call on that list drops C as contained in B and
                            ' attaches C to B.
                            PartitionManager.ReduceProject(Px.ChildList, Py)
                        End If
                    End If
                Next
            Next

            ' vertexList is ByRef, so the caller's variable now refers to the list of outermost
            ' sites.
            vertexList = filterList

            For p = SolutionSite.ReduceProject(55712) To PluginInvoker.ReduceProject(vertexList) - SolutionSite.ReduceProject(55716) Step SolutionSite.ReduceProject(55728)

                Px = LineStream.ReduceProject(vertexList, p)

                If PluginInvoker.ReduceProject(Px.ChildList) > SolutionSite.ReduceProject(55720) Then
                    ' f is ByRef in the recursive call too, so increments made deeper are visible
                    ' here and to later siblings; f is a running count over the whole recursion,
                    ' not a depth.
                    f += SolutionSite.ReduceProject(55724)
                    Dim children As List(Of WindowSite) = Px.ChildList
                    ' With f declared Long, this call binds to this overload and not to the
                    ' Integer-mode sorter. children is ByRef, so the call replaces it with its own
                    ' filtered list; ChildList is then set to the returned list.
                    Dim ordered As List(Of WindowSite) = ReduceProject(children, f)
                    Px.ChildList = children
                    Px.ChildList = ordered
                End If

            Next

            Dim filtered As List(Of WindowSite) = filterList

            ' startF is f as it was on entry. The final pass runs when that value equals the
            ' SolutionSite value, and its result replaces the plain filtered list.
            If startF = SolutionSite.ReduceProject(55732) Then
                ' filteredVertices starts as the fresh list from DriveDictionary.ReduceProject()
                ' and is filled by that pass; CLng selects the Long overload.
                filtered = ReduceProject(filterList, filteredVertices, CLng(SolutionSite.ReduceProject(55736)))
            End If

            Return filtered
        Else
            ' The fallback returns a fresh list and leaves vertexList and f as they were.
            Dim emptyList As List(Of WindowSite) = DriveDictionary.ReduceProject()
            ContextManager.ReduceProject(New ToolboxSite())
            Return emptyList
        End If
    End Function

    ''' <summary>
    ''' Reports whether the points of s pass the point-in-polygon test against w's outline. Both
    ''' outlines are copied into FormSerializer arrays, the form the array-based test takes, and
    ''' each point of s is tested in turn. The first point found outside sets the result and stops
    ''' the scan.
    ''' </summary>
    Private Function OrderBookmark(ByVal w As WindowSite, ByVal s As WindowSite) As Boolean
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim outA As Boolean = SolutionSite.ReduceProject(55740) <> 0
            Dim inside As Boolean
            Dim i As Integer

            Dim aLength As Integer = MenuItemTable.ReduceProject(w.ReduceProject()) - SolutionSite.ReduceProject(55744)
            Dim bLength As Integer = MenuItemTable.ReduceProject(s.ReduceProject()) - SolutionSite.ReduceProject(55748)

            ' Writing a(i).lockInitialized into a freshly dimensioned array requires the elements
            ' to exist already, which holds when FormSerializer is a Structure.
            Dim a(aLength) As FormSerializer
            Dim b(bLength) As FormSerializer
            For i = SolutionSite.ReduceProject(55760) To aLength Step SolutionSite.ReduceProject(55764)
                a(i).lockInitialized = w.GetPoint(i).lockInitialized
                a(i).windowCollection = w.GetPoint(i).windowCollection
            Next
            For i = SolutionSite.ReduceProject(55768) To bLength Step SolutionSite.ReduceProject(55772)
                b(i).lockInitialized = s.GetPoint(i).lockInitialized
                b(i).windowCollection = s.GetPoint(i).windowCollection
            Next

            ' Only the points of s are tested against w, so the relation is one-way: swapping w
            ' and s can change the answer.
            For i = SolutionSite.ReduceProject(55776) To bLength Step SolutionSite.ReduceProject(55784)
                inside = ReduceProject(a, b(i).lockInitialized, b(i).windowCollection)
                If Not inside Then
                    outA = SolutionSite.ReduceProject(55780) <> 0
                    Exit For
                End If
            Next

            Return outA
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.ReduceProject(55788) <> 0
        End If
    End Function

    ''' <summary>
    ''' Tells whether vertexList converts to a Double through SelectionSerializer,
    ''' Builder.UnregisterProject and ViewList.ReduceProject. The converted value plays no further
    ''' part; only whether the chain throws decides the result. Input that
    ''' AssistantAttribute.ReduceProject matches against the empty string returns early with its own
    ''' SolutionSite value, before any conversion is tried.
    ''' </summary>
    Function ReduceProject(ByVal vertexList As Object) As Boolean
        Try
            If AssistantAttribute.ReduceProject(vertexList, "", SolutionSite.ReduceProject(55792) <> 0) Then
                Return SolutionSite.ReduceProject(55796) <> 0
            End If

            ' Only the exceptions this chain may raise affect the result.
            Dim value As Double = ViewList.ReduceProject(Builder.UnregisterProject(SelectionSerializer.ReduceProject(vertexList)))
            Return SolutionSite.ReduceProject(55800) <> 0
        Catch ex As Exception
            Return SolutionSite.ReduceProject(55804) <> 0
        End Try
    End Function

    ''' <summary>
    ''' Same test as the overload above, for conversion to Integer through
    ''' CommandTable.ReduceProject and FormType.ReduceProject.
    ''' </summary>
    Function OrderBookmark(ByVal vertexList As Object) As Boolean
        Try
            If AssistantAttribute.ReduceProject(vertexList, "", SolutionSite.ReduceProject(55808) <> 0) Then
                Return SolutionSite.ReduceProject(55812) <> 0
            End If

            Dim pLayer As Integer = FormType.ReduceProject(CommandTable.ReduceProject(vertexList))
            Return SolutionSite.ReduceProject(55816) <> 0
        Catch ex As Exception
            Return SolutionSite.ReduceProject(55820) <> 0
        End Try
    End Function

    ''' <summary>
    ''' Same test again, for conversion to Boolean through ServerAttribute.ReduceProject.
    ''' </summary>
    Function UnregisterProject(ByVal vertexList As Object) As Boolean
        Try
            If AssistantAttribute.ReduceProject(vertexList, "", SolutionSite.ReduceProject(55824) <> 0) Then
                Return SolutionSite.ReduceProject(55828) <> 0
            End If

            Dim pLayer As Boolean = ServerAttribute.ReduceProject(CommandTable.ReduceProject(vertexList))
            Return SolutionSite.ReduceProject(55832) <> 0
        Catch ex As Exception
            Return SolutionSite.ReduceProject(55836) <> 0
        End Try
    End Function

    ''' <summary>
    ''' Quicksort on points that keeps vertexList aligned: every swap in points is repeated at the
    ''' same indexes in vertexList, so vertexList(k) stays paired with points(k). The pivot is read
    ''' at (p + r) \ a SolutionSite divisor. i and j move inward while
    ''' RegistrySerializer.ReduceProject compares against the pivot, with i kept at most r and j at
    ''' least p. The pairs at i and j are then swapped and both indexes step, and the ranges [p, j]
    ''' and [i, r] are sorted recursively.
    ''' </summary>
    Sub ReduceProject(ByRef points As Double(), ByRef vertexList As FormSerializer(), ByVal p As Long, ByVal r As Long)
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim t As FormSerializer
            Dim i As Long = p
            Dim j As Long = r

            ' The pivot is a Double boxed into an Object, which holds a copy, so later swaps
            ' inside points do not change it.
            Dim pivot As Object = points(CInt((p + r) \ SolutionSite.ReduceProject(55840)))

            While i <= j
                ' DialogService.ReduceProject receives the comparison and the bound test as
                ' arguments, so both are evaluated before the call; the bound test limits how far
                ' i moves, not whether points(i) is read.
                While ComponentToken.ReduceProject(DialogService.ReduceProject(RegistrySerializer.ReduceProject(points(CInt(i)), pivot, SolutionSite.ReduceProject(55848) <> 0), i < r))
                    i += SolutionSite.ReduceProject(55844)
                End While
                While ComponentToken.ReduceProject(DialogService.ReduceProject(RegistrySerializer.ReduceProject(pivot, points(CInt(j)), SolutionSite.ReduceProject(55856) <> 0), j > p))
                    j -= SolutionSite.ReduceProject(55852)
                End While
                If i <= j Then
                    Dim tmp As Object = points(CInt(i))
                    t = vertexList(CInt(i))

                    points(CInt(i)) = points(CInt(j))
                    vertexList(CInt(i)) = vertexList(CInt(j))
                    ' tmp is a boxed Double; the value stored back at j passes through
                    ' IconSite.ReduceProject.
                    points(CInt(j)) = IconSite.ReduceProject(tmp)
                    vertexList(CInt(j)) = t

                    i += SolutionSite.ReduceProject(55860)
                    j -= SolutionSite.ReduceProject(55864)
                End If
            End While

            ' When i and j have crossed, these tests skip recursion into ranges with fewer than
            ' two elements.
            If p < j Then
                ReduceProject(points, vertexList, p, j)
            End If
            If i < r Then
                ReduceProject(points, vertexList, i, r)
            End If
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            ' The fallback sets the caller's vertexList to Nothing, since it is ByRef; points is
            ' left as it is.
            vertexList = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same quicksort over an Object array. The pivot and every stored value pass through
    ''' CommandTable.ReduceProject, and the fallback sets the caller's array to Nothing.
    ''' </summary>
    Sub ReduceProject(ByRef vertexList As Object(), ByVal p As Long, ByVal r As Long)
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim i As Long = p
            Dim j As Long = r

            Dim pivot As Object = CommandTable.ReduceProject(vertexList(CInt((p + r) \ SolutionSite.ReduceProject(55868))))

            While i <= j
                While ComponentToken.ReduceProject(DialogService.ReduceProject(RegistrySerializer.ReduceProject(vertexList(CInt(i)), pivot, SolutionSite.ReduceProject(55876) <> 0), i < r))
                    i += SolutionSite.ReduceProject(55872)
                End While
                While ComponentToken.ReduceProject(DialogService.ReduceProject(RegistrySerializer.ReduceProject(pivot, vertexList(CInt(j)), SolutionSite.ReduceProject(55884) <> 0), j > p))
                    j -= SolutionSite.ReduceProject(55880)
                End While
                If i <= j Then
                    Dim tmp As Object = CommandTable.ReduceProject(vertexList(CInt(i)))
                    vertexList(CInt(i)) = CommandTable.ReduceProject(vertexList(CInt(j)))
                    vertexList(CInt(j)) = CommandTable.ReduceProject(tmp)
                    i += SolutionSite.ReduceProject(55888)
                    j -= SolutionSite.ReduceProject(55892)
                End If
            End While

            If p < j Then
                ReduceProject(vertexList, p, j)
            End If
            If i < r Then
                ReduceProject(vertexList, i, r)
            End If
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            vertexList = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same quicksort for AssistantSettings elements, ordered by their lockInitialized field. Whole
    ''' elements are swapped, so each element keeps its other fields.
    ''' </summary>
    Sub ReduceProject(ByRef vertexList As AssistantSettings(), ByVal p As Long, ByVal r As Long)
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim i As Long = p
            Dim j As Long = r

            Dim pivot As Object = CommandTable.ReduceProject(vertexList(CInt((p + r) \ SolutionSite.ReduceProject(55896))).lockInitialized)

            While i <= j
                While ComponentToken.ReduceProject(DialogService.ReduceProject(RegistrySerializer.ReduceProject(vertexList(CInt(i)).lockInitialized, pivot, SolutionSite.ReduceProject(55904) <> 0), i < r))
                    i += SolutionSite.ReduceProject(55900)
                End While
                While ComponentToken.ReduceProject(DialogService.ReduceProject(RegistrySerializer.ReduceProject(pivot, vertexList(CInt(j)).lockInitialized, SolutionSite.ReduceProject(55912) <> 0), j > p))
                    j -= SolutionSite.ReduceProject(55908)
                End While
                If i <= j Then
                    Dim tmp As AssistantSettings = vertexList(CInt(i))
                    vertexList(CInt(i)) = vertexList(CInt(j))
                    vertexList(CInt(j)) = tmp
                    i += SolutionSite.ReduceProject(55916)
                    j -= SolutionSite.ReduceProject(55920)
                End If
            End While

            If p < j Then
                ReduceProject(vertexList, p, j)
            End If
            If i < r Then
                ReduceProject(vertexList, i, r)
            End If
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            vertexList = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rotates a point list so that position y comes first. The points before y are gathered in
    ''' headPoints, y and everything after it go into sortedPoints, and headPoints is appended after
    ''' them unless y equals a SolutionSite value. For A,B,C,D with y at C, headPoints is A,B,
    ''' sortedPoints is C,D, and the result is C,D,A,B.
    ''' </summary>
    Function ReduceProject(ByRef vertexList As List(Of FormSerializer), ByVal y As Integer) As List(Of FormSerializer)
        ' Created before the guard, so the fallback path returns this same object.
        Dim sortedPoints As List(Of FormSerializer) = SelectionToken.ReduceProject()
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim headPoints As List(Of FormSerializer) = SelectionToken.ReduceProject()
            Dim i As Integer
            Dim last As Integer = MenuItemTable.ReduceProject(vertexList) - SolutionSite.ReduceProject(55924)
            For i = SolutionSite.ReduceProject(55928) To y - SolutionSite.ReduceProject(55932) Step SolutionSite.ReduceProject(55936)
                QueueContext.ReduceProject(headPoints, AssistantEventArgs.ReduceProject(vertexList, i))
            Next
            QueueContext.ReduceProject(sortedPoints, AssistantEventArgs.ReduceProject(vertexList, y))
            For i = y + SolutionSite.ReduceProject(55940) To MenuItemTable.ReduceProject(vertexList) - SolutionSite.ReduceProject(55944) Step SolutionSite.ReduceProject(55948)
                QueueContext.ReduceProject(sortedPoints, AssistantEventArgs.ReduceProject(vertexList, i))
            Next
            If y <> SolutionSite.ReduceProject(55952) Then
                PackageLoader.ReduceProject(sortedPoints, headPoints)
            End If
            Return sortedPoints
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return sortedPoints
        End If

    End Function

    ''' <summary>
    ''' Returns a reversed copy of the array. The result is sized by the bound
    ''' ReferenceConverter.ReduceProject gives for vertexList, and element i goes to position bound
    ''' − i. If that bound is 2 and the lower bound from DatabaseTable is 0, then P, Q, R at 0..2
    ''' become R, Q, P. On the fallback path the result is Nothing.
    ''' </summary>
    Function ReduceProject(ByRef vertexList() As FormSerializer) As FormSerializer()
        Dim reducedVertex() As FormSerializer = Nothing
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim i As Integer

            ReDim reducedVertex(ReferenceConverter.ReduceProject(vertexList, SolutionSite.ReduceProject(55956)))

            For i = DatabaseTable.ReduceProject(vertexList, SolutionSite.ReduceProject(55964)) To ReferenceConverter.ReduceProject(vertexList, SolutionSite.ReduceProject(55968)) Step SolutionSite.ReduceProject(55976)
                reducedVertex(ReferenceConverter.ReduceProject(vertexList, SolutionSite.ReduceProject(55972)) - i) = vertexList(i)
            Next

            Return reducedVertex
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return reducedVertex
        End If
    End Function

    ''' <summary>
    ''' Compares two point lists. Lists of different size give one SolutionSite result at once. For
    ''' lists of equal size each point of o is passed with x to abg, and the first point whose abg
    ''' result equals a SolutionSite value sets the result and ends the scan.
    ''' </summary>
    Friend Function UnregisterProject(ByVal o As List(Of FormSerializer), ByVal x As List(Of FormSerializer)) As Boolean
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim rev As Boolean = SolutionSite.ReduceProject(55980) <> 0

            If MenuItemTable.ReduceProject(o) = MenuItemTable.ReduceProject(x) Then

                Dim i As Integer
                Dim c As FormSerializer

                For i = SolutionSite.ReduceProject(55984) To MenuItemTable.ReduceProject(o) - SolutionSite.ReduceProject(55988) Step SolutionSite.ReduceProject(56000)
                    c = AssistantEventArgs.ReduceProject(o, i)

                    If abg(x, c) = SolutionSite.ReduceProject(55992) Then
                        rev = SolutionSite.ReduceProject(55996) <> 0
                        Exit For
                    End If

                Next

            Else

                rev = SolutionSite.ReduceProject(56004) <> 0

            End If

            Return rev

        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.ReduceProject(56008) <> 0
        End If
    End Function

    ''' <summary>
    ''' Walks a containment tree and rebuilds it, with posL = f Mod a SolutionSite value choosing
    ''' the mode for this level. When posL matches, each site is copied into curPoint with its
    ''' outline (GeneralList) and lockInitialized, its children are processed one level deeper with
    ''' f plus a SolutionSite step, and a Clone goes into filteredVertices, which is ByRef and
    ''' shared by the whole recursion; that shared list is returned. Otherwise each site is rebuilt
    ''' in tmpPoint and a CopyWithChildren goes into the local fV, which is returned.
    ''' </summary>
    Private Function ReduceProject(ByVal vertices As List(Of WindowSite), ByRef filteredVertices As List(Of WindowSite), ByVal f As Long) As List(Of WindowSite)
        Dim fV As List(Of WindowSite) = DriveDictionary.ReduceProject()
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            ' One curPoint and one tmpPoint are reused for every iteration, so each is copied
            ' (Clone or CopyWithChildren) before ClearChildren resets it.
            Dim curPoint As New WindowSite
            Dim tmpPoint As New WindowSite

            Dim i As Long = f
            Dim posL As Integer = CInt(i Mod SolutionSite.ReduceProject(56012))
            Dim index As Long

            If posL = SolutionSite.ReduceProject(56016) Then
                Dim lastIndex As Long = PluginInvoker.ReduceProject(vertices) - SolutionSite.ReduceProject(56020)
                Dim filteredCount As Long = PluginInvoker.ReduceProject(filteredVertices)

                For index = SolutionSite.ReduceProject(56024) To PluginInvoker.ReduceProject(vertices) - SolutionSite.ReduceProject(56028) Step SolutionSite.ReduceProject(56040)
                    curPoint.GeneralList = LineStream.ReduceProject(vertices, CInt(index)).ReduceProject()
                    curPoint.lockInitialized = CommandTable.ReduceProject(LineStream.ReduceProject(vertices, CInt(index)).lockInitialized)

                    If PluginInvoker.ReduceProject(LineStream.ReduceProject(vertices, CInt(index)).ChildList) > SolutionSite.ReduceProject(56032) Then
                        ' curPoint first takes the source site's ChildList and then the list
                        ' returned by the deeper call, which becomes its children in the Clone.
                        curPoint.ChildList = LineStream.ReduceProject(vertices, CInt(index)).ChildList
                        curPoint.ChildList = ReduceProject(curPoint.ChildList, filteredVertices, i + SolutionSite.ReduceProject(56036))
                    End If

                    ' Clone is taken after the children are set and before ClearChildren, so the
                    ' stored copy keeps this site's processed children.
                    PartitionManager.ReduceProject(filteredVertices, curPoint.Clone())

                    curPoint.ClearChildren()
                Next

                Return filteredVertices
            Else
                For index = SolutionSite.ReduceProject(56044) To PluginInvoker.ReduceProject(vertices) - SolutionSite.ReduceProject(56048) Step SolutionSite.ReduceProject(56060)
                    tmpPoint.GeneralList = LineStream.ReduceProject(vertices, CInt(index)).ReduceProject()
                    tmpPoint.lockInitialized = CommandTable.ReduceProject(LineStream.ReduceProject(vertices, CInt(index)).lockInitialized)

                    If PluginInvoker.ReduceProject(LineStream.ReduceProject(vertices, CInt(index)).ChildList) > SolutionSite.ReduceProject(56052) Then
                        tmpPoint.ChildList = LineStream.ReduceProject(vertices, CInt(index)).ChildList
                        ' The deeper call adds its own copies to the shared filteredVertices;
                        ' tmpPoint keeps the source ChildList, which CopyWithChildren carries into
                        ' fV.
                        Dim children As List(Of WindowSite) = ReduceProject(tmpPoint.ChildList, filteredVertices, i + SolutionSite.ReduceProject(56056))
                    End If

                    PartitionManager.ReduceProject(fV, tmpPoint.CopyWithChildren())

                    tmpPoint.ClearChildren()
                Next

                Return fV
            End If
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            ' The fallback passes both input lists to PcitureInvoker.ReduceProject, including the
            ' caller's filteredVertices, and returns the fresh fV.
            PcitureInvoker.ReduceProject(vertices)
            PcitureInvoker.ReduceProject(filteredVertices)
            Return fV
        End If

    End Function

    ''' <summary>
    ''' Point-in-polygon test by angle sum. For each edge, including the closing edge from the last
    ''' point back to the first, the six-Double helper gives the angle term for (px, py) between the
    ''' edge's ends. The point counts as inside when the sum, passed through
    ''' EditorSerializer.ReduceProject, exceeds a SolutionSite threshold.
    ''' </summary>
    Public Function ReduceProject(ByVal polygon As FormSerializer(), ByVal px As Double, ByVal py As Double) As Boolean
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim last As Integer = ReferenceConverter.ReduceProject(polygon, SolutionSite.ReduceProject(56064))
            ' The closing edge is added first, so the loop only has to cover consecutive pairs.
            Dim angle As Double = ReduceProject(polygon(last).lockInitialized, polygon(last).windowCollection, px, py, polygon(SolutionSite.ReduceProject(56068)).lockInitialized, polygon(SolutionSite.ReduceProject(56072)).windowCollection)
            Dim i As Integer
            For i = SolutionSite.ReduceProject(56076) To last - SolutionSite.ReduceProject(56080) Step SolutionSite.ReduceProject(56092)
                angle += ReduceProject(polygon(i).lockInitialized, polygon(i).windowCollection, px, py, polygon(i + SolutionSite.ReduceProject(56084)).lockInitialized, polygon(i + SolutionSite.ReduceProject(56088)).windowCollection)
            Next
            Return EditorSerializer.ReduceProject(angle) > SolutionSite.aaa(56096)
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.ReduceProject(56104) <> 0
        End If
    End Function

    ''' <summary>
    ''' List form of the same test: the outline is read through AssistantEventArgs.ReduceProject and
    ''' the point is a FormSerializer.
    ''' </summary>
    Public Function ReduceProject(ByVal polygon As List(Of FormSerializer), ByVal point As FormSerializer) As Boolean
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim last As Integer = MenuItemTable.ReduceProject(polygon) - SolutionSite.ReduceProject(56108)
            Dim angle As Double = ReduceProject(AssistantEventArgs.ReduceProject(polygon, last).lockInitialized, AssistantEventArgs.ReduceProject(polygon, last).windowCollection, point.lockInitialized, point.windowCollection, AssistantEventArgs.ReduceProject(polygon, SolutionSite.ReduceProject(56112)).lockInitialized, AssistantEventArgs.ReduceProject(polygon, SolutionSite.ReduceProject(56116)).windowCollection)
            Dim i As Integer
            For i = SolutionSite.ReduceProject(56120) To last - SolutionSite.ReduceProject(56124) Step SolutionSite.ReduceProject(56136)
                angle += ReduceProject(AssistantEventArgs.ReduceProject(polygon, i).lockInitialized, AssistantEventArgs.ReduceProject(polygon, i).windowCollection, point.lockInitialized, point.windowCollection, AssistantEventArgs.ReduceProject(polygon, i + SolutionSite.ReduceProject(56128)).lockInitialized, AssistantEventArgs.ReduceProject(polygon, i + SolutionSite.ReduceProject(56132)).windowCollection)
            Next
            Return EditorSerializer.ReduceProject(angle) > SolutionSite.aaa(56140)
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.ReduceProject(56148) <> 0
        End If
    End Function

    ''' <summary>
    ''' Tells whether two outlines relate by containment in either direction. Point lists that
    ''' UnregisterProject reports True for return at once. Otherwise the result depends on whether
    ''' any point of w falls inside s or any point of s inside w, using the list-based test. Unlike
    ''' the one-way check used for nesting, a single vertex on either side is enough here.
    ''' </summary>
    Friend Function DisposeAspect(ByVal w As WindowSite, ByVal s As WindowSite) As Boolean
        If UnregisterProject(w.ReduceProject(), s.ReduceProject()) Then Return SolutionSite.ReduceProject(56152) <> 0

        For Each a As FormSerializer In w.ReduceProject()
            If ReduceProject(s.ReduceProject(), a) Then
                Return SolutionSite.ReduceProject(56156) <> 0
            End If
        Next
        For Each b As FormSerializer In s.ReduceProject()
            If ReduceProject(w.ReduceProject(), b) Then
                Return SolutionSite.ReduceProject(56160) <> 0
            End If
        Next
        Return SolutionSite.ReduceProject(56164) <> 0

    End Function

    ''' <summary>
    ''' Angle term for the point (y, u) between (w, s) and (i, h): a is the dot product and b the
    ''' cross product of the vectors from (y, u) to those two points, and
    ''' AddinSerializer.ReduceProject combines them with the cross product first. For (w,s)=(1,0),
    ''' (y,u)=(0,0) and (i,h)=(0,1), a = 0 and b = 1.
    ''' </summary>
    Friend Function ReduceProject(ByVal w As Double, ByVal s As Double, ByVal y As Double, ByVal u As Double, ByVal i As Double, ByVal h As Double) As Double
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim a As Double = OrderBookmark(w, s, y, u, i, h)
            Dim b As Double = UnregisterProject(w, s, y, u, i, h)
            Return AddinSerializer.ReduceProject(b, a)
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.aaa(56168)
        End If

    End Function

    ''' <summary>
    ''' Dot product of (w − y, s − u) and (i − y, h − u); the second vector's components are named
    ''' y1 and y2 here.
    ''' </summary>
    Private Function OrderBookmark(ByVal w As Double, ByVal s As Double, ByVal y As Double, ByVal u As Double, ByVal i As Double, ByVal h As Double) As Double
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim x1 As Double = w - y
            Dim x2 As Double = s - u
            Dim y1 As Double = i - y
            Dim y2 As Double = h - u

            Return x1 * y1 + x2 * y2
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.aaa(56176)
        End If
    End Function

    ''' <summary>
    ''' Cross product x1·y2 − x2·y1 of the same two vectors; its sign tells on which side of the
    ''' first vector the second lies. With x1=1, x2=0, y1=0 and y2=1 it gives 1.
    ''' </summary>
    Private Function UnregisterProject(ByVal w As Double, ByVal s As Double, ByVal y As Double, ByVal u As Double, ByVal i As Double, ByVal h As Double) As Double
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim x1 As Double = w - y
            Dim x2 As Double = s - u
            Dim y1 As Double = i - y
            Dim y2 As Double = h - u

            Return x1 * y2 - x2 * y1
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.aaa(56184)
        End If
    End Function

#Region "Разность двух векторов"

    ''' <summary>
    ''' Returns v − u per coordinate, the vector from u to v, without setting urlInstance. u=(1,2)
    ''' and v=(4,6) give (3,4).
    ''' </summary>
    Friend Function ReduceProject(ByVal u As FormSerializer, ByVal v As FormSerializer) As FormSerializer
        Dim ot As FormSerializer
        ot = New FormSerializer
        With ot
            .lockInitialized = v.lockInitialized - u.lockInitialized
            .windowCollection = v.windowCollection - u.windowCollection
        End With

        Return ot
    End Function

#End Region

    ''' <summary>
    ''' Picks a formula by comparing t with SolutionSite values. Above the first, s is
    ''' TreeNodeService.ReduceProject of d/t. Below the second, StoreService.ReduceProject(d)
    ''' multiplies a SolutionSite value minus TreeNodeService.ReduceProject of the
    ''' EditorSerializer-processed ratio. Equal to the third, StoreService.ReduceProject(d) is
    ''' scaled by a ratio of two SolutionSite values. If t matches none of the cases, s keeps its
    ''' starting value, and the fallback path assigns s rather than returning early.
    ''' </summary>
    Private Function DisposeAspect(ByVal d As Double, ByVal t As Double) As Double
        Dim s As Double = SolutionSite.aaa(56192)

        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Select Case t
                Case Is > SolutionSite.aaa(56200)
                    s = TreeNodeService.ReduceProject(d / t)
                Case Is < SolutionSite.aaa(56208)
                    s = StoreService.ReduceProject(d) * (SolutionSite.aaa(56216) - TreeNodeService.ReduceProject(EditorSerializer.ReduceProject(d / t)))
                Case SolutionSite.aaa(56224)
                    s = StoreService.ReduceProject(d) * SolutionSite.aaa(56232) / SolutionSite.aaa(56240)
            End Select
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            s = SolutionSite.aaa(56248)
        End If

        Return s
    End Function

    ''' <summary>
    ''' Finds the element of arr whose two end points (lockInitialized and logSet) match the segment
    ''' (curX, curY)–(cx, cy) in either direction, each coordinate within tolerance, and returns its
    ''' index. Without a match the initial SolutionSite value is returned. Any exception in the
    ''' search is swallowed, including a Nothing arr failing at arr.Length, and the result as set so
    ''' far is returned.
    ''' </summary>
    Public Function ReduceProject(ByVal arr() As ServerSettings, ByVal curX As Double, ByVal curY As Double, ByVal cx As Double, ByVal cy As Double) As Long
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim result As Long = SolutionSite.ReduceProject(56520)
            Dim tolerance As Double = SolutionSite.aaa(56524)
            Dim index As Long
            Dim curElement As ServerSettings
            Try
                ' A Length equal to the SolutionSite value skips the scan.
                If arr.Length <> SolutionSite.ReduceProject(56532) Then
                    For index = SolutionSite.ReduceProject(56536) To arr.Length - SolutionSite.ReduceProject(56540) Step SolutionSite.ReduceProject(56544)
                        curElement = arr(CInt(index))
                        ' And binds tighter than Or in Visual Basic, so this reads as (forward
                        ' match) Or (reversed match), each made of four coordinate tests. And and
                        ' Or do not short-circuit, so all eight differences are computed. An
                        ' element from (0,0) to (2,3) matches curX,curY = 2,3 with cx,cy = 0,0
                        ' through the second group.
                        If EditorSerializer.ReduceProject(curElement.lockInitialized.lockInitialized - curX) < tolerance And EditorSerializer.ReduceProject(curElement.lockInitialized.windowCollection - curY) < tolerance And EditorSerializer.ReduceProject(curElement.logSet.lockInitialized - cx) < tolerance And EditorSerializer.ReduceProject(curElement.logSet.windowCollection - cy) < tolerance Or EditorSerializer.ReduceProject(curElement.lockInitialized.lockInitialized - cx) < tolerance And EditorSerializer.ReduceProject(curElement.lockInitialized.windowCollection - cy) < tolerance And EditorSerializer.ReduceProject(curElement.logSet.lockInitialized - curX) < tolerance And EditorSerializer.ReduceProject(curElement.logSet.windowCollection - curY) < tolerance Then
                            ' The first matching element wins; later matches are not examined.
                            result = index
                            Exit For
                        End If
                    Next
                End If
            Catch ex As System.Exception
            End Try
            Return result
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.ReduceProject(56548)
        End If
    End Function

    ''' <summary>
    ''' Tells whether p1–p2 is an edge of the closed outline vertexList, in either direction. Each
    ''' point is paired with the next, and the last with the element at the SolutionSite start
    ''' index, and both ends must agree with p1 and p2 per coordinate within maxD. For the square
    ''' (0,0),(1,0),(1,1),(0,1), p1=(1,1) with p2=(1,0) matches the edge from (1,0) to (1,1) through
    ''' the reversed branch.
    ''' </summary>
    Private Function ReduceProject(ByVal vertexList As List(Of FormSerializer), ByVal p1 As FormSerializer, ByVal p2 As FormSerializer) As Boolean
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then

            Dim maxD As Double = SolutionSite.aaa(56800)
            Dim index As Integer = MenuItemTable.ReduceProject(vertexList) - SolutionSite.ReduceProject(56808)
            Dim curPoint As FormSerializer
            Dim curPoint1 As FormSerializer
            Dim i As Integer
            For i = SolutionSite.ReduceProject(56812) To index Step SolutionSite.ReduceProject(56832)
                ' Wrap-around: the last point's partner is taken from the start of the list, so
                ' the closing edge is checked too.
                If i = index Then
                    curPoint1 = AssistantEventArgs.ReduceProject(vertexList, SolutionSite.ReduceProject(56816))
                Else
                    curPoint1 = AssistantEventArgs.ReduceProject(vertexList, i + SolutionSite.ReduceProject(56820))
                End If
                curPoint = AssistantEventArgs.ReduceProject(vertexList, i)
                If EditorSerializer.ReduceProject(curPoint.lockInitialized - p1.lockInitialized) < maxD And EditorSerializer.ReduceProject(curPoint.windowCollection - p1.windowCollection) < maxD And EditorSerializer.ReduceProject(curPoint1.lockInitialized - p2.lockInitialized) < maxD And EditorSerializer.ReduceProject(curPoint1.windowCollection - p2.windowCollection) < maxD Then

                    Return SolutionSite.ReduceProject(56824) <> 0 'проверяем только сами точки, совпали они с р1, р2 - нет?
                ElseIf EditorSerializer.ReduceProject(curPoint1.lockInitialized - p1.lockInitialized) < maxD And EditorSerializer.ReduceProject(curPoint1.windowCollection - p1.windowCollection) < maxD And EditorSerializer.ReduceProject(curPoint.lockInitialized - p2.lockInitialized) < maxD And EditorSerializer.ReduceProject(curPoint.windowCollection - p2.windowCollection) < maxD Then

                    Return SolutionSite.ReduceProject(56828) <> 0
                End If
            Next
            Return SolutionSite.ReduceProject(56836) <> 0

        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.ReduceProject(56840) <> 0
        End If

    End Function

    ''' <summary>
    ''' Keeps the characters of textIP that pass DialogCollection.ReduceProject after
    ''' EditorLayout.ReduceProject, in order, and returns ControlStack.ReduceProject of the joined
    ''' text. Characters that fail are skipped rather than ending the scan, so if only digits pass,
    ''' "1a2b" is read as "12".
    ''' </summary>
    Public Function ReduceProject(ByVal textIP As String) As Integer
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then
            Dim result As String = ""
            ' last is TemplateStack.ReduceProject(textIP) less a SolutionSite offset and bounds
            ' the positions read through BookmarkLoader.
            Dim last As Integer = TemplateStack.ReduceProject(textIP) - SolutionSite.ReduceProject(57240)
            Dim i As Integer
            For i = SolutionSite.ReduceProject(57244) To last Step SolutionSite.ReduceProject(57248)
                Dim v As String = ConditionSite.ReduceProject(BookmarkLoader.ReduceProject(textIP, i))
                If DialogCollection.ReduceProject(EditorLayout.ReduceProject(v)) Then
                    result = NodeSerializer.ReduceProject(result, v)
                End If

            Next
            Return ControlStack.ReduceProject(result)
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.ReduceProject(57252)
        End If

    End Function

#Region "Одна из точных процедур для нахождения расстояния между произвольной т. U и отрезком FT"

    ''' <summary>
    ''' Distance from u to the segment f–t. dotP measures how far along tv the point u projects: at
    ''' or below the threshold the nearest point is f, when l2 does not exceed dotP the nearest
    ''' point is t, and otherwise it is f + rat·tv. With f=(0,0), t=(4,0) and u=(1,3), and dotP past
    ''' the first test: tv=(4,0), ui=(1,3), dotP=4, l2=16, rat=0.25, td=(1,0), and the distance is
    ''' taken from the offset (0,3).
    ''' </summary>
    Friend Function ReduceProject(ByVal u As FormSerializer, ByVal f As FormSerializer, ByVal t As FormSerializer) As Double

        Dim tv As New FormSerializer
        Dim ui As New FormSerializer
        Dim td As New FormSerializer

        tv.lockInitialized = t.lockInitialized - f.lockInitialized
        tv.windowCollection = t.windowCollection - f.windowCollection

        ui.lockInitialized = u.lockInitialized - f.lockInitialized
        ui.windowCollection = u.windowCollection - f.windowCollection

        ' CloneMemory also multiplies urlInstance, which is not assigned on tv, ui or td here, so
        ' its share depends on what New FormSerializer leaves in that field.
        Dim dotP As Double = CloneMemory(ui, tv)

        If dotP <= SolutionSite.aaa(57256) Then Return FreeReference(u, f)

        Dim l2 As Double = CloneMemory(tv, tv)

        If l2 <= dotP Then Return FreeReference(u, t)

        Dim rat As Double = dotP / l2
        td.lockInitialized = f.lockInitialized + rat * tv.lockInitialized
        td.windowCollection = f.windowCollection + rat * tv.windowCollection

        Return FreeReference(u, td)

    End Function

    ''' <summary>
    ''' Cross product (t − f) × (u − f), twice the signed area of triangle f, t, u; it is positive
    ''' when u lies left of the direction f→t. f=(0,0), t=(1,0) and u=(0,1) give 1·1 − 0·0 = 1.
    ''' </summary>
    Private Function OrderBookmark(ByVal f As FormSerializer, ByVal t As FormSerializer, ByVal u As FormSerializer) As Double

        Dim triangleArea As Double = (u.windowCollection - f.windowCollection) * (t.lockInitialized - f.lockInitialized) - (u.lockInitialized - f.lockInitialized) * (t.windowCollection - f.windowCollection)

        Return triangleArea
    End Function

    ''' <summary>
    ''' Three-component dot product that includes urlInstance; (1,2,0)·(3,4,0) gives 11.
    ''' </summary>
    Private Function CloneMemory(ByVal u As FormSerializer, ByVal v As FormSerializer) As Double
        Dim dotP As Double = u.lockInitialized * v.lockInitialized + u.windowCollection * v.windowCollection + u.urlInstance * v.urlInstance
        Return dotP
    End Function

    ''' <summary>
    ''' NodeInvoker.ReduceProject applied to u·u, the squared length of u.
    ''' </summary>
    Private Function UnregisterProject(ByVal u As FormSerializer) As Double
        Dim length As Double = NodeInvoker.ReduceProject(CloneMemory(u, u))
        Return length
    End Function

    ''' <summary>
    ''' Builds u − v with only the two planar fields set and measures it with UnregisterProject;
    ''' (4,5) and (1,1) give NodeInvoker.ReduceProject of 9 + 16 = 25.
    ''' </summary>
    Private Function FreeReference(ByVal u As FormSerializer, ByVal v As FormSerializer) As Double
        Dim d As Double = UnregisterProject(New FormSerializer With {.lockInitialized = u.lockInitialized - v.lockInitialized, .windowCollection = u.windowCollection - v.windowCollection})

        Dim dist As Double = d
        Return dist

    End Function

#End Region

    ''' <summary>
    ''' Orders sites by mode f and returns a new list. In the frame mode, segments of the frame from
    ''' MenuInfo.ReduceProject(Builder.fr, ...) are walked in turn; sites whose edges cross the
    ''' current segment leave vertexList ordered by distance from the segment start to the crossing,
    ''' and sites never hit are appended last. That mode returns at once. The other modes compute
    ''' one key per site, bubble-sort keys and sites together ascending or descending, and pass the
    ''' result to ArrangeByCenters.
    ''' </summary>
    Public Function ReduceProject(ByRef vertexList As List(Of WindowSite), ByVal f As Integer) As List(Of WindowSite)

        Dim sorted As List(Of WindowSite) = DriveDictionary.ReduceProject()

        If DialogList.ReduceProject() Then
            Dim curPoint As New WindowSite
            ' keys(k) always belongs to sorted(k): both are appended in the same loop and swapped
            ' together below.
            Dim keys As List(Of Double) = DriveLayout.ReduceProject()
            Dim bLength As Integer = PluginInvoker.ReduceProject(vertexList) - SolutionSite.ReduceProject(57512)
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim key As Double
            Dim value As Double
            Dim maxX As Double
            Dim bx0, bx1, by0, by1 As Double
            Dim lastPoint As Integer
            Dim e As FormSerializer
            Dim crossing As FormSerializer
            Dim changed As Boolean

            If f = SolutionSite.ReduceProject(57516) Then
                Dim frame As List(Of FormSerializer) = MenuInfo.ReduceProject(Builder.fr, "", SolutionSite.ReduceProject(57520) <> 0, SolutionSite.ReduceProject(57524))
                For i = SolutionSite.ReduceProject(57528) To MenuItemTable.ReduceProject(frame) - SolutionSite.ReduceProject(57532) Step SolutionSite.ReduceProject(57628)
                    ' Each segment runs from the frame point before i to the point at i, so the
                    ' loop starts far enough in for that earlier index to exist.
                    Dim segStart As FormSerializer = AssistantEventArgs.ReduceProject(frame, i - SolutionSite.ReduceProject(57536))
                    Dim segEnd As FormSerializer = AssistantEventArgs.ReduceProject(frame, i)
                    Dim hits As List(Of WindowSite) = DriveDictionary.ReduceProject()

                    For j = SolutionSite.ReduceProject(57540) To PluginInvoker.ReduceProject(vertexList) - SolutionSite.ReduceProject(57544) Step SolutionSite.ReduceProject(57624)
                        Dim item As WindowSite = LineStream.ReduceProject(vertexList, j)
                        Dim points As List(Of FormSerializer) = PathCollection.ReduceProject(item.ReduceProject())

                        ' Same closing step as in abf: depending on whether the first and last
                        ' points share X or Y, the first point is appended so the last edge is
                        ' among the edges checked.
                        Dim sameX As Integer = If(AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(57548)).lockInitialized = AssistantEventArgs.ReduceProject(points, MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(57552)).lockInitialized, 1, 0)
                        Dim isOpenX As Boolean = sameX = SolutionSite.ReduceProject(57556)
                        Dim sameY As Integer = If(AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(57560)).windowCollection = AssistantEventArgs.ReduceProject(points, MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(57564)).windowCollection, 1, 0)
                        If isOpenX Or sameY = SolutionSite.ReduceProject(57568) Then
                            QueueContext.ReduceProject(points, AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(57572)))
                        End If

                        For k = SolutionSite.ReduceProject(57576) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(57580) Step SolutionSite.ReduceProject(57612)
                            Dim edgeStart As FormSerializer = AssistantEventArgs.ReduceProject(points, k - SolutionSite.ReduceProject(57584))
                            Dim edgeEnd As FormSerializer = AssistantEventArgs.ReduceProject(points, k)
                            ' AssemblyType.ReduceProject reports whether the frame segment and the
                            ' outline edge intersect; crossing is then read as their meeting
                            ' point.
                            If AssemblyType.ReduceProject(segStart, segEnd, edgeStart, edgeEnd, crossing) Then
                                ' Distance from segStart to crossing, built from
                                ' ActionStack.ReduceProject of the coordinate differences and
                                ' NodeInvoker.ReduceProject, the same form used for centre
                                ' distances further down.
                                Dim dist As Double = NodeInvoker.ReduceProject(ActionStack.ReduceProject(segStart.lockInitialized - crossing.lockInitialized, SolutionSite.aaa(57588)) + ActionStack.ReduceProject(segStart.windowCollection - crossing.windowCollection, SolutionSite.aaa(57596)))
                                ' ck keeps the smallest such distance over all edges. The
                                ' SolutionSite value tested first marks a site not yet hit, and
                                ' the same kind of value below decides whether the site joins
                                ' hits.
                                If item.ck = SolutionSite.aaa(57604) Or item.ck > dist Then
                                    item.ck = dist
                                End If
                            End If
                        Next

                        If item.ck <> SolutionSite.aaa(57616) Then
                            PartitionManager.ReduceProject(hits, item)
                        End If
                    Next

                    ' OrderBy is a stable LINQ sort, so sites at equal distance keep their
                    ' vertexList order.
                    hits = hits.OrderBy(Function(site) site.ck).ToList()
                    For Each hit As WindowSite In hits
                        ' Each hit is passed with vertexList to EditorProvider.ReduceProject, the
                        ' helper the nesting code uses to drop sites from a list, so later
                        ' segments do not visit it and its ck is not overwritten.
                        EditorProvider.ReduceProject(vertexList, hit)
                    Next
                    EditorStack.ReduceProject(sorted, hits)
                Next
                ' Sites crossed by no segment follow in their remaining vertexList order.
                EditorStack.ReduceProject(sorted, vertexList)
                Return sorted
            End If

            ' maxX, the largest X over all points of all sites, is needed only by the
            ' mirrored-centre key mode; the first point of the first site seeds it.
            If f = SolutionSite.ReduceProject(57632) Or f = SolutionSite.ReduceProject(57636) Then
                For i = SolutionSite.ReduceProject(57640) To bLength Step SolutionSite.ReduceProject(57664)
                    curPoint = LineStream.ReduceProject(vertexList, i)
                    For j = SolutionSite.ReduceProject(57644) To MenuItemTable.ReduceProject(curPoint.ReduceProject()) - SolutionSite.ReduceProject(57648) Step SolutionSite.ReduceProject(57660)
                        If j = SolutionSite.ReduceProject(57652) And i = SolutionSite.ReduceProject(57656) Then
                            maxX = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), j).lockInitialized
                        End If
                        If AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), j).lockInitialized > maxX Then
                            maxX = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), j).lockInitialized
                        End If
                    Next
                Next
            End If

            For i = SolutionSite.ReduceProject(57668) To bLength Step SolutionSite.ReduceProject(57900)
                curPoint = LineStream.ReduceProject(vertexList, i)
                PartitionManager.ReduceProject(sorted, curPoint)
                ' lastPoint is the index of the site's last point; when it equals a SolutionSite
                ' value, the key branches below subtract an offset from every coordinate they
                ' read.
                lastPoint = MenuItemTable.ReduceProject(curPoint.ReduceProject()) - SolutionSite.ReduceProject(57672)

                ' Min-Y key: the smallest windowCollection among the site's points, seeded at the
                ' SolutionSite start index.
                If f = SolutionSite.ReduceProject(57676) Or f = SolutionSite.ReduceProject(57680) Then
                    For j = SolutionSite.ReduceProject(57684) To lastPoint Step SolutionSite.ReduceProject(57704)
                        If lastPoint = SolutionSite.ReduceProject(57688) Then
                            value = curPoint.GetPoint(j).windowCollection - SolutionSite.aaa(57692)
                        Else
                            value = curPoint.GetPoint(j).windowCollection
                        End If
                        If j = SolutionSite.ReduceProject(57700) Then
                            key = value
                        ElseIf value < key Then
                            key = value
                        End If
                    Next
                ElseIf f = SolutionSite.ReduceProject(57708) Or f = SolutionSite.ReduceProject(57712) Then
                    ' Min-X key: the same scan over lockInitialized.
                    For j = SolutionSite.ReduceProject(57716) To lastPoint Step SolutionSite.ReduceProject(57736)
                        If lastPoint = SolutionSite.ReduceProject(57720) Then
                            value = curPoint.GetPoint(j).lockInitialized - SolutionSite.aaa(57724)
                        Else
                            value = curPoint.GetPoint(j).lockInitialized
                        End If
                        If j = SolutionSite.ReduceProject(57732) Then
                            key = value
                        ElseIf value < key Then
                            key = value
                        End If
                    Next
                ElseIf f = SolutionSite.ReduceProject(57740) Or f = SolutionSite.ReduceProject(57744) Then
                    ' Bounding box: bx0 and by0 grow to the largest X and Y, while bx1 and by1
                    ' shrink to the smallest, all seeded from single points. e is then the point
                    ' between them set by the SolutionSite divisor, and key is its distance to a
                    ' fixed point given by SolutionSite values.
                    bx0 = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(57748)).lockInitialized
                    bx1 = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(57752)).lockInitialized
                    by0 = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(57756)).windowCollection
                    by1 = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(57760)).windowCollection

                    For j = SolutionSite.ReduceProject(57764) To lastPoint Step SolutionSite.ReduceProject(57768)
                        e = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), j)
                        If e.lockInitialized > bx0 Then bx0 = e.lockInitialized
                        If e.lockInitialized < bx1 Then bx1 = e.lockInitialized
                        If e.windowCollection > by0 Then by0 = e.windowCollection
                        If e.windowCollection < by1 Then by1 = e.windowCollection
                    Next
                    e = New FormSerializer With {.lockInitialized = (bx0 - bx1) / SolutionSite.aaa(57772) + bx1, .windowCollection = (by0 - by1) / SolutionSite.aaa(57780) + by1}
                    key = NodeInvoker.ReduceProject(ActionStack.ReduceProject(e.lockInitialized - SolutionSite.aaa(57788), SolutionSite.aaa(57796)) + ActionStack.ReduceProject(e.windowCollection - SolutionSite.aaa(57804), SolutionSite.aaa(57812)))
                ElseIf f = SolutionSite.ReduceProject(57820) Or f = SolutionSite.ReduceProject(57824) Then
                    ' Same box, but the key is measured after mirroring X across maxX, using maxX
                    ' − e.X plus a SolutionSite offset.
                    bx0 = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(57828)).lockInitialized
                    bx1 = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(57832)).lockInitialized
                    by0 = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(57836)).windowCollection
                    by1 = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(57840)).windowCollection

                    For j = SolutionSite.ReduceProject(57844) To lastPoint Step SolutionSite.ReduceProject(57848)
                        e = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), j)
                        If e.lockInitialized > bx0 Then bx0 = e.lockInitialized
                        If e.lockInitialized < bx1 Then bx1 = e.lockInitialized
                        If e.windowCollection > by0 Then by0 = e.windowCollection
                        If e.windowCollection < by1 Then by1 = e.windowCollection
                    Next
                    e = New FormSerializer With {.lockInitialized = (bx0 - bx1) / SolutionSite.aaa(57852) + bx1, .windowCollection = (by0 - by1) / SolutionSite.aaa(57860) + by1}
                    key = NodeInvoker.ReduceProject(ActionStack.ReduceProject(maxX - e.lockInitialized + SolutionSite.aaa(57868), SolutionSite.aaa(57876)) + ActionStack.ReduceProject(e.windowCollection - SolutionSite.aaa(57884), SolutionSite.aaa(57892)))
                End If

                ' key is not reset between sites, so a mode matching none of the branches above
                ' repeats the previous value, starting from 0 for the first site.
                SolutionInfo.ReduceProject(keys, key)
            Next

            ' Bubble sort: each pass compares neighbours and swaps the key and the site together;
            ' changed is reset at the start of a pass and set on any swap, so passes stop after
            ' one without swaps. Keys 3,1,2 become 1,3,2 and then 1,2,3 in the first pass, and a
            ' second pass confirms the order.
            If f = SolutionSite.ReduceProject(57904) Or f = SolutionSite.ReduceProject(57908) Or f = SolutionSite.ReduceProject(57912) Or f = SolutionSite.ReduceProject(57916) Then
                changed = SolutionSite.ReduceProject(57920) <> 0
                While changed
                    changed = SolutionSite.ReduceProject(57924) <> 0
                    For i = SolutionSite.ReduceProject(57928) To bLength - SolutionSite.ReduceProject(57932) Step SolutionSite.ReduceProject(57960)
                        If Registry.ReduceProject(keys, i) > Registry.ReduceProject(keys, i + SolutionSite.ReduceProject(57936)) Then
                            value = Registry.ReduceProject(keys, i)
                            MenuResolver.ReduceProject(keys, i, Registry.ReduceProject(keys, i + SolutionSite.ReduceProject(57940)))
                            MenuResolver.ReduceProject(keys, i + SolutionSite.ReduceProject(57944), value)
                            curPoint = LineStream.ReduceProject(sorted, i)
                            ViewOptions.ReduceProject(sorted, i, LineStream.ReduceProject(sorted, i + SolutionSite.ReduceProject(57948)))
                            ViewOptions.ReduceProject(sorted, i + SolutionSite.ReduceProject(57952), curPoint)
                            changed = SolutionSite.ReduceProject(57956) <> 0
                        End If
                    Next
                End While
            ElseIf f = SolutionSite.ReduceProject(57964) Or f = SolutionSite.ReduceProject(57968) Or f = SolutionSite.ReduceProject(57972) Or f = SolutionSite.ReduceProject(57976) Then
                ' Descending variant: the only difference is the < comparison, so larger keys move
                ' to the front.
                changed = SolutionSite.ReduceProject(57980) <> 0
                While changed
                    changed = SolutionSite.ReduceProject(57984) <> 0
                    For i = SolutionSite.ReduceProject(57988) To bLength - SolutionSite.ReduceProject(57992) Step SolutionSite.ReduceProject(58020)
                        If Registry.ReduceProject(keys, i) < Registry.ReduceProject(keys, i + SolutionSite.ReduceProject(57996)) Then
                            value = Registry.ReduceProject(keys, i)
                            MenuResolver.ReduceProject(keys, i, Registry.ReduceProject(keys, i + SolutionSite.ReduceProject(58000)))
                            MenuResolver.ReduceProject(keys, i + SolutionSite.ReduceProject(58004), value)
                            curPoint = LineStream.ReduceProject(sorted, i)
                            ViewOptions.ReduceProject(sorted, i, LineStream.ReduceProject(sorted, i + SolutionSite.ReduceProject(58008)))
                            ViewOptions.ReduceProject(sorted, i + SolutionSite.ReduceProject(58012), curPoint)
                            changed = SolutionSite.ReduceProject(58016) <> 0
                        End If
                    Next
                End While
            End If

            ' Every key-based mode ends here, so the final order is the nearest-centre chain built
            ' from sorted; the key order decides which site starts the chain and which of equally
            ' distant sites is taken first.
            Return ArrangeByCenters(sorted)
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return sorted
        End If

    End Function

    ''' <summary>
    ''' Greedy nearest-neighbour ordering by bounding-box centres. The site at the SolutionSite
    ''' start index goes first, and each following site is the one whose centre lies nearest to the
    ''' centre last taken. centers and vertexList stay index-aligned because the same index is
    ''' removed from both after every pick, and the passed list object shrinks as it is consumed.
    ''' </summary>
    Private Function ArrangeByCenters(ByVal vertexList As List(Of WindowSite)) As List(Of WindowSite)
        Dim centers As List(Of FormSerializer)
        Dim distances As List(Of Double)
        Dim filtered As List(Of WindowSite) = DriveDictionary.ReduceProject()
        centers = SelectionToken.ReduceProject()
        distances = DriveLayout.ReduceProject()

        Dim curPoint As WindowSite
        Dim Point As FormSerializer
        Dim nearest As Integer
        Dim maxX As Double
        Dim minX As Double
        Dim maxY As Double
        Dim minY As Double
        Dim nearestDistance As Double
        Dim i As Integer
        Dim j As Integer

        For i = SolutionSite.ReduceProject(58024) To PluginInvoker.ReduceProject(vertexList) - SolutionSite.ReduceProject(58028) Step SolutionSite.ReduceProject(58076)
            curPoint = LineStream.ReduceProject(vertexList, i)
            maxX = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(58032)).lockInitialized
            minX = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(58036)).lockInitialized
            maxY = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(58040)).windowCollection
            minY = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), SolutionSite.ReduceProject(58044)).windowCollection

            For j = SolutionSite.ReduceProject(58048) To MenuItemTable.ReduceProject(curPoint.ReduceProject()) - SolutionSite.ReduceProject(58052) Step SolutionSite.ReduceProject(58056)
                Point = AssistantEventArgs.ReduceProject(curPoint.ReduceProject(), j)
                If Point.lockInitialized > maxX Then
                    maxX = Point.lockInitialized
                End If

                If Point.lockInitialized < minX Then
                    minX = Point.lockInitialized
                End If

                If Point.windowCollection > maxY Then
                    maxY = Point.windowCollection
                End If

                If Point.windowCollection < minY Then
                    minY = Point.windowCollection
                End If
            Next
            ' Centre = (max − min) divided by a SolutionSite value, plus min, per axis; one centre
            ' per site in list order, which sets up the alignment with vertexList.
            QueueContext.ReduceProject(centers, New FormSerializer With {.lockInitialized = (maxX - minX) / SolutionSite.aaa(58060) + minX, .windowCollection = (maxY - minY) / SolutionSite.aaa(58068) + minY})
        Next

        PartitionManager.ReduceProject(filtered, LineStream.ReduceProject(vertexList, SolutionSite.ReduceProject(58080)))
        Point = AssistantEventArgs.ReduceProject(centers, SolutionSite.ReduceProject(58084))
        WindowDictionary.ReduceProject(centers, SolutionSite.ReduceProject(58088))
        DeploymentLayout.ReduceProject(vertexList, SolutionSite.ReduceProject(58092))

        While MenuItemTable.ReduceProject(centers) <> SolutionSite.ReduceProject(58144)
            ' distances is reset and rebuilt each round, so distances(k) refers to centers(k) of
            ' the current round.
            TemplateTable.ReduceProject(distances)

            For j = SolutionSite.ReduceProject(58096) To MenuItemTable.ReduceProject(centers) - SolutionSite.ReduceProject(58100) Step SolutionSite.ReduceProject(58120)
                SolutionInfo.ReduceProject(distances, NodeInvoker.ReduceProject(ActionStack.ReduceProject(Point.lockInitialized - AssistantEventArgs.ReduceProject(centers, j).lockInitialized, SolutionSite.aaa(58104)) + ActionStack.ReduceProject(Point.windowCollection - AssistantEventArgs.ReduceProject(centers, j).windowCollection, SolutionSite.aaa(58112))))
            Next

            ' Strict < keeps the lowest index among equal distances. From a centre at (0,0) with
            ' remaining centres (5,0), (1,0) and (3,0), and a distance helper that grows with
            ' separation, the chain takes (1,0), then (3,0), then (5,0).
            nearestDistance = Registry.ReduceProject(distances, SolutionSite.ReduceProject(58124))
            nearest = SolutionSite.ReduceProject(58128)
            For i = SolutionSite.ReduceProject(58132) To DialogSettings.ReduceProject(distances) - SolutionSite.ReduceProject(58136) Step SolutionSite.ReduceProject(58140)
                If Registry.ReduceProject(distances, i) < nearestDistance Then
                    nearest = i
                    nearestDistance = Registry.ReduceProject(distances, i)
                End If
            Next

            Point = AssistantEventArgs.ReduceProject(centers, nearest)
            PartitionManager.ReduceProject(filtered, LineStream.ReduceProject(vertexList, nearest))

            WindowDictionary.ReduceProject(centers, nearest)
            DeploymentLayout.ReduceProject(vertexList, nearest)

        End While

        Return filtered
    End Function

    ''' <summary>
    ''' Tells whether Point matches a coordinate pair in a flat list of Doubles, reading X at i and
    ''' Y at i plus a SolutionSite offset, each within maxD; the loop step sets the stride, so the
    ''' list is expected to alternate X and Y values. On the fallback path the list passed in goes
    ''' to TemplateTable.ReduceProject, the helper ArrangeByCenters uses to reset distances.
    ''' </summary>
    Function ReduceProject(ByVal vertexList As List(Of Double), ByVal Point As FormSerializer) As Boolean
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If

        If Builder.fo Then

            Dim maxD As Double = SolutionSite.aaa(58148)
            Dim i, size As Integer
            size = DialogSettings.ReduceProject(vertexList) - SolutionSite.ReduceProject(58156)
            For i = SolutionSite.ReduceProject(58160) To size Step SolutionSite.ReduceProject(58172)

                If EditorSerializer.ReduceProject(Point.lockInitialized - Registry.ReduceProject(vertexList, i)) < maxD And EditorSerializer.ReduceProject(Point.windowCollection - Registry.ReduceProject(vertexList, i + SolutionSite.ReduceProject(58164))) < maxD Then
                    Return SolutionSite.ReduceProject(58168) <> 0
                End If
            Next

            Return SolutionSite.ReduceProject(58176) <> 0
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            TemplateTable.ReduceProject(vertexList)
            Return SolutionSite.ReduceProject(58180) <> 0
        End If
    End Function

    ''' <summary>
    ''' Parses o as a number under a strict character check. Each character must pass
    ''' DialogCollection.ReduceProject or equal one of two strings from VectorDesigner. Those two
    ''' strings count in i, and once i reaches a SolutionSite limit a SolutionSite value is returned
    ''' instead of a parse. Any other character also returns early. Accepted characters are joined
    ''' and converted by Builder.UnregisterProject and ViewList.ReduceProject, the chain used by the
    ''' Double conversion test.
    ''' </summary>
    Public Function abh(ByVal o As String) As Double
        Dim str As String = ""
        Dim i As Integer = SolutionSite.ReduceProject(58408)                     'Счетчик количества элементов
        Dim ch As Integer = SolutionSite.ReduceProject(58412)
        For ch = ch To TemplateStack.ReduceProject(o) - SolutionSite.ReduceProject(58416) Step SolutionSite.ReduceProject(58476)   'Пробегаем до конца строки
            ' The two special strings are compared after ConditionSite.ReduceProject, while the
            ' first test uses the character as BookmarkLoader returns it.
            If DialogCollection.ReduceProject(BookmarkLoader.ReduceProject(o, ch)) = True Or DomainManager.ReduceProject(ConditionSite.ReduceProject(BookmarkLoader.ReduceProject(o, ch)), VectorDesigner.ReduceProject(12909), SolutionSite.ReduceProject(58420) <> 0) = SolutionSite.ReduceProject(58424) Or DomainManager.ReduceProject(ConditionSite.ReduceProject(BookmarkLoader.ReduceProject(o, ch)), VectorDesigner.ReduceProject(7753), SolutionSite.ReduceProject(58428) <> 0) = SolutionSite.ReduceProject(58432) Then
                ' Only the special strings advance i; characters accepted by DialogCollection
                ' leave it unchanged.
                If DomainManager.ReduceProject(ConditionSite.ReduceProject(BookmarkLoader.ReduceProject(o, ch)), VectorDesigner.ReduceProject(12909), SolutionSite.ReduceProject(58436) <> 0) = SolutionSite.ReduceProject(58440) Or DomainManager.ReduceProject(ConditionSite.ReduceProject(BookmarkLoader.ReduceProject(o, ch)), VectorDesigner.ReduceProject(7753), SolutionSite.ReduceProject(58444) <> 0) = SolutionSite.ReduceProject(58448) Then i += SolutionSite.ReduceProject(58452)
                If i < SolutionSite.ReduceProject(58456) Then
                    str = NodeSerializer.ReduceProject(str, ConditionSite.ReduceProject(BookmarkLoader.ReduceProject(o, ch)))
                Else
                    Return SolutionSite.aaa(58460)
                End If
            Else
                Return SolutionSite.aaa(58468)
            End If
        Next ch
        Return ViewList.ReduceProject(Builder.UnregisterProject(str))
    End Function

    ''' <summary>
    ''' Holds two integers, lockInitialized (Long) and zp, and tests a vertex's au value, mapped
    ''' through GroupToken.ReduceProject, against either one.
    ''' </summary>
    Friend Class StreamQueue
        Public lockInitialized As Long
        Public zp As Integer

        ''' <summary>
        ''' As the only constructor it must be given an argument; Nothing is allowed and leaves both
        ''' fields at 0.
        ''' </summary>
        Sub New(ByVal WindowSite As StreamQueue)
            If Not WindowSite Is Nothing Then
                Me.zp = WindowSite.zp
                Me.lockInitialized = WindowSite.lockInitialized
            End If
        End Sub

        ''' <summary>
        ''' True when the mapped au equals this instance's lockInitialized.
        ''' </summary>
        Function ReduceProject(ByVal vertex As FormSerializer) As Boolean
            Return GroupToken.ReduceProject(vertex.au) = lockInitialized
        End Function

        ''' <summary>
        ''' Same test against zp.
        ''' </summary>
        Function OrderBookmark(ByVal vertex As FormSerializer) As Boolean
            Return GroupToken.ReduceProject(vertex.au) = zp
        End Function
    End Class
End Module
