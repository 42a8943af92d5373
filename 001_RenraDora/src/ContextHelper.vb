''' <summary>
''' Turns two Double inputs and an integer argument into one Double result through two private
''' series evaluators, the private ReduceProject and the private OrderBookmark. Four public entry
''' points differ only in which evaluator they call, how they adjust X and which of the evaluator's
''' two computed quantities they request through its last argument. Each public method maps its
''' integer argument through the integer ReduceProject and passes the mapped value on as the
''' evaluator's Y. Every method taking Double arguments checks the shared flag ContextDictionary.fo
''' and calls ClientFactory.ReduceProject when it is False, then checks again. If the flag is still
''' not True, it calls ConfigDesigner.ReduceProject with a new ViewCollection and returns a constant
''' instead of a computed value. Coefficients, offsets and selector values all come from DriveQueue
''' by fixed offsets, so a formula is changed by changing those offsets.
''' </summary>
Module ContextHelper
    ''' <summary>
    ''' Shared scale factor: OrderBookmark multiplies its inputs by it, and the private
    ''' ReduceProject multiplies Y by it and divides its chosen output by it.
    ''' </summary>
    Private Function ReduceProject() As Double
        Return DriveQueue.aaa(47968)
    End Function
    ''' <summary>
    ''' Evaluates two series from O and an offset X, after iteratively correcting the O-derived
    ''' value, and returns the one selected by [As], scaled back by the shared factor.
    ''' </summary>
    Private Function ReduceProject(ByVal O As Double, ByVal X As Double, ByVal Y As Double, ByVal [As] As Integer) As Double
        ' Default result, returned unchanged when [As] matches neither selector value.
        Dim LayoutGenerator As Double = DriveQueue.aaa(47976)
        If ContextDictionary.fo = False Then
            ' This call may set the flag, so the flag is read a second time below instead of using
            ' Else.
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo = True Then
            Dim UndisplayProjection As Double, Z2 As Double, Y2 As Double, Y1 As Double, Z1 As Double, EngineFactory As Double, air As Double
            Dim VideoResolver As Double, DOMFactory As Double, Y3 As Double, Viewer As Double, EngineHelper As Double, AudioConfig As Double, RomanceQueue As Double, File As Double
            Dim ImageResolver As Double = DriveQueue.aaa(47984)
            EngineFactory = DriveQueue.aaa(47992)
            File = X - ImageResolver
            ' O is normalised by the product of two constants before any series is applied;
            ' EngineFactory is reused in the AudioConfig step.
            EngineHelper = O / (EngineFactory * DriveQueue.aaa(48000))
            air = ResourceResolver.ReduceProject(EngineHelper)
            UndisplayProjection = AssistantQueue.ReduceProject(EngineHelper)
            Viewer = (DriveQueue.aaa(48008) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48016)) + DriveQueue.aaa(48024)) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48032)) + DriveQueue.aaa(48040)
            Viewer = Viewer * air * UndisplayProjection * DriveQueue.aaa(48048) + EngineHelper
            ' The helpers are evaluated a second time at the corrected Viewer, not at
            ' EngineHelper, so every coefficient below depends on the corrected value; moving
            ' these lines after the coefficient lines would silently use the uncorrected one.
            UndisplayProjection = AssistantQueue.ReduceProject(Viewer)
            air = ResourceResolver.ReduceProject(Viewer)
            AudioConfig = EngineFactory / BuilderContext.ReduceProject(DriveQueue.aaa(48056) - DriveQueue.aaa(48064) * VectorLoader.ReduceProject(air, DriveQueue.aaa(48072)))
            Dim FileAssembler As Double
            ' Double division does not throw here: a zero AudioConfig or UndisplayProjection
            ' yields Infinity or NaN, which spreads through both results.
            Dim SpeedRatio As Double = File / (AudioConfig * UndisplayProjection)
            ' Z1 to VideoResolver are coefficients that depend only on UndisplayProjection, and
            ' each is built in nested multiply-add form.
            Z1 = (DriveQueue.aaa(48080) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48088)) + DriveQueue.aaa(48096)) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48104)) - DriveQueue.aaa(48112)
            Z1 = Z1 * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48120)) + DriveQueue.aaa(48128)
            Y1 = (DriveQueue.aaa(48136) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48144)) + DriveQueue.aaa(48152)) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48160)) - DriveQueue.aaa(48168)
            Y1 = Y1 * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48176)) + DriveQueue.aaa(48184)
            Y2 = (DriveQueue.aaa(48192) - DriveQueue.aaa(48200) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48208))) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48216)) + DriveQueue.aaa(48224)
            Y2 = Y2 * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48232)) + DriveQueue.aaa(48240)
            Z2 = (DriveQueue.aaa(48248) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48256)) + DriveQueue.aaa(48264)) * air * UndisplayProjection
            Y3 = (DriveQueue.aaa(48272) - DriveQueue.aaa(48280) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48288))) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48296)) - DriveQueue.aaa(48304)
            DOMFactory = (DriveQueue.aaa(48312) - DriveQueue.aaa(48320) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48328))) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48336)) - DriveQueue.aaa(48344)
            DOMFactory = DOMFactory * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48352)) + DriveQueue.aaa(48360)
            VideoResolver = (DriveQueue.aaa(48368) - DriveQueue.aaa(48376) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48384))) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.aaa(48392))
            VideoResolver = VideoResolver - DriveQueue.aaa(48400)
            ' First candidate: Viewer plus a nested series in SpeedRatio, scaled by Z2.
            RomanceQueue = Viewer + (((Z1 * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.aaa(48408)) - Y1) * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.aaa(48416)) + Y2) * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.aaa(48424)) - DriveQueue.aaa(48432)) * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.aaa(48440)) * Z2
            ' Second candidate: a nested series in SpeedRatio, plus Y multiplied by the shared
            ' factor, so the mapped integer from the caller shifts this result directly.
            FileAssembler = (((Y3 * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.aaa(48448)) + DOMFactory) * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.aaa(48456)) + VideoResolver) * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.aaa(48464)) + DriveQueue.aaa(48472)) * SpeedRatio + Y / DriveQueue.aaa(48480) * ReduceProject()
            ' The two checks are independent: if both selector constants were equal, the second
            ' assignment would win.
            If [As] = DriveQueue.ReduceProject(48488) Then
                LayoutGenerator = RomanceQueue * DriveQueue.aaa(48492) / ReduceProject()
            End If
            If [As] = DriveQueue.ReduceProject(48500) Then
                LayoutGenerator = FileAssembler * DriveQueue.aaa(48504) / ReduceProject()
            End If
        Else
            ' The fallback returns a constant whatever the dialog call returns.
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            LayoutGenerator = DriveQueue.aaa(48512)
        End If
        Return LayoutGenerator
    End Function
    ''' <summary>
    ''' Reverse evaluator: builds two scaled inputs, derives coefficients from one, and returns the
    ''' series result selected by [As].
    ''' </summary>
    Private Function OrderBookmark(ByVal O As Double, ByVal X As Double, ByVal Y As Double, ByVal [As] As Integer) As Double
        Dim Viewer As Double, ImageHelper As Double, Y3 As Double, Y2 As Double, Y1 As Double, EngineFactory As Double, UndisplaySnapshot As Double
        Dim ApplicationQueue3 As Double, ApplicationQueue4 As Double, ApplicationQueue5 As Double
        Dim JSONHandler As Double = DriveQueue.aaa(48520)
        ' Element indices are read from DriveQueue, and VB zero-initialises Double arrays, so any
        ' element read below but not assigned holds 0.
        Dim LayoutGenerator(DriveQueue.ReduceProject(48528) - 1) As Double
        If ContextDictionary.fo = False Then
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo = True Then
            Dim Z1 As Double, RomanceQueue As Double, InvokeQueue As Double
            Dim HelpQueue As Double = DriveQueue.aaa(48532)
            EngineFactory = DriveQueue.aaa(48540)
            ' Y, the caller's mapped integer, is subtracted from X before scaling by the shared
            ' factor.
            LayoutGenerator(DriveQueue.ReduceProject(48548)) = (X - Y) / DriveQueue.aaa(48552) * ReduceProject()
            LayoutGenerator(DriveQueue.ReduceProject(48560)) = O / DriveQueue.aaa(48564) * ReduceProject()
            ' Viewer and UndisplaySnapshot are computed once from the scaled O value and feed
            ' every coefficient below, so they must be computed before the coefficients.
            Viewer = AssistantQueue.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(48572)))
            UndisplaySnapshot = ResourceResolver.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(48576)))
            Y1 = ((DriveQueue.aaa(48580) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48588)) - DriveQueue.aaa(48596)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48604)) + DriveQueue.aaa(48612)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48620))
            Y2 = ((DriveQueue.aaa(48628) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48636)) + DriveQueue.aaa(48644)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48652)) - DriveQueue.aaa(48660)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48668)) + DriveQueue.aaa(48676)
            Y3 = ((DriveQueue.aaa(48684) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48692)) + DriveQueue.aaa(48700)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48708)) + DriveQueue.aaa(48716)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48724)) - DriveQueue.aaa(48732)
            ImageHelper = ((DriveQueue.aaa(48740) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48748)) - DriveQueue.aaa(48756)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48764)) + DriveQueue.aaa(48772)) * EngineFactory * DriveQueue.aaa(48780)
            ' Z1 multiplies both results; it follows the same pattern as AudioConfig in the
            ' private ReduceProject.
            Z1 = EngineFactory / BuilderContext.ReduceProject(DriveQueue.aaa(48788) - DriveQueue.aaa(48796) * VectorLoader.ReduceProject(UndisplaySnapshot, DriveQueue.aaa(48804)))
            ApplicationQueue5 = ((DriveQueue.aaa(48812) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48820)) - DriveQueue.aaa(48828)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48836)) + DriveQueue.aaa(48844)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48852)) - DriveQueue.aaa(48860)
            ApplicationQueue4 = ((DriveQueue.aaa(48868) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48876)) + DriveQueue.aaa(48884)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48892)) - DriveQueue.aaa(48900)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48908)) + DriveQueue.aaa(48916)
            ApplicationQueue3 = (DriveQueue.aaa(48924) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48932)) + DriveQueue.aaa(48940)) * VectorLoader.ReduceProject(Viewer, DriveQueue.aaa(48948)) - DriveQueue.aaa(48956)
            ' Y1, Y2 and Y3 are applied as a nested series in the scaled X difference; ImageHelper
            ' is then subtracted and the whole term is weighted by Viewer and UndisplaySnapshot.
            RomanceQueue = ((((Y1 * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(48964)), DriveQueue.aaa(48968)) + Y2) * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(48976)), DriveQueue.aaa(48980)) + Y3) * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(48988)), DriveQueue.aaa(48992)) + DriveQueue.aaa(49000)) * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(49008)), DriveQueue.aaa(49012)) * Z1 - ImageHelper) * Viewer * UndisplaySnapshot
            ' Adds a term linear in an array element, weighted by EngineFactory.
            RomanceQueue = RomanceQueue + EngineFactory * DriveQueue.aaa(49020) * LayoutGenerator(DriveQueue.ReduceProject(49028))
            InvokeQueue = (((ApplicationQueue5 * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(49032)), DriveQueue.aaa(49036)) + ApplicationQueue4) * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(49044)), DriveQueue.aaa(49048)) + ApplicationQueue3) * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(49056)), DriveQueue.aaa(49060)) + DriveQueue.aaa(49068)) * LayoutGenerator(DriveQueue.ReduceProject(49076)) * Z1 * Viewer
            ' HelpQueue is a fixed offset added only to the second candidate.
            InvokeQueue = InvokeQueue + HelpQueue
            ' As in the private ReduceProject, if [As] matches neither constant, the initial
            ' JSONHandler constant is returned.
            If [As] = DriveQueue.ReduceProject(49080) Then
                JSONHandler = RomanceQueue
            End If
            If [As] = DriveQueue.ReduceProject(49084) Then
                JSONHandler = InvokeQueue
            End If
        Else
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            JSONHandler = DriveQueue.aaa(49088)
        End If
        Return JSONHandler
    End Function
    ''' <summary>
    ''' Linear integer map: subtract one constant, multiply by a second, add a third; an input equal
    ''' to the first constant returns the third. Under VB's default checked arithmetic, an overflow
    ''' throws instead of wrapping.
    ''' </summary>
    Private Function ReduceProject(ByVal O As Integer) As Integer
        Return (O - DriveQueue.ReduceProject(49096)) * DriveQueue.ReduceProject(49100) + DriveQueue.ReduceProject(49104)
    End Function
    ''' <summary>
    ''' Public entry to OrderBookmark that returns its first or second quantity, as a fixed selector
    ''' constant picks, with no extra adjustment.
    ''' </summary>
    Public Function ReduceProject(ByVal O As Double, ByVal X As Double, ByVal Y As Integer) As Double
        If ContextDictionary.fo = False Then
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo = True Then
            ' The integer Y is mapped first, and the mapped value, not Y, becomes OrderBookmark's
            ' Y argument.
            Dim [As] As Integer = ReduceProject(Y)
            Return OrderBookmark(O, X, [As], DriveQueue.ReduceProject(49108))
        Else
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            Return DriveQueue.aaa(49112)
        End If
    End Function
    ''' <summary>
    ''' Same as the public ReduceProject except that a term proportional to the unmapped Y is added
    ''' to the result.
    ''' </summary>
    Public Function OrderBookmark(ByVal O As Double, ByVal X As Double, ByVal Y As Integer) As Double
        If ContextDictionary.fo = False Then
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo = True Then
            Dim [As] As Integer = ReduceProject(Y)
            ' The added term uses the raw Y, while the evaluator received the mapped value.
            Return OrderBookmark(O, X, [As], DriveQueue.ReduceProject(49120)) + Y * DriveQueue.ReduceProject(49124)
        Else
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            Return DriveQueue.aaa(49128)
        End If
    End Function
    ''' <summary>
    ''' Public entry to the private ReduceProject: X is shifted by a multiple of the raw Y before
    ''' evaluation, and the mapped value is passed as Y.
    ''' </summary>
    Public Function UnregisterProject(ByVal O As Double, ByVal X As Double, ByVal Y As Integer) As Double
        If ContextDictionary.fo = False Then
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo = True Then
            Dim [As] As Integer = ReduceProject(Y)
            ' The shift uses the unmapped Y; the mapped [As] is used only as the evaluator's Y
            ' input.
            X = X - Y * DriveQueue.ReduceProject(49136)
            Return ReduceProject(O, X, [As], DriveQueue.ReduceProject(49140))
        Else
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            Return DriveQueue.aaa(49144)
        End If
    End Function
    ''' <summary>
    ''' Same structure as UnregisterProject; only the DriveQueue offsets differ, so the shift
    ''' multiple and the selected output may differ.
    ''' </summary>
    Public Function DisposeAspect(ByVal O As Double, ByVal X As Double, ByVal Y As Integer) As Double
        If ContextDictionary.fo = False Then
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.fo = True Then
            Dim [As] As Integer = ReduceProject(Y)
            X = X - Y * DriveQueue.ReduceProject(49152)
            ' The last argument selects which of the two candidates the private ReduceProject
            ' returns.
            Return ReduceProject(O, X, [As], DriveQueue.ReduceProject(49156))
        Else
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            Return DriveQueue.aaa(49160)
        End If
    End Function

End Module
