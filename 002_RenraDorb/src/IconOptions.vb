''' <summary>
''' Two numeric transforms turn a pair of Double inputs and an integer period into one Double
''' result, and each one is gated by AssemblySet.eo. ComputeForward and ComputeInverse evaluate
''' nested polynomial series whose constants come from ConditionFactory.zw, and each picks one of
''' two results by a mode code. The four public functions turn the period into an offset through
''' GetPeriodOffset and then call one private transform. NavigateCondition and SearchServer go
''' forward, while HideTreeNode and PublishConnection go inverse; SearchServer adds a
''' period-proportional term and the inverse pair subtracts one. When eo is false, each public
''' function and both transforms get a DialogResult from LineFactory and return a fallback table
''' value instead of computing.
''' </summary>
Module IconOptions
    ''' <summary>
    ''' Wraps one ConditionFactory.zw lookup. ComputeInverse divides both results by it and
    ''' multiplies its baseValue term by it, and ComputeForward multiplies both of its ratios by it.
    ''' </summary>
    Private Function GetScale() As Double
        Dim scale As Double = ConditionFactory.zw(43656)
        Return scale
    End Function

    ''' <summary>
    ''' Inverse transform: firstValue is refined into corrected, and secondValue is shifted and
    ''' normalised into ratio. Two series in ratio then give firstResult and secondResult, and mode
    ''' selects which one is returned, scaled by a table value and divided by GetScale.
    ''' </summary>
    Private Function ComputeInverse(ByVal firstValue As Double, ByVal secondValue As Double, ByVal baseValue As Double, ByVal mode As Int32) As Double
        ' Default return value when mode matches neither of the codes tested below.
        Dim result As Double = ConditionFactory.zw(43664)

        ' When AssemblySet.eo is false, ClientEventArgs.NavigateCondition runs first and eo is
        ' read again afterwards, so the branch below reflects any change that call makes.
        If Not AssemblySet.eo Then
            Dim licenceChecked As Boolean = ClientEventArgs.NavigateCondition()
        End If

        If AssemblySet.eo Then
            Dim streamValue, polyB, polyC, polyD, polyA, factor, stubValue, polyG, polyF, polyE, corrected, scaled, divisor, firstResult, shifted As Double
            Dim offsetBase As Double = ConditionFactory.zw(43672)

            factor = ConditionFactory.zw(43680)
            ' Only this shifted value feeds ratio; firstValue follows a separate path through
            ' scaled and corrected.
            shifted = secondValue - offsetBase
            scaled = firstValue / (factor * ConditionFactory.zw(43688))
            ' Both helpers take the same scaled value, so their results pair up in the correction
            ' on the next two lines.
            stubValue = StubSettings.NavigateCondition(scaled)
            streamValue = StreamOptions.NavigateCondition(scaled)
            ' corrected starts as a polynomial in streamValue. It is then multiplied by stubValue,
            ' streamValue and a constant and added to scaled, which gives a one-step adjustment of
            ' scaled.
            corrected = (ConditionFactory.zw(43696) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43704)) + ConditionFactory.zw(43712)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43720)) + ConditionFactory.zw(43728)
            corrected = corrected * stubValue * streamValue * ConditionFactory.zw(43736) + scaled
            ' Both helpers are recomputed on corrected rather than scaled. Every later term
            ' (divisor, ratio and the poly coefficients) uses these refreshed values, so moving
            ' these lines changes the result.
            streamValue = StreamOptions.NavigateCondition(corrected)
            stubValue = StubSettings.NavigateCondition(corrected)
            ' If the OptionsCollection result is zero, Double division yields Infinity here
            ' instead of throwing.
            divisor = factor / OptionsCollection.NavigateCondition(ConditionFactory.zw(43744) - ConditionFactory.zw(43752) * AspectProvider.NavigateCondition(stubValue, ConditionFactory.zw(43760)))
            Dim secondResult As Double
            ' ratio becomes Infinity or NaN when divisor or streamValue is zero, and that carries
            ' into both results without any exception.
            Dim ratio As Double = shifted / (divisor * streamValue)
            ' polyA, polyD, polyC, polyE, polyF and polyG are coefficient polynomials in
            ' streamValue. They are fixed for this call and then weight the series in ratio below.
            polyA = (ConditionFactory.zw(43768) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43776)) + ConditionFactory.zw(43784)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43792)) - ConditionFactory.zw(43800)
            polyA = polyA * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43808)) + ConditionFactory.zw(43816)
            polyD = (ConditionFactory.zw(43824) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43832)) + ConditionFactory.zw(43840)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43848)) - ConditionFactory.zw(43856)
            polyD = polyD * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43864)) + ConditionFactory.zw(43872)
            polyC = (ConditionFactory.zw(43880) - ConditionFactory.zw(43888) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43896))) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43904)) + ConditionFactory.zw(43912)
            polyC = polyC * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43920)) + ConditionFactory.zw(43928)
            ' polyB carries the stubValue*streamValue factor, so the whole series term of
            ' firstResult is scaled by it.
            polyB = (ConditionFactory.zw(43936) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43944)) + ConditionFactory.zw(43952)) * stubValue * streamValue
            polyE = (ConditionFactory.zw(43960) - ConditionFactory.zw(43968) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43976))) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(43984)) - ConditionFactory.zw(43992)
            polyF = (ConditionFactory.zw(44000) - ConditionFactory.zw(44008) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44016))) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44024)) - ConditionFactory.zw(44032)
            polyF = polyF * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44040)) + ConditionFactory.zw(44048)
            polyG = (ConditionFactory.zw(44056) - ConditionFactory.zw(44064) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44072))) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44080))
            polyG -= ConditionFactory.zw(44088)
            ' A nested series in ratio built from polyA, polyD, polyC and a constant is multiplied
            ' by polyB and added to corrected.
            firstResult = corrected + (((polyA * AspectProvider.NavigateCondition(ratio, ConditionFactory.zw(44096)) - polyD) * AspectProvider.NavigateCondition(ratio, ConditionFactory.zw(44104)) + polyC) * AspectProvider.NavigateCondition(ratio, ConditionFactory.zw(44112)) - ConditionFactory.zw(44120)) * AspectProvider.NavigateCondition(ratio, ConditionFactory.zw(44128)) * polyB
            ' A series in ratio built from polyE, polyF and polyG is multiplied by ratio, and
            ' baseValue over a constant, times GetScale, is added. baseValue is the offset from
            ' GetPeriodOffset, so different periods shift this result.
            secondResult = (((polyE * AspectProvider.NavigateCondition(ratio, ConditionFactory.zw(44136)) + polyF) * AspectProvider.NavigateCondition(ratio, ConditionFactory.zw(44144)) + polyG) * AspectProvider.NavigateCondition(ratio, ConditionFactory.zw(44152)) + ConditionFactory.zw(44160)) * ratio + baseValue / ConditionFactory.zw(44168) * GetScale()

            ' These are two separate If tests rather than ElseIf, so if both codes were equal the
            ' second assignment would win. A mode that matches neither keeps the default.
            If mode = ConditionFactory.NavigateCondition(44176) Then
                result = firstResult * ConditionFactory.zw(44180) / GetScale()
            End If

            If mode = ConditionFactory.NavigateCondition(44188) Then
                result = secondResult * ConditionFactory.zw(44192) / GetScale()
            End If
        Else
            ' Fallback path: a DialogResult is obtained from LineFactory with a new
            ' ConditionContext, and a fixed table value replaces the computed result.
            Dim answer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.zw(44200)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Forward counterpart of ComputeInverse: the two inputs become ratios, and coefficient
    ''' polynomials in streamValue weight series in those ratios to form firstResult and
    ''' secondResult.
    ''' </summary>
    Private Function ComputeForward(ByVal firstValue As Double, ByVal secondValue As Double, ByVal baseValue As Double, ByVal mode As Int32) As Double
        Dim streamValue, polyA, polyB, polyC, polyD, rate, stubValue, polyG, polyF, polyE As Double
        Dim ratios() As Double
        Dim result As Double = ConditionFactory.zw(44208)
        ' A VB array bound is the upper index, so subtracting one makes the length equal to the
        ' table value.
        ratios = New Double(ConditionFactory.NavigateCondition(44216) - 1) {}

        If Not AssemblySet.eo Then
            Dim licenceChecked As Boolean = ClientEventArgs.NavigateCondition()
        End If

        If AssemblySet.eo Then
            Dim scale, firstResult, secondResult As Double
            Dim baseOffset As Double = ConditionFactory.zw(44220)
            rate = ConditionFactory.zw(44228)
            ' This ratio subtracts baseValue from secondValue, so the period offset enters here by
            ' subtraction, whereas ComputeInverse adds a baseValue term back.
            ratios(ConditionFactory.NavigateCondition(44236)) = (secondValue - baseValue) / ConditionFactory.zw(44240) * GetScale()
            ratios(ConditionFactory.NavigateCondition(44248)) = firstValue / ConditionFactory.zw(44252) * GetScale()
            ' streamValue and stubValue come from a single ratio slot, and every coefficient
            ' polynomial below depends on them.
            streamValue = StreamOptions.NavigateCondition(ratios(ConditionFactory.NavigateCondition(44260)))
            stubValue = StubSettings.NavigateCondition(ratios(ConditionFactory.NavigateCondition(44264)))
            polyD = ((ConditionFactory.zw(44268) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44276)) - ConditionFactory.zw(44284)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44292)) + ConditionFactory.zw(44300)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44308))
            polyC = ((ConditionFactory.zw(44316) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44324)) + ConditionFactory.zw(44332)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44340)) - ConditionFactory.zw(44348)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44356)) + ConditionFactory.zw(44364)
            polyB = ((ConditionFactory.zw(44372) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44380)) + ConditionFactory.zw(44388)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44396)) + ConditionFactory.zw(44404)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44412)) - ConditionFactory.zw(44420)
            polyA = ((ConditionFactory.zw(44428) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44436)) - ConditionFactory.zw(44444)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44452)) + ConditionFactory.zw(44460)) * rate * ConditionFactory.zw(44468)
            ' scale has the same form as divisor in ComputeInverse, with rate in place of factor.
            scale = rate / OptionsCollection.NavigateCondition(ConditionFactory.zw(44476) - ConditionFactory.zw(44484) * AspectProvider.NavigateCondition(stubValue, ConditionFactory.zw(44492)))
            polyE = ((ConditionFactory.zw(44500) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44508)) - ConditionFactory.zw(44516)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44524)) + ConditionFactory.zw(44532)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44540)) - ConditionFactory.zw(44548)
            polyF = ((ConditionFactory.zw(44556) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44564)) + ConditionFactory.zw(44572)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44580)) - ConditionFactory.zw(44588)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44596)) + ConditionFactory.zw(44604)
            polyG = (ConditionFactory.zw(44612) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44620)) + ConditionFactory.zw(44628)) * AspectProvider.NavigateCondition(streamValue, ConditionFactory.zw(44636)) - ConditionFactory.zw(44644)
            ' A nested series in the ratios is multiplied by scale, has polyA subtracted, and is
            ' then multiplied by streamValue*stubValue.
            firstResult = ((((polyD * AspectProvider.NavigateCondition(ratios(ConditionFactory.NavigateCondition(44652)), ConditionFactory.zw(44656)) + polyC) * AspectProvider.NavigateCondition(ratios(ConditionFactory.NavigateCondition(44664)), ConditionFactory.zw(44668)) + polyB) * AspectProvider.NavigateCondition(ratios(ConditionFactory.NavigateCondition(44676)), ConditionFactory.zw(44680)) + ConditionFactory.zw(44688)) * AspectProvider.NavigateCondition(ratios(ConditionFactory.NavigateCondition(44696)), ConditionFactory.zw(44700)) * scale - polyA) * streamValue * stubValue
            ' Adds a term linear in one ratio on top of the series.
            firstResult += rate * ConditionFactory.zw(44708) * ratios(ConditionFactory.NavigateCondition(44716))
            secondResult = (((polyE * AspectProvider.NavigateCondition(ratios(ConditionFactory.NavigateCondition(44720)), ConditionFactory.zw(44724)) + polyF) * AspectProvider.NavigateCondition(ratios(ConditionFactory.NavigateCondition(44732)), ConditionFactory.zw(44736)) + polyG) * AspectProvider.NavigateCondition(ratios(ConditionFactory.NavigateCondition(44744)), ConditionFactory.zw(44748)) + ConditionFactory.zw(44756)) * ratios(ConditionFactory.NavigateCondition(44764)) * scale * streamValue
            ' baseOffset is added after the series, so it is the value secondResult takes whenever
            ' the series term is zero.
            secondResult += baseOffset

            If mode = ConditionFactory.NavigateCondition(44768) Then
                result = firstResult
            End If

            If mode = ConditionFactory.NavigateCondition(44772) Then
                result = secondResult
            End If
        Else
            Dim answer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            result = ConditionFactory.zw(44776)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Linear map from period to offset. With table values a, b and c it returns (period - a) * b +
    ''' c, so period = a + 2 gives 2b + c, and neighbouring periods differ by b.
    ''' </summary>
    Private Function GetPeriodOffset(ByVal period As Int32) As Int32
        GetPeriodOffset = (period - ConditionFactory.NavigateCondition(44784)) * ConditionFactory.NavigateCondition(44788) + ConditionFactory.NavigateCondition(44792)
    End Function

    ''' <summary>
    ''' Forward transform that uses only the period offset, with no extra period term.
    ''' </summary>
    Public Function NavigateCondition(ByVal firstValue As Double, ByVal secondValue As Double, ByVal period As Int32) As Double
        If Not AssemblySet.eo Then
            Dim licenceChecked As Boolean = ClientEventArgs.NavigateCondition()
        End If

        If AssemblySet.eo Then
            Dim offset As Int32 = GetPeriodOffset(period)
            ' The mode argument decides which ComputeForward result is returned.
            NavigateCondition = ComputeForward(firstValue, secondValue, offset, ConditionFactory.NavigateCondition(44796))
        Else
            Dim answer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            NavigateCondition = ConditionFactory.zw(44800)
        End If
    End Function

    Public Function SearchServer(ByVal firstValue As Double, ByVal secondValue As Double, ByVal period As Int32) As Double
        If Not AssemblySet.eo Then
            Dim licenceChecked As Boolean = ClientEventArgs.NavigateCondition()
        End If

        If AssemblySet.eo Then
            Dim offset As Int32 = GetPeriodOffset(period)
            ' Same forward call as NavigateCondition, plus period times a table value added to the
            ' output.
            SearchServer = ComputeForward(firstValue, secondValue, offset, ConditionFactory.NavigateCondition(44808)) + period * ConditionFactory.NavigateCondition(44812)
        Else
            Dim answer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            SearchServer = ConditionFactory.zw(44816)
        End If
    End Function

    Public Function HideTreeNode(ByVal firstValue As Double, ByVal secondValue As Double, ByVal period As Int32) As Double
        If Not AssemblySet.eo Then
            Dim licenceChecked As Boolean = ClientEventArgs.NavigateCondition()
        End If

        If AssemblySet.eo Then
            Dim offset As Int32 = GetPeriodOffset(period)
            ' secondValue is ByVal, so this subtraction does not reach the caller. It removes a
            ' period-proportional term of the same form as the one SearchServer adds after its
            ' forward call.
            secondValue -= period * ConditionFactory.NavigateCondition(44824)
            ' The table entry passed as mode decides which of ComputeInverse's two results this
            ' function returns.
            HideTreeNode = ComputeInverse(firstValue, secondValue, offset, ConditionFactory.NavigateCondition(44828))
        Else
            Dim answer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            HideTreeNode = ConditionFactory.zw(44832)
        End If
    End Function

    ''' <summary>
    ''' Same steps as HideTreeNode, with its own table entries for the period term and the mode.
    ''' </summary>
    Public Function PublishConnection(ByVal firstValue As Double, ByVal secondValue As Double, ByVal period As Int32) As Double
        If Not AssemblySet.eo Then
            Dim licenceChecked As Boolean = ClientEventArgs.NavigateCondition()
        End If

        If AssemblySet.eo Then
            Dim offset As Int32 = GetPeriodOffset(period)
            ' The period term is removed before inverting, as in HideTreeNode, so ComputeInverse
            ' sees the reduced secondValue.
            secondValue -= period * ConditionFactory.NavigateCondition(44840)
            PublishConnection = ComputeInverse(firstValue, secondValue, offset, ConditionFactory.NavigateCondition(44844))
        Else
            Dim answer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            PublishConnection = ConditionFactory.zw(44848)
        End If
    End Function
End Module
