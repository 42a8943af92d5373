' Searches, rotates, formats and combines numeric values, each routine guarded by the shared
' ContextDictionary.fo flag. When the flag is off, every routine first calls
' ClientFactory.ReduceProject and then reads the flag again, so whatever state that call leaves
' decides which path runs. On the flagged path the real work is done, with every index, bound,
' step and threshold taken from DriveQueue.ReduceProject or DriveQueue.aaa. On the other path
' ConfigDesigner.ReduceProject is given a new ViewCollection and a fixed fallback is returned; for
' the two list rotations, the caller's list is replaced instead. The routines share no state but
' that flag, and none of them calls another routine in this module.
Imports System.Windows.Forms

Module DeploymentType

#Region "General Maths Functions"

    ''' <summary>
    ''' Returns the index of the element with the smallest cost, where cost is
    ''' ClientDesigner.ReduceProject of the element minus item. The scan is seeded with the element
    ''' at a fixed start index, then walks i up to n minus an offset, so n bounds the search. An n
    ''' that pushes i past the array's last index makes arr(i) throw IndexOutOfRangeException.
    ''' </summary>
    Public Function ReduceProject(ByRef arr As Double(), ByVal n As Integer, ByVal item As Double) As Integer
        ' The Boolean from ClientFactory.ReduceProject is stored locally, but the branch below
        ' reads ContextDictionary.fo again rather than that value; the same guard opens every
        ' routine here.
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Integer
        Dim i As Integer
        ' imincost and mincost always describe one element together, the cheapest seen so far, and
        ' they must be updated as a pair.
        Dim imincost As Integer
        Dim cost As Double
        Dim mincost As Double
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            'find min cost
            mincost = ClientDesigner.ReduceProject(arr(DriveQueue.ReduceProject(49168)) - item)
            imincost = DriveQueue.ReduceProject(49172)
            For i = DriveQueue.ReduceProject(49176) To n - DriveQueue.ReduceProject(49180) Step DriveQueue.ReduceProject(49184)
                cost = ClientDesigner.ReduceProject(arr(i) - item)
                ' Strict < keeps the earliest index among equal costs, so a later element only
                ' wins by being cheaper.
                If cost < mincost Then
                    mincost = cost
                    imincost = i
                End If
            Next
            ' result is assigned in both branches so the single Return below serves both paths.
            result = imincost
        Else
            ' Fallback path: the dialog's answer is kept, but the returned index is a fixed
            ' DriveQueue value, not a search result.
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = DriveQueue.ReduceProject(49188)
        End If
        Return result
    End Function

