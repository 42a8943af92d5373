' Converts and searches numeric data for the rest of the program: it finds the index whose value
' lies nearest a target, rotates a slice of a `List(Of ConfigStream)` in place, formats an angle
' as a degree/minute/second string, and combines two coordinate pairs into one Decimal or Double
' result. Every public member starts with the same gate on the shared flag `AddinManager.eo`. If
' the flag is off, `Directory.NavigateReference` is called first. The flag is then read again to
' choose the real computation or a fallback. The fallback stores the `DialogResult` from
' `ProjectLayout.NavigateReference` and returns a fixed value or, for the list methods, a
' replacement list. Each numeric bound, index and step comes from `DirectorySet.NavigateReference`
' or `DirectorySet.zv` lookups rather than literals.
Imports System.Windows.Forms

''' <summary>
''' The module holds no fields, so each call depends only on its arguments, the shared
''' `AddinManager.eo` flag and the values the lookup helpers return.
''' </summary>
Friend Module StubSerializer

    ''' <summary>
    ''' Linear nearest-value search over a Double array; `o` is the last index the loop reaches
    ''' (after its lookup offset), so an `o` past the array's end throws `IndexOutOfRangeException`.
    ''' </summary>
    Public Function NavigateReference(ByRef a As Double(), ByVal o As Integer, ByVal s As Double) As Integer
        ' `eo` is read again after this call, so any change the call makes to the flag decides
        ' which branch below runs.
        If Not AddinManager.eo Then
            Dim checkResult As Boolean = Directory.NavigateReference()
        End If
        Dim result, index, bestIndex As Integer
        Dim distance, bestDistance As Double
        Dim answer As DialogResult
        If AddinManager.eo Then
            ' The search is seeded with the element at a fixed start index before the loop, so
            ' `bestIndex` always holds a valid candidate even when the loop body never runs.
            bestDistance = PathOptions.NavigateReference(a(DirectorySet.NavigateReference(44856)) - s)
            bestIndex = DirectorySet.NavigateReference(44860)
            ' Loop bounds and step are looked up, so the scanned range is set by `DirectorySet`
            ' and by the caller's `o`, not by the array length.
            For index = DirectorySet.NavigateReference(44864) To o - DirectorySet.NavigateReference(44868) Step DirectorySet.NavigateReference(44872)
                distance = PathOptions.NavigateReference(a(index) - s)
                ' The strict less-than keeps the earliest index on ties: if two elements are
                ' equally distant from `s`, the one reached first stays the answer.
                If distance < bestDistance Then
                    bestDistance = distance
                    bestIndex = index
                End If
            Next
            result = bestIndex
        Else
            ' Fallback path: the lookup value is returned instead of an index, so callers cannot
            ' tell it apart from a real search result by type alone.
            answer = ProjectLayout.NavigateReference(New PartitionAttribute())
            result = DirectorySet.NavigateReference(44876)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Rotates the list slice up to index `o` by one slot per turn, repeated for each `turn` up to
    ''' `s`. Each turn saves one item, shifts the others toward lower positions and writes the saved
    ''' item back at `o`.
    ''' </summary>
    Public Sub NavigateReference(ByRef a As List(Of ConfigStream), ByVal o As Integer, ByVal s As Integer)
        If Not AddinManager.eo Then
            Dim checkResult As Boolean = Directory.NavigateReference()
        End If
        Dim position, turn As Integer
        Dim firstItem As ConfigStream
        Dim answer As DialogResult
        If AddinManager.eo Then
            ' The outer loop only repeats the single-step rotation, so `s` controls how many slots
            ' the slice moves in total.
            For turn = DirectorySet.NavigateReference(44880) To s Step DirectorySet.NavigateReference(44900)
                ' The item at the fixed start index is read before the shifts because the first
                ' shift writes over that slot.
                firstItem = BuilderCollection.NavigateReference(a, DirectorySet.NavigateReference(44884))
                For position = DirectorySet.NavigateReference(44888) To o Step DirectorySet.NavigateReference(44896)
                    ' Each item at `position` is written to `position` minus the looked-up offset,
                    ' so the slice moves one way per pass while the saved item waits in
                    ' `firstItem`.
                    QueueManager.NavigateReference(a, position - DirectorySet.NavigateReference(44892), BuilderCollection.NavigateReference(a, position))
                Next
                ' Placing the saved item at `o` closes the rotation: after one turn, what was
                ' first in the slice is now last.
                QueueManager.NavigateReference(a, o, firstItem)
            Next
        Else
            answer = ProjectLayout.NavigateReference(New PartitionAttribute())
            ' Because `a` is `ByRef`, the fallback replaces the caller's list variable itself with
            ' the list `DeviceLoader.NavigateReference` returns, instead of leaving it rotated or
            ' unchanged.
            a = DeviceLoader.NavigateReference()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the list rotation above: each turn saves the item at `o`, shifts items by a
    ''' positive offset starting near `o` and moving toward a fixed index, then puts the saved item
    ''' at that fixed index.
    ''' </summary>
    Public Sub CloseToolbox(ByRef a As List(Of ConfigStream), ByVal o As Integer, ByVal s As Integer)
        If Not AddinManager.eo Then
            Dim checkResult As Boolean = Directory.NavigateReference()
        End If
        Dim position, turn As Integer
        Dim lastItem As ConfigStream
        Dim answer As DialogResult
        If AddinManager.eo Then
            For turn = DirectorySet.NavigateReference(44904) To s Step DirectorySet.NavigateReference(44928)
                ' The item at `o` is captured first because the shifted writes that follow land on
                ' slots near `o`.
                lastItem = BuilderCollection.NavigateReference(a, o)
                ' The loop starts just below `o` and runs to a fixed index, so its looked-up step
                ' sets the walk direction. Walking from the `o` end means each slot is read before
                ' an earlier write could reach it.
                For position = o - DirectorySet.NavigateReference(44908) To DirectorySet.NavigateReference(44920) Step DirectorySet.NavigateReference(44916)
                    QueueManager.NavigateReference(a, position + DirectorySet.NavigateReference(44912), BuilderCollection.NavigateReference(a, position))
                Next
                ' Writing the saved item at the fixed index completes one turn, so after one turn
                ' the former last item of the slice is first.
                QueueManager.NavigateReference(a, DirectorySet.NavigateReference(44924), lastItem)
            Next
        Else
            answer = ProjectLayout.NavigateReference(New PartitionAttribute())
            ' As in the other rotation, the `ByRef` list is replaced outright on the fallback
            ' path.
            a = DeviceLoader.NavigateReference()
        End If
    End Sub

    ''' <summary>
    ''' Formats angle `a` as text in the style picked by `o`. The magnitude is split into degrees,
    ''' minutes and seconds, carries are applied, and then one of five layouts is chosen. If `o`
    ''' falls outside the five handled cases, `s` stays the initial empty string.
    ''' </summary>
    Public Function NavigateReference(ByVal a As Double, ByVal o As Integer) As String
        ' `s` is set before the gate, so an unmatched `Select Case` value returns this initial
        ' string unchanged.
        Dim s As String = ""
        If Not AddinManager.eo Then
            Dim checkResult As Boolean = Directory.NavigateReference()
        End If
        Dim fraction As Double
        Dim degrees As Long
        Dim minutes, seconds, sign As Integer
        Dim absValue As Double
        Dim answer As DialogResult
        If AddinManager.eo Then
            ' The sign is kept apart from the magnitude so the degree, minute and second
            ' arithmetic below works only on a non-negative value.
            If a < DirectorySet.zv(44932) Then
                sign = DirectorySet.NavigateReference(44940)
            Else
                sign = DirectorySet.NavigateReference(44944)
            End If
            ' Everything after this line works on `absValue`. The sign comes back only through
            ' `sign * degrees` and the explicit prefix at the end.
            absValue = PathOptions.NavigateReference(a)
            ' `degrees` is a `Long`, so whatever `NodeEventArgs.NavigateReference` returns is held
            ' as a whole number. `fraction` is then the part of `absValue` it leaves over.
            degrees = NodeEventArgs.NavigateReference(absValue)
            fraction = absValue - degrees
            ' Minutes come from scaling the fractional part. `CInt` throws `OverflowException` if
            ' the helper result is outside the `Int32` range.
            minutes = CInt(ActionInfo.NavigateReference(DomainHelper.NavigateReference(fraction * DirectorySet.zv(44948))))
            ' Seconds are taken from what remains of the scaled fraction once the whole minutes
            ' are removed. The added constant shifts the value before the two helpers reduce it to
            ' a whole number.
            seconds = CInt(ActionInfo.NavigateReference(DomainHelper.NavigateReference((fraction * DirectorySet.zv(44956) - minutes) * DirectorySet.zv(44964) + DirectorySet.zv(44972))))
            ' When seconds reach the tested value they are carried into minutes. This test must
            ' come before the minutes test so that a carry which in turn fills the minutes also
            ' cascades into degrees.
            If seconds = DirectorySet.NavigateReference(44980) Then
                minutes += DirectorySet.NavigateReference(44984)
                seconds = DirectorySet.NavigateReference(44988)
            End If
            ' The second carry moves a full count of minutes into degrees. Together with the
            ' first, one rounding step can carry seconds all the way up to degrees.
            If minutes = DirectorySet.NavigateReference(44992) Then
                degrees += DirectorySet.NavigateReference(44996)
                minutes = DirectorySet.NavigateReference(45000)
            End If
            Dim parts As String()
            ' Format codes are relative to a looked-up base, so `o` minus that base picks one of
            ' cases 0 to 4. Cases 0 to 2 include degrees and cases 3 and 4 do not.
            Select Case o - DirectorySet.NavigateReference(45004)
                Case 0
                    ' Each multi-part case picks one of four layouts by whether minutes and
                    ' seconds hit their tested values, so a part can be left out of the text.
                    ' `And` here does not short-circuit, so every lookup in the test runs.
                    If minutes = DirectorySet.NavigateReference(45008) And seconds = DirectorySet.NavigateReference(45012) Then
                        s = StoreSet.NavigateReference(DirectoryService.NavigateReference(sign * degrees), EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(45016))), DeviceSite.NavigateReference(8115))
                    ElseIf minutes = DirectorySet.NavigateReference(45020) And If(seconds = DirectorySet.NavigateReference(45024), 1, 0) = DirectorySet.NavigateReference(45028) Then
                        ' `New String(n - 1) {}` gives an array of `n` elements. The degree text,
                        ' separator pieces, seconds and their `DeviceSite` suffix are placed at
                        ' looked-up slots and passed together to `DeviceTable.NavigateReference`.
                        parts = New String(DirectorySet.NavigateReference(45032) - 1) {}
                        parts(DirectorySet.NavigateReference(45036)) = DirectoryService.NavigateReference(sign * degrees)
                        parts(DirectorySet.NavigateReference(45040)) = EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(45044)))
                        parts(DirectorySet.NavigateReference(45048)) = DeviceSite.NavigateReference(8115)
                        parts(DirectorySet.NavigateReference(45052)) = QueueOptions.NavigateReference(seconds)
                        parts(DirectorySet.NavigateReference(45056)) = DeviceSite.NavigateReference(2612)
                        s = DeviceTable.NavigateReference(parts)
                    ElseIf If(minutes = DirectorySet.NavigateReference(45060), 1, 0) = DirectorySet.NavigateReference(45064) And seconds = DirectorySet.NavigateReference(45068) Then
                        s = CommandEditor.NavigateReference(DirectoryService.NavigateReference(sign * degrees), EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(45072))), QueueOptions.NavigateReference(minutes), DeviceSite.NavigateReference(3555))
                    Else
                        parts = New String(DirectorySet.NavigateReference(45076) - 1) {}
                        parts(DirectorySet.NavigateReference(45080)) = DirectoryService.NavigateReference(sign * degrees)
                        parts(DirectorySet.NavigateReference(45084)) = EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(45088)))
                        parts(DirectorySet.NavigateReference(45092)) = QueueOptions.NavigateReference(minutes)
                        parts(DirectorySet.NavigateReference(45096)) = DeviceSite.NavigateReference(3555)
                        parts(DirectorySet.NavigateReference(45100)) = QueueOptions.NavigateReference(seconds)
                        parts(DirectorySet.NavigateReference(45104)) = DeviceSite.NavigateReference(2612)
                        s = DeviceTable.NavigateReference(parts)
                    End If
                ' Case 1 repeats case 0's structure. It differs only in the `DeviceSite` keys
                ' passed for the degrees-only form and for the minutes suffix in the minutes-only
                ' form.
                Case 1
                    If minutes = DirectorySet.NavigateReference(45108) And seconds = DirectorySet.NavigateReference(45112) Then
                        s = StoreSet.NavigateReference(DirectoryService.NavigateReference(sign * degrees), EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(45116))), DeviceSite.NavigateReference(8122))
                    ElseIf minutes = DirectorySet.NavigateReference(45120) And If(seconds = DirectorySet.NavigateReference(45124), 1, 0) = DirectorySet.NavigateReference(45128) Then
                        parts = New String(DirectorySet.NavigateReference(45132) - 1) {}
                        parts(DirectorySet.NavigateReference(45136)) = DirectoryService.NavigateReference(sign * degrees)
                        parts(DirectorySet.NavigateReference(45140)) = EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(45144)))
                        parts(DirectorySet.NavigateReference(45148)) = DeviceSite.NavigateReference(8115)
                        parts(DirectorySet.NavigateReference(45152)) = QueueOptions.NavigateReference(seconds)
                        parts(DirectorySet.NavigateReference(45156)) = DeviceSite.NavigateReference(2612)
                        s = DeviceTable.NavigateReference(parts)
                    ElseIf If(minutes = DirectorySet.NavigateReference(45160), 1, 0) = DirectorySet.NavigateReference(45164) And seconds = DirectorySet.NavigateReference(45168) Then
                        s = CommandEditor.NavigateReference(DirectoryService.NavigateReference(sign * degrees), EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(45172))), QueueOptions.NavigateReference(minutes), DeviceSite.NavigateReference(8135))
                    Else
                        parts = New String(DirectorySet.NavigateReference(45176) - 1) {}
                        parts(DirectorySet.NavigateReference(45180)) = DirectoryService.NavigateReference(sign * degrees)
                        parts(DirectorySet.NavigateReference(45184)) = EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(45188)))
                        parts(DirectorySet.NavigateReference(45192)) = QueueOptions.NavigateReference(minutes)
                        parts(DirectorySet.NavigateReference(45196)) = DeviceSite.NavigateReference(3555)
                        parts(DirectorySet.NavigateReference(45200)) = QueueOptions.NavigateReference(seconds)
                        parts(DirectorySet.NavigateReference(45204)) = DeviceSite.NavigateReference(2612)
                        s = DeviceTable.NavigateReference(parts)
                    End If
                ' Case 2 outputs degrees with their suffix only. Minutes and seconds are still
                ' computed and carried, so a carry can still raise the degree shown here.
                Case 2
                    s = MenuType.NavigateReference(DirectoryService.NavigateReference(sign * degrees), EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(45208))))
                ' Cases 3 and 4 leave degrees out of the text entirely, so the sign is lost there.
                ' The minus-prefix rule below therefore excludes these codes.
                Case 3
                    If minutes = DirectorySet.NavigateReference(45212) And seconds = DirectorySet.NavigateReference(45216) Then
                        s = DeviceSite.NavigateReference(8115)
                    ElseIf minutes = DirectorySet.NavigateReference(45220) And If(seconds = DirectorySet.NavigateReference(45224), 1, 0) = DirectorySet.NavigateReference(45228) Then
                        s = StoreSet.NavigateReference(DeviceSite.NavigateReference(8115), QueueOptions.NavigateReference(seconds), DeviceSite.NavigateReference(2612))
                    ElseIf If(minutes = DirectorySet.NavigateReference(45232), 1, 0) = DirectorySet.NavigateReference(45236) And seconds = DirectorySet.NavigateReference(45240) Then
                        s = MenuType.NavigateReference(QueueOptions.NavigateReference(minutes), DeviceSite.NavigateReference(3555))
                    Else
                        s = CommandEditor.NavigateReference(QueueOptions.NavigateReference(minutes), DeviceSite.NavigateReference(3555), QueueOptions.NavigateReference(seconds), DeviceSite.NavigateReference(2612))
                    End If
                ' Case 4 matches case 3 except for the `DeviceSite` keys used for the bare form
                ' and the minutes-only form, the same pairing by which case 1 differs from case 0.
                Case 4
                    If minutes = DirectorySet.NavigateReference(45244) And seconds = DirectorySet.NavigateReference(45248) Then
                        s = DeviceSite.NavigateReference(8122)
                    ElseIf minutes = DirectorySet.NavigateReference(45252) And If(seconds = DirectorySet.NavigateReference(45256), 1, 0) = DirectorySet.NavigateReference(45260) Then
                        s = StoreSet.NavigateReference(DeviceSite.NavigateReference(8115), QueueOptions.NavigateReference(seconds), DeviceSite.NavigateReference(2612))
                    ElseIf If(minutes = DirectorySet.NavigateReference(45264), 1, 0) = DirectorySet.NavigateReference(45268) And seconds = DirectorySet.NavigateReference(45272) Then
                        s = MenuType.NavigateReference(QueueOptions.NavigateReference(minutes), DeviceSite.NavigateReference(8135))
                    Else
                        s = CommandEditor.NavigateReference(QueueOptions.NavigateReference(minutes), DeviceSite.NavigateReference(3555), QueueOptions.NavigateReference(seconds), DeviceSite.NavigateReference(2612))
                    End If
            End Select
            ' `sign * degrees` cannot show a sign when degrees is zero, so a negative input whose
            ' degrees round to zero would otherwise print as positive. The prefix is added only
            ' for the codes that show degrees. Example: with `degrees` = 0 and the format code
            ' minus its base equal to 1, the text gains a leading "-".
            If degrees = 0 And a < DirectorySet.zv(44932) And o - DirectorySet.NavigateReference(45004) >= 0 And o - DirectorySet.NavigateReference(45004) <= 2 Then
                s = "-" & s
            End If
        Else
            answer = ProjectLayout.NavigateReference(New PartitionAttribute())
            ' Fallback text: the looked-up number is formatted with
            ' `QueueOptions.NavigateReference` rather than produced from `a`.
            s = QueueOptions.NavigateReference(DirectorySet.NavigateReference(45276))
        End If
        Return s
    End Function

    ''' <summary>
    ''' Combines the pairs (`a`, `o`) and (`s`, `x`) into one Decimal. Each pair becomes a ratio
    ''' value, with set values for the tested edge cases and `OutlineHelper.NavigateReference` of
    ''' the quotient otherwise. The two are then merged by `BuilderOptions.NavigateReference` unless
    ''' both validity flags are set.
    ''' </summary>
    Public Function NavigateReference(ByVal a As Double, ByVal o As Double, ByVal s As Double, ByVal x As Double) As Decimal
        ' The function starts at 0 so that the fallback branch and any unassigned path return
        ' zero.
        NavigateReference = 0
        If Not AddinManager.eo Then
            Dim checkResult As Boolean = Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            Dim firstRatio, secondRatio As Decimal
            Dim firstValid, secondValid As Boolean
            ' Five-argument `Decimal` constructor: low, middle and high 32-bit words, a sign flag
            ' and a scale. A scale outside 0 to 28 throws `ArgumentOutOfRangeException`.
            Dim baseAngle As New Decimal(DirectorySet.NavigateReference(45280), DirectorySet.NavigateReference(45284), DirectorySet.NavigateReference(45288), CBool(DirectorySet.NavigateReference(45292)), CByte(DirectorySet.NavigateReference(45296)))
            ' These edge cases are tested before the general branch, so for the tested values of
            ' `a` the quotient `o / a` is never formed. Which fixed ratio and validity flag apply
            ' depends on the sign of `o` or `a`.
            If a = DirectorySet.zv(45300) And o > DirectorySet.zv(45308) Then
                firstRatio = 0
                firstValid = CBool(DirectorySet.NavigateReference(45316))
            ElseIf a = DirectorySet.zv(45320) And o < DirectorySet.zv(45328) Then
                firstRatio = baseAngle
                firstValid = CBool(DirectorySet.NavigateReference(45336))
            ElseIf If(Not (a >= DirectorySet.zv(45340)), 1, 0) = DirectorySet.NavigateReference(45348) And o = DirectorySet.zv(45352) Then
                firstRatio = 0
                firstValid = CBool(DirectorySet.NavigateReference(45360))
            ElseIf a < DirectorySet.zv(45364) And o = DirectorySet.zv(45372) Then
                firstRatio = baseAngle
                firstValid = CBool(DirectorySet.NavigateReference(45380))
            Else
                ' `New Decimal(Double)` throws `OverflowException` for NaN, infinity or a
                ' magnitude beyond Decimal's range, so the helper's result must stay within that
                ' range.
                firstRatio = New Decimal(OutlineHelper.NavigateReference(o / a))
                firstValid = CBool(DirectorySet.NavigateReference(45384))
            End If
            ' Second pair, built like the first but from `x / s`. Its first two edge cases scale
            ' `baseAngle` or its `ActivatorList.NavigateReference` value through
            ' `ComponentSet.NavigateReference` instead of using the plain values.
            If s = DirectorySet.zv(45388) And x > DirectorySet.zv(45396) Then
                secondRatio = ComponentSet.NavigateReference(ActivatorList.NavigateReference(baseAngle), New Decimal(CLng(DirectorySet.NavigateReference(45404))))
                secondValid = CBool(DirectorySet.NavigateReference(45408))
            ElseIf s = DirectorySet.zv(45412) And x < DirectorySet.zv(45420) Then
                secondRatio = ComponentSet.NavigateReference(baseAngle, New Decimal(CLng(DirectorySet.NavigateReference(45428))))
                secondValid = CBool(DirectorySet.NavigateReference(45432))
            ElseIf If(Not (s >= DirectorySet.zv(45436)), 1, 0) = DirectorySet.NavigateReference(45444) And x = DirectorySet.zv(45448) Then
                secondRatio = baseAngle
                secondValid = CBool(DirectorySet.NavigateReference(45456))
            ElseIf s < DirectorySet.zv(45460) And x = DirectorySet.zv(45468) Then
                secondRatio = 0
                secondValid = CBool(DirectorySet.NavigateReference(45476))
            Else
                secondRatio = New Decimal(OutlineHelper.NavigateReference(x / s))
                secondValid = CBool(DirectorySet.NavigateReference(45480))
            End If
            ' When both flags are set, the second ratio is returned on its own and the first ratio
            ' does not affect the result.
            If firstValid And secondValid Then
                Return secondRatio
            ElseIf o < DirectorySet.zv(45484) And If(Not (x >= DirectorySet.zv(45492)), 1, 0) = DirectorySet.NavigateReference(45500) And a < DirectorySet.zv(45504) And s < DirectorySet.zv(45512) Or o < DirectorySet.zv(45520) And x < DirectorySet.zv(45528) And a < DirectorySet.zv(45536) And s < DirectorySet.zv(45544) Or If(Not (o >= DirectorySet.zv(45552)), 1, 0) = DirectorySet.NavigateReference(45560) And If(Not (x >= DirectorySet.zv(45564)), 1, 0) = DirectorySet.NavigateReference(45572) And a < DirectorySet.zv(45576) And s < DirectorySet.zv(45584) Or If(Not (o >= DirectorySet.zv(45592)), 1, 0) = DirectorySet.NavigateReference(45600) And x < DirectorySet.zv(45604) And a < DirectorySet.zv(45612) And s < DirectorySet.zv(45620) Then
                NavigateReference = BuilderOptions.NavigateReference(firstRatio, secondRatio)
            ElseIf If(Not (o >= DirectorySet.zv(45628)), 1, 0) = DirectorySet.NavigateReference(45636) And x < DirectorySet.zv(45640) And a < DirectorySet.zv(45648) And If(Not (s >= DirectorySet.zv(45656)), 1, 0) = DirectorySet.NavigateReference(45664) Or If(Not (o >= DirectorySet.zv(45668)), 1, 0) = DirectorySet.NavigateReference(45676) And x < DirectorySet.zv(45680) And If(Not (a >= DirectorySet.zv(45688)), 1, 0) = DirectorySet.NavigateReference(45696) And s < DirectorySet.zv(45700) And DialogDesigner.NavigateReference(firstRatio, secondRatio) > DirectorySet.NavigateReference(45708) Or o < DirectorySet.zv(45712) And If(Not (x >= DirectorySet.zv(45720)), 1, 0) = DirectorySet.NavigateReference(45728) And If(Not (a >= DirectorySet.zv(45732)), 1, 0) = DirectorySet.NavigateReference(45740) And s < DirectorySet.zv(45744) And DialogDesigner.NavigateReference(firstRatio, secondRatio) > DirectorySet.NavigateReference(45752) Or o < DirectorySet.zv(45756) And If(Not (x >= DirectorySet.zv(45764)), 1, 0) = DirectorySet.NavigateReference(45772) And a < DirectorySet.zv(45776) And If(Not (s >= DirectorySet.zv(45784)), 1, 0) = DirectorySet.NavigateReference(45792) And DialogDesigner.NavigateReference(firstRatio, secondRatio) < DirectorySet.NavigateReference(45796) Or If(Not (o >= DirectorySet.zv(45800)), 1, 0) = DirectorySet.NavigateReference(45808) And If(Not (x >= DirectorySet.zv(45812)), 1, 0) = DirectorySet.NavigateReference(45820) And a < DirectorySet.zv(45824) And If(Not (s >= DirectorySet.zv(45832)), 1, 0) = DirectorySet.NavigateReference(45840) Or If(Not (o >= DirectorySet.zv(45844)), 1, 0) = DirectorySet.NavigateReference(45852) And If(Not (x >= DirectorySet.zv(45856)), 1, 0) = DirectorySet.NavigateReference(45864) And If(Not (a >= DirectorySet.zv(45868)), 1, 0) = DirectorySet.NavigateReference(45876) And s < DirectorySet.zv(45880) Then
                NavigateReference = BuilderOptions.NavigateReference(firstRatio, secondRatio)
            ElseIf If(Not (o >= DirectorySet.zv(45888)), 1, 0) = DirectorySet.NavigateReference(45896) And x < DirectorySet.zv(45900) And If(Not (a >= DirectorySet.zv(45908)), 1, 0) = DirectorySet.NavigateReference(45916) And If(Not (s >= DirectorySet.zv(45920)), 1, 0) = DirectorySet.NavigateReference(45928) Or o < DirectorySet.zv(45932) And x < DirectorySet.zv(45940) And If(Not (a >= DirectorySet.zv(45948)), 1, 0) = DirectorySet.NavigateReference(45956) And If(Not (s >= DirectorySet.zv(45960)), 1, 0) = DirectorySet.NavigateReference(45968) Or o < DirectorySet.zv(45972) And If(Not (x >= DirectorySet.zv(45980)), 1, 0) = DirectorySet.NavigateReference(45988) And If(Not (a >= DirectorySet.zv(45992)), 1, 0) = DirectorySet.NavigateReference(46000) And If(Not (s >= DirectorySet.zv(46004)), 1, 0) = DirectorySet.NavigateReference(46012) Or If(Not (o >= DirectorySet.zv(46016)), 1, 0) = DirectorySet.NavigateReference(46024) And If(Not (x >= DirectorySet.zv(46028)), 1, 0) = DirectorySet.NavigateReference(46036) And If(Not (a >= DirectorySet.zv(46040)), 1, 0) = DirectorySet.NavigateReference(46048) And If(Not (s >= DirectorySet.zv(46052)), 1, 0) = DirectorySet.NavigateReference(46060) Then
                NavigateReference = BuilderOptions.NavigateReference(firstRatio, secondRatio)
            Else
                ' All four remaining branches assign the same
                ' `BuilderOptions.NavigateReference(firstRatio, secondRatio)`, so the sign
                ' patterns tested above do not change the returned value.
                NavigateReference = BuilderOptions.NavigateReference(firstRatio, secondRatio)
            End If
        Else
            Dim answer As DialogResult = ProjectLayout.NavigateReference(New PartitionAttribute())
            ' Fallback result is zero, the same as the initial value.
            NavigateReference = 0
        End If
    End Function

    ''' <summary>
    ''' Double counterpart of the Decimal combiner. Each pair becomes an angle from special values
    ''' built from `baseAngle`, or from `OutlineHelper.NavigateReference` of the quotient. The two
    ''' angles are then matched against a table of special pairs, or averaged with a sign-pattern
    ''' offset.
    ''' </summary>
    Public Function aap(ByVal a As Double, ByVal o As Double, ByVal s As Double, ByVal x As Double) As Double
        ' This initial value is what the function returns when both flags are set but no row of
        ' the special-pair table matches.
        aap = DirectorySet.zv(46064)
        If Not AddinManager.eo Then
            Dim checkResult As Boolean = Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            Dim firstAngle, secondAngle As Double
            Dim firstValid, secondValid As Boolean
            ' `baseAngle` is the unit that every special value and offset below is scaled from, so
            ' the edge cases and the table entries share one source.
            Dim baseAngle As Double = DirectorySet.zv(46072)
            ' Edge cases for the first pair are tested before `o / a` is formed. Each one yields a
            ' fixed multiple or fraction of `baseAngle` and its own validity flag.
            If a = DirectorySet.zv(46080) And o > DirectorySet.zv(46088) Then
                firstAngle = baseAngle / DirectorySet.zv(46096)
                firstValid = CBool(DirectorySet.NavigateReference(46104))
            ElseIf a = DirectorySet.zv(46108) And o < DirectorySet.zv(46116) Then
                firstAngle = DirectorySet.zv(46124) * baseAngle / DirectorySet.zv(46132)
                firstValid = CBool(DirectorySet.NavigateReference(46140))
            ElseIf If(Not (a >= DirectorySet.zv(46144)), 1, 0) = DirectorySet.NavigateReference(46152) And o = DirectorySet.zv(46156) Then
                firstAngle = DirectorySet.zv(46164)
                firstValid = CBool(DirectorySet.NavigateReference(46172))
            ElseIf a < DirectorySet.zv(46176) And o = DirectorySet.zv(46184) Then
                firstAngle = baseAngle
                firstValid = CBool(DirectorySet.NavigateReference(46192))
            Else
                ' General case: the helper's result for the quotient is taken as the angle. A zero
                ' divisor reaching this line gives an infinity or NaN quotient in Double
                ' arithmetic rather than an exception.
                firstAngle = OutlineHelper.NavigateReference(o / a)
                firstValid = CBool(DirectorySet.NavigateReference(46196))
            End If
            If s = DirectorySet.zv(46200) And x > DirectorySet.zv(46208) Then
                secondAngle = baseAngle / DirectorySet.zv(46216)
                secondValid = CBool(DirectorySet.NavigateReference(46224))
            ElseIf s = DirectorySet.zv(46228) And x < DirectorySet.zv(46236) Then
                secondAngle = DirectorySet.zv(46244) * baseAngle / DirectorySet.zv(46252)
                secondValid = CBool(DirectorySet.NavigateReference(46260))
            ElseIf If(Not (s >= DirectorySet.zv(46264)), 1, 0) = DirectorySet.NavigateReference(46272) And x = DirectorySet.zv(46276) Then
                secondAngle = DirectorySet.zv(46284)
                secondValid = CBool(DirectorySet.NavigateReference(46292))
            ElseIf s < DirectorySet.zv(46296) And x = DirectorySet.zv(46304) Then
                secondAngle = baseAngle
                secondValid = CBool(DirectorySet.NavigateReference(46312))
            Else
                secondAngle = OutlineHelper.NavigateReference(x / s)
                secondValid = CBool(DirectorySet.NavigateReference(46316))
            End If
            ' The table below uses exact Double equality. It matches angles built by the edge-case
            ' branches because those build them with the same expressions, evaluated left to
            ' right; a helper result matches only if it is bit-for-bit equal.
            If firstValid And secondValid Then
                ' Each row maps one pair of special angles to a fixed result, so adding or
                ' changing an edge-case value above also needs a matching row here, or the initial
                ' value is returned.
                If firstAngle = DirectorySet.zv(46320) And secondAngle = DirectorySet.zv(46328) Then
                    aap = baseAngle / DirectorySet.zv(46336)
                ElseIf firstAngle = DirectorySet.zv(46344) And secondAngle = baseAngle / DirectorySet.zv(46352) Then
                    aap = DirectorySet.zv(46360) * baseAngle / DirectorySet.zv(46368)
                ElseIf firstAngle = DirectorySet.zv(46376) And secondAngle = baseAngle Then
                    aap = DirectorySet.zv(46384)
                ElseIf firstAngle = DirectorySet.zv(46392) And secondAngle = DirectorySet.zv(46400) * baseAngle / DirectorySet.zv(46408) Then
                    aap = baseAngle / DirectorySet.zv(46416)
                ElseIf firstAngle = baseAngle / DirectorySet.zv(46424) And secondAngle = DirectorySet.zv(46432) Then
                    aap = DirectorySet.zv(46440) * baseAngle / DirectorySet.zv(46448)
                ElseIf firstAngle = baseAngle / DirectorySet.zv(46456) And secondAngle = baseAngle / DirectorySet.zv(46464) Then
                    aap = baseAngle
                ElseIf firstAngle = baseAngle / DirectorySet.zv(46472) And secondAngle = baseAngle Then
                    aap = DirectorySet.zv(46480) * baseAngle / DirectorySet.zv(46488)
                ElseIf firstAngle = baseAngle / DirectorySet.zv(46496) And secondAngle = DirectorySet.zv(46504) * baseAngle / DirectorySet.zv(46512) Then
                    aap = baseAngle / DirectorySet.zv(46520)
                ElseIf firstAngle = baseAngle And secondAngle = DirectorySet.zv(46528) Then
                    aap = baseAngle
                ElseIf firstAngle = baseAngle And secondAngle = baseAngle / DirectorySet.zv(46536) Then
                    aap = DirectorySet.zv(46544) * baseAngle / DirectorySet.zv(46552)
                ElseIf firstAngle = baseAngle And secondAngle = baseAngle Then
                    aap = DirectorySet.zv(46560) * baseAngle / DirectorySet.zv(46568)
                ElseIf firstAngle = baseAngle And secondAngle = DirectorySet.zv(46576) * baseAngle / DirectorySet.zv(46584) Then
                    aap = DirectorySet.zv(46592) * baseAngle / DirectorySet.zv(46600)
                ElseIf firstAngle = DirectorySet.zv(46608) * baseAngle / DirectorySet.zv(46616) And secondAngle = DirectorySet.zv(46624) Then
                    aap = baseAngle / DirectorySet.zv(46632)
                ElseIf firstAngle = DirectorySet.zv(46640) * baseAngle / DirectorySet.zv(46648) And secondAngle = baseAngle / DirectorySet.zv(46656) Then
                    aap = DirectorySet.zv(46664) * baseAngle / DirectorySet.zv(46672)
                ElseIf firstAngle = DirectorySet.zv(46680) * baseAngle / DirectorySet.zv(46688) And secondAngle = baseAngle Then
                    aap = DirectorySet.zv(46696) * baseAngle / DirectorySet.zv(46704)
                ElseIf firstAngle = DirectorySet.zv(46712) * baseAngle / DirectorySet.zv(46720) And secondAngle = DirectorySet.zv(46728) * baseAngle / DirectorySet.zv(46736) Then
                    aap = DirectorySet.zv(46744)
                End If
            ElseIf o < DirectorySet.zv(46752) And If(Not (x >= DirectorySet.zv(46760)), 1, 0) = DirectorySet.NavigateReference(46768) And a < DirectorySet.zv(46772) And s < DirectorySet.zv(46780) Or o < DirectorySet.zv(46788) And x < DirectorySet.zv(46796) And a < DirectorySet.zv(46804) And s < DirectorySet.zv(46812) Or If(Not (o >= DirectorySet.zv(46820)), 1, 0) = DirectorySet.NavigateReference(46828) And If(Not (x >= DirectorySet.zv(46832)), 1, 0) = DirectorySet.NavigateReference(46840) And a < DirectorySet.zv(46844) And s < DirectorySet.zv(46852) Or If(Not (o >= DirectorySet.zv(46860)), 1, 0) = DirectorySet.NavigateReference(46868) And x < DirectorySet.zv(46872) And a < DirectorySet.zv(46880) And s < DirectorySet.zv(46888) Then
                ' Inside this pattern group, the offset also depends on whether the second pair
                ' was valid, so the same signs can yield two different offsets.
                If Not secondValid Then
                    aap = (firstAngle + secondAngle) / DirectorySet.zv(46896) + DirectorySet.zv(46904) * baseAngle / DirectorySet.zv(46912)
                Else
                    aap = (firstAngle + secondAngle) / DirectorySet.zv(46920) + DirectorySet.zv(46928) * baseAngle
                End If
            ElseIf If(Not (o >= DirectorySet.zv(46936)), 1, 0) = DirectorySet.NavigateReference(46944) And x < DirectorySet.zv(46948) And a < DirectorySet.zv(46956) And If(Not (s >= DirectorySet.zv(46964)), 1, 0) = DirectorySet.NavigateReference(46972) Or If(Not (o >= DirectorySet.zv(46976)), 1, 0) = DirectorySet.NavigateReference(46984) And x < DirectorySet.zv(46988) And If(Not (a >= DirectorySet.zv(46996)), 1, 0) = DirectorySet.NavigateReference(47004) And s < DirectorySet.zv(47008) And firstAngle > secondAngle Or o < DirectorySet.zv(47016) And If(Not (x >= DirectorySet.zv(47024)), 1, 0) = DirectorySet.NavigateReference(47032) And If(Not (a >= DirectorySet.zv(47036)), 1, 0) = DirectorySet.NavigateReference(47044) And s < DirectorySet.zv(47048) And firstAngle > secondAngle Or o < DirectorySet.zv(47056) And If(Not (x >= DirectorySet.zv(47064)), 1, 0) = DirectorySet.NavigateReference(47072) And a < DirectorySet.zv(47076) And If(Not (s >= DirectorySet.zv(47084)), 1, 0) = DirectorySet.NavigateReference(47092) And firstAngle < secondAngle Or If(Not (o >= DirectorySet.zv(47096)), 1, 0) = DirectorySet.NavigateReference(47104) And If(Not (x >= DirectorySet.zv(47108)), 1, 0) = DirectorySet.NavigateReference(47116) And a < DirectorySet.zv(47120) And If(Not (s >= DirectorySet.zv(47128)), 1, 0) = DirectorySet.NavigateReference(47136) Or If(Not (o >= DirectorySet.zv(47140)), 1, 0) = DirectorySet.NavigateReference(47148) And If(Not (x >= DirectorySet.zv(47152)), 1, 0) = DirectorySet.NavigateReference(47160) And If(Not (a >= DirectorySet.zv(47164)), 1, 0) = DirectorySet.NavigateReference(47172) And s < DirectorySet.zv(47176) Then
                ' For these patterns a full `baseAngle` is added to the combined angles. Three of
                ' the patterns also require `firstAngle` to be greater or smaller than
                ' `secondAngle`.
                aap = (firstAngle + secondAngle) / DirectorySet.zv(47184) + baseAngle
            ElseIf If(Not (o >= DirectorySet.zv(47192)), 1, 0) = DirectorySet.NavigateReference(47200) And x < DirectorySet.zv(47204) And If(Not (a >= DirectorySet.zv(47212)), 1, 0) = DirectorySet.NavigateReference(47220) And If(Not (s >= DirectorySet.zv(47224)), 1, 0) = DirectorySet.NavigateReference(47232) Or o < DirectorySet.zv(47236) And x < DirectorySet.zv(47244) And If(Not (a >= DirectorySet.zv(47252)), 1, 0) = DirectorySet.NavigateReference(47260) And If(Not (s >= DirectorySet.zv(47264)), 1, 0) = DirectorySet.NavigateReference(47272) Or o < DirectorySet.zv(47276) And If(Not (x >= DirectorySet.zv(47284)), 1, 0) = DirectorySet.NavigateReference(47292) And If(Not (a >= DirectorySet.zv(47296)), 1, 0) = DirectorySet.NavigateReference(47304) And If(Not (s >= DirectorySet.zv(47308)), 1, 0) = DirectorySet.NavigateReference(47316) Or If(Not (o >= DirectorySet.zv(47320)), 1, 0) = DirectorySet.NavigateReference(47328) And If(Not (x >= DirectorySet.zv(47332)), 1, 0) = DirectorySet.NavigateReference(47340) And If(Not (a >= DirectorySet.zv(47344)), 1, 0) = DirectorySet.NavigateReference(47352) And If(Not (s >= DirectorySet.zv(47356)), 1, 0) = DirectorySet.NavigateReference(47364) Then
                aap = (firstAngle + secondAngle) / DirectorySet.zv(47368) + baseAngle / DirectorySet.zv(47376)
            Else
                ' No sign pattern matched, so the result is just the combined angles with no
                ' offset.
                aap = (firstAngle + secondAngle) / DirectorySet.zv(47384)
            End If
        Else
            Dim answer As DialogResult = ProjectLayout.NavigateReference(New PartitionAttribute())
            ' Fallback returns a looked-up constant instead of a computed angle.
            aap = DirectorySet.zv(47392)
        End If
    End Function

    ''' <summary>
    ''' Same nearest-value search as the array version, but it compares each item's `pathPosition`
    ''' with `s`. The upper bound comes from `PluginProvider.NavigateReference(a)`, not from a
    ''' caller-supplied index.
    ''' </summary>
    Public Function NavigateReference(ByRef a As List(Of ConfigStream), ByVal o As Integer, ByVal s As Double) As Integer
        If Not AddinManager.eo Then
            Dim checkResult As Boolean = Directory.NavigateReference()
        End If
        Dim result, index, bestIndex As Integer
        Dim distance, bestDistance As Double
        Dim answer As DialogResult
        If AddinManager.eo Then
            ' The search is seeded with the item at a fixed start index, so a list too short for
            ' that index makes `BuilderCollection.NavigateReference` be asked for a missing
            ' position.
            bestDistance = PathOptions.NavigateReference(BuilderCollection.NavigateReference(a, DirectorySet.NavigateReference(47400)).pathPosition - s)
            bestIndex = DirectorySet.NavigateReference(47404)
            ' The loop's end is derived from the list through `PluginProvider.NavigateReference`,
            ' so changes to the list before the call change the scanned range.
            For index = DirectorySet.NavigateReference(47408) To PluginProvider.NavigateReference(a) - DirectorySet.NavigateReference(47412) Step DirectorySet.NavigateReference(47416)
                distance = PathOptions.NavigateReference(BuilderCollection.NavigateReference(a, index).pathPosition - s)
                ' The strict comparison keeps the first of equally close items, as in the array
                ' search.
                If distance < bestDistance Then
                    bestDistance = distance
                    bestIndex = index
                End If
            Next
            result = bestIndex
        Else
            answer = ProjectLayout.NavigateReference(New PartitionAttribute())
            ' Fallback returns a looked-up value in place of an index, as the array search does.
            result = DirectorySet.NavigateReference(47420)
        End If
        Return result
    End Function
End Module
