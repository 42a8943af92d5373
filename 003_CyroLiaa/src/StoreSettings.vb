' Imports shapes described in XML into the active AutoCAD drawing, and unpacks zip archives,
' including nested ones, into numbered files. For each XML element, ClassifyElement picks a block
' key, type index and layer from a text, the element's document name or its ancestors, and
' GetElementKind gives a kind code that is checked against four creation checkboxes.
' ImportElements walks the element's rows of point nodes; elements under certain names go to
' ImportPairedElements instead, which can also build a parallel outline from a second node on each
' item. Both routines call ProcessElement for each point, which can number the point, insert a
' block, record it in the shared placed list and grow the row outline. Each row that has a point
' inside the region then becomes one entity, whose id LinkBlocks writes into the point blocks and
' WriteAttributes tags with extended data, while the module-level lists insertedIds, markedIds and
' idGroups collect the created ids across calls.
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports Autodesk.AutoCAD.DatabaseServices
Imports Ionic.Zip

Module StoreSettings

    ''' <summary>
    ''' Module-wide switch that ClassifyElement, GetElementKind and ImportElements compare with a
    ''' looked-up constant. Only when it matches do the extra kind checks on the value
    ''' TemplateDesigner.DisposeAspect returns for a node run, and only then are the last fallback
    ''' child names for rows, items and point nodes tried. It is Public, so code outside this module
    ''' can change it between imports, and the same XML can then be classified and read differently.
    ''' </summary>
    Public gd As Integer
    Private lockInitialized As OpenFileDialog = ActivatorFactory.ReduceProject()
    ''' <summary>
    ''' Holds two lists of created entity ids, fetched by two fixed keys through
    ''' DriveContextDatabaseLayout.ReduceProject. ImportElements picks the list by a block-key
    ''' settings test, while ImportPairedElements puts main outlines in the first list and pair
    ''' outlines in the second. The public ReduceProject that takes a dictionary reads its two
    ''' groups with the same two keys, but it works on the dictionary passed to it.
    ''' </summary>
    Private idGroups As Dictionary(Of String, List(Of ObjectId)) = PluginEditor.ReduceProject()
    ''' <summary>
    ''' Start of the name given to each file extracted from a zip. The extractor joins it with the
    ''' running counter and with the same string the entry name was matched on, so with counter 7
    ''' the file is this prefix, then 7, then that string, placed under the target folder.
    ''' </summary>
    Private filePrefix As String = VectorDesigner.ReduceProject(26783)
    ''' <summary>
    ''' Collects the ids of the outline entities that ImportElements creates, and of those that
    ''' ImportPairedElements creates when its two id checks pass, for both the main and the pair
    ''' outlines.
    ''' </summary>
    Private insertedIds As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
    ''' <summary>
    ''' Read only in ClassifyElement's prompt branch. One comparison of it selects an alternate
    ''' preset answer, and the message box is shown only when its comparison with the empty string
    ''' gives the expected result, so this value decides whether the user is asked at all.
    ''' </summary>
    Private logSet As String = ""
    ''' <summary>
    ''' Receives the ids of outline entities whose block key passes a settings test. Both import
    ''' routines add to it right after the entity is created and before LinkBlocks writes that id
    ''' into the point blocks.
    ''' </summary>
    Private markedIds As List(Of ObjectId) = AssemblyDesigner.ReduceProject()

    ''' <summary>
    ''' Works out, through its ByRef arguments, which block key (code), type index and layer an
    ''' element gets. The text path runs first when text is non-empty and returns at its first
    ''' matching setting. Otherwise the document path runs when doc is given and returns if node is
    ''' missing, and the ancestor path can then run as well, where later matches overwrite earlier
    ''' ones. Outputs that a branch does not touch keep the caller's values, which is why callers
    ''' preload layerName and pass their layer key as code.
    ''' </summary>
    Private Sub ClassifyElement(Optional doc As XmlDocument = Nothing, Optional node As XmlNode = Nothing, Optional text As String = "", Optional ByRef code As String = "", Optional ByRef typeIndex As Integer = 0, Optional ByRef layerName As String = "")
        ' When the bookmark check on ActivityDesigner.lockInitialized fails, every ByRef output is
        ' left as the caller passed it. ImportElements then keeps layerKey as its block key, the
        ' layer name it preloaded from settings, and a type index of 0 from its uninitialised
        ' Integer.
        If Not OptionsInfo.EnableBookmark(ActivityDesigner.lockInitialized) Then
            Return
        End If
        Dim docName As String
        Dim answer As DialogResult
        Dim args As Object()
        ' Text path, taken when text differs from the empty string. code becomes the text itself,
        ' and text is then tested against a series of settings, each fetched by filling a small
        ' argument array from constants and passing it with Builder.fp to
        ' ConfigStack.ReduceProject. The first test that matches sets typeIndex and layerName and
        ' returns, so the order of these tests is their priority.
        If DomainManager.ReduceProject(text, "", SolutionSite.ReduceProject(96188) <> 0) <> SolutionSite.ReduceProject(96192) Then
            code = text
            args = New Object(SolutionSite.ReduceProject(96196) - 1) {}
            args(SolutionSite.ReduceProject(96200)) = SolutionSite.ReduceProject(96204)
            If AssistantAttribute.ReduceProject(text, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(96208) <> 0) Then
                typeIndex = SolutionSite.ReduceProject(96212)
                args = New Object(SolutionSite.ReduceProject(96216) - 1) {}
                args(SolutionSite.ReduceProject(96220)) = SolutionSite.ReduceProject(96224)
                layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                Return
            End If
            args = New Object(SolutionSite.ReduceProject(96228) - 1) {}
            args(SolutionSite.ReduceProject(96232)) = SolutionSite.ReduceProject(96236)
            If AssistantAttribute.ReduceProject(text, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(96240) <> 0) Then
                typeIndex = SolutionSite.ReduceProject(96244)
                args = New Object(SolutionSite.ReduceProject(96248) - 1) {}
                args(SolutionSite.ReduceProject(96252)) = SolutionSite.ReduceProject(96256)
                layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                Return
            End If
            args = New Object(SolutionSite.ReduceProject(96260) - 1) {}
            args(SolutionSite.ReduceProject(96264)) = SolutionSite.ReduceProject(96268)
            ' This case does not rest on a single test: two comparisons of text with two further
            ' settings are combined through ImageLayout.ReduceProject and
            ' ComponentToken.ReduceProject, and the case applies according to their joint result.
            Dim firstLike As Object = PartitionDesigner.ReduceProject(text, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(96272) <> 0)
            args = New Object(SolutionSite.ReduceProject(96276) - 1) {}
            args(SolutionSite.ReduceProject(96280)) = SolutionSite.ReduceProject(96284)
            If ComponentToken.ReduceProject(ImageLayout.ReduceProject(firstLike, PartitionDesigner.ReduceProject(text, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(96288) <> 0))) Then
                typeIndex = SolutionSite.ReduceProject(96292)
                args = New Object(SolutionSite.ReduceProject(96296) - 1) {}
                args(SolutionSite.ReduceProject(96300)) = SolutionSite.ReduceProject(96304)
                layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                Return
            End If
            args = New Object(SolutionSite.ReduceProject(96308) - 1) {}
            args(SolutionSite.ReduceProject(96312)) = SolutionSite.ReduceProject(96316)
            If AssistantAttribute.ReduceProject(text, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(96320) <> 0) Then
                typeIndex = SolutionSite.ReduceProject(96324)
                args = New Object(SolutionSite.ReduceProject(96328) - 1) {}
                args(SolutionSite.ReduceProject(96332)) = SolutionSite.ReduceProject(96336)
                layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                Return
            End If
            ' Fallback when text matched none of the settings above: a default type index and
            ' layer from settings, while code stays equal to text as set at the start of this
            ' path.
            typeIndex = SolutionSite.ReduceProject(96340)
            args = New Object(SolutionSite.ReduceProject(96344) - 1) {}
            args(SolutionSite.ReduceProject(96348)) = SolutionSite.ReduceProject(96352)
            layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
            Return
        End If
        Dim index1 As Integer
        Dim flag1 As Boolean
        Dim index2 As Integer
        Dim flag2 As Boolean
        Dim index3 As Integer
        Dim flag3 As Boolean
        ' Document path. typeIndex and layerName start from defaults here and are overwritten only
        ' by a matching group below. If code currently matches a particular setting it is
        ' replaced, so a caller-supplied block key survives this step only when it differs from
        ' that setting.
        If doc IsNot Nothing Then
            typeIndex = SolutionSite.ReduceProject(96356)
            args = New Object(SolutionSite.ReduceProject(96360) - 1) {}
            args(SolutionSite.ReduceProject(96364)) = SolutionSite.ReduceProject(96368)
            layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
            args = New Object(SolutionSite.ReduceProject(96372) - 1) {}
            args(SolutionSite.ReduceProject(96376)) = SolutionSite.ReduceProject(96380)
            If BookmarkConverter.ReduceProject(code, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(96384) <> 0) Then
                args = New Object(SolutionSite.ReduceProject(96388) - 1) {}
                args(SolutionSite.ReduceProject(96392)) = SolutionSite.ReduceProject(96396)
                code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
            End If
            ' The name tested below is read from the document through ToolboxFactory and
            ' ToolboxResolver. The import routines derive the same name from the element's
            ' document through the same two calls to decide whether an outline is filled.
            docName = ToolboxResolver.ReduceProject(ToolboxFactory.ReduceProject(doc))
            index1 = SolutionSite.ReduceProject(96400)
            flag1 = SolutionSite.ReduceProject(96404) <> 0
            ' Each OptionsInfo.zs lookup takes its index and flag from constants stored in the
            ' reused index and flag locals. The chain uses Or rather than OrElse, so every
            ' comparison in it is evaluated even after one has already matched.
            Dim firstMatch As Boolean = DomainManager.ReduceProject(docName, OptionsInfo.zs(index1, flag1), SolutionSite.ReduceProject(96408) <> 0) = SolutionSite.ReduceProject(96412)
            index2 = SolutionSite.ReduceProject(96416)
            flag2 = SolutionSite.ReduceProject(96420) <> 0
            Dim anyMatch As Boolean = firstMatch Or DomainManager.ReduceProject(docName, OptionsInfo.zs(index2, flag2), SolutionSite.ReduceProject(96424) <> 0) = SolutionSite.ReduceProject(96428)
            index3 = SolutionSite.ReduceProject(96432)
            flag3 = SolutionSite.ReduceProject(96436) <> 0
            ' First group: a match on any of six names sets the type and layer. Within it, code is
            ' replaced unless the result for a four-name subset, combined with a check of code
            ' through DialogService.ReduceProject, comes out true, so some of these names keep the
            ' caller's block key.
            If anyMatch Or DomainManager.ReduceProject(docName, OptionsInfo.zs(index3, flag3), SolutionSite.ReduceProject(96440) <> 0) = SolutionSite.ReduceProject(96444) Or DomainManager.ReduceProject(docName, VectorDesigner.ReduceProject(21592), SolutionSite.ReduceProject(96448) <> 0) = SolutionSite.ReduceProject(96452) Or DomainManager.ReduceProject(docName, VectorDesigner.ReduceProject(11646), SolutionSite.ReduceProject(96456) <> 0) = SolutionSite.ReduceProject(96460) Or DomainManager.ReduceProject(docName, VectorDesigner.ReduceProject(21601), SolutionSite.ReduceProject(96464) <> 0) = SolutionSite.ReduceProject(96468) Then
                typeIndex = SolutionSite.ReduceProject(96472)
                args = New Object(SolutionSite.ReduceProject(96476) - 1) {}
                args(SolutionSite.ReduceProject(96480)) = SolutionSite.ReduceProject(96484)
                layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                index3 = SolutionSite.ReduceProject(96488)
                flag3 = SolutionSite.ReduceProject(96492) <> 0
                Dim secondMatch As Boolean = DomainManager.ReduceProject(docName, OptionsInfo.zs(index3, flag3), SolutionSite.ReduceProject(96496) <> 0) = SolutionSite.ReduceProject(96500)
                index2 = SolutionSite.ReduceProject(96504)
                flag2 = SolutionSite.ReduceProject(96508) <> 0
                Dim isLine As Object = secondMatch Or DomainManager.ReduceProject(docName, OptionsInfo.zs(index2, flag2), SolutionSite.ReduceProject(96512) <> 0) = SolutionSite.ReduceProject(96516) Or DomainManager.ReduceProject(docName, VectorDesigner.ReduceProject(21592), SolutionSite.ReduceProject(96520) <> 0) = SolutionSite.ReduceProject(96524) Or DomainManager.ReduceProject(docName, VectorDesigner.ReduceProject(11646), SolutionSite.ReduceProject(96528) <> 0) = SolutionSite.ReduceProject(96532)
                args = New Object(SolutionSite.ReduceProject(96536) - 1) {}
                args(SolutionSite.ReduceProject(96540)) = SolutionSite.ReduceProject(96544)
                If Not ComponentToken.ReduceProject(DialogService.ReduceProject(isLine, PartitionDesigner.ReduceProject(code, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(96548) <> 0))) Then
                    args = New Object(SolutionSite.ReduceProject(96552) - 1) {}
                    args(SolutionSite.ReduceProject(96556)) = SolutionSite.ReduceProject(96560)
                    code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                End If
            Else
                ' Second group, reached only when none of the six names matched. A match here sets
                ' type, layer and code together, with no further condition on the current code.
                index3 = SolutionSite.ReduceProject(96564)
                flag3 = SolutionSite.ReduceProject(96568) <> 0
                Dim thirdMatch As Boolean = DomainManager.ReduceProject(docName, OptionsInfo.zs(index3, flag3), SolutionSite.ReduceProject(96572) <> 0) = SolutionSite.ReduceProject(96576)
                index2 = SolutionSite.ReduceProject(96580)
                flag2 = SolutionSite.ReduceProject(96584) <> 0
                Dim areaMatch As Boolean = thirdMatch Or DomainManager.ReduceProject(docName, OptionsInfo.zs(index2, flag2), SolutionSite.ReduceProject(96588) <> 0) = SolutionSite.ReduceProject(96592)
                index1 = SolutionSite.ReduceProject(96596)
                flag1 = SolutionSite.ReduceProject(96600) <> 0
                If areaMatch Or DomainManager.ReduceProject(docName, OptionsInfo.zs(index1, flag1), SolutionSite.ReduceProject(96604) <> 0) = SolutionSite.ReduceProject(96608) Or DomainManager.ReduceProject(docName, VectorDesigner.ReduceProject(21608), SolutionSite.ReduceProject(96612) <> 0) = SolutionSite.ReduceProject(96616) Or DomainManager.ReduceProject(docName, VectorDesigner.ReduceProject(21619), SolutionSite.ReduceProject(96620) <> 0) = SolutionSite.ReduceProject(96624) Or DomainManager.ReduceProject(docName, VectorDesigner.ReduceProject(21630), SolutionSite.ReduceProject(96628) <> 0) = SolutionSite.ReduceProject(96632) Or DomainManager.ReduceProject(docName, VectorDesigner.ReduceProject(21653), SolutionSite.ReduceProject(96636) <> 0) = SolutionSite.ReduceProject(96640) Then
                    typeIndex = SolutionSite.ReduceProject(96644)
                    args = New Object(SolutionSite.ReduceProject(96648) - 1) {}
                    args(SolutionSite.ReduceProject(96652)) = SolutionSite.ReduceProject(96656)
                    layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                    args = New Object(SolutionSite.ReduceProject(96660) - 1) {}
                    args(SolutionSite.ReduceProject(96664)) = SolutionSite.ReduceProject(96668)
                    code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                Else
                    index3 = SolutionSite.ReduceProject(96672)
                    flag3 = SolutionSite.ReduceProject(96676) <> 0
                    ' Third group: two names admit it, then two separate name tests can each set
                    ' typeIndex. They are not Else-chained, so if both held the second would win.
                    ' Layer and code are set whenever the group is entered, even when neither test
                    ' matched and typeIndex keeps the default from the top of this path.
                    Dim pointMatch As Boolean = DomainManager.ReduceProject(docName, OptionsInfo.zs(index3, flag3), SolutionSite.ReduceProject(96680) <> 0) = SolutionSite.ReduceProject(96684)
                    index2 = SolutionSite.ReduceProject(96688)
                    flag2 = SolutionSite.ReduceProject(96692) <> 0
                    If pointMatch Or DomainManager.ReduceProject(docName, OptionsInfo.zs(index2, flag2), SolutionSite.ReduceProject(96696) <> 0) = SolutionSite.ReduceProject(96700) Then
                        index1 = SolutionSite.ReduceProject(96704)
                        flag1 = SolutionSite.ReduceProject(96708) <> 0
                        If DomainManager.ReduceProject(docName, OptionsInfo.zs(index1, flag1), SolutionSite.ReduceProject(96712) <> 0) = SolutionSite.ReduceProject(96716) Then
                            typeIndex = SolutionSite.ReduceProject(96720)
                        End If
                        index3 = SolutionSite.ReduceProject(96724)
                        flag3 = SolutionSite.ReduceProject(96728) <> 0
                        If DomainManager.ReduceProject(docName, OptionsInfo.zs(index3, flag3), SolutionSite.ReduceProject(96732) <> 0) = SolutionSite.ReduceProject(96736) Then
                            typeIndex = SolutionSite.ReduceProject(96740)
                        End If
                        args = New Object(SolutionSite.ReduceProject(96744) - 1) {}
                        args(SolutionSite.ReduceProject(96748)) = SolutionSite.ReduceProject(96752)
                        layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                        args = New Object(SolutionSite.ReduceProject(96756) - 1) {}
                        args(SolutionSite.ReduceProject(96760)) = SolutionSite.ReduceProject(96764)
                        code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                    Else
                        index3 = SolutionSite.ReduceProject(96768)
                        flag3 = SolutionSite.ReduceProject(96772) <> 0
                        ' Last group, whose outcome depends on the user. answer starts from a
                        ' preset, may switch to a second preset according to logSet, and is
                        ' replaced by the message box result when logSet compares as required.
                        ' Only when answer equals the accepted value are code, layer and type
                        ' changed; otherwise the defaults set at the top of this path stand.
                        If DomainManager.ReduceProject(docName, OptionsInfo.zs(index3, flag3), SolutionSite.ReduceProject(96776) <> 0) = SolutionSite.ReduceProject(96780) Or DomainManager.ReduceProject(docName, VectorDesigner.ReduceProject(21658), SolutionSite.ReduceProject(96784) <> 0) = SolutionSite.ReduceProject(96788) Then
                            answer = CType(SolutionSite.ReduceProject(96792), DialogResult)
                            args = New Object(SolutionSite.ReduceProject(96796) - 1) {}
                            args(SolutionSite.ReduceProject(96800)) = SolutionSite.ReduceProject(96804)
                            If BookmarkConverter.ReduceProject(logSet, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(96808) <> 0) Then
                                answer = CType(SolutionSite.ReduceProject(96812), DialogResult)
                            End If
                            If DomainManager.ReduceProject(logSet, "", SolutionSite.ReduceProject(96816) <> 0) = SolutionSite.ReduceProject(96820) Then
                                ' The prompt text joins four looked-up texts with
                                ' MenuInfo.lockInitialized between them; the caption is a fifth
                                ' text, buttons and icon come from constants cast to the Windows
                                ' Forms enums, and TreeNodeConverter.ReduceProject turns the
                                ' result into the DialogResult kept in answer.
                                answer = TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(21663), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(21738)), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(21845)), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(21910))), VectorDesigner.ReduceProject(21991), CType(SolutionSite.ReduceProject(96824), MessageBoxButtons), CType(SolutionSite.ReduceProject(96828), MessageBoxIcon))
                            End If
                            If CInt(answer) = SolutionSite.ReduceProject(96832) Then
                                args = New Object(SolutionSite.ReduceProject(96836) - 1) {}
                                args(SolutionSite.ReduceProject(96840)) = SolutionSite.ReduceProject(96844)
                                If BookmarkConverter.ReduceProject(code, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(96848) <> 0) Then
                                    args = New Object(SolutionSite.ReduceProject(96852) - 1) {}
                                    args(SolutionSite.ReduceProject(96856)) = SolutionSite.ReduceProject(96860)
                                    code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                                End If
                                args = New Object(SolutionSite.ReduceProject(96864) - 1) {}
                                args(SolutionSite.ReduceProject(96868)) = SolutionSite.ReduceProject(96872)
                                layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                                typeIndex = SolutionSite.ReduceProject(96876)
                            End If
                        End If
                    End If
                End If
            End If
            ' With a document but no node, the document result is final, because the ancestor
            ' checks below need a node to climb from.
            If node Is Nothing Then
                Return
            End If
        End If
        ' Ancestor path, entered according to whether node and doc are present, each turned into 1
        ' or 0 and compared with a constant. The checks below are not Else-chained, so when a node
        ' has several qualifying ancestors the last matching test decides code, type and layer.
        If If(node Is Nothing, 1, 0) = SolutionSite.ReduceProject(96880) And If(doc Is Nothing, 1, 0) = SolutionSite.ReduceProject(96884) Then
            index3 = SolutionSite.ReduceProject(96888)
            flag3 = SolutionSite.ReduceProject(96892) <> 0
            ' FindParent starts at the parent and goes up to the depth given by the constant; it
            ' never tests node itself, so an element that carries the name on its own tag does not
            ' match here.
            If FindParent(node, OptionsInfo.zs(index3, flag3), SolutionSite.ReduceProject(96896), "") IsNot Nothing Then
                args = New Object(SolutionSite.ReduceProject(96900) - 1) {}
                args(SolutionSite.ReduceProject(96904)) = SolutionSite.ReduceProject(96908)
                code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                typeIndex = SolutionSite.ReduceProject(96912)
                args = New Object(SolutionSite.ReduceProject(96916) - 1) {}
                args(SolutionSite.ReduceProject(96920)) = SolutionSite.ReduceProject(96924)
                layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
            End If
            index3 = SolutionSite.ReduceProject(96928)
            flag3 = SolutionSite.ReduceProject(96932) <> 0
            If FindParent(node, OptionsInfo.zs(index3, flag3), SolutionSite.ReduceProject(96936), "") IsNot Nothing Then
                args = New Object(SolutionSite.ReduceProject(96940) - 1) {}
                args(SolutionSite.ReduceProject(96944)) = SolutionSite.ReduceProject(96948)
                code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                typeIndex = SolutionSite.ReduceProject(96952)
                args = New Object(SolutionSite.ReduceProject(96956) - 1) {}
                args(SolutionSite.ReduceProject(96960)) = SolutionSite.ReduceProject(96964)
                layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
            End If
            index3 = SolutionSite.ReduceProject(96968)
            flag3 = SolutionSite.ReduceProject(96972) <> 0
            If FindParent(node, OptionsInfo.zs(index3, flag3), SolutionSite.ReduceProject(96976), "") IsNot Nothing Then
                args = New Object(SolutionSite.ReduceProject(96980) - 1) {}
                args(SolutionSite.ReduceProject(96984)) = SolutionSite.ReduceProject(96988)
                code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                typeIndex = SolutionSite.ReduceProject(96992)
                args = New Object(SolutionSite.ReduceProject(96996) - 1) {}
                args(SolutionSite.ReduceProject(97000)) = SolutionSite.ReduceProject(97004)
                layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
            End If
            ' This name is passed directly instead of through OptionsInfo.zs, and GetElementKind
            ' runs the same ancestor test as its fourth check; here it sets the type and layer
            ' first and then code.
            If FindParent(node, VectorDesigner.ReduceProject(22050), SolutionSite.ReduceProject(97008), "") IsNot Nothing Then
                typeIndex = SolutionSite.ReduceProject(97012)
                args = New Object(SolutionSite.ReduceProject(97016) - 1) {}
                args(SolutionSite.ReduceProject(97020)) = SolutionSite.ReduceProject(97024)
                layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                args = New Object(SolutionSite.ReduceProject(97028) - 1) {}
                args(SolutionSite.ReduceProject(97032)) = SolutionSite.ReduceProject(97036)
                code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
            End If
            ' Extra kind checks on the value TemplateDesigner.DisposeAspect returns for the node,
            ' run only when gd equals the constant. Each matching test can overwrite what the
            ' ancestor tests set, and the method returns afterwards whether or not any of them
            ' matched.
            If gd = SolutionSite.ReduceProject(97040) Then
                If DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11335), SolutionSite.ReduceProject(97044) <> 0) = SolutionSite.ReduceProject(97048) Then
                    args = New Object(SolutionSite.ReduceProject(97052) - 1) {}
                    args(SolutionSite.ReduceProject(97056)) = SolutionSite.ReduceProject(97060)
                    code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                    typeIndex = SolutionSite.ReduceProject(97064)
                    args = New Object(SolutionSite.ReduceProject(97068) - 1) {}
                    args(SolutionSite.ReduceProject(97072)) = SolutionSite.ReduceProject(97076)
                    layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                End If
                If DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11360), SolutionSite.ReduceProject(97080) <> 0) = SolutionSite.ReduceProject(97084) Or DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11407), SolutionSite.ReduceProject(97088) <> 0) = SolutionSite.ReduceProject(97092) Or DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11458), SolutionSite.ReduceProject(97096) <> 0) = SolutionSite.ReduceProject(97100) Or DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(22075), SolutionSite.ReduceProject(97104) <> 0) = SolutionSite.ReduceProject(97108) Then
                    args = New Object(SolutionSite.ReduceProject(97112) - 1) {}
                    args(SolutionSite.ReduceProject(97116)) = SolutionSite.ReduceProject(97120)
                    code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                    typeIndex = SolutionSite.ReduceProject(97124)
                    args = New Object(SolutionSite.ReduceProject(97128) - 1) {}
                    args(SolutionSite.ReduceProject(97132)) = SolutionSite.ReduceProject(97136)
                    layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                End If
                If DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11560), SolutionSite.ReduceProject(97140) <> 0) = SolutionSite.ReduceProject(97144) Then
                    args = New Object(SolutionSite.ReduceProject(97148) - 1) {}
                    args(SolutionSite.ReduceProject(97152)) = SolutionSite.ReduceProject(97156)
                    code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                    typeIndex = SolutionSite.ReduceProject(97160)
                    args = New Object(SolutionSite.ReduceProject(97164) - 1) {}
                    args(SolutionSite.ReduceProject(97168)) = SolutionSite.ReduceProject(97172)
                    layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                End If
                If DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11206), SolutionSite.ReduceProject(97176) <> 0) = SolutionSite.ReduceProject(97180) Or DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11231), SolutionSite.ReduceProject(97184) <> 0) = SolutionSite.ReduceProject(97188) Or DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11270), SolutionSite.ReduceProject(97192) <> 0) = SolutionSite.ReduceProject(97196) Then
                    typeIndex = SolutionSite.ReduceProject(97200)
                    args = New Object(SolutionSite.ReduceProject(97204) - 1) {}
                    args(SolutionSite.ReduceProject(97208)) = SolutionSite.ReduceProject(97212)
                    layerName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                    args = New Object(SolutionSite.ReduceProject(97216) - 1) {}
                    args(SolutionSite.ReduceProject(97220)) = SolutionSite.ReduceProject(97224)
                    code = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
                End If
                Return
            End If
        ElseIf node IsNot Nothing Then
            Return
        End If
    End Sub

    ''' <summary>
    ''' Maps a node to a kind code. It tests the node's ancestors against five names and then, when
    ''' gd equals the constant, the node's DisposeAspect value against the same name sets
    ''' ClassifyElement uses. Unlike ClassifyElement, the first match returns, so the test order is
    ''' the priority. A node matching nothing gets one code and a missing node another. The import
    ''' routines compare the result with four constants, one for each creation checkbox.
    ''' </summary>
    Private Function GetElementKind(node As XmlNode) As Integer
        If node IsNot Nothing Then
            Dim nameIndex As Integer = SolutionSite.ReduceProject(97228)
            Dim nameFlag As Boolean = SolutionSite.ReduceProject(97232) <> 0
            If FindParent(node, OptionsInfo.zs(nameIndex, nameFlag), SolutionSite.ReduceProject(97236), "") IsNot Nothing Then
                Return SolutionSite.ReduceProject(97240)
            End If
            nameIndex = SolutionSite.ReduceProject(97244)
            nameFlag = SolutionSite.ReduceProject(97248) <> 0
            If FindParent(node, OptionsInfo.zs(nameIndex, nameFlag), SolutionSite.ReduceProject(97252), "") IsNot Nothing Then
                Return SolutionSite.ReduceProject(97256)
            End If
            nameIndex = SolutionSite.ReduceProject(97260)
            nameFlag = SolutionSite.ReduceProject(97264) <> 0
            If FindParent(node, OptionsInfo.zs(nameIndex, nameFlag), SolutionSite.ReduceProject(97268), "") IsNot Nothing Then
                Return SolutionSite.ReduceProject(97272)
            End If
            If FindParent(node, VectorDesigner.ReduceProject(22050), SolutionSite.ReduceProject(97276), "") IsNot Nothing Then
                Return SolutionSite.ReduceProject(97280)
            End If
            ' This fifth ancestor name has no counterpart in ClassifyElement, so such nodes get a
            ' kind here while keeping whatever classification the earlier tests gave them there.
            If FindParent(node, VectorDesigner.ReduceProject(22116), SolutionSite.ReduceProject(97284), "") IsNot Nothing Then
                Return SolutionSite.ReduceProject(97288)
            End If
            If gd = SolutionSite.ReduceProject(97292) Then
                If DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11335), SolutionSite.ReduceProject(97296) <> 0) = SolutionSite.ReduceProject(97300) Then
                    Return SolutionSite.ReduceProject(97304)
                End If
                If DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11360), SolutionSite.ReduceProject(97308) <> 0) = SolutionSite.ReduceProject(97312) Or DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11407), SolutionSite.ReduceProject(97316) <> 0) = SolutionSite.ReduceProject(97320) Or DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11458), SolutionSite.ReduceProject(97324) <> 0) = SolutionSite.ReduceProject(97328) Then
                    Return SolutionSite.ReduceProject(97332)
                End If
                If DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11560), SolutionSite.ReduceProject(97336) <> 0) = SolutionSite.ReduceProject(97340) Then
                    Return SolutionSite.ReduceProject(97344)
                End If
                If DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11206), SolutionSite.ReduceProject(97348) <> 0) = SolutionSite.ReduceProject(97352) Or DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11231), SolutionSite.ReduceProject(97356) <> 0) = SolutionSite.ReduceProject(97360) Or DomainManager.ReduceProject(TemplateDesigner.DisposeAspect(node), VectorDesigner.ReduceProject(11270), SolutionSite.ReduceProject(97364) <> 0) = SolutionSite.ReduceProject(97368) Then
                    Return SolutionSite.ReduceProject(97372)
                End If
            End If
            Return SolutionSite.ReduceProject(97376)
        End If
        Return SolutionSite.ReduceProject(97380)
    End Function

    ''' <summary>
    ''' Walks up from node one parent at a time through CommandToken.ReduceProject and returns the
    ''' first ancestor whose name matches name, or Nothing when the root or maxDepth is reached
    ''' first. When childName is given, an ancestor having a child selected by a path built from a
    ''' fixed prefix and childName is returned at once, even though its own name did not match.
    ''' </summary>
    Private Function FindParent(node As XmlNode, name As String, Optional maxDepth As Integer = -1, Optional childName As String = "") As XmlNode
        Dim found As XmlNode = Nothing
        ' depth counts the steps already taken. The stop test is an equality, so a maxDepth the
        ' counter never reaches leaves only the root to end the walk.
        Dim depth As Integer = SolutionSite.ReduceProject(97384)
        Do While True
            If CommandToken.ReduceProject(node) Is Nothing Or depth = maxDepth Then
                Exit Do
            End If
            ' The parent is tested before moving to it, so the starting node's own name is never
            ' compared. Callers that need that test do it separately, as ImportElements does with
            ' MenuItemDictionary.ReduceProject(element).
            If DomainManager.ReduceProject(MenuItemDictionary.ReduceProject(CommandToken.ReduceProject(node)), name, SolutionSite.ReduceProject(97388) <> 0) = SolutionSite.ReduceProject(97392) Then
                found = CommandToken.ReduceProject(node)
                Exit Do
            End If
            node = CommandToken.ReduceProject(node)
            ' The child test runs on the ancestor just moved to, after its name failed to match,
            ' so a name match on that same ancestor takes precedence over the child test.
            If DomainManager.ReduceProject(childName, "", SolutionSite.ReduceProject(97396) <> 0) <> SolutionSite.ReduceProject(97400) Then
                If PageDictionary.ReduceProject(node, NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(22129), childName)) IsNot Nothing Then
                    Return node
                End If
            End If
            depth = depth + SolutionSite.ReduceProject(97404)
        Loop
        Return found
    End Function

    ''' <summary>
    ''' Rebuilds a string from the raw bytes of text's characters: GetTextBytes copies them out, and
    ''' DockingPaneStream.ReduceProject builds the result from those bytes and the object returned
    ''' by FileManager.ReduceProject(), so the output depends on how that object reads the bytes.
    ''' </summary>
    Private Function ConvertText(text As String) As String
        Dim bytes As Byte() = GetTextBytes(text)
        Return DockingPaneStream.ReduceProject(FileManager.ReduceProject(), bytes)
    End Function

    Private Function GetTextBytes(text As String) As Byte()
        Dim bytes As Byte()
        ' Buffer size is the character count times the size reported for Char, with a constant
        ' subtracted here and added back at the allocation below. If the two constants cancel and
        ' Char reports 2, a 5-character text gives a 10-byte array.
        Dim lastIndex As Integer = TemplateStack.ReduceProject(text) * DomainTable.ReduceProject(ImageContext.ReduceProject(GetType(Char).TypeHandle)) - SolutionSite.ReduceProject(97408)
        bytes = New Byte(lastIndex + SolutionSite.ReduceProject(97412) - 1) {}
        ' Copies bytes.Length bytes from the character array of text into bytes, with source and
        ' target offsets from constants, so the copy length always matches the buffer just
        ' allocated.
        ControlFactory.ReduceProject(TextFileAttribute.ReduceProject(text), SolutionSite.ReduceProject(97416), bytes, SolutionSite.ReduceProject(97420), bytes.Length)
        Return bytes
    End Function

    ''' <summary>
    ''' Extracts entries from a zip stream into folder. An entry whose lowercased name value matches
    ''' one string is written as a numbered file; one matching a second string is treated as a
    ''' nested archive, buffered into a stream and extracted by a recursive call. counter is ByRef
    ''' and shared by the recursion, so files from nested archives continue the same numbering.
    ''' </summary>
    Friend Sub ReduceProject(input As Stream, folder As String, ByRef counter As Integer)
        ' Applied to input with a constant before the archive is opened. The recursive call passes
        ' a stream that has just been filled by writes, so this step has to come before any read
        ' from it.
        DatabaseLayoutDatabaseLayout.ReduceProject(input, SolutionSite.ReduceProject(97424))
        ' Entries are read one after another until EditorEventArgs.ReduceProject returns Nothing;
        ' entries matching neither string are passed over without being read.
        Using zip As ZipInputStream = NodeTypeDatabaseLayout.ReduceProject(input)
            OutlineEventArgs.ReduceProject(zip, SymbolOptions.ReduceProject())
            Dim entry As ZipEntry = EditorEventArgs.ReduceProject(zip)
            Do While entry IsNot Nothing
                If DomainManager.ReduceProject(Strings.LCase(DeviceList.ReduceProject(SolutionDesigner.ReduceProject(entry))), VectorDesigner.ReduceProject(22134), SolutionSite.ReduceProject(97428) <> 0) = SolutionSite.ReduceProject(97432) Then
                    ' The output name is filePrefix, then counter as text, then the string the
                    ' entry was matched on, combined with folder. With counter 7 the file becomes
                    ' the prefix followed by 7 and that string.
                    Using fs As FileStream = FormResolver.ReduceProject(DatabaseStream.ReduceProject(folder, AssemblyAttribute.ReduceProject(filePrefix, FileType.ReduceProject(counter), VectorDesigner.ReduceProject(22134))))
                        Dim buffer As Byte()
                        ' Copy loop: each pass reads up to buffer.Length bytes and writes only the
                        ' count actually read, stopping when the read count is at or below the
                        ' constant.
                        Dim size As Integer = SolutionSite.ReduceProject(97436)
                        buffer = New Byte(size + SolutionSite.ReduceProject(97440) - 1) {}
                        Do While True
                            size = BitmapDictionary.ReduceProject(zip, buffer, SolutionSite.ReduceProject(97444), buffer.Length)
                            If size <= SolutionSite.ReduceProject(97448) Then
                                Exit Do
                            End If
                            ToolbarSet.ReduceProject(fs, buffer, SolutionSite.ReduceProject(97452), size)
                        Loop
                        ' counter advances only after the whole entry has been copied, still
                        ' inside the Using, so the next matched entry gets the next number.
                        counter = counter + SolutionSite.ReduceProject(97456)
                    End Using
                ElseIf DomainManager.ReduceProject(Strings.LCase(DeviceList.ReduceProject(SolutionDesigner.ReduceProject(entry))), VectorDesigner.ReduceProject(22143), SolutionSite.ReduceProject(97460) <> 0) = SolutionSite.ReduceProject(97464) Then
                    Using ms As Stream = DialogOptions.ReduceProject()
                        Dim buffer As Byte()
                        Dim size As Integer = SolutionSite.ReduceProject(97468)
                        buffer = New Byte(size + SolutionSite.ReduceProject(97472) - 1) {}
                        Do While True
                            size = BitmapDictionary.ReduceProject(zip, buffer, SolutionSite.ReduceProject(97476), buffer.Length)
                            If size <= SolutionSite.ReduceProject(97480) Then
                                Exit Do
                            End If
                            PluginDictionary.ReduceProject(ms, buffer, SolutionSite.ReduceProject(97484), size)
                        Loop
                        ReduceProject(ms, folder, counter)
                    End Using
                End If
                entry = EditorEventArgs.ReduceProject(zip)
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Post-processes two groups of entity ids taken from groups by the same two keys the importers
    ''' use for idGroups. Each group is turned into an item list by a different converter, key lists
    ''' are built from the items, and the numbered and named group processors run in a fixed order.
    ''' An early Return inside one processor ends only that pass; the following calls still run.
    ''' </summary>
    Public Sub ReduceProject(groups As Dictionary(Of String, List(Of ObjectId)))
        Dim firstItems As List(Of BitmapStack) = ReduceProject(DriveContextDatabaseLayout.ReduceProject(groups, VectorDesigner.ReduceProject(23231)))
        Dim secondItems As List(Of BitmapStack) = OrderBookmark(DriveContextDatabaseLayout.ReduceProject(groups, VectorDesigner.ReduceProject(23238)))
        ' Numbered keys come from the first items only; the second items are handled only by the
        ' named passes below.
        Dim keys As List(Of Object) = ReduceProject(VectorDesigner.ReduceProject(13395), firstItems)
        ProcessNumberedGroups(keys, firstItems)
        keys = OrderBookmark(VectorDesigner.ReduceProject(13395), firstItems)
        ' The two named passes over the second items use different key builders, OrderBookmark and
        ' UnregisterProject, and each passes its own constant as the exact flag.
        ProcessNamedGroups(keys, firstItems, SolutionSite.ReduceProject(99476) <> 0)
        keys = OrderBookmark(VectorDesigner.ReduceProject(13395), secondItems)
        ProcessNamedGroups(keys, secondItems, SolutionSite.ReduceProject(99480) <> 0)
        keys = UnregisterProject(VectorDesigner.ReduceProject(13395), secondItems)
        ProcessNamedGroups(keys, secondItems, SolutionSite.ReduceProject(99484) <> 0)
    End Sub

    ''' <summary>
    ''' Normalises a number written as parts joined by a fixed separator. Each part present among
    ''' the first four is cut through ViewSite.ReduceProject when longer than a limit or padded with
    ''' a fixed character through ProjectStack.ReduceProject when shorter, and two, three or four
    ''' parts are joined again with the same separator. No parts gives an empty string; other part
    ''' counts return text unchanged.
    ''' </summary>
    Private Function NormalizeNumber(text As String) As String
        Dim parts As String() = FunctionSettings.ReduceProject(text, TextFileAttribute.ReduceProject(VectorDesigner.ReduceProject(8408)), CType(SolutionSite.ReduceProject(100420), StringSplitOptions))
        ' Split options come from a constant cast to StringSplitOptions, so whether empty parts
        ' between two separators count toward the part total depends on that constant.
        If parts.Length = SolutionSite.ReduceProject(100424) Then
            Return ""
        End If
        If TemplateStack.ReduceProject(parts(SolutionSite.ReduceProject(100428))) > SolutionSite.ReduceProject(100432) Then
            parts(SolutionSite.ReduceProject(100436)) = ViewSite.ReduceProject(parts(SolutionSite.ReduceProject(100440)), SolutionSite.ReduceProject(100444), SolutionSite.ReduceProject(100448))
        ElseIf TemplateStack.ReduceProject(parts(SolutionSite.ReduceProject(100452))) < SolutionSite.ReduceProject(100456) Then
            parts(SolutionSite.ReduceProject(100460)) = ProjectStack.ReduceProject(parts(SolutionSite.ReduceProject(100464)), SolutionSite.ReduceProject(100468), ChrW(SolutionSite.ReduceProject(100472)))
        End If
        If parts.Length = 1 Then Return text
        If TemplateStack.ReduceProject(parts(SolutionSite.ReduceProject(100476))) > SolutionSite.ReduceProject(100480) Then
            parts(SolutionSite.ReduceProject(100484)) = ViewSite.ReduceProject(parts(SolutionSite.ReduceProject(100488)), SolutionSite.ReduceProject(100492), SolutionSite.ReduceProject(100496))
        ElseIf TemplateStack.ReduceProject(parts(SolutionSite.ReduceProject(100500))) < SolutionSite.ReduceProject(100504) Then
            parts(SolutionSite.ReduceProject(100508)) = ProjectStack.ReduceProject(parts(SolutionSite.ReduceProject(100512)), SolutionSite.ReduceProject(100516), ChrW(SolutionSite.ReduceProject(100520)))
        End If
        If parts.Length > SolutionSite.ReduceProject(100524) Then
            If TemplateStack.ReduceProject(parts(SolutionSite.ReduceProject(100528))) > SolutionSite.ReduceProject(100532) Then
                parts(SolutionSite.ReduceProject(100536)) = ViewSite.ReduceProject(parts(SolutionSite.ReduceProject(100540)), SolutionSite.ReduceProject(100544), SolutionSite.ReduceProject(100548))
            ElseIf TemplateStack.ReduceProject(parts(SolutionSite.ReduceProject(100552))) < SolutionSite.ReduceProject(100556) Then
                parts(SolutionSite.ReduceProject(100560)) = ProjectStack.ReduceProject(parts(SolutionSite.ReduceProject(100564)), SolutionSite.ReduceProject(100568), ChrW(SolutionSite.ReduceProject(100572)))
            End If
        End If
        If parts.Length > SolutionSite.ReduceProject(100576) Then
            If TemplateStack.ReduceProject(parts(SolutionSite.ReduceProject(100580))) > SolutionSite.ReduceProject(100584) Then
                parts(SolutionSite.ReduceProject(100588)) = ViewSite.ReduceProject(parts(SolutionSite.ReduceProject(100592)), SolutionSite.ReduceProject(100596), SolutionSite.ReduceProject(100600))
            ElseIf TemplateStack.ReduceProject(parts(SolutionSite.ReduceProject(100604))) < SolutionSite.ReduceProject(100608) Then
                parts(SolutionSite.ReduceProject(100612)) = ProjectStack.ReduceProject(parts(SolutionSite.ReduceProject(100616)), SolutionSite.ReduceProject(100620), ChrW(SolutionSite.ReduceProject(100624)))
            End If
        End If
        If parts.Length = SolutionSite.ReduceProject(100628) Then
            ' Two parts are joined directly as first part, separator, second part. With S as the
            ' separator, text 12S5 splits into 12 and 5, each is brought to the fixed width above,
            ' and the result is the two fixed-width parts with S between them.
            Return AssemblyAttribute.ReduceProject(parts(SolutionSite.ReduceProject(100632)), VectorDesigner.ReduceProject(8408), parts(SolutionSite.ReduceProject(100636)))
        End If
        Dim joined As String()
        ' Three and four parts are joined through ClientLayout.ReduceProject from an array
        ' alternating part and separator, five slots for three parts and seven for four.
        If parts.Length = SolutionSite.ReduceProject(100640) Then
            joined = New String(SolutionSite.ReduceProject(100644) - 1) {}
            joined(SolutionSite.ReduceProject(100648)) = parts(SolutionSite.ReduceProject(100652))
            joined(SolutionSite.ReduceProject(100656)) = VectorDesigner.ReduceProject(8408)
            joined(SolutionSite.ReduceProject(100660)) = parts(SolutionSite.ReduceProject(100664))
            joined(SolutionSite.ReduceProject(100668)) = VectorDesigner.ReduceProject(8408)
            joined(SolutionSite.ReduceProject(100672)) = parts(SolutionSite.ReduceProject(100676))
            Return ClientLayout.ReduceProject(joined)
        End If
        If parts.Length = SolutionSite.ReduceProject(100680) Then
            joined = New String(SolutionSite.ReduceProject(100684) - 1) {}
            joined(SolutionSite.ReduceProject(100688)) = parts(SolutionSite.ReduceProject(100692))
            joined(SolutionSite.ReduceProject(100696)) = VectorDesigner.ReduceProject(8408)
            joined(SolutionSite.ReduceProject(100700)) = parts(SolutionSite.ReduceProject(100704))
            joined(SolutionSite.ReduceProject(100708)) = VectorDesigner.ReduceProject(8408)
            joined(SolutionSite.ReduceProject(100712)) = parts(SolutionSite.ReduceProject(100716))
            joined(SolutionSite.ReduceProject(100720)) = VectorDesigner.ReduceProject(8408)
            joined(SolutionSite.ReduceProject(100724)) = parts(SolutionSite.ReduceProject(100728))
            Return ClientLayout.ReduceProject(joined)
        End If
        Return text
    End Function

    ''' <summary>
    ''' For each numeric key, gathers the ids that belong to that number from items and passes them
    ''' to ConditionFactory.ReduceProject when there are more than a constant count. Builder.acm()
    ''' runs once per key before the check, and a matching SymbolInvoker.fz comparison returns at
    ''' once, leaving the remaining keys of this pass unprocessed.
    ''' </summary>
    Private Sub ProcessNumberedGroups(keys As List(Of Object), items As List(Of BitmapStack))
        Dim number As Integer
        Dim ids As List(Of ObjectId)
        For Each groupKey As Object In keys
            ' Keys arrive as Object and are turned into an Integer through
            ' AddinQueue.ReduceProject before being used to pick ids from items.
            number = AddinQueue.ReduceProject(groupKey)
            Builder.acm()
            If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(100732) <> 0), SolutionSite.ReduceProject(100736) <> 0) Then
                Return
            End If
            ids = ReduceProject(VectorDesigner.ReduceProject(13395), items, number)
            If ConnectionEditor.ReduceProject(ids) > SolutionSite.ReduceProject(100740) Then
                ConditionFactory.ReduceProject(ids)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Named counterpart of ProcessNumberedGroups. exact chooses between two id collectors,
    ''' DisposeAspect when set and UnregisterProject otherwise. Keys whose count of a given
    ''' character falls below a threshold skip the stop check and the collection, so such keys can
    ''' neither end the loop nor produce a group.
    ''' </summary>
    Private Sub ProcessNamedGroups(keys As List(Of Object), items As List(Of BitmapStack), Optional exact As Boolean = False)
        Dim groupName As String
        Dim ids As List(Of ObjectId)
        For Each groupKey As Object In keys
            groupName = SelectionSerializer.ReduceProject(groupKey)
            Builder.acm()
            ' The count comes back as text from this module's counting ReduceProject and
            ' GroupToken.ReduceProject turns it into a number for the comparison. For example,
            ' with a threshold of 2, a name containing that character once is skipped.
            If Not (GroupToken.ReduceProject(ReduceProject(groupName, ChrW(SolutionSite.ReduceProject(100744)))) < SolutionSite.aaa(100748)) Then
                If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(100756) <> 0), SolutionSite.ReduceProject(100760) <> 0) Then
                    Return
                End If
                If exact Then
                    ids = DisposeAspect(VectorDesigner.ReduceProject(13395), items, groupName)
                Else
                    ids = UnregisterProject(VectorDesigner.ReduceProject(13395), items, groupName)
                End If
                If ConnectionEditor.ReduceProject(ids) > SolutionSite.ReduceProject(100764) Then
                    ConditionFactory.ReduceProject(ids)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the two lists a placement routine needs and hands them, with ids, to
    ''' TemplateProvider.ReduceProject. placed comes from PageToken.ReduceProject for one layer
    ''' setting and points from PcitureSettings.ReduceProject over Builder.ReduceProject of a second
    ''' setting. counter starts from a constant and is passed along, and the last argument is a
    ''' third setting read through ConfigStack.ReduceProject.
    ''' </summary>
    Public Sub adb(ids As List(Of ObjectId))
        Dim points As List(Of ServerSettings)
        Dim placed As List(Of FormSerializer)
        Dim layerKey As String
        Dim args As Object() = New Object(SolutionSite.ReduceProject(100768) - 1) {}
        args(SolutionSite.ReduceProject(100772)) = SolutionSite.ReduceProject(100776)
        layerKey = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
        placed = SelectionToken.ReduceProject()
        placed = PageToken.ReduceProject(CObj(layerKey), SolutionSite.ReduceProject(100780) <> 0)
        args = New Object(SolutionSite.ReduceProject(100784) - 1) {}
        args(SolutionSite.ReduceProject(100788)) = SolutionSite.ReduceProject(100792)
        layerKey = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
        points = PcitureSettings.ReduceProject(Builder.ReduceProject(layerKey))
        Dim counter As Long = SolutionSite.ReduceProject(100800)
        args = New Object(SolutionSite.ReduceProject(100808) - 1) {}
        args(SolutionSite.ReduceProject(100812)) = SolutionSite.ReduceProject(100816)
        TemplateProvider.ReduceProject(ids, SolutionSite.ReduceProject(100796), points, placed, "", counter, SolutionSite.ReduceProject(100804), SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))
    End Sub

    ''' <summary>
    ''' Imports one XML element: each row under it can become one outline entity built from the
    ''' row's point nodes, with a numbered block per point created in ProcessElement. placed,
    ''' counter, the two next-number arguments and pointsX and pointsY are ByRef, so numbering and
    ''' the collected coordinates carry over from one element to the next. Elements under, or named
    ''' as, three particular names are handed to ImportPairedElements instead.
    ''' </summary>
    Private Sub ImportElements(target As frmMegPlanParameter, ByRef counter As Long, layerKey As String, ByRef placed As List(Of FormSerializer), ByRef pointsX As Double(), ByRef pointsY As Double(), element As XmlNode, document As XmlDocument, heightText As String, title As String, subtitle As String, groupNumber As Integer, path As String, code As String, primaryList As List(Of ServerSettings), secondaryList As List(Of ServerSettings), answer As DialogResult, ByRef firstNumber As Integer, ByRef secondNumber As Integer, folder As String, fileName As String, angle As Double, withPairs As Boolean, required As Boolean, pairMode As Boolean, singleMode As Boolean, extraLines As List(Of String), label As String)
        DeviceInfo.ReduceProject(TreeNodeSerializer.ReduceProject())
        ' FindParent never tests element itself, so the same three names are also compared with
        ' the element's own name. Any hit sends the whole element to ImportPairedElements, whose
        ' parameter list has no angle, extraLines or pairMode.
        If If(FindParent(element, VectorDesigner.ReduceProject(25531), SolutionSite.ReduceProject(100820), "") Is Nothing, 1, 0) = SolutionSite.ReduceProject(100824) Or If(FindParent(element, VectorDesigner.ReduceProject(25558), SolutionSite.ReduceProject(100828), "") Is Nothing, 1, 0) = SolutionSite.ReduceProject(100832) Or If(FindParent(element, VectorDesigner.ReduceProject(23058), SolutionSite.ReduceProject(100836), "") Is Nothing, 1, 0) = SolutionSite.ReduceProject(100840) Or DomainManager.ReduceProject(MenuItemDictionary.ReduceProject(element), VectorDesigner.ReduceProject(23058), SolutionSite.ReduceProject(100844) <> 0) = SolutionSite.ReduceProject(100848) Or DomainManager.ReduceProject(MenuItemDictionary.ReduceProject(element), VectorDesigner.ReduceProject(25558), SolutionSite.ReduceProject(100852) <> 0) = SolutionSite.ReduceProject(100856) Or DomainManager.ReduceProject(MenuItemDictionary.ReduceProject(element), VectorDesigner.ReduceProject(25531), SolutionSite.ReduceProject(100860) <> 0) = SolutionSite.ReduceProject(100864) Then
            ImportPairedElements(target, counter, layerKey, placed, pointsX, pointsY, element, document, heightText, title, subtitle, groupNumber, path, code, primaryList, secondaryList, answer, firstNumber, secondNumber, folder, fileName, withPairs, required, singleMode, label)
            Return
        End If
        Dim noneFlag As Boolean
        Dim blockKey As String = layerKey
        Dim pointNumber As Integer
        Dim skipOwn, skipByKind, kindA, kindC, kindD, kindB As Boolean
        Dim lastIndex As Integer
        Dim typeIndex As Integer
        Dim closed As Boolean
        Dim rowNumber As Integer
        Dim pointNode As XmlNode
        Dim layerName As String
        Dim row As XmlNode
        Dim rows As XmlNodeList
        Dim item As XmlNode
        Dim ids As List(Of ObjectId)
        Dim inside As Boolean
        Dim firstPoint, lastPoint As Integer
        Dim filled As Boolean
        Dim state As Integer
        Dim blockId As ObjectId
        Dim outline As List(Of FormSerializer)
        Dim items As XmlNodeList
        Dim note As String
        Dim closedShape As Boolean
        Dim point As FormSerializer
        Dim args As Object() = New Object(SolutionSite.ReduceProject(100868) - 1) {}
        args(SolutionSite.ReduceProject(100872)) = SolutionSite.ReduceProject(100876)
        ' layerName starts from a setting and blockKey from layerKey. ClassifyElement may
        ' overwrite both and typeIndex, and leaves them unchanged when it returns early.
        layerName = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
        pointNumber = SolutionSite.ReduceProject(100880)
        ClassifyElement(document, element, "", blockKey, typeIndex, layerName)
        args = New Object(SolutionSite.ReduceProject(100884) - 1) {}
        args(SolutionSite.ReduceProject(100888)) = SolutionSite.ReduceProject(100892)
        ' pointNumber becomes the type index only when the block key passes this settings test;
        ' otherwise the constant above stays and is passed to ProcessElement for each point.
        If AssistantAttribute.ReduceProject(blockKey, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(100896) <> 0) Then
            pointNumber = typeIndex
        End If
        ConditionFactory.ReduceProject(blockKey)
        ' The layer is requested before any point block or outline entity is placed on it.
        AssistantCollection.CreateLayer(layerName)
        Dim nameIndex As Integer = SolutionSite.ReduceProject(100900)
        Dim nameFlag As Boolean = SolutionSite.ReduceProject(100904) <> 0
        ' Rows are looked up under a configured child name first. Each fallback is tried only
        ' while the previous lookup's count equals the constant, and the last two only when gd
        ' also equals its constant.
        rows = ConnectionSite.ReduceProject(element, OptionsInfo.zs(nameIndex, nameFlag))
        If BuilderCollection.ReduceProject(rows) = SolutionSite.ReduceProject(100908) Then
            rows = ConnectionSite.ReduceProject(element, VectorDesigner.ReduceProject(25607))
        End If
        If BuilderCollection.ReduceProject(rows) = SolutionSite.ReduceProject(100912) And gd = SolutionSite.ReduceProject(100916) Then
            rows = ConnectionSite.ReduceProject(element, VectorDesigner.ReduceProject(25676))
        End If
        If BuilderCollection.ReduceProject(rows) = SolutionSite.ReduceProject(100920) And gd = SolutionSite.ReduceProject(100924) Then
            rows = ConnectionSite.ReduceProject(element, VectorDesigner.ReduceProject(25747))
        End If
        ' code is filled from the element's ancestry by BuildPath only when it compares with the
        ' empty string as required; the resulting text is what WriteAttributes stores for each row
        ' of this element.
        If DomainManager.ReduceProject(code, "", SolutionSite.ReduceProject(100928) <> 0) = SolutionSite.ReduceProject(100932) Then
            BuildPath(element, code)
        End If
        ' Each kind flag pairs the element's kind from GetElementKind with the state of one
        ' creation checkbox, and GetElementKind is recomputed for each flag. skipByKind holds when
        ' any of the four pairs matches, noneFlag reflects whether any checkbox is in the tested
        ' state, and skipOwn is derived from both.
        kindA = (GetElementKind(element) = SolutionSite.ReduceProject(100936)) And (If(LineEditor.ReduceProject(target.chkCreateKD), 1, 0) = SolutionSite.ReduceProject(100940))
        kindB = (GetElementKind(element) = SolutionSite.ReduceProject(100944)) And (If(LineEditor.ReduceProject(target.chkCreateParcel), 1, 0) = SolutionSite.ReduceProject(100948))
        kindC = (GetElementKind(element) = SolutionSite.ReduceProject(100952)) And (If(LineEditor.ReduceProject(target.chkCreateOks), 1, 0) = SolutionSite.ReduceProject(100956))
        kindD = (GetElementKind(element) = SolutionSite.ReduceProject(100960)) And (If(LineEditor.ReduceProject(target.chkCreateOZ), 1, 0) = SolutionSite.ReduceProject(100964))
        skipByKind = kindA Or kindB Or kindC Or kindD
        noneFlag = If(LineEditor.ReduceProject(target.chkCreateKD) Or LineEditor.ReduceProject(target.chkCreateParcel) Or LineEditor.ReduceProject(target.chkCreateOks) Or LineEditor.ReduceProject(target.chkCreateOZ), 1, 0) = SolutionSite.ReduceProject(100968)
        skipOwn = If(noneFlag Or If(skipByKind, 1, 0) = SolutionSite.ReduceProject(100972), 1, 0) = SolutionSite.ReduceProject(100976)
        ' When both hold, the element is dropped. With skipByKind alone the points are still
        ' processed but the Continue For before entity creation keeps each row from producing an
        ' entity; skipOwn reaches ProcessElement as readOnlyMode, which gates numbering and block
        ' creation.
        If skipByKind And skipOwn Then
            Return
        End If
        ' rowNumber counts rows from a constant start and reaches WriteAttributes as the position,
        ' where it decides whether a row suffix is appended to two text slots.
        rowNumber = SolutionSite.ReduceProject(100980)
        Dim emptyRect As System.Windows.Rect
        ' Each row gets a fresh outline and id list, and the per-row state below is reset for the
        ' same reason, because ProcessElement accumulates into all of them through ByRef.
        For Each row In rows
            outline = SelectionToken.ReduceProject()
            ids = AssemblyDesigner.ReduceProject()
            rowNumber = rowNumber + SolutionSite.ReduceProject(100984)
            nameIndex = SolutionSite.ReduceProject(100988)
            nameFlag = SolutionSite.ReduceProject(100992) <> 0
            items = ConnectionSite.ReduceProject(row, OptionsInfo.zs(nameIndex, nameFlag))
            If BuilderCollection.ReduceProject(items) = SolutionSite.ReduceProject(100996) Then
                items = ConnectionSite.ReduceProject(row, VectorDesigner.ReduceProject(25820))
            End If
            If BuilderCollection.ReduceProject(items) = SolutionSite.ReduceProject(101000) And gd = SolutionSite.ReduceProject(101004) Then
                items = ConnectionSite.ReduceProject(row, VectorDesigner.ReduceProject(25887))
            End If
            inside = SolutionSite.ReduceProject(101008) <> 0
            lastIndex = SolutionSite.ReduceProject(101012)
            closed = SolutionSite.ReduceProject(101016) <> 0
            state = SolutionSite.ReduceProject(101020)
            note = ""
            firstPoint = SolutionSite.ReduceProject(101024)
            lastPoint = SolutionSite.ReduceProject(101028)
            For Each item In items
                ' This SymbolInvoker.fz comparison runs before each point and returns from the
                ' whole method, so the row being read never reaches the entity creation below.
                If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(101032) <> 0), SolutionSite.ReduceProject(101036) <> 0) Then
                    Return
                End If
                nameIndex = SolutionSite.ReduceProject(101040)
                nameFlag = SolutionSite.ReduceProject(101044) <> 0
                ' A point node is searched under four child names in turn; when all of them fail
                ' and gd equals its constant, the item itself is treated as the point.
                pointNode = PageDictionary.ReduceProject(item, OptionsInfo.zs(nameIndex, nameFlag))
                If pointNode Is Nothing Then
                    pointNode = PageDictionary.ReduceProject(item, VectorDesigner.ReduceProject(25946))
                End If
                If pointNode Is Nothing Then
                    pointNode = PageDictionary.ReduceProject(item, VectorDesigner.ReduceProject(26003))
                End If
                If pointNode Is Nothing Then
                    pointNode = PageDictionary.ReduceProject(item, VectorDesigner.ReduceProject(26066))
                End If
                If pointNode Is Nothing And gd = SolutionSite.ReduceProject(101048) Then
                    pointNode = item
                End If
                ' ProcessElement updates inside, the next numbers, placed, state, note, first and
                ' last point, ids, counter, outline, closed and lastIndex through ByRef; items is
                ' passed so it can compare the handled count with the row's node count.
                ProcessElement(skipOwn, inside, target, pointNode, answer, firstNumber, secondNumber, placed, typeIndex, primaryList, secondaryList, blockKey, state, note, firstPoint, lastPoint, pointNumber, ids, counter, outline, closed, lastIndex, items, "", "", Nothing, "", pairMode, singleMode)
                pointNode = Nothing
                Builder.acm()
            Next
            ' A row produces an entity only when at least one of its points set inside, so rows
            ' wholly outside the region are read but leave nothing behind.
            If inside Then
                ' When target.mapExt equals an empty Rect, the row's outline points are fed
                ' through OrderBookmark into pointsX and pointsY.
                If AspectManager.ReduceProject(target.mapExt, emptyRect) Then
                    For Each point In outline
                        OrderBookmark(pointsX, pointsY, point.lockInitialized, point.windowCollection)
                    Next
                End If
                items = Nothing
                ' closedShape is forced to a constant when a setting compares true; otherwise the
                ' row keeps the closed flag ProcessElement derived from its points.
                closedShape = SolutionSite.ReduceProject(101052) <> 0
                args = New Object(SolutionSite.ReduceProject(101056) - 1) {}
                args(SolutionSite.ReduceProject(101060)) = SolutionSite.ReduceProject(101064)
                If AssistantAttribute.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing), CObj(SolutionSite.ReduceProject(101068) <> 0), SolutionSite.ReduceProject(101072) <> 0) Then
                    closedShape = SolutionSite.ReduceProject(101076) <> 0
                Else
                    closedShape = closed
                End If
                ' Rows skipped by kind still added their points to pointsX and pointsY above, but
                ' get no entity, attributes or id registration.
                If skipByKind Then
                    Continue For
                End If
                ' One entity per row, built from the outline points, on the classified layer and
                ' with the classified type index.
                blockId = MenuInfo.OrderBookmark(outline, layerName, typeIndex, closedShape)
                args = New Object(SolutionSite.ReduceProject(101080) - 1) {}
                args(SolutionSite.ReduceProject(101084)) = SolutionSite.ReduceProject(101088)
                ' markedIds and LinkBlocks both act on the new id before its attributes are
                ' written; LinkBlocks touches only the point blocks collected in ids for this row.
                If AssistantAttribute.ReduceProject(blockKey, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(101092) <> 0) Then
                    BuilderTable.ReduceProject(markedIds, blockId)
                End If
                LinkBlocks(ids, blockKey, blockId)
                filled = SolutionSite.ReduceProject(101096) <> 0
                ' filled depends on the name read from the element's document, through the same
                ' ToolboxFactory and ToolboxResolver chain ClassifyElement uses; one of the two
                ' names here is also the one that leads ClassifyElement to prompt the user. It
                ' reaches WriteAttributes as multiLine.
                If DomainManager.ReduceProject(ToolboxResolver.ReduceProject(ToolboxFactory.ReduceProject(ContextHelperDatabaseLayout.ReduceProject(element))), VectorDesigner.ReduceProject(26129), SolutionSite.ReduceProject(101100) <> 0) = SolutionSite.ReduceProject(101104) Or DomainManager.ReduceProject(ToolboxResolver.ReduceProject(ToolboxFactory.ReduceProject(ContextHelperDatabaseLayout.ReduceProject(element))), VectorDesigner.ReduceProject(21658), SolutionSite.ReduceProject(101108) <> 0) = SolutionSite.ReduceProject(101112) Then
                    filled = SolutionSite.ReduceProject(101116) <> 0
                End If
                ' The group number and state go in as text through ActivityScope.ReduceProject,
                ' firstPoint and lastPoint are the numbers ProcessElement captured for the row,
                ' and rowNumber is the position.
                WriteAttributes(blockId, title, subtitle, path, code, ActivityScope.ReduceProject(groupNumber), heightText, folder, fileName, typeIndex, ActivityScope.ReduceProject(state), note, firstPoint, lastPoint, extraLines, angle, SolutionSite.ReduceProject(101120), filled, rowNumber, label)
                ConditionFactory.ReduceProject(blockKey, CType(Nothing, List(Of ObjectId)), blockId)
                BuilderTable.ReduceProject(insertedIds, blockId)
                args = New Object(SolutionSite.ReduceProject(101124) - 1) {}
                args(SolutionSite.ReduceProject(101128)) = SolutionSite.ReduceProject(101132)
                ' The id goes into the first or second idGroups list depending on a block-key
                ' settings test, after it has already been added to insertedIds.
                If AssistantAttribute.ReduceProject(blockKey, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(101136) <> 0) Then
                    BuilderTable.ReduceProject(DriveContextDatabaseLayout.ReduceProject(idGroups, VectorDesigner.ReduceProject(23231)), blockId)
                Else
                    BuilderTable.ReduceProject(DriveContextDatabaseLayout.ReduceProject(idGroups, VectorDesigner.ReduceProject(23238)), blockId)
                End If
                RegistryCollection.ReduceProject(ids)
                ViewConverter.ReduceProject(outline)
            End If
        Next
        rows = Nothing
    End Sub

    ''' <summary>
    ''' Variant of ImportElements for elements under, or named as, the paired names. Rows are the
    ''' element's row children, or the element itself when it has none, and each point item may
    ''' carry a second node. When paired is set, those second nodes become their own numbered points
    ''' and their own entity, linked and registered separately from the main outline.
    ''' </summary>
    Private Sub ImportPairedElements(target As frmMegPlanParameter, ByRef counter As Long, layerKey As String, ByRef placed As List(Of FormSerializer), ByRef pointsX As Double(), ByRef pointsY As Double(), element As XmlNode, document As XmlDocument, heightText As String, title As String, subtitle As String, groupNumber As Integer, path As String, code As String, primaryList As List(Of ServerSettings), secondaryList As List(Of ServerSettings), answer As DialogResult, ByRef firstNumber As Integer, ByRef secondNumber As Integer, folder As String, fileName As String, withPairs As Boolean, required As Boolean, singleMode As Boolean, label As String)
        DeviceInfo.ReduceProject(TreeNodeSerializer.ReduceProject())
        Dim noneFlag As Boolean
        Dim blockKey As String
        Dim pointNumber As Integer
        Dim skipOwn, skipByKind, kindA, kindC, kindD, kindB As Boolean
        Dim lastIndex As Long
        Dim typeIndex As Integer
        Dim closed, closedPair, paired As Boolean
        Dim pointNode, pairNode As XmlNode
        Dim layerName As String
        Dim row As XmlNode
        Dim rows As List(Of XmlNode) = AssemblyScopeDatabaseLayout.ReduceProject()
        ' The element is dropped outright when it matches one of two names, as an ancestor or as
        ' its own name, and required compares with the constant.
        If (If(FindParent(element, VectorDesigner.ReduceProject(23058), SolutionSite.ReduceProject(101140), "") Is Nothing, 1, 0) = SolutionSite.ReduceProject(101144) Or DomainManager.ReduceProject(MenuItemDictionary.ReduceProject(element), VectorDesigner.ReduceProject(23058), SolutionSite.ReduceProject(101148) <> 0) = SolutionSite.ReduceProject(101152) Or If(FindParent(element, VectorDesigner.ReduceProject(25558), SolutionSite.ReduceProject(101156), "") Is Nothing, 1, 0) = SolutionSite.ReduceProject(101160) Or DomainManager.ReduceProject(MenuItemDictionary.ReduceProject(element), VectorDesigner.ReduceProject(25558), SolutionSite.ReduceProject(101164) <> 0) = SolutionSite.ReduceProject(101168)) And If(required, 1, 0) = SolutionSite.ReduceProject(101172) Then
            Return
        End If
        ' paired starts from a constant reduced to its low byte and changes only for elements
        ' under either of two further names when withPairs compares as required.
        paired = (SolutionSite.ReduceProject(101176) And &HFF) <> 0
        If (If(FindParent(element, VectorDesigner.ReduceProject(26142), SolutionSite.ReduceProject(101180), "") Is Nothing, 1, 0) = SolutionSite.ReduceProject(101184) Or If(FindParent(element, VectorDesigner.ReduceProject(26165), SolutionSite.ReduceProject(101188), "") Is Nothing, 1, 0) = SolutionSite.ReduceProject(101192)) And If(withPairs, 1, 0) = SolutionSite.ReduceProject(101196) Then
            paired = (SolutionSite.ReduceProject(101200) And &HFF) <> 0
        End If
        blockKey = layerKey
        Dim rowItems As XmlNodeList
        Dim item As XmlNode
        Dim startX As Double
        Dim startNode As XmlNode
        Dim startY As Double
        Dim endNode As XmlNode
        Dim child As XmlNode
        Dim ids, pairIds As List(Of ObjectId)
        Dim inside As Boolean
        Dim firstPoint, firstPairPoint, lastPairPoint, lastPoint As Integer
        Dim filled As Boolean
        Dim state, pairState As Integer
        Dim blockId As ObjectId
        Dim outline, pairOutline As List(Of FormSerializer)
        Dim items As XmlNodeList
        Dim note, pairNote, pointText As String
        Dim point, pairPoint As FormSerializer
        Dim pairId As ObjectId
        Dim args As Object() = New Object(SolutionSite.ReduceProject(101204) - 1) {}
        args(SolutionSite.ReduceProject(101208)) = SolutionSite.ReduceProject(101212)
        layerName = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
        pointNumber = SolutionSite.ReduceProject(101216)
        ClassifyElement(document, element, "", blockKey, typeIndex, layerName)
        args = New Object(SolutionSite.ReduceProject(101220) - 1) {}
        args(SolutionSite.ReduceProject(101224)) = SolutionSite.ReduceProject(101228)
        If AssistantAttribute.ReduceProject(blockKey, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(101232) <> 0) Then
            pointNumber = typeIndex
        End If
        ConditionFactory.ReduceProject(blockKey)
        AssistantCollection.CreateLayer(layerName)
        kindA = (GetElementKind(element) = SolutionSite.ReduceProject(101236)) And (If(LineEditor.ReduceProject(target.chkCreateKD), 1, 0) = SolutionSite.ReduceProject(101240))
        kindB = (GetElementKind(element) = SolutionSite.ReduceProject(101244)) And (If(LineEditor.ReduceProject(target.chkCreateParcel), 1, 0) = SolutionSite.ReduceProject(101248))
        kindC = (GetElementKind(element) = SolutionSite.ReduceProject(101252)) And (If(LineEditor.ReduceProject(target.chkCreateOks), 1, 0) = SolutionSite.ReduceProject(101256))
        kindD = (GetElementKind(element) = SolutionSite.ReduceProject(101260)) And (If(LineEditor.ReduceProject(target.chkCreateOZ), 1, 0) = SolutionSite.ReduceProject(101264))
        skipByKind = kindA Or kindB Or kindC Or kindD
        noneFlag = If(LineEditor.ReduceProject(target.chkCreateKD) Or LineEditor.ReduceProject(target.chkCreateParcel) Or LineEditor.ReduceProject(target.chkCreateOks) Or LineEditor.ReduceProject(target.chkCreateOZ), 1, 0) = SolutionSite.ReduceProject(101268)
        skipOwn = If(noneFlag Or If(skipByKind, 1, 0) = SolutionSite.ReduceProject(101272), 1, 0) = SolutionSite.ReduceProject(101276)
        If skipByKind And skipOwn Then
            Return
        End If
        Dim nameIndex As Integer = SolutionSite.ReduceProject(101280)
        Dim nameFlag As Boolean = SolutionSite.ReduceProject(101284) <> 0
        ' Unlike ImportElements, when no row children are found under either name the element
        ' itself becomes the only row, and there is no gd-gated fallback.
        rowItems = ConnectionSite.ReduceProject(element, OptionsInfo.zs(nameIndex, nameFlag))
        If BuilderCollection.ReduceProject(rowItems) = SolutionSite.ReduceProject(101288) Then
            rowItems = ConnectionSite.ReduceProject(element, VectorDesigner.ReduceProject(25607))
        End If
        If BuilderCollection.ReduceProject(rowItems) = SolutionSite.ReduceProject(101292) Then
            ResourceQueueDatabaseLayout.ReduceProject(rows, element)
        Else
            For Each child In rowItems
                ResourceQueueDatabaseLayout.ReduceProject(rows, child)
            Next
        End If
        Dim emptyRect As System.Windows.Rect
        Dim noId As ObjectId
        For Each row In rows
            outline = SelectionToken.ReduceProject()
            pairOutline = SelectionToken.ReduceProject()
            ids = AssemblyDesigner.ReduceProject()
            pairIds = AssemblyDesigner.ReduceProject()
            nameIndex = SolutionSite.ReduceProject(101296)
            nameFlag = SolutionSite.ReduceProject(101300) <> 0
            ' Item lookup falls back through two other child names, the last of which differs from
            ' the one ImportElements uses.
            items = ConnectionSite.ReduceProject(row, OptionsInfo.zs(nameIndex, nameFlag))
            If BuilderCollection.ReduceProject(items) = SolutionSite.ReduceProject(101304) Then
                items = ConnectionSite.ReduceProject(row, VectorDesigner.ReduceProject(25820))
            End If
            If BuilderCollection.ReduceProject(items) = SolutionSite.ReduceProject(101308) Then
                items = ConnectionSite.ReduceProject(row, VectorDesigner.ReduceProject(26180))
            End If
            ' All main and pair accumulators are reset per row. lastIndex is passed as the
            ' position to both ProcessElement calls, so when paired, each item advances it twice.
            lastIndex = SolutionSite.ReduceProject(101312)
            closed = SolutionSite.ReduceProject(101316) <> 0
            closedPair = SolutionSite.ReduceProject(101320) <> 0
            state = SolutionSite.ReduceProject(101324)
            pairState = SolutionSite.ReduceProject(101328)
            note = ""
            pairNote = ""
            firstPoint = SolutionSite.ReduceProject(101332)
            lastPoint = SolutionSite.ReduceProject(101336)
            firstPairPoint = SolutionSite.ReduceProject(101340)
            lastPairPoint = SolutionSite.ReduceProject(101344)
            inside = SolutionSite.ReduceProject(101348) <> 0
            For Each item In items
                If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(101352) <> 0), SolutionSite.ReduceProject(101356) <> 0) Then
                    Return
                End If
                ' BuildPath runs per item here rather than per element, and only while code
                ' compares with the empty string as required; once a build has changed code, later
                ' items are tested against the new value.
                If DomainManager.ReduceProject(code, "", SolutionSite.ReduceProject(101360) <> 0) = SolutionSite.ReduceProject(101364) Then
                    BuildPath(item, code)
                End If
                nameIndex = SolutionSite.ReduceProject(101368)
                nameFlag = SolutionSite.ReduceProject(101372) <> 0
                pointNode = PageDictionary.ReduceProject(item, OptionsInfo.zs(nameIndex, nameFlag))
                If pointNode Is Nothing Then
                    pointNode = PageDictionary.ReduceProject(item, VectorDesigner.ReduceProject(26209))
                End If
                ' pairNode is an optional second node under the item. Without it the item is an
                ' ordinary point; with it and a point node, two coordinates are read from
                ' pairNode's children and passed to ProcessElement as formatted text, and the
                ' number text ProcessElement returns is kept in pointText.
                pairNode = PageDictionary.ReduceProject(item, VectorDesigner.ReduceProject(26236))
                pointText = ""
                If pairNode Is Nothing Then
                    ProcessElement(skipOwn, inside, target, pointNode, answer, firstNumber, secondNumber, placed, typeIndex, primaryList, secondaryList, blockKey, state, note, firstPoint, lastPoint, pointNumber, ids, counter, outline, closed, lastIndex, items, "", "", Nothing, "", SolutionSite.ReduceProject(101376) <> 0, singleMode)
                ElseIf pointNode IsNot Nothing Then
                    nameIndex = SolutionSite.ReduceProject(101380)
                    nameFlag = SolutionSite.ReduceProject(101384) <> 0
                    startNode = PageDictionary.ReduceProject(pairNode, OptionsInfo.zs(nameIndex, nameFlag))
                    If startNode IsNot Nothing Then
                        ' The coordinate is parsed through Builder.UnregisterProject and
                        ' ViewList.ReduceProject, the same steps ProcessElement uses for point
                        ' coordinates.
                        startX = ViewList.ReduceProject(Builder.UnregisterProject(ReferenceManager.ReduceProject(startNode)))
                    End If
                    nameIndex = SolutionSite.ReduceProject(101388)
                    nameFlag = SolutionSite.ReduceProject(101392) <> 0
                    endNode = PageDictionary.ReduceProject(pairNode, OptionsInfo.zs(nameIndex, nameFlag))
                    If endNode IsNot Nothing Then
                        startY = ViewList.ReduceProject(Builder.UnregisterProject(ReferenceManager.ReduceProject(endNode)))
                    End If
                    pointText = ProcessElement(skipOwn, inside, target, pointNode, answer, firstNumber, secondNumber, placed, typeIndex, primaryList, secondaryList, blockKey, state, note, firstPoint, lastPoint, pointNumber, ids, counter, outline, closed, lastIndex, items, SelectionProvider.ReduceProject(startX), SelectionProvider.ReduceProject(startY), Nothing, "", SolutionSite.ReduceProject(101396) <> 0, singleMode)
                End If
                ' The pair point is processed with its own state, note, point numbers, ids and
                ' outline, a fixed type and a layer key from a setting. pointNode goes in as
                ' altNode and pointText as fixedNumber, so the pair point can take its number from
                ' the main point; when pairNode is missing ProcessElement returns without doing
                ' anything.
                If paired Then
                    args = New Object(SolutionSite.ReduceProject(101404) - 1) {}
                    args(SolutionSite.ReduceProject(101408)) = SolutionSite.ReduceProject(101412)
                    ProcessElement(skipOwn, inside, target, pairNode, answer, firstNumber, secondNumber, placed, SolutionSite.ReduceProject(101400), primaryList, secondaryList, SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), pairState, pairNote, firstPairPoint, lastPairPoint, pointNumber, pairIds, counter, pairOutline, closedPair, lastIndex, items, "", "", pointNode, pointText, SolutionSite.ReduceProject(101416) <> 0, singleMode)
                End If
                Builder.acm()
            Next
            If inside Then
                ' Both outlines feed pointsX and pointsY under the same empty-region test as in
                ' ImportElements.
                If AspectManager.ReduceProject(target.mapExt, emptyRect) Then
                    For Each point In outline
                        OrderBookmark(pointsX, pointsY, point.lockInitialized, point.windowCollection)
                    Next
                    If paired Then
                        For Each pairPoint In pairOutline
                            OrderBookmark(pointsX, pointsY, pairPoint.lockInitialized, pairPoint.windowCollection)
                        Next
                    End If
                End If
                If skipByKind Then
                    Continue For
                End If
                ' Here the row's closed flag from ProcessElement is used as it is; no setting
                ' forces it as in ImportElements.
                blockId = MenuInfo.OrderBookmark(outline, layerName, typeIndex, closed)
                args = New Object(SolutionSite.ReduceProject(101420) - 1) {}
                args(SolutionSite.ReduceProject(101424)) = SolutionSite.ReduceProject(101428)
                If AssistantAttribute.ReduceProject(blockKey, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(101432) <> 0) Then
                    BuilderTable.ReduceProject(markedIds, blockId)
                End If
                LinkBlocks(ids, blockKey, blockId)
                filled = SolutionSite.ReduceProject(101436) <> 0
                If DomainManager.ReduceProject(ToolboxResolver.ReduceProject(ToolboxFactory.ReduceProject(ContextHelperDatabaseLayout.ReduceProject(element))), VectorDesigner.ReduceProject(26129), SolutionSite.ReduceProject(101440) <> 0) = SolutionSite.ReduceProject(101444) Or DomainManager.ReduceProject(ToolboxResolver.ReduceProject(ToolboxFactory.ReduceProject(ContextHelperDatabaseLayout.ReduceProject(element))), VectorDesigner.ReduceProject(21658), SolutionSite.ReduceProject(101448) <> 0) = SolutionSite.ReduceProject(101452) Then
                    filled = SolutionSite.ReduceProject(101456) <> 0
                End If
                WriteAttributes(blockId, title, subtitle, path, code, ActivityScope.ReduceProject(groupNumber), heightText, folder, fileName, typeIndex, ActivityScope.ReduceProject(state), note, firstPoint, lastPoint, AddinAttribute.ReduceProject(), SolutionSite.aaa(101460), SolutionSite.ReduceProject(101468), filled, SolutionSite.ReduceProject(101472), label)
                ' The registration key depends on the element's ancestry: the block key under
                ' either pair name, another setting under a third name, and a further setting
                ' otherwise.
                If If(FindParent(element, VectorDesigner.ReduceProject(26142), SolutionSite.ReduceProject(101476), "") Is Nothing, 1, 0) = SolutionSite.ReduceProject(101480) Or If(FindParent(element, VectorDesigner.ReduceProject(26165), SolutionSite.ReduceProject(101484), "") Is Nothing, 1, 0) = SolutionSite.ReduceProject(101488) Then
                    ConditionFactory.ReduceProject(blockKey, CType(Nothing, List(Of ObjectId)), blockId)
                ElseIf FindParent(element, VectorDesigner.ReduceProject(26263), SolutionSite.ReduceProject(101492), "") IsNot Nothing Then
                    args = New Object(SolutionSite.ReduceProject(101496) - 1) {}
                    args(SolutionSite.ReduceProject(101500)) = SolutionSite.ReduceProject(101504)
                    ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), CType(Nothing, List(Of ObjectId)), blockId)
                Else
                    args = New Object(SolutionSite.ReduceProject(101508) - 1) {}
                    args(SolutionSite.ReduceProject(101512)) = SolutionSite.ReduceProject(101516)
                    ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), CType(Nothing, List(Of ObjectId)), blockId)
                End If
                ' The id reaches the first idGroups list and insertedIds only after two
                ' TemplateEditor.ReduceProject checks, one against noId, which is never assigned
                ' and so holds the default ObjectId, and one against LineList.ReduceProject().
                If TemplateEditor.ReduceProject(blockId, noId) Then
                    If TemplateEditor.ReduceProject(blockId, LineList.ReduceProject()) Then
                        BuilderTable.ReduceProject(DriveContextDatabaseLayout.ReduceProject(idGroups, VectorDesigner.ReduceProject(23231)), blockId)
                        BuilderTable.ReduceProject(insertedIds, blockId)
                    End If
                End If
                ' The pair entity is built only when pairOutline holds more than a constant number
                ' of points, on the same layer with a fixed type, and is linked to the pair blocks
                ' in pairIds.
                If paired Then
                    If MenuItemTable.ReduceProject(pairOutline) > SolutionSite.ReduceProject(101520) Then
                        pairId = MenuInfo.OrderBookmark(pairOutline, layerName, SolutionSite.ReduceProject(101524), closedPair)
                        args = New Object(SolutionSite.ReduceProject(101528) - 1) {}
                        args(SolutionSite.ReduceProject(101532)) = SolutionSite.ReduceProject(101536)
                        LinkBlocks(pairIds, SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), pairId)
                        ' The pair's attributes reuse the element's title, path and code but carry
                        ' the pair's own state, note and first and last numbers, with fixed style,
                        ' multiLine and position.
                        WriteAttributes(pairId, title, subtitle, path, code, ActivityScope.ReduceProject(groupNumber), heightText, folder, fileName, SolutionSite.ReduceProject(101540), ActivityScope.ReduceProject(pairState), pairNote, firstPairPoint, lastPairPoint, AddinAttribute.ReduceProject(), SolutionSite.aaa(101544), SolutionSite.ReduceProject(101552), SolutionSite.ReduceProject(101556) <> 0, SolutionSite.ReduceProject(101560), label)
                        args = New Object(SolutionSite.ReduceProject(101564) - 1) {}
                        args(SolutionSite.ReduceProject(101568)) = SolutionSite.ReduceProject(101572)
                        ' The pair entity is registered under two setting keys one after the
                        ' other, then goes to the second idGroups list under the same two checks
                        ' as the main entity.
                        ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), CType(Nothing, List(Of ObjectId)), pairId)
                        args = New Object(SolutionSite.ReduceProject(101576) - 1) {}
                        args(SolutionSite.ReduceProject(101580)) = SolutionSite.ReduceProject(101584)
                        ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), CType(Nothing, List(Of ObjectId)), pairId)
                        If TemplateEditor.ReduceProject(pairId, noId) Then
                            If TemplateEditor.ReduceProject(pairId, LineList.ReduceProject()) Then
                                BuilderTable.ReduceProject(DriveContextDatabaseLayout.ReduceProject(idGroups, VectorDesigner.ReduceProject(23238)), pairId)
                                BuilderTable.ReduceProject(insertedIds, pairId)
                            End If
                        End If
                    End If
                End If
                RegistryCollection.ReduceProject(ids)
                ViewConverter.ReduceProject(outline)
                ViewConverter.ReduceProject(pairOutline)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds path by prepending the value of one attribute of node, and then of each ancestor in
    ''' turn, each followed by the separator. Climbing stops once path holds at least a threshold
    ''' count of a given character. With S as the separator, node value b and parent value a give
    ''' bS, then aSbS. An exception at any node skips it and continues with its parent; at the root
    ''' the method returns with what was built.
    ''' </summary>
    Private Sub BuildPath(node As XmlNode, ByRef path As String)
        Try
            Dim name As String = AddinSiteDatabaseLayout.ReduceProject(ProjectCollectionDatabaseLayout.ReduceProject(TextFileSetDatabaseLayout.ReduceProject(node), VectorDesigner.ReduceProject(26294)))
            ' The separator is appended only when the value's last character differs from it, so a
            ' value that already ends in the separator is not doubled.
            If BookmarkLoader.ReduceProject(name, TemplateStack.ReduceProject(name) - SolutionSite.ReduceProject(101588)) <> SolutionSite.ReduceProject(101592) Then
                name = NodeSerializer.ReduceProject(name, VectorDesigner.ReduceProject(8408))
            End If
            path = NodeSerializer.ReduceProject(name, path)
            If GroupToken.ReduceProject(ReduceProject(path, ChrW(SolutionSite.ReduceProject(101596)))) >= SolutionSite.aaa(101600) Then
                Return
            End If
            BuildPath(CommandToken.ReduceProject(node), path)
        Catch ex As Exception
            If CommandToken.ReduceProject(node) IsNot Nothing Then
                BuildPath(CommandToken.ReduceProject(node), path)
            Else
                Return
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a full path for node from its attributes, retrying at the parent when anything
    ''' throws. value comes from one attribute combined with the grandparent's attribute through
    ''' AddinHelper.ReduceProject, unless a second attribute overrides it, or a third fills in when
    ''' it compares with the empty string as required. A value with enough of a given character
    ''' counts as complete; otherwise it is placed under a root text read from the grandparent or
    ''' the parent.
    ''' </summary>
    Private Sub ReadFullPath(node As XmlNode, ByRef path As String, ByRef attempts As Integer)
        Dim root As String
        Dim value As String = Nothing
        Try
            root = ""
            If ProjectCollectionDatabaseLayout.ReduceProject(TextFileSetDatabaseLayout.ReduceProject(node), VectorDesigner.ReduceProject(26325)) IsNot Nothing Then
                value = AddinSiteDatabaseLayout.ReduceProject(ProjectCollectionDatabaseLayout.ReduceProject(TextFileSetDatabaseLayout.ReduceProject(node), VectorDesigner.ReduceProject(26325)))
                value = AddinHelper.ReduceProject(AddinSiteDatabaseLayout.ReduceProject(ProjectCollectionDatabaseLayout.ReduceProject(TextFileSetDatabaseLayout.ReduceProject(CommandToken.ReduceProject(CommandToken.ReduceProject(node))), VectorDesigner.ReduceProject(26294))), VectorDesigner.ReduceProject(10531), value, VectorDesigner.ReduceProject(13890))
            End If
            If ProjectCollectionDatabaseLayout.ReduceProject(TextFileSetDatabaseLayout.ReduceProject(node), VectorDesigner.ReduceProject(26352)) IsNot Nothing Then
                value = AddinSiteDatabaseLayout.ReduceProject(ProjectCollectionDatabaseLayout.ReduceProject(TextFileSetDatabaseLayout.ReduceProject(node), VectorDesigner.ReduceProject(26352)))
            End If
            If DomainManager.ReduceProject(value, "", SolutionSite.ReduceProject(101608) <> 0) = SolutionSite.ReduceProject(101612) Then
                value = AddinSiteDatabaseLayout.ReduceProject(ProjectCollectionDatabaseLayout.ReduceProject(TextFileSetDatabaseLayout.ReduceProject(node), VectorDesigner.ReduceProject(26365)))
            End If
            ' Enough occurrences of the character mark value as already complete, so it is
            ' returned without a root in front of it.
            If GroupToken.ReduceProject(ReduceProject(value, ChrW(SolutionSite.ReduceProject(101616)))) >= SolutionSite.aaa(101620) Then
                path = value
                Return
            End If
            ' root comes from the grandparent when it has the child element, otherwise from the
            ' parent.
            If VectorSettingsDatabaseLayout.ReduceProject(CommandToken.ReduceProject(CommandToken.ReduceProject(node)), VectorDesigner.ReduceProject(26386)) IsNot Nothing Then
                root = ViewCollectionDatabaseLayout.ReduceProject(VectorSettingsDatabaseLayout.ReduceProject(CommandToken.ReduceProject(CommandToken.ReduceProject(node)), VectorDesigner.ReduceProject(26386)))
            Else
                root = ViewCollectionDatabaseLayout.ReduceProject(VectorSettingsDatabaseLayout.ReduceProject(CommandToken.ReduceProject(node), VectorDesigner.ReduceProject(26386)))
            End If
            ' When DriveDesigner.ReduceProject accepts value against root, value is used
            ' unchanged. Otherwise root and value are joined, with the separator put in front of
            ' value only when the character at a fixed index of value is not already that
            ' separator.
            If DriveDesigner.ReduceProject(value, root) Then
                path = value
                Return
            End If
            If BookmarkLoader.ReduceProject(value, SolutionSite.ReduceProject(101628)) <> SolutionSite.ReduceProject(101632) Then
                value = NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(8408), value)
            End If
            path = NodeSerializer.ReduceProject(root, value)
        Catch ex As Exception
            ' attempts is ByRef and shared by the whole retry chain, so the climb stops once it
            ' reaches the constant even if parents remain, and path keeps whatever was assigned
            ' before.
            attempts = attempts + SolutionSite.ReduceProject(101636)
            If attempts = SolutionSite.ReduceProject(101640) Then
                Return
            End If
            If CommandToken.ReduceProject(node) IsNot Nothing Then
                ReadFullPath(CommandToken.ReduceProject(node), path, attempts)
            Else
                Return
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Counts how often character occurs in text by testing each index from a constant start up to
    ''' the last index, and returns the count as text. BuildPath, ReadFullPath and
    ''' ProcessNamedGroups turn it back into a number through GroupToken.ReduceProject to compare it
    ''' with a threshold. For example, aSbSc with S as the character gives the string 2.
    ''' </summary>
    Friend Function ReduceProject(text As String, character As Char) As String
        Dim count As Integer = SolutionSite.ReduceProject(101644)
        Dim start As Integer = SolutionSite.ReduceProject(101648)
        For i As Integer = start To TemplateStack.ReduceProject(text) - SolutionSite.ReduceProject(101652) Step SolutionSite.ReduceProject(101660)
            If BookmarkLoader.ReduceProject(text, i) = character Then
                count = count + SolutionSite.ReduceProject(101656)
            End If
        Next
        Return ActivityScope.ReduceProject(count)
    End Function

    ''' <summary>
    ''' Handles one point node: reads its coordinates, decides whether it lies in the region, and
    ''' when allowed numbers it, inserts a point block, records the block in placed and ids and
    ''' advances the next-number counters; the point then goes into the row outline by the rules at
    ''' the end. The ByRef arguments carry row state between calls, and the result is the number
    ''' text of an inserted block or an empty string. A Nothing pointNode changes nothing.
    ''' </summary>
    Private Function ProcessElement(readOnlyMode As Boolean, ByRef inside As Boolean, target As frmMegPlanParameter, pointNode As XmlNode, answer As DialogResult, ByRef nextNumber As Integer, ByRef nextAltNumber As Integer, ByRef placed As List(Of FormSerializer), typeIndex As Integer, primaryList As List(Of ServerSettings), secondaryList As List(Of ServerSettings), layerKey As String, ByRef state As Integer, ByRef code As String, ByRef firstPoint As Long, ByRef lastPoint As Long, pointNumber As Integer, ByRef ids As List(Of ObjectId), ByRef counter As Long, ByRef outline As List(Of FormSerializer), ByRef closed As Boolean, ByRef position As Long, ByRef nodes As XmlNodeList, Optional xText As String = "", Optional yText As String = "", Optional altNode As XmlNode = Nothing, Optional fixedNumber As String = "", Optional keepCoordinates As Boolean = False, Optional allowFree As Boolean = True) As String
        Dim blockId As ObjectId
        Dim heightText, secondaryName, primaryName As String
        Dim fixedUsed As Boolean
        Dim number As Long
        Dim numberText, prefix As String
        Dim result As String = ""
        fixedUsed = SolutionSite.ReduceProject(101664) <> 0
        Dim description As String
        Dim pointX As Double
        Dim xNode As XmlNode
        Dim pointY As Double
        Dim valueNode As XmlNode
        Dim visible As Boolean
        Dim prefixNode As XmlNode
        Dim useAlt As Boolean
        Dim numberNode As XmlNode
        Dim i, j As Integer
        Dim entry, lastEntry, gapEntry, firstEntry As FormSerializer
        Dim nameIndex As Integer
        Dim nameFlag As Boolean
        Dim noRect As System.Windows.Rect
        Dim location As System.Windows.Point
        If pointNode IsNot Nothing Then
            number = SolutionSite.ReduceProject(101668)
            prefix = ""
            heightText = ""
            description = ""
            primaryName = ""
            secondaryName = ""
            nameIndex = SolutionSite.ReduceProject(101672)
            nameFlag = SolutionSite.ReduceProject(101676) <> 0
            ' Coordinates come from a configured child name or a fixed fallback name. A point
            ' lacking either child keeps 0 for that coordinate, the default of the Double local,
            ' so a point with only a Y child is placed at X = 0.
            xNode = PageDictionary.ReduceProject(pointNode, OptionsInfo.zs(nameIndex, nameFlag))
            nameIndex = SolutionSite.ReduceProject(101680)
            nameFlag = SolutionSite.ReduceProject(101684) <> 0
            valueNode = PageDictionary.ReduceProject(pointNode, OptionsInfo.zs(nameIndex, nameFlag))
            If xNode Is Nothing Then
                xNode = PageDictionary.ReduceProject(pointNode, VectorDesigner.ReduceProject(26415))
            End If
            If valueNode Is Nothing Then
                valueNode = PageDictionary.ReduceProject(pointNode, VectorDesigner.ReduceProject(26422))
            End If
            If xNode IsNot Nothing Then
                pointX = ViewList.ReduceProject(Builder.UnregisterProject(ReferenceManager.ReduceProject(xNode)))
            End If
            If valueNode IsNot Nothing Then
                pointY = ViewList.ReduceProject(Builder.UnregisterProject(ReferenceManager.ReduceProject(valueNode)))
            End If
            visible = SolutionSite.ReduceProject(101688) <> 0
            ' target.mapExt equal to an empty Rect means there is no region, so every point counts
            ' as inside. Otherwise a point outside the region loses only its symbol. inside is
            ' never assigned in the outside case, so a single point inside marks the whole
            ' row.
            If Not AspectManager.ReduceProject(target.mapExt, noRect) Then
                EditorStream.ReduceProject(location, pointX, pointY)
                If Not ConditionHelper.ReduceProject(target.mapExt, location) Then
                    visible = SolutionSite.ReduceProject(101692) <> 0
                Else
                    inside = SolutionSite.ReduceProject(101696) <> 0
                End If
            Else
                inside = SolutionSite.ReduceProject(101700) <> 0
            End If
            ' Clearing the block-creation checkbox target.chkCraeteBlock hides the symbol, but the
            ' point still counts toward inside and still extends the outline.
            If Not LineEditor.ReduceProject(target.chkCraeteBlock) Then
                visible = SolutionSite.ReduceProject(101704) <> 0
            End If
            ' Numbering and block creation happen only for visible points and when readOnlyMode
            ' compares with the constant; ImportElements passes its skipOwn flag here.
            If visible And If(readOnlyMode, 1, 0) = SolutionSite.ReduceProject(101708) Then
                useAlt = SolutionSite.ReduceProject(101712) <> 0
                prefixNode = PageDictionary.ReduceProject(pointNode, VectorDesigner.ReduceProject(26429))
                If prefixNode Is Nothing Then
                    nameIndex = SolutionSite.ReduceProject(101716)
                    nameFlag = SolutionSite.ReduceProject(101720) <> 0
                    prefixNode = PageDictionary.ReduceProject(pointNode, OptionsInfo.zs(nameIndex, nameFlag))
                End If
                ' useAlt selects the alternate numbering sequence when the combination of a
                ' missing prefix node with the answer test, a layer-key check and allowFree comes
                ' out true.
                Dim altCheck As Object = (If(prefixNode Is Nothing, 1, 0) = SolutionSite.ReduceProject(101724)) And (If(CInt(answer) = SolutionSite.ReduceProject(101728), 1, 0) = SolutionSite.ReduceProject(101732))
                Dim args As Object() = New Object(SolutionSite.ReduceProject(101736) - 1) {}
                args(SolutionSite.ReduceProject(101740)) = SolutionSite.ReduceProject(101744)
                If ComponentToken.ReduceProject(DialogService.ReduceProject(DialogService.ReduceProject(altCheck, PartitionDesigner.ReduceProject(layerKey, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(101748) <> 0)), CObj(allowFree))) Then
                    useAlt = SolutionSite.ReduceProject(101752) <> 0
                End If
                ' Number source. For one answer value the number is read from the point node, or
                ' from altNode when given, under three child names, then from a parent attribute
                ' under two names, and falls back to a constant. Otherwise the main or alternate
                ' counter supplies it, and a counter equal to its constant is recomputed from
                ' placed through Builder.fe.ReduceProject.
                If CInt(answer) = SolutionSite.ReduceProject(101756) Then
                    numberNode = pointNode
                    If altNode IsNot Nothing Then
                        numberNode = altNode
                    End If
                    nameIndex = SolutionSite.ReduceProject(101760)
                    nameFlag = SolutionSite.ReduceProject(101764) <> 0
                    valueNode = PageDictionary.ReduceProject(numberNode, OptionsInfo.zs(nameIndex, nameFlag))
                    If valueNode Is Nothing Then
                        valueNode = PageDictionary.ReduceProject(numberNode, VectorDesigner.ReduceProject(26454))
                    End If
                    If valueNode Is Nothing Then
                        valueNode = PageDictionary.ReduceProject(numberNode, VectorDesigner.ReduceProject(26483))
                    End If
                    If valueNode IsNot Nothing Then
                        number = ProcessDesigner.ReduceProject(ReferenceManager.ReduceProject(valueNode))
                    Else
                        valueNode = PageDictionary.ReduceProject(CommandToken.ReduceProject(numberNode), VectorDesigner.ReduceProject(26512))
                        If valueNode Is Nothing Then
                            valueNode = PageDictionary.ReduceProject(CommandToken.ReduceProject(numberNode), VectorDesigner.ReduceProject(26531))
                        End If
                        If valueNode IsNot Nothing Then
                            number = ProcessDesigner.ReduceProject(ClientFactoryDatabaseLayout.ReduceProject(valueNode))
                        Else
                            number = SolutionSite.ReduceProject(101768)
                        End If
                    End If
                ElseIf Not useAlt Then
                    If nextNumber = SolutionSite.ReduceProject(101772) Then
                        nameFlag = SolutionSite.ReduceProject(101776) <> 0
                        number = DialogFactory.ReduceProject(Builder.fe.ReduceProject(placed, typeIndex, nameFlag, SolutionSite.ReduceProject(101780), SolutionSite.ReduceProject(101784) <> 0))
                    ElseIf NodeInfo.ReduceProject(CObj(fixedNumber)) And If(altNode Is Nothing, 1, 0) = SolutionSite.ReduceProject(101788) Then
                        number = ProcessDesigner.ReduceProject(fixedNumber)
                        fixedUsed = SolutionSite.ReduceProject(101792) <> 0
                    Else
                        number = nextNumber
                    End If
                ElseIf nextAltNumber = SolutionSite.ReduceProject(101796) Then
                    number = DialogFactory.ReduceProject(Builder.fe.ReduceProject(placed))
                Else
                    number = nextAltNumber
                End If
                nameIndex = SolutionSite.ReduceProject(101800)
                nameFlag = SolutionSite.ReduceProject(101804) <> 0
                valueNode = PageDictionary.ReduceProject(pointNode, OptionsInfo.zs(nameIndex, nameFlag))
                If valueNode Is Nothing Then
                    valueNode = PageDictionary.ReduceProject(pointNode, VectorDesigner.ReduceProject(26548))
                End If
                If valueNode Is Nothing Then
                    valueNode = PageDictionary.ReduceProject(pointNode, VectorDesigner.ReduceProject(26583))
                End If
                ' Height text: a value passing the NodeInfo check is parsed and reformatted
                ' through SelectionProvider, anything else is kept as written, and with no node
                ' heightText stays empty.
                Dim level As Double
                If valueNode IsNot Nothing Then
                    If NodeInfo.ReduceProject(CObj(ReferenceManager.ReduceProject(valueNode))) Then
                        level = ViewList.ReduceProject(ReferenceManager.ReduceProject(valueNode))
                        heightText = SelectionProvider.ReduceProject(level)
                    Else
                        heightText = ReferenceManager.ReduceProject(valueNode)
                    End If
                End If
                nameIndex = SolutionSite.ReduceProject(101808)
                nameFlag = SolutionSite.ReduceProject(101812) <> 0
                valueNode = PageDictionary.ReduceProject(pointNode, OptionsInfo.zs(nameIndex, nameFlag))
                If valueNode Is Nothing Then
                    valueNode = PageDictionary.ReduceProject(pointNode, VectorDesigner.ReduceProject(26618))
                End If
                If valueNode Is Nothing Then
                    valueNode = PageDictionary.ReduceProject(pointNode, VectorDesigner.ReduceProject(26651))
                End If
                Dim setting As ServerSettings
                ' When the point has this child, its text maps through three names to one of four
                ' looked-up names, the last being the default. Without it, primaryList and
                ' secondaryList are scanned for the first entry whose ConfigStack lookup on
                ' setting.bb equals the number as text, giving primaryName and secondaryName; no
                ' match leaves them empty.
                If valueNode IsNot Nothing Then
                    If DomainManager.ReduceProject(ReferenceManager.ReduceProject(valueNode), VectorDesigner.ReduceProject(7530), SolutionSite.ReduceProject(101816) <> 0) = SolutionSite.ReduceProject(101820) Then
                        primaryName = VectorDesigner.ReduceProject(7491)
                    ElseIf DomainManager.ReduceProject(ReferenceManager.ReduceProject(valueNode), VectorDesigner.ReduceProject(7606), SolutionSite.ReduceProject(101824) <> 0) = SolutionSite.ReduceProject(101828) Then
                        primaryName = VectorDesigner.ReduceProject(7555)
                    ElseIf DomainManager.ReduceProject(ReferenceManager.ReduceProject(valueNode), VectorDesigner.ReduceProject(7676), SolutionSite.ReduceProject(101832) <> 0) = SolutionSite.ReduceProject(101836) Then
                        primaryName = VectorDesigner.ReduceProject(7631)
                    Else
                        primaryName = VectorDesigner.ReduceProject(7701)
                    End If
                Else
                    For i = SolutionSite.ReduceProject(101840) To PackageDictionary.ReduceProject(primaryList) - SolutionSite.ReduceProject(101844) Step SolutionSite.ReduceProject(101876)
                        setting = PcitureDesigner.ReduceProject(primaryList, i)
                        args = New Object(SolutionSite.ReduceProject(101848) - 1) {}
                        args(SolutionSite.ReduceProject(101852)) = SolutionSite.ReduceProject(101856)
                        If AssistantAttribute.ReduceProject(ConfigStack.ReduceProject(setting.bb, args, Nothing), ProcessEventArgs.ReduceProject(number), SolutionSite.ReduceProject(101860) <> 0) Then
                            setting = PcitureDesigner.ReduceProject(primaryList, i)
                            args = New Object(SolutionSite.ReduceProject(101864) - 1) {}
                            args(SolutionSite.ReduceProject(101868)) = SolutionSite.ReduceProject(101872)
                            primaryName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(setting.bb, args, Nothing))
                            Exit For
                        End If
                    Next
                    For j = SolutionSite.ReduceProject(101880) To PackageDictionary.ReduceProject(secondaryList) - SolutionSite.ReduceProject(101884) Step SolutionSite.ReduceProject(101916)
                        setting = PcitureDesigner.ReduceProject(secondaryList, j)
                        args = New Object(SolutionSite.ReduceProject(101888) - 1) {}
                        args(SolutionSite.ReduceProject(101892)) = SolutionSite.ReduceProject(101896)
                        If AssistantAttribute.ReduceProject(ConfigStack.ReduceProject(setting.bb, args, Nothing), ProcessEventArgs.ReduceProject(number), SolutionSite.ReduceProject(101900) <> 0) Then
                            setting = PcitureDesigner.ReduceProject(secondaryList, j)
                            args = New Object(SolutionSite.ReduceProject(101904) - 1) {}
                            args(SolutionSite.ReduceProject(101908)) = SolutionSite.ReduceProject(101912)
                            secondaryName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(setting.bb, args, Nothing))
                            Exit For
                        End If
                    Next
                End If
                nameIndex = SolutionSite.ReduceProject(101920)
                nameFlag = SolutionSite.ReduceProject(101924) <> 0
                valueNode = PageDictionary.ReduceProject(pointNode, OptionsInfo.zs(nameIndex, nameFlag))
                If valueNode Is Nothing Then
                    valueNode = PageDictionary.ReduceProject(pointNode, VectorDesigner.ReduceProject(26694))
                End If
                If valueNode Is Nothing Then
                    valueNode = PageDictionary.ReduceProject(pointNode, VectorDesigner.ReduceProject(26727))
                End If
                If valueNode IsNot Nothing Then
                    description = ReferenceManager.ReduceProject(valueNode)
                End If
                ' prefix is read only in the first answer case or when the alternate sequence is
                ' in use, and it is put in front of the number only if layerKey passes the two
                ' checks below.
                If CInt(answer) = SolutionSite.ReduceProject(101928) Or useAlt Then
                    nameIndex = SolutionSite.ReduceProject(101932)
                    nameFlag = SolutionSite.ReduceProject(101936) <> 0
                    valueNode = PageDictionary.ReduceProject(pointNode, OptionsInfo.zs(nameIndex, nameFlag))
                    If valueNode Is Nothing Then
                        valueNode = PageDictionary.ReduceProject(pointNode, VectorDesigner.ReduceProject(26429))
                    End If
                    If valueNode IsNot Nothing Then
                        prefix = ReferenceManager.ReduceProject(valueNode)
                    End If
                End If
                numberText = ProcessEventArgs.ReduceProject(number)
                ' A number equal to the constant stays plain text even when a prefix was read.
                If number = SolutionSite.ReduceProject(101940) Then
                    numberText = ProcessEventArgs.ReduceProject(number)
                Else
                    args = New Object(SolutionSite.ReduceProject(101944) - 1) {}
                    args(SolutionSite.ReduceProject(101948)) = SolutionSite.ReduceProject(101952)
                    Dim isFirst As Object = PartitionDesigner.ReduceProject(layerKey, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(101956) <> 0)
                    args = New Object(SolutionSite.ReduceProject(101960) - 1) {}
                    args(SolutionSite.ReduceProject(101964)) = SolutionSite.ReduceProject(101968)
                    If ComponentToken.ReduceProject(ImageLayout.ReduceProject(isFirst, PartitionDesigner.ReduceProject(layerKey, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(101972) <> 0))) Then
                        numberText = NodeSerializer.ReduceProject(prefix, ProcessEventArgs.ReduceProject(number))
                    End If
                End If
                ' A block follows only when the not-below-constant test on number, combined with a
                ' layer-key check, comes out true. Inside, state is set when the number text fails
                ' the NodeInfo check, and code takes heightText when it compares with the empty
                ' string as required.
                Dim positive As Object = If(number < SolutionSite.ReduceProject(101976), 1, 0) = SolutionSite.ReduceProject(101980)
                args = New Object(SolutionSite.ReduceProject(101984) - 1) {}
                args(SolutionSite.ReduceProject(101988)) = SolutionSite.ReduceProject(101992)
                If ComponentToken.ReduceProject(DialogService.ReduceProject(positive, ViewSettings.ReduceProject(layerKey, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(101996) <> 0))) Then
                    If Not NodeInfo.ReduceProject(CObj(numberText)) Then
                        state = SolutionSite.ReduceProject(102000)
                    End If
                    If DomainManager.ReduceProject(code, "", SolutionSite.ReduceProject(102004) <> 0) = SolutionSite.ReduceProject(102008) Then
                        code = heightText
                    End If
                    ' firstPoint and lastPoint are each captured once per row, while still at
                    ' their constant and when the number text passes the NodeInfo.abh test; later
                    ' points leave them as they are.
                    If firstPoint = SolutionSite.ReduceProject(102012) And If(NodeInfo.abh(numberText) = SolutionSite.aaa(102016), 1, 0) = SolutionSite.ReduceProject(102024) Then
                        firstPoint = CommandOptions.ReduceProject(numberText)
                    End If
                    If lastPoint = SolutionSite.ReduceProject(102028) And NodeInfo.abh(numberText) = SolutionSite.aaa(102032) Then
                        lastPoint = NodeInfo.ReduceProject(numberText)
                    End If
                    ' With keepCoordinates, the coordinate texts passed in are replaced by the
                    ' point's own formatted coordinates before the block is created.
                    If keepCoordinates Then
                        xText = MenuItemService.ReduceProject(pointX)
                        yText = MenuItemService.ReduceProject(pointY)
                    End If
                    ' The block is created through the ReduceProject overload taking the number
                    ' text and coordinates, together with placed, the layer key, both names, the
                    ' rename checkbox and pointNumber.
                    blockId = ReduceProject(numberText, pointX, pointY, SolutionSite.aaa(102056), SolutionSite.aaa(102064), description, placed, heightText, layerKey, primaryName, secondaryName, LineEditor.ReduceProject(target.chkRenameBlock), "", pointNumber, xText, yText)
                    ' On success the counter in use moves past number, the block joins placed with
                    ' its coordinates so later numbering and lookups see it, and counter counts
                    ' it. On failure the counter is set back to number so the same number is
                    ' offered again; for the main sequence this happens only when a fixed number
                    ' was used and the answer test holds.
                    If TemplateEditor.ReduceProject(blockId, LineList.ReduceProject()) Then
                        result = numberText
                        If useAlt Then
                            nextAltNumber = CInt(number + SolutionSite.ReduceProject(102072))
                        ElseIf CInt(answer) <> SolutionSite.ReduceProject(102076) Then
                            nextNumber = CInt(number + SolutionSite.ReduceProject(102080))
                        End If
                        entry = New FormSerializer()
                        args = New Object(SolutionSite.ReduceProject(102084) - 1) {}
                        args(SolutionSite.ReduceProject(102088)) = SolutionSite.ReduceProject(102092)
                        If AssistantAttribute.ReduceProject(layerKey, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(102096) <> 0) Then
                            BuilderTable.ReduceProject(ids, blockId)
                        End If
                        entry.lockInitialized = pointX
                        entry.windowCollection = pointY
                        entry.ar = blockId
                        QueueContext.ReduceProject(placed, entry)
                        counter = counter + SolutionSite.ReduceProject(102100)
                    ElseIf useAlt Then
                        nextAltNumber = CInt(number)
                    ElseIf If(CInt(answer) = SolutionSite.ReduceProject(102104), 1, 0) = SolutionSite.ReduceProject(102108) And fixedUsed Then
                        nextNumber = CInt(number)
                    End If
                End If
            End If
            ' Outline step. The first point opens the outline. Later points are compared with the
            ' outline entry at a fixed index: when the test sends them to the first branch they
            ' are appended, otherwise the outline is marked closed and the point is appended only
            ' while position differs from the row's node count.
            If MenuItemTable.ReduceProject(outline) <> SolutionSite.ReduceProject(102112) Then
                Dim previous As FormSerializer = AssistantEventArgs.ReduceProject(outline, SolutionSite.ReduceProject(102116))
                If If(previous.lockInitialized = pointX, 1, 0) = SolutionSite.ReduceProject(102120) Or If(AssistantEventArgs.ReduceProject(outline, SolutionSite.ReduceProject(102124)).windowCollection = pointY, 1, 0) = SolutionSite.ReduceProject(102128) Then
                    lastEntry = New FormSerializer()
                    lastEntry.lockInitialized = pointX
                    lastEntry.windowCollection = pointY
                    QueueContext.ReduceProject(outline, lastEntry)
                Else
                    If BuilderCollection.ReduceProject(nodes) <> position Then
                        gapEntry = New FormSerializer()
                        gapEntry.lockInitialized = pointX
                        gapEntry.windowCollection = pointY
                        QueueContext.ReduceProject(outline, gapEntry)
                    End If
                    closed = SolutionSite.ReduceProject(102132) <> 0
                End If
            Else
                firstEntry = New FormSerializer()
                firstEntry.lockInitialized = pointX
                firstEntry.windowCollection = pointY
                QueueContext.ReduceProject(outline, firstEntry)
            End If
            ' position counts the point nodes handled in the row; ImportPairedElements passes one
            ' variable for both main and pair points.
            position = position + SolutionSite.ReduceProject(102136)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Writes extended data for an entity twice through FormQueue.WriteXData: first a two-entry
    ''' list filled from the end of each array, then, after ReDim Preserve resizes the arrays, the
    ''' full code and value lists. The values carry the titles, path, code or label, group, height,
    ''' style, angle, folder and file name, plus composed texts that join settings, type index, note
    ''' and the first and last point numbers with a fixed separator.
    ''' </summary>
    Private Sub WriteAttributes(blockId As ObjectId, title As String, subtitle As String, path As String, code As String, groupText As String, heightText As String, folder As String, fileName As String, typeIndex As Integer, stateText As String, note As String, firstIndex As Integer, lastIndex As Integer, extraLines As List(Of String), Optional angle As Double = 0, Optional style As Integer = 0, Optional multiLine As Boolean = False, Optional position As Integer = 0, Optional label As String = "")
        Dim values As Object() = New Object(SolutionSite.ReduceProject(102140) - 1) {}
        Dim codes As Integer() = New Integer(SolutionSite.ReduceProject(102144) - 1) {}
        ' The short first write addresses its two slots from the end of arrays whose length comes
        ' from a constant, so the slots move if that length changes.
        codes(codes.Length - SolutionSite.ReduceProject(102148)) = SolutionSite.ReduceProject(102152)
        values(values.Length - SolutionSite.ReduceProject(102156)) = VectorDesigner.ReduceProject(14185)
        codes(codes.Length - SolutionSite.ReduceProject(102160)) = SolutionSite.ReduceProject(102164)
        values(values.Length - SolutionSite.ReduceProject(102168)) = SolutionSite.ReduceProject(102172)
        FormQueue.WriteXData(blockId, codes.ToList(), values.ToList())
        ' ReDim Preserve keeps the entries written above at their indices before the code slots
        ' are reassigned below.
        ReDim Preserve values(SolutionSite.ReduceProject(102176) - 1)
        ReDim Preserve codes(SolutionSite.ReduceProject(102180) - 1)
        codes(SolutionSite.ReduceProject(102184)) = SolutionSite.ReduceProject(102188)
        codes(SolutionSite.ReduceProject(102192)) = SolutionSite.ReduceProject(102196)
        codes(SolutionSite.ReduceProject(102200)) = SolutionSite.ReduceProject(102204)
        codes(SolutionSite.ReduceProject(102208)) = SolutionSite.ReduceProject(102212)
        codes(SolutionSite.ReduceProject(102216)) = SolutionSite.ReduceProject(102220)
        codes(SolutionSite.ReduceProject(102224)) = SolutionSite.ReduceProject(102228)
        codes(SolutionSite.ReduceProject(102232)) = SolutionSite.ReduceProject(102236)
        codes(SolutionSite.ReduceProject(102240)) = SolutionSite.ReduceProject(102244)
        codes(SolutionSite.ReduceProject(102248)) = SolutionSite.ReduceProject(102252)
        codes(SolutionSite.ReduceProject(102256)) = SolutionSite.ReduceProject(102260)
        codes(SolutionSite.ReduceProject(102264)) = SolutionSite.ReduceProject(102268)
        codes(SolutionSite.ReduceProject(102272)) = SolutionSite.ReduceProject(102276)
        codes(SolutionSite.ReduceProject(102280)) = SolutionSite.ReduceProject(102284)
        codes(SolutionSite.ReduceProject(102288)) = SolutionSite.ReduceProject(102292)
        codes(SolutionSite.ReduceProject(102296)) = SolutionSite.ReduceProject(102300)
        codes(SolutionSite.ReduceProject(102304)) = SolutionSite.ReduceProject(102308)
        codes(SolutionSite.ReduceProject(102312)) = SolutionSite.ReduceProject(102316)
        codes(SolutionSite.ReduceProject(102320)) = SolutionSite.ReduceProject(102324)
        codes(SolutionSite.ReduceProject(102328)) = SolutionSite.ReduceProject(102332)
        codes(SolutionSite.ReduceProject(102336)) = SolutionSite.ReduceProject(102340)
        codes(SolutionSite.ReduceProject(102344)) = SolutionSite.ReduceProject(102348)
        codes(SolutionSite.ReduceProject(102352)) = SolutionSite.ReduceProject(102356)
        codes(SolutionSite.ReduceProject(102360)) = SolutionSite.ReduceProject(102364)
        codes(SolutionSite.ReduceProject(102368)) = SolutionSite.ReduceProject(102372)
        codes(SolutionSite.ReduceProject(102376)) = SolutionSite.ReduceProject(102380)
        codes(SolutionSite.ReduceProject(102384)) = SolutionSite.ReduceProject(102388)
        values(SolutionSite.ReduceProject(102392)) = VectorDesigner.ReduceProject(195)
        values(SolutionSite.ReduceProject(102396)) = SolutionSite.ReduceProject(102400)
        values(SolutionSite.ReduceProject(102404)) = title
        values(SolutionSite.ReduceProject(102408)) = ""
        values(SolutionSite.ReduceProject(102412)) = subtitle
        values(SolutionSite.ReduceProject(102416)) = path
        ' With no label this slot is derived from code through Builder.ff.ReduceProject, while a
        ' given label is stored as it is; code itself is also stored twice, here and in a later
        ' slot.
        If DomainManager.ReduceProject(label, "", SolutionSite.ReduceProject(102420) <> 0) = SolutionSite.ReduceProject(102424) Then
            values(SolutionSite.ReduceProject(102428)) = Builder.ff.ReduceProject(code)
        Else
            values(SolutionSite.ReduceProject(102432)) = label
        End If
        values(SolutionSite.ReduceProject(102436)) = code
        values(SolutionSite.ReduceProject(102440)) = SolutionSite.ReduceProject(102444)
        values(SolutionSite.ReduceProject(102448)) = SolutionSite.ReduceProject(102452)
        values(SolutionSite.ReduceProject(102456)) = SolutionSite.ReduceProject(102460)
        values(SolutionSite.ReduceProject(102464)) = groupText
        values(SolutionSite.ReduceProject(102468)) = SolutionSite.ReduceProject(102472)
        ' Height is stored as a number parsed from heightText when it is not empty by this
        ' comparison, and as a constant otherwise.
        If DomainManager.ReduceProject(heightText, "", SolutionSite.ReduceProject(102476) <> 0) <> SolutionSite.ReduceProject(102480) Then
            values(SolutionSite.ReduceProject(102484)) = ViewList.ReduceProject(Builder.UnregisterProject(heightText))
        Else
            values(SolutionSite.ReduceProject(102488)) = SolutionSite.ReduceProject(102492)
        End If
        values(SolutionSite.ReduceProject(102496)) = SolutionSite.ReduceProject(102500)
        values(SolutionSite.ReduceProject(102504)) = SolutionSite.ReduceProject(102508)
        values(SolutionSite.ReduceProject(102512)) = SolutionSite.ReduceProject(102516)
        values(SolutionSite.ReduceProject(102520)) = style
        values(SolutionSite.ReduceProject(102524)) = angle
        values(SolutionSite.ReduceProject(102528)) = SolutionSite.ReduceProject(102532)
        values(SolutionSite.ReduceProject(102536)) = SolutionSite.ReduceProject(102540)
        values(SolutionSite.ReduceProject(102544)) = code
        values(SolutionSite.ReduceProject(102548)) = folder
        values(SolutionSite.ReduceProject(102552)) = fileName
        Dim lines As List(Of Object)
        Dim k, m As Integer
        Dim args As Object() = New Object(SolutionSite.ReduceProject(102560) - 1) {}
        args(SolutionSite.ReduceProject(102564)) = SolutionSite.ReduceProject(102568)
        values(SolutionSite.ReduceProject(102556)) = XmlFileQueue.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing), VectorDesigner.ReduceProject(26760))
        args = New Object(SolutionSite.ReduceProject(102576) - 1) {}
        args(SolutionSite.ReduceProject(102580)) = SolutionSite.ReduceProject(102584)
        ' header joins a setting, the separator, the type index and the separator again. The
        ' composed value then appends another setting, a fixed text, note, firstIndex and
        ' lastIndex, each separated by the same separator, so with separator S, note n and points
        ' 1 and 9 the value ends in nS1S9.
        Dim header As Object = XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing), VectorDesigner.ReduceProject(5803)), FileType.ReduceProject(typeIndex)), VectorDesigner.ReduceProject(5803))
        args = New Object(SolutionSite.ReduceProject(102588) - 1) {}
        args(SolutionSite.ReduceProject(102592)) = SolutionSite.ReduceProject(102596)
        values(SolutionSite.ReduceProject(102572)) = XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(header, ConfigStack.ReduceProject(Builder.fp, args, Nothing)), VectorDesigner.ReduceProject(5803)), VectorDesigner.ReduceProject(223)), VectorDesigner.ReduceProject(5803)), note), VectorDesigner.ReduceProject(5803)), FileType.ReduceProject(firstIndex)), VectorDesigner.ReduceProject(5803)), FileType.ReduceProject(lastIndex))
        ' For multiLine entities, a position above the constant appends a fixed text plus the
        ' position to two slots and sets a third, so the rows of one element get distinct texts;
        ' otherwise the same two slots are transformed through CommandTable.ReduceProject.
        If multiLine Then
            If position > SolutionSite.ReduceProject(102600) Then
                Dim slot As Integer = SolutionSite.ReduceProject(102604)
                values(slot) = XmlFileQueue.ReduceProject(values(slot), NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(7753), FileType.ReduceProject(position)))
                slot = SolutionSite.ReduceProject(102608)
                values(slot) = XmlFileQueue.ReduceProject(values(slot), NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(7753), FileType.ReduceProject(position)))
                values(SolutionSite.ReduceProject(102612)) = SolutionSite.ReduceProject(102616)
            Else
                values(SolutionSite.ReduceProject(102620)) = CommandTable.ReduceProject(values(SolutionSite.ReduceProject(102624)))
                values(SolutionSite.ReduceProject(102628)) = CommandTable.ReduceProject(values(SolutionSite.ReduceProject(102632)))
            End If
        End If
        ' Extra lines are attached only for multiLine entities with more than a constant number of
        ' lines: a header text, a run of blank lines, a second text, then each extra line in
        ' order.
        If multiLine And MenuEventArgs.ReduceProject(extraLines) > SolutionSite.ReduceProject(102636) Then
            lines = SelectionType.ReduceProject()
            Drive.ReduceProject(lines, VectorDesigner.ReduceProject(14878))
            For k = SolutionSite.ReduceProject(102640) To SolutionSite.ReduceProject(102648) Step SolutionSite.ReduceProject(102644)
                Drive.ReduceProject(lines, "")
            Next
            Drive.ReduceProject(lines, VectorDesigner.ReduceProject(20319))
            For m = SolutionSite.ReduceProject(102652) To MenuEventArgs.ReduceProject(extraLines) - SolutionSite.ReduceProject(102656) Step SolutionSite.ReduceProject(102660)
                Drive.ReduceProject(lines, ServerScope.ReduceProject(extraLines, m))
            Next
            TextFileQueue.lockInitialized.ReduceProject(blockId, lines)
        End If
        ' The final write comes after the extra lines have been attached through TextFileQueue.
        FormQueue.WriteXData(blockId, codes.ToList(), values.ToList())
    End Sub

    ''' <summary>
    ''' Writes targetId as text into a tagged attribute of each point block in ids, so those blocks
    ''' record the outline they belong to. It runs only when the id count differs from the constant
    ''' and blockKey passes a settings test, inside one transaction on the active document's
    ''' database that is committed after all blocks.
    ''' </summary>
    Private Sub LinkBlocks(ids As List(Of ObjectId), blockKey As String, targetId As ObjectId)
        If ConnectionEditor.ReduceProject(ids) <> SolutionSite.ReduceProject(102664) Then
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database
            Dim doc As Autodesk.AutoCAD.ApplicationServices.Document
            Dim attributes As AttributeCollection
            Dim block As BlockReference
            Dim i As Integer
            Dim attribute As AttributeReference
            Dim args As Object() = New Object(SolutionSite.ReduceProject(102668) - 1) {}
            args(SolutionSite.ReduceProject(102672)) = SolutionSite.ReduceProject(102676)
            If AssistantAttribute.ReduceProject(blockKey, ConfigStack.ReduceProject(Builder.fp, args, Nothing), SolutionSite.ReduceProject(102680) <> 0) Then
                doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
                db = DeviceCollection.ReduceProject(doc)
                Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
                    For i = SolutionSite.ReduceProject(102684) To ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(102688) Step SolutionSite.ReduceProject(102708)
                        ' Ids comparing with LineList.ReduceProject() are skipped. The rest are
                        ' cast to BlockReference, so each of them must refer to a block reference
                        ' or the cast fails.
                        If MethodSettings.ReduceProject(XmlFile.ReduceProject(ids, i), LineList.ReduceProject()) Then
                            Continue For
                        End If
                        block = CType(MethodHelper.ReduceProject(tr, XmlFile.ReduceProject(ids, i), CType(SolutionSite.ReduceProject(102692), Autodesk.AutoCAD.DatabaseServices.OpenMode)), BlockReference)
                        attributes = ViewScope.ReduceProject(block)
                        For Each attributeId As ObjectId In attributes
                            attribute = CType(MethodHelper.ReduceProject(tr, attributeId, CType(SolutionSite.ReduceProject(102696), Autodesk.AutoCAD.DatabaseServices.OpenMode)), AttributeReference)
                            ' Only the first attribute with the tag gets the id text; Exit For
                            ' leaves the loop before DirectoryOptions.ReduceProject reaches that
                            ' attribute, while the non-matching ones before it are passed to it.
                            If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attribute), VectorDesigner.ReduceProject(15222), SolutionSite.ReduceProject(102700) <> 0) = SolutionSite.ReduceProject(102704) Then
                                BuilderProvider.ReduceProject(attribute, targetId.ToString())
                                Exit For
                            End If
                            DirectoryOptions.ReduceProject(attribute)
                            attribute = Nothing
                        Next
                        DirectoryOptions.ReduceProject(block)
                        block = Nothing
                    Next
                    ' The commit comes once after all blocks, so if an exception escapes earlier
                    ' the Using disposes the transaction with none of the attribute changes
                    ' committed.
                    ComponentHelper.ReduceProject(tr)
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up a placed point within a tolerance of the given coordinates and returns its block
    ''' id, or the default ObjectId when none is near. Both axes must differ by less than the
    ''' tolerance, and the scan runs from a constant start, so the first qualifying entry wins. When
    ''' Builder.fo is false it calls DialogList.ReduceProject() and ContextManager.ReduceProject
    ''' with a new ToolboxSite and returns the default id without searching.
    ''' </summary>
    Private Function FindExisting(pointX As Double, pointY As Double, ByRef points As List(Of FormSerializer)) As ObjectId
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If
        Dim tolerance As Double
        Dim i, last As Integer
        If Builder.fo Then
            tolerance = SolutionSite.aaa(102944)
            ' last is the point count less a constant, or a fixed constant when the count equals
            ' another; with five points and 1 subtracted the scan would end at index 4.
            If MenuItemTable.ReduceProject(points) <> SolutionSite.ReduceProject(102952) Then
                last = MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(102956)
            Else
                last = SolutionSite.ReduceProject(102960)
            End If
            For i = SolutionSite.ReduceProject(102964) To last Step SolutionSite.ReduceProject(102968)
                If EditorSerializer.ReduceProject(pointX - AssistantEventArgs.ReduceProject(points, i).lockInitialized) < tolerance Then
                    If EditorSerializer.ReduceProject(pointY - AssistantEventArgs.ReduceProject(points, i).windowCollection) < tolerance Then
                        Return CType(AssistantEventArgs.ReduceProject(points, i).ar, ObjectId)
                    End If
                End If
            Next
            Return Nothing
        Else
            ContextManager.ReduceProject(New ToolboxSite())
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Searches the blocks registered under groupName for one whose two coordinate attributes lie
    ''' within a tolerance of point, and on a hit moves point to that block's exact coordinates and
    ''' returns True. Ids come from ConditionFactory.acv, each is opened as an Entity, and only
    ''' block references are examined; a third tag is read into name. The transaction is committed
    ''' after the search.
    ''' </summary>
    Public Function ReduceProject(ByRef point As FormSerializer, groupName As String, name As String) As Boolean
        Dim ids As List(Of ObjectId)
        Dim coords As Double() = New Double(SolutionSite.ReduceProject(102972) - 1) {}
        ids = AssemblyDesigner.ReduceProject()
        ids = ConditionFactory.acv(groupName)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim found As Boolean = SolutionSite.ReduceProject(102976) <> 0
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        db = DeviceCollection.ReduceProject(doc)
        Dim entity As Entity
        Dim attributes As AttributeCollection
        Dim block As BlockReference
        Dim attribute As AttributeReference
        Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
            For Each id As ObjectId In ids
                ' Each id is cast to Entity first, so ids of any entity type are accepted here and
                ' only the TypeOf test below limits the search to block references.
                entity = CType(MethodHelper.ReduceProject(tr, id, CType(SolutionSite.ReduceProject(102980), Autodesk.AutoCAD.DatabaseServices.OpenMode)), Entity)
                If TypeOf entity Is BlockReference Then
                    block = CType(entity, BlockReference)
                    attributes = ViewScope.ReduceProject(block)
                    For Each attributeId As ObjectId In attributes
                        attribute = CType(MethodHelper.ReduceProject(tr, attributeId, CType(SolutionSite.ReduceProject(102984), Autodesk.AutoCAD.DatabaseServices.OpenMode)), AttributeReference)
                        If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attribute), VectorDesigner.ReduceProject(14119), SolutionSite.ReduceProject(102988) <> 0) = SolutionSite.ReduceProject(102992) Then
                            coords(SolutionSite.ReduceProject(102996)) = ViewList.ReduceProject(Builder.UnregisterProject(Toolbar.ReduceProject(attribute)))
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attribute), VectorDesigner.ReduceProject(14122), SolutionSite.ReduceProject(103000) <> 0) = SolutionSite.ReduceProject(103004) Then
                            coords(SolutionSite.ReduceProject(103008)) = ViewList.ReduceProject(Builder.UnregisterProject(Toolbar.ReduceProject(attribute)))
                        ElseIf DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attribute), VectorDesigner.ReduceProject(18512), SolutionSite.ReduceProject(103012) <> 0) = SolutionSite.ReduceProject(103016) Then
                            name = Toolbar.ReduceProject(attribute)
                        End If
                    Next
                    ' Each axis turns Not (difference <= tolerance) into 1 or 0 and compares it
                    ' with a constant, and both axes must pass; Exit For makes the first block
                    ' that passes the one whose coordinates are copied into point.
                    If If(Not (EditorSerializer.ReduceProject(coords(SolutionSite.ReduceProject(103020)) - point.lockInitialized) <= SolutionSite.aaa(103024)), 1, 0) = SolutionSite.ReduceProject(103032) And If(Not (EditorSerializer.ReduceProject(coords(SolutionSite.ReduceProject(103036)) - point.windowCollection) <= SolutionSite.aaa(103040)), 1, 0) = SolutionSite.ReduceProject(103048) Then
                        point.lockInitialized = coords(SolutionSite.ReduceProject(103052))
                        point.windowCollection = coords(SolutionSite.ReduceProject(103056))
                        found = SolutionSite.ReduceProject(103060) <> 0
                        Exit For
                    End If
                End If
            Next
            ComponentHelper.ReduceProject(tr)
        End Using
        Return found
    End Function

    ''' <summary>
    ''' Six fixed short string codes kept as Friend constants in a Private nested class, so they can
    ''' be reached only from code inside this module.
    ''' </summary>
    Private Class TextFileInvoker
        Friend Const lockInitialized As String = "KPT"
        Friend Const logSet As String = "KPOKS"
        Friend Const windowCollection As String = "KVOKSLinear"
        Friend Const outputID As String = "KVOKS"
        Friend Const urlInstance As String = "KVZU"
        Friend Const optionsInstance As String = "KPZU"
    End Class

End Module
