''' <summary>
''' Numeric helpers over a Double array and lists of FormSerializer items: nearest-value searches,
''' passes that shift a list range around one saved element, a formatter that splits a number into a
''' signed whole part and two smaller parts, and two functions that classify and combine a pair of
''' ratios. Every routine has the same shape: when Builder.fo is false it first calls
''' DialogList.ReduceProject, and on the false branch of its second check it calls
''' ContextManager.ReduceProject with a new ToolboxSite and returns a fallback instead of doing its
''' work. Indices, steps, thresholds and array sizes come from SolutionSite.ReduceProject for
''' integers and SolutionSite.aaa for floating values, so the exact ranges depend on those tables.
''' List elements are read only through AssistantEventArgs.ReduceProject and written only through
''' QueueSerializer.ReduceProject. The Decimal and Double four-argument functions share one
''' classification scheme.
''' </summary>
Module GroupStack

''' <summary>
''' Returns the index of the element of o closest to y, with closeness measured as
''' EditorSerializer.ReduceProject(o(i) - y), over indices from a table start up to x minus a table
''' offset; o is passed ByRef but only read here.
''' </summary>
Public Function ReduceProject(ByRef o As Double(), x As Integer, y As Double) As Integer

If Not Builder.fo Then
Dim ReduceProjectRet = DialogList.ReduceProject
End If
If Builder.fo Then
' MinRet and NearestRet are seeded from a table-chosen element, so o must contain that index even
' when the loop range is empty; the loop replaces them only on a strictly smaller distance, so on
' ties the candidate reached first stays, e.g. distances 2, 1, 1 give the second index, not the
' third.
Dim MinRet As Double = EditorSerializer.ReduceProject(o(SolutionSite.ReduceProject(49176)) - y)
Dim NearestRet As Integer = SolutionSite.ReduceProject(49180)
    ' x acts as a count or a last index depending on the table offset; o must hold every index the
    ' range reaches, or the array access throws.
    For i = SolutionSite.ReduceProject(49184) To x - SolutionSite.ReduceProject(49188) Step SolutionSite.ReduceProject(49192)
        Dim DistanceRet As Double = EditorSerializer.ReduceProject(o(i) - y)
        If DistanceRet < MinRet Then
            MinRet = DistanceRet
            NearestRet = i
        End If
    Next
ReduceProject = NearestRet
Else
' Reached only when Builder.fo is false at this second check; the result is a table value, not an
' index found in o.
Dim TouchRet = ContextManager.ReduceProject(New ToolboxSite)
ReduceProject = SolutionSite.ReduceProject(49196)
End If

End Function

''' <summary>
''' Runs one pass for each i from a table start to y: it saves the element at a table index, copies
''' each element n into position n minus a table offset for n from a table start up to x, then
''' writes the saved element at x, so y sets how many passes run.
''' </summary>
Public Sub ReduceProject(ByRef o As List(Of FormSerializer), x As Integer, y As Integer)

If Not Builder.fo Then
Dim ReduceProjectRet = DialogList.ReduceProject
End If
If Builder.fo Then
    For i = SolutionSite.ReduceProject(49200) To y Step SolutionSite.ReduceProject(49220)
        ' xNew is captured before the inner loop so the saved value survives even if the copies
        ' overwrite its slot.
        Dim xNew As FormSerializer = AssistantEventArgs.ReduceProject(o, SolutionSite.ReduceProject(49204))
        For n = SolutionSite.ReduceProject(49208) To x Step SolutionSite.ReduceProject(49216)
            ' With a positive offset and step the copies run upward and each slot n is read before
            ' a later iteration writes into it, so every value moves exactly once per pass.
            QueueSerializer.ReduceProject(o, n - SolutionSite.ReduceProject(49212), AssistantEventArgs.ReduceProject(o, n))
        Next
        ' Writing xNew at x closes the pass; x must be a valid index of o or the write fails.
        QueueSerializer.ReduceProject(o, x, xNew)
    Next
Else
Dim TouchRet = ContextManager.ReduceProject(New ToolboxSite)
' Because o is ByRef, the fallback replaces the caller's list variable with
' SelectionToken.ReduceProject instead of shifting its contents.
o = SelectionToken.ReduceProject
End If

End Sub

''' <summary>
''' Mirror of the preceding shift: each pass saves the element at x, copies elements from x minus an
''' offset down to a table bound into position n plus an offset, and writes the saved element at a
''' table index, so the element at x moves toward the front while the others move back.
''' </summary>
Public Sub OrderBookmark(ByRef o As List(Of FormSerializer), x As Integer, y As Integer)

If Not Builder.fo Then
Dim PidgineaRet = DialogList.ReduceProject
End If
If Builder.fo Then
    For i = SolutionSite.ReduceProject(49224) To y Step SolutionSite.ReduceProject(49248)
        Dim xNew As FormSerializer = AssistantEventArgs.ReduceProject(o, x)
        ' The copies must run downward: each copy writes above its source, so slot n is read
        ' before the next iteration writes into it. With offsets of 1, x = 4 and a lower bound of
        ' 0 the copies are 3 to 4, 2 to 3, 1 to 2 and 0 to 1. If the table step were positive with
        ' the start above the bound, VB would run no iterations.
        For n = x - SolutionSite.ReduceProject(49228) To SolutionSite.ReduceProject(49240) Step SolutionSite.ReduceProject(49236)
            QueueSerializer.ReduceProject(o, n + SolutionSite.ReduceProject(49232), AssistantEventArgs.ReduceProject(o, n))
        Next
        QueueSerializer.ReduceProject(o, SolutionSite.ReduceProject(49244), xNew)
    Next
