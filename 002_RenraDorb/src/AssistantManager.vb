' Cuts an outline, held as a list of ConfigStream points with x in pathPosition and y in uriCache,
' into pieces whose measured length is near a target read from a dialog, and collects the returned
' ObjectIds. The parameterless command checks preconditions, may prompt the user, shows the
' StoreStack dialog and hands it to the main function. That function reorders the points, then
' calls sweep routines that slide a probe line across the outline along x or y. They split off a
' piece where the line's hits give the target length, and shrink the point list in place.
' PcitureHelper records carry hits, indices and distances, ordered by arcGap.
Imports System.Windows.Forms
Imports Teigha.DatabaseServices

''' <summary>
''' Keeps no fields of its own: every routine here works on its parameters, the dialog it is handed
''' and the lists it builds, so routines share state only through ByRef arguments such as il and
''' doneCount.
''' </summary>
Friend Module AssistantManager

  ''' <summary>
  ''' Record used when ranking points or hits: a point, an index and a distance value, with arcGap
  ''' the sole key read by the five comparison functions at the end. The main function fills only
  ''' largeIndex and arcGap; the sweep routines fill all three.
  ''' </summary>
  Friend Class PcitureHelper
    ''' <summary>
    ''' Holds a whole point, even though ConfigStream uses the same name for its x coordinate. The
    ''' sweeps store the hit found on the probe line here and later place it at the end or start of
    ''' a piece.
    ''' </summary>
    Public pathPosition As ConfigStream
    Public arcGap As Double
    ''' <summary>
    ''' An index, not a count. In the main function it is an index into il taken from li. In the
    ''' sweeps it is the index j in ordered of the segment end where the hit lies, which later
    ''' decides where ordered is sliced around the hit.
    ''' </summary>
    Public largeIndex As Integer
  End Class

  Friend Class DomainSet
    Public pathPosition As PcitureHelper
    Public containerSet As PcitureHelper
  End Class

  ''' <summary>
  ''' Guards, prompts and opens dialogs, then hands the StoreStack dialog to the main function; it
  ''' does no geometry itself and returns early on each failed check or declined answer.
  ''' </summary>
  Friend Sub NavigateReference()
    ' When the first guard fails, the result of AddinManager.ee.aae() goes to DomainResolver and
    ' the command ends; none of the later prompts or dialogs run.
    If Not AddinManager.ee.NavigateReference() Then
      DomainResolver.NavigateReference(AddinManager.ee.aae())
      Return
    End If

    ' dlg stays unassigned until both checks and the prompt branch are behind, so no StoreStack
    ' dialog is created when the command stops early.
    Dim dlg As StoreStack
    ' The prompt branch runs only when the DatabaseStack check fails; with the check passing, the
    ' code goes straight on to AddinManager.acd().
    If Not DatabaseStack.NavigateReference() Then
      Try
        ' The message text is built from looked-up strings around DatabaseStack.pathPosition, and
        ' the buttons and icon are looked-up numbers cast to MessageBoxButtons and MessageBoxIcon.
        ' The answer is turned into an Integer so it can be compared with another looked-up
        ' number.
        Dim answer As Integer = CInt(PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(10626), DatabaseStack.pathPosition), DeviceSite.NavigateReference(10339))), DeviceSite.NavigateReference(9280), CType(DirectorySet.NavigateReference(112124), MessageBoxButtons), CType(DirectorySet.NavigateReference(112128), MessageBoxIcon)))
        ' Any answer that does not equal the looked-up value ends the command before the
        ' XmlFileDictionary dialog is created.
        If answer <> DirectorySet.NavigateReference(112132) Then
          Return
        End If
        ' Using disposes indexDialog when DomainResolver returns and also when it throws, so the
        ' dialog is released before the Catch block runs.
        Using indexDialog As New XmlFileDictionary()
          DomainResolver.NavigateReference(indexDialog)
        End Using
      Catch ex As Exception
        ' An exception from the prompt or the dialog is passed to ResourceLoader and followed by a
        ' RegistryLoader call; the command then carries on to AddinManager.acd() instead of
        ' returning.
        ResourceLoader.NavigateReference(ex)
        RegistryLoader.NavigateReference()
      End Try
    End If

    ' Reached after the prompt branch however it ended, including after an exception. Because the
    ' DatabaseStack check is repeated right after, a state the prompt branch did not change still
    ' stops the command here.
    AddinManager.acd()
    If Not DatabaseStack.NavigateReference() Then
      Return
    End If

    ' A new StoreStack is shown through DomainResolver. Only a result that, converted to Integer,
    ' equals the looked-up number leads to the main function; any other result ends the command
    ' with no cut made.
    dlg = New StoreStack()
    If CInt(DomainResolver.NavigateReference(dlg)) = DirectorySet.NavigateReference(112136) Then
      ' The ObjectId list the main function returns is not kept here.
      NavigateReference(dlg)
    End If
  End Sub

  ''' <summary>
  ''' Main routine. It reads the point list, chosen indices, mode, piece count and target length
  ''' from dlg, and builds shrinkImage as the outline to cut, starting at the chosen points. It then
  ''' calls the x sweep at most twice and the y sweep at most twice, each pass shrinking shrinkImage
  ''' in place through ByRef. A last DatabaseStack call may write out the remainder. The ObjectIds
  ''' from the passes and from that last call are gathered in id, which both Return statements hand
  ''' back.
  ''' </summary>
  Friend Function NavigateReference(ByVal dlg As StoreStack) As List(Of ObjectId)
    Dim enumerator1 As List(Of Integer).Enumerator
    Dim enumerator2 As List(Of Integer).Enumerator
    Dim dLenHalf As Decimal
    Dim total As Decimal
    Dim dScale As Decimal
    Dim doneCount As Integer
    Dim pto_pts_Chk As Boolean
    Dim il As List(Of ConfigStream)
    Dim li As List(Of Integer)
    Dim shrinkImage As List(Of ConfigStream)
    Dim cnt As Integer
    ' id starts from StoreTable and grows only through the ActivatorConverter and DatabaseResolver
    ' calls below.
    Dim id As List(Of ObjectId) = StoreTable.NavigateReference()
    ' li holds integer indices into il taken from the dialog. SymbolSite.NavigateReference(li, k)
    ' reads an entry, and ActivityProvider.NavigateReference(li) is the value tested against opts'
    ' list further down.
    li = AddinHelper.NavigateReference(dlg.ia)
    Dim dLength As Double
    Dim mode As Integer
    Dim dRowScale As Decimal
    Dim opts As OutlineSettings = dlg.hz
    ' mode comes from dlg.CloseOptions through PackageAttribute. When it equals the looked-up
    ' value, the target length is spread over whole pieces, and the passes may stop on a short
    ' remainder.
    mode = PackageAttribute.NavigateReference(dlg.CloseOptions())
    ' il is built by Toolbox from the point list opts supplies. The i member of some of its points
    ' is changed below, and shrinkImage is filled from il.
    il = Toolbox.NavigateReference(opts.NavigateReference())
    shrinkImage = DeviceLoader.NavigateReference()
    ' cnt caps the number of pieces. It starts from a looked-up default and is replaced only by a
    ' dialog count that passes both checks and exceeds a looked-up floor, so a small or rejected
    ' count keeps the default.
    cnt = DirectorySet.NavigateReference(112140)

    Dim c As Integer
    If TreeNodeEditor.NavigateReference(dlg.SelectStore()) Then
      If DatabaseDictionary.NavigateReference(CObj(SelectionOptions.NavigateReference(dlg.DeployForm()))) Then
        ' DeployForm is read twice, once for the DatabaseDictionary check and again for the value.
        ' The value then goes through AddinManager.EnableControl and TemplateInvoker to become an
        ' Integer.
        c = TemplateInvoker.NavigateReference(AddinManager.EnableControl(SelectionOptions.NavigateReference(dlg.DeployForm())))
        If c > DirectorySet.NavigateReference(112144) Then
          cnt = c
        End If
      End If
    End If

    ' dLenHalf is the dialog's CopyResource value, read through PublishBuilder and
    ' ContextEventArgs, scaled by one looked-up Double and divided by another. It is later passed
    ' to each sweep as lenHalf.
    dLenHalf = New Decimal(DirectorySet.zv(112148) * ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(SelectionOptions.NavigateReference(dlg.CopyResource()))) / DirectorySet.zv(112156))
    ' dScale and dRowScale are both derived from dLenHalf, through ResourceHelper and Method
    ' respectively. Each probe line below is a point moved by looked-up multiples of dScale on x
    ' and dRowScale on y, so these two values set the line's direction and reach.
    dScale = New Decimal(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(dLenHalf)))
    dRowScale = New Decimal(Method.NavigateReference(LineSerializer.NavigateReference(dLenHalf)))

    ' pto_pts_Chk chooses how shrinkImage is filled further down. It starts from a looked-up flag,
    ' and the two tests below may reset it. The second test is evaluated after the first, so when
    ' both hold, its value wins.
    pto_pts_Chk = DirectorySet.NavigateReference(112164) <> 0
    ' First override: the difference between two li entries is larger than a looked-up amount.
    If SymbolSite.NavigateReference(li, DirectorySet.NavigateReference(112168)) - SymbolSite.NavigateReference(li, DirectorySet.NavigateReference(112172)) > DirectorySet.NavigateReference(112176) Then
      pto_pts_Chk = DirectorySet.NavigateReference(112180) <> 0
    End If
    ' Second override: one li entry equals a looked-up index while another equals PluginProvider's
    ' value for il minus a looked-up offset. Both sides of And are evaluated, as VB's And does not
    ' short-circuit.
    If SymbolSite.NavigateReference(li, DirectorySet.NavigateReference(112184)) = DirectorySet.NavigateReference(112188) And SymbolSite.NavigateReference(li, DirectorySet.NavigateReference(112192)) = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(112196) Then
      pto_pts_Chk = DirectorySet.NavigateReference(112200) <> 0
    End If
    ' When the flag is set, li is passed to EmulatorContext, and the flag is then recomputed by
    ' comparing 1 with a looked-up number. Its final value rests on that number, not only on the
    ' tests above.
    If pto_pts_Chk Then
      EmulatorContext.NavigateReference(li)
      pto_pts_Chk = (If(pto_pts_Chk, 1, 0) = DirectorySet.NavigateReference(112204))
    End If

    ' Runs only when ActivityProvider's value for li differs from PluginProvider's value for opts'
    ' list. Otherwise this block is skipped, the i members stay as they were, and li keeps the
    ' order it came with.
    If ActivityProvider.NavigateReference(li) <> PluginProvider.NavigateReference(opts.NavigateReference()) Then
      ' minY and minX are seeded from one looked-up index, then each loop step may lower either
      ' one separately, so the two minima can come from different points.
      Dim minY As Double = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(112208)).uriCache
      Dim minX As Double = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(112212)).pathPosition
      For i As Integer = DirectorySet.NavigateReference(112216) To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(112220) Step DirectorySet.NavigateReference(112224)
        If BuilderCollection.NavigateReference(il, i).uriCache < minY Then
          minY = BuilderCollection.NavigateReference(il, i).uriCache
        End If
        If BuilderCollection.NavigateReference(il, i).pathPosition < minX Then
          minX = BuilderCollection.NavigateReference(il, i).pathPosition
        End If
      Next

      ' basePoint is set off from the smallest x and y found in il by looked-up
      ' amounts, giving all selected points a common reference.
      Dim basePoint As New ConfigStream
      basePoint.pathPosition = minX - DirectorySet.zv(112228)
      basePoint.uriCache = minY - DirectorySet.zv(112236)
      ' helpers gets one record per index in li. largeIndex is the index, and arcGap is the value
      ' PathSerializer computes from basePoint, the point and its shifted counterpart.
      Dim helpers As List(Of PcitureHelper) = ServerDictionary.NavigateReference()
      Try
        ' enumerator1 is a List(Of Integer).Enumerator, a structure; the Finally block disposes it
        ' also when a call inside the loop throws.
        enumerator1 = GroupCollection.NavigateReference(li)
        While ConfigInfo.NavigateReference(enumerator1)
          Dim idx As Integer = ProjectService.NavigateReference(enumerator1)
          Dim pos As ConfigStream = BuilderCollection.NavigateReference(il, idx)
          Dim offsetPt As New ConfigStream
          ' offsetPt is pos moved by a looked-up multiple of dScale in x and of dRowScale in y,
          ' the same kind of shift used for the probe lines in this module. PathSerializer then
          ' relates basePoint, pos and offsetPt to give dist.
          offsetPt.pathPosition = pos.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(112244)), dScale))
          offsetPt.uriCache = pos.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(112248)), dRowScale))
          Dim dist As Double = PathSerializer.NavigateReference(basePoint, pos, offsetPt)
          Dim helper As New PcitureHelper()
          helper.largeIndex = idx
          helper.arcGap = dist
          EmulatorSet.NavigateReference(helpers, helper)
        End While
      Finally
        enumerator1.Dispose()
      End Try

      ' helpers is passed to StubDictionary with the arcGap comparison. The records then read at
      ' the first position and at the count minus a looked-up offset give firstIdx and lastIdx.
      ' Records with equal arcGap compare as zero, so which of them ends up first is left to
      ' StubDictionary.
      StubDictionary.NavigateReference(helpers, New Comparison(Of PcitureHelper)(AddressOf NavigateReference))
      Dim firstIdx As Integer = ImageLayout.NavigateReference(helpers, DirectorySet.NavigateReference(112252)).largeIndex
      Dim lastIdx As Integer = ImageLayout.NavigateReference(helpers, NetworkToken.NavigateReference(helpers) - DirectorySet.NavigateReference(112256)).largeIndex
      ' startPos and endPos are positions within li of the two il indices, found through
      ' MemorySet, with a looked-up offset added to endPos. Comparing them tells which of the pair
      ' comes earlier in li.
      Dim startPos As Integer = MemorySet.NavigateReference(li, firstIdx)
      Dim endPos As Integer = MemorySet.NavigateReference(li, lastIdx) + DirectorySet.NavigateReference(112260)
      ' Both branches trim li the same way, with the pair's roles swapped. TextFileStream acts
      ' from a looked-up start up to the earlier position. The later position is then looked up
      ' again, since the first call can move where that index sits, and TextFileStream acts from
      ' there to li's end.
      If startPos < endPos Then
        startPos = MemorySet.NavigateReference(li, firstIdx)
        TextFileStream.NavigateReference(li, DirectorySet.NavigateReference(112264), startPos)
        endPos = MemorySet.NavigateReference(li, lastIdx) + DirectorySet.NavigateReference(112268)
        ActivityProvider.NavigateReference(li)
        TextFileStream.NavigateReference(li, endPos, ActivityProvider.NavigateReference(li) - endPos)
      Else
        startPos = MemorySet.NavigateReference(li, lastIdx)
        TextFileStream.NavigateReference(li, DirectorySet.NavigateReference(112272), startPos)
        endPos = MemorySet.NavigateReference(li, firstIdx) + DirectorySet.NavigateReference(112276)
        ActivityProvider.NavigateReference(li)
        TextFileStream.NavigateReference(li, endPos, ActivityProvider.NavigateReference(li) - endPos)
      End If

      ' Each index still in li marks its point by setting the i member to a looked-up value. The
      ' walks that rebuild shrinkImage compare prevPt.i with another looked-up value when deciding
      ' which points to keep.
      Try
        enumerator2 = GroupCollection.NavigateReference(li)
        While ConfigInfo.NavigateReference(enumerator2)
          Dim idx As Integer = ProjectService.NavigateReference(enumerator2)
          Dim pt As ConfigStream = BuilderCollection.NavigateReference(il, idx)
          pt.i = DirectorySet.NavigateReference(112280)
          ' The changed point is stored back into il at the same index through QueueManager before
          ' the next index is read.
          QueueManager.NavigateReference(il, idx, pt)
        End While
      Finally
        enumerator2.Dispose()
      End Try
    End If

    ' dLength, the length each piece is compared against, is read from dlg.UnregisterEmulator
    ' through PublishBuilder and ContextEventArgs. It may still be adjusted by the mode rule
    ' below.
    dLength = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(SelectionOptions.NavigateReference(dlg.UnregisterEmulator())))
    ' Fills shrinkImage from il in one of two orders, each starting at an li entry. Without the
    ' flag, it runs from that entry up to PluginProvider's value for il minus an offset, then from
    ' a looked-up start up to just before another li entry.
    If Not pto_pts_Chk Then
      For k As Integer = SymbolSite.NavigateReference(li, DirectorySet.NavigateReference(112284)) To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(112288) Step DirectorySet.NavigateReference(112292)
        Connection.NavigateReference(shrinkImage, BuilderCollection.NavigateReference(il, k))
      Next
      For k As Integer = DirectorySet.NavigateReference(112296) To SymbolSite.NavigateReference(li, DirectorySet.NavigateReference(112300)) - DirectorySet.NavigateReference(112304) Step DirectorySet.NavigateReference(112308)
        Connection.NavigateReference(shrinkImage, BuilderCollection.NavigateReference(il, k))
      Next
    Else
      ' With the flag, it runs from an li entry toward a looked-up bound with a looked-up step,
      ' then from PluginProvider's value for il minus an offset toward another li entry plus an
      ' offset.
      For k As Integer = SymbolSite.NavigateReference(li, DirectorySet.NavigateReference(112312)) To DirectorySet.NavigateReference(112320) Step DirectorySet.NavigateReference(112316)
        Connection.NavigateReference(shrinkImage, BuilderCollection.NavigateReference(il, k))
      Next
      For k As Integer = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(112324) To SymbolSite.NavigateReference(li, DirectorySet.NavigateReference(112328)) + DirectorySet.NavigateReference(112332) Step DirectorySet.NavigateReference(112336)
        Connection.NavigateReference(shrinkImage, BuilderCollection.NavigateReference(il, k))
      Next
    End If

    ' Same test as before on li against opts' list. When it holds, shrinkImage has its point at a
    ' looked-up index added again, and two probe lines are set up from the points found at li's
    ' first and last looked-up entries.
    If ActivityProvider.NavigateReference(li) <> PluginProvider.NavigateReference(opts.NavigateReference()) Then
      Connection.NavigateReference(shrinkImage, BuilderCollection.NavigateReference(shrinkImage, DirectorySet.NavigateReference(112340)))
      Dim firstPt As ConfigStream = BuilderCollection.NavigateReference(il, SymbolSite.NavigateReference(li, DirectorySet.NavigateReference(112344)))
      Dim lastPt As ConfigStream = BuilderCollection.NavigateReference(il, SymbolSite.NavigateReference(li, ActivityProvider.NavigateReference(li) - DirectorySet.NavigateReference(112348)))
      Dim firstEnd As New ConfigStream
      ' firstEnd and lastEnd are firstPt and lastPt moved by looked-up multiples of dScale and
      ' dRowScale, like the earlier offsets. Each start and end pair forms one probe line for the
      ' walks below.
      firstEnd.pathPosition = firstPt.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(112352)), dScale))
      firstEnd.uriCache = firstPt.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(112356)), dRowScale))
      Dim lastEnd As New ConfigStream
      lastEnd.pathPosition = lastPt.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(112360)), dScale))
      lastEnd.uriCache = lastPt.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(112364)), dRowScale))
      ' tol is the per-axis distance below which a hit counts as lying on the probe line's start
      ' point.
      Dim tol As Double = DirectorySet.zv(112368)
      Dim newList As List(Of ConfigStream) = DeviceLoader.NavigateReference()
      ' firstPt's g member is set to a looked-up value before the walks; the hits they keep get
      ' theirs set from other looked-up numbers.
      firstPt.g = DirectorySet.NavigateReference(112376)
      Dim passed As Boolean = DirectorySet.NavigateReference(112380) <> 0
      ' Walks shrinkImage segment by segment from a looked-up start. prevPt joins newList when
      ' passed is set or its i member equals the looked-up mark. passed is recomputed from a
      ' looked-up number at each kept hit, which can change which points are kept after that hit.
      For j As Integer = DirectorySet.NavigateReference(112384) To PluginProvider.NavigateReference(shrinkImage) - DirectorySet.NavigateReference(112388) Step DirectorySet.NavigateReference(112408)
        Dim hit As New ConfigStream
        Dim prevPt As ConfigStream = BuilderCollection.NavigateReference(shrinkImage, j - DirectorySet.NavigateReference(112392))
        If passed Or prevPt.i = DirectorySet.NavigateReference(112396) Then
          Connection.NavigateReference(newList, prevPt)
        End If
        Dim curPt As ConfigStream = BuilderCollection.NavigateReference(shrinkImage, j)
        If PathSerializer.CloseToolbox(prevPt, curPt, firstPt, firstEnd, hit) Then
          ' A hit within tol of firstPt on both axes is skipped, since the probe line starts at
          ' firstPt itself. Or evaluates both comparisons, and either axis beyond tol is enough to
          ' keep the hit.
          If PathOptions.NavigateReference(firstPt.pathPosition - hit.pathPosition) > tol Or PathOptions.NavigateReference(firstPt.uriCache - hit.uriCache) > tol Then
            hit.g = DirectorySet.NavigateReference(112400)
            passed = (If(passed, 1, 0) = DirectorySet.NavigateReference(112404))
            Connection.NavigateReference(newList, hit)
          End If
        End If
      Next
      ' If PluginProvider's value for newList equals ActivityProvider's for li, the old
      ' shrinkImage is kept. Otherwise newList replaces it and has its point at a looked-up index
      ' added again.
      If PluginProvider.NavigateReference(newList) = ActivityProvider.NavigateReference(li) Then
        newList = shrinkImage
      Else
        shrinkImage = newList
        Connection.NavigateReference(shrinkImage, BuilderCollection.NavigateReference(shrinkImage, DirectorySet.NavigateReference(112412)))
      End If

      ' Second walk, the same as the first but against the probe line from lastPt and over the
      ' list chosen above. Its result replaces shrinkImage with no count test and no extra point
      ' added.
      newList = DeviceLoader.NavigateReference()
      passed = DirectorySet.NavigateReference(112416) <> 0
      For j As Integer = DirectorySet.NavigateReference(112420) To PluginProvider.NavigateReference(shrinkImage) - DirectorySet.NavigateReference(112424) Step DirectorySet.NavigateReference(112444)
        Dim hit As New ConfigStream
        Dim prevPt As ConfigStream = BuilderCollection.NavigateReference(shrinkImage, j - DirectorySet.NavigateReference(112428))
        If passed Or prevPt.i = DirectorySet.NavigateReference(112432) Then
          Connection.NavigateReference(newList, prevPt)
        End If
        Dim curPt As ConfigStream = BuilderCollection.NavigateReference(shrinkImage, j)
        If PathSerializer.CloseToolbox(prevPt, curPt, lastPt, lastEnd, hit) Then
          If PathOptions.NavigateReference(lastPt.pathPosition - hit.pathPosition) > tol Or PathOptions.NavigateReference(lastPt.uriCache - hit.uriCache) > tol Then
            hit.g = DirectorySet.NavigateReference(112436)
            passed = (If(passed, 1, 0) = DirectorySet.NavigateReference(112440))
            Connection.NavigateReference(newList, hit)
          End If
        End If
      Next
      shrinkImage = newList
    End If

    ' total is measured on the final shrinkImage, after any walks above; it is the figure the mode
    ' rule and the no-cut test work from.
    total = New Decimal(PathOptions.NavigateReference(PathSerializer.CloseToolbox(shrinkImage)))
    ' The ActionInfo test keeps the integer division below from running when that value of dLength
    ' is zero.
    If mode = DirectorySet.NavigateReference(112448) AndAlso ActionInfo.NavigateReference(dLength) <> 0 Then
      ' Splits the outline into whole pieces of equal length. The integer quotient gives the
      ' piece count and the target is spread evenly over it. For example, a total of 1000 with a
      ' target of 300 gives n = 3 and a new target of about 333.33. A target that rounds to 0 is
      ' kept as it is.
      Dim n As Integer = CInt(DeviceProvider.NavigateReference(total) \ CLng(ActionInfo.NavigateReference(dLength)))
      If n > 0 Then
        dLength = LineSerializer.NavigateReference(ComponentSet.NavigateReference(total, New Decimal(n)))
      End If
    End If
    ' An outline no longer than dLength needs no cut. id goes back as StoreTable made it, and
    ' neither the passes nor the final DatabaseStack call run. For example, a total of 250 against
    ' a dLength of 300 returns here.
    If LineSerializer.NavigateReference(total) <= dLength Then
      Return id
    End If

    ' doneCount is reset before the passes and is passed ByRef, so each pass adds the pieces it
    ' made and the stop tests below see the running total.
    doneCount = DirectorySet.NavigateReference(112452)
    ' The first pass uses the x sweep, with isLeft from a looked-up flag. The sweep takes
    ' shrinkImage ByRef and may replace it with the outline left after cutting, which is why total
    ' is measured again straight after.
    ActivatorConverter.NavigateReference(id, NavigateReference(shrinkImage, dLength, dLenHalf, DirectorySet.NavigateReference(112456) <> 0, mode, doneCount, cnt))
    total = New Decimal(PathOptions.NavigateReference(PathSerializer.CloseToolbox(shrinkImage)))
    ' After the first pass, nothing more is cut when mode matches and the remainder is under
    ' dLength times a looked-up factor. Otherwise the second x pass runs, unless the remainder is
    ' within dLength or the count rule holds: cnt equal to a looked-up value and doneCount below
    ' cnt, each checked as a looked-up 0 or 1.
    If mode = DirectorySet.NavigateReference(112460) And LineSerializer.NavigateReference(total) < dLength * DirectorySet.zv(112464) Then
    ElseIf Not (LineSerializer.NavigateReference(total) <= dLength OrElse (If(cnt = DirectorySet.NavigateReference(112472), 1, 0) = DirectorySet.NavigateReference(112476) And If(doneCount < cnt, 1, 0) = DirectorySet.NavigateReference(112480))) Then
      ActivatorConverter.NavigateReference(id, NavigateReference(shrinkImage, dLength, dLenHalf, DirectorySet.NavigateReference(112484) <> 0, mode, doneCount, cnt))
      total = New Decimal(PathOptions.NavigateReference(PathSerializer.CloseToolbox(shrinkImage)))
      ' total is measured again before this test, so the mode clause compares the length left
      ' after the second pass, as the second clause does.
      If Not ((mode = DirectorySet.NavigateReference(112488) And LineSerializer.NavigateReference(total) < dLength * DirectorySet.zv(112492)) OrElse PathOptions.NavigateReference(PathSerializer.CloseToolbox(shrinkImage)) <= dLength OrElse (If(cnt = DirectorySet.NavigateReference(112500), 1, 0) = DirectorySet.NavigateReference(112504) And If(doneCount < cnt, 1, 0) = DirectorySet.NavigateReference(112508))) Then
        ' The third and fourth passes switch to the y sweep, CloseToolbox, with isLeft from
        ' looked-up flags. Each runs only when the same three stop tests, taken on the current
        ' remainder, all fail.
        ActivatorConverter.NavigateReference(id, CloseToolbox(shrinkImage, dLength, dLenHalf, DirectorySet.NavigateReference(112512) <> 0, mode, doneCount, cnt))
        total = New Decimal(PathOptions.NavigateReference(PathSerializer.CloseToolbox(shrinkImage)))
        If Not ((mode = DirectorySet.NavigateReference(112516) And LineSerializer.NavigateReference(total) < dLength * DirectorySet.zv(112520)) OrElse PathOptions.NavigateReference(PathSerializer.CloseToolbox(shrinkImage)) <= dLength OrElse (If(cnt = DirectorySet.NavigateReference(112528), 1, 0) = DirectorySet.NavigateReference(112532) And If(doneCount < cnt, 1, 0) = DirectorySet.NavigateReference(112536))) Then
          ActivatorConverter.NavigateReference(id, CloseToolbox(shrinkImage, dLength, dLenHalf, DirectorySet.NavigateReference(112540) <> 0, mode, doneCount, cnt))
        End If
      End If
    End If

    ' The remainder is measured once more, and at most one of four cases, tried in order, sends it
    ' to DatabaseStack with its own looked-up arguments; the result joins id through
    ' DatabaseResolver. The cases are: a short remainder in the matching mode with a matching cnt;
    ' a remainder within a looked-up distance of dLength with a matching cnt; a remainder over
    ' dLength when cnt = doneCount gives the looked-up 0 or 1; or one whose ClientInfo value
    ' passes a looked-up bound.
    total = New Decimal(PathOptions.NavigateReference(PathSerializer.CloseToolbox(shrinkImage)))
    If mode = DirectorySet.NavigateReference(112544) And LineSerializer.NavigateReference(total) < dLength * DirectorySet.zv(112548) And cnt = DirectorySet.NavigateReference(112556) Then
      DatabaseResolver.NavigateReference(id, DatabaseStack.CloseToolbox(shrinkImage, "", DirectorySet.NavigateReference(112560), DirectorySet.NavigateReference(112564) <> 0))
    ElseIf PathOptions.NavigateReference(LineSerializer.NavigateReference(total) - dLength) < DirectorySet.zv(112568) And cnt = DirectorySet.NavigateReference(112576) Then
      DatabaseResolver.NavigateReference(id, DatabaseStack.CloseToolbox(shrinkImage, "", DirectorySet.NavigateReference(112580), DirectorySet.NavigateReference(112584) <> 0))
    ElseIf LineSerializer.NavigateReference(total) > dLength And If(cnt = doneCount, 1, 0) = DirectorySet.NavigateReference(112588) Then
      DatabaseResolver.NavigateReference(id, DatabaseStack.CloseToolbox(shrinkImage, "", DirectorySet.NavigateReference(112592), DirectorySet.NavigateReference(112596) <> 0))
    ElseIf LineSerializer.NavigateReference(ClientInfo.NavigateReference(total)) > DirectorySet.zv(112600) Then
      DatabaseResolver.NavigateReference(id, DatabaseStack.CloseToolbox(shrinkImage, "", DirectorySet.NavigateReference(112608), DirectorySet.NavigateReference(112612) <> 0))
    End If
    Return id
  End Function

  ''' <summary>
  ''' Recursive split that writes pieces out directly. From two lists built from il, it tries probe
  ''' lines from points of one against the segments of the other, in both directions, and keeps the
  ''' candidate path whose length is nearer dd. That path's points are taken out of il, its tail
  ''' entries are rearranged by a turn test, il's ends are adjusted from it, the path goes to
  ''' DatabaseStack, and the sub calls itself until il measures below dd.
  ''' </summary>
  Private Sub NavigateReference(ByVal il As List(Of ConfigStream), ByVal dd As Double, ByVal lenHalf As Decimal)
    Dim dist1 As Double
    Dim dist2 As Double
    Dim turn As Double
    Dim useSecond As Boolean
    ' dHalf and iH are derived from lenHalf through ResourceHelper and Method, the way the main
    ' function derives dScale and dRowScale; they shift each probe line's end on x and y.
    Dim dHalf As Decimal = New Decimal(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(lenHalf)))
    Dim tol As Double
    Dim found As Boolean
    Dim k As Integer
    Dim ends As List(Of ConfigStream)
    Dim listA As List(Of ConfigStream)
    Dim listB As List(Of ConfigStream)
    Dim j As Integer
    Dim iH As Decimal = New Decimal(Method.NavigateReference(LineSerializer.NavigateReference(lenHalf)))
    listA = Toolbox.NavigateReference(il)
    listB = Toolbox.NavigateReference(il)
    ' Only listA has its point at a looked-up index added again and is passed to
    ' ActivatorDesigner; listB keeps il's order, so the two scans compare the outline in two
    ' differing forms.
    Connection.NavigateReference(listA, BuilderCollection.NavigateReference(listA, DirectorySet.NavigateReference(112616)))
    ActivatorDesigner.NavigateReference(listA)
    tol = DirectorySet.zv(112620)
    j = DirectorySet.NavigateReference(112628)
    k = DirectorySet.NavigateReference(112632)
    Dim pathA As List(Of ConfigStream) = DeviceLoader.NavigateReference()
    ' dist1 and dist2 start from looked-up values and keep them when a scan finds no hit; the
    ' comparison after the scans then works from those seeds.
    dist1 = DirectorySet.zv(112636)
    dist2 = DirectorySet.zv(112644)
    found = DirectorySet.NavigateReference(112652) <> 0
    useSecond = (DirectorySet.NavigateReference(112656) And &HFF) <> 0
    Dim pathB As List(Of ConfigStream)

    ' First scan, probing from points of listB. j moves by a looked-up step whether or not a hit
    ' was found, and Exit Do leaves the whole scan as soon as a candidate is longer than dd.
    Do While j < PluginProvider.NavigateReference(listB) - DirectorySet.NavigateReference(112732)
      Dim basePt As ConfigStream = BuilderCollection.NavigateReference(listB, j)
      Dim endPt As New ConfigStream
      endPt.pathPosition = basePt.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(112660)), dHalf))
      endPt.uriCache = basePt.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(112664)), iH))
      Dim hit As New ConfigStream
      ' The inner loop runs over listA's segments. The first segment whose hit lies farther than
      ' tol from basePt on some axis builds a candidate and ends the loop through Exit For, so
      ' later segments are not tried for that base point.
      For m As Integer = DirectorySet.NavigateReference(112668) To PluginProvider.NavigateReference(listA) - DirectorySet.NavigateReference(112672) Step DirectorySet.NavigateReference(112724)
        Dim seg0 As ConfigStream = BuilderCollection.NavigateReference(listA, m - DirectorySet.NavigateReference(112676))
        Dim seg1 As ConfigStream = BuilderCollection.NavigateReference(listA, m)
        If PathSerializer.CloseToolbox(seg0, seg1, basePt, endPt, hit) Then
          If PathOptions.NavigateReference(basePt.pathPosition - hit.pathPosition) > tol Or PathOptions.NavigateReference(basePt.uriCache - hit.uriCache) > tol Then
            ' The candidate pathA is rebuilt each time. After AddinLayout, listA's slice up to the
            ' hit segment is added and the list is passed to ActivatorDesigner. listB's slice from
            ' a looked-up start through j plus an offset follows, and the hit closes it.
            AddinLayout.NavigateReference(pathA)
            MenuInvoker.NavigateReference(pathA, BookmarkContext.NavigateReference(listA, DirectorySet.NavigateReference(112680), m - DirectorySet.NavigateReference(112684)))
            ActivatorDesigner.NavigateReference(pathA)
            MenuInvoker.NavigateReference(pathA, BookmarkContext.NavigateReference(listB, DirectorySet.NavigateReference(112688), j + DirectorySet.NavigateReference(112692)))
            Connection.NavigateReference(pathA, hit)
            Dim pathLen As Double = PathOptions.NavigateReference(PathSerializer.CloseToolbox(pathA))
            ' A candidate longer than dd ends the first scan: dist1 takes its length, found is set
            ' from a looked-up flag, and pathA keeps this candidate.
            If pathLen > dd Then
              dist1 = pathLen
              found = DirectorySet.NavigateReference(112696) <> 0
              Exit Do
            End If
            ' A shorter candidate still updates dist1 unless its length equals a looked-up value,
            ' and pathA is rebuilt by the same steps, so when the scan ends pathA holds the last
            ' candidate tried.
            If pathLen <> DirectorySet.zv(112700) Then
              dist1 = pathLen
            End If
            AddinLayout.NavigateReference(pathA)
            MenuInvoker.NavigateReference(pathA, BookmarkContext.NavigateReference(listA, DirectorySet.NavigateReference(112708), m - DirectorySet.NavigateReference(112712)))
            ActivatorDesigner.NavigateReference(pathA)
            MenuInvoker.NavigateReference(pathA, BookmarkContext.NavigateReference(listB, DirectorySet.NavigateReference(112716), j + DirectorySet.NavigateReference(112720)))
            Connection.NavigateReference(pathA, hit)
            Exit For
          End If
        End If
      Next
      j = j + DirectorySet.NavigateReference(112728)
    Loop

    ' The second scan mirrors the first with the roles of listA and listB swapped, filling pathB
    ' and dist2; k moves by a looked-up step.
    pathB = DeviceLoader.NavigateReference()
    Do While k < PluginProvider.NavigateReference(listA) - DirectorySet.NavigateReference(112808)
      Dim hit As New ConfigStream
      Dim basePt As ConfigStream = BuilderCollection.NavigateReference(listA, k)
      Dim endPt As New ConfigStream
      endPt.pathPosition = basePt.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(112736)), dHalf))
      endPt.uriCache = basePt.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(112740)), iH))
      For m As Integer = DirectorySet.NavigateReference(112744) To PluginProvider.NavigateReference(listB) - DirectorySet.NavigateReference(112748) Step DirectorySet.NavigateReference(112800)
        Dim seg0 As ConfigStream = BuilderCollection.NavigateReference(listB, m - DirectorySet.NavigateReference(112752))
        Dim seg1 As ConfigStream = BuilderCollection.NavigateReference(listB, m)
        If PathSerializer.CloseToolbox(seg0, seg1, basePt, endPt, hit) Then
          If PathOptions.NavigateReference(basePt.pathPosition - hit.pathPosition) > tol Or PathOptions.NavigateReference(basePt.uriCache - hit.uriCache) > tol Then
            AddinLayout.NavigateReference(pathB)
            MenuInvoker.NavigateReference(pathB, BookmarkContext.NavigateReference(listB, DirectorySet.NavigateReference(112756), m - DirectorySet.NavigateReference(112760)))
            ActivatorDesigner.NavigateReference(pathB)
            MenuInvoker.NavigateReference(pathB, BookmarkContext.NavigateReference(listA, DirectorySet.NavigateReference(112764), k + DirectorySet.NavigateReference(112768)))
            Connection.NavigateReference(pathB, hit)
            Dim pathLen As Double = PathOptions.NavigateReference(PathSerializer.CloseToolbox(pathB))
            If pathLen > dd Then
              dist2 = pathLen
              found = DirectorySet.NavigateReference(112772) <> 0
              Exit Do
            End If
            If pathLen <> DirectorySet.zv(112776) Then
              dist2 = pathLen
            End If
            AddinLayout.NavigateReference(pathB)
            MenuInvoker.NavigateReference(pathB, BookmarkContext.NavigateReference(listB, DirectorySet.NavigateReference(112784), m - DirectorySet.NavigateReference(112788)))
            ActivatorDesigner.NavigateReference(pathB)
            MenuInvoker.NavigateReference(pathB, BookmarkContext.NavigateReference(listA, DirectorySet.NavigateReference(112792), k + DirectorySet.NavigateReference(112796)))
            Connection.NavigateReference(pathB, hit)
            Exit For
          End If
        End If
      Next
      k = k + DirectorySet.NavigateReference(112804)
    Loop

    ' The candidate nearer dd wins. With dd = 100, dist1 = 96 and dist2 = 103, |100 - 103| = 3 is
    ' less than |100 - 96| = 4, so pathB replaces pathA. The test is strict, so on a tie pathA
    ' stays, and useSecond changes only when pathB is chosen.
    If PathOptions.NavigateReference(dd - dist2) < PathOptions.NavigateReference(dd - dist1) Then
      pathA = pathB
      dist1 = dist2
      useSecond = (DirectorySet.NavigateReference(112812) And &HFF) <> 0
    End If
    ' turn is the value AddinManager.ee.aag returns for the chosen path. Its comparison with a
    ' looked-up threshold decides whether ends is passed to ActivatorDesigner here and which
    ' entries of ends go back into pathA below.
    turn = AddinManager.ee.aag(pathA)
    ends = DeviceLoader.NavigateReference()
    ' ends collects pathA's point at a looked-up index and three points counted back from its end
    ' by looked-up offsets; they are read back by looked-up positions once the turn test has run.
    Connection.NavigateReference(ends, BuilderCollection.NavigateReference(pathA, DirectorySet.NavigateReference(112816)))
    Connection.NavigateReference(ends, BuilderCollection.NavigateReference(pathA, PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112820)))
    Connection.NavigateReference(ends, BuilderCollection.NavigateReference(pathA, PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112824)))
    Connection.NavigateReference(ends, BuilderCollection.NavigateReference(pathA, PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112828)))
    If turn < DirectorySet.zv(112832) Then
      ActivatorDesigner.NavigateReference(ends)
    End If

    ' Each point of pathA takes out at most one point of il. The first il point within tol of it
    ' on both axes goes to AddinResolver, and Exit For stops the search, so if il holds the same
    ' point twice, one of them stays per match.
    For m As Integer = DirectorySet.NavigateReference(112840) To PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112844) Step DirectorySet.NavigateReference(112860)
      Dim pathPt As ConfigStream = BuilderCollection.NavigateReference(pathA, m)
      For n As Integer = DirectorySet.NavigateReference(112848) To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(112852) Step DirectorySet.NavigateReference(112856)
        Dim pt As ConfigStream = BuilderCollection.NavigateReference(il, n)
        If PathOptions.NavigateReference(pt.pathPosition - pathPt.pathPosition) < tol And PathOptions.NavigateReference(BuilderCollection.NavigateReference(il, n).uriCache - pathPt.uriCache) < tol Then
          AddinResolver.NavigateReference(il, n)
          Exit For
        End If
      Next
    Next

    ' Two entries near pathA's end are overwritten with entries of ends; which positions and
    ' entries are used depends on the turn test.
    If turn < DirectorySet.zv(112864) Then
      QueueManager.NavigateReference(pathA, PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112872), BuilderCollection.NavigateReference(ends, DirectorySet.NavigateReference(112876)))
      QueueManager.NavigateReference(pathA, PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112880), BuilderCollection.NavigateReference(ends, DirectorySet.NavigateReference(112884)))
    Else
      QueueManager.NavigateReference(pathA, PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112888), BuilderCollection.NavigateReference(ends, DirectorySet.NavigateReference(112892)))
      QueueManager.NavigateReference(pathA, PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112896), BuilderCollection.NavigateReference(ends, DirectorySet.NavigateReference(112900)))
    End If

    ' useSecond picks which looked-up position of il receives a point from near pathA's end
    ' through PackageQueue, and which point near that end is added to il through Connection.
    If useSecond Then
      PackageQueue.NavigateReference(il, DirectorySet.NavigateReference(112904), BuilderCollection.NavigateReference(pathA, PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112908)))
      Connection.NavigateReference(il, BuilderCollection.NavigateReference(pathA, PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112912)))
    Else
      PackageQueue.NavigateReference(il, DirectorySet.NavigateReference(112916), BuilderCollection.NavigateReference(pathA, PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112920)))
      Connection.NavigateReference(il, BuilderCollection.NavigateReference(pathA, PluginProvider.NavigateReference(pathA) - DirectorySet.NavigateReference(112924)))
    End If

    ' The chosen path is written out through DatabaseStack; its return value is not kept, so this
    ' sub adds nothing to any id list.
    DatabaseStack.CloseToolbox(pathA, "", DirectorySet.NavigateReference(112928), DirectorySet.NavigateReference(112932) <> 0)
    ' Stops once il measures below dd, so a remainder of exactly dd still recurses. Each level
    ' depends on the AddinResolver calls above having taken points out of il.
    If PathOptions.NavigateReference(PathSerializer.CloseToolbox(il)) < dd Then
      Return
    End If
    NavigateReference(il, dd, lenHalf)
  End Sub

  ''' <summary>
  ''' Sweep along x that writes pieces but returns no ids. Each round it rotates il to start at its
  ''' leftmost point, or its rightmost when isLeft is False, moves a probe line across the x range
  ''' and collects where it meets the outline's segments. Pairs of hits split the outline. When a
  ''' split is within a looked-up distance of dd, the piece goes to DatabaseStack, il is rewritten
  ''' around the cut and the round restarts. It returns when the step collapses or a round cap is
  ''' reached.
  ''' </summary>
  Private Sub NavigateReference(ByRef il As List(Of ConfigStream), ByVal dd As Double, ByVal lenHalf As Decimal, ByVal isLeft As Boolean)
    Dim helperA As PcitureHelper = Nothing
    Dim helperB As PcitureHelper = Nothing
    Dim edgePt As ConfigStream
    Dim turnValue As Double
    Dim posX As Decimal
    Dim posY As Decimal
    Dim stepSize As Decimal
    Dim dHalf As Decimal = New Decimal(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(lenHalf)))
    Dim tol As Double
    Dim prevIdx As Integer
    Dim nextIdx As Integer
    Dim forward As Boolean
    Dim iCount As Integer
    Dim ordered As List(Of ConfigStream)
    Dim maxX As Double
    Dim maxY As Double
    Dim minX As Double
    Dim startIdx As Integer
    Dim minY As Double
    Dim borderB As ConfigStream
    Dim borderA As ConfigStream
    Dim borderD As ConfigStream
    Dim borderC As ConfigStream
    Dim dir As Integer
    Dim lastDir As Integer
    Dim iH As Decimal = New Decimal(Method.NavigateReference(LineSerializer.NavigateReference(lenHalf)))
    Dim restart As Boolean
    tol = DirectorySet.zv(112936)

    ' Each pass of the outer Do recomputes bounds, start point, walk order, probe position and
    ' step from the current il, because a restart follows an accepted cut that changed il.
    Do
      restart = False
      ' startIdx, the minima and maxima, and tieY are all seeded from looked-up indices before the
      ' scan.
      startIdx = DirectorySet.NavigateReference(112944)
      minY = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(112948)).uriCache
      maxY = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(112952)).uriCache
      minX = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(112956)).pathPosition
      maxX = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(112960)).pathPosition
      Dim tieY As Double = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(112964)).uriCache
      ' With isLeft, the start point has the least x, and among equal x the smaller y; without it,
      ' the greatest x with the same tie rule. For example, with points (0, 5), (0, 2) and (3, 1)
      ' and isLeft, (0, 2) wins: it ties on x with (0, 5) and has the smaller y. The other x
      ' extreme and both y extremes are tracked in the same loop.
      For i As Integer = DirectorySet.NavigateReference(112968) To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(112972) Step DirectorySet.NavigateReference(112976)
        If isLeft Then
          If BuilderCollection.NavigateReference(il, i).pathPosition < minX Or (BuilderCollection.NavigateReference(il, i).pathPosition = minX And BuilderCollection.NavigateReference(il, i).uriCache < tieY) Then
            minX = BuilderCollection.NavigateReference(il, i).pathPosition
            tieY = BuilderCollection.NavigateReference(il, i).uriCache
            startIdx = i
          End If
          If BuilderCollection.NavigateReference(il, i).pathPosition > maxX Then
            maxX = BuilderCollection.NavigateReference(il, i).pathPosition
          End If
        Else
          If BuilderCollection.NavigateReference(il, i).pathPosition > maxX Or (BuilderCollection.NavigateReference(il, i).pathPosition = maxX And BuilderCollection.NavigateReference(il, i).uriCache < tieY) Then
            maxX = BuilderCollection.NavigateReference(il, i).pathPosition
            tieY = BuilderCollection.NavigateReference(il, i).uriCache
            startIdx = i
          End If
          If BuilderCollection.NavigateReference(il, i).pathPosition < minX Then
            minX = BuilderCollection.NavigateReference(il, i).pathPosition
          End If
        End If
        If BuilderCollection.NavigateReference(il, i).uriCache > maxY Then
          maxY = BuilderCollection.NavigateReference(il, i).uriCache
        End If
        If BuilderCollection.NavigateReference(il, i).uriCache < minY Then
          minY = BuilderCollection.NavigateReference(il, i).uriCache
        End If
      Next

      ordered = DeviceLoader.NavigateReference()
      ' prevIdx and nextIdx are the start point's neighbours with wrap-around. A start at the
      ' looked-up first index takes PluginProvider's value for il minus an offset as its previous,
      ' and a start at that last position takes a looked-up index as its next.
      If startIdx = DirectorySet.NavigateReference(112980) Then
        prevIdx = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(112984)
      Else
        prevIdx = startIdx - DirectorySet.NavigateReference(112988)
      End If
      If startIdx = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(112992) Then
        nextIdx = DirectorySet.NavigateReference(112996)
      Else
        nextIdx = startIdx + DirectorySet.NavigateReference(113000)
      End If
      ' turnValue comes from DatabaseDictionary over the previous, start and next points. With
      ' isLeft the walk goes forward when it is below a looked-up threshold, and without it when
      ' it is above one, so the test flips for the right-hand case.
      turnValue = DatabaseDictionary.NavigateReference(BuilderCollection.NavigateReference(il, prevIdx).pathPosition, BuilderCollection.NavigateReference(il, prevIdx).uriCache, BuilderCollection.NavigateReference(il, startIdx).pathPosition, BuilderCollection.NavigateReference(il, startIdx).uriCache, BuilderCollection.NavigateReference(il, nextIdx).pathPosition, BuilderCollection.NavigateReference(il, nextIdx).uriCache)
      forward = turnValue < DirectorySet.zv(113004)
      If Not isLeft Then
        forward = turnValue > DirectorySet.zv(113012)
      End If
      ' Forward makes ordered start at startIdx and run up to PluginProvider's value for il minus
      ' an offset, then continue from a looked-up start to just before startIdx. The other branch
      ' runs from startIdx toward a looked-up bound, then from the end side of il toward startIdx
      ' plus an offset.
      If forward Then
        For i As Integer = startIdx To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113020) Step DirectorySet.NavigateReference(113024)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
        For i As Integer = DirectorySet.NavigateReference(113028) To startIdx - DirectorySet.NavigateReference(113032) Step DirectorySet.NavigateReference(113036)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
      Else
        For i As Integer = startIdx To DirectorySet.NavigateReference(113044) Step DirectorySet.NavigateReference(113040)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
        For i As Integer = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113048) To startIdx + DirectorySet.NavigateReference(113052) Step DirectorySet.NavigateReference(113056)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
      End If

      ' il is taken from ordered before ordered receives another of its own points through
      ' Connection, so that extra point lives only in ordered, and the segment loops below also
      ' see the segment back to it.
      il = Toolbox.NavigateReference(ordered)
      Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(ordered, DirectorySet.NavigateReference(113060)))
      maxX = maxX
      maxY = maxY
      dir = DirectorySet.NavigateReference(113064)
      ' posX and posY start at each span divided by a looked-up number and added to the minimum.
      ' stepSize starts as the full x span and is divided before its first use further down.
      posX = New Decimal((maxX - minX) / DirectorySet.zv(113068) + minX)
      posY = New Decimal((maxY - minY) / DirectorySet.zv(113076) + minY)
      stepSize = New Decimal(maxX - minX)
      AddinManager.ee.aag(ordered)
      If Not isLeft Then
        dir = DirectorySet.NavigateReference(113084)
      End If
      iCount = DirectorySet.NavigateReference(113088)
      ' These are two border segments for edgePt. A to B runs along y = minY from a looked-up x to
      ' minX, and C to D runs along x = minX from a looked-up y to minY. PublishBuilder fills
      ' edgePt from the probe line against A to B, and only when that reports False against C to
      ' D.
      borderA = New ConfigStream
      borderA.pathPosition = DirectorySet.zv(113092)
      borderA.uriCache = minY
      borderB = New ConfigStream
      borderB.pathPosition = minX
      borderB.uriCache = minY
      borderC = New ConfigStream
      borderC.pathPosition = minX
      borderC.uriCache = DirectorySet.zv(113100)
      borderD = New ConfigStream
      borderD.pathPosition = minX
      borderD.uriCache = minY
      lastDir = DirectorySet.NavigateReference(113108)

      Do
        ' iCount counts rounds of the probe loop and is compared with a looked-up cap, which
        ' bounds the search even if stepSize never reaches the stop value.
        iCount = iCount + DirectorySet.NavigateReference(113112)
        DirectorySet.NavigateReference(113116)
        DirectorySet.NavigateReference(113120)
        Dim lineStart As New ConfigStream
        ' lineStart is the probe position combined with Decimal.One through BuilderOptions on each
        ' axis, and lineEnd is lineStart shifted by looked-up multiples of dHalf and iH, the same
        ' shape of line the main function uses.
        lineStart.pathPosition = LineSerializer.NavigateReference(BuilderOptions.NavigateReference(posX, Decimal.One))
        lineStart.uriCache = LineSerializer.NavigateReference(BuilderOptions.NavigateReference(posY, Decimal.One))
        Dim hits As List(Of PcitureHelper) = ServerDictionary.NavigateReference()
        Dim lineEnd As New ConfigStream
        lineEnd.pathPosition = lineStart.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(113124)), dHalf))
        lineEnd.uriCache = lineStart.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(113128)), iH))
        If Not PathSerializer.PublishBuilder(lineStart, lineEnd, borderA, borderB, edgePt) Then
          PathSerializer.PublishBuilder(lineStart, lineEnd, borderC, borderD, edgePt)
        End If

        Dim part1 As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        ' Gives one record per segment of ordered that the probe line meets at a point farther
        ' than tol from lineStart on some axis. The record holds the hit, with its g member set to
        ' a looked-up value, the segment end index j, and in arcGap a value WindowType and
        ' ResourceDictionary compute from the hit's x and y offsets from edgePt.
        For j As Integer = DirectorySet.NavigateReference(113132) To PluginProvider.NavigateReference(ordered) - DirectorySet.NavigateReference(113136) Step DirectorySet.NavigateReference(113164)
          Dim hit As New ConfigStream
          Dim seg0 As ConfigStream = BuilderCollection.NavigateReference(ordered, j - DirectorySet.NavigateReference(113140))
          Dim seg1 As ConfigStream = BuilderCollection.NavigateReference(ordered, j)
          If PathSerializer.CloseToolbox(seg0, seg1, lineStart, lineEnd, hit) Then
            If PathOptions.NavigateReference(lineStart.pathPosition - hit.pathPosition) > tol Or PathOptions.NavigateReference(lineStart.uriCache - hit.uriCache) > tol Then
              Dim helper As New PcitureHelper()
              hit.g = DirectorySet.NavigateReference(113144)
              helper.pathPosition = hit
              helper.largeIndex = j
              helper.arcGap = ResourceDictionary.NavigateReference(WindowType.NavigateReference(edgePt.pathPosition - hit.pathPosition, DirectorySet.zv(113148)) + WindowType.NavigateReference(edgePt.uriCache - hit.uriCache, DirectorySet.zv(113156)))
              EmulatorSet.NavigateReference(hits, helper)
            End If
          End If
        Next

        Dim part2 As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        ' hits is passed to StubDictionary with the arcGap comparison before pairs are taken, so
        ' the pair positions below are read after that ordering.
        StubDictionary.NavigateReference(hits, New Comparison(Of PcitureHelper)(AddressOf CloseToolbox))
        If NetworkToken.NavigateReference(hits) > DirectorySet.NavigateReference(113168) Then
          ' Pairs are read at a looked-up multiple of m and that multiple plus an offset, for m up
          ' to half, the hit count integer-divided by a looked-up number. When NetworkToken's
          ' value for hits is not above a looked-up minimum, the loop is skipped, part1 and part2
          ' stay empty, and the round measures an empty resultList.
          Dim half As Integer = NetworkToken.NavigateReference(hits) \ DirectorySet.NavigateReference(113172)
          DirectorySet.NavigateReference(113176)
          For m As Integer = DirectorySet.NavigateReference(113180) To half - DirectorySet.NavigateReference(113184) Step DirectorySet.NavigateReference(113212)
            Dim partA As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Dim partB As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Dim joined As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            helperA = ImageLayout.NavigateReference(hits, DirectorySet.NavigateReference(113188) * m)
            helperB = ImageLayout.NavigateReference(hits, DirectorySet.NavigateReference(113192) * m + DirectorySet.NavigateReference(113196))
            ' When A's segment index is larger, partA is ordered's slice starting at B's index and
            ' running A minus B points, ended by A's hit, and partB holds only B's hit.
            If helperA.largeIndex > helperB.largeIndex Then
              MenuInvoker.NavigateReference(partA, BookmarkContext.NavigateReference(ordered, helperB.largeIndex, helperA.largeIndex - helperB.largeIndex))
              Connection.NavigateReference(partA, helperA.pathPosition)
              Connection.NavigateReference(partB, helperB.pathPosition)
            Else
              MenuInvoker.NavigateReference(partA, BookmarkContext.NavigateReference(ordered, DirectorySet.NavigateReference(113200), helperA.largeIndex))
              Connection.NavigateReference(partA, helperA.pathPosition)
              Connection.NavigateReference(partB, helperB.pathPosition)
              MenuInvoker.NavigateReference(partB, BookmarkContext.NavigateReference(ordered, helperB.largeIndex, PluginProvider.NavigateReference(ordered) - helperB.largeIndex))
            End If
            MenuInvoker.NavigateReference(joined, partA)
            MenuInvoker.NavigateReference(joined, partB)
            Dim partLen As Double = PathOptions.NavigateReference(PathSerializer.CloseToolbox(joined))
            ' The loop ends at the first pair whose joined length passes a looked-up 0 or 1 test
            ' against dd, or at the last pair through the m test. Only then are part1 and part2
            ' set, so every other candidate tried is dropped.
            If If(Not (partLen >= dd), 1, 0) = DirectorySet.NavigateReference(113204) Or m = half - DirectorySet.NavigateReference(113208) Then
              part2 = partB
              part1 = partA
              Exit For
            End If
          Next
        End If

        Dim resultList As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        MenuInvoker.NavigateReference(resultList, part1)
        MenuInvoker.NavigateReference(resultList, part2)
        Dim checkLen As Double = PathOptions.NavigateReference(PathSerializer.CloseToolbox(resultList))
        ' A split whose measured length lies within a looked-up distance of dd is accepted and
        ' written through DatabaseStack. il is then rewritten around helperA and helperB from the
        ' last pair tried, and the round restarts.
        If PathOptions.NavigateReference(checkLen - dd) < DirectorySet.zv(113216) Then
          DatabaseStack.CloseToolbox(resultList, "", DirectorySet.NavigateReference(113224), DirectorySet.NavigateReference(113228) <> 0)
          PluginProvider.NavigateReference(il)
          ' When A's index is larger, the stretch of il from B's index, A minus B long, goes to
          ' PathDictionary. part2's first point and part1's last point are then placed at B's
          ' index and the one after it.
          If helperA.largeIndex > helperB.largeIndex Then
            PathDictionary.NavigateReference(il, helperB.largeIndex, helperA.largeIndex - helperB.largeIndex)
            PackageQueue.NavigateReference(il, helperB.largeIndex, BuilderCollection.NavigateReference(part2, DirectorySet.NavigateReference(113232)))
            PackageQueue.NavigateReference(il, helperB.largeIndex + DirectorySet.NavigateReference(113236), BuilderCollection.NavigateReference(part1, PluginProvider.NavigateReference(part1) - DirectorySet.NavigateReference(113240)))
            restart = True
            Exit Do
          End If
          ' Otherwise the range from B's index to il's end goes to PathDictionary before the range
          ' from a looked-up start up to A's index; handling the later range first leaves the
          ' earlier indices as they were. part1's last point then goes in at a looked-up position,
          ' and part2's first point is added to il.
          PathDictionary.NavigateReference(il, helperB.largeIndex, PluginProvider.NavigateReference(il) - helperB.largeIndex)
          PathDictionary.NavigateReference(il, DirectorySet.NavigateReference(113244), helperA.largeIndex)
          PackageQueue.NavigateReference(il, DirectorySet.NavigateReference(113248), BuilderCollection.NavigateReference(part1, PluginProvider.NavigateReference(part1) - DirectorySet.NavigateReference(113252)))
          Connection.NavigateReference(il, BuilderCollection.NavigateReference(part2, DirectorySet.NavigateReference(113256)))
          restart = True
          Exit Do
        End If

        ' The search gives up when DialogDesigner's comparison of stepSize with zero equals a
        ' looked-up value, or when iCount passes a looked-up cap. restart is still False then, so
        ' the sub returns with il as the last accepted cut left it.
        If DialogDesigner.NavigateReference(stepSize, Decimal.Zero) = DirectorySet.NavigateReference(113260) Or iCount > DirectorySet.NavigateReference(113264) Then
          Exit Do
        End If
        ' stepSize is divided by a looked-up number before it is used, so the moves shrink from
        ' round to round.
        stepSize = ComponentSet.NavigateReference(stepSize, New Decimal(DirectorySet.NavigateReference(113268)))
        ' Five rules, in order. Beyond maxX with checkLen equal to a looked-up value,
        ' OutlineContext applies stepSize. Below minX with such a checkLen, BuilderOptions applies
        ' it. A split longer than dd applies dir times the step through OutlineContext and records
        ' dir. Any other checkLen not equal to a looked-up value applies it through BuilderOptions
        ' and records a looked-up number minus dir. Otherwise the move repeats lastDir.
        If LineSerializer.NavigateReference(posX) > maxX And checkLen = DirectorySet.zv(113272) Then
          posX = OutlineContext.NavigateReference(posX, stepSize)
        ElseIf LineSerializer.NavigateReference(posX) < minX And checkLen = DirectorySet.zv(113280) Then
          posX = BuilderOptions.NavigateReference(posX, stepSize)
        ElseIf checkLen > dd Then
          posX = OutlineContext.NavigateReference(posX, MenuItemEventArgs.NavigateReference(New Decimal(dir), stepSize))
          lastDir = dir
        ElseIf checkLen <> DirectorySet.zv(113288) Then
          posX = BuilderOptions.NavigateReference(posX, MenuItemEventArgs.NavigateReference(New Decimal(dir), stepSize))
          lastDir = DirectorySet.NavigateReference(113296) - dir
        Else
          posX = BuilderOptions.NavigateReference(posX, MenuItemEventArgs.NavigateReference(New Decimal(lastDir), stepSize))
        End If
      Loop
    Loop While restart
  End Sub

  ''' <summary>
  ''' Sweep along y, the counterpart of the x sweep above. It starts at the point of least y, or
  ''' greatest y when isLeft is False, with ties going to the smaller x, and moves posY by a step
  ''' taken from the y span. Each joined pair it tries is written through DatabaseStack, as is il
  ''' when it gives up. Unlike the x sweep, it leaves the g member of its hits unset, and its
  ''' rotation branches are swapped.
  ''' </summary>
  Private Sub CloseToolbox(ByRef il As List(Of ConfigStream), ByVal dd As Double, ByVal lenHalf As Decimal, ByVal isLeft As Boolean)
    Dim helperA As PcitureHelper = Nothing
    Dim helperB As PcitureHelper = Nothing
    Dim edgePt As ConfigStream
    Dim turnValue As Double
    Dim posX As Decimal
    Dim posY As Decimal
    Dim stepSize As Decimal
    Dim dHalf As Decimal = New Decimal(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(lenHalf)))
    Dim tol As Double
    Dim prevIdx As Integer
    Dim nextIdx As Integer
    Dim forward As Boolean
    Dim iCount As Integer
    Dim ordered As List(Of ConfigStream)
    Dim maxX As Double
    Dim maxY As Double
    Dim minX As Double
    Dim startIdx As Integer
    Dim minY As Double
    Dim borderB As ConfigStream
    Dim borderA As ConfigStream
    Dim borderD As ConfigStream
    Dim borderC As ConfigStream
    Dim dir As Integer
    Dim lastDir As Integer
    Dim iH As Decimal = New Decimal(Method.NavigateReference(LineSerializer.NavigateReference(lenHalf)))
    Dim restart As Boolean
    tol = DirectorySet.zv(113300)
    DirectorySet.NavigateReference(113308)

    Do
      restart = False
      startIdx = DirectorySet.NavigateReference(113312)
      minY = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(113316)).uriCache
      maxY = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(113320)).uriCache
      minX = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(113324)).pathPosition
      maxX = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(113328)).pathPosition
      ' tieX replaces tieY because the primary key is now y; ties on y go to the smaller x in both
      ' the isLeft and the other case.
      Dim tieX As Double = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(113332)).pathPosition
      For i As Integer = DirectorySet.NavigateReference(113336) To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113340) Step DirectorySet.NavigateReference(113344)
        If isLeft Then
          If BuilderCollection.NavigateReference(il, i).uriCache < minY Or (BuilderCollection.NavigateReference(il, i).uriCache = minY And BuilderCollection.NavigateReference(il, i).pathPosition < tieX) Then
            minY = BuilderCollection.NavigateReference(il, i).uriCache
            tieX = BuilderCollection.NavigateReference(il, i).pathPosition
            startIdx = i
          End If
          If BuilderCollection.NavigateReference(il, i).uriCache > maxY Then
            maxY = BuilderCollection.NavigateReference(il, i).uriCache
          End If
        Else
          If BuilderCollection.NavigateReference(il, i).uriCache > maxY Or (BuilderCollection.NavigateReference(il, i).uriCache = maxY And BuilderCollection.NavigateReference(il, i).pathPosition < tieX) Then
            maxY = BuilderCollection.NavigateReference(il, i).uriCache
            tieX = BuilderCollection.NavigateReference(il, i).pathPosition
            startIdx = i
          End If
          If BuilderCollection.NavigateReference(il, i).uriCache < minY Then
            minY = BuilderCollection.NavigateReference(il, i).uriCache
          End If
        End If
        If BuilderCollection.NavigateReference(il, i).pathPosition > maxX Then
          maxX = BuilderCollection.NavigateReference(il, i).pathPosition
        End If
        If BuilderCollection.NavigateReference(il, i).pathPosition < minX Then
          minX = BuilderCollection.NavigateReference(il, i).pathPosition
        End If
      Next

      ordered = DeviceLoader.NavigateReference()
      If startIdx = DirectorySet.NavigateReference(113348) Then
        prevIdx = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113352)
      Else
        prevIdx = startIdx - DirectorySet.NavigateReference(113356)
      End If
      If startIdx = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113360) Then
        nextIdx = DirectorySet.NavigateReference(113364)
      Else
        nextIdx = startIdx + DirectorySet.NavigateReference(113368)
      End If
      turnValue = DatabaseDictionary.NavigateReference(BuilderCollection.NavigateReference(il, prevIdx).pathPosition, BuilderCollection.NavigateReference(il, prevIdx).uriCache, BuilderCollection.NavigateReference(il, startIdx).pathPosition, BuilderCollection.NavigateReference(il, startIdx).uriCache, BuilderCollection.NavigateReference(il, nextIdx).pathPosition, BuilderCollection.NavigateReference(il, nextIdx).uriCache)
      ' For isLeft, forward is a looked-up 0 or 1 test of turnValue against a threshold. The
      ' rotation below runs its start-to-end form when forward is False, the reverse of the x
      ' sweep's branch order.
      forward = (If(turnValue > DirectorySet.zv(113372), 1, 0) = DirectorySet.NavigateReference(113380))
      If Not isLeft Then
        forward = turnValue > DirectorySet.zv(113384)
      End If
      If Not forward Then
        For i As Integer = startIdx To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113392) Step DirectorySet.NavigateReference(113396)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
        For i As Integer = DirectorySet.NavigateReference(113400) To startIdx - DirectorySet.NavigateReference(113404) Step DirectorySet.NavigateReference(113408)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
      Else
        For i As Integer = startIdx To DirectorySet.NavigateReference(113416) Step DirectorySet.NavigateReference(113412)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
        For i As Integer = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113420) To startIdx + DirectorySet.NavigateReference(113424) Step DirectorySet.NavigateReference(113428)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
      End If

      il = Toolbox.NavigateReference(ordered)
      Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(ordered, DirectorySet.NavigateReference(113432)))
      maxX = maxX
      maxY = maxY
      dir = DirectorySet.NavigateReference(113436)
      posX = New Decimal((maxX - minX) / DirectorySet.zv(113440) + minX)
      posY = New Decimal((maxY - minY) / DirectorySet.zv(113448) + minY)
      ' stepSize starts from the y span here, since posY is the coordinate that moves.
      stepSize = New Decimal(maxY - minY)
      AddinManager.ee.aag(ordered)
      If Not isLeft Then
        dir = DirectorySet.NavigateReference(113456)
      End If
      iCount = DirectorySet.NavigateReference(113460)
      borderA = New ConfigStream
      borderA.pathPosition = DirectorySet.zv(113464)
      borderA.uriCache = minY
      borderB = New ConfigStream
      borderB.pathPosition = minX
      borderB.uriCache = minY
      borderC = New ConfigStream
      borderC.pathPosition = minX
      borderC.uriCache = DirectorySet.zv(113472)
      borderD = New ConfigStream
      borderD.pathPosition = minX
      borderD.uriCache = minY
      lastDir = DirectorySet.NavigateReference(113480)

      Do
        iCount = iCount + DirectorySet.NavigateReference(113484)
        DirectorySet.NavigateReference(113488)
        DirectorySet.NavigateReference(113492)
        Dim lineStart As New ConfigStream
        lineStart.pathPosition = LineSerializer.NavigateReference(BuilderOptions.NavigateReference(posX, Decimal.One))
        lineStart.uriCache = LineSerializer.NavigateReference(BuilderOptions.NavigateReference(posY, Decimal.One))
        Dim hits As List(Of PcitureHelper) = ServerDictionary.NavigateReference()
        Dim lineEnd As New ConfigStream
        lineEnd.pathPosition = lineStart.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(113496)), dHalf))
        lineEnd.uriCache = lineStart.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(113500)), iH))
        If Not PathSerializer.PublishBuilder(lineStart, lineEnd, borderA, borderB, edgePt) Then
          PathSerializer.PublishBuilder(lineStart, lineEnd, borderC, borderD, edgePt)
        End If

        Dim part1 As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        For j As Integer = DirectorySet.NavigateReference(113504) To PluginProvider.NavigateReference(ordered) - DirectorySet.NavigateReference(113508) Step DirectorySet.NavigateReference(113532)
          Dim hit As New ConfigStream
          Dim seg0 As ConfigStream = BuilderCollection.NavigateReference(ordered, j - DirectorySet.NavigateReference(113512))
          Dim seg1 As ConfigStream = BuilderCollection.NavigateReference(ordered, j)
          If PathSerializer.CloseToolbox(seg0, seg1, lineStart, lineEnd, hit) Then
            If PathOptions.NavigateReference(lineStart.pathPosition - hit.pathPosition) > tol Or PathOptions.NavigateReference(lineStart.uriCache - hit.uriCache) > tol Then
              Dim helper As New PcitureHelper()
              helper.pathPosition = hit
              helper.largeIndex = j
              helper.arcGap = ResourceDictionary.NavigateReference(WindowType.NavigateReference(edgePt.pathPosition - hit.pathPosition, DirectorySet.zv(113516)) + WindowType.NavigateReference(edgePt.uriCache - hit.uriCache, DirectorySet.zv(113524)))
              EmulatorSet.NavigateReference(hits, helper)
            End If
          End If
        Next

        Dim part2 As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        StubDictionary.NavigateReference(hits, New Comparison(Of PcitureHelper)(AddressOf PublishBuilder))
        If NetworkToken.NavigateReference(hits) > DirectorySet.NavigateReference(113536) Then
          Dim half As Integer = NetworkToken.NavigateReference(hits) \ DirectorySet.NavigateReference(113540)
          DirectorySet.NavigateReference(113544)
          For m As Integer = DirectorySet.NavigateReference(113548) To half - DirectorySet.NavigateReference(113552) Step DirectorySet.NavigateReference(113588)
            Dim partA As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Dim partB As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Dim joined As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            helperA = ImageLayout.NavigateReference(hits, DirectorySet.NavigateReference(113556) * m)
            helperB = ImageLayout.NavigateReference(hits, DirectorySet.NavigateReference(113560) * m + DirectorySet.NavigateReference(113564))
            If helperA.largeIndex > helperB.largeIndex Then
              MenuInvoker.NavigateReference(partA, BookmarkContext.NavigateReference(ordered, helperB.largeIndex, helperA.largeIndex - helperB.largeIndex))
              Connection.NavigateReference(partA, helperA.pathPosition)
              Connection.NavigateReference(partB, helperB.pathPosition)
            Else
              MenuInvoker.NavigateReference(partA, BookmarkContext.NavigateReference(ordered, DirectorySet.NavigateReference(113568), helperA.largeIndex))
              Connection.NavigateReference(partA, helperA.pathPosition)
              Connection.NavigateReference(partB, helperB.pathPosition)
              MenuInvoker.NavigateReference(partB, BookmarkContext.NavigateReference(ordered, helperB.largeIndex, PluginProvider.NavigateReference(ordered) - helperB.largeIndex))
            End If
            MenuInvoker.NavigateReference(joined, partA)
            MenuInvoker.NavigateReference(joined, partB)
            ' Each joined pair is written through DatabaseStack before its length is tested, not
            ' only the accepted one; the return value is not kept.
            DatabaseStack.CloseToolbox(joined, "", DirectorySet.NavigateReference(113572), DirectorySet.NavigateReference(113576) <> 0)
            Dim partLen As Double = PathOptions.NavigateReference(PathSerializer.CloseToolbox(joined))
            If If(Not (partLen >= dd), 1, 0) = DirectorySet.NavigateReference(113580) Or m = half - DirectorySet.NavigateReference(113584) Then
              part2 = partB
              part1 = partA
              Exit For
            End If
          Next
        End If

        Dim resultList As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        MenuInvoker.NavigateReference(resultList, part1)
        MenuInvoker.NavigateReference(resultList, part2)
        Dim checkLen As Double = PathOptions.NavigateReference(PathSerializer.CloseToolbox(resultList))
        If PathOptions.NavigateReference(checkLen - dd) < DirectorySet.zv(113592) Then
          DatabaseStack.CloseToolbox(resultList, "", DirectorySet.NavigateReference(113600), DirectorySet.NavigateReference(113604) <> 0)
          PluginProvider.NavigateReference(il)
          If helperA.largeIndex > helperB.largeIndex Then
            PathDictionary.NavigateReference(il, helperB.largeIndex, helperA.largeIndex - helperB.largeIndex)
            PackageQueue.NavigateReference(il, helperB.largeIndex, BuilderCollection.NavigateReference(part2, DirectorySet.NavigateReference(113608)))
            PackageQueue.NavigateReference(il, helperB.largeIndex + DirectorySet.NavigateReference(113612), BuilderCollection.NavigateReference(part1, PluginProvider.NavigateReference(part1) - DirectorySet.NavigateReference(113616)))
            restart = True
            Exit Do
          End If
          PathDictionary.NavigateReference(il, helperB.largeIndex, PluginProvider.NavigateReference(il) - helperB.largeIndex)
          PathDictionary.NavigateReference(il, DirectorySet.NavigateReference(113620), helperA.largeIndex)
          PackageQueue.NavigateReference(il, DirectorySet.NavigateReference(113624), BuilderCollection.NavigateReference(part1, PluginProvider.NavigateReference(part1) - DirectorySet.NavigateReference(113628)))
          Connection.NavigateReference(il, BuilderCollection.NavigateReference(part2, DirectorySet.NavigateReference(113632)))
          restart = True
          Exit Do
        End If

        If DialogDesigner.NavigateReference(stepSize, Decimal.Zero) = DirectorySet.NavigateReference(113636) Or iCount > DirectorySet.NavigateReference(113640) Then
          ' On giving up, the remaining il is also written through DatabaseStack before the sub
          ' returns.
          DatabaseStack.CloseToolbox(il, "", DirectorySet.NavigateReference(113644), DirectorySet.NavigateReference(113648) <> 0)
          Exit Do
        End If
        stepSize = ComponentSet.NavigateReference(stepSize, New Decimal(DirectorySet.NavigateReference(113652)))
        ' Same five movement rules as the x sweep, applied to posY, with minY and maxY as the
        ' range limits.
        If LineSerializer.NavigateReference(posY) > maxY And checkLen = DirectorySet.zv(113656) Then
          posY = OutlineContext.NavigateReference(posY, stepSize)
        ElseIf LineSerializer.NavigateReference(posY) < minY And checkLen = DirectorySet.zv(113664) Then
          posY = BuilderOptions.NavigateReference(posY, stepSize)
        ElseIf checkLen > dd Then
          posY = OutlineContext.NavigateReference(posY, MenuItemEventArgs.NavigateReference(New Decimal(dir), stepSize))
          lastDir = dir
        ElseIf checkLen <> DirectorySet.zv(113672) Then
          posY = BuilderOptions.NavigateReference(posY, MenuItemEventArgs.NavigateReference(New Decimal(dir), stepSize))
          lastDir = DirectorySet.NavigateReference(113680) - dir
        Else
          posY = BuilderOptions.NavigateReference(posY, MenuItemEventArgs.NavigateReference(New Decimal(lastDir), stepSize))
        End If
      Loop
    Loop While restart
  End Sub

  ''' <summary>
  ''' Sweep along x that counts and returns what it writes. It works like the x sweep sub, with
  ''' these additions. Points of ordered are numbered through their g member each round, and each
  ''' accepted piece's ObjectIds go into id. The points a piece used are taken out of il by matching
  ''' g, and doneCount grows by a looked-up amount per piece. mode, maxCount and the remaining
  ''' length then decide whether to restart or return.
  ''' </summary>
  Private Function NavigateReference(ByRef il As List(Of ConfigStream), ByVal dd As Double, ByVal lenHalf As Decimal, ByVal isLeft As Boolean, ByVal mode As Integer, ByRef doneCount As Integer, ByVal maxCount As Integer) As List(Of ObjectId)
    Dim helperA As PcitureHelper = Nothing
    Dim helperB As PcitureHelper = Nothing
    Dim edgePt As ConfigStream
    Dim turnValue As Double
    Dim posX As Decimal
    Dim posY As Decimal
    Dim stepSize As Decimal
    Dim dHalf As Decimal
    Dim tol As Double
    Dim prevIdx As Integer
    Dim nextIdx As Integer
    Dim forward As Boolean
    Dim iCount As Integer
    Dim ordered As List(Of ConfigStream)
    Dim maxHalf As Integer
    Dim maxX As Double
    Dim maxY As Double
    Dim minX As Double
    Dim startIdx As Integer
    Dim minY As Double
    Dim borderB As ConfigStream
    Dim borderA As ConfigStream
    Dim borderD As ConfigStream
    Dim borderC As ConfigStream
    ' id collects ObjectIds only from pieces accepted in this call; the main function adds it to
    ' its own list through ActivatorConverter.
    Dim id As List(Of ObjectId) = StoreTable.NavigateReference()
    dHalf = New Decimal(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(lenHalf)))
    Dim dir As Integer
    Dim lastDir As Integer
    Dim iH As Decimal = New Decimal(Method.NavigateReference(LineSerializer.NavigateReference(lenHalf)))
    Dim restart As Boolean
    tol = DirectorySet.zv(113684)
    DirectorySet.NavigateReference(113692)
    maxHalf = DirectorySet.NavigateReference(113696)

    Do
      restart = False
      startIdx = DirectorySet.NavigateReference(113700)
      minY = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(113704)).uriCache
      maxY = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(113708)).uriCache
      minX = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(113712)).pathPosition
      maxX = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(113716)).pathPosition
      Dim tieY As Double = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(113720)).uriCache
      For i As Integer = DirectorySet.NavigateReference(113724) To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113728) Step DirectorySet.NavigateReference(113732)
        If isLeft Then
          If BuilderCollection.NavigateReference(il, i).pathPosition < minX Or (BuilderCollection.NavigateReference(il, i).pathPosition = minX And BuilderCollection.NavigateReference(il, i).uriCache < tieY) Then
            minX = BuilderCollection.NavigateReference(il, i).pathPosition
            tieY = BuilderCollection.NavigateReference(il, i).uriCache
            startIdx = i
          End If
          If BuilderCollection.NavigateReference(il, i).pathPosition > maxX Then
            maxX = BuilderCollection.NavigateReference(il, i).pathPosition
          End If
        Else
          If BuilderCollection.NavigateReference(il, i).pathPosition > maxX Or (BuilderCollection.NavigateReference(il, i).pathPosition = maxX And BuilderCollection.NavigateReference(il, i).uriCache < tieY) Then
            maxX = BuilderCollection.NavigateReference(il, i).pathPosition
            tieY = BuilderCollection.NavigateReference(il, i).uriCache
            startIdx = i
          End If
          If BuilderCollection.NavigateReference(il, i).pathPosition < minX Then
            minX = BuilderCollection.NavigateReference(il, i).pathPosition
          End If
        End If
        If BuilderCollection.NavigateReference(il, i).uriCache > maxY Then
          maxY = BuilderCollection.NavigateReference(il, i).uriCache
        End If
        If BuilderCollection.NavigateReference(il, i).uriCache < minY Then
          minY = BuilderCollection.NavigateReference(il, i).uriCache
        End If
      Next

      ordered = DeviceLoader.NavigateReference()
      If startIdx = DirectorySet.NavigateReference(113736) Then
        prevIdx = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113740)
      Else
        prevIdx = startIdx - DirectorySet.NavigateReference(113744)
      End If
      If startIdx = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113748) Then
        nextIdx = DirectorySet.NavigateReference(113752)
      Else
        nextIdx = startIdx + DirectorySet.NavigateReference(113756)
      End If
      turnValue = DatabaseDictionary.NavigateReference(BuilderCollection.NavigateReference(il, prevIdx).pathPosition, BuilderCollection.NavigateReference(il, prevIdx).uriCache, BuilderCollection.NavigateReference(il, startIdx).pathPosition, BuilderCollection.NavigateReference(il, startIdx).uriCache, BuilderCollection.NavigateReference(il, nextIdx).pathPosition, BuilderCollection.NavigateReference(il, nextIdx).uriCache)
      forward = turnValue < DirectorySet.zv(113760)
      If Not isLeft Then
        forward = turnValue > DirectorySet.zv(113768)
      End If
      If forward Then
        For i As Integer = startIdx To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113776) Step DirectorySet.NavigateReference(113780)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
        For i As Integer = DirectorySet.NavigateReference(113784) To startIdx - DirectorySet.NavigateReference(113788) Step DirectorySet.NavigateReference(113792)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
      Else
        For i As Integer = startIdx To DirectorySet.NavigateReference(113800) Step DirectorySet.NavigateReference(113796)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
        For i As Integer = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(113804) To startIdx + DirectorySet.NavigateReference(113808) Step DirectorySet.NavigateReference(113812)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
      End If

      ' After rotation, points get their g member set to their position i in ordered and are
      ' stored back through QueueManager. The accept step later finds il points by this number, so
      ' the numbering has to come before il is taken from ordered.
      For i As Integer = DirectorySet.NavigateReference(113816) To PluginProvider.NavigateReference(ordered) - DirectorySet.NavigateReference(113820) Step DirectorySet.NavigateReference(113824)
        Dim pt As ConfigStream = BuilderCollection.NavigateReference(ordered, i)
        pt.g = i
        QueueManager.NavigateReference(ordered, i, pt)
      Next

      ' il is taken from ordered after numbering, so il's points carry the same g values as
      ' ordered's; this is the link the accept step matches on.
      il = Toolbox.NavigateReference(ordered)
      maxX = maxX
      maxY = maxY
      dir = DirectorySet.NavigateReference(113828)
      posX = New Decimal((maxX - minX) / DirectorySet.zv(113832) + minX)
      posY = New Decimal((maxY - minY) / DirectorySet.zv(113840) + minY)
      stepSize = New Decimal(maxX - minX)
      AddinManager.ee.aag(ordered)
      If Not isLeft Then
        dir = DirectorySet.NavigateReference(113848)
      End If
      iCount = DirectorySet.NavigateReference(113852)
      borderA = New ConfigStream
      borderA.pathPosition = DirectorySet.zv(113856)
      borderA.uriCache = minY
      borderB = New ConfigStream
      borderB.pathPosition = minX
      borderB.uriCache = minY
      borderC = New ConfigStream
      borderC.pathPosition = minX
      borderC.uriCache = DirectorySet.zv(113864)
      borderD = New ConfigStream
      borderD.pathPosition = minX
      borderD.uriCache = minY
      lastDir = DirectorySet.NavigateReference(113872)

      Do
        ' At the top of each round, looked-up 0 or 1 tests on whether ordered's last point shares
        ' x or shares y with its point at a looked-up index decide whether that point is added at
        ' the end. ordered may have been replaced by a candidate at the end of the previous round,
        ' so the check is repeated every round.
        If If(BuilderCollection.NavigateReference(ordered, PluginProvider.NavigateReference(ordered) - DirectorySet.NavigateReference(113876)).pathPosition = BuilderCollection.NavigateReference(ordered, DirectorySet.NavigateReference(113880)).pathPosition, 1, 0) = DirectorySet.NavigateReference(113884) Or If(BuilderCollection.NavigateReference(ordered, PluginProvider.NavigateReference(ordered) - DirectorySet.NavigateReference(113888)).uriCache = BuilderCollection.NavigateReference(ordered, DirectorySet.NavigateReference(113892)).uriCache, 1, 0) = DirectorySet.NavigateReference(113896) Then
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(ordered, DirectorySet.NavigateReference(113900)))
        End If
        iCount = iCount + DirectorySet.NavigateReference(113904)
        DirectorySet.NavigateReference(113908)
        DirectorySet.NavigateReference(113912)
        Dim lineStart As New ConfigStream
        lineStart.pathPosition = LineSerializer.NavigateReference(BuilderOptions.NavigateReference(posX, Decimal.One))
        lineStart.uriCache = LineSerializer.NavigateReference(BuilderOptions.NavigateReference(posY, Decimal.One))
        Dim lineEnd As New ConfigStream
        lineEnd.pathPosition = lineStart.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(113916)), dHalf))
        lineEnd.uriCache = lineStart.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(113920)), iH))
        Dim hits As List(Of PcitureHelper) = ServerDictionary.NavigateReference()
        If Not PathSerializer.PublishBuilder(lineStart, lineEnd, borderA, borderB, edgePt) Then
          PathSerializer.PublishBuilder(lineStart, lineEnd, borderC, borderD, edgePt)
        End If

        Dim part1 As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        For j As Integer = DirectorySet.NavigateReference(113924) To PluginProvider.NavigateReference(ordered) - DirectorySet.NavigateReference(113928) Step DirectorySet.NavigateReference(113956)
          Dim hit As New ConfigStream
          Dim seg0 As ConfigStream = BuilderCollection.NavigateReference(ordered, j - DirectorySet.NavigateReference(113932))
          Dim seg1 As ConfigStream = BuilderCollection.NavigateReference(ordered, j)
          If PathSerializer.CloseToolbox(seg0, seg1, lineStart, lineEnd, hit) Then
            If PathOptions.NavigateReference(lineStart.pathPosition - hit.pathPosition) > tol Or PathOptions.NavigateReference(lineStart.uriCache - hit.uriCache) > tol Then
              Dim helper As New PcitureHelper()
              hit.g = DirectorySet.NavigateReference(113936)
              helper.pathPosition = hit
              helper.largeIndex = j
              helper.arcGap = ResourceDictionary.NavigateReference(WindowType.NavigateReference(edgePt.pathPosition - hit.pathPosition, DirectorySet.zv(113940)) + WindowType.NavigateReference(edgePt.uriCache - hit.uriCache, DirectorySet.zv(113948)))
              EmulatorSet.NavigateReference(hits, helper)
            End If
          End If
        Next

        StubDictionary.NavigateReference(hits, New Comparison(Of PcitureHelper)(AddressOf EnableControl))
        Dim part2 As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        Dim resultList As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        If NetworkToken.NavigateReference(hits) > DirectorySet.NavigateReference(113960) Then
          Dim half As Integer = NetworkToken.NavigateReference(hits) \ DirectorySet.NavigateReference(113964)
          DirectorySet.NavigateReference(113968)
          If maxHalf < half Then
            maxHalf = half
          End If
          For m As Integer = DirectorySet.NavigateReference(113972) To half - DirectorySet.NavigateReference(113976) Step DirectorySet.NavigateReference(114004)
            Dim partA As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Dim partB As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Dim joined As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            helperA = ImageLayout.NavigateReference(hits, DirectorySet.NavigateReference(113980) * m)
            helperB = ImageLayout.NavigateReference(hits, DirectorySet.NavigateReference(113984) * m + DirectorySet.NavigateReference(113988))
            If helperA.largeIndex > helperB.largeIndex Then
              MenuInvoker.NavigateReference(partA, BookmarkContext.NavigateReference(ordered, helperB.largeIndex, helperA.largeIndex - helperB.largeIndex))
              Connection.NavigateReference(partA, helperA.pathPosition)
              Connection.NavigateReference(partB, helperB.pathPosition)
            Else
              MenuInvoker.NavigateReference(partA, BookmarkContext.NavigateReference(ordered, DirectorySet.NavigateReference(113992), helperA.largeIndex))
              Connection.NavigateReference(partA, helperA.pathPosition)
              Connection.NavigateReference(partB, helperB.pathPosition)
              MenuInvoker.NavigateReference(partB, BookmarkContext.NavigateReference(ordered, helperB.largeIndex, PluginProvider.NavigateReference(ordered) - helperB.largeIndex))
            End If
            MenuInvoker.NavigateReference(joined, partA)
            MenuInvoker.NavigateReference(joined, partB)
            Dim partLen As Double = PathOptions.NavigateReference(PathSerializer.CloseToolbox(joined))
            If If(Not (partLen >= dd), 1, 0) = DirectorySet.NavigateReference(113996) Or m = half - DirectorySet.NavigateReference(114000) Then
              part2 = partB
              part1 = partA
              Exit For
            End If
          Next
        End If

        MenuInvoker.NavigateReference(resultList, part1)
        MenuInvoker.NavigateReference(resultList, part2)
        Dim checkLen As Double = PathOptions.NavigateReference(PathSerializer.CloseToolbox(resultList))
        ' An accepted piece's ObjectIds join id through DatabaseResolver, and the piece's points
        ' are then sorted out by their g member.
        If PathOptions.NavigateReference(checkLen - dd) < DirectorySet.zv(114008) Then
          DatabaseResolver.NavigateReference(id, DatabaseStack.CloseToolbox(resultList, "", DirectorySet.NavigateReference(114016), DirectorySet.NavigateReference(114020) <> 0))
          PluginProvider.NavigateReference(resultList)
          ' kept receives points whose g equals a looked-up mark. Any other point is used to find
          ' and take out its match in il by g.
          Dim kept As List(Of ConfigStream) = DeviceLoader.NavigateReference()
          Dim firstG As Integer = DirectorySet.NavigateReference(114024)
          Dim secondG As Integer = DirectorySet.NavigateReference(114028)
          For t As Integer = DirectorySet.NavigateReference(114032) To PluginProvider.NavigateReference(resultList) - DirectorySet.NavigateReference(114036) Step DirectorySet.NavigateReference(114076)
            Dim pt As ConfigStream = BuilderCollection.NavigateReference(resultList, t)
            If pt.g = DirectorySet.NavigateReference(114040) Then
              Connection.NavigateReference(kept, pt)
            Else
              ' secondG is set from a point only when three looked-up 0 or 1 tests on firstG,
              ' secondG and the point's g all match. This test sits before the firstG assignment,
              ' so it sees firstG as it stood before the current point.
              If If(firstG = DirectorySet.NavigateReference(114044), 1, 0) = DirectorySet.NavigateReference(114048) And secondG = DirectorySet.NavigateReference(114052) And If(pt.g = firstG, 1, 0) = DirectorySet.NavigateReference(114056) Then
                secondG = pt.g
              End If
              If firstG = DirectorySet.NavigateReference(114060) Then
                firstG = pt.g
              End If
              ' The first il point with the same g goes to AddinResolver, and the search stops. VB
              ' evaluates the For bound once, on entry, and Exit For follows the only call that
              ' changes il, so the loop does not run on with a stale bound.
              For v As Integer = DirectorySet.NavigateReference(114064) To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(114068) Step DirectorySet.NavigateReference(114072)
                If BuilderCollection.NavigateReference(resultList, t).g = BuilderCollection.NavigateReference(il, v).g Then
                  AddinResolver.NavigateReference(il, v)
                  Exit For
                End If
              Next
            End If
          Next
          ' helperA and helperB, the records from the last pair tried, are reused here with
          ' largeIndex overwritten by secondG and firstG, so the il positions below come from g
          ' numbers rather than segment indices.
          helperA.largeIndex = secondG
          helperB.largeIndex = firstG
          ' When secondG is larger than firstG, or secondG still holds its looked-up start value,
          ' part2's first point and part1's last point go into il at firstG and the next position.
          ' Otherwise part1's last point goes in at a looked-up position, and part2's first point
          ' is added to il.
          If helperA.largeIndex > helperB.largeIndex Or secondG = DirectorySet.NavigateReference(114080) Then
            PackageQueue.NavigateReference(il, helperB.largeIndex, BuilderCollection.NavigateReference(part2, DirectorySet.NavigateReference(114084)))
            PackageQueue.NavigateReference(il, helperB.largeIndex + DirectorySet.NavigateReference(114088), BuilderCollection.NavigateReference(part1, PluginProvider.NavigateReference(part1) - DirectorySet.NavigateReference(114092)))
          Else
            PackageQueue.NavigateReference(il, DirectorySet.NavigateReference(114096), BuilderCollection.NavigateReference(part1, PluginProvider.NavigateReference(part1) - DirectorySet.NavigateReference(114100)))
            Connection.NavigateReference(il, BuilderCollection.NavigateReference(part2, DirectorySet.NavigateReference(114104)))
          End If
          ' doneCount is ByRef, so the caller's count grows here as each piece is accepted.
          doneCount = doneCount + DirectorySet.NavigateReference(114108)
          ' When the looked-up 0 or 1 tests on maxCount and on doneCount < maxCount both match,
          ' the round ends without a restart and id goes back to the caller, whose own stop tests
          ' apply the same rule.
          If If(maxCount = DirectorySet.NavigateReference(114112), 1, 0) = DirectorySet.NavigateReference(114116) And If(doneCount < maxCount, 1, 0) = DirectorySet.NavigateReference(114120) Then
            Exit Do
          End If
          ' checkLen is reused for il's remaining length. A matching mode with a remainder under
          ' dd times a looked-up factor ends the call, and a remainder of at least dd sets
          ' restart. This Exit Do is reached on every accepted piece, so a round accepts at most
          ' one piece.
          checkLen = PathOptions.NavigateReference(PathSerializer.CloseToolbox(il))
          If mode = DirectorySet.NavigateReference(114124) And checkLen < dd * DirectorySet.zv(114128) Then
            Exit Do
          End If
          If Not (checkLen < dd) Then
            restart = True
          End If
          Exit Do
        End If

        ' Giving up returns id directly, with any pieces from earlier rounds of this call; il
        ' keeps every change made so far because it is ByRef.
        If DialogDesigner.NavigateReference(stepSize, Decimal.Zero) = DirectorySet.NavigateReference(114136) Or iCount > DirectorySet.NavigateReference(114140) Then
          Return id
        End If
        stepSize = ComponentSet.NavigateReference(stepSize, New Decimal(DirectorySet.NavigateReference(114144)))
        If LineSerializer.NavigateReference(posX) > maxX And checkLen = DirectorySet.zv(114148) Then
          posX = OutlineContext.NavigateReference(posX, stepSize)
        ElseIf LineSerializer.NavigateReference(posX) < minX And checkLen = DirectorySet.zv(114156) Then
          posX = BuilderOptions.NavigateReference(posX, stepSize)
        ElseIf checkLen > dd Then
          ' A split longer than dd replaces ordered with the tried resultList before the move, so
          ' later rounds probe the shorter candidate. The test at the top of the next round then
          ' decides whether a point is added at its end.
          ordered = Toolbox.NavigateReference(resultList)
          posX = OutlineContext.NavigateReference(posX, MenuItemEventArgs.NavigateReference(New Decimal(dir), stepSize))
          lastDir = dir
        ElseIf checkLen <> DirectorySet.zv(114164) Then
          posX = BuilderOptions.NavigateReference(posX, MenuItemEventArgs.NavigateReference(New Decimal(dir), stepSize))
          lastDir = DirectorySet.NavigateReference(114172) - dir
        Else
          posX = BuilderOptions.NavigateReference(posX, MenuItemEventArgs.NavigateReference(New Decimal(lastDir), stepSize))
        End If
      Loop
    Loop While restart
    Return id
  End Function

  ''' <summary>
  ''' Sweep along y that counts and returns what it writes; it is the y counterpart of the counting
  ''' x sweep. The start point, rotation order, step span and moving coordinate are taken as in the
  ''' y sweep sub. Numbering, accept handling, doneCount, maxCount and the restart rules match the
  ''' counting x sweep.
  ''' </summary>
  Private Function CloseToolbox(ByRef il As List(Of ConfigStream), ByVal dd As Double, ByVal lenHalf As Decimal, ByVal isLeft As Boolean, ByVal mode As Integer, ByRef doneCount As Integer, ByVal maxCount As Integer) As List(Of ObjectId)
    Dim helperA As PcitureHelper = Nothing
    Dim helperB As PcitureHelper = Nothing
    Dim edgePt As ConfigStream
    Dim turnValue As Double
    Dim posX As Decimal
    Dim posY As Decimal
    Dim stepSize As Decimal
    Dim dHalf As Decimal
    Dim tol As Double
    Dim prevIdx As Integer
    Dim nextIdx As Integer
    Dim forward As Boolean
    Dim iCount As Integer
    Dim ordered As List(Of ConfigStream)
    Dim maxHalf As Integer
    Dim maxX As Double
    Dim maxY As Double
    Dim minX As Double
    Dim startIdx As Integer
    Dim minY As Double
    Dim borderB As ConfigStream
    Dim borderA As ConfigStream
    Dim borderD As ConfigStream
    Dim borderC As ConfigStream
    Dim id As List(Of ObjectId) = StoreTable.NavigateReference()
    dHalf = New Decimal(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(lenHalf)))
    Dim dir As Integer
    Dim lastDir As Integer
    Dim iH As Decimal = New Decimal(Method.NavigateReference(LineSerializer.NavigateReference(lenHalf)))
    Dim restart As Boolean
    tol = DirectorySet.zv(114176)
    DirectorySet.NavigateReference(114184)
    maxHalf = DirectorySet.NavigateReference(114188)
    DirectorySet.NavigateReference(114192)

    Do
      restart = False
      startIdx = DirectorySet.NavigateReference(114196)
      minY = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(114200)).uriCache
      maxY = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(114204)).uriCache
      minX = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(114208)).pathPosition
      maxX = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(114212)).pathPosition
      Dim tieX As Double = BuilderCollection.NavigateReference(il, DirectorySet.NavigateReference(114216)).pathPosition
      For i As Integer = DirectorySet.NavigateReference(114220) To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(114224) Step DirectorySet.NavigateReference(114228)
        If isLeft Then
          If BuilderCollection.NavigateReference(il, i).uriCache < minY Or (BuilderCollection.NavigateReference(il, i).uriCache = minY And BuilderCollection.NavigateReference(il, i).pathPosition < tieX) Then
            minY = BuilderCollection.NavigateReference(il, i).uriCache
            tieX = BuilderCollection.NavigateReference(il, i).pathPosition
            startIdx = i
          End If
          If BuilderCollection.NavigateReference(il, i).uriCache > maxY Then
            maxY = BuilderCollection.NavigateReference(il, i).uriCache
          End If
        Else
          If BuilderCollection.NavigateReference(il, i).uriCache > maxY Or (BuilderCollection.NavigateReference(il, i).uriCache = maxY And BuilderCollection.NavigateReference(il, i).pathPosition < tieX) Then
            maxY = BuilderCollection.NavigateReference(il, i).uriCache
            tieX = BuilderCollection.NavigateReference(il, i).pathPosition
            startIdx = i
          End If
          If BuilderCollection.NavigateReference(il, i).uriCache < minY Then
            minY = BuilderCollection.NavigateReference(il, i).uriCache
          End If
        End If
        If BuilderCollection.NavigateReference(il, i).pathPosition > maxX Then
          maxX = BuilderCollection.NavigateReference(il, i).pathPosition
        End If
        If BuilderCollection.NavigateReference(il, i).pathPosition < minX Then
          minX = BuilderCollection.NavigateReference(il, i).pathPosition
        End If
      Next

      ordered = DeviceLoader.NavigateReference()
      If startIdx = DirectorySet.NavigateReference(114232) Then
        prevIdx = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(114236)
      Else
        prevIdx = startIdx - DirectorySet.NavigateReference(114240)
      End If
      If startIdx = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(114244) Then
        nextIdx = DirectorySet.NavigateReference(114248)
      Else
        nextIdx = startIdx + DirectorySet.NavigateReference(114252)
      End If
      turnValue = DatabaseDictionary.NavigateReference(BuilderCollection.NavigateReference(il, prevIdx).pathPosition, BuilderCollection.NavigateReference(il, prevIdx).uriCache, BuilderCollection.NavigateReference(il, startIdx).pathPosition, BuilderCollection.NavigateReference(il, startIdx).uriCache, BuilderCollection.NavigateReference(il, nextIdx).pathPosition, BuilderCollection.NavigateReference(il, nextIdx).uriCache)
      forward = (If(turnValue > DirectorySet.zv(114256), 1, 0) = DirectorySet.NavigateReference(114264))
      If Not isLeft Then
        forward = turnValue > DirectorySet.zv(114268)
      End If
      If Not forward Then
        For i As Integer = startIdx To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(114276) Step DirectorySet.NavigateReference(114280)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
        For i As Integer = DirectorySet.NavigateReference(114284) To startIdx - DirectorySet.NavigateReference(114288) Step DirectorySet.NavigateReference(114292)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
      Else
        For i As Integer = startIdx To DirectorySet.NavigateReference(114300) Step DirectorySet.NavigateReference(114296)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
        For i As Integer = PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(114304) To startIdx + DirectorySet.NavigateReference(114308) Step DirectorySet.NavigateReference(114312)
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(il, i))
        Next
      End If

      For i As Integer = DirectorySet.NavigateReference(114316) To PluginProvider.NavigateReference(ordered) - DirectorySet.NavigateReference(114320) Step DirectorySet.NavigateReference(114324)
        Dim pt As ConfigStream = BuilderCollection.NavigateReference(ordered, i)
        pt.g = i
        QueueManager.NavigateReference(ordered, i, pt)
      Next

      il = Toolbox.NavigateReference(ordered)
      maxX = maxX
      maxY = maxY
      dir = DirectorySet.NavigateReference(114328)
      posX = New Decimal((maxX - minX) / DirectorySet.zv(114332) + minX)
      posY = New Decimal((maxY - minY) / DirectorySet.zv(114340) + minY)
      stepSize = New Decimal(maxY - minY)
      AddinManager.ee.aag(ordered)
      If Not isLeft Then
        dir = DirectorySet.NavigateReference(114348)
      End If
      iCount = DirectorySet.NavigateReference(114352)
      borderA = New ConfigStream
      borderA.pathPosition = DirectorySet.zv(114356)
      borderA.uriCache = minY
      borderB = New ConfigStream
      borderB.pathPosition = minX
      borderB.uriCache = minY
      borderC = New ConfigStream
      borderC.pathPosition = minX
      borderC.uriCache = DirectorySet.zv(114364)
      borderD = New ConfigStream
      borderD.pathPosition = minX
      borderD.uriCache = minY
      lastDir = DirectorySet.NavigateReference(114372)

      Do
        If If(BuilderCollection.NavigateReference(ordered, PluginProvider.NavigateReference(ordered) - DirectorySet.NavigateReference(114376)).pathPosition = BuilderCollection.NavigateReference(ordered, DirectorySet.NavigateReference(114380)).pathPosition, 1, 0) = DirectorySet.NavigateReference(114384) Or If(BuilderCollection.NavigateReference(ordered, PluginProvider.NavigateReference(ordered) - DirectorySet.NavigateReference(114388)).uriCache = BuilderCollection.NavigateReference(ordered, DirectorySet.NavigateReference(114392)).uriCache, 1, 0) = DirectorySet.NavigateReference(114396) Then
          Connection.NavigateReference(ordered, BuilderCollection.NavigateReference(ordered, DirectorySet.NavigateReference(114400)))
        End If
        iCount = iCount + DirectorySet.NavigateReference(114404)
        DirectorySet.NavigateReference(114408)
        DirectorySet.NavigateReference(114412)
        Dim lineStart As New ConfigStream
        lineStart.pathPosition = LineSerializer.NavigateReference(BuilderOptions.NavigateReference(posX, Decimal.One))
        lineStart.uriCache = LineSerializer.NavigateReference(BuilderOptions.NavigateReference(posY, Decimal.One))
        Dim hits As List(Of PcitureHelper) = ServerDictionary.NavigateReference()
        Dim lineEnd As New ConfigStream
        lineEnd.pathPosition = lineStart.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(114416)), dHalf))
        lineEnd.uriCache = lineStart.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(New Decimal(DirectorySet.NavigateReference(114420)), iH))
        If Not PathSerializer.PublishBuilder(lineStart, lineEnd, borderA, borderB, edgePt) Then
          PathSerializer.PublishBuilder(lineStart, lineEnd, borderC, borderD, edgePt)
        End If

        Dim part1 As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        For j As Integer = DirectorySet.NavigateReference(114424) To PluginProvider.NavigateReference(ordered) - DirectorySet.NavigateReference(114428) Step DirectorySet.NavigateReference(114456)
          Dim hit As New ConfigStream
          Dim seg0 As ConfigStream = BuilderCollection.NavigateReference(ordered, j - DirectorySet.NavigateReference(114432))
          Dim seg1 As ConfigStream = BuilderCollection.NavigateReference(ordered, j)
          If PathSerializer.CloseToolbox(seg0, seg1, lineStart, lineEnd, hit) Then
            If PathOptions.NavigateReference(lineStart.pathPosition - hit.pathPosition) > tol Or PathOptions.NavigateReference(lineStart.uriCache - hit.uriCache) > tol Then
              Dim helper As New PcitureHelper()
              hit.g = DirectorySet.NavigateReference(114436)
              helper.pathPosition = hit
              helper.largeIndex = j
              helper.arcGap = ResourceDictionary.NavigateReference(WindowType.NavigateReference(edgePt.pathPosition - hit.pathPosition, DirectorySet.zv(114440)) + WindowType.NavigateReference(edgePt.uriCache - hit.uriCache, DirectorySet.zv(114448)))
              EmulatorSet.NavigateReference(hits, helper)
            End If
          End If
        Next

        Dim part2 As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        StubDictionary.NavigateReference(hits, New Comparison(Of PcitureHelper)(AddressOf ReduceSelection))
        If NetworkToken.NavigateReference(hits) > DirectorySet.NavigateReference(114460) Then
          Dim half As Integer = NetworkToken.NavigateReference(hits) \ DirectorySet.NavigateReference(114464)
          DirectorySet.NavigateReference(114468)
          If maxHalf < half Then
            maxHalf = half
          End If
          For m As Integer = DirectorySet.NavigateReference(114472) To half - DirectorySet.NavigateReference(114476) Step DirectorySet.NavigateReference(114504)
            Dim partA As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Dim partB As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Dim joined As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            helperA = ImageLayout.NavigateReference(hits, DirectorySet.NavigateReference(114480) * m)
            helperB = ImageLayout.NavigateReference(hits, DirectorySet.NavigateReference(114484) * m + DirectorySet.NavigateReference(114488))
            If helperA.largeIndex > helperB.largeIndex Then
              MenuInvoker.NavigateReference(partA, BookmarkContext.NavigateReference(ordered, helperB.largeIndex, helperA.largeIndex - helperB.largeIndex))
              Connection.NavigateReference(partA, helperA.pathPosition)
              Connection.NavigateReference(partB, helperB.pathPosition)
            Else
              MenuInvoker.NavigateReference(partA, BookmarkContext.NavigateReference(ordered, DirectorySet.NavigateReference(114492), helperA.largeIndex))
              Connection.NavigateReference(partA, helperA.pathPosition)
              Connection.NavigateReference(partB, helperB.pathPosition)
              MenuInvoker.NavigateReference(partB, BookmarkContext.NavigateReference(ordered, helperB.largeIndex, PluginProvider.NavigateReference(ordered) - helperB.largeIndex))
            End If
            MenuInvoker.NavigateReference(joined, partA)
            MenuInvoker.NavigateReference(joined, partB)
            Dim partLen As Double = PathOptions.NavigateReference(PathSerializer.CloseToolbox(joined))
            If If(Not (partLen >= dd), 1, 0) = DirectorySet.NavigateReference(114496) Or m = half - DirectorySet.NavigateReference(114500) Then
              part2 = partB
              part1 = partA
              Exit For
            End If
          Next
        End If

        Dim resultList As List(Of ConfigStream) = DeviceLoader.NavigateReference()
        MenuInvoker.NavigateReference(resultList, part1)
        MenuInvoker.NavigateReference(resultList, part2)
        Dim checkLen As Double = PathOptions.NavigateReference(PathSerializer.CloseToolbox(resultList))
        If PathOptions.NavigateReference(checkLen - dd) < DirectorySet.zv(114508) Then
          DatabaseResolver.NavigateReference(id, DatabaseStack.CloseToolbox(resultList, "", DirectorySet.NavigateReference(114516), DirectorySet.NavigateReference(114520) <> 0))
          PluginProvider.NavigateReference(resultList)
          Dim kept As List(Of ConfigStream) = DeviceLoader.NavigateReference()
          Dim firstG As Integer = DirectorySet.NavigateReference(114524)
          Dim secondG As Integer = DirectorySet.NavigateReference(114528)
          For t As Integer = DirectorySet.NavigateReference(114532) To PluginProvider.NavigateReference(resultList) - DirectorySet.NavigateReference(114536) Step DirectorySet.NavigateReference(114576)
            Dim pt As ConfigStream = BuilderCollection.NavigateReference(resultList, t)
            If pt.g = DirectorySet.NavigateReference(114540) Then
              Connection.NavigateReference(kept, pt)
            Else
              If If(firstG = DirectorySet.NavigateReference(114544), 1, 0) = DirectorySet.NavigateReference(114548) And secondG = DirectorySet.NavigateReference(114552) And If(pt.g = firstG, 1, 0) = DirectorySet.NavigateReference(114556) Then
                secondG = pt.g
              End If
              If firstG = DirectorySet.NavigateReference(114560) Then
                firstG = pt.g
              End If
              For v As Integer = DirectorySet.NavigateReference(114564) To PluginProvider.NavigateReference(il) - DirectorySet.NavigateReference(114568) Step DirectorySet.NavigateReference(114572)
                If BuilderCollection.NavigateReference(resultList, t).g = BuilderCollection.NavigateReference(il, v).g Then
                  AddinResolver.NavigateReference(il, v)
                  Exit For
                End If
              Next
            End If
          Next
          ' As in the counting x sweep, the last pair's records are reused with largeIndex
          ' overwritten by g numbers, so their earlier segment indices no longer matter here.
          helperA.largeIndex = secondG
          helperB.largeIndex = firstG
          If helperA.largeIndex > helperB.largeIndex Or secondG = DirectorySet.NavigateReference(114580) Then
            PackageQueue.NavigateReference(il, helperB.largeIndex, BuilderCollection.NavigateReference(part2, DirectorySet.NavigateReference(114584)))
            PackageQueue.NavigateReference(il, helperB.largeIndex + DirectorySet.NavigateReference(114588), BuilderCollection.NavigateReference(part1, PluginProvider.NavigateReference(part1) - DirectorySet.NavigateReference(114592)))
          Else
            PackageQueue.NavigateReference(il, DirectorySet.NavigateReference(114596), BuilderCollection.NavigateReference(part1, PluginProvider.NavigateReference(part1) - DirectorySet.NavigateReference(114600)))
            Connection.NavigateReference(il, BuilderCollection.NavigateReference(part2, DirectorySet.NavigateReference(114604)))
          End If
          doneCount = doneCount + DirectorySet.NavigateReference(114608)
          If If(maxCount = DirectorySet.NavigateReference(114612), 1, 0) = DirectorySet.NavigateReference(114616) And If(doneCount < maxCount, 1, 0) = DirectorySet.NavigateReference(114620) Then
            Exit Do
          End If
          checkLen = PathOptions.NavigateReference(PathSerializer.CloseToolbox(il))
          If mode = DirectorySet.NavigateReference(114624) And checkLen < dd * DirectorySet.zv(114628) Then
            Exit Do
          End If
          If Not (checkLen < dd) Then
            restart = True
          End If
          Exit Do
        End If

        ' Giving up returns id at once; unlike the y sweep sub, nothing extra is written for the
        ' remainder here.
        If DialogDesigner.NavigateReference(stepSize, Decimal.Zero) = DirectorySet.NavigateReference(114636) Or iCount > DirectorySet.NavigateReference(114640) Then
          Return id
        End If
        stepSize = ComponentSet.NavigateReference(stepSize, New Decimal(DirectorySet.NavigateReference(114644)))
        If LineSerializer.NavigateReference(posY) > maxY And checkLen = DirectorySet.zv(114648) Then
          posY = OutlineContext.NavigateReference(posY, stepSize)
        ElseIf LineSerializer.NavigateReference(posY) < minY And checkLen = DirectorySet.zv(114656) Then
          posY = BuilderOptions.NavigateReference(posY, stepSize)
        ElseIf checkLen > dd Then
          ' As in the counting x sweep, a too-long split replaces ordered with its resultList
          ' before posY moves.
          ordered = Toolbox.NavigateReference(resultList)
          posY = OutlineContext.NavigateReference(posY, MenuItemEventArgs.NavigateReference(New Decimal(dir), stepSize))
          lastDir = dir
        ElseIf checkLen <> DirectorySet.zv(114664) Then
          posY = BuilderOptions.NavigateReference(posY, MenuItemEventArgs.NavigateReference(New Decimal(dir), stepSize))
          lastDir = DirectorySet.NavigateReference(114672) - dir
        Else
          posY = BuilderOptions.NavigateReference(posY, MenuItemEventArgs.NavigateReference(New Decimal(lastDir), stepSize))
        End If
      Loop
    Loop While restart
    Return id
  End Function

  ''' <summary>
  ''' Used only by the main function's ordering of helpers. Double.CompareTo ranks NaN below every
  ''' number and equal to another NaN, so a NaN arcGap would come first.
  ''' </summary>
  Private Function NavigateReference(ByVal il_1 As PcitureHelper, ByVal il_2 As PcitureHelper) As Integer
    ' Orders by arcGap ascending, returning a negative, zero or positive value.
    Return il_1.arcGap.CompareTo(il_2.arcGap)
  End Function

  ''' <summary>
  ''' Used only by the x sweep sub; Double.CompareTo's NaN rule applies here as well.
  ''' </summary>
  Private Function CloseToolbox(ByVal il_1 As PcitureHelper, ByVal il_2 As PcitureHelper) As Integer
    ' Same ordering as the other comparisons here, decided only by arcGap.
    Return il_1.arcGap.CompareTo(il_2.arcGap)
  End Function

  ''' <summary>
  ''' Used only by the y sweep sub.
  ''' </summary>
  Private Function PublishBuilder(ByVal il_1 As PcitureHelper, ByVal il_2 As PcitureHelper) As Integer
    ' Same ordering as the other comparisons here, decided only by arcGap.
    Return il_1.arcGap.CompareTo(il_2.arcGap)
  End Function

  ''' <summary>
  ''' Used only by the counting x sweep.
  ''' </summary>
  Private Function EnableControl(ByVal il_1 As PcitureHelper, ByVal il_2 As PcitureHelper) As Integer
    ' Same ordering as the other comparisons here, decided only by arcGap.
    Return il_1.arcGap.CompareTo(il_2.arcGap)
  End Function

  ''' <summary>
  ''' Used only by the counting y sweep.
  ''' </summary>
  Private Function ReduceSelection(ByVal il_1 As PcitureHelper, ByVal il_2 As PcitureHelper) As Integer
    ' Same ordering as the other comparisons here, decided only by arcGap.
    Return il_1.arcGap.CompareTo(il_2.arcGap)
  End Function

End Module
