Module ContextHelper
    Private Function ReduceProject() As Double
        Return DriveQueue.ReadDouble(47968)
    End Function
    ''' <summary>
    ''' Variant calculation. [As] picks which of the two results is returned; any other value
    ''' returns the starting value of LayoutGenerator.
    ''' </summary>
    Private Function ReduceProject(ByVal O As Double, ByVal X As Double, ByVal Y As Double, ByVal [As] As Integer) As Double
        ' Preset result, returned unchanged when [As] matches neither selector value.
        Dim LayoutGenerator As Double = DriveQueue.ReadDouble(47976)
        ' ClientFactory.ReduceProject can change the registration state, so the flag is tested
        ' again in a separate If rather than an Else.
        If ContextDictionary.IsRegistered = False Then
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.IsRegistered = True Then
            Dim UndisplayProjection As Double, Z2 As Double, Y2 As Double, Y1 As Double, Z1 As Double, EngineFactory As Double, air As Double
            Dim VideoResolver As Double, DOMFactory As Double, Y3 As Double, Viewer As Double, EngineHelper As Double, AudioConfig As Double, RomanceQueue As Double, File As Double
            Dim ImageResolver As Double = DriveQueue.ReadDouble(47984)
            EngineFactory = DriveQueue.ReadDouble(47992)
            File = X - ImageResolver
            ' A zero product in the divisor gives Infinity or NaN here rather than an exception,
            ' because the operands are Double.
            EngineHelper = O / (EngineFactory * DriveQueue.ReadDouble(48000))
            air = ResourceResolver.ReduceProject(EngineHelper)
            UndisplayProjection = AssistantQueue.ReduceProject(EngineHelper)
            Viewer = (DriveQueue.ReadDouble(48008) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48016)) + DriveQueue.ReadDouble(48024)) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48032)) + DriveQueue.ReadDouble(48040)
            Viewer = Viewer * air * UndisplayProjection * DriveQueue.ReadDouble(48048) + EngineHelper
            UndisplayProjection = AssistantQueue.ReduceProject(Viewer)
            air = ResourceResolver.ReduceProject(Viewer)
            AudioConfig = EngineFactory / BuilderContext.ReduceProject(DriveQueue.ReadDouble(48056) - DriveQueue.ReadDouble(48064) * VectorLoader.ReduceProject(air, DriveQueue.ReadDouble(48072)))
            Dim FileAssembler As Double
            Dim SpeedRatio As Double = File / (AudioConfig * UndisplayProjection)
            Z1 = (DriveQueue.ReadDouble(48080) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48088)) + DriveQueue.ReadDouble(48096)) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48104)) - DriveQueue.ReadDouble(48112)
            Z1 = Z1 * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48120)) + DriveQueue.ReadDouble(48128)
            Y1 = (DriveQueue.ReadDouble(48136) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48144)) + DriveQueue.ReadDouble(48152)) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48160)) - DriveQueue.ReadDouble(48168)
            Y1 = Y1 * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48176)) + DriveQueue.ReadDouble(48184)
            Y2 = (DriveQueue.ReadDouble(48192) - DriveQueue.ReadDouble(48200) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48208))) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48216)) + DriveQueue.ReadDouble(48224)
            Y2 = Y2 * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48232)) + DriveQueue.ReadDouble(48240)
            Z2 = (DriveQueue.ReadDouble(48248) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48256)) + DriveQueue.ReadDouble(48264)) * air * UndisplayProjection
            Y3 = (DriveQueue.ReadDouble(48272) - DriveQueue.ReadDouble(48280) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48288))) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48296)) - DriveQueue.ReadDouble(48304)
            DOMFactory = (DriveQueue.ReadDouble(48312) - DriveQueue.ReadDouble(48320) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48328))) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48336)) - DriveQueue.ReadDouble(48344)
            DOMFactory = DOMFactory * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48352)) + DriveQueue.ReadDouble(48360)
            VideoResolver = (DriveQueue.ReadDouble(48368) - DriveQueue.ReadDouble(48376) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48384))) * VectorLoader.ReduceProject(UndisplayProjection, DriveQueue.ReadDouble(48392))
            VideoResolver = VideoResolver - DriveQueue.ReadDouble(48400)
            RomanceQueue = Viewer + (((Z1 * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.ReadDouble(48408)) - Y1) * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.ReadDouble(48416)) + Y2) * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.ReadDouble(48424)) - DriveQueue.ReadDouble(48432)) * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.ReadDouble(48440)) * Z2
            ' The second variant adds a term in Y scaled by ReduceProject(). The first variant has
            ' no Y term.
            FileAssembler = (((Y3 * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.ReadDouble(48448)) + DOMFactory) * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.ReadDouble(48456)) + VideoResolver) * VectorLoader.ReduceProject(SpeedRatio, DriveQueue.ReadDouble(48464)) + DriveQueue.ReadDouble(48472)) * SpeedRatio + Y / DriveQueue.ReadDouble(48480) * ReduceProject()
            ' Two separate Ifs are used. If both selector values were equal, the second assignment
            ' would win.
            If [As] = DriveQueue.ReduceProject(48488) Then
                LayoutGenerator = RomanceQueue * DriveQueue.ReadDouble(48492) / ReduceProject()
            End If
            If [As] = DriveQueue.ReduceProject(48500) Then
                LayoutGenerator = FileAssembler * DriveQueue.ReadDouble(48504) / ReduceProject()
            End If
        Else
            ' When the licence is still missing after the registration attempt, the dialog is
            ' shown and the fixed fallback value is returned instead of a result.
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            LayoutGenerator = DriveQueue.ReadDouble(48512)
        End If
        Return LayoutGenerator
    End Function
    ''' <summary>
    ''' Second calculation, selected the same way by [As]. JSONHandler is returned unchanged when
    ''' [As] matches neither value.
    ''' </summary>
    Private Function OrderBookmark(ByVal O As Double, ByVal X As Double, ByVal Y As Double, ByVal [As] As Integer) As Double
        Dim Viewer As Double, ImageHelper As Double, Y3 As Double, Y2 As Double, Y1 As Double, EngineFactory As Double, UndisplaySnapshot As Double
        Dim ApplicationQueue3 As Double, ApplicationQueue4 As Double, ApplicationQueue5 As Double
        Dim JSONHandler As Double = DriveQueue.ReadDouble(48520)
        ' Upper bound is count minus one, as VB array declarations take the last index. Every
        ' DriveQueue index used below must stay inside this range, or an IndexOutOfRangeException
        ' is thrown.
        Dim LayoutGenerator(DriveQueue.ReduceProject(48528) - 1) As Double
        If ContextDictionary.IsRegistered = False Then
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.IsRegistered = True Then
            Dim Z1 As Double, RomanceQueue As Double, InvokeQueue As Double
            Dim HelpQueue As Double = DriveQueue.ReadDouble(48532)
            EngineFactory = DriveQueue.ReadDouble(48540)
            ' Slot filled from the difference X minus Y. Callers pass the mapped index as Y, so
            ' that value is subtracted here.
            LayoutGenerator(DriveQueue.ReduceProject(48548)) = (X - Y) / DriveQueue.ReadDouble(48552) * ReduceProject()
            LayoutGenerator(DriveQueue.ReduceProject(48560)) = O / DriveQueue.ReadDouble(48564) * ReduceProject()
            Viewer = AssistantQueue.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(48572)))
            UndisplaySnapshot = ResourceResolver.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(48576)))
            Y1 = ((DriveQueue.ReadDouble(48580) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48588)) - DriveQueue.ReadDouble(48596)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48604)) + DriveQueue.ReadDouble(48612)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48620))
            Y2 = ((DriveQueue.ReadDouble(48628) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48636)) + DriveQueue.ReadDouble(48644)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48652)) - DriveQueue.ReadDouble(48660)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48668)) + DriveQueue.ReadDouble(48676)
            Y3 = ((DriveQueue.ReadDouble(48684) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48692)) + DriveQueue.ReadDouble(48700)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48708)) + DriveQueue.ReadDouble(48716)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48724)) - DriveQueue.ReadDouble(48732)
            ImageHelper = ((DriveQueue.ReadDouble(48740) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48748)) - DriveQueue.ReadDouble(48756)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48764)) + DriveQueue.ReadDouble(48772)) * EngineFactory * DriveQueue.ReadDouble(48780)
            ' Z1 scales both variants, so a zero or negative result from BuilderContext affects
            ' both of them.
            Z1 = EngineFactory / BuilderContext.ReduceProject(DriveQueue.ReadDouble(48788) - DriveQueue.ReadDouble(48796) * VectorLoader.ReduceProject(UndisplaySnapshot, DriveQueue.ReadDouble(48804)))
            ApplicationQueue5 = ((DriveQueue.ReadDouble(48812) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48820)) - DriveQueue.ReadDouble(48828)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48836)) + DriveQueue.ReadDouble(48844)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48852)) - DriveQueue.ReadDouble(48860)
            ApplicationQueue4 = ((DriveQueue.ReadDouble(48868) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48876)) + DriveQueue.ReadDouble(48884)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48892)) - DriveQueue.ReadDouble(48900)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48908)) + DriveQueue.ReadDouble(48916)
            ApplicationQueue3 = (DriveQueue.ReadDouble(48924) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48932)) + DriveQueue.ReadDouble(48940)) * VectorLoader.ReduceProject(Viewer, DriveQueue.ReadDouble(48948)) - DriveQueue.ReadDouble(48956)
            RomanceQueue = ((((Y1 * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(48964)), DriveQueue.ReadDouble(48968)) + Y2) * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(48976)), DriveQueue.ReadDouble(48980)) + Y3) * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(48988)), DriveQueue.ReadDouble(48992)) + DriveQueue.ReadDouble(49000)) * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(49008)), DriveQueue.ReadDouble(49012)) * Z1 - ImageHelper) * Viewer * UndisplaySnapshot
            RomanceQueue = RomanceQueue + EngineFactory * DriveQueue.ReadDouble(49020) * LayoutGenerator(DriveQueue.ReduceProject(49028))
            InvokeQueue = (((ApplicationQueue5 * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(49032)), DriveQueue.ReadDouble(49036)) + ApplicationQueue4) * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(49044)), DriveQueue.ReadDouble(49048)) + ApplicationQueue3) * VectorLoader.ReduceProject(LayoutGenerator(DriveQueue.ReduceProject(49056)), DriveQueue.ReadDouble(49060)) + DriveQueue.ReadDouble(49068)) * LayoutGenerator(DriveQueue.ReduceProject(49076)) * Z1 * Viewer
            ' The HelpQueue offset is added to the second variant only.
            InvokeQueue = InvokeQueue + HelpQueue
            If [As] = DriveQueue.ReduceProject(49080) Then
                JSONHandler = RomanceQueue
            End If
            If [As] = DriveQueue.ReduceProject(49084) Then
                JSONHandler = InvokeQueue
            End If
        Else
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            JSONHandler = DriveQueue.ReadDouble(49088)
        End If
        Return JSONHandler
    End Function
    ''' <summary>
    ''' Linear mapping of the caller's index. This is Integer arithmetic, so a result outside the
    ''' Integer range throws an OverflowException.
    ''' </summary>
    Private Function ReduceProject(ByVal O As Integer) As Integer
        Return (O - DriveQueue.ReduceProject(49096)) * DriveQueue.ReduceProject(49100) + DriveQueue.ReduceProject(49104)
    End Function
    ''' <summary>
    ''' Public entry points. Each maps Y through ReduceProject(Integer) and then passes the mapped
    ''' value in the Y position of a four-argument calculation. The fourth argument selects the
    ''' variant.
    ''' </summary>
    Public Function ReduceProject(ByVal O As Double, ByVal X As Double, ByVal Y As Integer) As Double
        If ContextDictionary.IsRegistered = False Then
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.IsRegistered = True Then
            ' The mapped index converts to Double when passed on. The unmapped Y is used only
            ' where a function adds or subtracts it directly.
            Dim [As] As Integer = ReduceProject(Y)
            Return OrderBookmark(O, X, [As], DriveQueue.ReduceProject(49108))
        Else
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            Return DriveQueue.ReadDouble(49112)
        End If
    End Function
    Public Function OrderBookmark(ByVal O As Double, ByVal X As Double, ByVal Y As Integer) As Double
        If ContextDictionary.IsRegistered = False Then
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.IsRegistered = True Then
            Dim [As] As Integer = ReduceProject(Y)
            ' Y times the factor is computed in Integer before it is widened, so overflow can
            ' throw here.
            Return OrderBookmark(O, X, [As], DriveQueue.ReduceProject(49120)) + Y * DriveQueue.ReduceProject(49124)
        Else
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            Return DriveQueue.ReadDouble(49128)
        End If
    End Function
    Public Function UnregisterProject(ByVal O As Double, ByVal X As Double, ByVal Y As Integer) As Double
        If ContextDictionary.IsRegistered = False Then
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.IsRegistered = True Then
            Dim [As] As Integer = ReduceProject(Y)
            ' X is ByVal, so this shift by the unmapped Y does not reach the caller.
            X = X - Y * DriveQueue.ReduceProject(49136)
            Return ReduceProject(O, X, [As], DriveQueue.ReduceProject(49140))
        Else
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            Return DriveQueue.ReadDouble(49144)
        End If
    End Function
    ''' <summary>
    ''' Same steps as UnregisterProject. Only the shift factor and the variant selector differ.
    ''' </summary>
    Public Function DisposeAspect(ByVal O As Double, ByVal X As Double, ByVal Y As Integer) As Double
        If ContextDictionary.IsRegistered = False Then
            ClientFactory.ReduceProject()
        End If
        If ContextDictionary.IsRegistered = True Then
            Dim [As] As Integer = ReduceProject(Y)
            X = X - Y * DriveQueue.ReduceProject(49152)
            Return ReduceProject(O, X, [As], DriveQueue.ReduceProject(49156))
        Else
            Dim dr As System.Windows.Forms.DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            Return DriveQueue.ReadDouble(49160)
        End If
    End Function

End Module