Else
Dim RibbonRet = ContextManager.ReduceProject(New ToolboxSite)
' As in the forward shift, the fallback replaces the caller's list through the ByRef parameter.
o = SelectionToken.ReduceProject
End If

End Sub


''' <summary>
''' Formats o as a sign, a whole part and two smaller parts taken from the fractional remainder; x
''' minus a table offset chooses one of five layouts, and any other value returns the empty string
''' set below.
''' </summary>
Public Function ReduceProject(o As Double, x As Integer) As String

ReduceProject = ""
If Not Builder.fo Then
Dim ReduceProjectRet = DialogList.ReduceProject
End If

If Builder.fo Then
Dim SignRet As Integer
' The test is a strict less-than against a table threshold, so o equal to the threshold takes the
' second SignRet value.
If o < SolutionSite.aaa(49252) Then
SignRet = SolutionSite.ReduceProject(49260)
Else
SignRet = SolutionSite.ReduceProject(49264)
End If
Dim AbsRet As Double = EditorSerializer.ReduceProject(o)
' WholeRet is a Long produced from AbsRet by PathSerializer.ReduceProject, and RestRet is whatever
' is left after subtracting it; both smaller parts come only from RestRet.
Dim WholeRet As Long = PathSerializer.ReduceProject(AbsRet)
Dim RestRet As Double = AbsRet - WholeRet
' FirstRet scales the remainder by a table factor and truncates with Fix after the two helper
' calls; SecondRet rescales the same remainder, removes the FirstRet share, scales again and adds
' a table term before truncating, so when the two first scale factors match it measures what
' remains below one FirstRet unit.
Dim FirstRet As Integer = CInt(Fix(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(RestRet * SolutionSite.aaa(49268)))))
Dim SecondRet As Integer = CInt(Fix(NodeList.ReduceProject(ActivatorAttribute.ReduceProject((RestRet * SolutionSite.aaa(49276) - FirstRet) * SolutionSite.aaa(49284) + SolutionSite.aaa(49292)))))
' Carry step: SecondRet is checked first and its carry can raise FirstRet, and only then is
' FirstRet checked, so one call can cascade a carry into WholeRet. If SecondRet hits its limit
' while FirstRet is one short of its own, both carries fire. Reversing the two checks would leave
' FirstRet at its carry value.
If SecondRet = SolutionSite.ReduceProject(49300) Then
FirstRet = FirstRet + SolutionSite.ReduceProject(49304)
SecondRet = SolutionSite.ReduceProject(49308)
End If
If FirstRet = SolutionSite.ReduceProject(49312) Then
WholeRet = WholeRet + SolutionSite.ReduceProject(49316)
FirstRet = SolutionSite.ReduceProject(49320)
End If
Dim PartsRet As String()
' Layouts 0 and 1 print the signed whole part with the smaller parts, layout 2 prints only the
' signed whole part, and layouts 3 and 4 print only the smaller parts. Each If(..., 1, 0) = value
' test compares a 0 or 1 flag with a table value, so whether it means equal or not equal depends
' on that value.
Select Case x - SolutionSite.ReduceProject(49324)
Case 0
' The branches choose which of FirstRet and SecondRet to print. Each printed part goes through
' ActivityScope.ReduceProject and is followed by a VectorDesigner text piece. Two-piece joins use
' NodeSerializer, three-piece joins AssemblyAttribute, four-piece joins AddinHelper, and five or
' six pieces go into an array joined by ClientLayout.ReduceProject.
If FirstRet = SolutionSite.ReduceProject(49328) And SecondRet = SolutionSite.ReduceProject(49332) Then
' The sign is applied by multiplying the whole part, or in cases 0 and 1 by a prefix added after
' the Select Case when the whole part is zero and a smaller part is not. FirstRet and SecondRet
' come from the absolute value, so the smaller parts are always formatted unsigned.
ReduceProject = AssemblyAttribute.ReduceProject(MethodOptions.ReduceProject(SignRet * WholeRet), ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(49336))), VectorDesigner.ReduceProject(12749))
ElseIf FirstRet = SolutionSite.ReduceProject(49340) And If(SecondRet = SolutionSite.ReduceProject(49344), 1, 0) = SolutionSite.ReduceProject(49348) Then
' New String(n - 1) declares an upper bound of n - 1, so the array has as many elements as the
' table value, and every slot index assigned below must fall inside it.
PartsRet = New String(SolutionSite.ReduceProject(49352) - 1) {}
PartsRet(SolutionSite.ReduceProject(49356)) = MethodOptions.ReduceProject(SignRet * WholeRet)
PartsRet(SolutionSite.ReduceProject(49360)) = ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(49364)))
' FirstRet is not printed in this branch; the piece after the whole part is the same
' VectorDesigner piece the first branch ends with, followed by SecondRet and its own closing
' piece.
PartsRet(SolutionSite.ReduceProject(49368)) = VectorDesigner.ReduceProject(12749)
PartsRet(SolutionSite.ReduceProject(49372)) = ActivityScope.ReduceProject(SecondRet)
PartsRet(SolutionSite.ReduceProject(49376)) = VectorDesigner.ReduceProject(7264)
ReduceProject = ClientLayout.ReduceProject(PartsRet)
ElseIf If(FirstRet = SolutionSite.ReduceProject(49380), 1, 0) = SolutionSite.ReduceProject(49384) And SecondRet = SolutionSite.ReduceProject(49388) Then
ReduceProject = AddinHelper.ReduceProject(MethodOptions.ReduceProject(SignRet * WholeRet), ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(49392))), ActivityScope.ReduceProject(FirstRet), VectorDesigner.ReduceProject(8195))
Else
PartsRet = New String(SolutionSite.ReduceProject(49396) - 1) {}
PartsRet(SolutionSite.ReduceProject(49400)) = MethodOptions.ReduceProject(SignRet * WholeRet)
PartsRet(SolutionSite.ReduceProject(49404)) = ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(49408)))
PartsRet(SolutionSite.ReduceProject(49412)) = ActivityScope.ReduceProject(FirstRet)
PartsRet(SolutionSite.ReduceProject(49416)) = VectorDesigner.ReduceProject(8195)
PartsRet(SolutionSite.ReduceProject(49420)) = ActivityScope.ReduceProject(SecondRet)
PartsRet(SolutionSite.ReduceProject(49424)) = VectorDesigner.ReduceProject(7264)
ReduceProject = ClientLayout.ReduceProject(PartsRet)
End If
' Case 1 matches case 0 except for the closing VectorDesigner pieces of its first and third
' branches.
Case 1
If FirstRet = SolutionSite.ReduceProject(49428) And SecondRet = SolutionSite.ReduceProject(49432) Then
ReduceProject = AssemblyAttribute.ReduceProject(MethodOptions.ReduceProject(SignRet * WholeRet), ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(49436))), VectorDesigner.ReduceProject(12756))
ElseIf FirstRet = SolutionSite.ReduceProject(49440) And If(SecondRet = SolutionSite.ReduceProject(49444), 1, 0) = SolutionSite.ReduceProject(49448) Then
PartsRet = New String(SolutionSite.ReduceProject(49452) - 1) {}
PartsRet(SolutionSite.ReduceProject(49456)) = MethodOptions.ReduceProject(SignRet * WholeRet)
PartsRet(SolutionSite.ReduceProject(49460)) = ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(49464)))
PartsRet(SolutionSite.ReduceProject(49468)) = VectorDesigner.ReduceProject(12749)
PartsRet(SolutionSite.ReduceProject(49472)) = ActivityScope.ReduceProject(SecondRet)
PartsRet(SolutionSite.ReduceProject(49476)) = VectorDesigner.ReduceProject(7264)
ReduceProject = ClientLayout.ReduceProject(PartsRet)
ElseIf If(FirstRet = SolutionSite.ReduceProject(49480), 1, 0) = SolutionSite.ReduceProject(49484) And SecondRet = SolutionSite.ReduceProject(49488) Then
ReduceProject = AddinHelper.ReduceProject(MethodOptions.ReduceProject(SignRet * WholeRet), ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(49492))), ActivityScope.ReduceProject(FirstRet), VectorDesigner.ReduceProject(12769))
Else
PartsRet = New String(SolutionSite.ReduceProject(49496) - 1) {}
PartsRet(SolutionSite.ReduceProject(49500)) = MethodOptions.ReduceProject(SignRet * WholeRet)
PartsRet(SolutionSite.ReduceProject(49504)) = ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(49508)))
PartsRet(SolutionSite.ReduceProject(49512)) = ActivityScope.ReduceProject(FirstRet)
PartsRet(SolutionSite.ReduceProject(49516)) = VectorDesigner.ReduceProject(8195)
PartsRet(SolutionSite.ReduceProject(49520)) = ActivityScope.ReduceProject(SecondRet)
PartsRet(SolutionSite.ReduceProject(49524)) = VectorDesigner.ReduceProject(7264)
ReduceProject = ClientLayout.ReduceProject(PartsRet)
End If
' Case 2 ignores FirstRet and SecondRet, though the carry above can still have raised WholeRet.
Case 2
ReduceProject = NodeSerializer.ReduceProject(MethodOptions.ReduceProject(SignRet * WholeRet), ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(49528))))
' Cases 3 and 4 omit the whole part, so WholeRet matters here only through the carry, and the
' negative prefix below is not applied to these layouts.
Case 3
If FirstRet = SolutionSite.ReduceProject(49532) And SecondRet = SolutionSite.ReduceProject(49536) Then
ReduceProject = VectorDesigner.ReduceProject(12749)
ElseIf FirstRet = SolutionSite.ReduceProject(49540) And If(SecondRet = SolutionSite.ReduceProject(49544), 1, 0) = SolutionSite.ReduceProject(49548) Then
ReduceProject = AssemblyAttribute.ReduceProject(VectorDesigner.ReduceProject(12749), ActivityScope.ReduceProject(SecondRet), VectorDesigner.ReduceProject(7264))
ElseIf If(FirstRet = SolutionSite.ReduceProject(49552), 1, 0) = SolutionSite.ReduceProject(49556) And SecondRet = SolutionSite.ReduceProject(49560) Then
ReduceProject = NodeSerializer.ReduceProject(ActivityScope.ReduceProject(FirstRet), VectorDesigner.ReduceProject(8195))
Else
ReduceProject = AddinHelper.ReduceProject(ActivityScope.ReduceProject(FirstRet), VectorDesigner.ReduceProject(8195), ActivityScope.ReduceProject(SecondRet), VectorDesigner.ReduceProject(7264))
End If
' Case 4 differs from case 3 only in its first and third branches, which use the same alternative
' closing pieces that case 1 uses relative to case 0.
Case 4
If FirstRet = SolutionSite.ReduceProject(49564) And SecondRet = SolutionSite.ReduceProject(49568) Then
ReduceProject = VectorDesigner.ReduceProject(12756)
ElseIf FirstRet = SolutionSite.ReduceProject(49572) And If(SecondRet = SolutionSite.ReduceProject(49576), 1, 0) = SolutionSite.ReduceProject(49580) Then
ReduceProject = AssemblyAttribute.ReduceProject(VectorDesigner.ReduceProject(12749), ActivityScope.ReduceProject(SecondRet), VectorDesigner.ReduceProject(7264))
ElseIf If(FirstRet = SolutionSite.ReduceProject(49584), 1, 0) = SolutionSite.ReduceProject(49588) And SecondRet = SolutionSite.ReduceProject(49592) Then
ReduceProject = NodeSerializer.ReduceProject(ActivityScope.ReduceProject(FirstRet), VectorDesigner.ReduceProject(12769))
Else
ReduceProject = AddinHelper.ReduceProject(ActivityScope.ReduceProject(FirstRet), VectorDesigner.ReduceProject(8195), ActivityScope.ReduceProject(SecondRet), VectorDesigner.ReduceProject(7264))
End If
End Select
' The prefix is needed because SignRet multiplied by a zero whole part gives zero and loses the
' sign. The test repeats the Select offset, so only layouts 0 and 1 qualify, and VB's And
' evaluates every operand.
If o < SolutionSite.aaa(49252) And WholeRet = 0 And (FirstRet <> 0 Or SecondRet <> 0) And x - SolutionSite.ReduceProject(49324) >= 0 And x - SolutionSite.ReduceProject(49324) <= 1 Then
ReduceProject = "-" & ReduceProject
End If
Else
Dim TouchRet = ContextManager.ReduceProject(New ToolboxSite)
' The fallback text comes from a table value passed through ActivityScope.ReduceProject, the same
' converter used for the smaller parts.
ReduceProject = ActivityScope.ReduceProject(SolutionSite.ReduceProject(49596))
End If

End Function

''' <summary>
''' Derives FeRet from the pair x and o and QueRet from z and y, with fixed values when a divisor
''' equals or lies below a table threshold. Each result carries a flag, and the two are combined
''' through PathList.ReduceProject unless both flags are set.
''' </summary>
Public Function ReduceProject(o As Double, x As Double, y As Double, z As Double) As Decimal

