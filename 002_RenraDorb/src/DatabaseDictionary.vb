''' <summary>
''' Geometry and ordering routines over point records whose pathPosition and uriCache fields act as
''' x and y, and over OutlineSettings values that hold point lists and nested entries. Small helpers
''' (vector difference, dot and cross products, signed angles, distances) feed angle-sum
''' point-in-polygon tests, and those tests drive containment and overlap checks, the nesting of
''' outlines into a hierarchy, area totals and path ordering. Most methods share one gate: when
''' AddinManager.eo is false they call Directory.NavigateReference, test AddinManager.eo again, and
''' if it still fails they call ProjectLayout.NavigateReference with a new PartitionAttribute and
''' return a fallback. Loop bounds, steps, thresholds and Boolean results are read from DirectorySet
''' rather than written inline.
''' </summary>
Module DatabaseDictionary
    ''' <summary>
    ''' Module-level constant that shares its name with the ConfigStream field; qualified reads such
    ''' as refItem.pathPosition below access the field, not this value.
    ''' </summary>
    Private Const pathPosition As Double = 3.14159265358979

    ''' <summary>
    ''' Picks one of two extreme items in modifiedOnly and returns its index: the item with the
    ''' largest uriCache or the item with the smallest pathPosition, whichever lies nearer to
    ''' refItem. Both distances are squared Euclidean, so they can be compared without a square
    ''' root. Example: refItem (0,0), largest-uriCache item (3,4) gives 9+16 = 25,
    ''' smallest-pathPosition item (1,1) gives 1+1 = 2, so the index of (1,1) is returned.
    ''' </summary>
    Function NavigateReference(ByVal refItem As ConfigStream, ByVal modifiedOnly As List(Of ConfigStream)) As Int32
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim i As Int32 = 0
        If AddinManager.eo Then
            ' itemAction, the loop's upper bound, is PluginProvider's result for modifiedOnly less
            ' a DirectorySet offset.
            Dim itemAction As Int32 = PluginProvider.NavigateReference(modifiedOnly) - DirectorySet.NavigateReference(49228)
            Dim closestModel3 As ConfigStream
            Dim minEntity3 As Int32
            Dim closestModel2 As ConfigStream
            Dim minEntity2 As Int32
            Dim distance3 As Double
            Dim distance2 As Double
            For i = DirectorySet.NavigateReference(49232) To itemAction Step DirectorySet.NavigateReference(49248)
                Dim getConfig3 As ConfigStream = BuilderCollection.NavigateReference(modifiedOnly, i)
                ' The first visited index seeds both trackers with the same item, so every later
                ' item is compared against a real point; the indexes stored for that seed come
                ' from DirectorySet, not from i.
                If i = DirectorySet.NavigateReference(49236) Then
                    minEntity3 = DirectorySet.NavigateReference(49240)
                    minEntity2 = DirectorySet.NavigateReference(49244)
                    closestModel3 = getConfig3
                    closestModel2 = getConfig3
                Else
                    ' Strict comparisons keep the earliest item when several share the same
                    ' extreme value.
                    If getConfig3.uriCache > closestModel2.uriCache Then
                        closestModel2 = getConfig3
                        minEntity2 = i
                    End If
                    If getConfig3.pathPosition < closestModel3.pathPosition Then
                        closestModel3 = getConfig3
                        minEntity3 = i
                    End If
                End If
            Next
            ' Squares of the coordinate differences are summed; the ordering is the same as for
            ' true distances, which is all the comparison below needs.
            distance3 = (refItem.pathPosition - closestModel3.pathPosition) * (refItem.pathPosition - closestModel3.pathPosition) + (refItem.uriCache - closestModel3.uriCache) * (refItem.uriCache - closestModel3.uriCache)
            distance2 = (refItem.pathPosition - closestModel2.pathPosition) * (refItem.pathPosition - closestModel2.pathPosition) + (refItem.uriCache - closestModel2.uriCache) * (refItem.uriCache - closestModel2.uriCache)
            ' Strict less-than sends a tie to minEntity3, the smallest-pathPosition candidate.
            If distance2 < distance3 Then
                Return minEntity2
            Else
                Return minEntity3
            End If
        Else
            ' Fallback when AddinManager.eo is still false after the retry: the returned value is
            ' a DirectorySet value, not an index derived from the list.
            ProjectLayout.NavigateReference(New PartitionAttribute)
            Return DirectorySet.NavigateReference(49252)
        End If
    End Function

    ''' <summary>
    ''' Totals an area measure over an outline tree: each outline in listToSort adds PathOptions of
    ''' aaw applied to its point list, and entries nested under it can recurse into this same
    ''' method, so deeper levels add into the same Double.
    ''' </summary>
    Function NavigateReference(ByVal listToSort As List(Of OutlineSettings)) As Double
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            ' The running total starts from a DirectorySet value rather than a literal.
            Dim mapD2 As Double = DirectorySet.zv(49848)
            For i As Long = DirectorySet.NavigateReference(49856) To ActivityQueue.NavigateReference(listToSort) - DirectorySet.NavigateReference(49860) Step DirectorySet.NavigateReference(49880)
                Dim database As OutlineSettings = ConnectionLoader.NavigateReference(listToSort, CInt(i))
                mapD2 += PathOptions.NavigateReference(aaw(database.NavigateReference()))
                ' The inner loop walks the outline's nested entries, using the same
                ' DirectorySet-offset bounds pattern as the outer loop.
                For j As Long = DirectorySet.NavigateReference(49864) To ActivityQueue.NavigateReference(database.NavigateReference()) - DirectorySet.NavigateReference(49868) Step DirectorySet.NavigateReference(49876)
                    Dim filename As OutlineSettings = database.NavigateReference(j)
                    ' Entries whose collection count does not exceed the DirectorySet threshold
                    ' are skipped; the rest recurse, and the recursive call adds the areas of the
                    ' items in that entry's collection.
                    If ActivityQueue.NavigateReference(filename.NavigateReference()) > DirectorySet.NavigateReference(49872) Then
                        mapD2 += NavigateReference(filename.NavigateReference())
                    End If
                Next
            Next
            Return mapD2
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            Return DirectorySet.zv(49884)
        End If
    End Function

    ''' <summary>
    ''' Splits settings at a marker, rewrites a run of characters after it and rebuilds the string.
    ''' The While loop starts at the position DiskResolver gives for settings and moves by a
    ''' DirectorySet step until the slice there matches one of two DeviceSite strings; text1 takes
    ''' the part before that position, and text2 takes the part after it, passed through DomainSite
    ''' with nEntityName. The leading run of text2 that ClientConverter accepts is converted by
    ''' TemplateInvoker, offset by intervalAction, and handed to CommandEditor with text1,
    ''' nEntityName and the remainder.
    ''' </summary>
    Function NavigateReference(ByVal settings As String, ByVal nEntityName As String, ByVal intervalAction As Long) As String
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            Dim text1 As String = ""
            Dim text2 As String = ""
            Dim text4 As String = ""
            Dim neighborCount As Long = DiskResolver.NavigateReference(settings)
            ' If no slice matches, the loop ends with text1 and text2 still empty, so the rebuild
            ' works on empty parts and TemplateInvoker receives an empty run.
            While neighborCount >= DirectorySet.NavigateReference(50496)
                Dim parameter1 As String = TextFileService.NavigateReference(settings, CInt(neighborCount), DirectorySet.NavigateReference(50452))
                ' The two comparisons are joined with Or, which evaluates both sides; a match with
                ' either DeviceSite string ends the scan at this position.
                If EmulatorSite.NavigateReference(parameter1, DeviceSite.NavigateReference(3768), DirectorySet.NavigateReference(50456) <> 0) = DirectorySet.NavigateReference(50460) Or EmulatorSite.NavigateReference(parameter1, DeviceSite.NavigateReference(3774), DirectorySet.NavigateReference(50464) <> 0) = DirectorySet.NavigateReference(50468) Then
                    text1 = ActivatorSerializer.NavigateReference(settings, CInt(neighborCount - DirectorySet.NavigateReference(50472)))
                    ' The length passed to DriveService is the total length minus the scan
                    ' position plus a DirectorySet offset, so text2 is measured back from the end
                    ' of settings.
                    text2 = DriveService.NavigateReference(settings, CInt(DiskResolver.NavigateReference(settings) - neighborCount + DirectorySet.NavigateReference(50476)))
                    text2 = DomainSite.NavigateReference(text2, nEntityName, "", DirectorySet.NavigateReference(50480), DirectorySet.NavigateReference(50484), CType(DirectorySet.NavigateReference(50488), CompareMethod))
                    Exit While
                End If
                neighborCount += DirectorySet.NavigateReference(50492)
            End While
            ' settings is reused as the tail buffer; clearing it means that when every character
            ' of text2 passes ClientConverter, the tail is empty rather than the original input.
            settings = ""
            Dim num4 As Long = DirectorySet.NavigateReference(50500)
            Dim num3 As Long = DiskResolver.NavigateReference(text2)
            ' Walks text2 from its start: accepted characters build up in text4, and the first
            ' rejected character ends the run and puts the rest of text2, measured back from its
            ' end, into settings.
            For i As Long = num4 To num3 Step DirectorySet.NavigateReference(50512)
                Dim parameter As String = TextFileService.NavigateReference(text2, CInt(i), DirectorySet.NavigateReference(50504))
                If ClientConverter.NavigateReference(parameter) = True Then
                    text4 = MenuType.NavigateReference(text4, parameter)
                Else
                    settings = DriveService.NavigateReference(text2, CInt(DiskResolver.NavigateReference(text2) - i + DirectorySet.NavigateReference(50508)))
                    Exit For
                End If
            Next
            ' The run is converted by TemplateInvoker and intervalAction is added before
            ' DirectoryService turns the sum back into text, so this overload shifts the value
            ' found after the marker instead of replacing it.
            Return CommandEditor.NavigateReference(text1, nEntityName, DirectoryService.NavigateReference(TemplateInvoker.NavigateReference(text4) + intervalAction), settings)
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Same split and scan as the overload above, but at the return DirectoryService receives
    ''' intervalAction alone instead of the converted run plus intervalAction, so the result carries
    ''' the given value in place of the one found after the marker.
    ''' </summary>
    Public Function CloseToolbox(ByVal settings As String, ByVal nEntityName As String, ByVal intervalAction As Long) As String
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            Dim text1 As String = ""
            Dim text2 As String = ""
            Dim text4 As String = ""
            Dim parameter As String = ""
            ' i serves both the While scan and the later For loop; the For statement reassigns it,
            ' so the scan's final position does not carry into the second pass.
            Dim i As Long = DiskResolver.NavigateReference(settings)
            While i >= DirectorySet.NavigateReference(50560)
                parameter = TextFileService.NavigateReference(settings, CInt(i), DirectorySet.NavigateReference(50516))
                If EmulatorSite.NavigateReference(parameter, DeviceSite.NavigateReference(3768), DirectorySet.NavigateReference(50520) <> 0) = DirectorySet.NavigateReference(50524) Or EmulatorSite.NavigateReference(parameter, DeviceSite.NavigateReference(3774), DirectorySet.NavigateReference(50528) <> 0) = DirectorySet.NavigateReference(50532) Then
                    text1 = ActivatorSerializer.NavigateReference(settings, CInt(i - DirectorySet.NavigateReference(50536)))
                    text2 = DriveService.NavigateReference(settings, CInt(DiskResolver.NavigateReference(settings) - i + DirectorySet.NavigateReference(50540)))
                    text2 = DomainSite.NavigateReference(text2, nEntityName, "", DirectorySet.NavigateReference(50544), DirectorySet.NavigateReference(50548), CType(DirectorySet.NavigateReference(50552), CompareMethod))
                    Exit While
                End If
                i += DirectorySet.NavigateReference(50556)
            End While
            settings = ""
            For i = DirectorySet.NavigateReference(50564) To DiskResolver.NavigateReference(text2) Step DirectorySet.NavigateReference(50576)
                parameter = TextFileService.NavigateReference(text2, CInt(i), DirectorySet.NavigateReference(50568))
                If ClientConverter.NavigateReference(parameter) = True Then
                    text4 = MenuType.NavigateReference(text4, parameter)
                Else
                    settings = DriveService.NavigateReference(text2, CInt(DiskResolver.NavigateReference(text2) - i + DirectorySet.NavigateReference(50572)))
                    Exit For
                End If
            Next
            Return CommandEditor.NavigateReference(text1, nEntityName, DirectoryService.NavigateReference(intervalAction), settings)
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Signed polygon area in shoelace form: each point's pathPosition is multiplied by the
    ''' difference between the uriCache values of its two neighbours, with the neighbours wrapping
    ''' at the first and last index, and the sum is divided once by a DirectorySet value. The sign
    ''' of the result depends on the order in which the points run around the outline. Example of
    ''' one term: a point with pathPosition 2 whose neighbours have uriCache 5 and 1 adds 2*(5-1) =
    ''' 8.
    ''' </summary>
    Public Function aaw(ByVal listToSort As List(Of ConfigStream)) As Double
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            Dim hypDis As Double = DirectorySet.zv(51232)
            Dim listLength As Int32 = DirectorySet.NavigateReference(51240)
            Dim points As List(Of ConfigStream) = Toolbox.NavigateReference(listToSort)
            ' Each equality comparison between the first and last point is turned into 1 or 0 and
            ' matched against a DirectorySet value; depending on that outcome, the first point is
            ' appended to points so the ring closes before summing.
            If If(BuilderCollection.NavigateReference(points, DirectorySet.NavigateReference(51244)).pathPosition = BuilderCollection.NavigateReference(points, PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(51248)).pathPosition, 1, 0) = DirectorySet.NavigateReference(51252) Or If(BuilderCollection.NavigateReference(points, DirectorySet.NavigateReference(51256)).uriCache = BuilderCollection.NavigateReference(points, PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(51260)).uriCache, 1, 0) = DirectorySet.NavigateReference(51264) Then
                Connection.NavigateReference(points, BuilderCollection.NavigateReference(points, DirectorySet.NavigateReference(51268)))
            End If
            ' listLength is read after the possible append, so a closing point takes part in the
            ' sum; rings at or below the DirectorySet size threshold return the fallback value
            ' without summing.
            listLength = PluginProvider.NavigateReference(points)
            If listLength <= DirectorySet.NavigateReference(51272) Then
                Return DirectorySet.zv(51276)
            End If
            Dim depth3 As Int32
            For depth3 = DirectorySet.NavigateReference(51284) To listLength - DirectorySet.NavigateReference(51288) Step DirectorySet.NavigateReference(51324)
                ' The first and last indexes take one neighbour from the opposite end of the list,
                ' which is what closes the polygon inside the formula.
                If depth3 = DirectorySet.NavigateReference(51292) Then
                    hypDis += BuilderCollection.NavigateReference(points, depth3).pathPosition * (BuilderCollection.NavigateReference(points, listLength - DirectorySet.NavigateReference(51296)).uriCache - BuilderCollection.NavigateReference(points, depth3 + DirectorySet.NavigateReference(51300)).uriCache)
                ElseIf depth3 = listLength - DirectorySet.NavigateReference(51304) Then
                    hypDis += BuilderCollection.NavigateReference(points, depth3).pathPosition * (BuilderCollection.NavigateReference(points, depth3 - DirectorySet.NavigateReference(51308)).uriCache - BuilderCollection.NavigateReference(points, DirectorySet.NavigateReference(51312)).uriCache)
                Else
                    hypDis += BuilderCollection.NavigateReference(points, depth3).pathPosition * (BuilderCollection.NavigateReference(points, depth3 - DirectorySet.NavigateReference(51316)).uriCache - BuilderCollection.NavigateReference(points, depth3 + DirectorySet.NavigateReference(51320)).uriCache)
                End If
            Next
            ' The division is done once after the loop, so the per-point terms are summed before
            ' any scaling.
            hypDis /= DirectorySet.zv(51328)
            Return hypDis
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            Return DirectorySet.zv(51336)
        End If
    End Function

    ''' <summary>
    ''' Builds a nesting hierarchy from listA. Outlines found inside another outline are removed
    ''' from count, the outlines that remain in count receive the listA outlines they contain as
    ''' entries, and each outline with entries recurses on those entries with listB raised. When
    ''' listB arrived equal to a DirectorySet value, the result is the flattened list from the
    ''' private level-alternating routine; otherwise it is count.
    ''' </summary>
    Function NavigateReference(ByRef listA As List(Of OutlineSettings), ByRef listB As Long) As List(Of OutlineSettings)
        Dim result As List(Of OutlineSettings)
        ' Unlike most methods here, this gate uses the Boolean returned by
        ' Directory.NavigateReference instead of testing AddinManager.eo.
        If Directory.NavigateReference() Then
            ' count starts from TextFileAttribute's result for listA and loses outlines found
            ' inside another; num2 is a fresh list from ReferenceEditor that later serves as the
            ' output list for the flattening routine.
            Dim count As List(Of OutlineSettings) = TextFileAttribute.NavigateReference(listA)
            Dim num2 As List(Of OutlineSettings) = ReferenceEditor.NavigateReference()
            Dim dbA2 As New OutlineSettings
            Dim dbA As New OutlineSettings
            ' num5 keeps the incoming value of listB, because listB is ByRef and is raised below
            ' before the final comparison.
            Dim num5 As Long = listB
            For i As Int32 = DirectorySet.NavigateReference(51344) To ActivityQueue.NavigateReference(listA) - DirectorySet.NavigateReference(51348) Step DirectorySet.NavigateReference(51364)
                dbA2 = ConnectionLoader.NavigateReference(listA, i)
                For j As Int32 = DirectorySet.NavigateReference(51352) To ActivityQueue.NavigateReference(listA) - DirectorySet.NavigateReference(51356) Step DirectorySet.NavigateReference(51360)
                    dbA = ConnectionLoader.NavigateReference(listA, j)
                    ' CloseToolbox(dbA2, dbA) runs the point-in-polygon test for dbA's points
                    ' against dbA2. The j loop also reaches j equal to i, and pairs that
                    ' PublishBuilder reports on their two point lists are kept out of the removal.
                    If CloseToolbox(dbA2, dbA) Then
                        Dim flag3 As Boolean = PublishBuilder(dbA2.NavigateReference(), dbA.NavigateReference())
                        If flag3 = False Then
                            Dim flag2 As Boolean = ProjectOptions.NavigateReference(count, dbA)
                        End If
                    End If
                Next
            Next
            ' Second pass: for each outline left in count, the listA outlines it contains,
            ' screened by the same PublishBuilder check, are added to its entries through
            ' MenuQueue.
            For k As Int32 = DirectorySet.NavigateReference(51368) To ActivityQueue.NavigateReference(count) - DirectorySet.NavigateReference(51372) Step DirectorySet.NavigateReference(51388)
                dbA2 = ConnectionLoader.NavigateReference(count, k)
                For k2 As Int32 = DirectorySet.NavigateReference(51376) To ActivityQueue.NavigateReference(listA) - DirectorySet.NavigateReference(51380) Step DirectorySet.NavigateReference(51384)
                    dbA = ConnectionLoader.NavigateReference(listA, k2)
                    If CloseToolbox(dbA2, dbA) Then
                        If Not PublishBuilder(dbA2.NavigateReference(), dbA.NavigateReference()) Then
                            MenuQueue.NavigateReference(dbA2.NavigateReference(), dbA)
                        End If
                    End If
                Next
            Next
            ' listA is ByRef, so the caller's variable now refers to count, the outlines not found
            ' inside any other.
            listA = count
            For l As Int32 = DirectorySet.NavigateReference(51392) To ActivityQueue.NavigateReference(listA) - DirectorySet.NavigateReference(51396) Step DirectorySet.NavigateReference(51408)
                dbA2 = ConnectionLoader.NavigateReference(listA, l)
                ' Only outlines that received more entries than the DirectorySet threshold
                ' recurse. listB is raised first and never lowered afterwards, so each later
                ' sibling that recurses sees a larger value and the caller's variable keeps the
                ' final count; the recursive result replaces that outline's entries.
                If ActivityQueue.NavigateReference(dbA2.NavigateReference()) > DirectorySet.NavigateReference(51400) Then
                    listB += DirectorySet.NavigateReference(51404)
                    dbA2.NavigateReference = NavigateReference(dbA2.NavigateReference, listB)
                End If
            Next
            result = count
            ' Only when the incoming value equals the DirectorySet value is the tree flattened
            ' through the private routine; otherwise the nested top-level list is returned as it
            ' is.
            If num5 = DirectorySet.NavigateReference(51412) Then
                result = NavigateReference(count, num2, CLng(DirectorySet.NavigateReference(51416)))
            End If
        Else
            ' The fallback returns a fresh list from ReferenceEditor and leaves listA and listB
            ' untouched.
            Dim emptyList As List(Of OutlineSettings) = ReferenceEditor.NavigateReference()
            ProjectLayout.NavigateReference(New PartitionAttribute)
            result = emptyList
        End If
        Return result
    End Function

    ''' <summary>
    ''' Containment test between two outlines: both point lists are copied into arrays, and each
    ''' point of entities is checked against modifiedOnly's polygon with the angle-sum test,
    ''' stopping at the first point that falls outside.
    ''' </summary>
    Private Function CloseToolbox(ByVal modifiedOnly As OutlineSettings, ByVal entities As OutlineSettings) As Boolean
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim isAttchedTo As Boolean
        If AddinManager.eo Then
            Dim isInside As Boolean
            ' The result starts from one DirectorySet-derived Boolean and is switched to another
            ' only when a tested point is outside, so it reports whether every tested point was
            ' inside.
            isAttchedTo = DirectorySet.NavigateReference(51420) <> 0
            Dim listLength2 As Int32 = PluginProvider.NavigateReference(modifiedOnly.NavigateReference()) - DirectorySet.NavigateReference(51424)
            Dim listLength1 As Int32 = PluginProvider.NavigateReference(entities.NavigateReference()) - DirectorySet.NavigateReference(51428)
            ' A VB array declaration gives the upper bound, so the trailing -1 turns the
            ' count-based expression into the last index.
            Dim listA(listLength2 + DirectorySet.NavigateReference(51432) - 1) As ConfigStream
            Dim listB(listLength1 + DirectorySet.NavigateReference(51436) - 1) As ConfigStream
            ' Only the two coordinates are copied into the array elements; any other ConfigStream
            ' fields keep their initial values.
            For i As Int32 = DirectorySet.NavigateReference(51440) To listLength2 Step DirectorySet.NavigateReference(51444)
                listA(i).pathPosition = modifiedOnly.NavigateReference(i).pathPosition
                listA(i).uriCache = modifiedOnly.NavigateReference(i).uriCache
            Next
            For i As Int32 = DirectorySet.NavigateReference(51448) To listLength1 Step DirectorySet.NavigateReference(51452)
                listB(i).pathPosition = entities.NavigateReference(i).pathPosition
                listB(i).uriCache = entities.NavigateReference(i).uriCache
            Next

            For i As Int32 = DirectorySet.NavigateReference(51456) To listLength1 Step DirectorySet.NavigateReference(51464)
                ' Each point of entities is passed as separate x and y to the array overload of
                ' the angle-sum test.
                isInside = NavigateReference(listA, listB(i).pathPosition, listB(i).uriCache)
                If Not isInside Then
                    isAttchedTo = DirectorySet.NavigateReference(51460) <> 0
                    Exit For
                End If
            Next
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            isAttchedTo = DirectorySet.NavigateReference(51468) <> 0
        End If
        Return isAttchedTo
    End Function

    ''' <summary>
    ''' Reports whether requestData converts through the ContextEventArgs and
    ''' AddinManager.PublishBuilder chain that aay also uses; the converted value is discarded and
    ''' only whether the conversion throws matters. A match from EmulatorType against an empty
    ''' string returns early, and any exception gives the fallback Boolean.
    ''' </summary>
    Public Function NavigateReference(ByVal requestData As Object) As Boolean
        Dim result As Boolean
        Try
            If EmulatorType.NavigateReference(requestData, "", DirectorySet.NavigateReference(51472) <> 0) Then
                Return DirectorySet.NavigateReference(51476) <> 0
            End If
            Dim value As Double = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(NodeConverter.NavigateReference(requestData)))
            result = DirectorySet.NavigateReference(51480) <> 0
        Catch ex As Exception
            result = DirectorySet.NavigateReference(51484) <> 0
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Int32 counterpart of the check above: AspectAttribute applied to ProcessOptions' result,
    ''' with the same early empty-string test and the same exception fallback.
    ''' </summary>
    Public Function CloseToolbox(ByVal requestData As Object) As Boolean
        Dim result As Boolean
        Try
            If EmulatorType.NavigateReference(requestData, "", DirectorySet.NavigateReference(51488) <> 0) Then
                Return DirectorySet.NavigateReference(51492) <> 0
            End If
            Dim value As Int32 = AspectAttribute.NavigateReference(ProcessOptions.NavigateReference(requestData))
            result = DirectorySet.NavigateReference(51496) <> 0
        Catch ex As Exception
            result = DirectorySet.NavigateReference(51500) <> 0
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Boolean counterpart, converting through PluginLoader after ProcessOptions; the value is
    ''' discarded, as in the other two checks.
    ''' </summary>
    Public Function PublishBuilder(ByVal requestData As Object) As Boolean
        Dim result As Boolean
        Try
            If EmulatorType.NavigateReference(requestData, "", DirectorySet.NavigateReference(51504) <> 0) Then
                Return DirectorySet.NavigateReference(51508) <> 0
            End If
            Dim value As Boolean = PluginLoader.NavigateReference(ProcessOptions.NavigateReference(requestData))
            result = DirectorySet.NavigateReference(51512) <> 0
        Catch ex As Exception
            result = DirectorySet.NavigateReference(51516) <> 0
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Quicksort on listB that repeats every swap in listA, so each Double stays paired with its
    ''' ConfigStream. The pivot is the element at (intervalAction + stepAction) integer-divided by a
    ''' DirectorySet value; position1 advances while MenuSite ranks its element before the pivot,
    ''' and position2 retreats while the pivot ranks before its element. Once the pointers cross,
    ''' each side recurses on its own subrange.
    ''' </summary>
    Public Sub NavigateReference(ByRef listB() As Double, ByRef listA() As ConfigStream, ByVal intervalAction As Long, ByVal stepAction As Long)
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            Dim listBItem As ConfigStream
            Dim position2 As Long
            Dim position1 As Long = intervalAction
            position2 = stepAction
            ' The pivot is boxed into an Object before partitioning, so swaps that move the middle
            ' element do not change the value the scans compare against.
            Dim middleValueB As Object = listB(CInt((intervalAction + stepAction) \ DirectorySet.NavigateReference(51520)))
            While position1 <= position2
                ' ResourceInvoker combines the MenuSite comparison with position1 < stepAction, so
                ' the range bound is part of the loop test itself.
                While IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(MenuSite.NavigateReference(listB(CInt(position1)), middleValueB, DirectorySet.NavigateReference(51528) <> 0), position1 < stepAction))
                    position1 += DirectorySet.NavigateReference(51524)
                End While
                While IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(MenuSite.NavigateReference(middleValueB, listB(CInt(position2)), DirectorySet.NavigateReference(51536) <> 0), position2 > intervalAction))
                    position2 -= DirectorySet.NavigateReference(51532)
                End While
                ' Swap only while the pointers have not crossed; both arrays swap at the same
                ' indexes, and both pointers then step inward, so the loop makes progress even
                ' when both elements equal the pivot.
                If position1 <= position2 Then
                    Dim swapVal As Object = listB(CInt(position1))
                    listBItem = listA(CInt(position1))
                    listB(CInt(position1)) = listB(CInt(position2))
                    listA(CInt(position1)) = listA(CInt(position2))
                    listB(CInt(position2)) = ContextHelper.NavigateReference(swapVal)
                    listA(CInt(position2)) = listBItem
                    position1 += DirectorySet.NavigateReference(51540)
                    position2 -= DirectorySet.NavigateReference(51544)
                End If
            End While
            ' The left recursion covers intervalAction to position2 and the right covers position1
            ' to stepAction; each guard skips a side that has no room left to sort.
            If intervalAction < position2 Then
                NavigateReference(listB, listA, intervalAction, position2)
            End If
            If position1 < stepAction Then
                NavigateReference(listB, listA, position1, stepAction)
            End If
        Else
            ' In the fallback the ByRef listA is set to Nothing, so the caller's variable no
            ' longer refers to its array, while listB is left as it was.
            Dim listA2() As ConfigStream = Nothing
            ProjectLayout.NavigateReference(New PartitionAttribute)
            listA = listA2
        End If
    End Sub

    ''' <summary>
    ''' Same partition scheme on an Object array with no companion array; ProcessOptions is applied
    ''' to the pivot and to each value moved during a swap.
    ''' </summary>
    Public Sub NavigateReference(ByRef listB() As Object, ByVal intervalAction As Long, ByVal stepAction As Long)
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            Dim position2 As Long
            Dim position1 As Long = intervalAction
            position2 = stepAction
            Dim middleValue As Object = ProcessOptions.NavigateReference(listB(CInt((intervalAction + stepAction) \ DirectorySet.NavigateReference(51548))))
            While position1 <= position2
                While IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(MenuSite.NavigateReference(listB(CInt(position1)), middleValue, DirectorySet.NavigateReference(51556) <> 0), position1 < stepAction))
                    position1 += DirectorySet.NavigateReference(51552)
                End While
                While IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(MenuSite.NavigateReference(middleValue, listB(CInt(position2)), DirectorySet.NavigateReference(51564) <> 0), position2 > intervalAction))
                    position2 -= DirectorySet.NavigateReference(51560)
                End While
                If position1 <= position2 Then
                    Dim listBItem As Object = ProcessOptions.NavigateReference(listB(CInt(position1)))
                    listB(CInt(position1)) = ProcessOptions.NavigateReference(listB(CInt(position2)))
                    listB(CInt(position2)) = ProcessOptions.NavigateReference(listBItem)
                    position1 += DirectorySet.NavigateReference(51568)
                    position2 -= DirectorySet.NavigateReference(51572)
                End If
            End While
            If intervalAction < position2 Then
                NavigateReference(listB, intervalAction, position2)
            End If
            If position1 < stepAction Then
                NavigateReference(listB, position1, stepAction)
            End If
        Else
            Dim listB2() As Object = Nothing
            ProjectLayout.NavigateReference(New PartitionAttribute)
            listB = listB2
        End If
    End Sub

    ''' <summary>
    ''' Same scheme for ResourceSite elements, ordered by their pathPosition field; whole elements
    ''' are swapped, so all their other fields move with the key.
    ''' </summary>
    Public Sub NavigateReference(ByRef listB() As ResourceSite, ByVal intervalAction As Long, ByVal stepAction As Long)
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            Dim position2 As Long
            Dim position1 As Long = intervalAction
            position2 = stepAction
            ' The pivot is the middle element's pathPosition passed through ProcessOptions and
            ' held in an Object, so later swaps of that element do not alter it.
            Dim middleValue As Object = ProcessOptions.NavigateReference(listB(CInt((intervalAction + stepAction) \ DirectorySet.NavigateReference(51576))).pathPosition)
            While position1 <= position2
                While IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(MenuSite.NavigateReference(listB(CInt(position1)).pathPosition, middleValue, DirectorySet.NavigateReference(51584) <> 0), position1 < stepAction))
                    position1 += DirectorySet.NavigateReference(51580)
                End While
                While IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(MenuSite.NavigateReference(middleValue, listB(CInt(position2)).pathPosition, DirectorySet.NavigateReference(51592) <> 0), position2 > intervalAction))
                    position2 -= DirectorySet.NavigateReference(51588)
                End While
                If position1 <= position2 Then
                    Dim listBItem As ResourceSite = listB(CInt(position1))
                    listB(CInt(position1)) = listB(CInt(position2))
                    listB(CInt(position2)) = listBItem
                    position1 += DirectorySet.NavigateReference(51596)
                    position2 -= DirectorySet.NavigateReference(51600)
                End If
            End While
            If intervalAction < position2 Then
                NavigateReference(listB, intervalAction, position2)
            End If
            If position1 < stepAction Then
                NavigateReference(listB, position1, stepAction)
            End If
        Else
            Dim listB2() As ResourceSite = Nothing
            ProjectLayout.NavigateReference(New PartitionAttribute)
            listB = listB2
        End If
    End Sub

    ''' <summary>
    ''' Splits listA at Level: elements before Level go into result3, and the element at Level plus
    ''' those after it go into listB in order. Unless Level equals a DirectorySet value, MenuInvoker
    ''' is then called with listB and the leading part. listB is created before the gate, so the
    ''' fallback returns it as DeviceLoader produced it.
    ''' </summary>
    Public Function NavigateReference(ByRef listA As List(Of ConfigStream), ByVal Level As Int32) As List(Of ConfigStream)
        Dim listB As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            Dim result3 As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Dim listLength2 As Int32 = PluginProvider.NavigateReference(listA) - DirectorySet.NavigateReference(51604)
            ' The leading loop stops one DirectorySet offset before Level, so the Level element
            ' itself is added only by the next statement.
            For i As Int32 = DirectorySet.NavigateReference(51608) To Level - DirectorySet.NavigateReference(51612) Step DirectorySet.NavigateReference(51616)
                Connection.NavigateReference(result3, BuilderCollection.NavigateReference(listA, i))
            Next
            Connection.NavigateReference(listB, BuilderCollection.NavigateReference(listA, Level))
            For j As Int32 = Level + DirectorySet.NavigateReference(51620) To PluginProvider.NavigateReference(listA) - DirectorySet.NavigateReference(51624) Step DirectorySet.NavigateReference(51628)
                Connection.NavigateReference(listB, BuilderCollection.NavigateReference(listA, j))
            Next
            If Level <> DirectorySet.NavigateReference(51632) Then
                MenuInvoker.NavigateReference(listB, result3)
            End If
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
        End If
        Return listB
    End Function

    ''' <summary>
    ''' Returns a new array holding listA in reverse order: element k is written to slot
    ''' ActivitySettings-value minus k, so if that value is 3, element 0 lands in slot 3 and element
    ''' 3 in slot 0. ReDim takes an upper bound, hence the -1 after adding the DirectorySet value.
    ''' </summary>
    Public Function NavigateReference(ByRef listA() As ConfigStream) As ConfigStream()
        Dim listB() As ConfigStream = Nothing
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            ReDim listB(ActivitySettings.NavigateReference(listA, DirectorySet.NavigateReference(51636)) + DirectorySet.NavigateReference(51640) - 1)
            For k As Int32 = TreeNodeContext.NavigateReference(listA, DirectorySet.NavigateReference(51644)) To ActivitySettings.NavigateReference(listA, DirectorySet.NavigateReference(51648)) Step DirectorySet.NavigateReference(51656)
                listB(ActivitySettings.NavigateReference(listA, DirectorySet.NavigateReference(51652)) - k) = listA(k)
            Next
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
        End If
        Return listB
    End Function

    ''' <summary>
    ''' Compares two point lists. Lists whose PluginProvider sizes differ get one fixed answer at
    ''' once; otherwise each point of configA is checked against configB with aax, and the first
    ''' check that returns the DirectorySet value changes the answer and stops the loop.
    ''' </summary>
    Friend Function PublishBuilder(ByVal configA As List(Of ConfigStream), ByVal configB As List(Of ConfigStream)) As Boolean
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        ' Here the gate returns early instead of wrapping the body, so the code below runs only
        ' when AddinManager.eo holds after the retry.
        If Not AddinManager.eo Then
            ProjectLayout.NavigateReference(New PartitionAttribute)
            Return DirectorySet.NavigateReference(51688) <> 0
        End If

        Dim flag2 As Boolean = DirectorySet.NavigateReference(51660) <> 0
        If PluginProvider.NavigateReference(configA) = PluginProvider.NavigateReference(configB) Then
            For i As Int32 = DirectorySet.NavigateReference(51664) To PluginProvider.NavigateReference(configA) - DirectorySet.NavigateReference(51668) Step DirectorySet.NavigateReference(51680)
                Dim endPoint As ConfigStream = BuilderCollection.NavigateReference(configA, i)
                If aax(configB, endPoint) = DirectorySet.NavigateReference(51672) Then
                    flag2 = DirectorySet.NavigateReference(51676) <> 0
                    Exit For
                End If
            Next
        Else
            flag2 = DirectorySet.NavigateReference(51684) <> 0
        End If

        Return flag2
    End Function

    ''' <summary>
    ''' Flattens a nested outline tree, with behaviour chosen per depth: level Mod a DirectorySet
    ''' value selects the branch. In one branch each item is rebuilt in dbA with its entries and
    ''' pathPosition, its entries are processed one level deeper, and dbA.CloseToolbox() is appended
    ''' to listB. In the other branch items still recurse into listB, but their dbB.aal() goes into
    ''' the local listC, which becomes this level's return value.
    ''' </summary>
    Private Function NavigateReference(ByVal listA As List(Of OutlineSettings), ByRef listB As List(Of OutlineSettings), ByVal level As Long) As List(Of OutlineSettings)
        Dim listC As List(Of OutlineSettings) = ReferenceEditor.NavigateReference()
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim result As List(Of OutlineSettings)
        If AddinManager.eo Then
            ' dbA and dbB are single objects reused for every item; what gets stored is whatever
            ' CloseToolbox or aal returns at that moment, and aam is called on the object after
            ' each item.
            Dim dbA As New OutlineSettings
            Dim dbB As New OutlineSettings
            Dim nextIndex As Long = level
            Dim remainder As Int32 = CInt(level Mod DirectorySet.NavigateReference(51692))
            If remainder = DirectorySet.NavigateReference(51696) Then
                Dim lastIndex As Long = ActivityQueue.NavigateReference(listA) - DirectorySet.NavigateReference(51700)
                Dim resultCount As Long = ActivityQueue.NavigateReference(listB)
                For i As Long = DirectorySet.NavigateReference(51704) To ActivityQueue.NavigateReference(listA) - DirectorySet.NavigateReference(51708) Step DirectorySet.NavigateReference(51720)
                    dbA.NavigateReference = ConnectionLoader.NavigateReference(listA, CInt(i)).NavigateReference()
                    dbA.pathPosition = ProcessOptions.NavigateReference(ConnectionLoader.NavigateReference(listA, CInt(i)).pathPosition)
                    If ActivityQueue.NavigateReference(ConnectionLoader.NavigateReference(listA, CInt(i)).NavigateReference()) > DirectorySet.NavigateReference(51712) Then
                        dbA.NavigateReference = ConnectionLoader.NavigateReference(listA, CInt(i)).NavigateReference()
                        ' The recursive call runs before MenuQueue adds this item, and it receives
                        ' listB ByRef, so whatever the deeper levels add to listB comes ahead of
                        ' this item.
                        dbA.NavigateReference = NavigateReference(dbA.NavigateReference(), listB, nextIndex + DirectorySet.NavigateReference(51716))
                    End If
                    MenuQueue.NavigateReference(listB, dbA.CloseToolbox())
                    dbA.aam()
                Next
                result = listB
            Else
                For i As Long = DirectorySet.NavigateReference(51724) To ActivityQueue.NavigateReference(listA) - DirectorySet.NavigateReference(51728) Step DirectorySet.NavigateReference(51740)
                    dbB.NavigateReference = ConnectionLoader.NavigateReference(listA, CInt(i)).NavigateReference()
                    dbB.pathPosition = ProcessOptions.NavigateReference(ConnectionLoader.NavigateReference(listA, CInt(i)).pathPosition)
                    If ActivityQueue.NavigateReference(ConnectionLoader.NavigateReference(listA, CInt(i)).NavigateReference()) > DirectorySet.NavigateReference(51732) Then
                        dbB.NavigateReference = ConnectionLoader.NavigateReference(listA, CInt(i)).NavigateReference()
                        ' In this branch the deeper level still writes to the shared listB and
                        ' passes level + offset on, so entries further down keep being collected.
                        Dim children As List(Of OutlineSettings) = NavigateReference(dbB.NavigateReference(), listB, nextIndex + DirectorySet.NavigateReference(51736))
                    End If
                    MenuQueue.NavigateReference(listC, dbB.aal())
                    dbB.aam()
                Next
                result = listC
            End If
        Else
            ' In the fallback both lists go through PluginContext, and listC, still as
            ' ReferenceEditor created it, is returned.
            ProjectLayout.NavigateReference(New PartitionAttribute)
            PluginContext.NavigateReference(listA)
            PluginContext.NavigateReference(listB)
            result = listC
        End If
        Return result
    End Function

    ''' <summary>
    ''' Angle-sum point-in-polygon test: it adds the signed angle that each edge subtends at
    ''' (pointX, pointY), starting with the closing edge from the last vertex back to a
    ''' DirectorySet-indexed vertex, and reports inside when PathOptions of the sum exceeds a
    ''' DirectorySet threshold. When FunctionScope yields each edge's signed angle, the sum is a
    ''' full turn for an enclosed point and close to zero for one outside, and the threshold tells
    ''' the two apart.
    ''' </summary>
    Public Function NavigateReference(ByVal polygon() As ConfigStream, ByVal pointX As Double, ByVal pointY As Double) As Boolean
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim result As Boolean
        If AddinManager.eo Then
            ' lastIndex comes from ActivitySettings on the array; the loop below then covers the
            ' edges from each vertex to the next, up to lastIndex.
            Dim lastIndex As Int32 = ActivitySettings.NavigateReference(polygon, DirectorySet.NavigateReference(51744))
            Dim angleSum As Double = NavigateReference(polygon(lastIndex).pathPosition, polygon(lastIndex).uriCache, pointX, pointY, polygon(DirectorySet.NavigateReference(51748)).pathPosition, polygon(DirectorySet.NavigateReference(51752)).uriCache)
            For i As Int32 = DirectorySet.NavigateReference(51756) To lastIndex - DirectorySet.NavigateReference(51760) Step DirectorySet.NavigateReference(51772)
                angleSum += NavigateReference(polygon(i).pathPosition, polygon(i).uriCache, pointX, pointY, polygon(i + DirectorySet.NavigateReference(51764)).pathPosition, polygon(i + DirectorySet.NavigateReference(51768)).uriCache)
            Next
            result = PathOptions.NavigateReference(angleSum) > DirectorySet.zv(51776)
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            result = DirectorySet.NavigateReference(51784) <> 0
        End If
        Return result
    End Function

    ''' <summary>
    ''' List overload of the same angle-sum test, taking the point as a ConfigStream; the overlap
    ''' check below uses it to test each vertex of one outline against the other.
    ''' </summary>
    Public Function NavigateReference(ByVal polygon As List(Of ConfigStream), ByVal point As ConfigStream) As Boolean
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim result As Boolean
        If AddinManager.eo Then
            Dim lastIndex As Int32 = PluginProvider.NavigateReference(polygon) - DirectorySet.NavigateReference(51788)
            Dim angleSum As Double = NavigateReference(BuilderCollection.NavigateReference(polygon, lastIndex).pathPosition, BuilderCollection.NavigateReference(polygon, lastIndex).uriCache, point.pathPosition, point.uriCache, BuilderCollection.NavigateReference(polygon, DirectorySet.NavigateReference(51792)).pathPosition, BuilderCollection.NavigateReference(polygon, DirectorySet.NavigateReference(51796)).uriCache)
            For i As Int32 = DirectorySet.NavigateReference(51800) To lastIndex - DirectorySet.NavigateReference(51804) Step DirectorySet.NavigateReference(51816)
                angleSum += NavigateReference(BuilderCollection.NavigateReference(polygon, i).pathPosition, BuilderCollection.NavigateReference(polygon, i).uriCache, point.pathPosition, point.uriCache, BuilderCollection.NavigateReference(polygon, i + DirectorySet.NavigateReference(51808)).pathPosition, BuilderCollection.NavigateReference(polygon, i + DirectorySet.NavigateReference(51812)).uriCache)
            Next
            result = PathOptions.NavigateReference(angleSum) > DirectorySet.zv(51820)
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            result = DirectorySet.NavigateReference(51828) <> 0
        End If
        Return result
    End Function

    ''' <summary>
    ''' Overlap test for two outlines. Point lists that PublishBuilder matches give an answer at
    ''' once; otherwise any vertex of outlineA inside outlineB's polygon, or any vertex of outlineB
    ''' inside outlineA's, gives an early answer. Only when no vertex of either lies inside the
    ''' other does the last return run, which also covers outlines whose edges cross without either
    ''' holding a vertex of the other.
    ''' </summary>
    Friend Function EnableControl(ByVal outlineA As OutlineSettings, ByVal outlineB As OutlineSettings) As Boolean
        If PublishBuilder(outlineA.NavigateReference(), outlineB.NavigateReference()) Then
            Return DirectorySet.NavigateReference(51832) <> 0
        End If
        For Each pointA As ConfigStream In outlineA.NavigateReference()
            If NavigateReference(outlineB.NavigateReference(), pointA) Then
                Return DirectorySet.NavigateReference(51836) <> 0
            End If
        Next
        For Each pointB As ConfigStream In outlineB.NavigateReference()
            If NavigateReference(outlineA.NavigateReference(), pointB) Then
                Return DirectorySet.NavigateReference(51840) <> 0
            End If
        Next
        Return DirectorySet.NavigateReference(51844) <> 0
    End Function

    ''' <summary>
    ''' Signed angle at (centerX, centerY) from the first point to the second: FunctionScope
    ''' receives the cross and dot products of the two offset vectors, and the cross product's sign
    ''' records the turn direction. Example: center (0,0), first (1,0), second (0,1) give dot 0 and
    ''' cross 1.
    ''' </summary>
    Friend Function NavigateReference(ByVal x1 As Double, ByVal y1 As Double, ByVal centerX As Double, ByVal centerY As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim angle As Double
        If AddinManager.eo Then
            Dim cross As Double
            Dim dot As Double = CloseToolbox(x1, y1, centerX, centerY, x2, y2)
            cross = PublishBuilder(x1, y1, centerX, centerY, x2, y2)
            angle = FunctionScope.NavigateReference(cross, dot)
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            angle = DirectorySet.zv(51848)
        End If
        Return angle
    End Function

    ''' <summary>
    ''' Dot product of the offsets from the center. Example: first (3,1), center (1,1), second (1,4)
    ''' give offsets (2,0) and (0,3), and the dot is 2*0 + 0*3 = 0, the perpendicular case.
    ''' </summary>
    Private Function CloseToolbox(ByVal x1 As Double, ByVal y1 As Double, ByVal centerX As Double, ByVal centerY As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim dot As Double
        If AddinManager.eo Then
            Dim dx1 As Double = x1 - centerX
            Dim dy1 As Double = y1 - centerY
            Dim dx2 As Double = x2 - centerX
            Dim dy2 As Double = y2 - centerY
            dot = dx1 * dx2 + dy1 * dy2
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            dot = DirectorySet.zv(51856)
        End If
        Return dot
    End Function

    ''' <summary>
    ''' Two-dimensional cross product of the same offsets; it is positive when the second offset
    ''' lies counterclockwise of the first with y pointing up. The example above gives 2*3 - 0*0 =
    ''' 6.
    ''' </summary>
    Private Function PublishBuilder(ByVal x1 As Double, ByVal y1 As Double, ByVal centerX As Double, ByVal centerY As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim cross As Double
        If AddinManager.eo Then
            Dim dx1 As Double = x1 - centerX
            Dim dy1 As Double = y1 - centerY
            Dim dx2 As Double = x2 - centerX
            Dim dy2 As Double = y2 - centerY
            cross = dx1 * dy2 - dy1 * dx2
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            cross = DirectorySet.zv(51864)
        End If
        Return cross
    End Function

    ''' <summary>
    ''' Vector from startPoint to endPoint as a new ConfigStream with only the two coordinates set.
    ''' Example: (1,2) to (4,6) gives (3,4).
    ''' </summary>
    Friend Function NavigateReference(ByVal startPoint As ConfigStream, ByVal endPoint As ConfigStream) As ConfigStream
        Dim vector As New ConfigStream
        vector.pathPosition = endPoint.pathPosition - startPoint.pathPosition
        vector.uriCache = endPoint.uriCache - startPoint.uriCache
        Return vector
    End Function

    ''' <summary>
    ''' Angle from a numerator and a denominator, with the case chosen by the denominator. Above one
    ''' DirectorySet value, the ratio goes straight to OutlineHelper. Below another, OutlineHelper
    ''' of PathOptions of the ratio is subtracted from a DirectorySet constant and the result is
    ''' scaled by QueueTable of the numerator. Equal to a third value, no division happens and
    ''' QueueTable of the numerator scales a fixed quotient. A denominator that matches no case,
    ''' such as NaN, keeps the initial DirectorySet value.
    ''' </summary>
    Private Function EnableControl(ByVal numerator As Double, ByVal denominator As Double) As Double
        Dim angle As Double = DirectorySet.zv(51872)
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            Select Case denominator
                Case Is > DirectorySet.zv(51880)
                    angle = OutlineHelper.NavigateReference(numerator / denominator)
                Case Is < DirectorySet.zv(51888)
                    angle = QueueTable.NavigateReference(numerator) * (DirectorySet.zv(51896) - OutlineHelper.NavigateReference(PathOptions.NavigateReference(numerator / denominator)))
                Case DirectorySet.zv(51904)
                    angle = QueueTable.NavigateReference(numerator) * DirectorySet.zv(51912) / DirectorySet.zv(51920)
            End Select
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            angle = DirectorySet.zv(51928)
        End If
        Return angle
    End Function

    ''' <summary>
    ''' Finds the index of the segment whose two endpoints match (startX, startY) and (endX, endY)
    ''' within tolerance, in either direction. Example: a segment from (0,0) to (5,0) matches a
    ''' query from (5,0) to (0,0) through the second half of the test. An empty array leaves through
    ''' Exit Try, and any exception is swallowed, so in both cases the initial foundIndex from
    ''' DirectorySet is returned.
    ''' </summary>
    Public Function NavigateReference(ByVal segments() As MenuItemDictionary, ByVal startX As Double, ByVal startY As Double, ByVal endX As Double, ByVal endY As Double) As Long
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim result As Long
        If AddinManager.eo Then
            Dim foundIndex As Long = DirectorySet.NavigateReference(52200)
            Dim tolerance As Double = DirectorySet.zv(52204)
            Try
                If segments.Length = DirectorySet.NavigateReference(52212) Then
                    Exit Try
                End If
                For i As Long = DirectorySet.NavigateReference(52216) To segments.Length - DirectorySet.NavigateReference(52220) Step DirectorySet.NavigateReference(52224)
                    Dim segment As MenuItemDictionary = segments(CInt(i))
                    ' The operators are And and Or, not AndAlso and OrElse, so all eight
                    ' PathOptions comparisons run for every segment, even after one half has
                    ' already decided the outcome.
                    If (PathOptions.NavigateReference(segment.pathPosition.pathPosition - startX) < tolerance And PathOptions.NavigateReference(segment.pathPosition.uriCache - startY) < tolerance And PathOptions.NavigateReference(segment.containerSet.pathPosition - endX) < tolerance And PathOptions.NavigateReference(segment.containerSet.uriCache - endY) < tolerance) Or (PathOptions.NavigateReference(segment.pathPosition.pathPosition - endX) < tolerance And PathOptions.NavigateReference(segment.pathPosition.uriCache - endY) < tolerance And PathOptions.NavigateReference(segment.containerSet.pathPosition - startX) < tolerance And PathOptions.NavigateReference(segment.containerSet.uriCache - startY) < tolerance) Then
                        foundIndex = i
                        Exit For
                    End If
                Next
            Catch ex As Exception
            End Try
            result = foundIndex
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            result = DirectorySet.NavigateReference(52228)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Reports whether polygon has an edge joining startPoint and endPoint in either direction,
    ''' with each coordinate within tolerance. At the last index, the edge end wraps to the vertex
    ''' at a DirectorySet index, which covers the closing edge; the first matching edge returns at
    ''' once.
    ''' </summary>
    Private Function NavigateReference(ByVal polygon As List(Of ConfigStream), ByVal startPoint As ConfigStream, ByVal endPoint As ConfigStream) As Boolean
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim result As Boolean
        If AddinManager.eo Then
            Dim tolerance As Double = DirectorySet.zv(52480)
            Dim lastIndex As Int32 = PluginProvider.NavigateReference(polygon) - DirectorySet.NavigateReference(52488)
            Dim edgeStart As ConfigStream
            Dim edgeEnd As ConfigStream
            For i As Int32 = DirectorySet.NavigateReference(52492) To lastIndex Step DirectorySet.NavigateReference(52512)
                If i = lastIndex Then
                    edgeEnd = BuilderCollection.NavigateReference(polygon, DirectorySet.NavigateReference(52496))
                Else
                    edgeEnd = BuilderCollection.NavigateReference(polygon, i + DirectorySet.NavigateReference(52500))
                End If
                edgeStart = BuilderCollection.NavigateReference(polygon, i)
                If PathOptions.NavigateReference(edgeStart.pathPosition - startPoint.pathPosition) < tolerance And PathOptions.NavigateReference(edgeStart.uriCache - startPoint.uriCache) < tolerance And PathOptions.NavigateReference(edgeEnd.pathPosition - endPoint.pathPosition) < tolerance And PathOptions.NavigateReference(edgeEnd.uriCache - endPoint.uriCache) < tolerance Then
                    Return DirectorySet.NavigateReference(52504) <> 0
                End If
                If PathOptions.NavigateReference(edgeEnd.pathPosition - startPoint.pathPosition) < tolerance And PathOptions.NavigateReference(edgeEnd.uriCache - startPoint.uriCache) < tolerance And PathOptions.NavigateReference(edgeStart.pathPosition - endPoint.pathPosition) < tolerance And PathOptions.NavigateReference(edgeStart.uriCache - endPoint.uriCache) < tolerance Then
                    Return DirectorySet.NavigateReference(52508) <> 0
                End If
            Next
            result = DirectorySet.NavigateReference(52516) <> 0
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            result = DirectorySet.NavigateReference(52520) <> 0
        End If
        Return result
    End Function

    ''' <summary>
    ''' Keeps the characters of text that ConfigEditor accepts after FunctionTable, joins them in
    ''' order and converts the result with TemplateInvoker. Rejected characters are dropped without
    ''' ending the scan, so separate runs of accepted characters are joined into one.
    ''' </summary>
    Public Function NavigateReference(ByVal text As String) As Int32
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim result As Int32
        If AddinManager.eo Then
            Dim digits As String = ""
            Dim lastIndex As Int32 = DomainStream.NavigateReference(text) - DirectorySet.NavigateReference(52920)
            For i As Int32 = DirectorySet.NavigateReference(52924) To lastIndex Step DirectorySet.NavigateReference(52928)
                ' Each character is taken with ToolbarSerializer at index i and passed through
                ' EditorProvider before it is tested and appended.
                Dim character As String = EditorProvider.NavigateReference(ToolbarSerializer.NavigateReference(text, i))
                If ConfigEditor.NavigateReference(FunctionTable.NavigateReference(character)) Then
                    digits = MenuType.NavigateReference(digits, character)
                End If
            Next
            result = TemplateInvoker.NavigateReference(digits)
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            result = DirectorySet.NavigateReference(52932)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Distance from point to the segment from segmentStart to segmentEnd. The projection of the
    ''' point's offset onto the segment picks the nearest spot: at or below the threshold it is the
    ''' start, at or beyond the squared length it is the end, and in between it is start plus
    ''' projection/lengthSquared times the segment. Example: point (2,3) and segment (0,0)-(4,0)
    ''' give projection 8, squared length 16 and ratio 0.5, so EnableConfig measures from (2,0).
    ''' </summary>
    Friend Function NavigateReference(ByVal point As ConfigStream, ByVal segmentStart As ConfigStream, ByVal segmentEnd As ConfigStream) As Double
        Dim ratio, projection, lengthSquared, distance As Double
        Dim closest As New ConfigStream
        Dim segment As New ConfigStream
        Dim toPoint As New ConfigStream
        segment.pathPosition = segmentEnd.pathPosition - segmentStart.pathPosition
        segment.uriCache = segmentEnd.uriCache - segmentStart.uriCache
        toPoint.pathPosition = point.pathPosition - segmentStart.pathPosition
        toPoint.uriCache = point.uriCache - segmentStart.uriCache
        ' ReduceSelection also multiplies the syncObjectHeader fields, which these newly created
        ' vectors do not set here, so that term uses whatever a new ConfigStream holds.
        projection = ReduceSelection(toPoint, segment)
        If projection <= DirectorySet.zv(52936) Then
            distance = EnableConfig(point, segmentStart)
        Else
            lengthSquared = ReduceSelection(segment, segment)
            ' This branch is reached only with projection above the threshold, and the division
            ' runs only when lengthSquared exceeds projection, so ratio stays below 1 and closest
            ' never lies past segmentEnd.
            If lengthSquared <= projection Then
                distance = EnableConfig(point, segmentEnd)
            Else
                ratio = projection / lengthSquared
                closest.pathPosition = segmentStart.pathPosition + ratio * segment.pathPosition
                closest.uriCache = segmentStart.uriCache + ratio * segment.uriCache
                distance = EnableConfig(point, closest)
            End If
        End If
        Return distance
    End Function

    ''' <summary>
    ''' Orientation of pointB relative to the line from origin to pointA: (By-Oy)(Ax-Ox) -
    ''' (Bx-Ox)(Ay-Oy). Example: origin (0,0), A (1,0), B (0,1) give 1*1 - 0*0 = 1, and swapping A
    ''' and B gives 0*0 - 1*1 = -1.
    ''' </summary>
    Private Function CloseToolbox(ByVal origin As ConfigStream, ByVal pointA As ConfigStream, ByVal pointB As ConfigStream) As Double
        Dim cross As Double = (pointB.uriCache - origin.uriCache) * (pointA.pathPosition - origin.pathPosition) - (pointB.pathPosition - origin.pathPosition) * (pointA.uriCache - origin.uriCache)
        Return cross
    End Function

    ''' <summary>
    ''' Dot product with syncObjectHeader as a third component, so two-dimensional callers depend on
    ''' that field's value in the vectors they pass.
    ''' </summary>
    Private Function ReduceSelection(ByVal vectorA As ConfigStream, ByVal vectorB As ConfigStream) As Double
        Dim dot As Double = vectorA.pathPosition * vectorB.pathPosition + vectorA.uriCache * vectorB.uriCache + vectorA.syncObjectHeader * vectorB.syncObjectHeader
        Return dot
    End Function

    ''' <summary>
    ''' The length is ResourceDictionary applied to the vector's dot product with itself.
    ''' </summary>
    Private Function PublishBuilder(ByVal vector As ConfigStream) As Double
        Dim length As Double = ResourceDictionary.NavigateReference(ReduceSelection(vector, vector))
        Return length
    End Function

    ''' <summary>
    ''' Distance between two points: the difference vector is built with only pathPosition and
    ''' uriCache set and then measured by PublishBuilder.
    ''' </summary>
    Private Function EnableConfig(ByVal pointA As ConfigStream, ByVal pointB As ConfigStream) As Double
        Return PublishBuilder(New ConfigStream With {.pathPosition = pointA.pathPosition - pointB.pathPosition, .uriCache = pointA.uriCache - pointB.uriCache})
    End Function

    ''' <summary>
    ''' Orders outlines according to sortMode. One mode walks a polyline and emits outlines in the
    ''' order in which its segments cross them. The other modes give each outline one key (lowest
    ''' uriCache, lowest pathPosition, or a distance from its bounding-box centre to a reference
    ''' point), bubble-sort keys and outlines together, ascending for one group of modes and
    ''' descending for the other, and finally pass the list to OrderByNearestCenter.
    ''' </summary>
    Public Function NavigateReference(ByRef listA As List(Of OutlineSettings), ByVal sortMode As Int32) As List(Of OutlineSettings)
        Dim sorted As List(Of OutlineSettings) = ReferenceEditor.NavigateReference()
        Dim result As List(Of OutlineSettings)
        Dim keys As List(Of Double)
        Dim i, j As Int32
        Dim key As Double
        Dim lastIndex, lastPoint As Int32
        Dim outline As OutlineSettings
        Dim point As ConfigStream
        Dim swapNeeded As Boolean
        Dim value, xMax, xMin, yMax, yMin As Double
        Dim maxX As Double
        Dim crossPoint As ConfigStream
        ' As in the nesting routine, the gate is the Boolean returned by
        ' Directory.NavigateReference.
        If Directory.NavigateReference() Then
            outline = New OutlineSettings
            keys = AspectHelper.NavigateReference()
            lastIndex = ActivityQueue.NavigateReference(listA) - DirectorySet.NavigateReference(53192)
            If sortMode = DirectorySet.NavigateReference(53196) Then
                ' The polyline comes from DatabaseStack with AddinManager.er; the loop pairs each
                ' point with its predecessor to form a segment.
                Dim polyline As List(Of ConfigStream) = DatabaseStack.NavigateReference(AddinManager.er, "", DirectorySet.NavigateReference(53200) <> 0, DirectorySet.NavigateReference(53204))
                For i = DirectorySet.NavigateReference(53208) To PluginProvider.NavigateReference(polyline) - DirectorySet.NavigateReference(53212) Step DirectorySet.NavigateReference(53308)
                    Dim segmentStart As ConfigStream = BuilderCollection.NavigateReference(polyline, i - DirectorySet.NavigateReference(53216))
                    Dim segmentEnd As ConfigStream = BuilderCollection.NavigateReference(polyline, i)
                    Dim crossed As List(Of OutlineSettings) = ReferenceEditor.NavigateReference()
                    For j = DirectorySet.NavigateReference(53220) To ActivityQueue.NavigateReference(listA) - DirectorySet.NavigateReference(53224) Step DirectorySet.NavigateReference(53304)
                        Dim candidate As OutlineSettings = ConnectionLoader.NavigateReference(listA, j)
                        Dim contour As List(Of ConfigStream) = Toolbox.NavigateReference(candidate.NavigateReference())
                        ' Same closing step as in aaw: depending on how the first and last contour
                        ' points compare, the first point is appended to the contour.
                        If If(BuilderCollection.NavigateReference(contour, DirectorySet.NavigateReference(53228)).pathPosition = BuilderCollection.NavigateReference(contour, PluginProvider.NavigateReference(contour) - DirectorySet.NavigateReference(53232)).pathPosition, 1, 0) = DirectorySet.NavigateReference(53236) Or If(BuilderCollection.NavigateReference(contour, DirectorySet.NavigateReference(53240)).uriCache = BuilderCollection.NavigateReference(contour, PluginProvider.NavigateReference(contour) - DirectorySet.NavigateReference(53244)).uriCache, 1, 0) = DirectorySet.NavigateReference(53248) Then
                            Connection.NavigateReference(contour, BuilderCollection.NavigateReference(contour, DirectorySet.NavigateReference(53252)))
                        End If
                        For k As Int32 = DirectorySet.NavigateReference(53256) To PluginProvider.NavigateReference(contour) - DirectorySet.NavigateReference(53260) Step DirectorySet.NavigateReference(53292)
                            Dim edgeStart As ConfigStream = BuilderCollection.NavigateReference(contour, k - DirectorySet.NavigateReference(53264))
                            Dim edgeEnd As ConfigStream = BuilderCollection.NavigateReference(contour, k)
                            ' PathSerializer reports whether the segment meets this contour edge
                            ' and fills crossPoint; the distance from segmentStart to crossPoint
                            ' is then built from ResourceDictionary over WindowType terms of the
                            ' coordinate differences.
                            If PathSerializer.NavigateReference(segmentStart, segmentEnd, edgeStart, edgeEnd, crossPoint) Then
                                Dim distance As Double = ResourceDictionary.NavigateReference(WindowType.NavigateReference(segmentStart.pathPosition - crossPoint.pathPosition, DirectorySet.zv(53268)) + WindowType.NavigateReference(segmentStart.uriCache - crossPoint.uriCache, DirectorySet.zv(53276)))
                                ' An ax equal to the DirectorySet value is always replaced; any
                                ' other ax is replaced only by a smaller distance, so ax ends as
                                ' the nearest crossing found for this outline.
                                If candidate.ax = DirectorySet.zv(53284) Or candidate.ax > distance Then
                                    candidate.ax = distance
                                End If
                            End If
                        Next
                        ' Only outlines whose ax differs from the DirectorySet value join crossed
                        ' for this segment.
                        If candidate.ax <> DirectorySet.zv(53296) Then
                            MenuQueue.NavigateReference(crossed, candidate)
                        End If
                    Next
                    ' OrderBy sorts ascending by ax and keeps equal keys in their existing order,
                    ' so outlines crossed nearer the segment start come first. Example: crossings
                    ' at distances 7 and 2 put the outline at 2 first.
                    crossed = crossed.OrderBy(Function(item) item.ax).ToList()
                    For Each crossedOutline As OutlineSettings In crossed
                        ' ProjectOptions is applied to listA for each crossed outline before the
                        ' next segment, and after the last segment whatever listA still holds is
                        ' appended to sorted.
                        Dim removed As Boolean = ProjectOptions.NavigateReference(listA, crossedOutline)
                    Next
                    BookmarkType.NavigateReference(sorted, crossed)
                Next
                BookmarkType.NavigateReference(sorted, listA)
                Return sorted
            End If
            ' maxX, the largest pathPosition over all outlines, is used only by the right-measured
            ' distance mode below; it is seeded when both loop indexes equal their DirectorySet
            ' values.
            If sortMode = DirectorySet.NavigateReference(53312) Or sortMode = DirectorySet.NavigateReference(53316) Then
                For i = DirectorySet.NavigateReference(53320) To lastIndex Step DirectorySet.NavigateReference(53344)
                    outline = ConnectionLoader.NavigateReference(listA, i)
                    For j = DirectorySet.NavigateReference(53324) To PluginProvider.NavigateReference(outline.NavigateReference()) - DirectorySet.NavigateReference(53328) Step DirectorySet.NavigateReference(53340)
                        If j = DirectorySet.NavigateReference(53332) And i = DirectorySet.NavigateReference(53336) Then
                            maxX = BuilderCollection.NavigateReference(outline.NavigateReference(), j).pathPosition
                        End If
                        If BuilderCollection.NavigateReference(outline.NavigateReference(), j).pathPosition > maxX Then
                            maxX = BuilderCollection.NavigateReference(outline.NavigateReference(), j).pathPosition
                        End If
                    Next
                Next
            End If
            For i = DirectorySet.NavigateReference(53348) To lastIndex Step DirectorySet.NavigateReference(53580)
                outline = ConnectionLoader.NavigateReference(listA, i)
                ' Each outline is appended to sorted and its key is appended to keys in the same
                ' iteration, so the two lists stay aligned by index for the swaps below.
                MenuQueue.NavigateReference(sorted, outline)
                lastPoint = PluginProvider.NavigateReference(outline.NavigateReference()) - DirectorySet.NavigateReference(53352)
                If sortMode = DirectorySet.NavigateReference(53356) Or sortMode = DirectorySet.NavigateReference(53360) Then
                    For j = DirectorySet.NavigateReference(53364) To lastPoint Step DirectorySet.NavigateReference(53384)
                        ' When lastPoint equals a DirectorySet value, every value of that outline
                        ' is shifted by a DirectorySet amount before the minimum is taken.
                        If lastPoint = DirectorySet.NavigateReference(53368) Then
                            value = outline.NavigateReference(j).uriCache - DirectorySet.zv(53372)
                        Else
                            value = outline.NavigateReference(j).uriCache
                        End If
                        ' The point at the seeding index sets the minimum, and later points
                        ' replace it only when strictly lower.
                        If j = DirectorySet.NavigateReference(53380) Then
                            key = value
                        ElseIf value < key Then
                            key = value
                        End If
                    Next
                ElseIf sortMode = DirectorySet.NavigateReference(53388) Or sortMode = DirectorySet.NavigateReference(53392) Then
                    For j = DirectorySet.NavigateReference(53396) To lastPoint Step DirectorySet.NavigateReference(53416)
                        If lastPoint = DirectorySet.NavigateReference(53400) Then
                            value = outline.NavigateReference(j).pathPosition - DirectorySet.zv(53404)
                        Else
                            value = outline.NavigateReference(j).pathPosition
                        End If
                        If j = DirectorySet.NavigateReference(53412) Then
                            key = value
                        ElseIf value < key Then
                            key = value
                        End If
                    Next
                ElseIf sortMode = DirectorySet.NavigateReference(53420) Or sortMode = DirectorySet.NavigateReference(53424) Then
                    ' The bounding box is seeded from points at DirectorySet indexes and then
                    ' widened by each point in turn.
                    xMax = BuilderCollection.NavigateReference(outline.NavigateReference(), DirectorySet.NavigateReference(53428)).pathPosition
                    xMin = BuilderCollection.NavigateReference(outline.NavigateReference(), DirectorySet.NavigateReference(53432)).pathPosition
                    yMax = BuilderCollection.NavigateReference(outline.NavigateReference(), DirectorySet.NavigateReference(53436)).uriCache
                    yMin = BuilderCollection.NavigateReference(outline.NavigateReference(), DirectorySet.NavigateReference(53440)).uriCache
                    For j = DirectorySet.NavigateReference(53444) To lastPoint Step DirectorySet.NavigateReference(53448)
                        point = BuilderCollection.NavigateReference(outline.NavigateReference(), j)
                        If point.pathPosition > xMax Then
                            xMax = point.pathPosition
                        End If
                        If point.pathPosition < xMin Then
                            xMin = point.pathPosition
                        End If
                        If point.uriCache > yMax Then
                            yMax = point.uriCache
                        End If
                        If point.uriCache < yMin Then
                            yMin = point.uriCache
                        End If
                    Next
                    Dim center As New ConfigStream
                    ' The centre lies at the minimum plus the extent divided by a DirectorySet
                    ' value; for example, with xMin 2 and xMax 10, that is 2 plus 8 over the
                    ' divisor.
                    center.pathPosition = (xMax - xMin) / DirectorySet.zv(53452) + xMin
                    center.uriCache = (yMax - yMin) / DirectorySet.zv(53460) + yMin
                    point = center
                    ' The key combines, through WindowType and ResourceDictionary, the centre's
                    ' offsets from a fixed DirectorySet point.
                    key = ResourceDictionary.NavigateReference(WindowType.NavigateReference(point.pathPosition - DirectorySet.zv(53468), DirectorySet.zv(53476)) + WindowType.NavigateReference(point.uriCache - DirectorySet.zv(53484), DirectorySet.zv(53492)))
                ElseIf sortMode = DirectorySet.NavigateReference(53500) Or sortMode = DirectorySet.NavigateReference(53504) Then
                    xMax = BuilderCollection.NavigateReference(outline.NavigateReference(), DirectorySet.NavigateReference(53508)).pathPosition
                    xMin = BuilderCollection.NavigateReference(outline.NavigateReference(), DirectorySet.NavigateReference(53512)).pathPosition
                    yMax = BuilderCollection.NavigateReference(outline.NavigateReference(), DirectorySet.NavigateReference(53516)).uriCache
                    yMin = BuilderCollection.NavigateReference(outline.NavigateReference(), DirectorySet.NavigateReference(53520)).uriCache
                    For j = DirectorySet.NavigateReference(53524) To lastPoint Step DirectorySet.NavigateReference(53528)
                        point = BuilderCollection.NavigateReference(outline.NavigateReference(), j)
                        If point.pathPosition > xMax Then
                            xMax = point.pathPosition
                        End If
                        If point.pathPosition < xMin Then
                            xMin = point.pathPosition
                        End If
                        If point.uriCache > yMax Then
                            yMax = point.uriCache
                        End If
                        If point.uriCache < yMin Then
                            yMin = point.uriCache
                        End If
                    Next
                    Dim center As New ConfigStream
                    center.pathPosition = (xMax - xMin) / DirectorySet.zv(53532) + xMin
                    center.uriCache = (yMax - yMin) / DirectorySet.zv(53540) + yMin
                    point = center
                    ' Same centre, but the x term uses maxX minus the centre's x plus a
                    ' DirectorySet value, so it is measured from the right-most point found above
                    ' instead of from a fixed origin.
                    key = ResourceDictionary.NavigateReference(WindowType.NavigateReference(maxX - point.pathPosition + DirectorySet.zv(53548), DirectorySet.zv(53556)) + WindowType.NavigateReference(point.uriCache - DirectorySet.zv(53564), DirectorySet.zv(53572)))
                End If
                MenuManager.NavigateReference(keys, key)
            Next
            ' Bubble sort over keys that swaps the same positions in sorted, so each outline stays
            ' with its key; one group of modes swaps when the left key is larger (ascending), the
            ' other when it is smaller (descending). The loop repeats while swapNeeded holds;
            ' swapNeeded is reset from one DirectorySet value before each pass and set from
            ' another when a swap happens.
            If sortMode = DirectorySet.NavigateReference(53584) Or sortMode = DirectorySet.NavigateReference(53588) Or sortMode = DirectorySet.NavigateReference(53592) Or sortMode = DirectorySet.NavigateReference(53596) Then
                swapNeeded = (DirectorySet.NavigateReference(53600) And &HFF) <> 0
                While swapNeeded
                    swapNeeded = (DirectorySet.NavigateReference(53604) And &HFF) <> 0
                    For i = DirectorySet.NavigateReference(53608) To lastIndex - DirectorySet.NavigateReference(53612) Step DirectorySet.NavigateReference(53640)
                        If LineLayout.NavigateReference(keys, i) > LineLayout.NavigateReference(keys, i + DirectorySet.NavigateReference(53616)) Then
                            value = LineLayout.NavigateReference(keys, i)
                            Drive.NavigateReference(keys, i, LineLayout.NavigateReference(keys, i + DirectorySet.NavigateReference(53620)))
                            Drive.NavigateReference(keys, i + DirectorySet.NavigateReference(53624), value)
                            outline = ConnectionLoader.NavigateReference(sorted, i)
                            StreamToken.NavigateReference(sorted, i, ConnectionLoader.NavigateReference(sorted, i + DirectorySet.NavigateReference(53628)))
                            StreamToken.NavigateReference(sorted, i + DirectorySet.NavigateReference(53632), outline)
                            swapNeeded = (DirectorySet.NavigateReference(53636) And &HFF) <> 0
                        End If
                    Next
                End While
            ElseIf sortMode = DirectorySet.NavigateReference(53644) Or sortMode = DirectorySet.NavigateReference(53648) Or sortMode = DirectorySet.NavigateReference(53652) Or sortMode = DirectorySet.NavigateReference(53656) Then
                swapNeeded = (DirectorySet.NavigateReference(53660) And &HFF) <> 0
                While swapNeeded
                    swapNeeded = (DirectorySet.NavigateReference(53664) And &HFF) <> 0
                    For i = DirectorySet.NavigateReference(53668) To lastIndex - DirectorySet.NavigateReference(53672) Step DirectorySet.NavigateReference(53700)
                        If LineLayout.NavigateReference(keys, i) < LineLayout.NavigateReference(keys, i + DirectorySet.NavigateReference(53676)) Then
                            value = LineLayout.NavigateReference(keys, i)
                            Drive.NavigateReference(keys, i, LineLayout.NavigateReference(keys, i + DirectorySet.NavigateReference(53680)))
                            Drive.NavigateReference(keys, i + DirectorySet.NavigateReference(53684), value)
                            outline = ConnectionLoader.NavigateReference(sorted, i)
                            StreamToken.NavigateReference(sorted, i, ConnectionLoader.NavigateReference(sorted, i + DirectorySet.NavigateReference(53688)))
                            StreamToken.NavigateReference(sorted, i + DirectorySet.NavigateReference(53692), outline)
                            swapNeeded = (DirectorySet.NavigateReference(53696) And &HFF) <> 0
                        End If
                    Next
                End While
            End If
            ' Whatever order the keys produce, the list is then rebuilt by OrderByNearestCenter,
            ' which keeps the outline at its starting index first and chains the rest by nearest
            ' centre; the key order decides the starting outline and, between equally near
            ' centres, which one comes first.
            result = OrderByNearestCenter(sorted)
        Else
            ProjectLayout.NavigateReference(New PartitionAttribute)
            result = sorted
        End If
        Return result
    End Function

    ''' <summary>
    ''' Chains outlines by nearest bounding-box centre. It computes each outline's centre, emits the
    ''' outline at a DirectorySet start index, then repeatedly picks the remaining outline whose
    ''' centre is closest to the last one emitted. The index found in the centre list is also
    ''' applied to data through ToolbarToken, while AddinResolver gets the same index on listA, so
    ''' the two lists have to stay aligned.
    ''' </summary>
    Private Function OrderByNearestCenter(ByVal data As List(Of OutlineSettings)) As List(Of OutlineSettings)
        Dim listA As List(Of ConfigStream)
        Dim listA2 As List(Of Double)
        Dim result3 As List(Of OutlineSettings) = ReferenceEditor.NavigateReference()
        listA = DeviceLoader.NavigateReference()
        listA2 = AspectHelper.NavigateReference()
        Dim configStream1 As ConfigStream
        For i As Int32 = DirectorySet.NavigateReference(53704) To ActivityQueue.NavigateReference(data) - DirectorySet.NavigateReference(53708) Step DirectorySet.NavigateReference(53756)
            Dim list2 As OutlineSettings = ConnectionLoader.NavigateReference(data, i)
            configStream1 = BuilderCollection.NavigateReference(list2.NavigateReference(), DirectorySet.NavigateReference(53712))
            Dim rXmin3 As Double = configStream1.pathPosition
            configStream1 = BuilderCollection.NavigateReference(list2.NavigateReference(), DirectorySet.NavigateReference(53716))
            Dim XEastMax3 As Double = configStream1.pathPosition
            configStream1 = BuilderCollection.NavigateReference(list2.NavigateReference(), DirectorySet.NavigateReference(53720))
            Dim YNorthMax3 As Double = configStream1.uriCache
            configStream1 = BuilderCollection.NavigateReference(list2.NavigateReference(), DirectorySet.NavigateReference(53724))
            Dim YSouthMax3 As Double = configStream1.uriCache

            ' Despite their names, rXmin3 ends as the largest pathPosition and XEastMax3 as the
            ' smallest, which is what the centre formula below expects.
            For j As Int32 = DirectorySet.NavigateReference(53728) To PluginProvider.NavigateReference(list2.NavigateReference()) - DirectorySet.NavigateReference(53732) Step DirectorySet.NavigateReference(53736)
                Dim database2 As ConfigStream = BuilderCollection.NavigateReference(list2.NavigateReference(), j)
                If database2.pathPosition > rXmin3 Then
                    rXmin3 = database2.pathPosition
                End If
                If database2.pathPosition < XEastMax3 Then
                    XEastMax3 = database2.pathPosition
                End If
                If database2.uriCache > YNorthMax3 Then
                    YNorthMax3 = database2.uriCache
                End If
                If database2.uriCache < YSouthMax3 Then
                    YSouthMax3 = database2.uriCache
                End If
            Next

            Dim center3 As New ConfigStream
            ' Centre x is the smallest x plus the width divided by a DirectorySet value; the y
            ' centre is formed the same way from YSouthMax3 and YNorthMax3.
            center3.pathPosition = (rXmin3 - XEastMax3) / DirectorySet.zv(53740) + XEastMax3
            center3.uriCache = (YNorthMax3 - YSouthMax3) / DirectorySet.zv(53748) + YSouthMax3
            Connection.NavigateReference(listA, center3)
        Next
        MenuQueue.NavigateReference(result3, ConnectionLoader.NavigateReference(data, DirectorySet.NavigateReference(53760)))

        ' db5 is the current reference centre; AddinResolver and ToolbarToken are applied at the
        ' same start index to listA and data before the search begins.
        Dim db5 As ConfigStream = BuilderCollection.NavigateReference(listA, DirectorySet.NavigateReference(53764))
        AddinResolver.NavigateReference(listA, DirectorySet.NavigateReference(53768))
        ToolbarToken.NavigateReference(data, DirectorySet.NavigateReference(53772))
        ' Passes continue until listA's PluginProvider size equals a DirectorySet value.
        While PluginProvider.NavigateReference(listA) <> DirectorySet.NavigateReference(53824)

            ' listA2 holds this pass's distances; SolutionDesigner is applied to it before it is
            ' refilled, so its positions match the current listA.
            SolutionDesigner.NavigateReference(listA2)

            For k As Int32 = DirectorySet.NavigateReference(53776) To PluginProvider.NavigateReference(listA) - DirectorySet.NavigateReference(53780) Step DirectorySet.NavigateReference(53800)
                ' Each remaining centre's distance to db5 is built from WindowType terms of the
                ' coordinate differences combined by ResourceDictionary.
                MenuManager.NavigateReference(listA2, ResourceDictionary.NavigateReference(WindowType.NavigateReference(db5.pathPosition - BuilderCollection.NavigateReference(listA, k).pathPosition, DirectorySet.zv(53784)) + WindowType.NavigateReference(db5.uriCache - BuilderCollection.NavigateReference(listA, k).uriCache, DirectorySet.zv(53792))))
            Next

            Dim minValue As Double = LineLayout.NavigateReference(listA2, DirectorySet.NavigateReference(53804))
            Dim minEntity As Int32 = DirectorySet.NavigateReference(53808)
            ' Strict less-than keeps the first of several equally near centres, that is, the one
            ' earlier in data.
            For k As Int32 = DirectorySet.NavigateReference(53812) To AssistantInvoker.NavigateReference(listA2) - DirectorySet.NavigateReference(53816) Step DirectorySet.NavigateReference(53820)
                If LineLayout.NavigateReference(listA2, k) < minValue Then
                    minEntity = k
                    minValue = LineLayout.NavigateReference(listA2, k)
                End If
            Next
            ' The chosen centre becomes the reference for the next pass, so each emitted outline
            ' is the one nearest to the previous outline, not to the first.
            db5 = BuilderCollection.NavigateReference(listA, minEntity)
            MenuQueue.NavigateReference(result3, ConnectionLoader.NavigateReference(data, minEntity))
            AddinResolver.NavigateReference(listA, minEntity)
            ToolbarToken.NavigateReference(data, minEntity)

        End While
        Return result3
    End Function

    ''' <summary>
    ''' Looks for t in listA2, with the list read as coordinate values: the value at i is compared
    ''' with t.pathPosition and the value at i plus a DirectorySet offset with t.uriCache, each
    ''' within tolerance, and the first match returns at once. Example: for values 1, 2, 5, 6, t =
    ''' (5,6) matches at the third value when the step and offset land on that position.
    ''' </summary>
    Public Function NavigateReference(ByVal listA2 As List(Of Double), ByVal t As ConfigStream) As Boolean
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        If Not AddinManager.eo Then
            ProjectLayout.NavigateReference(New PartitionAttribute)
            ' The fallback also applies SolutionDesigner to the caller's list before returning.
            SolutionDesigner.NavigateReference(listA2)
            Return DirectorySet.NavigateReference(53860) <> 0
        End If

        Dim tolerance As Double = DirectorySet.zv(53828)
        Dim lastIndex As Int32 = AssistantInvoker.NavigateReference(listA2) - DirectorySet.NavigateReference(53836)
        For i As Int32 = DirectorySet.NavigateReference(53840) To lastIndex Step DirectorySet.NavigateReference(53852)
            If PathOptions.NavigateReference(t.pathPosition - LineLayout.NavigateReference(listA2, i)) < tolerance And PathOptions.NavigateReference(t.uriCache - LineLayout.NavigateReference(listA2, i + DirectorySet.NavigateReference(53844))) < tolerance Then
                Return DirectorySet.NavigateReference(53848) <> 0
            End If
        Next

        Return DirectorySet.NavigateReference(53856) <> 0
    End Function

    ''' <summary>
    ''' Parses array1 one character at a time. Characters that ConfigEditor accepts, or that equal
    ''' either of two DeviceSite strings, are collected, and those two strings are also counted in
    ''' num2. Once that count reaches a DirectorySet limit the scan returns a fallback, as it does
    ''' at the first character that passes none of the tests. The collected text is converted
    ''' through AddinManager.PublishBuilder and ContextEventArgs, the chain that the Double check
    ''' above relies on.
    ''' </summary>
    Public Function aay(ByVal array1 As String) As Double
        Dim text1 As String = ""
        Dim num2 As Int32 = DirectorySet.NavigateReference(54088)
        For i As Int32 = DirectorySet.NavigateReference(54092) To DomainStream.NavigateReference(array1) - DirectorySet.NavigateReference(54096) Step DirectorySet.NavigateReference(54156)
            ' Or evaluates every operand, so each character goes through all three tests even when
            ' the first one already succeeds.
            If ConfigEditor.NavigateReference(ToolbarSerializer.NavigateReference(array1, i)) Or EmulatorSite.NavigateReference(EditorProvider.NavigateReference(ToolbarSerializer.NavigateReference(array1, i)), DeviceSite.NavigateReference(8275), DirectorySet.NavigateReference(54100) <> 0) = DirectorySet.NavigateReference(54104) Or EmulatorSite.NavigateReference(EditorProvider.NavigateReference(ToolbarSerializer.NavigateReference(array1, i)), DeviceSite.NavigateReference(3101), DirectorySet.NavigateReference(54108) <> 0) = DirectorySet.NavigateReference(54112) Then
                If EmulatorSite.NavigateReference(EditorProvider.NavigateReference(ToolbarSerializer.NavigateReference(array1, i)), DeviceSite.NavigateReference(8275), DirectorySet.NavigateReference(54116) <> 0) = DirectorySet.NavigateReference(54120) Or EmulatorSite.NavigateReference(EditorProvider.NavigateReference(ToolbarSerializer.NavigateReference(array1, i)), DeviceSite.NavigateReference(3101), DirectorySet.NavigateReference(54124) <> 0) = DirectorySet.NavigateReference(54128) Then
                    num2 += DirectorySet.NavigateReference(54132)
                End If
                ' The count is checked after it is raised, so the character that reaches the limit
                ' is not appended and the scan returns instead.
                If num2 < DirectorySet.NavigateReference(54136) Then
                    text1 = MenuType.NavigateReference(text1, EditorProvider.NavigateReference(ToolbarSerializer.NavigateReference(array1, i)))
                Else
                    Return DirectorySet.zv(54140)
                End If
            Else
                Return DirectorySet.zv(54148)
            End If
        Next
        ' The conversion sees only the characters collected before the scan ended, in their
        ' original order.
        Return ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(text1))
    End Function
End Module
