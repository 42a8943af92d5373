''' <summary>
''' Turns a Double into display text in one of several layouts, and answers a few yes-or-no
''' questions about items, all behind one gate. Every public function reads AddinManager.eo. When it
''' is false, the function calls Directory.NavigateReference and reads the flag again. If the flag
''' is still false, it shows a dialog through ProjectLayout and returns a fixed fallback instead of
''' doing its work. The formatters split a value into a whole part and two successive remainders,
''' adjust them with a tolerance based on precision, carry overflowing parts upward, and build text
''' whose layout is chosen by a code from aau.
''' </summary>
Module PaneService
    Public Function NavigateReference(ByVal items As NetworkDictionary(), ByVal index As Long) As Boolean
        ' The result of Directory.NavigateReference is discarded and the flag is read again on the
        ' next test, so this call can change the outcome only through state it shares, such as
        ' AddinManager.eo.
        If Not AddinManager.eo Then
            Dim activated As Boolean = Directory.NavigateReference()
        End If
        Dim result As Boolean
        If AddinManager.eo Then
            Dim lastIndex As Integer = items.Length - DirectorySet.NavigateReference(47424)
            ' The index test comes first, so items(index - offset) is never read for that index.
            ' For any other index, the item is compared with the one a fixed offset before it, by
            ' pathPosition alone.
            If index = DirectorySet.NavigateReference(47428) Then
                ' Each outcome is a constant code compared with zero, so the returned Boolean
                ' depends on what those codes hold.
                result = DirectorySet.NavigateReference(47432) <> 0
            ElseIf items(index).pathPosition <> items(index - DirectorySet.NavigateReference(47436)).pathPosition Then
                result = DirectorySet.NavigateReference(47440) <> 0
            Else
                result = DirectorySet.NavigateReference(47444) <> 0
            End If
        Else
            ' Reached only when the flag is still false after the retry. The dialog's answer is
            ' not used, and the result is a fixed constant code.
            Dim answer As System.Windows.Forms.DialogResult = ProjectLayout.NavigateReference(New PartitionAttribute())
            result = DirectorySet.NavigateReference(47448) <> 0
        End If
        Return result
    End Function

    Public Function CloseToolbox(ByVal items As NetworkDictionary(), ByVal index As Long) As Boolean
        If Not AddinManager.eo Then
            Dim activated As Boolean = Directory.NavigateReference()
        End If
        Dim result As Boolean
        If AddinManager.eo Then
            Dim lastIndex As Integer = items.Length - DirectorySet.NavigateReference(47452)
            ' Mirrors the check above but looks forward. An index equal to lastIndex (items.Length
            ' minus a constant) gets its own result before items(index + offset) is read.
            If index = lastIndex Then
                result = DirectorySet.NavigateReference(47456) <> 0
            ElseIf items(index).pathPosition <> items(index + DirectorySet.NavigateReference(47460)).pathPosition Then
                result = DirectorySet.NavigateReference(47464) <> 0
            Else
                result = DirectorySet.NavigateReference(47468) <> 0
            End If
        Else
            Dim answer As System.Windows.Forms.DialogResult = ProjectLayout.NavigateReference(New PartitionAttribute())
            result = DirectorySet.NavigateReference(47472) <> 0
        End If
        Return result
    End Function

    Public Function NavigateReference(ByVal item As PartitionContext) As Boolean
        If Not AddinManager.eo Then
            Dim activated As Boolean = Directory.NavigateReference()
        End If
        Dim result As Boolean
        If AddinManager.eo Then
            ' A new PartitionContext is the reference for default field values. The item counts as
            ' empty only when every listed field equals it. And (not AndAlso) evaluates every
            ' comparison even after one fails. A field that is not listed here is never compared.
            Dim empty As PartitionContext = New PartitionContext()
            If item.syncObjectHeader = empty.syncObjectHeader And item.v = empty.v And item.cancelToken = empty.cancelToken _
                And item.ac = empty.ac And item.aa = empty.aa And item.w = empty.w And item.timerMap = empty.timerMap _
                And item.z = empty.z And item.containerSet = empty.containerSet And item.ab = empty.ab _
                And item.pathPosition = empty.pathPosition And item.t = empty.t And item.uriCache = empty.uriCache _
                And item.u = empty.u And item.variableToken = empty.variableToken Then
                Return DirectorySet.NavigateReference(47540) <> 0
            End If
            Return DirectorySet.NavigateReference(47544) <> 0
        End If
        ' Fallback path when the gate stays closed: the dialog answer is ignored and a constant
        ' code decides the result.
        Dim answer As System.Windows.Forms.DialogResult = ProjectLayout.NavigateReference(New PartitionAttribute())
        result = DirectorySet.NavigateReference(47548) <> 0
        Return result
    End Function

    Public Function FormatValue(ByVal value As Double, ByVal spec As Object, Optional ByVal raw As Boolean = False) As String
        If Not AddinManager.eo Then
            Dim activated As Boolean = Directory.NavigateReference()
        End If
        Dim result As String
        Dim formatted As String
        Dim answer As System.Windows.Forms.DialogResult
        If AddinManager.eo Then
            Dim rounded As Double
            ' With raw set, spec is ignored: the value goes through ActionInfo and then
            ' CommandInvoker, and the ResourceConverter step below is skipped.
            If raw Then
                rounded = ActionInfo.NavigateReference(value)
                Return CommandInvoker.NavigateReference(rounded)
            End If

            ' spec is late-bound, so its indexer and the Case comparisons are resolved at run
            ' time. The seven format strings are the ones the private precision table uses for 0
            ' to 6, in the same order. An unmatched code gets the string used for precision 2.
            Select Case spec(DirectorySet.NavigateReference(47560))
                Case DirectorySet.NavigateReference(47564)
                    formatted = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8144))
                    Exit Select
                Case DirectorySet.NavigateReference(47572)
                    formatted = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8149))
                    Exit Select
                Case DirectorySet.NavigateReference(47580)
                    formatted = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8160))
                    Exit Select
                Case DirectorySet.NavigateReference(47588)
                    formatted = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8175))
                    Exit Select
                Case DirectorySet.NavigateReference(47596)
                    formatted = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8194))
                    Exit Select
                Case DirectorySet.NavigateReference(47604)
                    formatted = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8217))
                    Exit Select
                Case DirectorySet.NavigateReference(47612)
                    formatted = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8244))
                    Exit Select
                Case Else
                    formatted = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8160))
                    Exit Select
            End Select

            ' Every branch of the Select reaches this step, so on the non-raw path the formatted
            ' text always passes through ResourceConverter with two fixed strings before it is
            ' returned.
            result = ResourceConverter.NavigateReference(formatted, DeviceSite.NavigateReference(8275), DeviceSite.NavigateReference(3101))
        Else
            answer = ProjectLayout.NavigateReference(New PartitionAttribute())
            result = DeviceSite.NavigateReference(8278)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Maps a digit count to a format string for MenuDesigner. Only 0 through 6 have their own
    ''' entries. Any other precision, such as 9 or -1, is formatted the same way as precision 2.
    ''' </summary>
    Private Function NavigateReference(ByVal value As Double, ByVal precision As Integer) As String
        Dim result As String
        Select Case precision
            Case 0
                result = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8144))
                Exit Select
            Case 1
                result = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8149))
                Exit Select
            Case 2
                result = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8160))
                Exit Select
            Case 3
                result = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8175))
                Exit Select
            Case 4
                result = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8194))
                Exit Select
            Case 5
                result = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8217))
                Exit Select
            Case 6
                result = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8244))
                Exit Select
            Case Else
                result = MenuDesigner.NavigateReference(value, DeviceSite.NavigateReference(8160))
                Exit Select
        End Select
        Return result
    End Function

    Public Function NavigateReference(ByVal value As Double, ByVal spec As Object) As String
        If Not AddinManager.eo Then
            Dim activated As Boolean = Directory.NavigateReference()
        End If
        Dim result As String
        Dim text As String
        Dim answer As System.Windows.Forms.DialogResult
        If AddinManager.eo Then
            text = ""
            Dim source As Object = spec
            ' Dispatches on a code read from spec. For the first code, spec is cast to Object(),
            ' so overload resolution picks the private CloseToolbox that reduces the angle by
            ' range. For the second code, spec first passes through ProcessOptions. Any other code
            ' leaves text as "", so an empty string is returned rather than an error.
            Select Case source(DirectorySet.NavigateReference(47628))
                Case DeviceSite.NavigateReference(8339)
                    text = CloseToolbox(value, CType(spec, Object()))
                    Exit Select
                Case DeviceSite.NavigateReference(8356)
                    text = CloseToolbox(value, ProcessOptions.NavigateReference(spec))
                    Exit Select
            End Select

            result = text
        Else
            answer = ProjectLayout.NavigateReference(New PartitionAttribute())
            result = DeviceSite.NavigateReference(8278)
        End If
        Return result
    End Function

    Public Function CloseToolbox(ByVal value As Double, ByVal spec As Object) As String
        Dim result = ""
        If Not AddinManager.eo Then
            Dim activated As Boolean = Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            ' The input is rescaled before splitting: unitLength is one constant times
            ' OutlineHelper of another, and total is value times a constant divided by unitLength.
            Dim unitLength = DirectorySet.zv(47640) * OutlineHelper.NavigateReference(DirectorySet.zv(47648))
            Dim total = value * DirectorySet.zv(47656) / unitLength
            ' The split works like this: whole is the Integer that DomainHelper gives for total,
            ' and fraction is what remains. Each later component is the previous remainder times a
            ' constant, again converted by DomainHelper, and its own leftover is kept for the
            ' final decimals.
            Dim whole As Integer = DomainHelper.NavigateReference(total)
            Dim fraction = total - whole
            Dim minutes As Integer = DomainHelper.NavigateReference(fraction * DirectorySet.zv(47664))
            Dim minuteRest = fraction * DirectorySet.zv(47672) - minutes
            Dim seconds As Integer = DomainHelper.NavigateReference(minuteRest * DirectorySet.zv(47680))
            Dim secondRest = minuteRest * DirectorySet.zv(47688) - seconds
            ' precision and kind both come from spec by fixed keys. kind is the aau code for a
            ' name, and it decides both which rounding adjustment may run and which layout is
            ' built.
            Dim precision As Integer = AspectAttribute.NavigateReference(ProcessOptions.NavigateReference(spec(DirectorySet.NavigateReference(47704))))
            Dim kind As Integer = aau(NodeConverter.NavigateReference(spec(DirectorySet.NavigateReference(47716))))
            ' tolerance is a constant divided by WindowType of a constant and precision, so it
            ' depends on the requested digit count. Adding it to a remainder decides whether that
            ' remainder is close enough to a threshold to be pushed into the component.
            Dim tolerance = DirectorySet.zv(47720) / WindowType.NavigateReference(DirectorySet.zv(47728), precision)
            ' Each of the two adjustments compares kind with its own code, so whether either runs
            ' depends on kind. When one fires, the component is recomputed from the previous
            ' remainder plus tolerance, and its leftover is replaced by a constant.
            If secondRest + tolerance > DirectorySet.zv(47736) And kind = DirectorySet.NavigateReference(47744) Then
                seconds = DomainHelper.NavigateReference(minuteRest * DirectorySet.zv(47748) + tolerance)
                secondRest = DirectorySet.zv(47756)
            End If

            If minuteRest + tolerance > DirectorySet.zv(47764) And kind = DirectorySet.NavigateReference(47772) Then
                minutes = DomainHelper.NavigateReference(fraction * DirectorySet.zv(47776) + tolerance)
                minuteRest = DirectorySet.zv(47784)
            End If

            ' The carries run smallest first. A seconds value that reaches its limit adds to
            ' minutes, and that increase can then reach the minutes limit and add to whole in the
            ' same call. With the two checks swapped, minutes could be left at its limit.
            If seconds = DirectorySet.NavigateReference(47792) Then
                minutes += DirectorySet.NavigateReference(47796)
                seconds = DirectorySet.NavigateReference(47800)
            End If

            If minutes = DirectorySet.NavigateReference(47804) Then
                whole += DirectorySet.NavigateReference(47808)
                minutes = DirectorySet.NavigateReference(47812)
            End If

            ' kind minus a fixed offset selects the layout. 0 prints whole plus fraction with
            ' precision digits and a suffix. 1 prints whole, a suffix, minutes plus its leftover,
            ' and a closing string. 2 adds seconds plus its leftover after whole minutes. Only the
            ' last component gets decimals. Any other code leaves result as "".
            Select Case kind - DirectorySet.NavigateReference(47816)
                Case 0
                    result = NavigateReference(whole + fraction, precision) & EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(47820)))
                    Exit Select
                Case 1
                    result = QueueOptions.NavigateReference(whole) & EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(47824))) & _
                        NavigateReference(minutes + minuteRest, precision) & DeviceSite.NavigateReference(3555)
                    Exit Select
                Case 2
                    result = QueueOptions.NavigateReference(whole) & EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(47840))) & _
                        QueueOptions.NavigateReference(minutes) & DeviceSite.NavigateReference(3555) & _
                        NavigateReference(seconds + secondRest, precision) & DeviceSite.NavigateReference(2612)
                    Exit Select
            End Select

        Else
            Dim answer As System.Windows.Forms.DialogResult = ProjectLayout.NavigateReference(New PartitionAttribute())
            result = DeviceSite.NavigateReference(8278)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Replaces three specific names with fixed strings and returns any other name unchanged,
    ''' including an empty one. The comparison is plain string equality.
    ''' </summary>
    Public Function NavigateReference(ByVal unitName As String) As String
        If Not AddinManager.eo Then
            Dim activated As Boolean = Directory.NavigateReference()
        End If
        Dim result As String
        If AddinManager.eo Then
            Dim mapped As String
            If unitName = DeviceSite.NavigateReference(8381) Then
                mapped = DeviceSite.NavigateReference(8406)
            ElseIf unitName = DeviceSite.NavigateReference(8461) Then
                mapped = DeviceSite.NavigateReference(8486)
            ElseIf unitName = DeviceSite.NavigateReference(8531) Then
                mapped = DeviceSite.NavigateReference(8556)
            Else
                mapped = unitName
            End If
            result = mapped
        Else
            Dim answer As System.Windows.Forms.DialogResult = ProjectLayout.NavigateReference(New PartitionAttribute())
            result = DeviceSite.NavigateReference(8278)
        End If
        Return result
    End Function

    Public Function NavigateReference(ByVal value As Double, ByVal parts As Object()) As String
        Dim result = ""
        If Not AddinManager.eo Then
            Dim activated As Boolean = Directory.NavigateReference()
        End If
        ' Follows the same split, tolerance, carry and layout steps as the public CloseToolbox,
        ' but works on value directly instead of rescaling it, and handles the sign separately.
        If AddinManager.eo Then
            Dim multiplier As Integer
            ' Only the sign is kept here. It is applied to the printed result alone, so minutes,
            ' seconds and the decimal fraction are always built from the unsigned angle.
            If value < DirectorySet.zv(47884) Then
                multiplier = DirectorySet.NavigateReference(47892)
            Else
                multiplier = DirectorySet.NavigateReference(47896)
            End If

            Dim angle = PathOptions.NavigateReference(value)

            ' Removes a whole number of multiples in one step. Fix truncates toward zero before
            ' the integer division.
            If angle >= DirectorySet.zv(47900) Then angle -= DirectorySet.NavigateReference(47908) * (CLng(Fix(angle)) \ DirectorySet.NavigateReference(47912))

            ' The split runs on the reduced, unsigned angle, so whole, minutes and seconds are
            ' never negative here, whatever the sign of value.
            Dim whole As Integer = DomainHelper.NavigateReference(angle)
            Dim fraction = angle - whole
            Dim minutes As Integer = DomainHelper.NavigateReference(fraction * DirectorySet.zv(47916))
            Dim minuteRest = fraction * DirectorySet.zv(47924) - minutes
            Dim seconds As Integer = DomainHelper.NavigateReference(minuteRest * DirectorySet.zv(47932))
            Dim secondRest = minuteRest * DirectorySet.zv(47940) - seconds

            ' precision and kind come from parts by fixed indexes. parts must hold entries at both
            ' positions, because Object() indexing throws when an index is out of range.
            Dim precision As Integer = AspectAttribute.NavigateReference(ProcessOptions.NavigateReference(parts(DirectorySet.NavigateReference(47948))))
            Dim kind As Integer = aau(NodeConverter.NavigateReference(parts(DirectorySet.NavigateReference(47952))))
            Dim tolerance = DirectorySet.zv(47956) / WindowType.NavigateReference(DirectorySet.zv(47964), precision)
            If secondRest + tolerance > DirectorySet.zv(47972) And kind = DirectorySet.NavigateReference(47980) Then
                seconds = DomainHelper.NavigateReference(minuteRest * DirectorySet.zv(47984) + tolerance)
                secondRest = DirectorySet.zv(47992)
            End If

            If minuteRest + tolerance > DirectorySet.zv(48000) And kind = DirectorySet.NavigateReference(48008) Then
                minutes = DomainHelper.NavigateReference(fraction * DirectorySet.zv(48012) + tolerance)
                minuteRest = DirectorySet.zv(48020)
            End If

            If seconds = DirectorySet.NavigateReference(48028) Then
                minutes += DirectorySet.NavigateReference(48032)
                seconds = DirectorySet.NavigateReference(48036)
            End If

            If minutes = DirectorySet.NavigateReference(48040) Then
                whole += DirectorySet.NavigateReference(48044)
                minutes = DirectorySet.NavigateReference(48048)
            End If

            Select Case kind - DirectorySet.NavigateReference(48052)
                Case 0
                    ' Layout 0 restores the sign by multiplying the decimal value. Layouts 1 and 2
                    ' prefix a literal minus whenever multiplier is below zero, whatever the
                    ' magnitude, so the minus is printed even when every component rounds to zero.
                    result = NavigateReference(multiplier * (whole + fraction), precision) & EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(48056)))
                    Exit Select
                Case 1
                    result = If(multiplier < 0, "-", "") & QueueOptions.NavigateReference(whole) & EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(48060))) & _
                        NavigateReference(minutes + minuteRest, precision) & DeviceSite.NavigateReference(3555)
                    Exit Select
                Case 2
                    result = If(multiplier < 0, "-", "") & QueueOptions.NavigateReference(whole) & EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(48076))) & _
                        QueueOptions.NavigateReference(minutes) & DeviceSite.NavigateReference(3555) & _
                        NavigateReference(seconds + secondRest, precision) & DeviceSite.NavigateReference(2612)
                    Exit Select
            End Select
        Else
            Dim answer As System.Windows.Forms.DialogResult = ProjectLayout.NavigateReference(New PartitionAttribute())
            result = DeviceSite.NavigateReference(8278)
        End If
        Return result

    End Function

    ''' <summary>
    ''' Splits text on one fixed separator, with split options taken from a constant, keeps only the
    ''' last piece, and returns one of two constants depending on how DiskHelper judges that piece
    ''' against a fixed string. Last throws InvalidOperationException if the split yields no pieces.
    ''' </summary>
    Private Function LastPartFactor(ByVal text As String) As Double
        Dim source As String = text
        Dim lastPart As String
        Dim pieces As List(Of String)
        pieces = DiskInvoker.NavigateReference(source, New String() {DeviceSite.NavigateReference(3768)}, CType(DirectorySet.NavigateReference(48820), StringSplitOptions)).ToList()
        lastPart = pieces.Last()

        If DiskHelper.NavigateReference(lastPart, DeviceSite.NavigateReference(3101)) Then Return DirectorySet.zv(48824)

        Return DirectorySet.zv(48832)
    End Function

    Private Function CloseToolbox(ByVal angle As Double, ByVal parts As Object()) As String
        Dim result = ""
        Dim prefix = ""
        ' turn is a constant times OutlineHelper of another constant. The range tests below are
        ' all expressed as fractions or multiples of turn.
        Dim turn = DirectorySet.zv(48840) * OutlineHelper.NavigateReference(DirectorySet.zv(48848))
        ' This is exact Double equality, so only values equal to these products take the fixed
        ' string. A value off by a rounding error falls into the interval tests instead. A match
        ' sets result and skips all formatting.
        If angle = DirectorySet.zv(48856) Or angle = DirectorySet.zv(48864) * turn Then
            result = DeviceSite.NavigateReference(8603)
        Else

            ' Open intervals reduce the angle and record a prefix string. The first interval keeps
            ' the angle as it is. The second subtracts it from turn, the third subtracts turn from
            ' it, and the fourth subtracts it from a multiple of turn. The exact boundaries
            ' between intervals return their own fixed strings at once.
            If DirectorySet.zv(48872) < angle And angle < turn / DirectorySet.zv(48880) Then
                prefix = DeviceSite.NavigateReference(8608)
            ElseIf angle = turn / DirectorySet.zv(48888) Then
                result = DeviceSite.NavigateReference(8615)
                Return result
            ElseIf turn / DirectorySet.zv(48896) < angle And angle < turn Then
                angle = turn - angle
                prefix = DeviceSite.NavigateReference(8620)
            ElseIf angle = turn Then
                result = DeviceSite.NavigateReference(8627)
                Return result
            ElseIf turn < angle And angle < turn * DirectorySet.zv(48904) / DirectorySet.zv(48912) Then
                angle -= turn
                prefix = DeviceSite.NavigateReference(8632)
            ElseIf angle = turn * DirectorySet.zv(48920) / DirectorySet.zv(48928) Then
                result = DeviceSite.NavigateReference(8639)
                Return result
            ElseIf turn * DirectorySet.zv(48936) / DirectorySet.zv(48944) < angle And angle < DirectorySet.zv(48952) * turn Then
                angle = DirectorySet.zv(48960) * turn - angle
                prefix = DeviceSite.NavigateReference(8644)
            End If

            ' An angle that fits no interval keeps an empty prefix and is rescaled unchanged. The
            ' rescale is a constant divided by turn, and the split, tolerance and carry steps that
            ' follow match the public formatters.
            Dim degrees = angle * DirectorySet.zv(48968) / turn
            Dim whole As Integer = DomainHelper.NavigateReference(degrees)
            Dim fraction = degrees - whole
            Dim minutes As Integer = DomainHelper.NavigateReference(fraction * DirectorySet.zv(48976))
            Dim minuteRest = fraction * DirectorySet.zv(48984) - minutes
            Dim seconds As Integer = DomainHelper.NavigateReference(minuteRest * DirectorySet.zv(48992))
            Dim secondRest = minuteRest * DirectorySet.zv(49000) - seconds
            Dim precision As Integer = AspectAttribute.NavigateReference(ProcessOptions.NavigateReference(parts(DirectorySet.NavigateReference(49008))))
            Dim kind As Integer = aau(NodeConverter.NavigateReference(parts(DirectorySet.NavigateReference(49012))))

            ' As in the other formatters, tolerance depends on precision. Only the adjustment
            ' whose code matches kind can replace a component and its leftover.
            Dim tolerance = DirectorySet.zv(49016) / WindowType.NavigateReference(DirectorySet.zv(49024), precision)
            If secondRest + tolerance > DirectorySet.zv(49032) And kind = DirectorySet.NavigateReference(49040) Then
                seconds = DomainHelper.NavigateReference(minuteRest * DirectorySet.zv(49044) + tolerance)
                secondRest = DirectorySet.zv(49052)
            End If

            If minuteRest + tolerance > DirectorySet.zv(49060) And kind = DirectorySet.NavigateReference(49068) Then
                minutes = DomainHelper.NavigateReference(fraction * DirectorySet.zv(49072) + tolerance)
                minuteRest = DirectorySet.zv(49080)
            End If

            ' Carries run seconds first and then minutes, so one bump can cascade into whole in a
            ' single pass.
            If seconds = DirectorySet.NavigateReference(49088) Then
                minutes += DirectorySet.NavigateReference(49092)
                seconds = DirectorySet.NavigateReference(49096)
            End If

            If minutes = DirectorySet.NavigateReference(49100) Then
                whole += DirectorySet.NavigateReference(49104)
                minutes = DirectorySet.NavigateReference(49108)
            End If

            Select Case kind - DirectorySet.NavigateReference(49112)
                Case 0
                    ' The prefix chosen by the interval tests is prepended in every layout. A kind
                    ' whose offset value is not 0, 1 or 2 returns "".
                    result = prefix & NavigateReference(whole + fraction, precision) & EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(49116)))
                    Exit Select
                Case 1
                    result = prefix & QueueOptions.NavigateReference(whole) & EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(49136))) & _
                        NavigateReference(minutes + minuteRest, precision) & DeviceSite.NavigateReference(3555)
                    Exit Select
                Case 2
                    result = prefix & QueueOptions.NavigateReference(whole) & EditorProvider.NavigateReference(PackageHelper.NavigateReference(DirectorySet.NavigateReference(49164))) & _
                        QueueOptions.NavigateReference(minutes) & DeviceSite.NavigateReference(3555) & _
                        NavigateReference(seconds + secondRest, precision) & DeviceSite.NavigateReference(2612)
                    Exit Select
            End Select
        End If
        Return result
    End Function

    ''' <summary>
    ''' Turns a unit name into the layout code that the formatters read as kind. Three names have
    ''' their own codes, and any other name, including an empty one, gets a default code. The
    ''' formatters produce text only when the code minus their offset is 0, 1 or 2.
    ''' </summary>
    Public Function aau(ByVal unitName As String) As Integer
        If Not AddinManager.eo Then
            Dim activated As Boolean = Directory.NavigateReference()
        End If
        Dim result As Integer
        If AddinManager.eo Then
            Select Case unitName
                Case DeviceSite.NavigateReference(8651)
                    result = DirectorySet.NavigateReference(49192)
                Case DeviceSite.NavigateReference(8674)
                    result = DirectorySet.NavigateReference(49204)
                Case DeviceSite.NavigateReference(8699)
                    result = DirectorySet.NavigateReference(49216)
                Case Else
                    result = DirectorySet.NavigateReference(49220)
            End Select
        Else
            Dim answer As System.Windows.Forms.DialogResult = ProjectLayout.NavigateReference(New PartitionAttribute())
            ' The gated fallback returns its own constant code, which the formatters then treat
            ' like any other kind.
            result = DirectorySet.NavigateReference(49224)
        End If
        Return result
    End Function
End Module