ReduceProject = New Decimal
If Not Builder.fo Then
Dim ReduceProjectRet = DialogList.ReduceProject
End If
If Builder.fo Then
' SimplifyRet uses the Decimal(lo, mid, hi, isNegative, scale) constructor: the 96-bit integer
' from the three table words, negated when the fourth table value is nonzero, divided by ten to
' the power of the scale byte. CByte throws if that table value is outside 0 to 255.
Dim SimplifyRet = New Decimal(SolutionSite.ReduceProject(49600), SolutionSite.ReduceProject(49604), SolutionSite.ReduceProject(49608), SolutionSite.ReduceProject(49612) <> 0, CByte(SolutionSite.ReduceProject(49616)))
Dim FeRet = New Decimal
Dim FeRet1 As Boolean
Dim QueRet = New Decimal
Dim QueRet1 As Boolean
' The first four branches handle o equal to or below a table threshold, choosing FeRet by the
' tests on x, so x / o is taken only in the Else branch; the third test's If(o >= t, 0, 1) form
' acts as either o < t or o >= t depending on the table value it is compared with.
If o = SolutionSite.aaa(49620) And x > SolutionSite.aaa(49628) Then
FeRet = New Decimal
FeRet1 = SolutionSite.ReduceProject(49636) <> 0
ElseIf o = SolutionSite.aaa(49640) And x < SolutionSite.aaa(49648) Then
FeRet = SimplifyRet
FeRet1 = SolutionSite.ReduceProject(49656) <> 0
ElseIf If(o >= SolutionSite.aaa(49660), 0, 1) = SolutionSite.ReduceProject(49668) And x = SolutionSite.aaa(49672) Then
FeRet = New Decimal
FeRet1 = SolutionSite.ReduceProject(49680) <> 0
ElseIf o < SolutionSite.aaa(49684) And x = SolutionSite.aaa(49692) Then
FeRet = SimplifyRet
FeRet1 = SolutionSite.ReduceProject(49700) <> 0
Else
' New Decimal(Double) throws OverflowException when its argument is NaN, infinite or outside
' Decimal range, so the result of TreeNodeService.ReduceProject must stay within that range.
FeRet = New Decimal(TreeNodeService.ReduceProject(x / o))
FeRet1 = SolutionSite.ReduceProject(49704) <> 0
End If
' QueRet follows the same tests on z and y, but its special values differ. The first two use
' TextFileProvider.ReduceProject with SimplifyRet and a whole-number Decimal, the first also
' passing through QueueEditor.ReduceProject. The last two give SimplifyRet then zero, the reverse
' of FeRet's order.
If y = SolutionSite.aaa(49708) And z > SolutionSite.aaa(49716) Then
QueRet = TextFileProvider.ReduceProject(QueueEditor.ReduceProject(SimplifyRet), New Decimal(CLng(SolutionSite.ReduceProject(49724))))
QueRet1 = SolutionSite.ReduceProject(49728) <> 0
ElseIf y = SolutionSite.aaa(49732) And z < SolutionSite.aaa(49740) Then
QueRet = TextFileProvider.ReduceProject(SimplifyRet, New Decimal(CLng(SolutionSite.ReduceProject(49748))))
QueRet1 = SolutionSite.ReduceProject(49752) <> 0
ElseIf If(y >= SolutionSite.aaa(49756), 0, 1) = SolutionSite.ReduceProject(49764) And z = SolutionSite.aaa(49768) Then
QueRet = SimplifyRet
QueRet1 = SolutionSite.ReduceProject(49776) <> 0
ElseIf y < SolutionSite.aaa(49780) And z = SolutionSite.aaa(49788) Then
QueRet = New Decimal
QueRet1 = SolutionSite.ReduceProject(49796) <> 0
Else
QueRet = New Decimal(TreeNodeService.ReduceProject(z / y))
QueRet1 = SolutionSite.ReduceProject(49800) <> 0
End If
' When both flags are set, QueRet alone is returned. Otherwise all three ElseIf branches and the
' Else assign the same PathList.ReduceProject(FeRet, QueRet). And binds tighter than Or, so each
' condition is an Or of four or six And-groups. Neither operator short-circuits, so the
' RegistryQueue.ReduceProject calls inside a condition run whenever that condition is evaluated.
If FeRet1 And QueRet1 Then
ReduceProject = QueRet
ElseIf x < SolutionSite.aaa(49804) And If(z >= SolutionSite.aaa(49812), 0, 1) = SolutionSite.ReduceProject(49820) And o < SolutionSite.aaa(49824) And y < SolutionSite.aaa(49832) Or x < SolutionSite.aaa(49840) And z < SolutionSite.aaa(49848) And o < SolutionSite.aaa(49856) And y < SolutionSite.aaa(49864) Or If(x >= SolutionSite.aaa(49872), 0, 1) = SolutionSite.ReduceProject(49880) And If(z >= SolutionSite.aaa(49884), 0, 1) = SolutionSite.ReduceProject(49892) And o < SolutionSite.aaa(49896) And y < SolutionSite.aaa(49904) Or If(x >= SolutionSite.aaa(49912), 0, 1) = SolutionSite.ReduceProject(49920) And z < SolutionSite.aaa(49924) And o < SolutionSite.aaa(49932) And y < SolutionSite.aaa(49940) Then
ReduceProject = PathList.ReduceProject(FeRet, QueRet)
ElseIf If(x >= SolutionSite.aaa(49948), 0, 1) = SolutionSite.ReduceProject(49956) And z < SolutionSite.aaa(49960) And o < SolutionSite.aaa(49968) And If(y >= SolutionSite.aaa(49976), 0, 1) = SolutionSite.ReduceProject(49984) Or If(x >= SolutionSite.aaa(49988), 0, 1) = SolutionSite.ReduceProject(49996) And z < SolutionSite.aaa(50000) And If(o >= SolutionSite.aaa(50008), 0, 1) = SolutionSite.ReduceProject(50016) And y < SolutionSite.aaa(50020) And RegistryQueue.ReduceProject(FeRet, QueRet) > SolutionSite.ReduceProject(50028) Or x < SolutionSite.aaa(50032) And If(z >= SolutionSite.aaa(50040), 0, 1) = SolutionSite.ReduceProject(50048) And If(o >= SolutionSite.aaa(50052), 0, 1) = SolutionSite.ReduceProject(50060) And y < SolutionSite.aaa(50064) And RegistryQueue.ReduceProject(FeRet, QueRet) > SolutionSite.ReduceProject(50072) Or x < SolutionSite.aaa(50076) And If(z >= SolutionSite.aaa(50084), 0, 1) = SolutionSite.ReduceProject(50092) And o < SolutionSite.aaa(50096) And If(y >= SolutionSite.aaa(50104), 0, 1) = SolutionSite.ReduceProject(50112) And RegistryQueue.ReduceProject(FeRet, QueRet) < SolutionSite.ReduceProject(50116) Or If(x >= SolutionSite.aaa(50120), 0, 1) = SolutionSite.ReduceProject(50128) And If(z >= SolutionSite.aaa(50132), 0, 1) = SolutionSite.ReduceProject(50140) And o < SolutionSite.aaa(50144) And If(y >= SolutionSite.aaa(50152), 0, 1) = SolutionSite.ReduceProject(50160) Or If(x >= SolutionSite.aaa(50164), 0, 1) = SolutionSite.ReduceProject(50172) And If(z >= SolutionSite.aaa(50176), 0, 1) = SolutionSite.ReduceProject(50184) And If(o >= SolutionSite.aaa(50188), 0, 1) = SolutionSite.ReduceProject(50196) And y < SolutionSite.aaa(50200) Then
ReduceProject = PathList.ReduceProject(FeRet, QueRet)
ElseIf If(x >= SolutionSite.aaa(50208), 0, 1) = SolutionSite.ReduceProject(50216) And z < SolutionSite.aaa(50220) And If(o >= SolutionSite.aaa(50228), 0, 1) = SolutionSite.ReduceProject(50236) And If(y >= SolutionSite.aaa(50240), 0, 1) = SolutionSite.ReduceProject(50248) Or x < SolutionSite.aaa(50252) And z < SolutionSite.aaa(50260) And If(o >= SolutionSite.aaa(50268), 0, 1) = SolutionSite.ReduceProject(50276) And If(y >= SolutionSite.aaa(50280), 0, 1) = SolutionSite.ReduceProject(50288) Or x < SolutionSite.aaa(50292) And If(z >= SolutionSite.aaa(50300), 0, 1) = SolutionSite.ReduceProject(50308) And If(o >= SolutionSite.aaa(50312), 0, 1) = SolutionSite.ReduceProject(50320) And If(y >= SolutionSite.aaa(50324), 0, 1) = SolutionSite.ReduceProject(50332) Or If(x >= SolutionSite.aaa(50336), 0, 1) = SolutionSite.ReduceProject(50344) And If(z >= SolutionSite.aaa(50348), 0, 1) = SolutionSite.ReduceProject(50356) And If(o >= SolutionSite.aaa(50360), 0, 1) = SolutionSite.ReduceProject(50368) And If(y >= SolutionSite.aaa(50372), 0, 1) = SolutionSite.ReduceProject(50380) Then
ReduceProject = PathList.ReduceProject(FeRet, QueRet)
Else
ReduceProject = PathList.ReduceProject(FeRet, QueRet)
End If
Else
Dim TouchRet = ContextManager.ReduceProject(New ToolboxSite)
' The fallback returns Decimal zero, the value the function was initialised with.
ReduceProject = New Decimal
End If

