''' <summary>
''' Computes foundation results from two Double inputs and an integer foundation-type code, taking
''' every coefficient from the SolutionSite.aaa and SolutionSite.ReduceProject tables. All four
''' public functions convert the type code through ConvertFoundationType and then route to one of
''' two private evaluators. ReduceProject and OrderBookmark call LoadIntensity, while
''' UnregisterProject and DisposeAspect first shift x and then call SettlementAtDepth. Each
''' evaluator builds a set of polynomial coefficients and returns one of two results chosen by its
''' as1 selector. Every function checks Builder.fo first and calls DialogList.ReduceProject if it is
''' False; if the flag is still False, it shows a ToolboxSite dialog and returns a table fallback.
''' </summary>
Friend Module DeploymentInvoker
#Region "연직말뚝 기초해석 "
    ''' <summary>
    ''' The value is read from the table on every call. SettlementAtDepth divides its chosen result
    ''' by it, and LoadIntensity multiplies its two array inputs by it.
    ''' </summary>
    Private Function GetReactionCoefficient() As Double
        '탄성보 지반 반력계수 산정, k0
        GetReactionCoefficient = SolutionSite.aaa(47976)        'K = kN/m2, k0 = K/cm2
    End Function
    ''' <summary>
    ''' x is reduced by the foundation width to a depth, and o feeds the averaged N value. y is the
    ''' converted foundation-type integer, which enters only number16. as1 selects which of the two
    ''' results is returned.
    ''' </summary>
    Private Function SettlementAtDepth(ByVal o As Double, ByVal x As Double, ByVal y As Double, ByVal as1 As Integer) As Double
        ' This preset is what the function returns when as1 matches neither selector code.
        SettlementAtDepth = SolutionSite.aaa(47984)        '지표면 하부 "z" 깊이에서의 침하량(S3)
        ' DialogList.ReduceProject gets one chance to set Builder.fo, and the next test sees its
        ' effect. A flag that is still False sends control to the dialog branch.
        If Builder.fo = False Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim az As Double, number As Double, nzMoment As Double, number3 As Double  'Nz*z Moment = Nz.Moment
            Dim number4 As Double, number5 As Double, number6 As Double, number7 As Double
            Dim number8 As Double, number9 As Double, number10 As Double, number11 As Double, number12 As Double, number13 As Double
            Dim number16 As Double, number15 As Double, number14 As Double
            Dim number17 As Double
            number12 = SolutionSite.aaa(47992) '기초 폭
            number9 = SolutionSite.aaa(48000)  'Nz = 지표면 하부 "z" 깊이 하부 제 1토층 깊이 평균 표준관입 N치
            ' number17 is the only place x enters the results, and it does so through the ratio
            ' number computed below.
            number17 = x - number12   '지표면에서 z 깊이
            ' If number9 is zero, the Double division yields Infinity or NaN rather than an
            ' exception, and that value flows into every later term.
            number14 = o / (number9 * SolutionSite.aaa(48008))  '말뚝 길이방향의 N치 평균= Nzm
            ' number6 and az are two transforms of number14 that are used only for the correction
            ' below. Both are then recomputed from the corrected number13.
            number6 = NodeEventArgs.ReduceProject(number14)
            az = TemplateResolver.ReduceProject(number14)
            ' This is a nested form (c1*f(az)+c2)*f(az)+c3, where f is ActionStack.ReduceProject
            ' with a table second argument. The same shape recurs for number10, number3, number4
            ' and number8.
            number13 = (SolutionSite.aaa(48016) * ActionStack.ReduceProject(az, SolutionSite.aaa(48024)) + SolutionSite.aaa(48032)) * ActionStack.ReduceProject(az, SolutionSite.aaa(48040)) + SolutionSite.aaa(48048)
            ' The correction is proportional to number6*az, so number13 equals number14 whenever
            ' the polynomial above evaluates to zero.
            number13 = number13 * number6 * az * SolutionSite.aaa(48056) + number14
            az = TemplateResolver.ReduceProject(number13)
            number6 = NodeEventArgs.ReduceProject(number13)

            ' number15 divides number9 by NodeInvoker.ReduceProject of a term in the recomputed
            ' number6. number then normalises the depth number17 by number15*az, and both result
            ' series below are evaluated in this ratio.
            number15 = number9 / NodeInvoker.ReduceProject(SolutionSite.aaa(48064) - SolutionSite.aaa(48072) * ActionStack.ReduceProject(number6, SolutionSite.aaa(48080)))
            number = number17 / (number15 * az)
            ' The coefficients from here to number11 depend only on az. number10, number3, number4
            ' and number8 each get a second nested step, number7 is multiplied by number6*az, and
            ' number5 and number11 stay single-step.
            number10 = (SolutionSite.aaa(48088) * ActionStack.ReduceProject(az, SolutionSite.aaa(48096)) + SolutionSite.aaa(48104)) * ActionStack.ReduceProject(az, SolutionSite.aaa(48112)) - SolutionSite.aaa(48120)
            number10 = number10 * ActionStack.ReduceProject(az, SolutionSite.aaa(48128)) + SolutionSite.aaa(48136)
            number3 = (SolutionSite.aaa(48144) * ActionStack.ReduceProject(az, SolutionSite.aaa(48152)) + SolutionSite.aaa(48160)) * ActionStack.ReduceProject(az, SolutionSite.aaa(48168)) - SolutionSite.aaa(48176)
            number3 = number3 * ActionStack.ReduceProject(az, SolutionSite.aaa(48184)) + SolutionSite.aaa(48192)
            number4 = (SolutionSite.aaa(48200) - SolutionSite.aaa(48208) * ActionStack.ReduceProject(az, SolutionSite.aaa(48216))) * ActionStack.ReduceProject(az, SolutionSite.aaa(48224)) + SolutionSite.aaa(48232)
            number4 = number4 * ActionStack.ReduceProject(az, SolutionSite.aaa(48240)) + SolutionSite.aaa(48248)
            number7 = (SolutionSite.aaa(48256) * ActionStack.ReduceProject(az, SolutionSite.aaa(48264)) + SolutionSite.aaa(48272)) * number6 * az
            number5 = (SolutionSite.aaa(48280) - SolutionSite.aaa(48288) * ActionStack.ReduceProject(az, SolutionSite.aaa(48296))) * ActionStack.ReduceProject(az, SolutionSite.aaa(48304)) - SolutionSite.aaa(48312)
            number8 = (SolutionSite.aaa(48320) - SolutionSite.aaa(48328) * ActionStack.ReduceProject(az, SolutionSite.aaa(48336))) * ActionStack.ReduceProject(az, SolutionSite.aaa(48344)) - SolutionSite.aaa(48352)
            number8 = number8 * ActionStack.ReduceProject(az, SolutionSite.aaa(48360)) + SolutionSite.aaa(48368)
            number11 = (SolutionSite.aaa(48376) - SolutionSite.aaa(48384) * ActionStack.ReduceProject(az, SolutionSite.aaa(48392))) * ActionStack.ReduceProject(az, SolutionSite.aaa(48400))
            number11 = number11 - SolutionSite.aaa(48408)
            ' The first result is number13 plus a nested series in number built from number10,
            ' number3 and number4, with the whole series multiplied by number7.
            nzMoment = number13 + (((number10 * ActionStack.ReduceProject(number, SolutionSite.aaa(48416)) - number3) * ActionStack.ReduceProject(number, SolutionSite.aaa(48424)) + number4) * ActionStack.ReduceProject(number, SolutionSite.aaa(48432)) - SolutionSite.aaa(48440)) * ActionStack.ReduceProject(number, SolutionSite.aaa(48448)) * number7
            ' The second result uses number5, number8 and number11 and then adds y scaled by the
            ' reaction coefficient. As a result, the foundation-type integer shifts only this
            ' result and not nzMoment.
            number16 = (((number5 * ActionStack.ReduceProject(number, SolutionSite.aaa(48456)) + number8) * ActionStack.ReduceProject(number, SolutionSite.aaa(48464)) + number11) * ActionStack.ReduceProject(number, SolutionSite.aaa(48472)) + SolutionSite.aaa(48480)) * number + y / SolutionSite.aaa(48488) * GetReactionCoefficient()
            ' The two selector codes are tested independently, so a code matching neither leaves
            ' the preset. Both results are divided by GetReactionCoefficient, so a zero
            ' coefficient gives Infinity or NaN.
            If as1 = SolutionSite.ReduceProject(48496) Then SettlementAtDepth = nzMoment * SolutionSite.aaa(48500) / GetReactionCoefficient()
            If as1 = SolutionSite.ReduceProject(48508) Then SettlementAtDepth = number16 * SolutionSite.aaa(48512) / GetReactionCoefficient()
        Else
            ' This branch is reached only when Builder.fo stays False, and the return value then
            ' comes from the table fallback below.
            Dim result As Windows.Forms.DialogResult = ContextManager.ReduceProject(New ToolboxSite)
            SettlementAtDepth = SolutionSite.aaa(48520)
        End If
    End Function
    ''' <summary>
    ''' x minus y fills one array slot and o fills another. as1 picks between the moment result
    ''' number3 and the result number9.
    ''' </summary>
    Private Function LoadIntensity(ByVal o As Double, ByVal x As Double, ByVal y As Double, ByVal as1 As Integer) As Double
        LoadIntensity = SolutionSite.aaa(48528)         '해당기초 단위폭당 하중강도 (qB)
        ' Both the size of the work array and its slot indexes come from the table. Because of
        ' this, the repeated number(...) reads below may address the same slot or different ones.
        Dim number(SolutionSite.ReduceProject(48536) - 1) As Double
        If Builder.fo = False Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim az As Double, number3 As Double, number4 As Double
            Dim number5 As Double, depth As Double, number6 As Double
            Dim number7 As Double, number8 As Double, number9 As Double, number10 As Double, number11 As Double, number12 As Double  'Non dimensional coefficient (Fr, Fc, Fm, Fy, Fdr, Fdc, Fdm, Fdy)
            depth = SolutionSite.aaa(48540)      'i = 기초설치깊이
            number7 = SolutionSite.aaa(48548) '기초폭
            ' Here the reaction coefficient scales the inputs, whereas SettlementAtDepth divides
            ' its outputs by it.
            number(SolutionSite.ReduceProject(48556)) = (x - y) / SolutionSite.aaa(48560) * GetReactionCoefficient()        'b = x - y
            number(SolutionSite.ReduceProject(48568)) = o / SolutionSite.aaa(48572) * GetReactionCoefficient()
            ' number12 and number8 are two transforms of one slot, mirroring az and number6 in
            ' SettlementAtDepth. Every coefficient polynomial below is in number12.
            number12 = TemplateResolver.ReduceProject(number(SolutionSite.ReduceProject(48580)))
            number8 = NodeEventArgs.ReduceProject(number(SolutionSite.ReduceProject(48584)))
            number6 = ((SolutionSite.aaa(48588) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48596)) - SolutionSite.aaa(48604)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48612)) + SolutionSite.aaa(48620)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48628))  'Nr
            number3 = ((SolutionSite.aaa(48636) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48644)) + SolutionSite.aaa(48652)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48660)) - SolutionSite.aaa(48668)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48676)) + SolutionSite.aaa(48684)
            number4 = ((SolutionSite.aaa(48692) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48700)) + SolutionSite.aaa(48708)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48716)) + SolutionSite.aaa(48724)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48732)) - SolutionSite.aaa(48740)
            number5 = ((SolutionSite.aaa(48748) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48756)) - SolutionSite.aaa(48764)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48772)) + SolutionSite.aaa(48780)) * number7 * SolutionSite.aaa(48788)
            ' az is the width number7 divided by NodeInvoker.ReduceProject of a term in number8,
            ' mirroring number15 in SettlementAtDepth.
            az = number7 / NodeInvoker.ReduceProject(SolutionSite.aaa(48796) - SolutionSite.aaa(48804) * ActionStack.ReduceProject(number8, SolutionSite.aaa(48812)))  'Nq
            number10 = ((SolutionSite.aaa(48820) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48828)) - SolutionSite.aaa(48836)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48844)) + SolutionSite.aaa(48852)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48860)) - SolutionSite.aaa(48868)
            number9 = ((SolutionSite.aaa(48876) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48884)) + SolutionSite.aaa(48892)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48900)) - SolutionSite.aaa(48908)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48916)) + SolutionSite.aaa(48924)
            number11 = (SolutionSite.aaa(48932) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48940)) + SolutionSite.aaa(48948)) * ActionStack.ReduceProject(number12, SolutionSite.aaa(48956)) - SolutionSite.aaa(48964)
            ' number3 is overwritten here: its coefficient value seeds a series over the array
            ' slots. The series is multiplied by az, reduced by the width term number5, and scaled
            ' by number12*number8.
            number3 = ((((number6 * ActionStack.ReduceProject(number(SolutionSite.ReduceProject(48972)), SolutionSite.aaa(48976)) + number3) * ActionStack.ReduceProject(number(SolutionSite.ReduceProject(48984)), SolutionSite.aaa(48988)) + number4) * ActionStack.ReduceProject(number(SolutionSite.ReduceProject(48996)), SolutionSite.aaa(49000)) + SolutionSite.aaa(49008)) * ActionStack.ReduceProject(number(SolutionSite.ReduceProject(49016)), SolutionSite.aaa(49020)) * az - number5) * number12 * number8
            number3 = number3 + number7 * SolutionSite.aaa(49028) * number(SolutionSite.ReduceProject(49036))   ' Nr에 대한 M 모멘트
            ' number9 is reused in the same way, feeding the series as a coefficient before it
            ' becomes the second result. depth is added afterwards as a plain offset.
            number9 = (((number10 * ActionStack.ReduceProject(number(SolutionSite.ReduceProject(49040)), SolutionSite.aaa(49044)) + number9) * ActionStack.ReduceProject(number(SolutionSite.ReduceProject(49052)), SolutionSite.aaa(49056)) + number11) * ActionStack.ReduceProject(number(SolutionSite.ReduceProject(49064)), SolutionSite.aaa(49068)) + SolutionSite.aaa(49076)) * number(SolutionSite.ReduceProject(49084)) * az * number12
            number9 = number9 + depth
            ' As in SettlementAtDepth, an unmatched selector returns the preset value. Unlike
            ' there, neither result is divided by the reaction coefficient.
            If as1 = SolutionSite.ReduceProject(49088) Then LoadIntensity = number3
            If as1 = SolutionSite.ReduceProject(49092) Then LoadIntensity = number9
        Else
            Dim result As Windows.Forms.DialogResult = ContextManager.ReduceProject(New ToolboxSite)
            LoadIntensity = SolutionSite.aaa(49096)
        End If
    End Function

    ''' <summary>
    ''' This is an affine map (o - a) * b + c over table integers. Under default checked Integer
    ''' arithmetic, an extreme o raises OverflowException instead of wrapping.
    ''' </summary>
    Private Function ConvertFoundationType(ByVal o As Integer) As Integer
        'penet = 기초타입 => 버팀지보기초이면 1, 말뚝기초(독립기초) => 0
        ConvertFoundationType = (o - SolutionSite.ReduceProject(49104)) * SolutionSite.ReduceProject(49108) + SolutionSite.ReduceProject(49112)
    End Function
#End Region
    ''' <summary>
    ''' 베와 허들의 극한지지력 공식 => 마치슨 Matheson => 심사없음, Method = 없음 => case1
    ''' </summary>
    Public Function ReduceProject(ByVal o As Double, ByVal x As Double, ByVal y As Integer) As Double
        If Builder.fo = False Then DialogList.ReduceProject()
        If Builder.fo Then
            ' The converted code becomes LoadIntensity's y, so it is subtracted from x before the
            ' scaling.
            Dim number As Integer = ConvertFoundationType(y)
            ReduceProject = LoadIntensity(o, x, number, SolutionSite.ReduceProject(49116))
        Else
            Dim result As Windows.Forms.DialogResult = ContextManager.ReduceProject(New ToolboxSite)
            ReduceProject = SolutionSite.aaa(49120)
        End If
    End Function
    ''' <summary>
    ''' 베와 허들의 극한지지력 공식 => 마치슨 Matheson => 심사없음, Method = 없음 => case2
    ''' </summary>
    Public Function OrderBookmark(ByVal o As Double, ByVal x As Double, ByVal y As Integer) As Double
        If Builder.fo = False Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim number As Integer = ConvertFoundationType(y)
            ' The converted code drives LoadIntensity, but the raw y is then added multiplied by a
            ' table integer. OrderBookmark therefore differs from ReduceProject in the selector it
            ' passes and in this offset.
            OrderBookmark = LoadIntensity(o, x, number, SolutionSite.ReduceProject(49128)) + y * SolutionSite.ReduceProject(49132)
        Else
            Dim result As Windows.Forms.DialogResult = ContextManager.ReduceProject(New ToolboxSite)
            OrderBookmark = SolutionSite.aaa(49136)
        End If
    End Function

    ''' <summary>
    ''' 베와 허들의 극한지지력 공식 =>마치슨 Matheson =>심사없음,  Method = 없음 => case3
    ''' </summary>
    Public Function UnregisterProject(ByVal o As Double, ByVal x As Double, ByVal y As Integer) As Double
        If Builder.fo = False Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim number As Integer = ConvertFoundationType(y)
            ' x is shifted by the raw y times a table integer before the settlement call. Because
            ' x is ByVal, the caller's value is unchanged.
            x -= y * SolutionSite.ReduceProject(49144)
            UnregisterProject = SettlementAtDepth(o, x, number, SolutionSite.ReduceProject(49148))
        Else
            Dim result As Windows.Forms.DialogResult = ContextManager.ReduceProject(New ToolboxSite)
            UnregisterProject = SolutionSite.aaa(49152)
        End If
    End Function


    ''' <summary>
    ''' This settlement entry point returns SettlementAtDepth's selected result after the same
    ''' type-dependent depth shift used in UnregisterProject.
    ''' </summary>
    Public Function DisposeAspect(ByVal o As Double, ByVal x As Double, ByVal y As Integer) As Double
        If Builder.fo = False Then DialogList.ReduceProject()
        If Builder.fo Then
            Dim number As Integer = ConvertFoundationType(y)
            ' Only the table entries for the shift and the selector differ from UnregisterProject.
            x -= y * SolutionSite.ReduceProject(49160)
            DisposeAspect = SettlementAtDepth(o, x, number, SolutionSite.ReduceProject(49164))
        Else
            Dim result As Windows.Forms.DialogResult = ContextManager.ReduceProject(New ToolboxSite)
            DisposeAspect = SolutionSite.aaa(49168)
        End If
    End Function

End Module
