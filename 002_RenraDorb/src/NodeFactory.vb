' A dialog built on Teigha.DatabaseServices that loads seven lists of drawing objects, lets the
' user pick a category in TypeParcel and an entry in cboNumbers, and turns that pair into the
' ObjectId list pLists and the string zn. The Load handler fills the lists and preselects a
' TypeParcel entry from their counts. Button1 reads both selections, rebuilds pLists, and passes
' the form to RegistryDictionary only when pLists is large enough; Button2 passes it over
' directly. MPPCancel, threadCancel, pLists and zn are the state the handlers leave on the form.
' Dig and ExitMethod compare two separator-delimited strings after reshaping each one segment by
' segment.
Imports Teigha.DatabaseServices

Public Class NodeFactory

    ''' <summary>
    ''' Seven separate lists. Because of As New, each starts as its own empty instance, and the Load
    ''' handler replaces each one. Their counts decide the first TypeParcel choice, and OpenDrive
    ''' indexes into them by the cboNumbers position.
    ''' </summary>
    Dim GirlsGor, blackGor, commonGor, rareGor, superrareGor, ultraGor, legendaryGor As New List(Of Object)

    ''' <summary>
    ''' Set in Load and set again just before OpenDrive passes the form to RegistryDictionary.
    ''' Button2 does not touch it, so its value then is whatever Load left.
    ''' </summary>
    Public MPPCancel As Boolean

    ''' <summary>
    ''' OpenDrive resets this on every run that gets past its first check. It is set again only in
    ''' branches where cboNumbers matches a fixed index; other branches keep the reset value.
    ''' </summary>
    Friend threadCancel As Boolean

    ''' <summary>
    ''' Path value that VectorConverter, ClientLoader and BuilderHelper each receive with the
    ''' cboNumbers text. It is computed once, when the form instance is created.
    ''' </summary>
    Dim PathTemp As String = TreeNodeSerializer.NavigateCondition(36431)

    ''' <summary>
    ''' Holds the ObjectIds chosen by the most recent OpenDrive branch that assigned it. A run where
    ''' no branch assigns it keeps the earlier list, and the count check at the end of OpenDrive
    ''' then tests that earlier list.
    ''' </summary>
    Friend pLists As List(Of ObjectId) = New List(Of ObjectId)

    ''' <summary>
    ''' Assigned near the end of each TypeParcel branch in OpenDrive, after pLists, from a separate
    ''' ReferenceOptions call.
    ''' </summary>
    Friend zn As String

    Public Sub New()

        InitializeComponent()

        ' InitializeComponent has to run first because it creates TypeParcel. The handler added
        ' here then runs ExitMethod when that combo box's selection changes.
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf ExitMethod
    End Sub

    ''' <summary>
    ''' Load handler. It fills the seven lists first and only then chooses a TypeParcel entry,
    ''' because the choice depends on their counts.
    ''' </summary>
    Private Sub SearchNetwork(ByVal a As Object, ByVal o As EventArgs) Handles Me.Load

        MPPCancel = ConditionFactory.NavigateCondition(121216) <> 0

        Dim n, ce, r, t, l As Integer

        n = QueueLoader.NavigateCondition(Group.NavigateCondition(TypeParcel), TreeNodeSerializer.NavigateCondition(36171))

        ce = QueueLoader.NavigateCondition(Group.NavigateCondition(TypeParcel), TreeNodeSerializer.NavigateCondition(36214))

        r = QueueLoader.NavigateCondition(Group.NavigateCondition(TypeParcel), TreeNodeSerializer.NavigateCondition(36231))

        t = QueueLoader.NavigateCondition(Group.NavigateCondition(TypeParcel), TreeNodeSerializer.NavigateCondition(36308))

        l = QueueLoader.NavigateCondition(Group.NavigateCondition(TypeParcel), TreeNodeSerializer.NavigateCondition(36361))

        Dim s As Object()

        ' Each list is built the same way. A new argument array s with one slot assigned goes to
        ' ReferenceOptions together with AssemblySet.ep. DiskCollection.SearchServer processes
        ' that result, and FormFactory builds the list from it and a type token taken from
        ' TreeNodeSerializer.
        s = New Object(ConditionFactory.NavigateCondition(121220) - 1) {}
        s(ConditionFactory.NavigateCondition(121224)) = ConditionFactory.NavigateCondition(121228)
        GirlsGor = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8761), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)))

        s = New Object(ConditionFactory.NavigateCondition(121232) - 1) {}
        s(ConditionFactory.NavigateCondition(121236)) = ConditionFactory.NavigateCondition(121240)
        ' blackGor, rareGor and legendaryGor pass an extra Boolean to FormFactory. blackGor and
        ' legendaryGor share GirlsGor's type token, and rareGor shares commonGor's, so the Boolean
        ' and the argument slot are what make them differ.
        blackGor = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8761), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(121244) <> 0)

        s = New Object(ConditionFactory.NavigateCondition(121248) - 1) {}
        s(ConditionFactory.NavigateCondition(121252)) = ConditionFactory.NavigateCondition(121256)
        superrareGor = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8752), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)))

        s = New Object(ConditionFactory.NavigateCondition(121260) - 1) {}
        s(ConditionFactory.NavigateCondition(121264)) = ConditionFactory.NavigateCondition(121268)
        ultraGor = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8777), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)))

        s = New Object(ConditionFactory.NavigateCondition(121272) - 1) {}
        s(ConditionFactory.NavigateCondition(121276)) = ConditionFactory.NavigateCondition(121280)
        commonGor = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8768), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)))

        s = New Object(ConditionFactory.NavigateCondition(121284) - 1) {}
        s(ConditionFactory.NavigateCondition(121288)) = ConditionFactory.NavigateCondition(121292)
        rareGor = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8768), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(121296) <> 0)

        s = New Object(ConditionFactory.NavigateCondition(121300) - 1) {}
        s(ConditionFactory.NavigateCondition(121304)) = ConditionFactory.NavigateCondition(121308)
        legendaryGor = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8761), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(121312) <> 0)

        ' Tests the lists in a fixed order that differs from the fill order: commonGor and rareGor
        ' come before superrareGor. The first list whose count exceeds its threshold selects its
        ' TypeParcel entry; if none does, the Else branch picks a default entry. Reordering these
        ' branches changes the preselected category whenever several lists qualify.
        If BuilderInfo.NavigateCondition(GirlsGor) > ConditionFactory.NavigateCondition(121316) Then

            ControlSerializer.NavigateCondition(TypeParcel, ConditionFactory.NavigateCondition(121320))

        ElseIf BuilderInfo.NavigateCondition(blackGor) > ConditionFactory.NavigateCondition(121324) Then

            ControlSerializer.NavigateCondition(TypeParcel, ConditionFactory.NavigateCondition(121328))

        ElseIf BuilderInfo.NavigateCondition(commonGor) > ConditionFactory.NavigateCondition(121332) Then

            ControlSerializer.NavigateCondition(TypeParcel, ConditionFactory.NavigateCondition(121336))

        ElseIf BuilderInfo.NavigateCondition(rareGor) > ConditionFactory.NavigateCondition(121340) Then

            ControlSerializer.NavigateCondition(TypeParcel, ConditionFactory.NavigateCondition(121344))

        ElseIf BuilderInfo.NavigateCondition(superrareGor) > ConditionFactory.NavigateCondition(121348) Then

            ControlSerializer.NavigateCondition(TypeParcel, ConditionFactory.NavigateCondition(121352))
        ElseIf BuilderInfo.NavigateCondition(ultraGor) > ConditionFactory.NavigateCondition(121356) Then

            ControlSerializer.NavigateCondition(TypeParcel, ConditionFactory.NavigateCondition(121360))

        ElseIf BuilderInfo.NavigateCondition(legendaryGor) > ConditionFactory.NavigateCondition(121364) Then

            ControlSerializer.NavigateCondition(TypeParcel, ConditionFactory.NavigateCondition(121368))
        Else

            ControlSerializer.NavigateCondition(TypeParcel, ConditionFactory.NavigateCondition(121372))

        End If

    End Sub

    ''' <summary>
    ''' Passes the form to RegistryDictionary at once, without rebuilding pLists or zn, so whatever
    ''' the last OpenDrive run (or nothing) left there is what goes with it.
    ''' </summary>
    Private Sub Select_Resources(ByVal a As Object, ByVal o As EventArgs) Handles Button2.Click
        RegistryDictionary.NavigateCondition(Me)
    End Sub

    ''' <summary>
    ''' Splits s on a separator token and reshapes up to four segments toward a set width. It then
    ''' rejoins them with the same token, so two values can be compared segment by segment in
    ''' ExitMethod.
    ''' </summary>
    Private Function Dig(ByVal s As String) As String
        ' The token from TreeNodeSerializer used here is the same one used as the joiner below, so
        ' a rebuilt string keeps its original delimiters.
        Dim strs() As String = DockingPaneType.NavigateCondition(s, PageContext.NavigateCondition(TreeNodeSerializer.NavigateCondition(3768)), ConditionFactory.NavigateCondition(121876))
        ' An empty split returns an empty string, so no segment is indexed.
        If strs.Length = ConditionFactory.NavigateCondition(121880) Then Return ""
        ' A segment whose measured size is above the upper bound is rewritten by DeviceHelper
        ' using two numeric arguments. One below the lower bound is filled by ResourceCollection
        ' using a count and a ChrW character. A segment already within range stays as it is. The
        ' next If applies the same rule to the second segment.
        If PartitionService.NavigateCondition(strs(ConditionFactory.NavigateCondition(121884))) > ConditionFactory.NavigateCondition(121888) Then
            strs(ConditionFactory.NavigateCondition(121892)) = DeviceHelper.NavigateCondition(strs(ConditionFactory.NavigateCondition(121896)), ConditionFactory.NavigateCondition(121900), ConditionFactory.NavigateCondition(121904))
        ElseIf PartitionService.NavigateCondition(strs(ConditionFactory.NavigateCondition(121908))) < ConditionFactory.NavigateCondition(121912) Then
            strs(ConditionFactory.NavigateCondition(121916)) = ResourceCollection.NavigateCondition(strs(ConditionFactory.NavigateCondition(121920)), ConditionFactory.NavigateCondition(121924), ChrW(ConditionFactory.NavigateCondition(121928)))
        End If

        If PartitionService.NavigateCondition(strs(ConditionFactory.NavigateCondition(121932))) > ConditionFactory.NavigateCondition(121936) Then
            strs(ConditionFactory.NavigateCondition(121940)) = DeviceHelper.NavigateCondition(strs(ConditionFactory.NavigateCondition(121944)), ConditionFactory.NavigateCondition(121948), ConditionFactory.NavigateCondition(121952))
        ElseIf PartitionService.NavigateCondition(strs(ConditionFactory.NavigateCondition(121956))) < ConditionFactory.NavigateCondition(121960) Then
            strs(ConditionFactory.NavigateCondition(121964)) = ResourceCollection.NavigateCondition(strs(ConditionFactory.NavigateCondition(121968)), ConditionFactory.NavigateCondition(121972), ChrW(ConditionFactory.NavigateCondition(121976)))
        End If

        ' The third and fourth segments get the same treatment, but only when the split produced
        ' enough parts, so shorter inputs never index past the end of strs.
        If strs.Length > ConditionFactory.NavigateCondition(121980) Then
            If PartitionService.NavigateCondition(strs(ConditionFactory.NavigateCondition(121984))) > ConditionFactory.NavigateCondition(121988) Then
                strs(ConditionFactory.NavigateCondition(121992)) = DeviceHelper.NavigateCondition(strs(ConditionFactory.NavigateCondition(121996)), ConditionFactory.NavigateCondition(122000), ConditionFactory.NavigateCondition(122004))
            ElseIf PartitionService.NavigateCondition(strs(ConditionFactory.NavigateCondition(122008))) < ConditionFactory.NavigateCondition(122012) Then
                strs(ConditionFactory.NavigateCondition(122016)) = ResourceCollection.NavigateCondition(strs(ConditionFactory.NavigateCondition(122020)), ConditionFactory.NavigateCondition(122024), ChrW(ConditionFactory.NavigateCondition(122028)))
            End If
        End If

        If strs.Length > ConditionFactory.NavigateCondition(122032) Then
            If PartitionService.NavigateCondition(strs(ConditionFactory.NavigateCondition(122036))) > ConditionFactory.NavigateCondition(122040) Then
                strs(ConditionFactory.NavigateCondition(122044)) = DeviceHelper.NavigateCondition(strs(ConditionFactory.NavigateCondition(122048)), ConditionFactory.NavigateCondition(122052), ConditionFactory.NavigateCondition(122056))
            ElseIf PartitionService.NavigateCondition(strs(ConditionFactory.NavigateCondition(122060))) < ConditionFactory.NavigateCondition(122064) Then
                strs(ConditionFactory.NavigateCondition(122068)) = ResourceCollection.NavigateCondition(strs(ConditionFactory.NavigateCondition(122072)), ConditionFactory.NavigateCondition(122076), ChrW(ConditionFactory.NavigateCondition(122080)))
            End If
        End If
        ' For the smallest handled count, FormCollection joins the two segments with the separator
        ' between them.
        If strs.Length = ConditionFactory.NavigateCondition(122084) Then
            Return FormCollection.NavigateCondition(strs(ConditionFactory.NavigateCondition(122088)), TreeNodeSerializer.NavigateCondition(3768), strs(ConditionFactory.NavigateCondition(122092)))
        End If
        Dim parts() As String
        ' Larger handled counts rebuild the string in a new array that interleaves segments and
        ' separators, then join it with PageToken. For example, segments a, b and c become a, sep,
        ' b, sep, c.
        If strs.Length = ConditionFactory.NavigateCondition(122096) Then
            parts = New String(ConditionFactory.NavigateCondition(122100) - 1) {}
            parts(ConditionFactory.NavigateCondition(122104)) = strs(ConditionFactory.NavigateCondition(122108))
            parts(ConditionFactory.NavigateCondition(122112)) = TreeNodeSerializer.NavigateCondition(3768)
            parts(ConditionFactory.NavigateCondition(122116)) = strs(ConditionFactory.NavigateCondition(122120))
            parts(ConditionFactory.NavigateCondition(122124)) = TreeNodeSerializer.NavigateCondition(3768)
            parts(ConditionFactory.NavigateCondition(122128)) = strs(ConditionFactory.NavigateCondition(122132))
            Return PageToken.NavigateCondition(parts)
        End If
        ' Same rebuild for the largest handled count, with four segments and three separators
        ' placed in turn.
        If strs.Length = ConditionFactory.NavigateCondition(122136) Then
            parts = New String(ConditionFactory.NavigateCondition(122140) - 1) {}
            parts(ConditionFactory.NavigateCondition(122144)) = strs(ConditionFactory.NavigateCondition(122148))
            parts(ConditionFactory.NavigateCondition(122152)) = TreeNodeSerializer.NavigateCondition(3768)
            parts(ConditionFactory.NavigateCondition(122156)) = strs(ConditionFactory.NavigateCondition(122160))
            parts(ConditionFactory.NavigateCondition(122164)) = TreeNodeSerializer.NavigateCondition(3768)
            parts(ConditionFactory.NavigateCondition(122168)) = strs(ConditionFactory.NavigateCondition(122172))
            parts(ConditionFactory.NavigateCondition(122176)) = TreeNodeSerializer.NavigateCondition(3768)
            parts(ConditionFactory.NavigateCondition(122180)) = strs(ConditionFactory.NavigateCondition(122184))
            Return PageToken.NavigateCondition(parts)
        End If
        ' Any segment count not handled above returns the original input, so the rewrites made to
        ' strs are dropped.
        Return s
    End Function

    ''' <summary>
    ''' Button1 handler. It builds pLists and zn from the TypeParcel and cboNumbers choices, then
    ''' passes the form on only if the resulting list is large enough.
    ''' </summary>
    Private Sub OpenDrive(ByVal o As Object, ByVal e As EventArgs) Handles Button1.Click


        ' Leaves at once, with no state changed, when VectorConverter accepts the cboNumbers text
        ' together with PathTemp.
        If VectorConverter.NavigateCondition(OptionsSettings.NavigateCondition(cboNumbers), PathTemp, ConditionFactory.NavigateCondition(122188) <> 0) Then Return

        threadCancel = ConditionFactory.NavigateCondition(122192) <> 0
        Dim s As Object()

        ' The five TypeParcel tests are separate If blocks rather than ElseIf, so each one is
        ' evaluated in turn. A later matching block would overwrite pLists and zn from an earlier
        ' one.
        If QueueSerializer.NavigateCondition(TypeParcel) = ConditionFactory.NavigateCondition(122196) Then
            ' When cboNumbers is at the fixed index, pLists starts from one FormFactory result and
            ' SymbolOptions adds a second result built with the same type token. This is the only
            ' branch here that sets threadCancel again.
            If QueueSerializer.NavigateCondition(cboNumbers) = ConditionFactory.NavigateCondition(122200) Then
                s = New Object(ConditionFactory.NavigateCondition(122204) - 1) {}
                s(ConditionFactory.NavigateCondition(122208)) = ConditionFactory.NavigateCondition(122212)
                pLists = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8761), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(122216))
                s = New Object(ConditionFactory.NavigateCondition(122220) - 1) {}
                s(ConditionFactory.NavigateCondition(122224)) = ConditionFactory.NavigateCondition(122228)
                SymbolOptions.NavigateCondition(pLists, FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8761), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(122232) <> 0, ""))
                threadCancel = ConditionFactory.NavigateCondition(122236) <> 0

            ElseIf BuilderInfo.NavigateCondition(GirlsGor) >= QueueSerializer.NavigateCondition(cboNumbers) Then

                ' The combo index covers GirlsGor entries first and blackGor entries after them.
                ' If GirlsGor has at least as many items as the index, its item at index minus an
                ' offset k is used. Otherwise the blackGor item at index − k − GirlsGor count is
                ' used: with 3 GirlsGor items and index 5, that is blackGor(2 − k).
                s = New Object(ConditionFactory.NavigateCondition(122240) - 1) {}
                s(ConditionFactory.NavigateCondition(122244)) = ConditionFactory.NavigateCondition(122248)
                pLists = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8761), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), VectorToken.NavigateCondition(MenuItemHelper.NavigateCondition(GirlsGor, QueueSerializer.NavigateCondition(cboNumbers) - ConditionFactory.NavigateCondition(122252))))
            Else

                s = New Object(ConditionFactory.NavigateCondition(122256) - 1) {}
                s(ConditionFactory.NavigateCondition(122260)) = ConditionFactory.NavigateCondition(122264)
                pLists = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8761), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(122268) <> 0, Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(blackGor, QueueSerializer.NavigateCondition(cboNumbers) - ConditionFactory.NavigateCondition(122272) - BuilderInfo.NavigateCondition(GirlsGor))))
            End If
            ' zn is filled in this block whatever cboNumbers held, so it is set even when pLists
            ' came from the GirlsGor or blackGor path.
            s = New Object(ConditionFactory.NavigateCondition(122276) - 1) {}
            s(ConditionFactory.NavigateCondition(122280)) = ConditionFactory.NavigateCondition(122284)
            zn = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing))
        End If
        ' Same pattern as the block above, using commonGor followed by rareGor and commonGor's
        ' type token. The fixed-index case again joins two FormFactory results through
        ' SymbolOptions.
        If QueueSerializer.NavigateCondition(TypeParcel) = ConditionFactory.NavigateCondition(122288) Then

            If QueueSerializer.NavigateCondition(cboNumbers) = ConditionFactory.NavigateCondition(122292) Then

                s = New Object(ConditionFactory.NavigateCondition(122296) - 1) {}
                s(ConditionFactory.NavigateCondition(122300)) = ConditionFactory.NavigateCondition(122304)
                pLists = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8768), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(122308))
                s = New Object(ConditionFactory.NavigateCondition(122312) - 1) {}
                s(ConditionFactory.NavigateCondition(122316)) = ConditionFactory.NavigateCondition(122320)
                SymbolOptions.NavigateCondition(pLists, FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8768), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(122324) <> 0, ""))
                threadCancel = ConditionFactory.NavigateCondition(122328) <> 0

            ElseIf BuilderInfo.NavigateCondition(commonGor) >= QueueSerializer.NavigateCondition(cboNumbers) Then
                s = New Object(ConditionFactory.NavigateCondition(122332) - 1) {}
                s(ConditionFactory.NavigateCondition(122336)) = ConditionFactory.NavigateCondition(122340)
                pLists = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8768), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), VectorToken.NavigateCondition(MenuItemHelper.NavigateCondition(commonGor, QueueSerializer.NavigateCondition(cboNumbers) - ConditionFactory.NavigateCondition(122344))))
            Else
                ' Past the end of commonGor, the index moves into rareGor by subtracting k and
                ' commonGor's count, the same arithmetic as the blackGor case.
                s = New Object(ConditionFactory.NavigateCondition(122348) - 1) {}
                s(ConditionFactory.NavigateCondition(122352)) = ConditionFactory.NavigateCondition(122356)
                pLists = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8768), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(122360) <> 0, Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(rareGor, QueueSerializer.NavigateCondition(cboNumbers) - ConditionFactory.NavigateCondition(122364) - BuilderInfo.NavigateCondition(commonGor))))
            End If
            s = New Object(ConditionFactory.NavigateCondition(122368) - 1) {}
            s(ConditionFactory.NavigateCondition(122372)) = ConditionFactory.NavigateCondition(122376)
            zn = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing))
        End If
        ' superrareGor category. pLists is assigned only when cboNumbers is at the fixed index;
        ' any other index leaves pLists as it was, while zn is still reassigned.
        If QueueSerializer.NavigateCondition(TypeParcel) = ConditionFactory.NavigateCondition(122380) Then
            If QueueSerializer.NavigateCondition(cboNumbers) = ConditionFactory.NavigateCondition(122384) Then
                s = New Object(ConditionFactory.NavigateCondition(122388) - 1) {}
                s(ConditionFactory.NavigateCondition(122392)) = ConditionFactory.NavigateCondition(122396)
                pLists = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8752), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(122400))
                threadCancel = ConditionFactory.NavigateCondition(122404) <> 0
            End If
            s = New Object(ConditionFactory.NavigateCondition(122408) - 1) {}
            s(ConditionFactory.NavigateCondition(122412)) = ConditionFactory.NavigateCondition(122416)
            zn = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing))
        End If
        ' ultraGor category. The fixed index takes the whole FormFactory result; any other index
        ' takes the single ultraGor item at index minus an offset.
        If QueueSerializer.NavigateCondition(TypeParcel) = ConditionFactory.NavigateCondition(122420) Then
            If QueueSerializer.NavigateCondition(cboNumbers) = ConditionFactory.NavigateCondition(122424) Then
                s = New Object(ConditionFactory.NavigateCondition(122428) - 1) {}
                s(ConditionFactory.NavigateCondition(122432)) = ConditionFactory.NavigateCondition(122436)
                pLists = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8777), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(122440))
                threadCancel = ConditionFactory.NavigateCondition(122444) <> 0
            Else
                s = New Object(ConditionFactory.NavigateCondition(122448) - 1) {}
                s(ConditionFactory.NavigateCondition(122452)) = ConditionFactory.NavigateCondition(122456)
                pLists = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8777), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), VectorToken.NavigateCondition(MenuItemHelper.NavigateCondition(ultraGor, QueueSerializer.NavigateCondition(cboNumbers) - ConditionFactory.NavigateCondition(122460))))
            End If
            s = New Object(ConditionFactory.NavigateCondition(122464) - 1) {}
            s(ConditionFactory.NavigateCondition(122468)) = ConditionFactory.NavigateCondition(122472)
            zn = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing))
        End If
        ' legendaryGor category. Both paths pass a Boolean and a string to FormFactory: an empty
        ' string for the fixed index, otherwise the text form of the legendaryGor item at index
        ' minus an offset.
        If QueueSerializer.NavigateCondition(TypeParcel) = ConditionFactory.NavigateCondition(122476) Then
            If QueueSerializer.NavigateCondition(cboNumbers) = ConditionFactory.NavigateCondition(122480) Then
                s = New Object(ConditionFactory.NavigateCondition(122484) - 1) {}
                s(ConditionFactory.NavigateCondition(122488)) = ConditionFactory.NavigateCondition(122492)
                pLists = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8761), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(122496) <> 0, "")
                threadCancel = ConditionFactory.NavigateCondition(122500) <> 0
            Else
                s = New Object(ConditionFactory.NavigateCondition(122504) - 1) {}
                s(ConditionFactory.NavigateCondition(122508)) = ConditionFactory.NavigateCondition(122512)
                pLists = FormFactory.NavigateCondition(TreeNodeSerializer.NavigateCondition(8761), DiskCollection.SearchServer(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing)), ConditionFactory.NavigateCondition(122516) <> 0, Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(legendaryGor, QueueSerializer.NavigateCondition(cboNumbers) - ConditionFactory.NavigateCondition(122520))))
            End If
            s = New Object(ConditionFactory.NavigateCondition(122524) - 1) {}
            s(ConditionFactory.NavigateCondition(122528)) = ConditionFactory.NavigateCondition(122532)
            zn = Emulator.NavigateCondition(ReferenceOptions.NavigateCondition(AssemblySet.ep, s, Nothing))
        End If

        ' If the chosen list is below the minimum count, the handler stops here. MPPCancel is then
        ' unchanged and the form is not passed on, but threadCancel, pLists and zn keep their new
        ' values.
        If XmlFileResolver.NavigateCondition(pLists) < ConditionFactory.NavigateCondition(122536) Then Return
        ' MPPCancel is set only on the path that reaches RegistryDictionary, which is the same
        ' call Button2 makes.
        MPPCancel = ConditionFactory.NavigateCondition(122540) <> 0
        RegistryDictionary.NavigateCondition(Me)

    End Sub

    ''' <summary>
    ''' Runs on each cboNumbers change and sets two properties of chkNotRename, through
    ''' TemplateStream and ViewFactory, from the new selection and PathTemp.
    ''' </summary>
    Private Sub SaveTreeNode(ByVal a As Object, ByVal o As EventArgs) Handles cboNumbers.SelectedIndexChanged
        ' The first branch takes a combined test: whether cboNumbers is at a fixed index, together
        ' with ClientLoader's result on the text and PathTemp. If that fails, BuilderHelper
        ' decides the second branch. Only the final Else skips TemplateStream, so there just one
        ' of the two settings is applied.
        If OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(QueueSerializer.NavigateCondition(cboNumbers) = ConditionFactory.NavigateCondition(122544), ClientLoader.NavigateCondition(OptionsSettings.NavigateCondition(cboNumbers), PathTemp, ConditionFactory.NavigateCondition(122548) <> 0))) Then
            TemplateStream.NavigateCondition(chkNotRename, ConditionFactory.NavigateCondition(122552) <> 0)
            ViewFactory.NavigateCondition(chkNotRename, ConditionFactory.NavigateCondition(122556) <> 0)
        ElseIf BuilderHelper.NavigateCondition(OptionsSettings.NavigateCondition(cboNumbers), PathTemp, ConditionFactory.NavigateCondition(122560) <> 0) Then
            TemplateStream.NavigateCondition(chkNotRename, ConditionFactory.NavigateCondition(122564) <> 0)
            ViewFactory.NavigateCondition(chkNotRename, ConditionFactory.NavigateCondition(122568) <> 0)
        Else
            ViewFactory.NavigateCondition(chkNotRename, ConditionFactory.NavigateCondition(122572) <> 0)
        End If

    End Sub

    ''' <summary>
    ''' Comparison-style overload that wraps ExitMethod in a ToolboxType delegate. It hands that
    ''' delegate and the text forms of both arguments to DiskScope, which returns the integer
    ''' result.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Function SearchNetwork(ByVal a As Object, ByVal o As Object) As Integer
        Return DiskScope.NavigateCondition(New ToolboxType(Of String, String, Integer)(AddressOf ExitMethod), Emulator.NavigateCondition(a), Emulator.NavigateCondition(o))
    End Function

    ''' <summary>
    ''' Compares two strings after passing each through Dig, so values with the same segments but
    ''' different raw widths are judged by their reshaped forms. A string whose split comes out
    ''' empty is compared as an empty string.
    ''' </summary>
    Private Function ExitMethod(ByVal a As String, ByVal o As String) As Integer
        Return FileOptions.NavigateCondition(Dig(a), Dig(o))
    End Function
End Class