#Region "Sort and Order Functions"
#Region "Sort Functions"
    ''' <summary>
    ''' Runs ij-controlled passes of a shift-and-wrap over the list. Each pass saves one element,
    ''' moves every element in the inner range to the index an offset below it, then writes the
    ''' saved element at index i, so the element taken from the saved slot ends the pass at i. Reads
    ''' go through two-argument ImageService.ReduceProject calls and writes through three-argument
    ''' ResourceStream.ReduceProject calls that take a value.
    ''' </summary>
    Public Sub ReduceProject(ByRef VarArray As List(Of AssemblyScope), ByVal i As Integer, ByVal ij As Integer)
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim j As Integer
        Dim K As Integer
        Dim first As AssemblyScope
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            For K = DriveQueue.ReduceProject(49192) To ij Step DriveQueue.ReduceProject(49212)
                ' first is read before the inner loop begins because the inner writes land on
                ' lower indices, which can include this slot; reading it afterwards would capture
                ' an already shifted value.
                first = ImageService.ReduceProject(VarArray, DriveQueue.ReduceProject(49196))
                ' Each write targets a lower index than the one just read, so walking j upward
                ' reads every source before any later step can overwrite it.
                For j = DriveQueue.ReduceProject(49200) To i Step DriveQueue.ReduceProject(49208)
                    ResourceStream.ReduceProject(VarArray, j - DriveQueue.ReduceProject(49204), ImageService.ReduceProject(VarArray, j))
                Next j
                ' Writing the saved element last closes the gap left at i after all the others
                ' have moved down.
                ResourceStream.ReduceProject(VarArray, i, first)
            Next K
        Else
            ' On the unflagged path the ByRef list is replaced with the one from
            ' SelectionDictionary.ReduceProject, so the caller's variable points at that list
            ' afterwards and no elements are moved.
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            VarArray = SelectionDictionary.ReduceProject()
        End If
    End Sub
#End Region
#Region "Order Functions"
    ''' <summary>
    ''' Mirror of the rotation above: each pass saves the element at i, walks j downward copying
    ''' each element to the index an offset above it, then writes the saved element at a fixed
    ''' index. The element that starts a pass at i therefore ends it at that fixed index, while the
    ''' others shift up by the offset.
    ''' </summary>
    Public Sub OrderBookmark(ByRef VarArray As List(Of AssemblyScope), ByVal i As Integer, ByVal ij As Integer)
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim j As Integer
        Dim K As Integer
        Dim last As AssemblyScope
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            For K = DriveQueue.ReduceProject(49216) To ij Step DriveQueue.ReduceProject(49240)
                ' last must be captured before the inner loop, because its first write goes to the
                ' slot just above i minus an offset, which can be i itself.
                last = ImageService.ReduceProject(VarArray, i)
                ' j descends because each write goes to a higher index than its source; walking
                ' the other way would overwrite slots before they are read.
                For j = i - DriveQueue.ReduceProject(49220) To DriveQueue.ReduceProject(49232) Step DriveQueue.ReduceProject(49228)
                    ResourceStream.ReduceProject(VarArray, j + DriveQueue.ReduceProject(49224), ImageService.ReduceProject(VarArray, j))
                Next j
                ResourceStream.ReduceProject(VarArray, DriveQueue.ReduceProject(49236), last)
            Next K
        Else
            ' Same fallback as the forward rotation: the caller's list reference is swapped for
            ' SelectionDictionary.ReduceProject's list.
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            VarArray = SelectionDictionary.ReduceProject()
        End If
    End Sub
#End Region
#End Region

#Region "Numerical Functions"
#Region "Convert Functions"
    ''' <summary>
    ''' Formats dbl as text in one of five notations picked by unt minus a base value; any unt
    ''' outside cases 0 to 4 returns the empty string Result starts with. The magnitude is split
    ''' into a whole part inD and two smaller integer parts: ninD from the fraction and nddD from
    ''' what ninD leaves of it. Each notation joins these with text pieces from
    ''' OutlineProvider.ReduceProject and a piece built by NetworkStack.ReduceProject from
    ''' LineManager.ReduceProject.
    ''' </summary>
    Public Function ReduceProject(ByVal dbl As Double, ByVal unt As Integer) As String
        Dim Result As String = ""
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim ddD As Double
        Dim inD As Long
        Dim ninD As Integer
        Dim nddD As Integer
        Dim sgn As Integer
        Dim dD As Double
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            ' The sign is kept apart and all splitting and rounding is done on the magnitude. Only
            ' the whole part gets the sign back as sgn * inD, or in notations 0 and 1 a prefix
            ' after the Select Case when inD is zero and a smaller part is not. Notations 3 and 4
            ' print no whole part and so no sign.
            If dbl < DriveQueue.aaa(49244) Then
                sgn = DriveQueue.ReduceProject(49252)
            Else
                sgn = DriveQueue.ReduceProject(49256)
            End If
            dD = ClientDesigner.ReduceProject(dbl)
            ' inD is the whole part that DeploymentStream.ReduceProject yields from dD, held as a
            ' Long, and ddD is what remains; ninD and nddD are derived from ddD alone.
            inD = DeploymentStream.ReduceProject(dD)
            ddD = dD - inD
            ' ddD is scaled by a constant, passed through StubResolver.ReduceProject and
            ' StubOptions.ReduceProject, and then cut to a whole number with Fix, which drops the
            ' fraction toward zero. CInt then throws OverflowException if that value lies outside
            ' Integer range.
            ninD = CInt(Fix(StubOptions.ReduceProject(StubResolver.ReduceProject(ddD * DriveQueue.aaa(49260)))))
            ' nddD takes the part of the scaled remainder that ninD did not keep, scales it again
            ' and adds an offset before the same rounding, so it carries the finer portion left
            ' over from ninD.
            nddD = CInt(Fix(StubOptions.ReduceProject(StubResolver.ReduceProject((ddD * DriveQueue.aaa(49268) - ninD) * DriveQueue.aaa(49276) + DriveQueue.aaa(49284)))))
            ' Rounding can bring nddD up to a limit value; it is then carried into ninD and reset.
            ' This check must come before the ninD check, because that carry can itself bring ninD
            ' to its limit, which is then carried into inD.
            If nddD = DriveQueue.ReduceProject(49292) Then
                ninD += DriveQueue.ReduceProject(49296)
                nddD = DriveQueue.ReduceProject(49300)
            End If
            If ninD = DriveQueue.ReduceProject(49304) Then
                inD += DriveQueue.ReduceProject(49308)
                ninD = DriveQueue.ReduceProject(49312)
            End If
            Dim parts As String()
            ' The subtraction maps unt onto cases 0 to 4, and there is no Case Else. Cases 0 and 1
            ' are laid out alike and differ only in the OutlineProvider piece used in the first
            ' layout and the closing piece of the third.
            Select Case unt - DriveQueue.ReduceProject(49316)
                Case 0
                    ' Each notation chooses one of four layouts from tests on ninD and nddD: the
                    ' first prints the whole part with a closing piece, the second adds nddD, the
                    ' third adds ninD, and the last adds both. The middle tests compare a 0/1 If
                    ' result against a DriveQueue value, so what they select depends on that
                    ' value.
                    If ninD = DriveQueue.ReduceProject(49320) And nddD = DriveQueue.ReduceProject(49324) Then
                        Result = NetworkContext.ReduceProject(DatabaseOptions.ReduceProject(sgn * inD), NetworkStack.ReduceProject(LineManager.ReduceProject(DriveQueue.ReduceProject(49328))), OutlineProvider.ReduceProject(12740))
                    ElseIf ninD = DriveQueue.ReduceProject(49332) And If(nddD = DriveQueue.ReduceProject(49336), 1, 0) = DriveQueue.ReduceProject(49340) Then
                        ' The slot indices from DriveQueue decide where each piece lands in the
                        ' array handed to ComponentScope.ReduceProject. The array length must
                        ' exceed the largest slot index, or the store throws
                        ' IndexOutOfRangeException.
                        parts = New String(DriveQueue.ReduceProject(49344) - 1) {}
                        parts(DriveQueue.ReduceProject(49348)) = DatabaseOptions.ReduceProject(sgn * inD)
                        parts(DriveQueue.ReduceProject(49352)) = NetworkStack.ReduceProject(LineManager.ReduceProject(DriveQueue.ReduceProject(49356)))
                        parts(DriveQueue.ReduceProject(49360)) = OutlineProvider.ReduceProject(12740)
                        parts(DriveQueue.ReduceProject(49364)) = FormTable.ReduceProject(nddD)
                        parts(DriveQueue.ReduceProject(49368)) = OutlineProvider.ReduceProject(7255)
                        Result = ComponentScope.ReduceProject(parts)
                    ElseIf If(ninD = DriveQueue.ReduceProject(49372), 1, 0) = DriveQueue.ReduceProject(49376) And nddD = DriveQueue.ReduceProject(49380) Then
                        ' With three pieces after the whole part, this layout uses
                        ' AssemblySet.ReduceProject directly instead of building an array.
                        Result = AssemblySet.ReduceProject(DatabaseOptions.ReduceProject(sgn * inD), NetworkStack.ReduceProject(LineManager.ReduceProject(DriveQueue.ReduceProject(49384))), FormTable.ReduceProject(ninD), OutlineProvider.ReduceProject(8186))
                    Else
                        parts = New String(DriveQueue.ReduceProject(49388) - 1) {}
                        parts(DriveQueue.ReduceProject(49392)) = DatabaseOptions.ReduceProject(sgn * inD)
                        parts(DriveQueue.ReduceProject(49396)) = NetworkStack.ReduceProject(LineManager.ReduceProject(DriveQueue.ReduceProject(49400)))
                        parts(DriveQueue.ReduceProject(49404)) = FormTable.ReduceProject(ninD)
                        parts(DriveQueue.ReduceProject(49408)) = OutlineProvider.ReduceProject(8186)
                        parts(DriveQueue.ReduceProject(49412)) = FormTable.ReduceProject(nddD)
                        parts(DriveQueue.ReduceProject(49416)) = OutlineProvider.ReduceProject(7255)
                        Result = ComponentScope.ReduceProject(parts)
                    End If
                Case 1
                    If ninD = DriveQueue.ReduceProject(49420) And nddD = DriveQueue.ReduceProject(49424) Then
                        Result = NetworkContext.ReduceProject(DatabaseOptions.ReduceProject(sgn * inD), NetworkStack.ReduceProject(LineManager.ReduceProject(DriveQueue.ReduceProject(49428))), OutlineProvider.ReduceProject(12747))
                    ElseIf ninD = DriveQueue.ReduceProject(49432) And If(nddD = DriveQueue.ReduceProject(49436), 1, 0) = DriveQueue.ReduceProject(49440) Then
                        parts = New String(DriveQueue.ReduceProject(49444) - 1) {}
                        parts(DriveQueue.ReduceProject(49448)) = DatabaseOptions.ReduceProject(sgn * inD)
                        parts(DriveQueue.ReduceProject(49452)) = NetworkStack.ReduceProject(LineManager.ReduceProject(DriveQueue.ReduceProject(49456)))
                        parts(DriveQueue.ReduceProject(49460)) = OutlineProvider.ReduceProject(12740)
                        parts(DriveQueue.ReduceProject(49464)) = FormTable.ReduceProject(nddD)
                        parts(DriveQueue.ReduceProject(49468)) = OutlineProvider.ReduceProject(7255)
                        Result = ComponentScope.ReduceProject(parts)
                    ElseIf If(ninD = DriveQueue.ReduceProject(49472), 1, 0) = DriveQueue.ReduceProject(49476) And nddD = DriveQueue.ReduceProject(49480) Then
                        Result = AssemblySet.ReduceProject(DatabaseOptions.ReduceProject(sgn * inD), NetworkStack.ReduceProject(LineManager.ReduceProject(DriveQueue.ReduceProject(49484))), FormTable.ReduceProject(ninD), OutlineProvider.ReduceProject(12760))
                    Else
                        parts = New String(DriveQueue.ReduceProject(49488) - 1) {}
                        parts(DriveQueue.ReduceProject(49492)) = DatabaseOptions.ReduceProject(sgn * inD)
                        parts(DriveQueue.ReduceProject(49496)) = NetworkStack.ReduceProject(LineManager.ReduceProject(DriveQueue.ReduceProject(49500)))
                        parts(DriveQueue.ReduceProject(49504)) = FormTable.ReduceProject(ninD)
                        parts(DriveQueue.ReduceProject(49508)) = OutlineProvider.ReduceProject(8186)
                        parts(DriveQueue.ReduceProject(49512)) = FormTable.ReduceProject(nddD)
                        parts(DriveQueue.ReduceProject(49516)) = OutlineProvider.ReduceProject(7255)
                        Result = ComponentScope.ReduceProject(parts)
                    End If
                Case 2
                    ' Notation 2 prints only the signed whole part and one piece; ninD and nddD
                    ' are dropped, but carries from rounding have already raised inD.
                    Result = TreeNodeList.ReduceProject(DatabaseOptions.ReduceProject(sgn * inD), NetworkStack.ReduceProject(LineManager.ReduceProject(DriveQueue.ReduceProject(49520))))
                Case 3
                    ' Notations 3 and 4 never print inD, so anything the rounding carried into it
                    ' is absent from their output.
                    If ninD = DriveQueue.ReduceProject(49524) And nddD = DriveQueue.ReduceProject(49528) Then
                        Result = OutlineProvider.ReduceProject(12740)
                    ElseIf ninD = DriveQueue.ReduceProject(49532) And If(nddD = DriveQueue.ReduceProject(49536), 1, 0) = DriveQueue.ReduceProject(49540) Then
                        Result = NetworkContext.ReduceProject(OutlineProvider.ReduceProject(12740), FormTable.ReduceProject(nddD), OutlineProvider.ReduceProject(7255))
                    ElseIf If(ninD = DriveQueue.ReduceProject(49544), 1, 0) = DriveQueue.ReduceProject(49548) And nddD = DriveQueue.ReduceProject(49552) Then
                        Result = TreeNodeList.ReduceProject(FormTable.ReduceProject(ninD), OutlineProvider.ReduceProject(8186))
                    Else
                        Result = AssemblySet.ReduceProject(FormTable.ReduceProject(ninD), OutlineProvider.ReduceProject(8186), FormTable.ReduceProject(nddD), OutlineProvider.ReduceProject(7255))
                    End If
                Case 4
                    ' Notation 4 matches notation 3 except for the piece returned in the first
                    ' layout and the closing piece of the third.
                    If ninD = DriveQueue.ReduceProject(49556) And nddD = DriveQueue.ReduceProject(49560) Then
                        Result = OutlineProvider.ReduceProject(12747)
                    ElseIf ninD = DriveQueue.ReduceProject(49564) And If(nddD = DriveQueue.ReduceProject(49568), 1, 0) = DriveQueue.ReduceProject(49572) Then
                        Result = NetworkContext.ReduceProject(OutlineProvider.ReduceProject(12740), FormTable.ReduceProject(nddD), OutlineProvider.ReduceProject(7255))
                    ElseIf If(ninD = DriveQueue.ReduceProject(49576), 1, 0) = DriveQueue.ReduceProject(49580) And nddD = DriveQueue.ReduceProject(49584) Then
                        Result = TreeNodeList.ReduceProject(FormTable.ReduceProject(ninD), OutlineProvider.ReduceProject(12760))
                    Else
                        Result = AssemblySet.ReduceProject(FormTable.ReduceProject(ninD), OutlineProvider.ReduceProject(8186), FormTable.ReduceProject(nddD), OutlineProvider.ReduceProject(7255))
                    End If
            End Select
            ' This test repeats the base offset used by the Select Case; changing one without the
            ' other would put the prefix on the wrong notations.
            If dbl < DriveQueue.aaa(49244) And inD = 0 And (ninD <> 0 Or nddD <> 0) And unt - DriveQueue.ReduceProject(49316) >= 0 And unt - DriveQueue.ReduceProject(49316) <= 1 Then
                Result = "-" & Result
            End If
        Else
            ' Fallback text is FormTable.ReduceProject of a fixed DriveQueue value, whatever dbl
            ' and unt were.
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            Result = FormTable.ReduceProject(DriveQueue.ReduceProject(49588))
        End If
        Return Result
    End Function
#End Region

#Region "Rounding & Precision Functions"
    ''' <summary>
    ''' Combines two ratios, pfisch over Distance1 and valueb over System1, into one Decimal. Each
    ''' pair is first tested against constants, and on a match a fixed value replaces the division
    ''' and a flag is set. If both flags come out True, yvalue2 is returned as it stands; otherwise
    ''' the result comes from OptionsStream.ReduceProject(yvalue1, yvalue2).
    ''' </summary>
    Public Function ReduceProject(ByVal Distance1 As Double, ByVal pfisch As Double, ByVal System1 As Double, ByVal valueb As Double) As Decimal
        Dim result As Decimal = Decimal.Zero
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            Dim yvalue1 As Decimal
            Dim yvalue2 As Decimal
            Dim UnitsPform As Boolean
            Dim UnitsPform2 As Boolean
            ' This Decimal constructor takes low, middle and high 32-bit words, a negative-sign
            ' flag and a scale, so the value is the 96-bit integer divided by ten to the scale.
            Dim unitValue As Decimal = New Decimal(DriveQueue.ReduceProject(49592), DriveQueue.ReduceProject(49596), DriveQueue.ReduceProject(49600), DriveQueue.ReduceProject(49604) <> 0, CByte(DriveQueue.ReduceProject(49608)))
            ' The tests look at Distance1 and pfisch together, and only the Else performs the
            ' division; the flag set alongside records which case was taken.
            If Distance1 = DriveQueue.aaa(49612) And pfisch > DriveQueue.aaa(49620) Then
                yvalue1 = Decimal.Zero
                UnitsPform = DriveQueue.ReduceProject(49628) <> 0
            ElseIf Distance1 = DriveQueue.aaa(49632) And pfisch < DriveQueue.aaa(49640) Then
                yvalue1 = unitValue
                UnitsPform = DriveQueue.ReduceProject(49648) <> 0
            ElseIf If(Not (Distance1 >= DriveQueue.aaa(49652)), 1, 0) = DriveQueue.ReduceProject(49660) And pfisch = DriveQueue.aaa(49664) Then
                yvalue1 = Decimal.Zero
                UnitsPform = DriveQueue.ReduceProject(49672) <> 0
            ElseIf Distance1 < DriveQueue.aaa(49676) And pfisch = DriveQueue.aaa(49684) Then
                yvalue1 = unitValue
                UnitsPform = DriveQueue.ReduceProject(49692) <> 0
            Else
                ' New Decimal(Double) throws OverflowException for NaN, infinity or a magnitude
                ' beyond Decimal's range, so DirectoryDesigner.ReduceProject's result must stay
                ' within it.
                yvalue1 = New Decimal(DirectoryDesigner.ReduceProject(pfisch / Distance1))
                UnitsPform = DriveQueue.ReduceProject(49696) <> 0
            End If
            ' Same four-way test for the second pair, except that here the fixed cases build their
            ' values from unitValue through FormDesigner.ReduceProject and
            ' PartitionContext.ReduceProject.
            If System1 = DriveQueue.aaa(49700) And valueb > DriveQueue.aaa(49708) Then
                yvalue2 = FormDesigner.ReduceProject(PartitionContext.ReduceProject(unitValue), New Decimal(CLng(DriveQueue.ReduceProject(49716))))
                UnitsPform2 = DriveQueue.ReduceProject(49720) <> 0
            ElseIf System1 = DriveQueue.aaa(49724) And valueb < DriveQueue.aaa(49732) Then
                yvalue2 = FormDesigner.ReduceProject(unitValue, New Decimal(CLng(DriveQueue.ReduceProject(49740))))
                UnitsPform2 = DriveQueue.ReduceProject(49744) <> 0
            ElseIf If(Not (System1 >= DriveQueue.aaa(49748)), 1, 0) = DriveQueue.ReduceProject(49756) And valueb = DriveQueue.aaa(49760) Then
                yvalue2 = unitValue
                UnitsPform2 = DriveQueue.ReduceProject(49768) <> 0
            ElseIf System1 < DriveQueue.aaa(49772) And valueb = DriveQueue.aaa(49780) Then
                yvalue2 = Decimal.Zero
                UnitsPform2 = DriveQueue.ReduceProject(49788) <> 0
            Else
                yvalue2 = New Decimal(DirectoryDesigner.ReduceProject(valueb / System1))
                UnitsPform2 = DriveQueue.ReduceProject(49792) <> 0
            End If
            ' And binds tighter than Or in Visual Basic, so in the conditions below each physical
            ' line is one conjunction and the lines are alternatives. And and Or do not
            ' short-circuit, so every operand, including each DriveConverter.ReduceProject call,
            ' is evaluated. When both flags are True, this branch returns yvalue2 and bypasses
            ' result.
            If UnitsPform And UnitsPform2 Then
                Return yvalue2
            ElseIf pfisch < DriveQueue.aaa(49796) And If(Not (valueb >= DriveQueue.aaa(49804)), 1, 0) = DriveQueue.ReduceProject(49812) And Distance1 < DriveQueue.aaa(49816) And System1 < DriveQueue.aaa(49824) Or
                pfisch < DriveQueue.aaa(49832) And valueb < DriveQueue.aaa(49840) And Distance1 < DriveQueue.aaa(49848) And System1 < DriveQueue.aaa(49856) Or
                If(Not (pfisch >= DriveQueue.aaa(49864)), 1, 0) = DriveQueue.ReduceProject(49872) And If(Not (valueb >= DriveQueue.aaa(49876)), 1, 0) = DriveQueue.ReduceProject(49884) And Distance1 < DriveQueue.aaa(49888) And System1 < DriveQueue.aaa(49896) Or
                If(Not (pfisch >= DriveQueue.aaa(49904)), 1, 0) = DriveQueue.ReduceProject(49912) And valueb < DriveQueue.aaa(49916) And Distance1 < DriveQueue.aaa(49924) And System1 < DriveQueue.aaa(49932) Then
                ' Like every remaining branch through the Else, this one assigns
                ' OptionsStream.ReduceProject(yvalue1, yvalue2), so which condition matches does
                ' not change the returned value.
                result = OptionsStream.ReduceProject(yvalue1, yvalue2)
            ElseIf If(Not (pfisch >= DriveQueue.aaa(49940)), 1, 0) = DriveQueue.ReduceProject(49948) And valueb < DriveQueue.aaa(49952) And Distance1 < DriveQueue.aaa(49960) And If(Not (System1 >= DriveQueue.aaa(49968)), 1, 0) = DriveQueue.ReduceProject(49976) Or
                If(Not (pfisch >= DriveQueue.aaa(49980)), 1, 0) = DriveQueue.ReduceProject(49988) And valueb < DriveQueue.aaa(49992) And If(Not (Distance1 >= DriveQueue.aaa(50000)), 1, 0) = DriveQueue.ReduceProject(50008) And System1 < DriveQueue.aaa(50012) And DriveConverter.ReduceProject(yvalue1, yvalue2) > DriveQueue.ReduceProject(50020) Or
                pfisch < DriveQueue.aaa(50024) And If(Not (valueb >= DriveQueue.aaa(50032)), 1, 0) = DriveQueue.ReduceProject(50040) And If(Not (Distance1 >= DriveQueue.aaa(50044)), 1, 0) = DriveQueue.ReduceProject(50052) And System1 < DriveQueue.aaa(50056) And DriveConverter.ReduceProject(yvalue1, yvalue2) > DriveQueue.ReduceProject(50064) Or
                pfisch < DriveQueue.aaa(50068) And If(Not (valueb >= DriveQueue.aaa(50076)), 1, 0) = DriveQueue.ReduceProject(50084) And Distance1 < DriveQueue.aaa(50088) And If(Not (System1 >= DriveQueue.aaa(50096)), 1, 0) = DriveQueue.ReduceProject(50104) And DriveConverter.ReduceProject(yvalue1, yvalue2) < DriveQueue.ReduceProject(50108) Or
                If(Not (pfisch >= DriveQueue.aaa(50112)), 1, 0) = DriveQueue.ReduceProject(50120) And If(Not (valueb >= DriveQueue.aaa(50124)), 1, 0) = DriveQueue.ReduceProject(50132) And Distance1 < DriveQueue.aaa(50136) And If(Not (System1 >= DriveQueue.aaa(50144)), 1, 0) = DriveQueue.ReduceProject(50152) Or
                If(Not (pfisch >= DriveQueue.aaa(50156)), 1, 0) = DriveQueue.ReduceProject(50164) And If(Not (valueb >= DriveQueue.aaa(50168)), 1, 0) = DriveQueue.ReduceProject(50176) And If(Not (Distance1 >= DriveQueue.aaa(50180)), 1, 0) = DriveQueue.ReduceProject(50188) And System1 < DriveQueue.aaa(50192) Then
                ' The alternatives in this group that call DriveConverter.ReduceProject also
                ' depend on how yvalue1 and yvalue2 relate, and not only on the signs of the
                ' tests.
                result = OptionsStream.ReduceProject(yvalue1, yvalue2)
            ElseIf If(Not (pfisch >= DriveQueue.aaa(50200)), 1, 0) = DriveQueue.ReduceProject(50208) And valueb < DriveQueue.aaa(50212) And If(Not (Distance1 >= DriveQueue.aaa(50220)), 1, 0) = DriveQueue.ReduceProject(50228) And If(Not (System1 >= DriveQueue.aaa(50232)), 1, 0) = DriveQueue.ReduceProject(50240) Or
                pfisch < DriveQueue.aaa(50244) And valueb < DriveQueue.aaa(50252) And If(Not (Distance1 >= DriveQueue.aaa(50260)), 1, 0) = DriveQueue.ReduceProject(50268) And If(Not (System1 >= DriveQueue.aaa(50272)), 1, 0) = DriveQueue.ReduceProject(50280) Or
                pfisch < DriveQueue.aaa(50284) And If(Not (valueb >= DriveQueue.aaa(50292)), 1, 0) = DriveQueue.ReduceProject(50300) And If(Not (Distance1 >= DriveQueue.aaa(50304)), 1, 0) = DriveQueue.ReduceProject(50312) And If(Not (System1 >= DriveQueue.aaa(50316)), 1, 0) = DriveQueue.ReduceProject(50324) Or
                If(Not (pfisch >= DriveQueue.aaa(50328)), 1, 0) = DriveQueue.ReduceProject(50336) And If(Not (valueb >= DriveQueue.aaa(50340)), 1, 0) = DriveQueue.ReduceProject(50348) And If(Not (Distance1 >= DriveQueue.aaa(50352)), 1, 0) = DriveQueue.ReduceProject(50360) And If(Not (System1 >= DriveQueue.aaa(50364)), 1, 0) = DriveQueue.ReduceProject(50372) Then
                result = OptionsStream.ReduceProject(yvalue1, yvalue2)
            Else
                ' The Else catches every combination not listed above.
                result = OptionsStream.ReduceProject(yvalue1, yvalue2)
            End If
        Else
            ' Fallback returns Decimal.Zero; the dialog's answer is not used.
            Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
            result = Decimal.Zero
        End If
        Return result
    End Function

    ''' <summary>
    ''' Double counterpart of the routine above: feet comes from fifD over dD and inches from sdD
    ''' over sD, and each is replaced by a value built from yt when its inputs hit the tested
    ''' constants. The function name abb is the return variable and is preset at the top, so any
    ''' path that assigns nothing returns that preset value.
    ''' </summary>
    Public Function abb(ByVal dD As Double, ByVal fifD As Double, ByVal sD As Double, ByVal sdD As Double) As Double
        abb = DriveQueue.aaa(50376)
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo Then
            Dim feet As Double
            Dim inches As Double
            Dim feetPform As Boolean
            Dim inchesPform As Boolean
            ' yt is the base for every special-case value and lookup entry below, used as yt
            ' itself, yt over a constant, or a constant times yt over a constant.
            Dim yt As Double = DriveQueue.aaa(50384)
            If dD = DriveQueue.aaa(50392) And fifD > DriveQueue.aaa(50400) Then
                feet = yt / DriveQueue.aaa(50408)
                feetPform = DriveQueue.ReduceProject(50416) <> 0
            ElseIf dD = DriveQueue.aaa(50420) And fifD < DriveQueue.aaa(50428) Then
                feet = DriveQueue.aaa(50436) * yt / DriveQueue.aaa(50444)
                feetPform = DriveQueue.ReduceProject(50452) <> 0
            ElseIf If(Not (dD >= DriveQueue.aaa(50456)), 1, 0) = DriveQueue.ReduceProject(50464) And fifD = DriveQueue.aaa(50468) Then
                feet = DriveQueue.aaa(50476)
                feetPform = DriveQueue.ReduceProject(50484) <> 0
            ElseIf dD < DriveQueue.aaa(50488) And fifD = DriveQueue.aaa(50496) Then
                feet = yt
                feetPform = DriveQueue.ReduceProject(50504) <> 0
            Else
                ' Only this division can give a value outside the special set, so a feet from here
                ' can reach the table below only if its flag is True and the quotient happens to
                ' equal an entry exactly.
                feet = DirectoryDesigner.ReduceProject(fifD / dD)
                feetPform = DriveQueue.ReduceProject(50508) <> 0
            End If
            If sD = DriveQueue.aaa(50512) And sdD > DriveQueue.aaa(50520) Then
                inches = yt / DriveQueue.aaa(50528)
                inchesPform = DriveQueue.ReduceProject(50536) <> 0
            ElseIf sD = DriveQueue.aaa(50540) And sdD < DriveQueue.aaa(50548) Then
                inches = DriveQueue.aaa(50556) * yt / DriveQueue.aaa(50564)
                inchesPform = DriveQueue.ReduceProject(50572) <> 0
            ElseIf If(Not (sD >= DriveQueue.aaa(50576)), 1, 0) = DriveQueue.ReduceProject(50584) And sdD = DriveQueue.aaa(50588) Then
                inches = DriveQueue.aaa(50596)
                inchesPform = DriveQueue.ReduceProject(50604) <> 0
            ElseIf sD < DriveQueue.aaa(50608) And sdD = DriveQueue.aaa(50616) Then
                inches = yt
                inchesPform = DriveQueue.ReduceProject(50624) <> 0
            Else
                inches = DirectoryDesigner.ReduceProject(sdD / sD)
                inchesPform = DriveQueue.ReduceProject(50628) <> 0
            End If
            ' When both flags are True, the result is looked up by exact equality on the (feet,
            ' inches) pair. Double = matches only bit-identical values, so an entry fires only
            ' when its expression computes exactly what the special case stored. No Else follows,
            ' so an unmatched pair keeps abb's preset value.
            If feetPform And inchesPform Then
                If feet = DriveQueue.aaa(50632) And inches = DriveQueue.aaa(50640) Then
                    abb = yt / DriveQueue.aaa(50648)
                ElseIf feet = DriveQueue.aaa(50656) And inches = yt / DriveQueue.aaa(50664) Then
                    abb = DriveQueue.aaa(50672) * yt / DriveQueue.aaa(50680)
                ElseIf feet = DriveQueue.aaa(50688) And inches = yt Then
                    abb = DriveQueue.aaa(50696)
                ElseIf feet = DriveQueue.aaa(50704) And inches = DriveQueue.aaa(50712) * yt / DriveQueue.aaa(50720) Then
                    abb = yt / DriveQueue.aaa(50728)
                ElseIf feet = yt / DriveQueue.aaa(50736) And inches = DriveQueue.aaa(50744) Then
                    abb = DriveQueue.aaa(50752) * yt / DriveQueue.aaa(50760)
                ElseIf feet = yt / DriveQueue.aaa(50768) And inches = yt / DriveQueue.aaa(50776) Then
                    abb = yt
                ElseIf feet = yt / DriveQueue.aaa(50784) And inches = yt Then
                    abb = DriveQueue.aaa(50792) * yt / DriveQueue.aaa(50800)
                ElseIf feet = yt / DriveQueue.aaa(50808) And inches = DriveQueue.aaa(50816) * yt / DriveQueue.aaa(50824) Then
                    abb = yt / DriveQueue.aaa(50832)
                ElseIf feet = yt And inches = DriveQueue.aaa(50840) Then
                    abb = yt
                ElseIf feet = yt And inches = yt / DriveQueue.aaa(50848) Then
                    abb = DriveQueue.aaa(50856) * yt / DriveQueue.aaa(50864)
                ElseIf feet = yt And inches = yt Then
                    abb = DriveQueue.aaa(50872) * yt / DriveQueue.aaa(50880)
                ElseIf feet = yt And inches = DriveQueue.aaa(50888) * yt / DriveQueue.aaa(50896) Then
                    abb = DriveQueue.aaa(50904) * yt / DriveQueue.aaa(50912)
                ElseIf feet = DriveQueue.aaa(50920) * yt / DriveQueue.aaa(50928) And inches = DriveQueue.aaa(50936) Then
                    abb = yt / DriveQueue.aaa(50944)
                ElseIf feet = DriveQueue.aaa(50952) * yt / DriveQueue.aaa(50960) And inches = yt / DriveQueue.aaa(50968) Then
                    abb = DriveQueue.aaa(50976) * yt / DriveQueue.aaa(50984)
                ElseIf feet = DriveQueue.aaa(50992) * yt / DriveQueue.aaa(51000) And inches = yt Then
                    abb = DriveQueue.aaa(51008) * yt / DriveQueue.aaa(51016)
                ElseIf feet = DriveQueue.aaa(51024) * yt / DriveQueue.aaa(51032) And inches = DriveQueue.aaa(51040) * yt / DriveQueue.aaa(51048) Then
                    abb = DriveQueue.aaa(51056)
                End If
            ElseIf fifD < DriveQueue.aaa(51064) And If(Not (sdD >= DriveQueue.aaa(51072)), 1, 0) = DriveQueue.ReduceProject(51080) And dD < DriveQueue.aaa(51084) And sD < DriveQueue.aaa(51092) Or
                fifD < DriveQueue.aaa(51100) And sdD < DriveQueue.aaa(51108) And dD < DriveQueue.aaa(51116) And sD < DriveQueue.aaa(51124) Or
                If(Not (fifD >= DriveQueue.aaa(51132)), 1, 0) = DriveQueue.ReduceProject(51140) And If(Not (sdD >= DriveQueue.aaa(51144)), 1, 0) = DriveQueue.ReduceProject(51152) And dD < DriveQueue.aaa(51156) And sD < DriveQueue.aaa(51164) Or
                If(Not (fifD >= DriveQueue.aaa(51172)), 1, 0) = DriveQueue.ReduceProject(51180) And sdD < DriveQueue.aaa(51184) And dD < DriveQueue.aaa(51192) And sD < DriveQueue.aaa(51200) Then
                ' Reached when the flags are not both True. The sum is divided by a constant, and
                ' the term added to it depends on inchesPform: a constant times yt over a
                ' constant, or a constant times yt.
                If Not inchesPform Then
                    abb = (feet + inches) / DriveQueue.aaa(51208) + DriveQueue.aaa(51216) * yt / DriveQueue.aaa(51224)
                Else
                    abb = (feet + inches) / DriveQueue.aaa(51232) + DriveQueue.aaa(51240) * yt
                End If
            ElseIf If(Not (fifD >= DriveQueue.aaa(51248)), 1, 0) = DriveQueue.ReduceProject(51256) And sdD < DriveQueue.aaa(51260) And dD < DriveQueue.aaa(51268) And If(Not (sD >= DriveQueue.aaa(51276)), 1, 0) = DriveQueue.ReduceProject(51284) Or
                If(Not (fifD >= DriveQueue.aaa(51288)), 1, 0) = DriveQueue.ReduceProject(51296) And sdD < DriveQueue.aaa(51300) And If(Not (dD >= DriveQueue.aaa(51308)), 1, 0) = DriveQueue.ReduceProject(51316) And sD < DriveQueue.aaa(51320) And feet > inches Or
                fifD < DriveQueue.aaa(51328) And If(Not (sdD >= DriveQueue.aaa(51336)), 1, 0) = DriveQueue.ReduceProject(51344) And If(Not (dD >= DriveQueue.aaa(51348)), 1, 0) = DriveQueue.ReduceProject(51356) And sD < DriveQueue.aaa(51360) And feet > inches Or
                fifD < DriveQueue.aaa(51368) And If(Not (sdD >= DriveQueue.aaa(51376)), 1, 0) = DriveQueue.ReduceProject(51384) And dD < DriveQueue.aaa(51388) And If(Not (sD >= DriveQueue.aaa(51396)), 1, 0) = DriveQueue.ReduceProject(51404) And feet < inches Or
                If(Not (fifD >= DriveQueue.aaa(51408)), 1, 0) = DriveQueue.ReduceProject(51416) And If(Not (sdD >= DriveQueue.aaa(51420)), 1, 0) = DriveQueue.ReduceProject(51428) And dD < DriveQueue.aaa(51432) And If(Not (sD >= DriveQueue.aaa(51440)), 1, 0) = DriveQueue.ReduceProject(51448) Or
                If(Not (fifD >= DriveQueue.aaa(51452)), 1, 0) = DriveQueue.ReduceProject(51460) And If(Not (sdD >= DriveQueue.aaa(51464)), 1, 0) = DriveQueue.ReduceProject(51472) And If(Not (dD >= DriveQueue.aaa(51476)), 1, 0) = DriveQueue.ReduceProject(51484) And sD < DriveQueue.aaa(51488) Then
                ' This group also divides feet plus inches by a constant, then adds yt itself;
                ' some alternatives also require feet to be greater or less than inches.
                abb = (feet + inches) / DriveQueue.aaa(51496) + yt
            ElseIf If(Not (fifD >= DriveQueue.aaa(51504)), 1, 0) = DriveQueue.ReduceProject(51512) And sdD < DriveQueue.aaa(51516) And If(Not (dD >= DriveQueue.aaa(51524)), 1, 0) = DriveQueue.ReduceProject(51532) And If(Not (sD >= DriveQueue.aaa(51536)), 1, 0) = DriveQueue.ReduceProject(51544) Or
                fifD < DriveQueue.aaa(51548) And sdD < DriveQueue.aaa(51556) And If(Not (dD >= DriveQueue.aaa(51564)), 1, 0) = DriveQueue.ReduceProject(51572) And If(Not (sD >= DriveQueue.aaa(51576)), 1, 0) = DriveQueue.ReduceProject(51584) Or
                fifD < DriveQueue.aaa(51588) And If(Not (sdD >= DriveQueue.aaa(51596)), 1, 0) = DriveQueue.ReduceProject(51604) And If(Not (dD >= DriveQueue.aaa(51608)), 1, 0) = DriveQueue.ReduceProject(51616) And If(Not (sD >= DriveQueue.aaa(51620)), 1, 0) = DriveQueue.ReduceProject(51628) Or
                If(Not (fifD >= DriveQueue.aaa(51632)), 1, 0) = DriveQueue.ReduceProject(51640) And If(Not (sdD >= DriveQueue.aaa(51644)), 1, 0) = DriveQueue.ReduceProject(51652) And If(Not (dD >= DriveQueue.aaa(51656)), 1, 0) = DriveQueue.ReduceProject(51664) And If(Not (sD >= DriveQueue.aaa(51668)), 1, 0) = DriveQueue.ReduceProject(51676) Then
                ' Same shape, but the added term is yt over a constant.
                abb = (feet + inches) / DriveQueue.aaa(51680) + yt / DriveQueue.aaa(51688)
            Else
                ' No added term: the Else only scales the sum.
                abb = (feet + inches) / DriveQueue.aaa(51696)
            End If
        Else
            ' Fallback returns a fixed DriveQueue.aaa value.
            Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
            abb = DriveQueue.aaa(51704)
        End If
        Return abb
    End Function
#End Region
#End Region
#End Region

    ''' <summary>
    ''' List version of the first search: cost uses each element's lockInitialized value minus item,
    ''' and the upper bound comes from MenuItemResolver.ReduceProject(arr), not from n. As in the
    ''' array version, the seed is a real element and ties keep the earliest index.
    ''' </summary>
    Public Function ReduceProject(ByRef arr As List(Of AssemblyScope), ByVal n As Integer, ByVal item As Double) As Integer
        If Not ContextDictionary.fo Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        Dim result As Integer
        Dim i As Integer
        Dim imincost As Integer
        Dim cost As Double
        Dim mincost As Double
        Dim answer As DialogResult
        If ContextDictionary.fo Then
            'find min cost
            mincost = ClientDesigner.ReduceProject(ImageService.ReduceProject(arr, DriveQueue.ReduceProject(51712)).lockInitialized - item)
            imincost = DriveQueue.ReduceProject(51716)
            ' The bound is read once when the For starts, so the list must not shrink while this
            ' loop runs.
            For i = DriveQueue.ReduceProject(51720) To MenuItemResolver.ReduceProject(arr) - DriveQueue.ReduceProject(51724) Step DriveQueue.ReduceProject(51728)
                cost = ClientDesigner.ReduceProject(ImageService.ReduceProject(arr, i).lockInitialized - item)
                If cost < mincost Then
                    mincost = cost
                    imincost = i
                End If
            Next
            result = imincost
        Else
            ' Fallback returns a fixed DriveQueue index whatever arr holds.
            answer = ConfigDesigner.ReduceProject(New ViewCollection())
            result = DriveQueue.ReduceProject(51732)
        End If
        Return result
    End Function

End Module
