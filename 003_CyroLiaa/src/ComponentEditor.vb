' Turns choices made on this form into a list of AutoCAD ObjectIds held in addresseStructureCodes,
' using the controls ComboBox1, TypeParcel and cboNumbers. The constructor fills ComboBox1 from
' six optional lookups and gives TypeParcel seven fixed entries. It then loads nine lists through
' TemplateProvider.GetParcelValues and picks TypeParcel's starting entry from the first list whose
' count passes a test. CommandButton5 later reads the positions of TypeParcel and cboNumbers and
' indexes into those same lists to call TemplateProvider.GetParcelBlockIds, so the lists must be
' loaded before it runs. sectionUID and addresseStructureCodes are public, so code holding the
' form can read them after a button handler finishes.
#Region "Namespaces"
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports CyroLia.b
Imports CyroLia.c
Imports CyroLia.y
Imports CyroLia.ac
Imports CyroLia.FunctionsC
#End Region

Partial Public Class ComponentEditor
    ''' <summary>
    ''' CommandButton2 and CommandButton5 set this from ComboBox1, and CommandButton4 resets it to
    ''' empty, so after a handler runs it reflects which button was used last.
    ''' </summary>
    Public sectionUID As String = ""
    ''' <summary>
    ''' CommandButton2 passes this list to FormatActivator, and CommandButton5 fills it with its
    ''' lookup result. CommandButton5 replaces it wholesale rather than adding to it, and leaves the
    ''' previous contents when none of its branches assigns it.
    ''' </summary>
    Public addresseStructureCodes As New List(Of ObjectId)
    ''' <summary>
    ''' Loaded in the constructor with selector 13395 and no flag argument. CommandButton5 indexes
    ''' it first, and its count also sets the offset into AlphaExportTypeNUMERIC, so the two lists
    ''' together cover one run of cboNumbers positions.
    ''' </summary>
    Private AlphaExportType As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Loaded with the same selector as AlphaExportType but with an extra flag argument, so
    ''' CommandButton5 reads it through SelectionSerializer rather than AddinQueue.
    ''' </summary>
    Private AlphaExportTypeNUMERIC As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Paired with outputID the same way AlphaExportType is paired with AlphaExportTypeNUMERIC:
    ''' both use selector 13402, and positions past this list's count fall through to outputID.
    ''' </summary>
    Private AlphaExportStructure As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Second half of the 13402 pair; CommandButton5 shifts its index down by
    ''' AlphaExportStructure's count.
    ''' </summary>
    Private outputID As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Loaded with selector 13395 and the flag argument; CommandButton5 indexes it by cboNumbers
    ''' position without any count check.
    ''' </summary>
    Private urlInstance As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Loaded exactly like urlInstance, with selector 13395 and the flag, and indexed the same way
    ''' in CommandButton5's last branch.
    ''' </summary>
    Private optionsInstance As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' The only list loaded with selector 13386. The constructor uses its count when choosing
    ''' TypeParcel's starting entry.
    ''' </summary>
    Private wrapperSet As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Loaded with selector 13411 and no flag, so CommandButton5 reads its entries through
    ''' AddinQueue.
    ''' </summary>
    Private urlID As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' The only list loaded with selector 58515; the lookup in CommandButton5 that indexes it
    ''' passes the same selector.
    ''' </summary>
    Private windowHeader As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Computed once when the form is created. CommandButton5 compares a value read from cboNumbers
    ''' against it and stops early on a match.
    ''' </summary>
    Private compareText As String = VectorDesigner.ReduceProject(36247)

    ''' <summary>
    ''' Runs in three stages whose order matters: ComboBox1 is filled, TypeParcel receives its seven
    ''' entries, and only then are the nine lists loaded and used to pick TypeParcel's entry,
    ''' because that pick refers to entries that must already exist.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Assigned only inside the guarded blocks below, so a block whose check fails leaves it
        ' untouched and passes nothing on for ComboBox1.
        Dim datalist As String

        sectionUID = ""
        ' Add any initialization after the InitializeComponent() call.
        Dim lookupArgs As Object() = New Object(SolutionSite.ReduceProject(154272) - 1) {}
        ' New Object(n - 1) {} gives an array of n elements. One slot is filled and the array goes
        ' to ConfigStack.ReduceProject with Builder.fp, the same call shape used for every lookup
        ' in this file.
        lookupArgs(SolutionSite.ReduceProject(154276)) = SolutionSite.ReduceProject(154280)
        Dim keyArgs As Object()
        ' Each of the six blocks first fetches one value and tests it with
        ' BookmarkConverter.ReduceProject. Only if the test passes is a second value fetched,
        ' turned into datalist by NetworkLoader.OrderBookmark and passed to
        ' ConditionFactory.ReduceProject. It is then handed to DockingPaneContext.ReduceProject
        ' together with what PluginToken.ReduceProject returns for ComboBox1.
        If BookmarkConverter.ReduceProject(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing), "", SolutionSite.ReduceProject(154284) <> 0) Then
            keyArgs = New Object(SolutionSite.ReduceProject(154288) - 1) {}
            keyArgs(SolutionSite.ReduceProject(154292)) = SolutionSite.ReduceProject(154296)
            datalist = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing))
            ' ConditionFactory.ReduceProject receives datalist before the DockingPaneContext call
            ' does, so keep the two calls in this order when editing any block.
            ConditionFactory.ReduceProject(datalist)
            DockingPaneContext.ReduceProject(PluginToken.ReduceProject(ComboBox1), datalist)
        End If
        keyArgs = New Object(SolutionSite.ReduceProject(154300) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154304)) = SolutionSite.ReduceProject(154308)
        ' Same shape as the block above, with its own lookup arguments. The blocks do not depend
        ' on one another, so any subset of the six can contribute, and their order fixes the order
        ' in which values reach ComboBox1.
        If BookmarkConverter.ReduceProject(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing), "", SolutionSite.ReduceProject(154312) <> 0) Then
            lookupArgs = New Object(SolutionSite.ReduceProject(154316) - 1) {}
            lookupArgs(SolutionSite.ReduceProject(154320)) = SolutionSite.ReduceProject(154324)
            datalist = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing))
            ConditionFactory.ReduceProject(datalist)
            DockingPaneContext.ReduceProject(PluginToken.ReduceProject(ComboBox1), datalist)
        End If
        keyArgs = New Object(SolutionSite.ReduceProject(154328) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154332)) = SolutionSite.ReduceProject(154336)
        If BookmarkConverter.ReduceProject(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing), "", SolutionSite.ReduceProject(154340) <> 0) Then
            lookupArgs = New Object(SolutionSite.ReduceProject(154344) - 1) {}
            lookupArgs(SolutionSite.ReduceProject(154348)) = SolutionSite.ReduceProject(154352)
            datalist = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing))
            ConditionFactory.ReduceProject(datalist)
            DockingPaneContext.ReduceProject(PluginToken.ReduceProject(ComboBox1), datalist)
        End If
        keyArgs = New Object(SolutionSite.ReduceProject(154356) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154360)) = SolutionSite.ReduceProject(154364)
        If BookmarkConverter.ReduceProject(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing), "", SolutionSite.ReduceProject(154368) <> 0) Then
            lookupArgs = New Object(SolutionSite.ReduceProject(154372) - 1) {}
            lookupArgs(SolutionSite.ReduceProject(154376)) = SolutionSite.ReduceProject(154380)
            datalist = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing))
            ConditionFactory.ReduceProject(datalist)
            DockingPaneContext.ReduceProject(PluginToken.ReduceProject(ComboBox1), datalist)
        End If
        keyArgs = New Object(SolutionSite.ReduceProject(154384) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154388)) = SolutionSite.ReduceProject(154392)
        If BookmarkConverter.ReduceProject(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing), "", SolutionSite.ReduceProject(154396) <> 0) Then
            lookupArgs = New Object(SolutionSite.ReduceProject(154400) - 1) {}
            lookupArgs(SolutionSite.ReduceProject(154404)) = SolutionSite.ReduceProject(154408)
            datalist = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing))
            ConditionFactory.ReduceProject(datalist)
            DockingPaneContext.ReduceProject(PluginToken.ReduceProject(ComboBox1), datalist)
        End If
        keyArgs = New Object(SolutionSite.ReduceProject(154412) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154416)) = SolutionSite.ReduceProject(154420)
        If BookmarkConverter.ReduceProject(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing), "", SolutionSite.ReduceProject(154424) <> 0) Then
            lookupArgs = New Object(SolutionSite.ReduceProject(154428) - 1) {}
            lookupArgs(SolutionSite.ReduceProject(154432)) = SolutionSite.ReduceProject(154436)
            datalist = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing))
            ConditionFactory.ReduceProject(datalist)
            DockingPaneContext.ReduceProject(PluginToken.ReduceProject(ComboBox1), datalist)
        End If
        ' After filling, a value derived from ComboBox1 is compared with a constant, and
        ' NodeAttribute.ReduceProject is applied to ComboBox1 only when they differ. The
        ' comparison happens even when none of the six blocks contributed anything.
        If EmulatorQueueDatabaseLayout.ReduceProject(PluginToken.ReduceProject(ComboBox1)) <> SolutionSite.ReduceProject(154440) Then
            NodeAttribute.ReduceProject(ComboBox1, SolutionSite.ReduceProject(154444))
        End If

        ' Seven fixed entries go to TypeParcel in this order. CommandButton5 branches on a
        ' position read from TypeParcel, so inserting, removing or reordering a line here can
        ' change which branch a user's choice reaches.
        DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(35987))
        DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(36030))
        DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(36047))
        DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(36124))
        DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(48416))
        DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(47621))
        DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(36177))

        ' Nine lists are loaded the same way: a lookup supplies the second argument of
        ' TemplateProvider.GetParcelValues, and a selector value is the first. Five calls add a
        ' third, flag argument, and that decides whether CommandButton5 later reads the list
        ' through SelectionSerializer with the flag or through AddinQueue without it.
        keyArgs = New Object(SolutionSite.ReduceProject(154448) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154452)) = SolutionSite.ReduceProject(154456)
        Me.AlphaExportType = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing)))
        keyArgs = New Object(SolutionSite.ReduceProject(154460) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154464)) = SolutionSite.ReduceProject(154468)
        Me.AlphaExportTypeNUMERIC = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing)), SolutionSite.ReduceProject(154472) <> 0)
        keyArgs = New Object(SolutionSite.ReduceProject(154476) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154480)) = SolutionSite.ReduceProject(154484)
        ' wrapperSet is loaded here with selector 13386, a selector no other list uses.
        Me.wrapperSet = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13386), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing)))
        keyArgs = New Object(SolutionSite.ReduceProject(154488) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154492)) = SolutionSite.ReduceProject(154496)
        Me.urlID = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13411), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing)))
        keyArgs = New Object(SolutionSite.ReduceProject(154500) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154504)) = SolutionSite.ReduceProject(154508)
        Me.AlphaExportStructure = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13402), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing)))
        keyArgs = New Object(SolutionSite.ReduceProject(154512) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154516)) = SolutionSite.ReduceProject(154520)
        Me.outputID = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13402), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing)), SolutionSite.ReduceProject(154524) <> 0)
        keyArgs = New Object(SolutionSite.ReduceProject(154528) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154532)) = SolutionSite.ReduceProject(154536)
        Me.windowHeader = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(58515), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing)), SolutionSite.ReduceProject(154540) <> 0)
        keyArgs = New Object(SolutionSite.ReduceProject(154544) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154548)) = SolutionSite.ReduceProject(154552)
        Me.urlInstance = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing)), SolutionSite.ReduceProject(154556) <> 0)
        keyArgs = New Object(SolutionSite.ReduceProject(154560) - 1) {}
        keyArgs(SolutionSite.ReduceProject(154564)) = SolutionSite.ReduceProject(154568)
        Me.optionsInstance = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, keyArgs, Nothing)), SolutionSite.ReduceProject(154572) <> 0)
        ' Picks TypeParcel's starting entry from the first list, in this priority order, whose
        ' AspectStack.ReduceProject count exceeds its threshold; the AlphaExportType pair shares
        ' one outcome. Because Or is used, both counts in the first test are evaluated. For
        ' example, if AlphaExportType, AlphaExportTypeNUMERIC and AlphaExportStructure are below
        ' their thresholds but outputID is above its own, the third outcome is taken whatever the
        ' later lists hold. If no test passes, the Else value is applied.
        If AspectStack.ReduceProject(Me.AlphaExportType) > SolutionSite.ReduceProject(154576) Or AspectStack.ReduceProject(Me.AlphaExportTypeNUMERIC) > SolutionSite.ReduceProject(154580) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(154584))
        ElseIf AspectStack.ReduceProject(Me.AlphaExportStructure) > SolutionSite.ReduceProject(154588) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(154592))
        ElseIf AspectStack.ReduceProject(Me.outputID) > SolutionSite.ReduceProject(154596) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(154600))
        ElseIf AspectStack.ReduceProject(Me.wrapperSet) > SolutionSite.ReduceProject(154604) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(154608))
        ElseIf AspectStack.ReduceProject(Me.urlID) > SolutionSite.ReduceProject(154612) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(154616))
        ElseIf AspectStack.ReduceProject(Me.windowHeader) > SolutionSite.ReduceProject(154620) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(154624))
        ElseIf AspectStack.ReduceProject(Me.urlInstance) > SolutionSite.ReduceProject(154628) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(154632))
        ElseIf AspectStack.ReduceProject(Me.optionsInstance) > SolutionSite.ReduceProject(154636) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(154640))
        Else
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(154644))
        End If
        ' The handler is attached only after TypeParcel has its entries and starting pick, so any
        ' SelectedIndexChanged raised by the constructor's own calls happens before
        ' DetachDirectory is wired and does not reach it.
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf DetachDirectory
    End Sub

    ''' <summary>
    ''' Clears sectionUID before ImageManager.ReduceProject(Me), so code reading the form afterwards
    ''' sees an empty value; addresseStructureCodes is left as it was.
    ''' </summary>
    Private Sub CommandButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
        Me.sectionUID = ""
        ImageManager.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' FormatActivator runs first and is given the form and the current addresseStructureCodes, so
    ''' it works on whatever CommandButton5 or an earlier call left there.
    ''' </summary>
    Private Sub CommandButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        FormatActivator(Me, Me.addresseStructureCodes)
        ' sectionUID is taken from ComboBox1 even when the check below ends the handler.
        Me.sectionUID = ConditionResolver.ReduceProject(ComboBox1)
        ' When ConnectionEditor.ReduceProject on the list equals the constant, the handler returns
        ' without calling ImageManager.ReduceProject(Me), with sectionUID already updated.
        If ConnectionEditor.ReduceProject(Me.addresseStructureCodes) = SolutionSite.ReduceProject(153352) Then
            Exit Sub
        End If
        ImageManager.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' Resolves the position of cboNumbers within the list chosen by TypeParcel into a new
    ''' addresseStructureCodes, then calls ImageManager.ReduceProject(Me).
    ''' </summary>
    Private Sub CommandButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton5.Click
        ' Set before the guards below, so sectionUID changes even when the handler exits early.
        Me.sectionUID = ConditionResolver.ReduceProject(ComboBox1)
        ' First guard: a value read from cboNumbers is compared with compareText, and a match ends
        ' the handler before any lookup or ImageManager call.
        If AssistantAttribute.ReduceProject(NetworkEditorDatabaseLayout.ReduceProject(cboNumbers), Me.compareText, SolutionSite.ReduceProject(153412) <> 0) Then
            Exit Sub
        End If
        ' Second guard: a negative position from cboNumbers ends the handler, so the positions
        ' used below are zero or more.
        If CommandEventArgs.ReduceProject(cboNumbers) < 0 Then Exit Sub
        Dim lookupArgs As Object()
        ' The seven TypeParcel tests are separate If blocks, not ElseIf, so all are evaluated. If
        ' the TypeParcel position matches none of them, or matches the third block with a
        ' cboNumbers position other than its constant, addresseStructureCodes keeps its earlier
        ' contents and ImageManager.ReduceProject(Me) still runs.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(153416) Then
            ' One cboNumbers position is handled by ConditionFactory.acv on a fresh lookup instead
            ' of by indexing a list; other positions are split between AlphaExportType and
            ' AlphaExportTypeNUMERIC.
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(153420) Then
                lookupArgs = New Object(SolutionSite.ReduceProject(153424) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153428)) = SolutionSite.ReduceProject(153432)
                Me.addresseStructureCodes = ConditionFactory.acv(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)))
            ElseIf AspectStack.ReduceProject(Me.AlphaExportType) >= CommandEventArgs.ReduceProject(cboNumbers) Then
                lookupArgs = New Object(SolutionSite.ReduceProject(153436) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153440)) = SolutionSite.ReduceProject(153444)
                ' Positions up to and including AlphaExportType's count index AlphaExportType
                ' after subtracting the constant. With k for that constant and three entries in
                ' the list, position 3 reads entry 3 − k here because the test is >=, while
                ' position 4 falls to the Else.
                Me.addresseStructureCodes = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)), AddinQueue.ReduceProject(NodeHelper.ReduceProject(Me.AlphaExportType, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(153448))))
            Else
                lookupArgs = New Object(SolutionSite.ReduceProject(153452) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153456)) = SolutionSite.ReduceProject(153460)
                ' Positions past AlphaExportType's count are shifted down by that count as well as
                ' by the constant. With k for the constant and three entries in AlphaExportType,
                ' position 5 reads AlphaExportTypeNUMERIC at 5 − k − 3. The flag and
                ' SelectionSerializer match how AlphaExportTypeNUMERIC was loaded.
                Me.addresseStructureCodes = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)), SolutionSite.ReduceProject(153464) <> 0, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(Me.AlphaExportTypeNUMERIC, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(153468) - AspectStack.ReduceProject(Me.AlphaExportType))))
            End If
        End If
        ' Same layout as the first block for the 13402 pair: AlphaExportStructure is indexed
        ' first, then outputID, offset by AlphaExportStructure's count.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(153472) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(153476) Then
                lookupArgs = New Object(SolutionSite.ReduceProject(153480) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153484)) = SolutionSite.ReduceProject(153488)
                Me.addresseStructureCodes = ConditionFactory.acv(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)))
            ElseIf AspectStack.ReduceProject(Me.AlphaExportStructure) >= CommandEventArgs.ReduceProject(cboNumbers) Then
                lookupArgs = New Object(SolutionSite.ReduceProject(153492) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153496)) = SolutionSite.ReduceProject(153500)
                ' The >= test against AlphaExportStructure's count works like the AlphaExportType
                ' case, so a position equal to the count still reads this list.
                Me.addresseStructureCodes = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13402), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)), AddinQueue.ReduceProject(NodeHelper.ReduceProject(Me.AlphaExportStructure, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(153504))))
            Else
                lookupArgs = New Object(SolutionSite.ReduceProject(153508) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153512)) = SolutionSite.ReduceProject(153516)
                ' outputID is read through SelectionSerializer with the flag because it was loaded
                ' with the flag argument. Its index subtracts AlphaExportStructure's count, so a
                ' change in that list's size moves which outputID entry a given position reaches.
                Me.addresseStructureCodes = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13402), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)), SolutionSite.ReduceProject(153520) <> 0, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(Me.outputID, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(153524) - AspectStack.ReduceProject(Me.AlphaExportStructure))))
            End If
        End If
        ' Only one cboNumbers position is handled for this TypeParcel position, and no list is
        ' indexed here.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(153528) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(153532) Then
                lookupArgs = New Object(SolutionSite.ReduceProject(153536) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153540)) = SolutionSite.ReduceProject(153544)
                Me.addresseStructureCodes = ConditionFactory.acv(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)))
            End If
        End If
        ' urlID is indexed without first checking its count, so any position other than the
        ' constant maps straight to that position minus the constant.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(153548) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(153552) Then
                lookupArgs = New Object(SolutionSite.ReduceProject(153556) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153560)) = SolutionSite.ReduceProject(153564)
                Me.addresseStructureCodes = ConditionFactory.acv(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)))
            Else
                lookupArgs = New Object(SolutionSite.ReduceProject(153568) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153572)) = SolutionSite.ReduceProject(153576)
                ' Uses selector 13411 and AddinQueue without a flag, matching how urlID was
                ' loaded.
                Me.addresseStructureCodes = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13411), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)), AddinQueue.ReduceProject(NodeHelper.ReduceProject(Me.urlID, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(153580))))
            End If
        End If
        ' The three branches from here index different lists: windowHeader, urlInstance and
        ' optionsInstance. Each passes the selector its list was loaded with, 58515 for
        ' windowHeader and 13395 for the other two.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(153584) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(153588) Then
                lookupArgs = New Object(SolutionSite.ReduceProject(153592) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153596)) = SolutionSite.ReduceProject(153600)
                Me.addresseStructureCodes = ConditionFactory.acv(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)))
            Else
                lookupArgs = New Object(SolutionSite.ReduceProject(153604) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153608)) = SolutionSite.ReduceProject(153612)
                ' The windowHeader lookup passes the flag and SelectionSerializer, like its load.
                ' Only the constant is subtracted, since no other list's count precedes it.
                Me.addresseStructureCodes = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(58515), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)), SolutionSite.ReduceProject(153616) <> 0, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(Me.windowHeader, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(153620))))
            End If
        End If
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(153624) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(153628) Then
                lookupArgs = New Object(SolutionSite.ReduceProject(153632) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153636)) = SolutionSite.ReduceProject(153640)
                Me.addresseStructureCodes = ConditionFactory.acv(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)))
            Else
                lookupArgs = New Object(SolutionSite.ReduceProject(153644) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153648)) = SolutionSite.ReduceProject(153652)
                ' urlInstance shares selector 13395 with AlphaExportType, but its index is the
                ' position minus the constant alone, not offset by any other list's count.
                Me.addresseStructureCodes = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)), SolutionSite.ReduceProject(153656) <> 0, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(Me.urlInstance, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(153660))))
            End If
        End If
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(153664) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(153668) Then
                lookupArgs = New Object(SolutionSite.ReduceProject(153672) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153676)) = SolutionSite.ReduceProject(153680)
                Me.addresseStructureCodes = ConditionFactory.acv(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)))
            Else
                lookupArgs = New Object(SolutionSite.ReduceProject(153684) - 1) {}
                lookupArgs(SolutionSite.ReduceProject(153688)) = SolutionSite.ReduceProject(153692)
                ' optionsInstance is indexed the same way as urlInstance, with selector 13395, the
                ' flag and an index of the position minus the constant.
                Me.addresseStructureCodes = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, lookupArgs, Nothing)), SolutionSite.ReduceProject(153696) <> 0, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(Me.optionsInstance, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(153700))))
            End If
        End If
        ' Reached by every path that passes the two guards, whether or not a branch assigned
        ' addresseStructureCodes.
        ImageManager.ReduceProject(Me)
    End Sub
End Class