End Function

''' <summary>
''' Double counterpart of the Decimal function: FracAmountRet comes from x and o and
''' QuestionRepositoryRet from z and y under the same divisor checks, with special cases expressed
''' as fractions of MFractionRet. abb starts as a table value, which is returned if no inner branch
''' assigns it.
''' </summary>
Public Function abb(o As Double, x As Double, y As Double, z As Double) As Double

abb = SolutionSite.aaa(50384)
If Not Builder.fo Then
Dim ReduceProjectRet = DialogList.ReduceProject
End If
If Builder.fo Then
' Every special value is derived from MFractionRet: MFractionRet over a table value, a table
' multiple of that, a table constant, or MFractionRet itself.
Dim MFractionRet = SolutionSite.aaa(50392)
Dim FracAmountRet = New Double
Dim OobtainRet1 As Boolean
Dim QuestionRepositoryRet = New Double
Dim QuestionRepositoryRet1 As Boolean
If o = SolutionSite.aaa(50400) And x > SolutionSite.aaa(50408) Then
FracAmountRet = MFractionRet / SolutionSite.aaa(50416)
OobtainRet1 = SolutionSite.ReduceProject(50424) <> 0
ElseIf o = SolutionSite.aaa(50428) And x < SolutionSite.aaa(50436) Then
FracAmountRet = SolutionSite.aaa(50444) * MFractionRet / SolutionSite.aaa(50452)
OobtainRet1 = SolutionSite.ReduceProject(50460) <> 0
ElseIf If(o >= SolutionSite.aaa(50464), 0, 1) = SolutionSite.ReduceProject(50472) And x = SolutionSite.aaa(50476) Then
FracAmountRet = SolutionSite.aaa(50484)
OobtainRet1 = SolutionSite.ReduceProject(50492) <> 0
ElseIf o < SolutionSite.aaa(50496) And x = SolutionSite.aaa(50504) Then
FracAmountRet = MFractionRet
OobtainRet1 = SolutionSite.ReduceProject(50512) <> 0
Else
' Only this branch divides; in Double arithmetic a zero o yields infinity or NaN here rather than
' an exception.
FracAmountRet = TreeNodeService.ReduceProject(x / o)
OobtainRet1 = SolutionSite.ReduceProject(50516) <> 0
End If
If y = SolutionSite.aaa(50520) And z > SolutionSite.aaa(50528) Then
QuestionRepositoryRet = MFractionRet / SolutionSite.aaa(50536)
QuestionRepositoryRet1 = SolutionSite.ReduceProject(50544) <> 0
ElseIf y = SolutionSite.aaa(50548) And z < SolutionSite.aaa(50556) Then
QuestionRepositoryRet = SolutionSite.aaa(50564) * MFractionRet / SolutionSite.aaa(50572)
QuestionRepositoryRet1 = SolutionSite.ReduceProject(50580) <> 0
ElseIf If(y >= SolutionSite.aaa(50584), 0, 1) = SolutionSite.ReduceProject(50592) And z = SolutionSite.aaa(50596) Then
QuestionRepositoryRet = SolutionSite.aaa(50604)
QuestionRepositoryRet1 = SolutionSite.ReduceProject(50612) <> 0
ElseIf y < SolutionSite.aaa(50616) And z = SolutionSite.aaa(50624) Then
QuestionRepositoryRet = MFractionRet
QuestionRepositoryRet1 = SolutionSite.ReduceProject(50632) <> 0
Else
QuestionRepositoryRet = TreeNodeService.ReduceProject(z / y)
QuestionRepositoryRet1 = SolutionSite.ReduceProject(50636) <> 0
End If
' With both flags set, the result comes from sixteen pairs. Each operand is compared with a table
' constant, MFractionRet over a table value, MFractionRet itself, or a table multiple of that.
' These are exact Double equalities, so a value off by rounding matches no pair and abb keeps its
' initial table value.
If OobtainRet1 And QuestionRepositoryRet1 Then
If FracAmountRet = SolutionSite.aaa(50640) And QuestionRepositoryRet = SolutionSite.aaa(50648) Then
abb = MFractionRet / SolutionSite.aaa(50656)
ElseIf FracAmountRet = SolutionSite.aaa(50664) And QuestionRepositoryRet = MFractionRet / SolutionSite.aaa(50672) Then
abb = SolutionSite.aaa(50680) * MFractionRet / SolutionSite.aaa(50688)
ElseIf FracAmountRet = SolutionSite.aaa(50696) And QuestionRepositoryRet = MFractionRet Then
abb = SolutionSite.aaa(50704)
ElseIf FracAmountRet = SolutionSite.aaa(50712) And QuestionRepositoryRet = SolutionSite.aaa(50720) * MFractionRet / SolutionSite.aaa(50728) Then
abb = MFractionRet / SolutionSite.aaa(50736)
ElseIf FracAmountRet = MFractionRet / SolutionSite.aaa(50744) And QuestionRepositoryRet = SolutionSite.aaa(50752) Then
abb = SolutionSite.aaa(50760) * MFractionRet / SolutionSite.aaa(50768)
ElseIf FracAmountRet = MFractionRet / SolutionSite.aaa(50776) And QuestionRepositoryRet = MFractionRet / SolutionSite.aaa(50784) Then
abb = MFractionRet
ElseIf FracAmountRet = MFractionRet / SolutionSite.aaa(50792) And QuestionRepositoryRet = MFractionRet Then
abb = SolutionSite.aaa(50800) * MFractionRet / SolutionSite.aaa(50808)
ElseIf FracAmountRet = MFractionRet / SolutionSite.aaa(50816) And QuestionRepositoryRet = SolutionSite.aaa(50824) * MFractionRet / SolutionSite.aaa(50832) Then
abb = MFractionRet / SolutionSite.aaa(50840)
ElseIf FracAmountRet = MFractionRet And QuestionRepositoryRet = SolutionSite.aaa(50848) Then
abb = MFractionRet
ElseIf FracAmountRet = MFractionRet And QuestionRepositoryRet = MFractionRet / SolutionSite.aaa(50856) Then
abb = SolutionSite.aaa(50864) * MFractionRet / SolutionSite.aaa(50872)
ElseIf FracAmountRet = MFractionRet And QuestionRepositoryRet = MFractionRet Then
abb = SolutionSite.aaa(50880) * MFractionRet / SolutionSite.aaa(50888)
ElseIf FracAmountRet = MFractionRet And QuestionRepositoryRet = SolutionSite.aaa(50896) * MFractionRet / SolutionSite.aaa(50904) Then
abb = SolutionSite.aaa(50912) * MFractionRet / SolutionSite.aaa(50920)
ElseIf FracAmountRet = SolutionSite.aaa(50928) * MFractionRet / SolutionSite.aaa(50936) And QuestionRepositoryRet = SolutionSite.aaa(50944) Then
abb = MFractionRet / SolutionSite.aaa(50952)
ElseIf FracAmountRet = SolutionSite.aaa(50960) * MFractionRet / SolutionSite.aaa(50968) And QuestionRepositoryRet = MFractionRet / SolutionSite.aaa(50976) Then
abb = SolutionSite.aaa(50984) * MFractionRet / SolutionSite.aaa(50992)
ElseIf FracAmountRet = SolutionSite.aaa(51000) * MFractionRet / SolutionSite.aaa(51008) And QuestionRepositoryRet = MFractionRet Then
abb = SolutionSite.aaa(51016) * MFractionRet / SolutionSite.aaa(51024)
ElseIf FracAmountRet = SolutionSite.aaa(51032) * MFractionRet / SolutionSite.aaa(51040) And QuestionRepositoryRet = SolutionSite.aaa(51048) * MFractionRet / SolutionSite.aaa(51056) Then
abb = SolutionSite.aaa(51064)
End If
ElseIf x < SolutionSite.aaa(51072) And If(z >= SolutionSite.aaa(51080), 0, 1) = SolutionSite.ReduceProject(51088) And o < SolutionSite.aaa(51092) And y < SolutionSite.aaa(51100) Or x < SolutionSite.aaa(51108) And z < SolutionSite.aaa(51116) And o < SolutionSite.aaa(51124) And y < SolutionSite.aaa(51132) Or If(x >= SolutionSite.aaa(51140), 0, 1) = SolutionSite.ReduceProject(51148) And If(z >= SolutionSite.aaa(51152), 0, 1) = SolutionSite.ReduceProject(51160) And o < SolutionSite.aaa(51164) And y < SolutionSite.aaa(51172) Or If(x >= SolutionSite.aaa(51180), 0, 1) = SolutionSite.ReduceProject(51188) And z < SolutionSite.aaa(51192) And o < SolutionSite.aaa(51200) And y < SolutionSite.aaa(51208) Then
If Not QuestionRepositoryRet1 Then
abb = (FracAmountRet + QuestionRepositoryRet) / SolutionSite.aaa(51216) + SolutionSite.aaa(51224) * MFractionRet / SolutionSite.aaa(51232)
Else
abb = (FracAmountRet + QuestionRepositoryRet) / SolutionSite.aaa(51240) + SolutionSite.aaa(51248) * MFractionRet
End If
ElseIf If(x >= SolutionSite.aaa(51256), 0, 1) = SolutionSite.ReduceProject(51264) And z < SolutionSite.aaa(51268) And o < SolutionSite.aaa(51276) And If(y >= SolutionSite.aaa(51284), 0, 1) = SolutionSite.ReduceProject(51292) Or If(x >= SolutionSite.aaa(51296), 0, 1) = SolutionSite.ReduceProject(51304) And z < SolutionSite.aaa(51308) And If(o >= SolutionSite.aaa(51316), 0, 1) = SolutionSite.ReduceProject(51324) And y < SolutionSite.aaa(51328) And FracAmountRet > QuestionRepositoryRet Or x < SolutionSite.aaa(51336) And If(z >= SolutionSite.aaa(51344), 0, 1) = SolutionSite.ReduceProject(51352) And If(o >= SolutionSite.aaa(51356), 0, 1) = SolutionSite.ReduceProject(51364) And y < SolutionSite.aaa(51368) And FracAmountRet > QuestionRepositoryRet Or x < SolutionSite.aaa(51376) And If(z >= SolutionSite.aaa(51384), 0, 1) = SolutionSite.ReduceProject(51392) And o < SolutionSite.aaa(51396) And If(y >= SolutionSite.aaa(51404), 0, 1) = SolutionSite.ReduceProject(51412) And FracAmountRet < QuestionRepositoryRet Or If(x >= SolutionSite.aaa(51416), 0, 1) = SolutionSite.ReduceProject(51424) And If(z >= SolutionSite.aaa(51428), 0, 1) = SolutionSite.ReduceProject(51436) And o < SolutionSite.aaa(51440) And If(y >= SolutionSite.aaa(51448), 0, 1) = SolutionSite.ReduceProject(51456) Or If(x >= SolutionSite.aaa(51460), 0, 1) = SolutionSite.ReduceProject(51468) And If(z >= SolutionSite.aaa(51472), 0, 1) = SolutionSite.ReduceProject(51480) And If(o >= SolutionSite.aaa(51484), 0, 1) = SolutionSite.ReduceProject(51492) And y < SolutionSite.aaa(51496) Then
' This group adds MFractionRet itself; some of its And-groups also require FracAmountRet to be
' greater or less than QuestionRepositoryRet, mirroring the RegistryQueue comparisons in the
' Decimal version.
abb = (FracAmountRet + QuestionRepositoryRet) / SolutionSite.aaa(51504) + MFractionRet
ElseIf If(x >= SolutionSite.aaa(51512), 0, 1) = SolutionSite.ReduceProject(51520) And z < SolutionSite.aaa(51524) And If(o >= SolutionSite.aaa(51532), 0, 1) = SolutionSite.ReduceProject(51540) And If(y >= SolutionSite.aaa(51544), 0, 1) = SolutionSite.ReduceProject(51552) Or x < SolutionSite.aaa(51556) And z < SolutionSite.aaa(51564) And If(o >= SolutionSite.aaa(51572), 0, 1) = SolutionSite.ReduceProject(51580) And If(y >= SolutionSite.aaa(51584), 0, 1) = SolutionSite.ReduceProject(51592) Or x < SolutionSite.aaa(51596) And If(z >= SolutionSite.aaa(51604), 0, 1) = SolutionSite.ReduceProject(51612) And If(o >= SolutionSite.aaa(51616), 0, 1) = SolutionSite.ReduceProject(51624) And If(y >= SolutionSite.aaa(51628), 0, 1) = SolutionSite.ReduceProject(51636) Or If(x >= SolutionSite.aaa(51640), 0, 1) = SolutionSite.ReduceProject(51648) And If(z >= SolutionSite.aaa(51652), 0, 1) = SolutionSite.ReduceProject(51660) And If(o >= SolutionSite.aaa(51664), 0, 1) = SolutionSite.ReduceProject(51672) And If(y >= SolutionSite.aaa(51676), 0, 1) = SolutionSite.ReduceProject(51684) Then
' The third group adds MFractionRet over a table value, and inputs matching no group get the plain
' scaled sum.
abb = (FracAmountRet + QuestionRepositoryRet) / SolutionSite.aaa(51688) + MFractionRet / SolutionSite.aaa(51696)
Else
abb = (FracAmountRet + QuestionRepositoryRet) / SolutionSite.aaa(51704)
End If
Else
Dim TouchRet = ContextManager.ReduceProject(New ToolboxSite)
' The fallback is a table value that does not depend on the inputs.
abb = SolutionSite.aaa(51712)
End If

