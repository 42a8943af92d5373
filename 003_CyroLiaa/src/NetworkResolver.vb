' Formats numbers and angles as text and checks item records, all from values and strings fetched
' at run time from SolutionSite and VectorDesigner. Each non-private function first checks
' Builder.fo, calls DialogList.ReduceProject() if it is unset, and checks again; if it is still
' unset, it passes a new ToolboxSite to ContextManager and returns a fallback value without doing
' its work. The angle formatters read a precision and a style from unit info, with abd turning the
' style name into an integer. They split a value into whole units, minutes and seconds, carry
' rounded overflow upward, and build the text in one of three layouts. The private precision
' overload supplies the format string used for every number with a fraction.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports System.Math
Imports Autodesk.AutoCAD.ApplicationServices

''' <summary>
''' Holds no fields, so the only state shared between calls is Builder.fo and whatever the called
''' helpers keep.
''' </summary>
Module NetworkResolver

    ''' <summary>
    ''' Compares the lockInitialized field of the item at index with the item a fetched offset
    ''' before it, and returns one of two fetched booleans for differ and equal.
    ''' </summary>
    Function ReduceProject(ByVal items As FileEventArgs(), ByVal index As Long) As Boolean
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim lastIndex As Integer = items.Length - SolutionSite.ReduceProject(51744)
            ' When index equals the fetched start value, the function returns at once and never
            ' reads the earlier neighbour. That neighbour's position would be index minus the
            ' offset.
            If index = SolutionSite.ReduceProject(51748) Then
                Return CBool(SolutionSite.ReduceProject(51752))
            End If
            ' The element read here is index minus the fetched offset. A position below zero
            ' throws IndexOutOfRangeException.
            If items(CInt(index)).lockInitialized <> items(CInt(index - SolutionSite.ReduceProject(51756))).lockInitialized Then
                Return CBool(SolutionSite.ReduceProject(51760))
            Else
                Return CBool(SolutionSite.ReduceProject(51764))
            End If
        Else
            ' This runs when Builder.fo is still unset after DialogList.ReduceProject(). It gives
            ' up on the comparison and returns the fallback boolean.
            ContextManager.ReduceProject(New ToolboxSite())
            Return CBool(SolutionSite.ReduceProject(51768))
        End If
    End Function

    ''' <summary>
    ''' Mirrors the function above but looks at the item a fetched offset after index rather than
    ''' before it.
    ''' </summary>
    Function OrderBookmark(ByVal items As FileEventArgs(), ByVal index As Long) As Boolean
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim lastIndex As Integer = items.Length - SolutionSite.ReduceProject(51772)
            ' lastIndex is items.Length minus a fetched amount. Returning here keeps the later
            ' read of index plus the offset away from positions at the end of the array.
            If index = lastIndex Then
                Return CBool(SolutionSite.ReduceProject(51776))
            End If
            ' Raises IndexOutOfRangeException if index plus the offset reaches items.Length. The
            ' lastIndex check above is the only guard against that.
            If items(CInt(index)).lockInitialized <> items(CInt(index + SolutionSite.ReduceProject(51780))).lockInitialized Then
                Return CBool(SolutionSite.ReduceProject(51784))
            Else
                Return CBool(SolutionSite.ReduceProject(51788))
            End If
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return CBool(SolutionSite.ReduceProject(51792))
        End If
    End Function

    ''' <summary>
    ''' Test if the search attributes are all at their default values.
    ''' </summary>
    Function ReduceProject(ByVal attributes As ResourceService) As Boolean
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            ' empty is declared as Nothing, and each field of attributes is compared with the same
            ' field of empty.
            Dim empty As ResourceService = Nothing
            ' Compares fifteen fields in all. urlInstance, Count, FirstNumber, windowCollection,
            ' SecondNumber and outputID use plain equality. FirstItem and SecondItem go through
            ' PartitionDesigner. The string-like fields go through DomainManager, and each of
            ' those results is tested against a fetched value. Fourteen nested DialogService calls
            ' fold the results in pairs, and ComponentToken turns the final fold into the branch
            ' condition.
            If ComponentToken.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                DialogService.ReduceProject( _
                attributes.urlInstance = empty.urlInstance, _
                PartitionDesigner.ReduceProject(attributes.FirstItem, empty.FirstItem, CBool(SolutionSite.ReduceProject(51796)))), _
                DomainManager.ReduceProject(attributes.optionsInstance, empty.optionsInstance, CBool(SolutionSite.ReduceProject(51800))) = SolutionSite.ReduceProject(51804)), _
                DomainManager.ReduceProject(attributes.SecondText, empty.SecondText, CBool(SolutionSite.ReduceProject(51808))) = SolutionSite.ReduceProject(51812)), _
                attributes.Count = empty.Count), _
                PartitionDesigner.ReduceProject(attributes.SecondItem, empty.SecondItem, CBool(SolutionSite.ReduceProject(51816)))), _
                DomainManager.ReduceProject(attributes.wrapperSet, empty.wrapperSet, CBool(SolutionSite.ReduceProject(51820))) = SolutionSite.ReduceProject(51824)), _
                DomainManager.ReduceProject(attributes.Label, empty.Label, CBool(SolutionSite.ReduceProject(51828))) = SolutionSite.ReduceProject(51832)), _
                DomainManager.ReduceProject(attributes.logSet, empty.logSet, CBool(SolutionSite.ReduceProject(51836))) = SolutionSite.ReduceProject(51840)), _
                DomainManager.ReduceProject(attributes.FirstText, empty.FirstText, CBool(SolutionSite.ReduceProject(51844))) = SolutionSite.ReduceProject(51848)), _
                DomainManager.ReduceProject(attributes.lockInitialized, empty.lockInitialized, CBool(SolutionSite.ReduceProject(51852))) = SolutionSite.ReduceProject(51856)), _
                attributes.FirstNumber = empty.FirstNumber), _
                attributes.windowCollection = empty.windowCollection), _
                attributes.SecondNumber = empty.SecondNumber), _
                attributes.outputID = empty.outputID)) Then
                ' The two branch results are fetched values, so the boolean that means "all
                ' defaults" is decided by SolutionSite and not by a literal.
                Return CBool(SolutionSite.ReduceProject(51860))
            Else
                Return CBool(SolutionSite.ReduceProject(51864))
            End If
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return CBool(SolutionSite.ReduceProject(51868))
        End If
    End Function

    ''' <summary>
    ''' Formats a number. The plain path only rounds and converts it. The other path asks unitInfo
    ''' for a precision and picks one of seven format strings to match.
    ''' </summary>
    Function ReduceProject(ByVal value As Double, ByVal unitInfo As Object, Optional ByVal asPlainNumber As Boolean = False) As String
        If Not Builder.fo Then DialogList.ReduceProject()
        Dim result As String
        If Builder.fo Then
            ' The plain path skips unitInfo completely, so unitInfo may be anything when
            ' asPlainNumber is True.
            If asPlainNumber Then
                Dim rounded As Double = NodeList.ReduceProject(value)
                Return SelectionProvider.ReduceProject(rounded)
            End If
            ' Builds the argument array for the lookup on unitInfo. Its length and its one filled
            ' slot both come from SolutionSite.
            Dim args As Object() = New Object(SolutionSite.ReduceProject(51872) - 1) {}
            args(SolutionSite.ReduceProject(51876)) = SolutionSite.ReduceProject(51880)
            ' Asks ConfigStack for a property of unitInfo using the argument array. The result is
            ' an Object and is compared only through AssistantAttribute below.
            Dim precision As Object = ConfigStack.ReduceProject(unitInfo, args, Nothing)
            Dim formatted As String
            ' The seven tests run in order, and the first match wins. The format strings are the
            ' same ones the private precision overload uses for cases 0 to 6, in the same order.
            If AssistantAttribute.ReduceProject(precision, SolutionSite.ReduceProject(51884), CBool(SolutionSite.ReduceProject(51888))) Then
                formatted = StreamStack.ReduceProject(value, _
                VectorDesigner.ReduceProject(12778))
            ElseIf AssistantAttribute.ReduceProject(precision, SolutionSite.ReduceProject(51892), CBool(SolutionSite.ReduceProject(51896))) Then
                formatted = StreamStack.ReduceProject(value, _
                VectorDesigner.ReduceProject(12783))
            ElseIf AssistantAttribute.ReduceProject(precision, SolutionSite.ReduceProject(51900), CBool(SolutionSite.ReduceProject(51904))) Then
                formatted = StreamStack.ReduceProject(value, _
                VectorDesigner.ReduceProject(12794))
            ElseIf AssistantAttribute.ReduceProject(precision, SolutionSite.ReduceProject(51908), CBool(SolutionSite.ReduceProject(51912))) Then
                formatted = StreamStack.ReduceProject(value, _
                VectorDesigner.ReduceProject(12809))
            ElseIf AssistantAttribute.ReduceProject(precision, SolutionSite.ReduceProject(51916), CBool(SolutionSite.ReduceProject(51920))) Then
                formatted = StreamStack.ReduceProject(value, _
                VectorDesigner.ReduceProject(12828))
            ElseIf AssistantAttribute.ReduceProject(precision, SolutionSite.ReduceProject(51924), CBool(SolutionSite.ReduceProject(51928))) Then
                formatted = StreamStack.ReduceProject(value, _
                VectorDesigner.ReduceProject(12851))
            ElseIf AssistantAttribute.ReduceProject(precision, SolutionSite.ReduceProject(51932), CBool(SolutionSite.ReduceProject(51936))) Then
                formatted = StreamStack.ReduceProject(value, _
                VectorDesigner.ReduceProject(12878))
            Else
                ' A precision that matches none of the seven tests gets the same format string as
                ' the third branch. The private overload does the same for case 2.
                formatted = StreamStack.ReduceProject(value, _
                VectorDesigner.ReduceProject(12794))
            End If
            ' The formatted text is passed through ControlInvoker with two more fetched strings
            ' before it is returned.
            result = ControlInvoker.ReduceProject(formatted, VectorDesigner.ReduceProject(12909), VectorDesigner.ReduceProject(7753))
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            result = VectorDesigner.ReduceProject(12912)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Turns an integer precision straight into a format string, with no Builder.fo check. The
    ''' angle formatters call it for every part of a value that has a fraction.
    ''' </summary>
    Private Function ReduceProject(ByVal value As Double _
                                   , ByVal precision As Integer) As String
        ' Precision 4, for example, uses the string at 12828. Precision 9 or -1 reaches Case Else
        ' and uses the case 2 string.
        Select Case precision
            Case 0
                Return StreamStack.ReduceProject(value, _
                                VectorDesigner.ReduceProject(12778))
            Case 1
                Return StreamStack.ReduceProject(value, _
                                VectorDesigner.ReduceProject(12783))
            Case 2
                Return StreamStack.ReduceProject(value, _
                                VectorDesigner.ReduceProject(12794))
            Case 3
                Return StreamStack.ReduceProject(value, _
                                VectorDesigner.ReduceProject(12809))
            Case 4
                Return StreamStack.ReduceProject(value, _
                                VectorDesigner.ReduceProject(12828))
            Case 5
                Return StreamStack.ReduceProject(value, _
                                VectorDesigner.ReduceProject(12851))
            Case 6
                Return StreamStack.ReduceProject(value, _
                                VectorDesigner.ReduceProject(12878))
            Case Else
                Return StreamStack.ReduceProject(value, _
                                VectorDesigner.ReduceProject(12794))
        End Select
    End Function

    ''' <summary>
    ''' Sends a value to an angle formatter based on a kind read from unitInfo. It returns "" when
    ''' the kind matches neither fetched string.
    ''' </summary>
    Function ReduceProject(ByVal value As Double, ByVal unitInfo As Object) As String
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim formatted As String = ""
            Dim args As Object() = New Object(SolutionSite.ReduceProject(51940) - 1) {}
            args(SolutionSite.ReduceProject(51944)) = SolutionSite.ReduceProject(51948)
            ' Reads the kind from unitInfo with the same ConfigStack lookup that reads precision
            ' elsewhere, using its own fetched argument values.
            Dim kind As Object = ConfigStack.ReduceProject(unitInfo, args, Nothing)
            If AssistantAttribute.ReduceProject(kind, VectorDesigner.ReduceProject(12973), CBool(SolutionSite.ReduceProject(51952))) Then

                ' The cast to Object() selects the private OrderBookmark overload, the bearing
                ' formatter. If unitInfo is not an object array, CType throws
                ' InvalidCastException.
                formatted = OrderBookmark(value, CType(unitInfo, Object()))

            ElseIf AssistantAttribute.ReduceProject(kind, VectorDesigner.ReduceProject(12990), CBool(SolutionSite.ReduceProject(51956))) Then

                ' unitInfo goes through CommandTable first. The static type CommandTable returns
                ' decides which OrderBookmark overload is called.
                formatted = OrderBookmark(value, CommandTable.ReduceProject(unitInfo))
            End If
            ' formatted starts as "", so an unmatched kind returns an empty string and not
            ' Nothing.
            Return formatted
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return VectorDesigner.ReduceProject(12912)
        End If

    End Function


    ''' <summary>
    ''' Formats a value as whole units, minutes and seconds. It reads precision and style from
    ''' unitInfo through ConfigStack lookups, not from array slots. It has no sign handling and no
    ''' range wrapping.
    ''' </summary>
    Function OrderBookmark(ByVal value As Double, ByVal unitInfo As Object) As String
        Dim result As String = ""
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            ' divisor is a fetched factor times the result of TreeNodeService on another fetched
            ' value. total scales value by a fetched factor and divides by divisor.
            Dim divisor As Double = SolutionSite.aaa(51960) * TreeNodeService.ReduceProject(SolutionSite.aaa(51968))
            Dim total As Double = value * SolutionSite.aaa(51976) / divisor
            ' wholeUnits is an integer taken from total through ActivatorAttribute and NodeList.
            ' If total lies outside the Integer range, CInt throws OverflowException.
            Dim wholeUnits As Integer = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(total)))
            Dim unitFraction As Double = total - wholeUnits
            ' Each level scales the previous fraction by a fetched factor, keeps the integer part
            ' and passes the rest down. For example, a total of 12.75 whose integer part comes out
            ' as 12 leaves unitFraction 0.75 for the minutes step.
            Dim wholeMinutes As Integer = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(unitFraction * SolutionSite.aaa(51984))))
            Dim minuteFraction As Double = unitFraction * SolutionSite.aaa(51992) - wholeMinutes
            Dim wholeSeconds As Integer = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(minuteFraction * SolutionSite.aaa(52000))))
            Dim secondFraction As Double = minuteFraction * SolutionSite.aaa(52008) - wholeSeconds

            ' Two separate argument arrays are built so that precision and style each come from
            ' their own lookup on unitInfo. The style text is converted to an integer by abd.
            Dim args As Object() = New Object(SolutionSite.ReduceProject(52016) - 1) {}
            args(SolutionSite.ReduceProject(52020)) = SolutionSite.ReduceProject(52024)
            Dim precision As Integer = FormType.ReduceProject(CommandTable.ReduceProject(ConfigStack.ReduceProject(unitInfo, args, Nothing)))
            args = New Object(SolutionSite.ReduceProject(52028) - 1) {}
            args(SolutionSite.ReduceProject(52032)) = SolutionSite.ReduceProject(52036)
            Dim style As Integer = abd(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(unitInfo, args, Nothing)))
            ' rounding is a fetched value divided by what ActionStack returns for a fetched base
            ' and precision. It is the amount added before a fraction is tested for carrying.
            Dim rounding As Double = SolutionSite.aaa(52040) / ActionStack.ReduceProject(SolutionSite.aaa(52048), precision)
            ' When the seconds fraction plus rounding passes the fetched threshold and the style
            ' matches, the seconds are recomputed with rounding included and their fraction is
            ' reset. And evaluates both sides every time.
            If secondFraction + rounding > SolutionSite.aaa(52056) And style = SolutionSite.ReduceProject(52064) Then
                wholeSeconds = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(minuteFraction * SolutionSite.aaa(52068) + rounding)))
                secondFraction = SolutionSite.aaa(52076)
            End If
            ' Same carry test one level up, applied to the minutes when the style matches a
            ' fetched value.
            If minuteFraction + rounding > SolutionSite.aaa(52084) And style = SolutionSite.ReduceProject(52092) Then
                wholeMinutes = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(unitFraction * SolutionSite.aaa(52096) + rounding)))
                minuteFraction = SolutionSite.aaa(52104)
            End If
            ' Seconds are carried into minutes before minutes are carried into units. A carry into
            ' minutes can then reach the limit and trigger the units carry too; in the reverse
            ' order, that second carry would be missed.
            If wholeSeconds = SolutionSite.ReduceProject(52112) Then
                wholeMinutes += SolutionSite.ReduceProject(52116)
                wholeSeconds = SolutionSite.ReduceProject(52120)
            End If
            If wholeMinutes = SolutionSite.ReduceProject(52124) Then
                wholeUnits += SolutionSite.ReduceProject(52128)
                wholeMinutes = SolutionSite.ReduceProject(52132)
            End If
            ' The style is shifted by a fetched offset, so only offsets 0, 1 and 2 produce text.
            ' Any other style leaves result as "".
            Select Case style - SolutionSite.ReduceProject(52136)
                Case 0
                    result = NodeSerializer.ReduceProject _
                (ReduceProject(wholeUnits + unitFraction, precision), ConditionSite.ReduceProject(ComponentFactory.ReduceProject _
                (SolutionSite.ReduceProject(52140))))
                ' Layout 1 prints the whole units, a symbol, then the minutes with their fraction
                ' and the string at 8195. The seconds are not shown.
                Case 1
                    result = AddinHelper.ReduceProject _
                    (ActivityScope.ReduceProject(wholeUnits), ConditionSite.ReduceProject(ComponentFactory.ReduceProject _
                    (SolutionSite.ReduceProject(52144))), ReduceProject(wholeMinutes + minuteFraction, precision), VectorDesigner.ReduceProject(8195))
                ' Layout 2 joins six parts through ClientLayout. The string at 8195 follows the
                ' minutes here as well, and the string at 7264 follows the seconds.
                Case 2
                    Dim parts As String() = New String(SolutionSite.ReduceProject(52148) - 1) {}
                    parts(SolutionSite.ReduceProject(52152)) = ActivityScope.ReduceProject(wholeUnits)
                    parts(SolutionSite.ReduceProject(52156)) = ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(52160)))
                    parts(SolutionSite.ReduceProject(52164)) = ActivityScope.ReduceProject(wholeMinutes)
                    parts(SolutionSite.ReduceProject(52168)) = VectorDesigner.ReduceProject(8195)
                    parts(SolutionSite.ReduceProject(52172)) = ReduceProject(wholeSeconds + secondFraction, precision)
                    parts(SolutionSite.ReduceProject(52176)) = VectorDesigner.ReduceProject(7264)
                    result = ClientLayout.ReduceProject(parts)
            End Select
        Else
            ' The fallback returns directly and skips the final Return result.
            ContextManager.ReduceProject(New ToolboxSite())
            Return VectorDesigner.ReduceProject(12912)
        End If

        Return result

    End Function

    ''' <summary>
    ''' Maps three unit names to replacement text through DomainManager comparisons and returns any
    ''' other name unchanged.
    ''' </summary>
    Function ReduceProject(ByVal unitName As String) As String
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            If DomainManager.ReduceProject(unitName, VectorDesigner.ReduceProject(13015), CBool(SolutionSite.ReduceProject(52180))) = SolutionSite.ReduceProject(52184) Then
                Return VectorDesigner.ReduceProject(13040)
            ElseIf DomainManager.ReduceProject(unitName, VectorDesigner.ReduceProject(13095), CBool(SolutionSite.ReduceProject(52188))) = SolutionSite.ReduceProject(52192) Then
                Return VectorDesigner.ReduceProject(13120)
            ElseIf DomainManager.ReduceProject(unitName, VectorDesigner.ReduceProject(13165), CBool(SolutionSite.ReduceProject(52196))) = SolutionSite.ReduceProject(52200) Then
                Return VectorDesigner.ReduceProject(13190)
            Else
                ' A name that matches none of the three comparisons comes back as it was passed,
                ' including an empty string.
                Return unitName
            End If
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return VectorDesigner.ReduceProject(12912)
        End If
    End Function

    ''' <summary>
    ''' Signed version of the unit, minute and second formatter. It reads precision and style from
    ''' fixed slots of the unitInfo array and wraps large totals back into range before splitting.
    ''' </summary>
    Function ReduceProject(ByVal value As Double, ByVal unitInfo As Object()) As String
        Dim result As String = ""
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim sign As Integer
            ' The sign is taken from the raw value before total is derived. It is applied to the
            ' whole units (with their fraction in style 0), so minutes and seconds are always
            ' printed without it.
            If value < SolutionSite.aaa(52204) Then
                sign = SolutionSite.ReduceProject(52212)
            Else
                sign = SolutionSite.ReduceProject(52216)
            End If
            ' total comes from EditorSerializer applied to value and not from the divide-and-scale
            ' step used in the Object overload.
            Dim total As Double = EditorSerializer.ReduceProject(value)
            ' Large totals are wrapped back into range by subtracting a whole multiple found with
            ' integer division of the truncated total. CLng throws OverflowException for totals
            ' beyond the Long range.
            If total >= SolutionSite.aaa(52220) Then total -= (SolutionSite.ReduceProject(52228) * _
                (CLng(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(total))) \ SolutionSite.ReduceProject(52232)))
            ' The split and carry steps below match the Object overload step for step, but use
            ' their own fetched factors and thresholds.
            Dim wholeUnits As Integer = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(total)))
            Dim unitFraction As Double = total - wholeUnits
            Dim wholeMinutes As Integer = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(unitFraction * SolutionSite.aaa(52236))))
            Dim minuteFraction As Double = unitFraction * SolutionSite.aaa(52244) - wholeMinutes
            Dim wholeSeconds As Integer = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(minuteFraction * SolutionSite.aaa(52252))))
            Dim secondFraction As Double = minuteFraction * SolutionSite.aaa(52260) - wholeSeconds

            ' Precision and style come from two fetched positions in unitInfo. An array shorter
            ' than either position throws IndexOutOfRangeException.
            Dim precision As Integer = FormType.ReduceProject(CommandTable.ReduceProject(unitInfo(SolutionSite.ReduceProject(52268))))
            Dim style As Integer = abd(SelectionSerializer.ReduceProject(unitInfo(SolutionSite.ReduceProject(52272))))
            ' rounding depends on precision through ActionStack, so a different precision changes
            ' how readily a fraction carries into the next whole value.
            Dim rounding As Double = SolutionSite.aaa(52276) / ActionStack.ReduceProject(SolutionSite.aaa(52284), precision)
            ' Each carry recomputes the integer from the fraction one level up with rounding
            ' added, then resets the lower fraction to a fetched value. Any remainder at that
            ' level is dropped from the text.
            If secondFraction + rounding > SolutionSite.aaa(52292) And style = SolutionSite.ReduceProject(52300) Then
                wholeSeconds = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(minuteFraction * SolutionSite.aaa(52304) + rounding)))
                secondFraction = SolutionSite.aaa(52312)
            End If
            If minuteFraction + rounding > SolutionSite.aaa(52320) And style = SolutionSite.ReduceProject(52328) Then
                wholeMinutes = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(unitFraction * SolutionSite.aaa(52332) + rounding)))
                minuteFraction = SolutionSite.aaa(52340)
            End If
            ' Carries run seconds first and minutes second, so a seconds carry that fills the
            ' minutes still reaches the whole units.
            If wholeSeconds = SolutionSite.ReduceProject(52348) Then
                wholeMinutes += SolutionSite.ReduceProject(52352)
                wholeSeconds = SolutionSite.ReduceProject(52356)
            End If
            If wholeMinutes = SolutionSite.ReduceProject(52360) Then
                wholeUnits += SolutionSite.ReduceProject(52364)
                wholeMinutes = SolutionSite.ReduceProject(52368)
            End If
            ' Only the whole-unit part carries the sign in all three styles; in style 0 that part
            ' includes its fraction. When the whole units are zero, styles 1 and 2 get the sign as a
            ' prefix after the Select Case.
            Select Case style - SolutionSite.ReduceProject(52372)
                Case 0
                    result = NodeSerializer.ReduceProject _
                (ReduceProject(sign * (wholeUnits + unitFraction), precision), ConditionSite.ReduceProject(ComponentFactory.ReduceProject _
                (SolutionSite.ReduceProject(52376))))
                ' sign times wholeUnits is 0 when the whole units are zero, so the minus sign is
                ' lost in this layout. The prefix check after the Select Case restores it.
                Case 1
                    result = AddinHelper.ReduceProject _
                    (ActivityScope.ReduceProject(sign * wholeUnits), ConditionSite.ReduceProject(ComponentFactory.ReduceProject _
                    (SolutionSite.ReduceProject(52380))), ReduceProject(wholeMinutes + minuteFraction, precision), VectorDesigner.ReduceProject(8195))
                Case 2
                    Dim parts As String() = New String(SolutionSite.ReduceProject(52384) - 1) {}
                    parts(SolutionSite.ReduceProject(52388)) = ActivityScope.ReduceProject(sign * wholeUnits)
                    parts(SolutionSite.ReduceProject(52392)) = ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(52396)))
                    parts(SolutionSite.ReduceProject(52400)) = ActivityScope.ReduceProject(wholeMinutes)
                    parts(SolutionSite.ReduceProject(52404)) = VectorDesigner.ReduceProject(8195)
                    parts(SolutionSite.ReduceProject(52408)) = ReduceProject(wholeSeconds + secondFraction, precision)
                    parts(SolutionSite.ReduceProject(52412)) = VectorDesigner.ReduceProject(7264)
                    result = ClientLayout.ReduceProject(parts)
            End Select
            ' This checks wholeUnits after the carries. A negative value whose total rounds up to
            ' one whole unit already prints the sign through sign times wholeUnits, so it gets no
            ' extra "-".
            If value < SolutionSite.aaa(52204) And wholeUnits = 0 And style - SolutionSite.ReduceProject(52372) >= 1 And style - SolutionSite.ReduceProject(52372) <= 2 Then
                result = "-" & result
            End If
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return VectorDesigner.ReduceProject(12912)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Formats an angle as a bearing, measured from the nearest axis.
    ''' </summary>
    ''' <param name="angle">Angle to format</param>
    ''' <param name="unitInfo">Unit infos as a array of object</param>
    Private Function OrderBookmark(ByVal angle As Double, ByVal unitInfo As Object()) As String
        ' Holds the direction text and the result. An angle that hits none of the ranges below
        ' keeps direction as "" and is converted unchanged.
        Dim result As String = ""
        Dim direction As String = ""
        ' halfTurn is a fetched factor times TreeNodeService of a fetched value. Every boundary
        ' below is a multiple or fraction of it.
        Dim halfTurn As Double = SolutionSite.aaa(53160) * TreeNodeService.ReduceProject(SolutionSite.aaa(53168))
        ' Two exact angle values give a fixed string, skip the split, and go straight to the final
        ' Return. An angle only slightly off these values falls through to the range tests
        ' instead.
        If angle = SolutionSite.aaa(53176) Or angle = SolutionSite.aaa(53184) * halfTurn Then
            result = VectorDesigner.ReduceProject(13237)
        Else
            ' The first range keeps the angle as it is and only sets the direction text.
            If SolutionSite.aaa(53192) < angle And angle < halfTurn / SolutionSite.aaa(53200) Then
                direction = VectorDesigner.ReduceProject(13242)
            ElseIf angle = halfTurn / SolutionSite.aaa(53208) Then
                result = VectorDesigner.ReduceProject(13249)
                Return result
            ElseIf halfTurn / SolutionSite.aaa(53216) < angle And angle < halfTurn Then
                ' In this range the angle is reflected as halfTurn minus angle, so the printed
                ' amount is measured from the closer boundary.
                angle = halfTurn - angle
                direction = VectorDesigner.ReduceProject(13254)

            ElseIf angle = halfTurn Then
                result = VectorDesigner.ReduceProject(13261)
                Return result
            ElseIf halfTurn < angle And angle < halfTurn * SolutionSite.aaa(53224) / SolutionSite.aaa(53232) Then
                angle -= halfTurn
                direction = VectorDesigner.ReduceProject(13266)

            ElseIf angle = halfTurn * SolutionSite.aaa(53240) / SolutionSite.aaa(53248) Then
                result = VectorDesigner.ReduceProject(13273)
                Return result

            ElseIf halfTurn * SolutionSite.aaa(53256) / SolutionSite.aaa(53264) < angle And angle < SolutionSite.aaa(53272) * halfTurn Then
                angle = SolutionSite.aaa(53280) * halfTurn - angle
                direction = VectorDesigner.ReduceProject(13278)

            End If
            ' total rescales the reduced angle by a fetched factor divided by halfTurn. The split,
            ' rounding and carry steps then run the same way as in the other formatters.
            Dim total As Double = angle * SolutionSite.aaa(53288) / halfTurn
            Dim wholeUnits As Integer = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(total)))
            Dim unitFraction As Double = total - wholeUnits
            Dim wholeMinutes As Integer = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(unitFraction * SolutionSite.aaa(53296))))
            Dim minuteFraction As Double = unitFraction * SolutionSite.aaa(53304) - wholeMinutes
            Dim wholeSeconds As Integer = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(minuteFraction * SolutionSite.aaa(53312))))
            Dim secondFraction As Double = minuteFraction * SolutionSite.aaa(53320) - wholeSeconds

            ' Precision and style are read from fetched positions of unitInfo, so the same array
            ' layout as the signed formatter is expected.
            Dim precision As Integer = FormType.ReduceProject(CommandTable.ReduceProject(unitInfo(SolutionSite.ReduceProject(53328))))
            Dim style As Integer = abd(SelectionSerializer.ReduceProject(unitInfo(SolutionSite.ReduceProject(53332))))
            Dim rounding As Double = SolutionSite.aaa(53336) / ActionStack.ReduceProject(SolutionSite.aaa(53344), precision)
            If secondFraction + rounding > SolutionSite.aaa(53352) And style = SolutionSite.ReduceProject(53360) Then
                wholeSeconds = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(minuteFraction * SolutionSite.aaa(53364) + rounding)))
                secondFraction = SolutionSite.aaa(53372)
            End If
            If minuteFraction + rounding > SolutionSite.aaa(53380) And style = SolutionSite.ReduceProject(53388) Then
                wholeMinutes = CInt(NodeList.ReduceProject(ActivatorAttribute.ReduceProject(unitFraction * SolutionSite.aaa(53392) + rounding)))
                minuteFraction = SolutionSite.aaa(53400)
            End If
            If wholeSeconds = SolutionSite.ReduceProject(53408) Then
                wholeMinutes += SolutionSite.ReduceProject(53412)
                wholeSeconds = SolutionSite.ReduceProject(53416)
            End If
            ' The minutes carry runs after the seconds carry, so a cascade can raise wholeUnits by
            ' one.
            If wholeMinutes = SolutionSite.ReduceProject(53420) Then
                wholeUnits += SolutionSite.ReduceProject(53424)
                wholeMinutes = SolutionSite.ReduceProject(53428)
            End If
            Dim parts As String()
            ' A style outside offsets 0 to 2 leaves result as "", and the direction text is lost
            ' as well.
            Select Case style - SolutionSite.ReduceProject(53432)
                Case 0
                    ' Layout 0 combines the direction, the units with their fraction, and a suffix
                    ' through AssemblyAttribute, not through ClientLayout.
                    result = AssemblyAttribute.ReduceProject _
                (direction, ReduceProject(wholeUnits + unitFraction, precision), ConditionSite.ReduceProject _
                 (ComponentFactory.ReduceProject(SolutionSite.ReduceProject(53436))))
                ' Layouts 1 and 2 put the direction text in the first part, ahead of the whole
                ' units.
                Case 1
                    parts = New String(SolutionSite.ReduceProject(53440) - 1) {}
                    parts(SolutionSite.ReduceProject(53444)) = direction
                    parts(SolutionSite.ReduceProject(53448)) = ActivityScope.ReduceProject(wholeUnits)
                    parts(SolutionSite.ReduceProject(53452)) = ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(53456)))
                    parts(SolutionSite.ReduceProject(53460)) = ReduceProject(wholeMinutes + minuteFraction, precision)
                    parts(SolutionSite.ReduceProject(53464)) = VectorDesigner.ReduceProject(8195)
                    result = ClientLayout.ReduceProject(parts)
                Case 2
                    parts = New String(SolutionSite.ReduceProject(53468) - 1) {}
                    parts(SolutionSite.ReduceProject(53472)) = direction
                    parts(SolutionSite.ReduceProject(53476)) = ActivityScope.ReduceProject(wholeUnits)
                    parts(SolutionSite.ReduceProject(53480)) = ConditionSite.ReduceProject(ComponentFactory.ReduceProject(SolutionSite.ReduceProject(53484)))
                    parts(SolutionSite.ReduceProject(53488)) = ActivityScope.ReduceProject(wholeMinutes)
                    parts(SolutionSite.ReduceProject(53492)) = VectorDesigner.ReduceProject(8195)
                    parts(SolutionSite.ReduceProject(53496)) = ReduceProject(wholeSeconds + secondFraction, precision)
                    parts(SolutionSite.ReduceProject(53500)) = VectorDesigner.ReduceProject(7264)
                    result = ClientLayout.ReduceProject(parts)
            End Select
        End If
        ' Every path returns result here except the three exact-boundary strings, which return
        ' early.
        Return result

    End Function

    ''' <summary>
    ''' Turns a style name into an integer with three DomainManager comparisons against fetched
    ''' strings. Any other name gets a fourth fetched value. The formatters subtract a fetched
    ''' offset from the result to choose their layout.
    ''' </summary>
    Function abd(ByVal styleName As String) As Integer
        If Not Builder.fo Then DialogList.ReduceProject()
        If Builder.fo Then
            ' Comparisons run in order, so a name that matches more than one fetched string gets
            ' the first matching value.
            If DomainManager.ReduceProject(styleName, VectorDesigner.ReduceProject(13285), CBool(SolutionSite.ReduceProject(53504))) = SolutionSite.ReduceProject(53508) Then
                Return SolutionSite.ReduceProject(53512)
            ElseIf DomainManager.ReduceProject(styleName, VectorDesigner.ReduceProject(13308), CBool(SolutionSite.ReduceProject(53516))) = SolutionSite.ReduceProject(53520) Then
                Return SolutionSite.ReduceProject(53524)
            ElseIf DomainManager.ReduceProject(styleName, VectorDesigner.ReduceProject(13333), CBool(SolutionSite.ReduceProject(53528))) = SolutionSite.ReduceProject(53532) Then
                Return SolutionSite.ReduceProject(53536)
            Else
                ' An unknown or empty style name still returns a number. Whether it maps to a
                ' layout depends on the offset the caller subtracts.
                Return SolutionSite.ReduceProject(53540)
            End If
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return SolutionSite.ReduceProject(53544)
        End If
    End Function

End Module