End Function

''' <summary>
''' List form of the nearest search: it uses the same strict less-than scan over each element's
''' lockInitialized read through AssistantEventArgs.ReduceProject, bounded by
''' MenuItemTable.ReduceProject(o) minus a table offset.
''' </summary>
Public Function ReduceProject(ByRef o As List(Of FormSerializer), x As Integer, y As Double) As Integer

If Not Builder.fo Then
Dim ReduceProjectRet = DialogList.ReduceProject
End If
If Builder.fo Then
' The seed reads the element at a table index, so the list must contain that index even when the
' loop range is empty.
Dim MinRet As Double = EditorSerializer.ReduceProject(AssistantEventArgs.ReduceProject(o, SolutionSite.ReduceProject(51720)).lockInitialized - y)
Dim NearestRet As Integer = SolutionSite.ReduceProject(51724)
    For i = SolutionSite.ReduceProject(51728) To MenuItemTable.ReduceProject(o) - SolutionSite.ReduceProject(51732) Step SolutionSite.ReduceProject(51736)
        Dim DistanceRet As Double = EditorSerializer.ReduceProject(AssistantEventArgs.ReduceProject(o, i).lockInitialized - y)
        If DistanceRet < MinRet Then
            MinRet = DistanceRet
            NearestRet = i
        End If
    Next
ReduceProject = NearestRet
Else
Dim TouchRet = ContextManager.ReduceProject(New ToolboxSite)
' As in the array version, the fallback returns a table value, not an index found in the list.
ReduceProject = SolutionSite.ReduceProject(51740)
End If

End Function

End Module
