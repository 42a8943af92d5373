' Imports view and sheet descriptions from XML documents into the drawing. ImportViewGroups and
' ImportSheetGroups walk group, sheet and item nodes, classify them through ResolveNodeKind and
' GetNodeKind, and hand each view node to PlaceView, which creates the view and records its point.
' After each group or sheet, the recorded points become one layout block.
' UpdateReferenceAttributes writes that block's id into the created view blocks, WriteViewportData
' describes the block, and its id is filed into the module lists createdLayoutIds,
' secondaryLayoutIds and layoutIdsByKind. Counters, label state, overlap flags and drawing bounds
' pass between these calls through ByRef parameters, so PlaceView must run for every item of a
' group before that group's block is built. Other members extract drawing files from nested zip
' packages, run renumbering passes over imported items, build folder paths from node attributes
' and read a view's position back from block attributes.
Imports System.Xml
Imports RenraDor.a
Partial Module ConfigList

#Region "Import List Functions"

    ''' <summary>
    ''' Read by ResolveNodeKind, GetNodeKind and ImportViewGroups. Their extra node-name checks and
    ''' their last node-query fallbacks run only when fd equals the DirectorySet value each of them
    ''' tests, so changing fd changes both classification and which child nodes are found.
    ''' </summary>
    Public fd As Integer
    Private fileDialog As System.Windows.Forms.OpenFileDialog = ContextLoader.NavigateReference()
    ''' <summary>
    ''' Shared by every import call. ImportViewGroups and ImportSheetGroups append each new layout
    ''' id to the list stored under one of two DeviceSite keys, 18638 or 18645. The public
    ''' NavigateReference(layoutIds) reads lists under the same two keys, so any change to the keys
    ''' must be made in both places.
    ''' </summary>
    Private layoutIdsByKind As System.Collections.Generic.Dictionary(Of String, System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId)) = BitmapLoader.NavigateReference()
    ''' <summary>
    ''' Prefix of every file written by the zip extractor. The running counter and the
    ''' DeviceSite(17541) extension are appended to it, so files from one extraction differ only by
    ''' counter.
    ''' </summary>
    Private extractPrefix As String = DeviceSite.NavigateReference(22193)
    ''' <summary>
    ''' Collects the id of every layout block the import methods record, main and detail blocks
    ''' alike. ImportViewGroups adds each block it builds. ImportSheetGroups adds only ids that pass
    ''' its two ProjectLoader comparisons.
    ''' </summary>
    Private createdLayoutIds As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId) = StoreTable.NavigateReference()
    ''' <summary>
    ''' Compared in ResolveNodeKind before the confirmation message box. Its text decides whether
    ''' the default answer is replaced and whether the box is shown at all.
    ''' </summary>
    Private containerSet As String = ""
    ''' <summary>
    ''' Receives the layout ids of groups whose kindName matches one particular AddinContext string,
    ''' in both import methods, in addition to the lists they also go into.
    ''' </summary>
    Private secondaryLayoutIds As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId) = StoreTable.NavigateReference()

    'Detect the kind of a node from its document root and its ancestors
    Private Sub ResolveNodeKind(Optional ByVal document As XmlDocument = Nothing, Optional ByVal node As XmlNode = Nothing, _
            Optional ByVal name As String = "", Optional ByRef pathText As String = "", _
            Optional ByRef kind As Integer = 0, Optional ByRef label As String = "")
        ' When ShowConfig on RegistryQueue.pathPosition fails, the method returns at once, so
        ' pathText, kind and label keep whatever the caller passed in. The import methods seed
        ' kindName with groupType and layerName with a default before calling for this reason, so
        ' an early return still leaves usable values.
        If Not ImageResolver.ShowConfig(RegistryQueue.pathPosition) Then
            Return
        End If
        Dim rootName As String
        Dim answer As System.Windows.Forms.DialogResult
        Dim args As Object()
        ' The name path depends on comparing name with the empty string. Every branch inside it
        ' returns, so when this path runs, document and node are never examined. Each candidate
        ' below compares name with a string fetched through AddinContext from AddinManager.ep. The
        ' first match fixes kind and label, and the order of the candidates is their priority.
        If EmulatorSite.NavigateReference(name, "", DirectorySet.NavigateReference(91868) <> 0) <> DirectorySet.NavigateReference(91872) Then
            ' pathText takes name before any candidate is tested, so even the default outcome at
            ' the end of this path reports name as the path.
            pathText = name
            ' A fresh argument array is built before each AddinContext call; its length and the
            ' slot written both come from DirectorySet. The same pattern appears before every such
            ' call in this module, and each call reads only the one slot set just before it.
            args = New Object(DirectorySet.NavigateReference(91876) - 1) {}
            args(DirectorySet.NavigateReference(91880)) = DirectorySet.NavigateReference(91884)
            ' EmulatorType compares name with the fetched string, using a DirectorySet value as
            ' its extra flag. A match sets kind, then fetches label through a second AddinContext
            ' call and returns.
            If EmulatorType.NavigateReference(name, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(91888) <> 0) Then
                kind = DirectorySet.NavigateReference(91892)
                args = New Object(DirectorySet.NavigateReference(91896) - 1) {}
                args(DirectorySet.NavigateReference(91900)) = DirectorySet.NavigateReference(91904)
                label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                Return
            End If
            args = New Object(DirectorySet.NavigateReference(91908) - 1) {}
            args(DirectorySet.NavigateReference(91912)) = DirectorySet.NavigateReference(91916)
            If EmulatorType.NavigateReference(name, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(91920) <> 0) Then
                kind = DirectorySet.NavigateReference(91924)
                args = New Object(DirectorySet.NavigateReference(91928) - 1) {}
                args(DirectorySet.NavigateReference(91932)) = DirectorySet.NavigateReference(91936)
                label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                Return
            End If
            args = New Object(DirectorySet.NavigateReference(91940) - 1) {}
            args(DirectorySet.NavigateReference(91944)) = DirectorySet.NavigateReference(91948)
            ' This candidate needs two comparisons. firstMatch holds the first DockingPaneSite
            ' result as an Object, XmlFileType combines it with the second result, and
            ' IconAttribute turns the combination into the Boolean the If needs.
            Dim firstMatch As Object = DockingPaneSite.NavigateReference(name, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(91952) <> 0)
            args = New Object(DirectorySet.NavigateReference(91956) - 1) {}
            args(DirectorySet.NavigateReference(91960)) = DirectorySet.NavigateReference(91964)
            If IconAttribute.NavigateReference(XmlFileType.NavigateReference(firstMatch, DockingPaneSite.NavigateReference(name, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(91968) <> 0))) Then
                kind = DirectorySet.NavigateReference(91972)
                args = New Object(DirectorySet.NavigateReference(91976) - 1) {}
                args(DirectorySet.NavigateReference(91980)) = DirectorySet.NavigateReference(91984)
                label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                Return
            End If
            args = New Object(DirectorySet.NavigateReference(91988) - 1) {}
            args(DirectorySet.NavigateReference(91992)) = DirectorySet.NavigateReference(91996)
            If EmulatorType.NavigateReference(name, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(92000) <> 0) Then
                kind = DirectorySet.NavigateReference(92004)
                args = New Object(DirectorySet.NavigateReference(92008) - 1) {}
                args(DirectorySet.NavigateReference(92012)) = DirectorySet.NavigateReference(92016)
                label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                Return
            End If
            ' No candidate matched: a default kind and label are assigned, and pathText keeps
            ' name.
            kind = DirectorySet.NavigateReference(92020)
            args = New Object(DirectorySet.NavigateReference(92024) - 1) {}
            args(DirectorySet.NavigateReference(92028)) = DirectorySet.NavigateReference(92032)
            label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
            Return
        End If
        ' Document path: kind and label first receive defaults, so a root name that matches none
        ' of the four groups below still leaves a classification behind.
        If document IsNot Nothing Then
            kind = DirectorySet.NavigateReference(92036)
            args = New Object(DirectorySet.NavigateReference(92040) - 1) {}
            args(DirectorySet.NavigateReference(92044)) = DirectorySet.NavigateReference(92048)
            label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
            args = New Object(DirectorySet.NavigateReference(92052) - 1) {}
            args(DirectorySet.NavigateReference(92056)) = DirectorySet.NavigateReference(92060)
            ' pathText is replaced only when ProjectScope's test against a fetched string holds.
            ' The branches below may overwrite it again.
            If ProjectScope.NavigateReference(pathText, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(92064) <> 0) Then
                args = New Object(DirectorySet.NavigateReference(92068) - 1) {}
                args(DirectorySet.NavigateReference(92072)) = DirectorySet.NavigateReference(92076)
                pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
            End If
            ' rootName is read from the document through Resource and then Memory. It is the only
            ' input to the four-way choice that follows. The groups are tested in order in an
            ' If/ElseIf chain, so only the first matching group applies.
            rootName = Memory.NavigateReference(Resource.NavigateReference(document))
            ' VB's Or does not short-circuit, so all six comparisons run even after one has
            ' matched. Some names come from ImageResolver.acu with DirectorySet arguments and
            ' others from DeviceSite, so both sources must be kept in step when names change.
            If EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92080), DirectorySet.NavigateReference(92084) <> 0), DirectorySet.NavigateReference(92088) <> 0) = DirectorySet.NavigateReference(92092) Or
                EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92096), DirectorySet.NavigateReference(92100) <> 0), DirectorySet.NavigateReference(92104) <> 0) = DirectorySet.NavigateReference(92108) Or
                EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92112), DirectorySet.NavigateReference(92116) <> 0), DirectorySet.NavigateReference(92120) <> 0) = DirectorySet.NavigateReference(92124) Or
                EmulatorSite.NavigateReference(rootName, DeviceSite.NavigateReference(16999), DirectorySet.NavigateReference(92128) <> 0) = DirectorySet.NavigateReference(92132) Or
                EmulatorSite.NavigateReference(rootName, DeviceSite.NavigateReference(7012), DirectorySet.NavigateReference(92136) <> 0) = DirectorySet.NavigateReference(92140) Or
                EmulatorSite.NavigateReference(rootName, DeviceSite.NavigateReference(17008), DirectorySet.NavigateReference(92144) <> 0) = DirectorySet.NavigateReference(92148) Then
                kind = DirectorySet.NavigateReference(92152)
                args = New Object(DirectorySet.NavigateReference(92156) - 1) {}
                args(DirectorySet.NavigateReference(92160)) = DirectorySet.NavigateReference(92164)
                label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                ' isSheetRoot repeats four of the six root comparisons above. ResourceInvoker
                ' combines it with a DockingPaneSite test of pathText, and only when the
                ' combination converts to False is pathText replaced. For the other two root names
                ' the outcome rests on the pathText test.
                Dim isSheetRoot As Object = (EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92168), DirectorySet.NavigateReference(92172) <> 0), DirectorySet.NavigateReference(92176) <> 0) = DirectorySet.NavigateReference(92180) Or
                    EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92184), DirectorySet.NavigateReference(92188) <> 0), DirectorySet.NavigateReference(92192) <> 0) = DirectorySet.NavigateReference(92196) Or
                    EmulatorSite.NavigateReference(rootName, DeviceSite.NavigateReference(16999), DirectorySet.NavigateReference(92200) <> 0) = DirectorySet.NavigateReference(92204) Or
                    EmulatorSite.NavigateReference(rootName, DeviceSite.NavigateReference(7012), DirectorySet.NavigateReference(92208) <> 0) = DirectorySet.NavigateReference(92212))
                args = New Object(DirectorySet.NavigateReference(92216) - 1) {}
                args(DirectorySet.NavigateReference(92220)) = DirectorySet.NavigateReference(92224)
                If Not IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(isSheetRoot, DockingPaneSite.NavigateReference(pathText, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(92228) <> 0))) Then
                    args = New Object(DirectorySet.NavigateReference(92232) - 1) {}
                    args(DirectorySet.NavigateReference(92236)) = DirectorySet.NavigateReference(92240)
                    pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                End If
            ElseIf EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92244), DirectorySet.NavigateReference(92248) <> 0), DirectorySet.NavigateReference(92252) <> 0) = DirectorySet.NavigateReference(92256) Or
                EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92260), DirectorySet.NavigateReference(92264) <> 0), DirectorySet.NavigateReference(92268) <> 0) = DirectorySet.NavigateReference(92272) Or
                EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92276), DirectorySet.NavigateReference(92280) <> 0), DirectorySet.NavigateReference(92284) <> 0) = DirectorySet.NavigateReference(92288) Or
                EmulatorSite.NavigateReference(rootName, DeviceSite.NavigateReference(17015), DirectorySet.NavigateReference(92292) <> 0) = DirectorySet.NavigateReference(92296) Or
                EmulatorSite.NavigateReference(rootName, DeviceSite.NavigateReference(17026), DirectorySet.NavigateReference(92300) <> 0) = DirectorySet.NavigateReference(92304) Or
                EmulatorSite.NavigateReference(rootName, DeviceSite.NavigateReference(17037), DirectorySet.NavigateReference(92308) <> 0) = DirectorySet.NavigateReference(92312) Or
                EmulatorSite.NavigateReference(rootName, DeviceSite.NavigateReference(17060), DirectorySet.NavigateReference(92316) <> 0) = DirectorySet.NavigateReference(92320) Then
                ' Second root group: kind, label and pathText are all replaced, so any pathText
                ' chosen at the start of the document path is discarded.
                kind = DirectorySet.NavigateReference(92324)
                args = New Object(DirectorySet.NavigateReference(92328) - 1) {}
                args(DirectorySet.NavigateReference(92332)) = DirectorySet.NavigateReference(92336)
                label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                args = New Object(DirectorySet.NavigateReference(92340) - 1) {}
                args(DirectorySet.NavigateReference(92344)) = DirectorySet.NavigateReference(92348)
                pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
            ElseIf EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92352), DirectorySet.NavigateReference(92356) <> 0), DirectorySet.NavigateReference(92360) <> 0) = DirectorySet.NavigateReference(92364) Or
                EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92368), DirectorySet.NavigateReference(92372) <> 0), DirectorySet.NavigateReference(92376) <> 0) = DirectorySet.NavigateReference(92380) Then
                ' Third group: the two sub-tests run one after the other and do not exclude each
                ' other; if both hold, the second assignment to kind wins. If neither holds, kind
                ' keeps the default set at the start of the document path, while label and
                ' pathText are still replaced.
                If EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92384), DirectorySet.NavigateReference(92388) <> 0), DirectorySet.NavigateReference(92392) <> 0) = DirectorySet.NavigateReference(92396) Then
                    kind = DirectorySet.NavigateReference(92400)
                End If
                If EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92404), DirectorySet.NavigateReference(92408) <> 0), DirectorySet.NavigateReference(92412) <> 0) = DirectorySet.NavigateReference(92416) Then
                    kind = DirectorySet.NavigateReference(92420)
                End If
                args = New Object(DirectorySet.NavigateReference(92424) - 1) {}
                args(DirectorySet.NavigateReference(92428)) = DirectorySet.NavigateReference(92432)
                label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                args = New Object(DirectorySet.NavigateReference(92436) - 1) {}
                args(DirectorySet.NavigateReference(92440)) = DirectorySet.NavigateReference(92444)
                pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
            ElseIf EmulatorSite.NavigateReference(rootName, ImageResolver.acu(DirectorySet.NavigateReference(92448), DirectorySet.NavigateReference(92452) <> 0), DirectorySet.NavigateReference(92456) <> 0) = DirectorySet.NavigateReference(92460) Or
                EmulatorSite.NavigateReference(rootName, DeviceSite.NavigateReference(17065), DirectorySet.NavigateReference(92464) <> 0) = DirectorySet.NavigateReference(92468) Then
                ' Fourth group: answer starts from a DirectorySet default. ProjectScope's test on
                ' containerSet may change it, and the message box below replaces it only when
                ' containerSet compares with the empty string as the test requires.
                answer = CType(DirectorySet.NavigateReference(92472), System.Windows.Forms.DialogResult)
                args = New Object(DirectorySet.NavigateReference(92476) - 1) {}
                args(DirectorySet.NavigateReference(92480)) = DirectorySet.NavigateReference(92484)
                If ProjectScope.NavigateReference(containerSet, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(92488) <> 0) Then
                    answer = CType(DirectorySet.NavigateReference(92492), System.Windows.Forms.DialogResult)
                End If
                If EmulatorSite.NavigateReference(containerSet, "", DirectorySet.NavigateReference(92496) <> 0) = DirectorySet.NavigateReference(92500) Then
                    ' The prompt text is built by DockingPaneHelper from four DeviceSite
                    ' fragments, with DatabaseStack.pathPosition placed between them, then
                    ' converted by NodeConverter. PluginEventArgs shows it with the
                    ' DeviceSite(17398) caption and the button and icon kinds cast from
                    ' DirectorySet. The returned DialogResult becomes answer.
                    answer = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(17070), DatabaseStack.pathPosition), DeviceSite.NavigateReference(17145)), DatabaseStack.pathPosition), DeviceSite.NavigateReference(17252)), DatabaseStack.pathPosition), DeviceSite.NavigateReference(17317))), DeviceSite.NavigateReference(17398), CType(DirectorySet.NavigateReference(92504), System.Windows.Forms.MessageBoxButtons), CType(DirectorySet.NavigateReference(92508), System.Windows.Forms.MessageBoxIcon))
                End If
                ' Only the DialogResult value tested here applies this group's pathText, label and
                ' kind. Any other answer leaves the defaults set at the start of the document
                ' path.
                If answer = DirectorySet.NavigateReference(92512) Then
                    args = New Object(DirectorySet.NavigateReference(92516) - 1) {}
                    args(DirectorySet.NavigateReference(92520)) = DirectorySet.NavigateReference(92524)
                    If ProjectScope.NavigateReference(pathText, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(92528) <> 0) Then
                        args = New Object(DirectorySet.NavigateReference(92532) - 1) {}
                        args(DirectorySet.NavigateReference(92536)) = DirectorySet.NavigateReference(92540)
                        pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                    End If
                    args = New Object(DirectorySet.NavigateReference(92544) - 1) {}
                    args(DirectorySet.NavigateReference(92548)) = DirectorySet.NavigateReference(92552)
                    label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                    kind = DirectorySet.NavigateReference(92556)
                End If
            End If
            ' With a document but no node, the method ends here, because the ancestor checks below
            ' need a node to walk from.
            If node Is Nothing Then
                Return
            End If
        End If
        ' The guard encodes each nullness as 1 or 0 and compares it with a DirectorySet value. And
        ' evaluates both sides. The checks inside do not return, so when several of them match,
        ' the last one decides kind, label and pathText.
        If (If(node Is Nothing, 1, 0) = DirectorySet.NavigateReference(92560)) And (If(document Is Nothing, 1, 0) = DirectorySet.NavigateReference(92564)) Then
            ' Each FindAncestor call examines only the ancestors of node, never node itself, up to
            ' the depth limit passed as its third argument. All three outputs are replaced on a
            ' match.
            If FindAncestor(node, ImageResolver.acu(DirectorySet.NavigateReference(92568), DirectorySet.NavigateReference(92572) <> 0), DirectorySet.NavigateReference(92576), "") IsNot Nothing Then
                args = New Object(DirectorySet.NavigateReference(92580) - 1) {}
                args(DirectorySet.NavigateReference(92584)) = DirectorySet.NavigateReference(92588)
                pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                kind = DirectorySet.NavigateReference(92592)
                args = New Object(DirectorySet.NavigateReference(92596) - 1) {}
                args(DirectorySet.NavigateReference(92600)) = DirectorySet.NavigateReference(92604)
                label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
            End If
            ' Second ancestor tag. If it matches as well as the first, these assignments override
            ' the ones above.
            If FindAncestor(node, ImageResolver.acu(DirectorySet.NavigateReference(92608), DirectorySet.NavigateReference(92612) <> 0), DirectorySet.NavigateReference(92616), "") IsNot Nothing Then
                args = New Object(DirectorySet.NavigateReference(92620) - 1) {}
                args(DirectorySet.NavigateReference(92624)) = DirectorySet.NavigateReference(92628)
                pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                kind = DirectorySet.NavigateReference(92632)
                args = New Object(DirectorySet.NavigateReference(92636) - 1) {}
                args(DirectorySet.NavigateReference(92640)) = DirectorySet.NavigateReference(92644)
                label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
            End If
            ' Third ancestor tag, again overriding any earlier match.
            If FindAncestor(node, ImageResolver.acu(DirectorySet.NavigateReference(92648), DirectorySet.NavigateReference(92652) <> 0), DirectorySet.NavigateReference(92656), "") IsNot Nothing Then
                args = New Object(DirectorySet.NavigateReference(92660) - 1) {}
                args(DirectorySet.NavigateReference(92664)) = DirectorySet.NavigateReference(92668)
                pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                kind = DirectorySet.NavigateReference(92672)
                args = New Object(DirectorySet.NavigateReference(92676) - 1) {}
                args(DirectorySet.NavigateReference(92680)) = DirectorySet.NavigateReference(92684)
                label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
            End If
            ' Fourth ancestor tag, this one from DeviceSite(17457) rather than ImageResolver.acu.
            ' It sets label before pathText, but all three outputs are still replaced.
            If FindAncestor(node, DeviceSite.NavigateReference(17457), DirectorySet.NavigateReference(92688), "") IsNot Nothing Then
                kind = DirectorySet.NavigateReference(92692)
                args = New Object(DirectorySet.NavigateReference(92696) - 1) {}
                args(DirectorySet.NavigateReference(92700)) = DirectorySet.NavigateReference(92704)
                label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                args = New Object(DirectorySet.NavigateReference(92708) - 1) {}
                args(DirectorySet.NavigateReference(92712)) = DirectorySet.NavigateReference(92716)
                pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
            End If
            ' The name checks apply only under the fd value tested here and look at the node's own
            ' name through IconSerializer.EnableControl. They run after the ancestor checks, so a
            ' match here overrides the ancestor result.
            If fd = DirectorySet.NavigateReference(92720) Then
                If EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6701), DirectorySet.NavigateReference(92724) <> 0) = DirectorySet.NavigateReference(92728) Then
                    args = New Object(DirectorySet.NavigateReference(92732) - 1) {}
                    args(DirectorySet.NavigateReference(92736)) = DirectorySet.NavigateReference(92740)
                    pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                    kind = DirectorySet.NavigateReference(92744)
                    args = New Object(DirectorySet.NavigateReference(92748) - 1) {}
                    args(DirectorySet.NavigateReference(92752)) = DirectorySet.NavigateReference(92756)
                    label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                End If
                ' Four alternative names lead to the same kind. Or evaluates all four comparisons,
                ' and EnableControl is called once for each.
                If EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6726), DirectorySet.NavigateReference(92760) <> 0) = DirectorySet.NavigateReference(92764) Or
                    EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6773), DirectorySet.NavigateReference(92768) <> 0) = DirectorySet.NavigateReference(92772) Or
                    EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6824), DirectorySet.NavigateReference(92776) <> 0) = DirectorySet.NavigateReference(92780) Or
                    EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(17482), DirectorySet.NavigateReference(92784) <> 0) = DirectorySet.NavigateReference(92788) Then
                    args = New Object(DirectorySet.NavigateReference(92792) - 1) {}
                    args(DirectorySet.NavigateReference(92796)) = DirectorySet.NavigateReference(92800)
                    pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                    kind = DirectorySet.NavigateReference(92804)
                    args = New Object(DirectorySet.NavigateReference(92808) - 1) {}
                    args(DirectorySet.NavigateReference(92812)) = DirectorySet.NavigateReference(92816)
                    label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                End If
                ' A single name with its own kind, label and path.
                If EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6926), DirectorySet.NavigateReference(92820) <> 0) = DirectorySet.NavigateReference(92824) Then
                    args = New Object(DirectorySet.NavigateReference(92828) - 1) {}
                    args(DirectorySet.NavigateReference(92832)) = DirectorySet.NavigateReference(92836)
                    pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                    kind = DirectorySet.NavigateReference(92840)
                    args = New Object(DirectorySet.NavigateReference(92844) - 1) {}
                    args(DirectorySet.NavigateReference(92848)) = DirectorySet.NavigateReference(92852)
                    label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                End If
                ' Last name group: three names sharing one kind. Being last, it overrides every
                ' earlier match in this method.
                If EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6572), DirectorySet.NavigateReference(92856) <> 0) = DirectorySet.NavigateReference(92860) Or
                    EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6597), DirectorySet.NavigateReference(92864) <> 0) = DirectorySet.NavigateReference(92868) Or
                    EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6636), DirectorySet.NavigateReference(92872) <> 0) = DirectorySet.NavigateReference(92876) Then
                    kind = DirectorySet.NavigateReference(92880)
                    args = New Object(DirectorySet.NavigateReference(92884) - 1) {}
                    args(DirectorySet.NavigateReference(92888)) = DirectorySet.NavigateReference(92892)
                    label = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                    args = New Object(DirectorySet.NavigateReference(92896) - 1) {}
                    args(DirectorySet.NavigateReference(92900)) = DirectorySet.NavigateReference(92904)
                    pathText = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
                End If
            End If
        End If
    End Sub

    'Classify a node by the ancestors that contain it
    Private Function GetNodeKind(ByVal node As XmlNode) As Integer
        ' Unlike ResolveNodeKind, each test here returns, so the first match wins and the order of
        ' the checks is the priority order. A Nothing node skips all tests and gets the separate
        ' DirectorySet value at the end.
        If node IsNot Nothing Then
            ' FindAncestor is limited by a DirectorySet depth and an empty marker, so only
            ' ancestors within that depth whose names match count.
            If FindAncestor(node, ImageResolver.acu(DirectorySet.NavigateReference(92908), DirectorySet.NavigateReference(92912) <> 0), DirectorySet.NavigateReference(92916), "") IsNot Nothing Then
                Return DirectorySet.NavigateReference(92920)
            End If
            If FindAncestor(node, ImageResolver.acu(DirectorySet.NavigateReference(92924), DirectorySet.NavigateReference(92928) <> 0), DirectorySet.NavigateReference(92932), "") IsNot Nothing Then
                Return DirectorySet.NavigateReference(92936)
            End If
            If FindAncestor(node, ImageResolver.acu(DirectorySet.NavigateReference(92940), DirectorySet.NavigateReference(92944) <> 0), DirectorySet.NavigateReference(92948), "") IsNot Nothing Then
                Return DirectorySet.NavigateReference(92952)
            End If
            If FindAncestor(node, DeviceSite.NavigateReference(17457), DirectorySet.NavigateReference(92956), "") IsNot Nothing Then
                Return DirectorySet.NavigateReference(92960)
            End If
            ' This ancestor tag, DeviceSite(17523), is checked here but not in ResolveNodeKind, so
            ' the two methods can classify the same node differently. Callers use GetNodeKind for
            ' filtering and ResolveNodeKind for naming.
            If FindAncestor(node, DeviceSite.NavigateReference(17523), DirectorySet.NavigateReference(92964), "") IsNot Nothing Then
                Return DirectorySet.NavigateReference(92968)
            End If
            ' These checks repeat ResolveNodeKind's fd-only name checks, but they return on the
            ' first match instead of letting the last one win.
            If fd = DirectorySet.NavigateReference(92972) Then
                If EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6701), DirectorySet.NavigateReference(92976) <> 0) = DirectorySet.NavigateReference(92980) Then
                    Return DirectorySet.NavigateReference(92984)
                End If
                If EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6726), DirectorySet.NavigateReference(92988) <> 0) = DirectorySet.NavigateReference(92992) Or
                    EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6773), DirectorySet.NavigateReference(92996) <> 0) = DirectorySet.NavigateReference(93000) Or
                    EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6824), DirectorySet.NavigateReference(93004) <> 0) = DirectorySet.NavigateReference(93008) Then
                    Return DirectorySet.NavigateReference(93012)
                End If
                If EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6926), DirectorySet.NavigateReference(93016) <> 0) = DirectorySet.NavigateReference(93020) Then
                    Return DirectorySet.NavigateReference(93024)
                End If
                If EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6572), DirectorySet.NavigateReference(93028) <> 0) = DirectorySet.NavigateReference(93032) Or
                    EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6597), DirectorySet.NavigateReference(93036) <> 0) = DirectorySet.NavigateReference(93040) Or
                    EmulatorSite.NavigateReference(IconSerializer.EnableControl(node), DeviceSite.NavigateReference(6636), DirectorySet.NavigateReference(93044) <> 0) = DirectorySet.NavigateReference(93048) Then
                    Return DirectorySet.NavigateReference(93052)
                End If
            End If
            ' A non-Nothing node that matches nothing lands here. The import methods compare
            ' GetNodeKind's result with four kinds to build their hide flags, so this default
            ' affects which groups are filtered.
            Return DirectorySet.NavigateReference(93056)
        End If
        Return DirectorySet.NavigateReference(93060)
    End Function

    'Walk up the parents until a node with the requested name is found
    Private Function FindAncestor(ByVal node As XmlNode, ByVal tagName As String, Optional ByVal maxDepth As Integer = -1, Optional ByVal markerName As String = "") As XmlNode
        ' found stays Nothing unless an ancestor's name matches tagName, so Nothing means no match
        ' within the walk.
        Dim found As XmlNode = Nothing
        ' depth counts the levels already climbed. It starts from a DirectorySet value and is
        ' compared with maxDepth before each step up, so maxDepth bounds how many ancestors are
        ' tested.
        Dim depth As Integer = DirectorySet.NavigateReference(93064)
        Do
            ' The walk ends when the current node has no parent by StoreOptions, or when depth has
            ' reached maxDepth. In both cases found keeps its last value.
            If StoreOptions.NavigateReference(node) Is Nothing Or depth = maxDepth Then
                Exit Do
            End If
            ' The parent is tested before node moves up, so the starting node's own name is never
            ' compared with tagName.
            If EmulatorSite.NavigateReference(TextFileLayout.NavigateReference(StoreOptions.NavigateReference(node)), tagName, DirectorySet.NavigateReference(93068) <> 0) = DirectorySet.NavigateReference(93072) Then
                found = StoreOptions.NavigateReference(node)
                Exit Do
            End If
            ' node moves to its parent here, and the marker test below applies to that parent.
            node = StoreOptions.NavigateReference(node)
            ' The marker test runs only for a non-empty markerName and only after the name test
            ' failed at this level. A node with a child selected by the DeviceSite(17536) text
            ' joined with markerName is returned directly, even though its name did not match.
            ' Every call in this module passes an empty marker.
            If EmulatorSite.NavigateReference(markerName, "", DirectorySet.NavigateReference(93076) <> 0) <> DirectorySet.NavigateReference(93080) Then
                If ImageSettings.NavigateReference(node, MenuType.NavigateReference(DeviceSite.NavigateReference(17536), markerName)) IsNot Nothing Then
                    Return node
                End If
            End If
            ' depth advances by a DirectorySet step after each level that neither matched nor
            ' carried the marker.
            depth = depth + DirectorySet.NavigateReference(93084)
        Loop
        Return found
    End Function

    Private Function ConvertString(ByVal text As String) As String
        ' The text is turned into bytes by GetStringBytes. RegistryCollection then produces the
        ' result from those bytes and from whatever PcitureType returns.
        Dim bytes As Byte() = GetStringBytes(text)
        Return RegistryCollection.NavigateReference(PcitureType.NavigateReference(), bytes)
    End Function

    Private Function GetStringBytes(ByVal text As String) As Byte()
        Dim bytes As Byte()
        ' The last index comes from the character count from DomainStream times the size reported
        ' for Char, less a DirectorySet value. The next line adds a DirectorySet value back
        ' because a VB array declaration names the upper bound, not the length.
        Dim lastIndex As Integer = DomainStream.NavigateReference(text) * Assistant.NavigateReference(ConditionQueue.NavigateReference(GetType(Char).TypeHandle)) - DirectorySet.NavigateReference(93088)
        bytes = New Byte(lastIndex + DirectorySet.NavigateReference(93092) - 1) {}
        ' TreeNodeFactory copies from StoreAttribute's form of text into bytes, with bytes.Length
        ' as the count and DirectorySet offsets, so the array size set above decides how much is
        ' copied.
        TreeNodeFactory.NavigateReference(StoreAttribute.NavigateReference(text), DirectorySet.NavigateReference(93096), bytes, DirectorySet.NavigateReference(93100), bytes.Length)
        Return bytes
    End Function

    'Extract the drawing files of a zip package, nested packages included
    Friend Sub NavigateReference(ByVal packageStream As System.IO.Stream, ByVal folder As String, ByRef counter As Integer)
        ' StubOptions is applied to the stream before it is wrapped. Nested packages arrive here
        ' as a stream that was just filled by writes, so this step runs before any reading in both
        ' the outer and the nested case.
        StubOptions.NavigateReference(packageStream, DirectorySet.NavigateReference(93104))
        ' Entries are read one after another from this zip input. Each entry's content is read
        ' from zipInput itself between the calls that move to the next entry.
        Dim zipInput As Ionic.Zip.ZipInputStream = MemoryService.NavigateReference(packageStream)
        Try
            ' SolutionSet configures the zip input with ConnectionCollection's result before the
            ' first entry is requested.
            SolutionSet.NavigateReference(zipInput, ConnectionCollection.NavigateReference())
            Dim entry As Ionic.Zip.ZipEntry = GroupLayout.NavigateReference(zipInput)
            Do While entry IsNot Nothing
                ' The entry's name is reduced by FunctionStack, VectorService and ActivityStream
                ' and compared with the DeviceSite(17541) extension. Only matching entries become
                ' files, nested packages are handled in the next branch, and all other entries are
                ' skipped.
                If EmulatorSite.NavigateReference(ActivityStream.NavigateReference(VectorService.NavigateReference(FunctionStack.NavigateReference(entry))), DeviceSite.NavigateReference(17541), DirectorySet.NavigateReference(93108) <> 0) = DirectorySet.NavigateReference(93112) Then
                    ' The file name joins folder with extractPrefix, the current counter and the
                    ' same extension. counter is ByRef and shared with nested calls, so files from
                    ' nested packages continue one numbering. For example, after three files at
                    ' the outer level, a nested package's first file takes the counter value
                    ' reached after those three increments.
                    Dim output As System.IO.FileStream = IconLayout.NavigateReference(EditorContext.NavigateReference(folder, StoreSet.NavigateReference(extractPrefix, ContextScope.NavigateReference(counter), DeviceSite.NavigateReference(17541))))
                    Try
                        Dim readCount As Integer = DirectorySet.NavigateReference(93116)
                        ' The buffer length follows VB's upper-bound syntax from two DirectorySet
                        ' values. Reading repeats until ImageCollection returns a count at or
                        ' below a DirectorySet value.
                        Dim buffer As Byte() = New Byte(readCount + DirectorySet.NavigateReference(93120) - 1) {}
                        Do
                            readCount = ImageCollection.NavigateReference(zipInput, buffer, DirectorySet.NavigateReference(93124), buffer.Length)
                            If readCount <= DirectorySet.NavigateReference(93128) Then
                                Exit Do
                            End If
                            ' Only readCount bytes are written, so a short last read does not
                            ' write leftover bytes from the previous read.
                            RegistryLayout.NavigateReference(output, buffer, DirectorySet.NavigateReference(93132), readCount)
                        Loop
                        ' counter advances once per file, after its copy loop ended normally.
                        counter = counter + DirectorySet.NavigateReference(93136)
                    Finally
                        If output IsNot Nothing Then
                            ' The output file is released through CommandQueue in Finally, even
                            ' when reading the entry throws.
                            CommandQueue.NavigateReference(output)
                        End If
                    End Try
                ElseIf EmulatorSite.NavigateReference(ActivityStream.NavigateReference(VectorService.NavigateReference(FunctionStack.NavigateReference(entry))), DeviceSite.NavigateReference(17550), DirectorySet.NavigateReference(93140) <> 0) = DirectorySet.NavigateReference(93144) Then
                    ' A nested package is first copied whole into the stream from StreamQueue. The
                    ' recursive call then reads that copy, not the outer zipInput, which stays
                    ' positioned for the next outer entry.
                    Dim innerStream As System.IO.Stream = StreamQueue.NavigateReference()
                    Try
                        Dim innerCount As Integer = DirectorySet.NavigateReference(93148)
                        Dim innerBuffer As Byte() = New Byte(innerCount + DirectorySet.NavigateReference(93152) - 1) {}
                        Do
                            innerCount = ImageCollection.NavigateReference(zipInput, innerBuffer, DirectorySet.NavigateReference(93156), innerBuffer.Length)
                            If innerCount <= DirectorySet.NavigateReference(93160) Then
                                Exit Do
                            End If
                            TextFileStack.NavigateReference(innerStream, innerBuffer, DirectorySet.NavigateReference(93164), innerCount)
                        Loop
                        ' The same folder and ByRef counter are passed on. Nothing limits the
                        ' nesting depth, so each nested level adds a call and an in-memory copy of
                        ' its package.
                        NavigateReference(innerStream, folder, counter)
                    Finally
                        If innerStream IsNot Nothing Then
                            CommandQueue.NavigateReference(innerStream)
                        End If
                    End Try
                End If
                ' GroupLayout advances after the entry was extracted, recursed into or skipped. A
                ' Nothing entry ends the loop.
                entry = GroupLayout.NavigateReference(zipInput)
            Loop
        Finally
            If zipInput IsNot Nothing Then
                ' zipInput is released even when an entry fails; files already written stay in the
                ' folder.
                CommandQueue.NavigateReference(zipInput)
            End If
        End Try
    End Sub

    Public Sub NavigateReference(ByVal layoutIds As System.Collections.Generic.Dictionary(Of String, System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId)))
        ' Lists are read from layoutIds under the DeviceSite keys 18638 and 18645, the same keys
        ' the import methods use in layoutIdsByKind. Two other overloads then turn them into
        ' FormLoader lists, one per key.
        Dim sheetItems As System.Collections.Generic.List(Of FormLoader) = NavigateReference(ProcessManager.NavigateReference(layoutIds, DeviceSite.NavigateReference(18638)))
        Dim detailItems As System.Collections.Generic.List(Of FormLoader) = CloseToolbox(ProcessManager.NavigateReference(layoutIds, DeviceSite.NavigateReference(18645)))
        ' Four passes follow in a fixed order: a numbered pass and a named pass over sheetItems,
        ' then two named passes over detailItems. Each pass gets its own list built from
        ' DeviceSite(8761) and the items, through a different overload, and its own byName flag
        ' from DirectorySet.
        Dim names As System.Collections.Generic.List(Of Object) = NavigateReference(DeviceSite.NavigateReference(8761), sheetItems)
        ProcessNumberedItems(names, sheetItems)
        ' names is rebuilt from the items before each pass instead of reusing the previous pass's
        ' list.
        names = CloseToolbox(DeviceSite.NavigateReference(8761), sheetItems)
        ProcessNamedItems(names, sheetItems, DirectorySet.NavigateReference(95156) <> 0)
        names = CloseToolbox(DeviceSite.NavigateReference(8761), detailItems)
        ProcessNamedItems(names, detailItems, DirectorySet.NavigateReference(95160) <> 0)
        names = PublishBuilder(DeviceSite.NavigateReference(8761), detailItems)
        ProcessNamedItems(names, detailItems, DirectorySet.NavigateReference(95164) <> 0)
    End Sub

    'Pad the numeric parts of a dotted name so that names sort in order
    Private Function CloseToolbox(ByVal text As String) As String
        Dim parts As String() = DeviceStack.NavigateReference(text, StoreAttribute.NavigateReference(DeviceSite.NavigateReference(3768)), CType(DirectorySet.NavigateReference(96100), System.StringSplitOptions))
        If parts.Length = DirectorySet.NavigateReference(96104) Then
            Return ""
        End If
        If DomainStream.NavigateReference(parts(DirectorySet.NavigateReference(96108))) > DirectorySet.NavigateReference(96112) Then
            parts(DirectorySet.NavigateReference(96116)) = ActionList.NavigateReference(parts(DirectorySet.NavigateReference(96120)), DirectorySet.NavigateReference(96124), DirectorySet.NavigateReference(96128))
        ElseIf DomainStream.NavigateReference(parts(DirectorySet.NavigateReference(96132))) < DirectorySet.NavigateReference(96136) Then
            parts(DirectorySet.NavigateReference(96140)) = OutlineManager.NavigateReference(parts(DirectorySet.NavigateReference(96144)), DirectorySet.NavigateReference(96148), ChrW(DirectorySet.NavigateReference(96152)))
        End If
        If DomainStream.NavigateReference(parts(DirectorySet.NavigateReference(96156))) > DirectorySet.NavigateReference(96160) Then
            parts(DirectorySet.NavigateReference(96164)) = ActionList.NavigateReference(parts(DirectorySet.NavigateReference(96168)), DirectorySet.NavigateReference(96172), DirectorySet.NavigateReference(96176))
        ElseIf DomainStream.NavigateReference(parts(DirectorySet.NavigateReference(96180))) < DirectorySet.NavigateReference(96184) Then
            parts(DirectorySet.NavigateReference(96188)) = OutlineManager.NavigateReference(parts(DirectorySet.NavigateReference(96192)), DirectorySet.NavigateReference(96196), ChrW(DirectorySet.NavigateReference(96200)))
        End If
        If parts.Length > DirectorySet.NavigateReference(96204) Then
            If DomainStream.NavigateReference(parts(DirectorySet.NavigateReference(96208))) > DirectorySet.NavigateReference(96212) Then
                parts(DirectorySet.NavigateReference(96216)) = ActionList.NavigateReference(parts(DirectorySet.NavigateReference(96220)), DirectorySet.NavigateReference(96224), DirectorySet.NavigateReference(96228))
            ElseIf DomainStream.NavigateReference(parts(DirectorySet.NavigateReference(96232))) < DirectorySet.NavigateReference(96236) Then
                parts(DirectorySet.NavigateReference(96240)) = OutlineManager.NavigateReference(parts(DirectorySet.NavigateReference(96244)), DirectorySet.NavigateReference(96248), ChrW(DirectorySet.NavigateReference(96252)))
            End If
        End If
        If parts.Length > DirectorySet.NavigateReference(96256) Then
            If DomainStream.NavigateReference(parts(DirectorySet.NavigateReference(96260))) > DirectorySet.NavigateReference(96264) Then
                parts(DirectorySet.NavigateReference(96268)) = ActionList.NavigateReference(parts(DirectorySet.NavigateReference(96272)), DirectorySet.NavigateReference(96276), DirectorySet.NavigateReference(96280))
            ElseIf DomainStream.NavigateReference(parts(DirectorySet.NavigateReference(96284))) < DirectorySet.NavigateReference(96288) Then
                parts(DirectorySet.NavigateReference(96292)) = OutlineManager.NavigateReference(parts(DirectorySet.NavigateReference(96296)), DirectorySet.NavigateReference(96300), ChrW(DirectorySet.NavigateReference(96304)))
            End If
        End If
        If parts.Length = DirectorySet.NavigateReference(96308) Then
            Return StoreSet.NavigateReference(parts(DirectorySet.NavigateReference(96312)), DeviceSite.NavigateReference(3768), parts(DirectorySet.NavigateReference(96316)))
        End If
        Dim pieces As String()
        If parts.Length = DirectorySet.NavigateReference(96320) Then
            pieces = New String(DirectorySet.NavigateReference(96324) - 1) {}
            pieces(DirectorySet.NavigateReference(96328)) = parts(DirectorySet.NavigateReference(96332))
            pieces(DirectorySet.NavigateReference(96336)) = DeviceSite.NavigateReference(3768)
            pieces(DirectorySet.NavigateReference(96340)) = parts(DirectorySet.NavigateReference(96344))
            pieces(DirectorySet.NavigateReference(96348)) = DeviceSite.NavigateReference(3768)
            pieces(DirectorySet.NavigateReference(96352)) = parts(DirectorySet.NavigateReference(96356))
            Return DeviceTable.NavigateReference(pieces)
        End If
        If parts.Length = DirectorySet.NavigateReference(96360) Then
            pieces = New String(DirectorySet.NavigateReference(96364) - 1) {}
            pieces(DirectorySet.NavigateReference(96368)) = parts(DirectorySet.NavigateReference(96372))
            pieces(DirectorySet.NavigateReference(96376)) = DeviceSite.NavigateReference(3768)
            pieces(DirectorySet.NavigateReference(96380)) = parts(DirectorySet.NavigateReference(96384))
            pieces(DirectorySet.NavigateReference(96388)) = DeviceSite.NavigateReference(3768)
            pieces(DirectorySet.NavigateReference(96392)) = parts(DirectorySet.NavigateReference(96396))
            pieces(DirectorySet.NavigateReference(96400)) = DeviceSite.NavigateReference(3768)
            pieces(DirectorySet.NavigateReference(96404)) = parts(DirectorySet.NavigateReference(96408))
            Return DeviceTable.NavigateReference(pieces)
        End If
        Return text
    End Function

    Private Sub ProcessNumberedItems(ByVal items As System.Collections.Generic.List(Of Object), ByVal loaders As System.Collections.Generic.List(Of FormLoader))
        Dim number As Integer
        Dim created As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId)
        Dim itemEnumerator As System.Collections.Generic.List(Of Object).Enumerator = Nothing
        Try
            ' Each item is converted to an integer by ViewAttribute. An item that cannot be
            ' converted throws, the pass ends, and the Finally disposes the enumerator.
            itemEnumerator = DatabaseProvider.NavigateReference(items)
            While ControlType.NavigateReference(itemEnumerator)
                number = ViewAttribute.NavigateReference(DriveDictionary.NavigateReference(itemEnumerator))
                ' AddinManager.acd runs once per item, before the stop check.
                AddinManager.acd()
                ' When this check on DiskFactory.ez holds, the whole pass returns. Items already
                ' handled keep their results and the rest are not processed.
                If EmulatorType.NavigateReference(DiskFactory.ez, DirectorySet.NavigateReference(96412) <> 0, DirectorySet.NavigateReference(96416) <> 0) Then
                    Return
                End If
                ' The overload taking DeviceSite(8761), the loaders and the number returns the ids
                ' it created. Only a list whose Server count exceeds a DirectorySet value is
                ' passed on to BitmapTable.NavigateCondition.
                created = NavigateReference(DeviceSite.NavigateReference(8761), loaders, number)
                If Server.NavigateReference(created) > DirectorySet.NavigateReference(96420) Then
                    BitmapTable.NavigateCondition(created)
                End If
            End While
        Finally
            ' The enumerator is a structure, so Dispose in Finally needs no Nothing check, even
            ' when DatabaseProvider failed before assigning it.
            itemEnumerator.Dispose()
        End Try
    End Sub

    Private Sub ProcessNamedItems(ByVal items As System.Collections.Generic.List(Of Object), ByVal loaders As System.Collections.Generic.List(Of FormLoader), Optional ByVal byName As Boolean = False)
        Dim name As String
        Dim created As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId)
        Dim itemEnumerator As System.Collections.Generic.List(Of Object).Enumerator = Nothing
        Try
            itemEnumerator = DatabaseProvider.NavigateReference(items)
            While ControlType.NavigateReference(itemEnumerator)
                ' Items are read as strings through NodeConverter.
                name = NodeConverter.NavigateReference(DriveDictionary.NavigateReference(itemEnumerator))
                AddinManager.acd()
                ' This module's character-count function returns the count as text, and FileInfo
                ' turns it back into a number for the comparison with DirectorySet.zv. Names that
                ' fail this test are skipped before the stop check, so they never trigger it.
                If Not (FileInfo.NavigateReference(NavigateReference(name, ChrW(DirectorySet.NavigateReference(96424)))) < DirectorySet.zv(96428)) Then
                    If EmulatorType.NavigateReference(DiskFactory.ez, DirectorySet.NavigateReference(96436) <> 0, DirectorySet.NavigateReference(96440) <> 0) Then
                        Return
                    End If
                    ' byName picks the EnableControl or the PublishBuilder overload. Both receive
                    ' the same arguments, and both return the created ids that are checked below.
                    If byName Then
                        created = EnableControl(DeviceSite.NavigateReference(8761), loaders, name)
                    Else
                        created = PublishBuilder(DeviceSite.NavigateReference(8761), loaders, name)
                    End If
                    If Server.NavigateReference(created) > DirectorySet.NavigateReference(96444) Then
                        BitmapTable.NavigateCondition(created)
                    End If
                End If
            End While
        Finally
            itemEnumerator.Dispose()
        End Try
    End Sub

    Public Sub acs(ByVal viewIds As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId))
        Dim menuItems As System.Collections.Generic.List(Of MenuItemDictionary)
        Dim positions As System.Collections.Generic.List(Of ConfigStream)
        Dim settingName As String
        Dim args As Object() = New Object(DirectorySet.NavigateReference(96448) - 1) {}
        args(DirectorySet.NavigateReference(96452)) = DirectorySet.NavigateReference(96456)
        ' The first fetched string feeds DirectoryInvoker. The list from DeviceLoader on the next
        ' line is replaced by that result straight away.
        settingName = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
        positions = DeviceLoader.NavigateReference()
        positions = DirectoryInvoker.NavigateReference(CObj(settingName), DirectorySet.NavigateReference(96460) <> 0)
        args = New Object(DirectorySet.NavigateReference(96464) - 1) {}
        args(DirectorySet.NavigateReference(96468)) = DirectorySet.NavigateReference(96472)
        settingName = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
        ' The second fetched string is passed through AddinManager.NavigateReference, and
        ' ActionSet turns the result into the menu item list.
        menuItems = ActionSet.NavigateReference(AddinManager.NavigateReference(settingName))
        args = New Object(DirectorySet.NavigateReference(96488) - 1) {}
        args(DirectorySet.NavigateReference(96492)) = DirectorySet.NavigateReference(96496)
        ' RegistryContext receives the view ids, the menu items and positions, an empty string,
        ' three DirectorySet values and a third fetched string. The args array for that string is
        ' built before the call because the string is fetched inside the argument list.
        RegistryContext.NavigateReference(viewIds, DirectorySet.NavigateReference(96476), menuItems, positions, "", DirectorySet.NavigateReference(96480), DirectorySet.NavigateReference(96484), NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing)))
    End Sub

    'Place the views of every group node and build one layout block per group
    Private Sub ImportViewGroups(ByVal viewFrame As ViewQueue, ByRef nextIndex As Long, ByVal groupType As String, _
            ByRef placedViews As System.Collections.Generic.List(Of ConfigStream), ByRef minPoint As Double(), ByRef maxPoint As Double(), _
            ByVal groupNode As XmlNode, ByVal sourceDocument As XmlDocument, ByVal sheetValue As String, _
            ByVal titleText As String, ByVal subtitleText As String, ByVal sheetNumber As Integer, ByVal scaleText As String, ByVal nodePath As String, _
            ByVal primaryMenu As System.Collections.Generic.List(Of MenuItemDictionary), ByVal secondaryMenu As System.Collections.Generic.List(Of MenuItemDictionary), _
            ByVal numbering As System.Windows.Forms.DialogResult, ByRef nextViewNumber As Integer, ByRef nextDetailNumber As Integer, _
            ByVal prefixText As String, ByVal suffixText As String, ByVal scaleValue As Double, _
            ByVal allowEmpty As Boolean, ByVal allowDetails As Boolean, ByVal keepCoordinates As Boolean, ByVal checkVisible As Boolean, _
            ByVal noteLines As System.Collections.Generic.List(Of String), ByVal layoutTag As String)
        ' BitmapContext is given ToolbarHelper's result on every call. When the call goes on to
        ' ImportSheetGroups, that method repeats this step.
        BitmapContext.NavigateReference(ToolbarHelper.NavigateReference())
        ' Hands the group to ImportSheetGroups when groupNode lies under, or is itself named, one
        ' of three tags. All six Or operands run every time, so three FindAncestor walks happen
        ' for each group node even when a name test alone would decide.
        If (If(FindAncestor(groupNode, DeviceSite.NavigateReference(20941), DirectorySet.NavigateReference(96500), "") Is Nothing, 1, 0) = DirectorySet.NavigateReference(96504)) Or
            (If(FindAncestor(groupNode, DeviceSite.NavigateReference(20968), DirectorySet.NavigateReference(96508), "") Is Nothing, 1, 0) = DirectorySet.NavigateReference(96512)) Or
            (If(FindAncestor(groupNode, DeviceSite.NavigateReference(18465), DirectorySet.NavigateReference(96516), "") Is Nothing, 1, 0) = DirectorySet.NavigateReference(96520)) Or
            EmulatorSite.NavigateReference(TextFileLayout.NavigateReference(groupNode), DeviceSite.NavigateReference(18465), DirectorySet.NavigateReference(96524) <> 0) = DirectorySet.NavigateReference(96528) Or
            EmulatorSite.NavigateReference(TextFileLayout.NavigateReference(groupNode), DeviceSite.NavigateReference(20968), DirectorySet.NavigateReference(96532) <> 0) = DirectorySet.NavigateReference(96536) Or
            EmulatorSite.NavigateReference(TextFileLayout.NavigateReference(groupNode), DeviceSite.NavigateReference(20941), DirectorySet.NavigateReference(96540) <> 0) = DirectorySet.NavigateReference(96544) Then
            ' ImportSheetGroups receives the same state except scaleValue, keepCoordinates and
            ' noteLines, so those inputs have no effect on groups routed there.
            ImportSheetGroups(viewFrame, nextIndex, groupType, placedViews, minPoint, maxPoint, groupNode, sourceDocument, sheetValue, titleText, subtitleText, sheetNumber, scaleText, nodePath, primaryMenu, secondaryMenu, numbering, nextViewNumber, nextDetailNumber, prefixText, suffixText, allowEmpty, allowDetails, checkVisible, layoutTag)
            Return
        End If
        Dim noneEnabled As Boolean
        ' kindName starts as groupType and is passed ByRef to ResolveNodeKind, which may replace
        ' it. If ResolveNodeKind returns early, groupType stays in effect.
        Dim kindName As String = groupType
        Dim startNumber As Integer
        Dim skipAll, isFiltered, hideA, hideB, hideC, hideD As Boolean
        Dim visitCount As Integer
        Dim nodeKind As Integer
        Dim pointsOverlap As Boolean
        Dim groupCount As Integer
        Dim positionNode As XmlNode
        Dim layerName As String
        Dim groupItem As XmlNode
        Dim viewNodes As XmlNodeList
        Dim viewItem As XmlNode
        Dim createdIds As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId)
        Dim anyInside As Boolean
        Dim firstNumber, lastNumber As Integer
        Dim isSection As Boolean
        Dim labelState As Integer
        Dim layoutId As Teigha.DatabaseServices.ObjectId
        Dim visitedPoints As System.Collections.Generic.List(Of ConfigStream)
        Dim itemNodes As XmlNodeList
        Dim labelText As String
        Dim keepOverlap As Boolean
        Dim point As ConfigStream
        Dim args As Object() = New Object(DirectorySet.NavigateReference(96548) - 1) {}
        args(DirectorySet.NavigateReference(96552)) = DirectorySet.NavigateReference(96556)
        ' layerName gets a default from SolutionScope before ResolveNodeKind can replace it
        ' through its label output.
        layerName = SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
        startNumber = DirectorySet.NavigateReference(96560)
        ' ResolveNodeKind writes kindName, nodeKind and layerName through its ByRef parameters.
        ' These three values drive the group registration, the block layer and the kind written
        ' for the block.
        ResolveNodeKind(sourceDocument, groupNode, "", kindName, nodeKind, layerName)
        args = New Object(DirectorySet.NavigateReference(96564) - 1) {}
        args(DirectorySet.NavigateReference(96568)) = DirectorySet.NavigateReference(96572)
        ' startNumber becomes nodeKind only for one kindName; otherwise it keeps its DirectorySet
        ' starting value. PlaceView receives it as sourceKind.
        If EmulatorType.NavigateReference(kindName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(96576) <> 0) Then
            startNumber = nodeKind
        End If
        ' WindowFactory.AddGroup and ActionTable.TableExists run with the resolved names before
        ' any view is visited. MoveToGroup later uses the same kindName, and both run even if the
        ' filter below returns.
        WindowFactory.AddGroup(kindName)
        ActionTable.TableExists(layerName)
        ' View nodes are found through a chain of queries. Each later query runs only when
        ' ConditionScope's count of the current result passes its test, and the last two also need
        ' the fd condition.
        viewNodes = VectorResolver.NavigateReference(groupNode, ImageResolver.acu(DirectorySet.NavigateReference(96580), DirectorySet.NavigateReference(96584) <> 0))
        If ConditionScope.NavigateReference(viewNodes) = DirectorySet.NavigateReference(96588) Then
            viewNodes = VectorResolver.NavigateReference(groupNode, DeviceSite.NavigateReference(21017))
        End If
        If ConditionScope.NavigateReference(viewNodes) = DirectorySet.NavigateReference(96592) And fd = DirectorySet.NavigateReference(96596) Then
            viewNodes = VectorResolver.NavigateReference(groupNode, DeviceSite.NavigateReference(21086))
        End If
        If ConditionScope.NavigateReference(viewNodes) = DirectorySet.NavigateReference(96600) And fd = DirectorySet.NavigateReference(96604) Then
            viewNodes = VectorResolver.NavigateReference(groupNode, DeviceSite.NavigateReference(21157))
        End If
        If EmulatorSite.NavigateReference(nodePath, "", DirectorySet.NavigateReference(96608) <> 0) = DirectorySet.NavigateReference(96612) Then
            ' nodePath is ByVal, so the path BuildNodePath fills in stays local to this call and
            ' reaches WriteViewportData only for this group node's blocks.
            BuildNodePath(groupNode, nodePath)
        End If
        ' Each hide flag pairs one node kind with one viewFrame toggle read through
        ' TreeNodeEditor. GetNodeKind is called again for every flag, and each call walks the
        ' ancestors anew.
        hideA = (GetNodeKind(groupNode) = DirectorySet.NavigateReference(96616)) And (If(TreeNodeEditor.NavigateReference(viewFrame.ReplaceOptions()), 1, 0) = DirectorySet.NavigateReference(96620))
        hideB = (GetNodeKind(groupNode) = DirectorySet.NavigateReference(96624)) And (If(TreeNodeEditor.NavigateReference(viewFrame.PublishStore()), 1, 0) = DirectorySet.NavigateReference(96628))
        hideC = (GetNodeKind(groupNode) = DirectorySet.NavigateReference(96632)) And (If(TreeNodeEditor.NavigateReference(viewFrame.UnregisterEmulator()), 1, 0) = DirectorySet.NavigateReference(96636))
        hideD = (GetNodeKind(groupNode) = DirectorySet.NavigateReference(96640)) And (If(TreeNodeEditor.NavigateReference(viewFrame.DisposeEmulator()), 1, 0) = DirectorySet.NavigateReference(96644))
        isFiltered = hideA Or hideB Or hideC Or hideD
        ' noneEnabled tests the four toggles together. skipAll combines it with isFiltered, and
        ' PlaceView receives skipAll, which gates whether views are created.
        noneEnabled = (If(TreeNodeEditor.NavigateReference(viewFrame.ReplaceOptions()) Or TreeNodeEditor.NavigateReference(viewFrame.PublishStore()) Or TreeNodeEditor.NavigateReference(viewFrame.UnregisterEmulator()) Or TreeNodeEditor.NavigateReference(viewFrame.DisposeEmulator()), 1, 0) = DirectorySet.NavigateReference(96648))
        skipAll = (If(noneEnabled Or (If(isFiltered, 1, 0) = DirectorySet.NavigateReference(96652)), 1, 0) = DirectorySet.NavigateReference(96656))
        ' Returning here happens after AddGroup and TableExists but before any view is visited.
        ' When isFiltered holds but skipAll does not, the loop below still runs, extends the
        ' bounds and records points, and then skips block creation.
        If isFiltered And skipAll Then
            Return
        End If
        ' groupCount counts every group item, including those that end up with no block.
        ' WriteViewportData receives it as the group index.
        groupCount = DirectorySet.NavigateReference(96660)
        Dim groupEnumerator As IEnumerator = Nothing
        Dim viewEnumerator As IEnumerator = Nothing
        Dim emptyRect As System.Windows.Rect = Nothing
        Dim pointEnumerator As System.Collections.Generic.List(Of ConfigStream).Enumerator = Nothing
        Try
            groupEnumerator = WindowStack.NavigateReference(viewNodes)
            While SelectionAttribute.NavigateReference(groupEnumerator)
                groupItem = DeploymentResolver.NavigateReference(groupEnumerator)
                ' Points and created ids belong to one group item. Fresh lists are made for each
                ' item, so its block covers only that item's views.
                visitedPoints = DeviceLoader.NavigateReference()
                createdIds = StoreTable.NavigateReference()
                groupCount = groupCount + DirectorySet.NavigateReference(96664)
                ' Item nodes use the same fallback pattern as the view nodes, with the fd
                ' condition on the last query.
                itemNodes = VectorResolver.NavigateReference(groupItem, ImageResolver.acu(DirectorySet.NavigateReference(96668), DirectorySet.NavigateReference(96672) <> 0))
                If ConditionScope.NavigateReference(itemNodes) = DirectorySet.NavigateReference(96676) Then
                    itemNodes = VectorResolver.NavigateReference(groupItem, DeviceSite.NavigateReference(21230))
                End If
                If ConditionScope.NavigateReference(itemNodes) = DirectorySet.NavigateReference(96680) And fd = DirectorySet.NavigateReference(96684) Then
                    itemNodes = VectorResolver.NavigateReference(groupItem, DeviceSite.NavigateReference(21297))
                End If
                ' All per-item accumulators are reset here. PlaceView then updates them through
                ' its ByRef parameters as the items are visited.
                anyInside = DirectorySet.NavigateReference(96688) <> 0
                visitCount = DirectorySet.NavigateReference(96692)
                pointsOverlap = DirectorySet.NavigateReference(96696) <> 0
                labelState = DirectorySet.NavigateReference(96700)
                labelText = ""
                firstNumber = DirectorySet.NavigateReference(96704)
                lastNumber = DirectorySet.NavigateReference(96708)
                Try
                    viewEnumerator = WindowStack.NavigateReference(itemNodes)
                    While SelectionAttribute.NavigateReference(viewEnumerator)
                        viewItem = DeploymentResolver.NavigateReference(viewEnumerator)
                        ' The stop check returns from the whole method, not only this group. The
                        ' Finally blocks still release both enumerators, and group items not yet
                        ' reached get no block.
                        If EmulatorType.NavigateReference(DiskFactory.ez, DirectorySet.NavigateReference(96712) <> 0, DirectorySet.NavigateReference(96716) <> 0) Then
                            Return
                        End If
                        ' Four child selections are tried in order for the position node. Under
                        ' one fd value the item node itself is used when none of them exists. If
                        ' positionNode is still Nothing, PlaceView returns at once and the item
                        ' adds no point.
                        positionNode = ImageSettings.NavigateReference(viewItem, ImageResolver.acu(DirectorySet.NavigateReference(96720), DirectorySet.NavigateReference(96724) <> 0))
                        If positionNode Is Nothing Then
                            positionNode = ImageSettings.NavigateReference(viewItem, DeviceSite.NavigateReference(21356))
                        End If
                        If positionNode Is Nothing Then
                            positionNode = ImageSettings.NavigateReference(viewItem, DeviceSite.NavigateReference(21413))
                        End If
                        If positionNode Is Nothing Then
                            positionNode = ImageSettings.NavigateReference(viewItem, DeviceSite.NavigateReference(21476))
                        End If
                        If positionNode Is Nothing And fd = DirectorySet.NavigateReference(96728) Then
                            positionNode = viewItem
                        End If
                        ' firstNumber, lastNumber and visitCount are Integer locals passed to
                        ' PlaceView's ByRef Long parameters. VB copies such arguments in and
                        ' converts them back on return, so PlaceView's changes still reach them.
                        ' keepCoordinates becomes storeCoordinates, and xText and yText are passed
                        ' empty.
                        PlaceView(skipAll, anyInside, viewFrame, positionNode, numbering, nextViewNumber, nextDetailNumber, placedViews, nodeKind, primaryMenu, secondaryMenu, kindName, labelState, labelText, firstNumber, lastNumber, startNumber, createdIds, nextIndex, visitedPoints, pointsOverlap, visitCount, itemNodes, "", "", Nothing, "", keepCoordinates, checkVisible)
                        positionNode = Nothing
                        AddinManager.acd()
                    End While
                Finally
                    If TypeOf viewEnumerator Is IDisposable Then
                        CommandQueue.NavigateReference(TryCast(viewEnumerator, IDisposable))
                    End If
                End Try
                ' Without any point inside the preview region, the item creates no block at all,
                ' although visitCount and groupCount have already advanced.
                If anyInside Then
                    ' Bounds are extended only when AddinFactory's test of previewRegion against
                    ' an empty Rect holds. PlaceView uses the same test to skip its containment
                    ' check.
                    If AddinFactory.NavigateReference(viewFrame.previewRegion, emptyRect) Then
                        Try
                            pointEnumerator = SymbolScope.NavigateReference(visitedPoints)
                            While FormList.NavigateReference(pointEnumerator)
                                point = DirectoryLoader.NavigateReference(pointEnumerator)
                                ' The four-argument CloseToolbox overload receives minPoint and
                                ' maxPoint ByRef together with each point's x and y. The bounds
                                ' therefore grow across all groups of this call and reach the
                                ' caller's arrays.
                                CloseToolbox(minPoint, maxPoint, point.pathPosition, point.uriCache)
                            End While
                        Finally
                            pointEnumerator.Dispose()
                        End Try
                    End If
                    itemNodes = Nothing
                    ' keepOverlap takes a fixed DirectorySet value when the test on a fetched
                    ' string holds. Otherwise it takes the pointsOverlap that PlaceView set for
                    ' this item.
                    keepOverlap = DirectorySet.NavigateReference(96732) <> 0
                    args = New Object(DirectorySet.NavigateReference(96736) - 1) {}
                    args(DirectorySet.NavigateReference(96740)) = DirectorySet.NavigateReference(96744)
                    If EmulatorType.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(96748) <> 0, DirectorySet.NavigateReference(96752) <> 0) Then
                        keepOverlap = DirectorySet.NavigateReference(96756) <> 0
                    Else
                        keepOverlap = pointsOverlap
                    End If
                    ' A filtered group reaches this point after extending the bounds but creates
                    ' no block, no reference attributes and no group entries.
                    If isFiltered Then
                        Continue While
                    End If
                    ' One layout block is built from all visited points of the item, on layerName,
                    ' with nodeKind and the overlap choice above.
                    layoutId = DatabaseStack.CloseToolbox(visitedPoints, layerName, nodeKind, keepOverlap)
                    args = New Object(DirectorySet.NavigateReference(96760) - 1) {}
                    args(DirectorySet.NavigateReference(96764)) = DirectorySet.NavigateReference(96768)
                    If EmulatorType.NavigateReference(kindName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(96772) <> 0) Then
                        DatabaseResolver.NavigateReference(secondaryLayoutIds, layoutId)
                    End If
                    ' UpdateReferenceAttributes writes layoutId into the views PlaceView put in
                    ' createdIds, so the block must exist before this call. It changes nothing
                    ' unless kindName passes its own test.
                    UpdateReferenceAttributes(createdIds, kindName, layoutId)
                    isSection = DirectorySet.NavigateReference(96776) <> 0
                    ' isSection depends on the root name reached from groupNode through
                    ' EditorSite, Resource and Memory, compared with two DeviceSite names. It
                    ' switches WriteViewportData to its section handling.
                    If EmulatorSite.NavigateReference(Memory.NavigateReference(Resource.NavigateReference(EditorSite.NavigateReference(groupNode))), DeviceSite.NavigateReference(21539), DirectorySet.NavigateReference(96780) <> 0) = DirectorySet.NavigateReference(96784) Or
                        EmulatorSite.NavigateReference(Memory.NavigateReference(Resource.NavigateReference(EditorSite.NavigateReference(groupNode))), DeviceSite.NavigateReference(17065), DirectorySet.NavigateReference(96788) <> 0) = DirectorySet.NavigateReference(96792) Then
                        isSection = DirectorySet.NavigateReference(96796) <> 0
                    End If
                    ' The block is described with the item's label state and number range, the
                    ' scale and note lines from the caller, and groupCount as its group index.
                    WriteViewportData(layoutId, titleText, subtitleText, scaleText, nodePath, QueueOptions.NavigateReference(sheetNumber), sheetValue, prefixText, suffixText, nodeKind, QueueOptions.NavigateReference(labelState), labelText, firstNumber, lastNumber, noteLines, scaleValue, DirectorySet.NavigateReference(96800), isSection, groupCount, layoutTag)
                    WindowFactory.MoveToGroup(kindName, Nothing, layoutId)
                    ' Every block built here goes into createdLayoutIds and, depending on
                    ' kindName, under one of the two layoutIdsByKind keys. Unlike
                    ' ImportSheetGroups, no ProjectLoader check gates this.
                    DatabaseResolver.NavigateReference(createdLayoutIds, layoutId)
                    args = New Object(DirectorySet.NavigateReference(96804) - 1) {}
                    args(DirectorySet.NavigateReference(96808)) = DirectorySet.NavigateReference(96812)
                    If EmulatorType.NavigateReference(kindName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(96816) <> 0) Then
                        DatabaseResolver.NavigateReference(ProcessManager.NavigateReference(layoutIdsByKind, DeviceSite.NavigateReference(18638)), layoutId)
                    Else
                        DatabaseResolver.NavigateReference(ProcessManager.NavigateReference(layoutIdsByKind, DeviceSite.NavigateReference(18645)), layoutId)
                    End If
                    ' ClientEventArgs and AddinLayout then receive createdIds and visitedPoints.
                    ' Both are replaced by fresh lists for the next item.
                    ClientEventArgs.NavigateReference(createdIds)
                    AddinLayout.NavigateReference(visitedPoints)
                End If
            End While
        Finally
            If TypeOf groupEnumerator Is IDisposable Then
                CommandQueue.NavigateReference(TryCast(groupEnumerator, IDisposable))
            End If
        End Try
        viewNodes = Nothing
    End Sub

    'Place the views of every sheet node, with their optional detail views
    Private Sub ImportSheetGroups(ByVal viewFrame As ViewQueue, ByRef nextIndex As Long, ByVal groupType As String, _
            ByRef placedViews As System.Collections.Generic.List(Of ConfigStream), ByRef minPoint As Double(), ByRef maxPoint As Double(), _
            ByVal groupNode As XmlNode, ByVal sourceDocument As XmlDocument, ByVal sheetValue As String, _
            ByVal titleText As String, ByVal subtitleText As String, ByVal sheetNumber As Integer, ByVal scaleText As String, ByVal nodePath As String, _
            ByVal primaryMenu As System.Collections.Generic.List(Of MenuItemDictionary), ByVal secondaryMenu As System.Collections.Generic.List(Of MenuItemDictionary), _
            ByVal numbering As System.Windows.Forms.DialogResult, ByRef nextViewNumber As Integer, ByRef nextDetailNumber As Integer, _
            ByVal prefixText As String, ByVal suffixText As String, _
            ByVal allowEmpty As Boolean, ByVal allowDetails As Boolean, ByVal checkVisible As Boolean, ByVal layoutTag As String)
        ' Same first step as ImportViewGroups, so a delegated call runs it a second time.
        BitmapContext.NavigateReference(ToolbarHelper.NavigateReference())
        Dim noneEnabled As Boolean
        Dim kindName As String
        Dim startNumber As Integer
        Dim skipAll, isFiltered, hideA, hideB, hideC, hideD As Boolean
        Dim visitCount As Long
        Dim nodeKind As Integer
        Dim pointsOverlap, detailOverlap, withDetails As Boolean
        Dim positionNode, detailNode As XmlNode
        Dim layerName As String
        Dim sheetNode As XmlNode
        Dim sheetNodes As System.Collections.Generic.List(Of XmlNode) = DatabaseOptions.NavigateReference()
        ' Returns without work when groupNode lies under, or is named, one of two tags and
        ' allowDetails passes its test. And and Or do not short-circuit here, so both FindAncestor
        ' walks run before allowDetails is looked at.
        If ((If(FindAncestor(groupNode, DeviceSite.NavigateReference(18465), DirectorySet.NavigateReference(96820), "") Is Nothing, 1, 0) = DirectorySet.NavigateReference(96824)) Or
            EmulatorSite.NavigateReference(TextFileLayout.NavigateReference(groupNode), DeviceSite.NavigateReference(18465), DirectorySet.NavigateReference(96828) <> 0) = DirectorySet.NavigateReference(96832) Or
            (If(FindAncestor(groupNode, DeviceSite.NavigateReference(20968), DirectorySet.NavigateReference(96836), "") Is Nothing, 1, 0) = DirectorySet.NavigateReference(96840)) Or
            EmulatorSite.NavigateReference(TextFileLayout.NavigateReference(groupNode), DeviceSite.NavigateReference(20968), DirectorySet.NavigateReference(96844) <> 0) = DirectorySet.NavigateReference(96848)) And
            (If(allowDetails, 1, 0) = DirectorySet.NavigateReference(96852)) Then
            Return
        End If
        ' withDetails comes from a DirectorySet value masked to its low byte. It is replaced below
        ' when groupNode lies under either of two further tags and allowEmpty passes its test.
        withDetails = (DirectorySet.NavigateReference(96856) And &HFF) <> 0
        If ((If(FindAncestor(groupNode, DeviceSite.NavigateReference(21552), DirectorySet.NavigateReference(96860), "") Is Nothing, 1, 0) = DirectorySet.NavigateReference(96864)) Or
            (If(FindAncestor(groupNode, DeviceSite.NavigateReference(21575), DirectorySet.NavigateReference(96868), "") Is Nothing, 1, 0) = DirectorySet.NavigateReference(96872))) And
            (If(allowEmpty, 1, 0) = DirectorySet.NavigateReference(96876)) Then
            withDetails = (DirectorySet.NavigateReference(96880) And &HFF) <> 0
        End If
        kindName = groupType
        Dim viewNodes As XmlNodeList
        Dim viewItem As XmlNode
        Dim xValue As Double
        Dim xNode As XmlNode
        Dim yValue As Double
        Dim yNode, childNode As XmlNode
        Dim createdIds, detailIds As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId)
        Dim anyInside As Boolean
        Dim firstNumber, detailFirst, detailLast, lastNumber As Integer
        Dim isSection As Boolean
        Dim labelState, detailLabelState As Integer
        Dim layoutId As Teigha.DatabaseServices.ObjectId
        Dim visitedPoints, detailPoints As System.Collections.Generic.List(Of ConfigStream)
        Dim itemNodes As XmlNodeList
        Dim labelText, detailLabelText, detailNumber As String
        Dim point, detailPoint As ConfigStream
        Dim detailLayoutId As Teigha.DatabaseServices.ObjectId
        Dim args As Object() = New Object(DirectorySet.NavigateReference(96884) - 1) {}
        args(DirectorySet.NavigateReference(96888)) = DirectorySet.NavigateReference(96892)
        layerName = SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, args, Nothing))
        startNumber = DirectorySet.NavigateReference(96896)
        ' As in ImportViewGroups, ResolveNodeKind sets kindName, nodeKind and layerName.
        ' startNumber becomes nodeKind only for one kindName.
        ResolveNodeKind(sourceDocument, groupNode, "", kindName, nodeKind, layerName)
        args = New Object(DirectorySet.NavigateReference(96900) - 1) {}
        args(DirectorySet.NavigateReference(96904)) = DirectorySet.NavigateReference(96908)
        If EmulatorType.NavigateReference(kindName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(96912) <> 0) Then
            startNumber = nodeKind
        End If
        WindowFactory.AddGroup(kindName)
        ActionTable.TableExists(layerName)
        ' The hide flags and skipAll are built as in ImportViewGroups. Here the early return comes
        ' before the sheet list is built, and both methods run AddGroup and TableExists before it.
        hideA = (GetNodeKind(groupNode) = DirectorySet.NavigateReference(96916)) And (If(TreeNodeEditor.NavigateReference(viewFrame.ReplaceOptions()), 1, 0) = DirectorySet.NavigateReference(96920))
        hideB = (GetNodeKind(groupNode) = DirectorySet.NavigateReference(96924)) And (If(TreeNodeEditor.NavigateReference(viewFrame.PublishStore()), 1, 0) = DirectorySet.NavigateReference(96928))
        hideC = (GetNodeKind(groupNode) = DirectorySet.NavigateReference(96932)) And (If(TreeNodeEditor.NavigateReference(viewFrame.UnregisterEmulator()), 1, 0) = DirectorySet.NavigateReference(96936))
        hideD = (GetNodeKind(groupNode) = DirectorySet.NavigateReference(96940)) And (If(TreeNodeEditor.NavigateReference(viewFrame.DisposeEmulator()), 1, 0) = DirectorySet.NavigateReference(96944))
        isFiltered = hideA Or hideB Or hideC Or hideD
        noneEnabled = (If(TreeNodeEditor.NavigateReference(viewFrame.ReplaceOptions()) Or TreeNodeEditor.NavigateReference(viewFrame.PublishStore()) Or TreeNodeEditor.NavigateReference(viewFrame.UnregisterEmulator()) Or TreeNodeEditor.NavigateReference(viewFrame.DisposeEmulator()), 1, 0) = DirectorySet.NavigateReference(96948))
        skipAll = (If(noneEnabled Or (If(isFiltered, 1, 0) = DirectorySet.NavigateReference(96952)), 1, 0) = DirectorySet.NavigateReference(96956))
        If isFiltered And skipAll Then
            Return
        End If
        ' When the view query, with one fallback, yields a count that passes the test, groupNode
        ' itself is the only sheet. Otherwise each selected node is a sheet. Copying them into
        ' sheetNodes fixes the list before any view is placed.
        viewNodes = VectorResolver.NavigateReference(groupNode, ImageResolver.acu(DirectorySet.NavigateReference(96960), DirectorySet.NavigateReference(96964) <> 0))
        If ConditionScope.NavigateReference(viewNodes) = DirectorySet.NavigateReference(96968) Then
            viewNodes = VectorResolver.NavigateReference(groupNode, DeviceSite.NavigateReference(21017))
        End If
        Dim nodeEnumerator As IEnumerator = Nothing
        If ConditionScope.NavigateReference(viewNodes) = DirectorySet.NavigateReference(96972) Then
            ResourceContext.NavigateReference(sheetNodes, groupNode)
        Else
            Try
                nodeEnumerator = WindowStack.NavigateReference(viewNodes)
                While SelectionAttribute.NavigateReference(nodeEnumerator)
                    childNode = DeploymentResolver.NavigateReference(nodeEnumerator)
                    ResourceContext.NavigateReference(sheetNodes, childNode)
                End While
            Finally
                If TypeOf nodeEnumerator Is IDisposable Then
                    CommandQueue.NavigateReference(TryCast(nodeEnumerator, IDisposable))
                End If
            End Try
        End If
        Dim sheetEnumerator As System.Collections.Generic.List(Of XmlNode).Enumerator = Nothing
        Dim itemEnumerator As IEnumerator = Nothing
        Dim emptyRect As System.Windows.Rect = Nothing
        Dim pointEnumerator As System.Collections.Generic.List(Of ConfigStream).Enumerator = Nothing
        Dim detailPointEnumerator As System.Collections.Generic.List(Of ConfigStream).Enumerator = Nothing
        Dim emptyId As Teigha.DatabaseServices.ObjectId = Nothing
        Try
            sheetEnumerator = FormAttribute.NavigateReference(sheetNodes)
            While EmulatorDesigner.NavigateReference(sheetEnumerator)
                sheetNode = TemplateLayout.NavigateReference(sheetEnumerator)
                ' Each sheet gets four fresh lists: points and created ids for the main block, and
                ' separate ones for the detail block.
                visitedPoints = DeviceLoader.NavigateReference()
                detailPoints = DeviceLoader.NavigateReference()
                createdIds = StoreTable.NavigateReference()
                detailIds = StoreTable.NavigateReference()
                ' Unlike ImportViewGroups, the item query fallbacks here do not depend on fd.
                itemNodes = VectorResolver.NavigateReference(sheetNode, ImageResolver.acu(DirectorySet.NavigateReference(96976), DirectorySet.NavigateReference(96980) <> 0))
                If ConditionScope.NavigateReference(itemNodes) = DirectorySet.NavigateReference(96984) Then
                    itemNodes = VectorResolver.NavigateReference(sheetNode, DeviceSite.NavigateReference(21230))
                End If
                If ConditionScope.NavigateReference(itemNodes) = DirectorySet.NavigateReference(96988) Then
                    itemNodes = VectorResolver.NavigateReference(sheetNode, DeviceSite.NavigateReference(21590))
                End If
                ' visitCount is shared by the main and the detail PlaceView calls, so it counts
                ' both kinds of visits for the sheet.
                visitCount = DirectorySet.NavigateReference(96992)
                pointsOverlap = DirectorySet.NavigateReference(96996) <> 0
                detailOverlap = DirectorySet.NavigateReference(97000) <> 0
                labelState = DirectorySet.NavigateReference(97004)
                detailLabelState = DirectorySet.NavigateReference(97008)
                labelText = ""
                detailLabelText = ""
                firstNumber = DirectorySet.NavigateReference(97012)
                lastNumber = DirectorySet.NavigateReference(97016)
                detailFirst = DirectorySet.NavigateReference(97020)
                detailLast = DirectorySet.NavigateReference(97024)
                anyInside = DirectorySet.NavigateReference(97028) <> 0
                Try
                    itemEnumerator = WindowStack.NavigateReference(itemNodes)
                    While SelectionAttribute.NavigateReference(itemEnumerator)
                        viewItem = DeploymentResolver.NavigateReference(itemEnumerator)
                        ' The stop check ends the whole method. Sheets already finished keep their
                        ' blocks, and the current sheet gets none.
                        If EmulatorType.NavigateReference(DiskFactory.ez, DirectorySet.NavigateReference(97032) <> 0, DirectorySet.NavigateReference(97036) <> 0) Then
                            Return
                        End If
                        ' BuildNodePath runs for an item while nodePath passes the empty-string
                        ' test. nodePath is a ByVal copy, so a path built here is kept for later
                        ' items and for this call's WriteViewportData only.
                        If EmulatorSite.NavigateReference(nodePath, "", DirectorySet.NavigateReference(97040) <> 0) = DirectorySet.NavigateReference(97044) Then
                            BuildNodePath(viewItem, nodePath)
                        End If
                        positionNode = ImageSettings.NavigateReference(viewItem, ImageResolver.acu(DirectorySet.NavigateReference(97048), DirectorySet.NavigateReference(97052) <> 0))
                        If positionNode Is Nothing Then
                            positionNode = ImageSettings.NavigateReference(viewItem, DeviceSite.NavigateReference(21619))
                        End If
                        ' detailNode decides the call pattern. Without it, the item is placed
                        ' normally. With it, the item is placed only if positionNode exists, with
                        ' the detail's coordinates passed as text, and the returned label becomes
                        ' detailNumber.
                        detailNode = ImageSettings.NavigateReference(viewItem, DeviceSite.NavigateReference(21646))
                        detailNumber = ""
                        If detailNode Is Nothing Then
                            ' storeCoordinates is a DirectorySet value here rather than a caller
                            ' setting.
                            PlaceView(skipAll, anyInside, viewFrame, positionNode, numbering, nextViewNumber, nextDetailNumber, placedViews, nodeKind, primaryMenu, secondaryMenu, kindName, labelState, labelText, firstNumber, lastNumber, startNumber, createdIds, nextIndex, visitedPoints, pointsOverlap, visitCount, itemNodes, "", "", Nothing, "", DirectorySet.NavigateReference(97056) <> 0, checkVisible)
                        ElseIf positionNode IsNot Nothing Then
                            xNode = ImageSettings.NavigateReference(detailNode, ImageResolver.acu(DirectorySet.NavigateReference(97060), DirectorySet.NavigateReference(97064) <> 0))
                            If xNode IsNot Nothing Then
                                ' Detail coordinates pass through AddinManager.PublishBuilder and
                                ' ContextEventArgs. CommandInvoker turns them back into text for
                                ' PlaceView's xText and yText.
                                xValue = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(ActivityTable.NavigateReference(xNode)))
                            End If
                            yNode = ImageSettings.NavigateReference(detailNode, ImageResolver.acu(DirectorySet.NavigateReference(97068), DirectorySet.NavigateReference(97072) <> 0))
                            If yNode IsNot Nothing Then
                                yValue = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(ActivityTable.NavigateReference(yNode)))
                            End If
                            detailNumber = PlaceView(skipAll, anyInside, viewFrame, positionNode, numbering, nextViewNumber, nextDetailNumber, placedViews, nodeKind, primaryMenu, secondaryMenu, kindName, labelState, labelText, firstNumber, lastNumber, startNumber, createdIds, nextIndex, visitedPoints, pointsOverlap, visitCount, itemNodes, CommandInvoker.NavigateReference(xValue), CommandInvoker.NavigateReference(yValue), Nothing, "", DirectorySet.NavigateReference(97076) <> 0, checkVisible)
                        End If
                        ' The detail call uses positionNode as ownerNode and detailNumber as
                        ' fallbackNumber, a DirectorySet kind, a fetched group type and the detail
                        ' accumulators. If detailNode is Nothing, PlaceView returns at once and
                        ' records nothing.
                        If withDetails Then
                            args = New Object(DirectorySet.NavigateReference(97084) - 1) {}
                            args(DirectorySet.NavigateReference(97088)) = DirectorySet.NavigateReference(97092)
                            PlaceView(skipAll, anyInside, viewFrame, detailNode, numbering, nextViewNumber, nextDetailNumber, placedViews, DirectorySet.NavigateReference(97080), primaryMenu, secondaryMenu, NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing)), detailLabelState, detailLabelText, detailFirst, detailLast, startNumber, detailIds, nextIndex, detailPoints, detailOverlap, visitCount, itemNodes, "", "", positionNode, detailNumber, DirectorySet.NavigateReference(97096) <> 0, checkVisible)
                        End If
                        ' AddinManager.acd runs once per item, after both placements.
                        AddinManager.acd()
                    End While
                Finally
                    If TypeOf itemEnumerator Is IDisposable Then
                        CommandQueue.NavigateReference(TryCast(itemEnumerator, IDisposable))
                    End If
                End Try
                If anyInside Then
                    If AddinFactory.NavigateReference(viewFrame.previewRegion, emptyRect) Then
                        Try
                            pointEnumerator = SymbolScope.NavigateReference(visitedPoints)
                            While FormList.NavigateReference(pointEnumerator)
                                point = DirectoryLoader.NavigateReference(pointEnumerator)
                                CloseToolbox(minPoint, maxPoint, point.pathPosition, point.uriCache)
                            End While
                        Finally
                            pointEnumerator.Dispose()
                        End Try
                        ' Detail points extend the same bounds, but only when withDetails is set.
                        If withDetails Then
                            Try
                                detailPointEnumerator = SymbolScope.NavigateReference(detailPoints)
                                While FormList.NavigateReference(detailPointEnumerator)
                                    detailPoint = DirectoryLoader.NavigateReference(detailPointEnumerator)
                                    CloseToolbox(minPoint, maxPoint, detailPoint.pathPosition, detailPoint.uriCache)
                                End While
                            Finally
                                detailPointEnumerator.Dispose()
                            End Try
                        End If
                    End If
                    ' A filtered sheet has extended the bounds but builds neither block.
                    If isFiltered Then
                        Continue While
                    End If
                    ' This block uses pointsOverlap directly, whereas ImportViewGroups can replace
                    ' it with a fixed value.
                    layoutId = DatabaseStack.CloseToolbox(visitedPoints, layerName, nodeKind, pointsOverlap)
                    args = New Object(DirectorySet.NavigateReference(97100) - 1) {}
                    args(DirectorySet.NavigateReference(97104)) = DirectorySet.NavigateReference(97108)
                    If EmulatorType.NavigateReference(kindName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(97112) <> 0) Then
                        DatabaseResolver.NavigateReference(secondaryLayoutIds, layoutId)
                    End If
                    UpdateReferenceAttributes(createdIds, kindName, layoutId)
                    isSection = DirectorySet.NavigateReference(97116) <> 0
                    If EmulatorSite.NavigateReference(Memory.NavigateReference(Resource.NavigateReference(EditorSite.NavigateReference(groupNode))), DeviceSite.NavigateReference(21539), DirectorySet.NavigateReference(97120) <> 0) = DirectorySet.NavigateReference(97124) Or
                        EmulatorSite.NavigateReference(Memory.NavigateReference(Resource.NavigateReference(EditorSite.NavigateReference(groupNode))), DeviceSite.NavigateReference(17065), DirectorySet.NavigateReference(97128) <> 0) = DirectorySet.NavigateReference(97132) Then
                        isSection = DirectorySet.NavigateReference(97136) <> 0
                    End If
                    ' WriteViewportData receives Config's list as noteLines, DirectorySet.zv as
                    ' scaleValue and a DirectorySet group index, not the caller's values.
                    WriteViewportData(layoutId, titleText, subtitleText, scaleText, nodePath, QueueOptions.NavigateReference(sheetNumber), sheetValue, prefixText, suffixText, nodeKind, QueueOptions.NavigateReference(labelState), labelText, firstNumber, lastNumber, Config.NavigateReference(), DirectorySet.zv(97140), DirectorySet.NavigateReference(97148), isSection, DirectorySet.NavigateReference(97152), layoutTag)
                    ' The block joins kindName's group under the same two tags that can change
                    ' withDetails. Otherwise it joins one of two fetched groups, chosen by whether
                    ' groupNode lies under DeviceSite(21673).
                    If (If(FindAncestor(groupNode, DeviceSite.NavigateReference(21552), DirectorySet.NavigateReference(97156), "") Is Nothing, 1, 0) = DirectorySet.NavigateReference(97160)) Or
                        (If(FindAncestor(groupNode, DeviceSite.NavigateReference(21575), DirectorySet.NavigateReference(97164), "") Is Nothing, 1, 0) = DirectorySet.NavigateReference(97168)) Then
                        WindowFactory.MoveToGroup(kindName, Nothing, layoutId)
                    ElseIf FindAncestor(groupNode, DeviceSite.NavigateReference(21673), DirectorySet.NavigateReference(97172), "") IsNot Nothing Then
                        args = New Object(DirectorySet.NavigateReference(97176) - 1) {}
                        args(DirectorySet.NavigateReference(97180)) = DirectorySet.NavigateReference(97184)
                        WindowFactory.MoveToGroup(NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing)), Nothing, layoutId)
                    Else
                        args = New Object(DirectorySet.NavigateReference(97188) - 1) {}
                        args(DirectorySet.NavigateReference(97192)) = DirectorySet.NavigateReference(97196)
                        WindowFactory.MoveToGroup(NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing)), Nothing, layoutId)
                    End If
                    ' The id is recorded only when it passes both ProjectLoader comparisons, first
                    ' against a default ObjectId and then against EmulatorEditor's value. Here it
                    ' always goes under the 18638 key.
                    If ProjectLoader.NavigateReference(layoutId, emptyId) Then
                        If ProjectLoader.NavigateReference(layoutId, EmulatorEditor.NavigateReference()) Then
                            DatabaseResolver.NavigateReference(ProcessManager.NavigateReference(layoutIdsByKind, DeviceSite.NavigateReference(18638)), layoutId)
                            DatabaseResolver.NavigateReference(createdLayoutIds, layoutId)
                        End If
                    End If
                    If withDetails Then
                        ' A detail block needs withDetails and a detailPoints count above a
                        ' DirectorySet value. It is built on the same layer with a DirectorySet
                        ' kind and overlap flag, and it gets its own reference attributes and
                        ' viewport data.
                        If PluginProvider.NavigateReference(detailPoints) > DirectorySet.NavigateReference(97200) Then
                            detailLayoutId = DatabaseStack.CloseToolbox(detailPoints, layerName, DirectorySet.NavigateReference(97204), detailOverlap)
                            args = New Object(DirectorySet.NavigateReference(97208) - 1) {}
                            args(DirectorySet.NavigateReference(97212)) = DirectorySet.NavigateReference(97216)
                            UpdateReferenceAttributes(detailIds, NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing)), detailLayoutId)
                            WriteViewportData(detailLayoutId, titleText, subtitleText, scaleText, nodePath, QueueOptions.NavigateReference(sheetNumber), sheetValue, prefixText, suffixText, DirectorySet.NavigateReference(97220), QueueOptions.NavigateReference(detailLabelState), detailLabelText, detailFirst, detailLast, Config.NavigateReference(), DirectorySet.zv(97224), DirectorySet.NavigateReference(97232), DirectorySet.NavigateReference(97236) <> 0, DirectorySet.NavigateReference(97240), layoutTag)
                            args = New Object(DirectorySet.NavigateReference(97244) - 1) {}
                            args(DirectorySet.NavigateReference(97248)) = DirectorySet.NavigateReference(97252)
                            ' The detail block joins two fetched groups, in this order.
                            WindowFactory.MoveToGroup(NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing)), Nothing, detailLayoutId)
                            args = New Object(DirectorySet.NavigateReference(97256) - 1) {}
                            args(DirectorySet.NavigateReference(97260)) = DirectorySet.NavigateReference(97264)
                            WindowFactory.MoveToGroup(NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing)), Nothing, detailLayoutId)
                            If ProjectLoader.NavigateReference(detailLayoutId, emptyId) Then
                                If ProjectLoader.NavigateReference(detailLayoutId, EmulatorEditor.NavigateReference()) Then
                                    ' Detail ids go under the 18645 key and into createdLayoutIds
                                    ' after the same two ProjectLoader comparisons.
                                    DatabaseResolver.NavigateReference(ProcessManager.NavigateReference(layoutIdsByKind, DeviceSite.NavigateReference(18645)), detailLayoutId)
                                    DatabaseResolver.NavigateReference(createdLayoutIds, detailLayoutId)
                                End If
                            End If
                        End If
                    End If
                    ' Cleanup calls receive this sheet's lists; detailIds is not passed on.
                    ClientEventArgs.NavigateReference(createdIds)
                    AddinLayout.NavigateReference(visitedPoints)
                    AddinLayout.NavigateReference(detailPoints)
                End If
            End While
        Finally
            ' sheetEnumerator is a structure, so Dispose needs no Nothing check.
            sheetEnumerator.Dispose()
        End Try
    End Sub

    'Build the folder path of a node from the names of its parents
    Private Sub BuildNodePath(ByVal node As XmlNode, ByRef path As String)
        Try
            ' nodeName is the value of node's DeviceSite(21704) attribute, read through
            ' VectorProvider, Network and BitmapDesigner. Any exception while reading it is
            ' handled by the Catch, which moves on to the parent.
            Dim nodeName As String = BitmapDesigner.NavigateReference(Network.NavigateReference(VectorProvider.NavigateReference(node), DeviceSite.NavigateReference(21704)))
            ' A DeviceSite(3768) separator is appended unless the last character already has the
            ' code tested here, so each name put in front of path ends with one separator.
            If AscW(ToolbarSerializer.NavigateReference(nodeName, DomainStream.NavigateReference(nodeName) - DirectorySet.NavigateReference(97268))) <> DirectorySet.NavigateReference(97272) Then
                nodeName = MenuType.NavigateReference(nodeName, DeviceSite.NavigateReference(3768))
            End If
            ' Puts nodeName, ending in the separator, in front of path.
            path = MenuType.NavigateReference(nodeName, path)
            ' Recursion stops once the count of one character in path, converted back from text,
            ' reaches DirectorySet.zv. For a node N with parent P, path first gets N's name and
            ' separator in front, then P's in front of that, and so on up the tree.
            If FileInfo.NavigateReference(NavigateReference(path, ChrW(DirectorySet.NavigateReference(97276)))) >= DirectorySet.zv(97280) Then
                Return
            End If
            BuildNodePath(StoreOptions.NavigateReference(node), path)
        Catch ex As Exception
            ' A failure for this node skips its name and continues with the parent; with no
            ' parent, the path built so far is kept.
            If StoreOptions.NavigateReference(node) IsNot Nothing Then
                BuildNodePath(StoreOptions.NavigateReference(node), path)
            End If
        End Try
    End Sub

    'Resolve the file path of a node, trying the parents when it fails
    Private Sub ResolveNodePath(ByVal node As XmlNode, ByRef path As String, ByRef attempts As Integer)
        Dim folderText As String
        Dim fileText As String = Nothing
        Try
            folderText = ""
            ' fileText starts from the DeviceSite(21735) attribute. CommandEditor then rebuilds it
            ' from the grandparent's DeviceSite(21704) attribute, two DeviceSite strings and the
            ' value just read.
            If Network.NavigateReference(VectorProvider.NavigateReference(node), DeviceSite.NavigateReference(21735)) IsNot Nothing Then
                fileText = BitmapDesigner.NavigateReference(Network.NavigateReference(VectorProvider.NavigateReference(node), DeviceSite.NavigateReference(21735)))
                fileText = CommandEditor.NavigateReference(BitmapDesigner.NavigateReference(Network.NavigateReference(VectorProvider.NavigateReference(StoreOptions.NavigateReference(StoreOptions.NavigateReference(node))), DeviceSite.NavigateReference(21704))), DeviceSite.NavigateReference(5897), fileText, DeviceSite.NavigateReference(9256))
            End If
            ' A DeviceSite(21762) attribute replaces any value from the step above.
            If Network.NavigateReference(VectorProvider.NavigateReference(node), DeviceSite.NavigateReference(21762)) IsNot Nothing Then
                fileText = BitmapDesigner.NavigateReference(Network.NavigateReference(VectorProvider.NavigateReference(node), DeviceSite.NavigateReference(21762)))
            End If
            ' As a last choice, the DeviceSite(21775) attribute is used when fileText passes the
            ' empty test.
            If EmulatorSite.NavigateReference(fileText, "", DirectorySet.NavigateReference(97288) <> 0) = DirectorySet.NavigateReference(97292) Then
                fileText = BitmapDesigner.NavigateReference(Network.NavigateReference(VectorProvider.NavigateReference(node), DeviceSite.NavigateReference(21775)))
            End If
            ' A fileText that already contains enough of one character, by the same
            ' count-and-compare scheme as BuildNodePath, is returned as the full path.
            If FileInfo.NavigateReference(NavigateReference(fileText, ChrW(DirectorySet.NavigateReference(97296)))) >= DirectorySet.zv(97300) Then
                path = fileText
                Return
            End If
            ' The folder comes from the grandparent's DeviceSite(21796) entry when present,
            ' otherwise from the parent's, and is converted by StubStack.
            If PackageEventArgs.NavigateReference(StoreOptions.NavigateReference(StoreOptions.NavigateReference(node)), DeviceSite.NavigateReference(21796)) IsNot Nothing Then
                folderText = StubStack.NavigateReference(PackageEventArgs.NavigateReference(StoreOptions.NavigateReference(StoreOptions.NavigateReference(node)), DeviceSite.NavigateReference(21796)))
            Else
                folderText = StubStack.NavigateReference(PackageEventArgs.NavigateReference(StoreOptions.NavigateReference(node), DeviceSite.NavigateReference(21796)))
            End If
            ' When DiskHelper's test on fileText and folderText holds, fileText alone becomes the
            ' path.
            If DiskHelper.NavigateReference(fileText, folderText) Then
                path = fileText
                Return
            End If
            ' Otherwise a DeviceSite(3768) separator is put in front of fileText when the
            ' character tested at a fixed position lacks the expected code, and the folder is
            ' prepended.
            If AscW(ToolbarSerializer.NavigateReference(fileText, DirectorySet.NavigateReference(97308))) <> DirectorySet.NavigateReference(97312) Then
                fileText = MenuType.NavigateReference(DeviceSite.NavigateReference(3768), fileText)
            End If
            path = MenuType.NavigateReference(folderText, fileText)
        Catch ex As Exception
            ' attempts is ByRef, so it accumulates across the retries on parent nodes. Reaching
            ' the DirectorySet limit stops the climb and leaves path as it was.
            attempts = attempts + DirectorySet.NavigateReference(97316)
            If attempts = DirectorySet.NavigateReference(97320) Then
                Return
            End If
            If StoreOptions.NavigateReference(node) IsNot Nothing Then
                ResolveNodePath(StoreOptions.NavigateReference(node), path, attempts)
            End If
        End Try
    End Sub

    'Count the occurrences of a character in a text
    Friend Function NavigateReference(ByVal text As String, ByVal symbol As Char) As String
        ' Walks positions from one DirectorySet bound to the text length less another and compares
        ' ToolbarSerializer's character at each with symbol. The total goes back as text through
        ' QueueOptions, and callers convert it again with FileInfo.
        Dim count As Integer = DirectorySet.NavigateReference(97324)
        Dim position As Integer
        For position = DirectorySet.NavigateReference(97328) To DomainStream.NavigateReference(text) - DirectorySet.NavigateReference(97332) Step DirectorySet.NavigateReference(97340)
            If ToolbarSerializer.NavigateReference(text, position) = symbol Then
                count = count + DirectorySet.NavigateReference(97336)
            End If
        Next
        Return QueueOptions.NavigateReference(count)
    End Function

    'Place one view and return its label when it was created
    Private Function PlaceView(ByVal skipAll As Boolean, ByRef anyInside As Boolean, ByVal viewFrame As ViewQueue, ByVal viewNode As XmlNode, _
            ByVal numbering As System.Windows.Forms.DialogResult, ByRef nextViewNumber As Integer, ByRef nextDetailNumber As Integer, _
            ByRef placedViews As System.Collections.Generic.List(Of ConfigStream), ByVal sheetKind As Integer, _
            ByVal primaryMenu As System.Collections.Generic.List(Of MenuItemDictionary), ByVal secondaryMenu As System.Collections.Generic.List(Of MenuItemDictionary), _
            ByVal groupType As String, ByRef labelState As Integer, ByRef labelText As String, ByRef firstNumber As Long, ByRef lastNumber As Long, _
            ByVal sourceKind As Integer, ByRef createdIds As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId), ByRef createdCount As Long, _
            ByRef visitedPoints As System.Collections.Generic.List(Of ConfigStream), ByRef pointsOverlap As Boolean, ByRef visitCount As Long, _
            ByRef siblingNodes As XmlNodeList, Optional ByVal xText As String = "", Optional ByVal yText As String = "", _
            Optional ByVal ownerNode As XmlNode = Nothing, Optional ByVal fallbackNumber As String = "", _
            Optional ByVal storeCoordinates As Boolean = False, Optional ByVal allowDetail As Boolean = True) As String
        Dim viewId As Teigha.DatabaseServices.ObjectId
        Dim scaleName, secondaryName, primaryName As String
        Dim usedFallback As Boolean
        Dim viewNumber As Long
        Dim viewLabel, numberPrefix As String
        Dim result As String = ""
        ' usedFallback records whether the number came from fallbackNumber. When placement fails,
        ' it decides whether nextViewNumber is pulled back to that number.
        usedFallback = DirectorySet.NavigateReference(97344) <> 0
        Dim viewTitle As String
        Dim xValue As Double
        Dim xNode As XmlNode
        Dim yValue As Double
        Dim valueNode As XmlNode
        Dim canPlace As Boolean
        Dim detailRef As XmlNode
        Dim isDetail As Boolean
        Dim numberSource As XmlNode
        Dim menuIndex, otherIndex As Integer
        Dim parentName As String
        Dim placedView, pointRecord As ConfigStream
        Dim emptyRect As System.Windows.Rect = Nothing
        Dim testPoint As System.Windows.Point = Nothing
        Dim args As Object()
        ' A Nothing viewNode returns an empty string at once: nothing is placed, no point is
        ' recorded and visitCount does not move.
        If viewNode IsNot Nothing Then
            viewNumber = DirectorySet.NavigateReference(97348)
            numberPrefix = ""
            scaleName = ""
            viewTitle = ""
            primaryName = ""
            secondaryName = ""
            ' x and y come from child nodes, each with one fallback selection. A missing node
            ' leaves the coordinate at 0, the default of a Double local.
            xNode = ImageSettings.NavigateReference(viewNode, ImageResolver.acu(DirectorySet.NavigateReference(97352), DirectorySet.NavigateReference(97356) <> 0))
            valueNode = ImageSettings.NavigateReference(viewNode, ImageResolver.acu(DirectorySet.NavigateReference(97360), DirectorySet.NavigateReference(97364) <> 0))
            If xNode Is Nothing Then
                xNode = ImageSettings.NavigateReference(viewNode, DeviceSite.NavigateReference(21825))
            End If
            If valueNode Is Nothing Then
                valueNode = ImageSettings.NavigateReference(viewNode, DeviceSite.NavigateReference(21832))
            End If
            If xNode IsNot Nothing Then
                xValue = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(ActivityTable.NavigateReference(xNode)))
            End If
            If valueNode IsNot Nothing Then
                yValue = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(ActivityTable.NavigateReference(valueNode)))
            End If
            ' canPlace starts from a DirectorySet value. It changes when the point lies outside a
            ' set preview region or the ShowView toggle fails. anyInside is set on the other
            ' outcome, or when no region is set, before the ShowView test, so a hidden view still
            ' counts as inside for its group.
            canPlace = DirectorySet.NavigateReference(97368) <> 0
            If Not AddinFactory.NavigateReference(viewFrame.previewRegion, emptyRect) Then
                ActivityToken.NavigateReference(testPoint, xValue, yValue)
                If Not Selection.NavigateReference(viewFrame.previewRegion, testPoint) Then
                    canPlace = DirectorySet.NavigateReference(97372) <> 0
                Else
                    anyInside = DirectorySet.NavigateReference(97376) <> 0
                End If
            Else
                anyInside = DirectorySet.NavigateReference(97380) <> 0
            End If
            If Not TreeNodeEditor.NavigateReference(viewFrame.ShowView()) Then
                canPlace = DirectorySet.NavigateReference(97384) <> 0
            End If
            ' Creating the view needs canPlace and a test of skipAll. The point bookkeeping after
            ' this block runs whatever happens here.
            If canPlace And (If(skipAll, 1, 0) = DirectorySet.NavigateReference(97388)) Then
                isDetail = DirectorySet.NavigateReference(97392) <> 0
                ' The detail reference is looked up by DeviceSite(21839) first and
                ' ImageResolver.acu second.
                detailRef = ImageSettings.NavigateReference(viewNode, DeviceSite.NavigateReference(21839))
                If detailRef Is Nothing Then
                    detailRef = ImageSettings.NavigateReference(viewNode, ImageResolver.acu(DirectorySet.NavigateReference(97396), DirectorySet.NavigateReference(97400) <> 0))
                End If
                ' ResourceInvoker joins the reference test, the numbering mode, a groupType
                ' comparison and allowDetail, and IconAttribute turns the result into a Boolean.
                Dim detailCheck As Object = (If(detailRef Is Nothing, 1, 0) = DirectorySet.NavigateReference(97404)) And (If(numbering = DirectorySet.NavigateReference(97408), 1, 0) = DirectorySet.NavigateReference(97412))
                args = New Object(DirectorySet.NavigateReference(97416) - 1) {}
                args(DirectorySet.NavigateReference(97420)) = DirectorySet.NavigateReference(97424)
                If IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(ResourceInvoker.NavigateReference(detailCheck, DockingPaneSite.NavigateReference(groupType, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(97428) <> 0)), allowDetail)) Then
                    isDetail = DirectorySet.NavigateReference(97432) <> 0
                End If
                ' In one numbering mode the number is read from the view, or from ownerNode when
                ' given, and then from its parent. Otherwise views and details keep separate
                ' running counters.
                If numbering = DirectorySet.NavigateReference(97436) Then
                    numberSource = viewNode
                    If ownerNode IsNot Nothing Then
                        numberSource = ownerNode
                    End If
                    valueNode = ImageSettings.NavigateReference(numberSource, ImageResolver.acu(DirectorySet.NavigateReference(97440), DirectorySet.NavigateReference(97444) <> 0))
                    If valueNode Is Nothing Then
                        valueNode = ImageSettings.NavigateReference(numberSource, DeviceSite.NavigateReference(21864))
                    End If
                    If valueNode Is Nothing Then
                        valueNode = ImageSettings.NavigateReference(numberSource, DeviceSite.NavigateReference(21893))
                    End If
                    If valueNode IsNot Nothing Then
                        viewNumber = XmlFileSettings.NavigateReference(ActivityTable.NavigateReference(valueNode))
                    Else
                        ' Without a number child, two selections on numberSource's parent are
                        ' tried and read through MethodFactory instead of ActivityTable. If both
                        ' fail, a DirectorySet default is used.
                        valueNode = ImageSettings.NavigateReference(StoreOptions.NavigateReference(numberSource), DeviceSite.NavigateReference(21922))
                        If valueNode Is Nothing Then
                            valueNode = ImageSettings.NavigateReference(StoreOptions.NavigateReference(numberSource), DeviceSite.NavigateReference(21941))
                        End If
                        If valueNode IsNot Nothing Then
                            viewNumber = XmlFileSettings.NavigateReference(MethodFactory.NavigateReference(valueNode))
                        Else
                            viewNumber = DirectorySet.NavigateReference(97448)
                        End If
                    End If
                ElseIf Not isDetail Then
                    ' When nextViewNumber is at its DirectorySet sentinel, the number is taken
                    ' from placedViews and sheetKind through AddinManager.ee and ToolboxStream.
                    If nextViewNumber = DirectorySet.NavigateReference(97452) Then
                        viewNumber = ToolboxStream.NavigateReference(AddinManager.ee.NavigateReference(placedViews, sheetKind, DirectorySet.NavigateReference(97456) <> 0, DirectorySet.NavigateReference(97460), DirectorySet.NavigateReference(97464) <> 0))
                    ElseIf DatabaseDictionary.NavigateReference(CObj(fallbackNumber)) And (If(ownerNode Is Nothing, 1, 0) = DirectorySet.NavigateReference(97468)) Then
                        viewNumber = XmlFileSettings.NavigateReference(fallbackNumber)
                        usedFallback = DirectorySet.NavigateReference(97472) <> 0
                    Else
                        viewNumber = nextViewNumber
                    End If
                ElseIf nextDetailNumber = DirectorySet.NavigateReference(97476) Then
                    viewNumber = ToolboxStream.NavigateReference(AddinManager.ee.NavigateReference(placedViews))
                Else
                    viewNumber = nextDetailNumber
                End If
                valueNode = ImageSettings.NavigateReference(viewNode, ImageResolver.acu(DirectorySet.NavigateReference(97480), DirectorySet.NavigateReference(97484) <> 0))
                If valueNode Is Nothing Then
                    valueNode = ImageSettings.NavigateReference(viewNode, DeviceSite.NavigateReference(21958))
                End If
                If valueNode Is Nothing Then
                    valueNode = ImageSettings.NavigateReference(viewNode, DeviceSite.NavigateReference(21993))
                End If
                Dim scaleNumber As Double
                ' A numeric scale is converted to Double and back through CommandInvoker, so the
                ' stored text is CommandInvoker's formatting of the number. Non-numeric text is
                ' kept as it is.
                If valueNode IsNot Nothing Then
                    If DatabaseDictionary.NavigateReference(CObj(ActivityTable.NavigateReference(valueNode))) Then
                        scaleNumber = ContextEventArgs.NavigateReference(ActivityTable.NavigateReference(valueNode))
                        scaleName = CommandInvoker.NavigateReference(scaleNumber)
                    Else
                        scaleName = ActivityTable.NavigateReference(valueNode)
                    End If
                End If
                valueNode = ImageSettings.NavigateReference(viewNode, ImageResolver.acu(DirectorySet.NavigateReference(97488), DirectorySet.NavigateReference(97492) <> 0))
                If valueNode Is Nothing Then
                    valueNode = ImageSettings.NavigateReference(viewNode, DeviceSite.NavigateReference(22028))
                End If
                If valueNode Is Nothing Then
                    valueNode = ImageSettings.NavigateReference(viewNode, DeviceSite.NavigateReference(22061))
                End If
                Dim menuEntry, matchEntry As MenuItemDictionary
                ' An explicit type child maps one of three DeviceSite texts to a matching
                ' DeviceSite name, and any other text to a default name. secondaryName stays empty
                ' on this path.
                If valueNode IsNot Nothing Then
                    If EmulatorSite.NavigateReference(ActivityTable.NavigateReference(valueNode), DeviceSite.NavigateReference(2878), DirectorySet.NavigateReference(97496) <> 0) = DirectorySet.NavigateReference(97500) Then
                        primaryName = DeviceSite.NavigateReference(2839)
                    ElseIf EmulatorSite.NavigateReference(ActivityTable.NavigateReference(valueNode), DeviceSite.NavigateReference(2954), DirectorySet.NavigateReference(97504) <> 0) = DirectorySet.NavigateReference(97508) Then
                        primaryName = DeviceSite.NavigateReference(2903)
                    ElseIf EmulatorSite.NavigateReference(ActivityTable.NavigateReference(valueNode), DeviceSite.NavigateReference(3024), DirectorySet.NavigateReference(97512) <> 0) = DirectorySet.NavigateReference(97516) Then
                        primaryName = DeviceSite.NavigateReference(2979)
                    Else
                        primaryName = DeviceSite.NavigateReference(3049)
                    End If
                Else
                    ' Without that child, primaryMenu and then secondaryMenu are searched for the
                    ' first entry whose value fetched through AddinContext equals the view number
                    ' as text. Each loop stops at its first match, so later duplicates in a menu
                    ' are ignored.
                    For menuIndex = DirectorySet.NavigateReference(97520) To ActivatorAttribute.NavigateReference(primaryMenu) - DirectorySet.NavigateReference(97524) Step DirectorySet.NavigateReference(97556)
                        menuEntry = StubCollection.NavigateReference(primaryMenu, menuIndex)
                        args = New Object(DirectorySet.NavigateReference(97528) - 1) {}
                        args(DirectorySet.NavigateReference(97532)) = DirectorySet.NavigateReference(97536)
                        If EmulatorType.NavigateReference(AddinContext.NavigateReference(menuEntry.r, args, Nothing), ActivatorHelper.NavigateReference(viewNumber), DirectorySet.NavigateReference(97540) <> 0) Then
                            matchEntry = StubCollection.NavigateReference(primaryMenu, menuIndex)
                            args = New Object(DirectorySet.NavigateReference(97544) - 1) {}
                            args(DirectorySet.NavigateReference(97548)) = DirectorySet.NavigateReference(97552)
                            primaryName = NodeConverter.NavigateReference(AddinContext.NavigateReference(matchEntry.r, args, Nothing))
                            Exit For
                        End If
                    Next
                    For otherIndex = DirectorySet.NavigateReference(97560) To ActivatorAttribute.NavigateReference(secondaryMenu) - DirectorySet.NavigateReference(97564) Step DirectorySet.NavigateReference(97596)
                        matchEntry = StubCollection.NavigateReference(secondaryMenu, otherIndex)
                        args = New Object(DirectorySet.NavigateReference(97568) - 1) {}
                        args(DirectorySet.NavigateReference(97572)) = DirectorySet.NavigateReference(97576)
                        If EmulatorType.NavigateReference(AddinContext.NavigateReference(matchEntry.r, args, Nothing), ActivatorHelper.NavigateReference(viewNumber), DirectorySet.NavigateReference(97580) <> 0) Then
                            menuEntry = StubCollection.NavigateReference(secondaryMenu, otherIndex)
                            args = New Object(DirectorySet.NavigateReference(97584) - 1) {}
                            args(DirectorySet.NavigateReference(97588)) = DirectorySet.NavigateReference(97592)
                            secondaryName = NodeConverter.NavigateReference(AddinContext.NavigateReference(menuEntry.r, args, Nothing))
                            Exit For
                        End If
                    Next
                End If
                ' The title comes from one of three child selections and stays empty when none
                ' exists.
                valueNode = ImageSettings.NavigateReference(viewNode, ImageResolver.acu(DirectorySet.NavigateReference(97600), DirectorySet.NavigateReference(97604) <> 0))
                If valueNode Is Nothing Then
                    valueNode = ImageSettings.NavigateReference(viewNode, DeviceSite.NavigateReference(22104))
                End If
                If valueNode Is Nothing Then
                    valueNode = ImageSettings.NavigateReference(viewNode, DeviceSite.NavigateReference(22137))
                End If
                If valueNode IsNot Nothing Then
                    viewTitle = ActivityTable.NavigateReference(valueNode)
                End If
                ' numberPrefix is read in the reading mode or for details, from the same
                ' DeviceSite(21839) child that can also serve as detail reference.
                If numbering = DirectorySet.NavigateReference(97608) Or isDetail Then
                    valueNode = ImageSettings.NavigateReference(viewNode, ImageResolver.acu(DirectorySet.NavigateReference(97612), DirectorySet.NavigateReference(97616) <> 0))
                    If valueNode Is Nothing Then
                        valueNode = ImageSettings.NavigateReference(viewNode, DeviceSite.NavigateReference(21839))
                    End If
                    If valueNode IsNot Nothing Then
                        numberPrefix = ActivityTable.NavigateReference(valueNode)
                    End If
                End If
                ' viewLabel is the number as text. numberPrefix goes in front only when viewNumber
                ' is not at the DirectorySet value tested here and groupType matches one of two
                ' fetched strings.
                viewLabel = ActivatorHelper.NavigateReference(viewNumber)
                If viewNumber = DirectorySet.NavigateReference(97620) Then
                    viewLabel = ActivatorHelper.NavigateReference(viewNumber)
                Else
                    args = New Object(DirectorySet.NavigateReference(97624) - 1) {}
                    args(DirectorySet.NavigateReference(97628)) = DirectorySet.NavigateReference(97632)
                    Dim firstKind As Object = DockingPaneSite.NavigateReference(groupType, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(97636) <> 0)
                    args = New Object(DirectorySet.NavigateReference(97640) - 1) {}
                    args(DirectorySet.NavigateReference(97644)) = DirectorySet.NavigateReference(97648)
                    If IconAttribute.NavigateReference(XmlFileType.NavigateReference(firstKind, DockingPaneSite.NavigateReference(groupType, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(97652) <> 0))) Then
                        viewLabel = MenuType.NavigateReference(numberPrefix, ActivatorHelper.NavigateReference(viewNumber))
                    End If
                End If
                ' Placement needs validNumber together with a DeploymentStream test on groupType,
                ' joined by ResourceInvoker.
                Dim validNumber As Object = (If(viewNumber < DirectorySet.NavigateReference(97656), 1, 0) = DirectorySet.NavigateReference(97660))
                args = New Object(DirectorySet.NavigateReference(97664) - 1) {}
                args(DirectorySet.NavigateReference(97668)) = DirectorySet.NavigateReference(97672)
                If IconAttribute.NavigateReference(ResourceInvoker.NavigateReference(validNumber, DeploymentStream.NavigateReference(groupType, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(97676) <> 0))) Then
                    ' labelState is changed for any label that DatabaseDictionary rejects. Nothing
                    ' in this method sets it back.
                    If Not DatabaseDictionary.NavigateReference(CObj(viewLabel)) Then
                        labelState = DirectorySet.NavigateReference(97680)
                    End If
                    ' labelText takes a scale name only while it passes the empty test, so the
                    ' group label reflects an early view's scale, not the last one.
                    If EmulatorSite.NavigateReference(labelText, "", DirectorySet.NavigateReference(97684) <> 0) = DirectorySet.NavigateReference(97688) Then
                        labelText = scaleName
                    End If
                    ' firstNumber and lastNumber are each written only while still at their
                    ' DirectorySet starting value and when DatabaseDictionary.aay's result for the
                    ' label matches DirectorySet.zv. They are parsed by ToolbarService and
                    ' DatabaseDictionary respectively.
                    If firstNumber = DirectorySet.NavigateReference(97692) And (If(DatabaseDictionary.aay(viewLabel) = DirectorySet.zv(97696), 1, 0) = DirectorySet.NavigateReference(97704)) Then
                        firstNumber = ToolbarService.NavigateReference(viewLabel)
                    End If
                    If lastNumber = DirectorySet.NavigateReference(97708) And DatabaseDictionary.aay(viewLabel) = DirectorySet.zv(97712) Then
                        lastNumber = DatabaseDictionary.NavigateReference(viewLabel)
                    End If
                    parentName = Memory.NavigateReference(Resource.NavigateReference(EditorSite.NavigateReference(viewNode)))
                    ' storeCoordinates overwrites any xText and yText passed in with
                    ' WindowDesigner's text for the coordinates actually used.
                    If storeCoordinates Then
                        xText = WindowDesigner.NavigateReference(xValue)
                        yText = WindowDesigner.NavigateReference(yValue)
                    End If
                    ' Another overload creates the view from the label, the coordinates, two
                    ' DirectorySet.zv values, the title, the scale, groupType, the menu names, the
                    ' ListStream toggle and sourceKind. It also receives placedViews.
                    viewId = NavigateReference(viewLabel, xValue, yValue, DirectorySet.zv(97736), DirectorySet.zv(97744), viewTitle, placedViews, scaleName, groupType, primaryName, secondaryName, TreeNodeEditor.NavigateReference(viewFrame.ListStream()), "", sourceKind, xText, yText)
                    ' Success is judged by ProjectLoader comparing viewId with EmulatorEditor's
                    ' value. On success the label is returned and the counter in use moves past
                    ' viewNumber. In the reading numbering mode nextViewNumber is left alone.
                    If ProjectLoader.NavigateReference(viewId, EmulatorEditor.NavigateReference()) Then
                        result = viewLabel
                        If isDetail Then
                            nextDetailNumber = CInt(viewNumber + DirectorySet.NavigateReference(97752))
                        ElseIf numbering <> DirectorySet.NavigateReference(97756) Then
                            nextViewNumber = CInt(viewNumber + DirectorySet.NavigateReference(97760))
                        End If
                        placedView = Nothing
                        args = New Object(DirectorySet.NavigateReference(97764) - 1) {}
                        args(DirectorySet.NavigateReference(97768)) = DirectorySet.NavigateReference(97772)
                        If EmulatorType.NavigateReference(groupType, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(97776) <> 0) Then
                            ' Only views of one groupType go into createdIds, which later receive
                            ' the block id through UpdateReferenceAttributes.
                            DatabaseResolver.NavigateReference(createdIds, viewId)
                        End If
                        ' Every created view is appended to placedViews with its x, y and id,
                        ' whatever the groupType. createdCount then rises by a DirectorySet step.
                        placedView.pathPosition = xValue
                        placedView.uriCache = yValue
                        placedView.h = viewId
                        Connection.NavigateReference(placedViews, placedView)
                        createdCount = createdCount + DirectorySet.NavigateReference(97780)
                    ElseIf isDetail Then
                        ' On failure a detail sets nextDetailNumber back to viewNumber, so the
                        ' next detail tries that number again. For views this happens only when
                        ' the number came from fallbackNumber outside the reading mode.
                        nextDetailNumber = CInt(viewNumber)
                    ElseIf (If(numbering = DirectorySet.NavigateReference(97784), 1, 0) = DirectorySet.NavigateReference(97788)) And usedFallback Then
                        nextViewNumber = CInt(viewNumber)
                    End If
                End If
            End If
            ' Point bookkeeping for the group block compares the new x and y with entries of
            ' visitedPoints picked by BuilderCollection. In one outcome the point is appended. In
            ' the other it is appended only while visitCount differs from the sibling count, and
            ' pointsOverlap is set for the group.
            If PluginProvider.NavigateReference(visitedPoints) <> DirectorySet.NavigateReference(97792) Then
                Dim lastPoint As ConfigStream = BuilderCollection.NavigateReference(visitedPoints, DirectorySet.NavigateReference(97796))
                If (If(lastPoint.pathPosition = xValue, 1, 0) = DirectorySet.NavigateReference(97800)) Or (If(BuilderCollection.NavigateReference(visitedPoints, DirectorySet.NavigateReference(97804)).uriCache = yValue, 1, 0) = DirectorySet.NavigateReference(97808)) Then
                    pointRecord = Nothing
                    pointRecord.pathPosition = xValue
                    pointRecord.uriCache = yValue
                    Connection.NavigateReference(visitedPoints, pointRecord)
                Else
                    If ConditionScope.NavigateReference(siblingNodes) <> visitCount Then
                        pointRecord = Nothing
                        pointRecord.pathPosition = xValue
                        pointRecord.uriCache = yValue
                        Connection.NavigateReference(visitedPoints, pointRecord)
                    End If
                    pointsOverlap = DirectorySet.NavigateReference(97812) <> 0
                End If
            Else
                ' The first point of a group, when the count test selects this branch, is always
                ' recorded.
                pointRecord = Nothing
                pointRecord.pathPosition = xValue
                pointRecord.uriCache = yValue
                Connection.NavigateReference(visitedPoints, pointRecord)
            End If
            ' visitCount grows once per non-Nothing view, whether or not the view was placed.
            visitCount = visitCount + DirectorySet.NavigateReference(97816)
        End If
        Return result
    End Function

    'Write the sheet and viewport data of a layout block
    Private Sub WriteViewportData(ByVal viewId As Teigha.DatabaseServices.ObjectId, ByVal titleText As String, ByVal subtitleText As String, _
            ByVal scaleText As String, ByVal nodePath As String, ByVal sheetNumberText As String, ByVal sheetValue As String, _
            ByVal prefixText As String, ByVal suffixText As String, ByVal nodeKind As Integer, ByVal labelStateText As String, _
            ByVal labelText As String, ByVal firstNumber As Integer, ByVal lastNumber As Integer, _
            ByVal noteLines As System.Collections.Generic.List(Of String), Optional ByVal scaleValue As Double = 0, _
            Optional ByVal mode As Integer = 0, Optional ByVal isSection As Boolean = False, Optional ByVal groupIndex As Integer = 0, _
            Optional ByVal layoutTag As String = "")
        ' First write: arrays sized from DirectorySet get two code-value pairs in their last
        ' positions and are sent to SetTableLayout on their own, before the full set.
        Dim values As Object() = New Object(DirectorySet.NavigateReference(97820) - 1) {}
        Dim codes As Integer() = New Integer(DirectorySet.NavigateReference(97824) - 1) {}
        codes(codes.Length - DirectorySet.NavigateReference(97828)) = DirectorySet.NavigateReference(97832)
        values(values.Length - DirectorySet.NavigateReference(97836)) = DeviceSite.NavigateReference(9551)
        codes(codes.Length - DirectorySet.NavigateReference(97840)) = DirectorySet.NavigateReference(97844)
        values(values.Length - DirectorySet.NavigateReference(97848)) = DirectorySet.NavigateReference(97852)
        FunctionLayout.SetTableLayout(viewId, codes.ToList(), values.ToList())
        ' ReDim Preserve keeps the existing elements at their indices and grows both arrays. The
        ' fills below assign slots by DirectorySet indices, so codes and values must stay aligned
        ' slot by slot.
        ReDim Preserve values(DirectorySet.NavigateReference(97856) - 1)
        ReDim Preserve codes(DirectorySet.NavigateReference(97860) - 1)
        codes(DirectorySet.NavigateReference(97864)) = DirectorySet.NavigateReference(97868)
        codes(DirectorySet.NavigateReference(97872)) = DirectorySet.NavigateReference(97876)
        codes(DirectorySet.NavigateReference(97880)) = DirectorySet.NavigateReference(97884)
        codes(DirectorySet.NavigateReference(97888)) = DirectorySet.NavigateReference(97892)
        codes(DirectorySet.NavigateReference(97896)) = DirectorySet.NavigateReference(97900)
        codes(DirectorySet.NavigateReference(97904)) = DirectorySet.NavigateReference(97908)
        codes(DirectorySet.NavigateReference(97912)) = DirectorySet.NavigateReference(97916)
        codes(DirectorySet.NavigateReference(97920)) = DirectorySet.NavigateReference(97924)
        codes(DirectorySet.NavigateReference(97928)) = DirectorySet.NavigateReference(97932)
        codes(DirectorySet.NavigateReference(97936)) = DirectorySet.NavigateReference(97940)
        codes(DirectorySet.NavigateReference(97944)) = DirectorySet.NavigateReference(97948)
        codes(DirectorySet.NavigateReference(97952)) = DirectorySet.NavigateReference(97956)
        codes(DirectorySet.NavigateReference(97960)) = DirectorySet.NavigateReference(97964)
        codes(DirectorySet.NavigateReference(97968)) = DirectorySet.NavigateReference(97972)
        codes(DirectorySet.NavigateReference(97976)) = DirectorySet.NavigateReference(97980)
        codes(DirectorySet.NavigateReference(97984)) = DirectorySet.NavigateReference(97988)
        codes(DirectorySet.NavigateReference(97992)) = DirectorySet.NavigateReference(97996)
        codes(DirectorySet.NavigateReference(98000)) = DirectorySet.NavigateReference(98004)
        codes(DirectorySet.NavigateReference(98008)) = DirectorySet.NavigateReference(98012)
        codes(DirectorySet.NavigateReference(98016)) = DirectorySet.NavigateReference(98020)
        codes(DirectorySet.NavigateReference(98024)) = DirectorySet.NavigateReference(98028)
        codes(DirectorySet.NavigateReference(98032)) = DirectorySet.NavigateReference(98036)
        codes(DirectorySet.NavigateReference(98040)) = DirectorySet.NavigateReference(98044)
        codes(DirectorySet.NavigateReference(98048)) = DirectorySet.NavigateReference(98052)
        codes(DirectorySet.NavigateReference(98056)) = DirectorySet.NavigateReference(98060)
        codes(DirectorySet.NavigateReference(98064)) = DirectorySet.NavigateReference(98068)
        values(DirectorySet.NavigateReference(98072)) = DeviceSite.NavigateReference(9825)
        values(DirectorySet.NavigateReference(98076)) = DirectorySet.NavigateReference(98080)
        values(DirectorySet.NavigateReference(98084)) = titleText
        values(DirectorySet.NavigateReference(98088)) = ""
        values(DirectorySet.NavigateReference(98092)) = subtitleText
        values(DirectorySet.NavigateReference(98096)) = scaleText
        ' The tag slot holds layoutTag. When layoutTag passes the empty test, it holds a value
        ' derived from nodePath by AddinManager.ef instead.
        If EmulatorSite.NavigateReference(layoutTag, "", DirectorySet.NavigateReference(98100) <> 0) = DirectorySet.NavigateReference(98104) Then
            values(DirectorySet.NavigateReference(98108)) = AddinManager.ef.NavigateReference(nodePath)
        Else
            values(DirectorySet.NavigateReference(98112)) = layoutTag
        End If
        ' nodePath is stored in two slots, and later overrides for sections change only the slots
        ' they index.
        values(DirectorySet.NavigateReference(98116)) = nodePath
        values(DirectorySet.NavigateReference(98120)) = DirectorySet.NavigateReference(98124)
        values(DirectorySet.NavigateReference(98128)) = DirectorySet.NavigateReference(98132)
        values(DirectorySet.NavigateReference(98136)) = DirectorySet.NavigateReference(98140)
        values(DirectorySet.NavigateReference(98144)) = sheetNumberText
        values(DirectorySet.NavigateReference(98148)) = DirectorySet.NavigateReference(98152)
        ' sheetValue is stored as a number, after PublishBuilder and ContextEventArgs, when it is
        ' not empty by this test. Otherwise a DirectorySet default is stored.
        If EmulatorSite.NavigateReference(sheetValue, "", DirectorySet.NavigateReference(98156) <> 0) <> DirectorySet.NavigateReference(98160) Then
            values(DirectorySet.NavigateReference(98164)) = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(sheetValue))
        Else
            values(DirectorySet.NavigateReference(98168)) = DirectorySet.NavigateReference(98172)
        End If
        values(DirectorySet.NavigateReference(98176)) = DirectorySet.NavigateReference(98180)
        values(DirectorySet.NavigateReference(98184)) = DirectorySet.NavigateReference(98188)
        values(DirectorySet.NavigateReference(98192)) = DirectorySet.NavigateReference(98196)
        values(DirectorySet.NavigateReference(98200)) = mode
        values(DirectorySet.NavigateReference(98204)) = scaleValue
        values(DirectorySet.NavigateReference(98208)) = DirectorySet.NavigateReference(98212)
        values(DirectorySet.NavigateReference(98216)) = DirectorySet.NavigateReference(98220)
        values(DirectorySet.NavigateReference(98224)) = nodePath
        values(DirectorySet.NavigateReference(98228)) = prefixText
        values(DirectorySet.NavigateReference(98232)) = suffixText
        Dim noteList As System.Collections.Generic.List(Of Object)
        Dim lineIndex, noteIndex As Integer
        Dim headerSlot As Integer = DirectorySet.NavigateReference(98236)
        Dim args As Object() = New Object(DirectorySet.NavigateReference(98240) - 1) {}
        args(DirectorySet.NavigateReference(98244)) = DirectorySet.NavigateReference(98248)
        ' The header slot joins a fetched string with DeviceSite(22170) through RegistryEventArgs.
        values(headerSlot) = RegistryEventArgs.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DeviceSite.NavigateReference(22170))
        Dim labelSlot As Integer = DirectorySet.NavigateReference(98252)
        args = New Object(DirectorySet.NavigateReference(98256) - 1) {}
        args(DirectorySet.NavigateReference(98260)) = DirectorySet.NavigateReference(98264)
        ' The label slot is built in this order: fetched string, separator, nodeKind, separator,
        ' second fetched string, separator, DeviceSite(5882), separator, labelText, separator,
        ' firstNumber, separator, lastNumber. DeviceSite(1142) is the separator each time, so with
        ' numbers 3 and 7 the text ends in the separator, the text of 3, the separator and the
        ' text of 7.
        Dim labelHead As Object = RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DeviceSite.NavigateReference(1142)), ContextScope.NavigateReference(nodeKind)), DeviceSite.NavigateReference(1142))
        args = New Object(DirectorySet.NavigateReference(98268) - 1) {}
        args(DirectorySet.NavigateReference(98272)) = DirectorySet.NavigateReference(98276)
        values(labelSlot) = RegistryEventArgs.NavigateReference(
            RegistryEventArgs.NavigateReference(
                RegistryEventArgs.NavigateReference(
                    RegistryEventArgs.NavigateReference(
                        RegistryEventArgs.NavigateReference(
                            RegistryEventArgs.NavigateReference(
                                RegistryEventArgs.NavigateReference(
                                    RegistryEventArgs.NavigateReference(
                                        RegistryEventArgs.NavigateReference(labelHead, AddinContext.NavigateReference(AddinManager.ep, args, Nothing)),
                                        DeviceSite.NavigateReference(1142)),
                                    DeviceSite.NavigateReference(5882)),
                                DeviceSite.NavigateReference(1142)),
                            labelText),
                        DeviceSite.NavigateReference(1142)),
                    ContextScope.NavigateReference(firstNumber)),
                DeviceSite.NavigateReference(1142)),
            ContextScope.NavigateReference(lastNumber))
        ' A section block with a positive-by-test group index gets DeviceSite(3101) plus the index
        ' appended to two slots and a third slot set. Without an index, ProcessOptions rewrites
        ' two slots instead.
        If isSection Then
            If groupIndex > DirectorySet.NavigateReference(98280) Then
                Dim slot As Integer = DirectorySet.NavigateReference(98284)
                values(slot) = RegistryEventArgs.NavigateReference(values(slot), MenuType.NavigateReference(DeviceSite.NavigateReference(3101), ContextScope.NavigateReference(groupIndex)))
                slot = DirectorySet.NavigateReference(98288)
                values(slot) = RegistryEventArgs.NavigateReference(values(slot), MenuType.NavigateReference(DeviceSite.NavigateReference(3101), ContextScope.NavigateReference(groupIndex)))
                values(DirectorySet.NavigateReference(98292)) = DirectorySet.NavigateReference(98296)
            Else
                values(DirectorySet.NavigateReference(98300)) = ProcessOptions.NavigateReference(values(DirectorySet.NavigateReference(98304)))
                values(DirectorySet.NavigateReference(98308)) = ProcessOptions.NavigateReference(values(DirectorySet.NavigateReference(98312)))
            End If
        End If
        ' VB's And evaluates both sides, so noteLines is counted even when isSection is false.
        If isSection And MenuItemInvoker.NavigateReference(noteLines) > DirectorySet.NavigateReference(98316) Then
            noteList = MemoryCollection.NavigateReference()
            SymbolStack.NavigateReference(noteList, DeviceSite.NavigateReference(10257))
            ' Do...Loop While runs its body at least once, so at least one empty line follows the
            ' DeviceSite(10257) header, and the DeviceSite(15726) line comes after the blanks.
            lineIndex = DirectorySet.NavigateReference(98320)
            Do
                SymbolStack.NavigateReference(noteList, "")
                lineIndex = lineIndex + DirectorySet.NavigateReference(98324)
            Loop While lineIndex <= DirectorySet.NavigateReference(98328)
            SymbolStack.NavigateReference(noteList, DeviceSite.NavigateReference(15726))
            For noteIndex = DirectorySet.NavigateReference(98332) To MenuItemInvoker.NavigateReference(noteLines) - DirectorySet.NavigateReference(98336) Step DirectorySet.NavigateReference(98340)
                SymbolStack.NavigateReference(noteList, TemplateLoader.NavigateReference(noteLines, noteIndex))
            Next
            ' The note list goes to ActivityFactory.pathPosition for this viewId before the final
            ' table write.
            ActivityFactory.pathPosition.NavigateReference(viewId, noteList)
        End If
        ' The second SetTableLayout call writes the full, aligned code and value lists.
        FunctionLayout.SetTableLayout(viewId, codes.ToList(), values.ToList())
    End Sub

    'Store the layout id in the reference attribute of the placed view blocks
    Private Sub UpdateReferenceAttributes(ByVal ids As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId), ByVal kindName As String, ByVal layoutId As Teigha.DatabaseServices.ObjectId)
        Dim attributeEnumerator As IEnumerator = Nothing
        ' Does nothing when the id count matches a DirectorySet value or when kindName fails its
        ' test. Otherwise one transaction covers all ids.
        If Server.NavigateReference(ids) <> DirectorySet.NavigateReference(98344) Then
            Dim database As Teigha.DatabaseServices.Database
            Dim document As HostMgd.ApplicationServices.Document
            Dim transaction As Teigha.DatabaseServices.Transaction
            Dim attributes As Teigha.DatabaseServices.AttributeCollection
            Dim blockRef As Teigha.DatabaseServices.BlockReference
            Dim index As Integer
            Dim attribute As Teigha.DatabaseServices.AttributeReference
            Dim attributeId As Teigha.DatabaseServices.ObjectId
            Dim args As Object() = New Object(DirectorySet.NavigateReference(98348) - 1) {}
            args(DirectorySet.NavigateReference(98352)) = DirectorySet.NavigateReference(98356)
            If EmulatorType.NavigateReference(kindName, AddinContext.NavigateReference(AddinManager.ep, args, Nothing), DirectorySet.NavigateReference(98360) <> 0) Then
                ' The active document comes from MenuInfo through FileService, and its database
                ' through ToolboxQueue. AspectSet starts the transaction on what Component returns
                ' for that database.
                document = FileService.NavigateReference(MenuInfo.NavigateReference())
                database = ToolboxQueue.NavigateReference(document)
                transaction = AspectSet.NavigateReference(Component.NavigateReference(database))
                Try
                    For index = DirectorySet.NavigateReference(98364) To Server.NavigateReference(ids) - DirectorySet.NavigateReference(98368) Step DirectorySet.NavigateReference(98388)
                        ' Ids that SolutionFactory matches against EmulatorEditor's value are
                        ' skipped without being opened.
                        If SolutionFactory.NavigateReference(BookmarkEventArgs.NavigateReference(ids, index), EmulatorEditor.NavigateReference()) Then
                            Continue For
                        End If
                        blockRef = TreeNodeResolver.NavigateReference(transaction, BookmarkEventArgs.NavigateReference(ids, index), CType(DirectorySet.NavigateReference(98372), Teigha.DatabaseServices.OpenMode))
                        attributes = ToolbarInfo.NavigateReference(blockRef)
                        Try
                            attributeEnumerator = ConfigDesigner.NavigateReference(attributes)
                            While SelectionAttribute.NavigateReference(attributeEnumerator)
                                attributeId = DeploymentResolver.NavigateReference(attributeEnumerator)
                                attribute = TreeNodeResolver.NavigateReference(transaction, attributeId, CType(DirectorySet.NavigateReference(98376), Teigha.DatabaseServices.OpenMode))
                                ' Only the first attribute whose tag matches DeviceSite(10601)
                                ' gets the layout id as text. The loop then exits, so later
                                ' attributes are not opened, and the matched attribute is not
                                ' passed to LineService like the others.
                                If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attribute), DeviceSite.NavigateReference(10601), DirectorySet.NavigateReference(98380) <> 0) = DirectorySet.NavigateReference(98384) Then
                                    DockingPaneList.NavigateReference(attribute, layoutId.ToString())
                                    Exit While
                                End If
                                LineService.NavigateReference(attribute)
                                attribute = Nothing
                            End While
                        Finally
                            If TypeOf attributeEnumerator Is IDisposable Then
                                CommandQueue.NavigateReference(TryCast(attributeEnumerator, IDisposable))
                            End If
                        End Try
                        ' Each block reference goes to LineService after its attributes were
                        ' handled.
                        LineService.NavigateReference(blockRef)
                        blockRef = Nothing
                    Next
                    ' The commit happens once, after every block was handled. An exception before
                    ' it skips the commit, and the Finally only releases the transaction.
                    ResourceEventArgs.NavigateReference(transaction)
                Finally
                    If transaction IsNot Nothing Then
                        CommandQueue.NavigateReference(transaction)
                    End If
                End Try
            End If
        End If
    End Sub

    'Find an already placed view near the given point
    Private Function FindNearbyView(ByVal x As Double, ByVal y As Double, ByRef placedViews As System.Collections.Generic.List(Of ConfigStream)) As Teigha.DatabaseServices.ObjectId
        ' When AddinManager.eo does not hold, Directory.NavigateReference runs first. eo is read
        ' again afterwards, so the branch below depends on its value after that call.
        If Not AddinManager.eo Then
            Directory.NavigateReference()
        End If
        Dim found As Teigha.DatabaseServices.ObjectId
        Dim tolerance As Double
        Dim index, lastIndex As Integer
        If AddinManager.eo Then
            ' Tolerance comes from DirectorySet.zv. The scan is linear and returns the first
            ' placed view whose PathOptions results for the x and y differences are both strictly
            ' below tolerance. For a view at (10, 20) and a query at (10.4, 20.1), the results for
            ' 0.4 and 0.1 must both be below it.
            tolerance = DirectorySet.zv(98624)
            ' lastIndex is the count less a DirectorySet value when the count test holds,
            ' otherwise a DirectorySet value. The loop covers indices up to it.
            If PluginProvider.NavigateReference(placedViews) <> DirectorySet.NavigateReference(98632) Then
                lastIndex = PluginProvider.NavigateReference(placedViews) - DirectorySet.NavigateReference(98636)
            Else
                lastIndex = DirectorySet.NavigateReference(98640)
            End If
            For index = DirectorySet.NavigateReference(98644) To lastIndex Step DirectorySet.NavigateReference(98648)
                If PathOptions.NavigateReference(x - BuilderCollection.NavigateReference(placedViews, index).pathPosition) < tolerance Then
                    If PathOptions.NavigateReference(y - BuilderCollection.NavigateReference(placedViews, index).uriCache) < tolerance Then
                        found = BuilderCollection.NavigateReference(placedViews, index).h
                        Return found
                    End If
                End If
            Next
            found = Nothing
        Else
            ' Without eo, ProjectLayout receives a new PartitionAttribute, and the result is the
            ' default ObjectId.
            ProjectLayout.NavigateReference(New PartitionAttribute())
            found = Nothing
        End If
        Return found
    End Function

    'Read the position of a placed view back from its block attributes
    Public Function NavigateReference(ByRef view As ConfigStream, ByVal blockName As String, ByVal label As String) As Boolean
        ' Blocks are looked up by blockName through WindowFactory.GetGroupMembers. The list from StoreTable is
        ' replaced at once.
        Dim idEnumerator As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId).Enumerator = Nothing
        Dim attributeEnumerator As IEnumerator = Nothing
        Dim blockIds As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId)
        Dim coordinates As Double() = New Double(DirectorySet.NavigateReference(98652) - 1) {}
        blockIds = StoreTable.NavigateReference()
        blockIds = WindowFactory.GetGroupMembers(blockName)
        Dim database As Teigha.DatabaseServices.Database
        Dim document As HostMgd.ApplicationServices.Document
        ' moved keeps its starting value unless a block passes the position comparison. view is
        ' ByRef, so the caller sees any updated position.
        Dim moved As Boolean = DirectorySet.NavigateReference(98656) <> 0
        document = FileService.NavigateReference(MenuInfo.NavigateReference())
        database = ToolboxQueue.NavigateReference(document)
        Dim transaction As Teigha.DatabaseServices.Transaction = AspectSet.NavigateReference(Component.NavigateReference(database))
        Dim entityId As Teigha.DatabaseServices.ObjectId
        Dim entity As Teigha.DatabaseServices.Entity
        Dim attributes As Teigha.DatabaseServices.AttributeCollection
        Dim blockRef As Teigha.DatabaseServices.BlockReference
        Dim attribute As Teigha.DatabaseServices.AttributeReference
        Dim attributeId As Teigha.DatabaseServices.ObjectId
        Try
            Try
                idEnumerator = EditorCollection.NavigateReference(blockIds)
                While VectorLayout.NavigateReference(idEnumerator)
                    entityId = MemoryDesigner.NavigateReference(idEnumerator)
                    ' Each group member is opened through the transaction, and only BlockReference
                    ' entities are examined.
                    entity = TreeNodeResolver.NavigateReference(transaction, entityId, CType(DirectorySet.NavigateReference(98660), Teigha.DatabaseServices.OpenMode))
                    If TypeOf entity Is Teigha.DatabaseServices.BlockReference Then
                        blockRef = entity
                        attributes = ToolbarInfo.NavigateReference(blockRef)
                        Try
                            attributeEnumerator = ConfigDesigner.NavigateReference(attributes)
                            While SelectionAttribute.NavigateReference(attributeEnumerator)
                                attributeId = DeploymentResolver.NavigateReference(attributeEnumerator)
                                attribute = TreeNodeResolver.NavigateReference(transaction, attributeId, CType(DirectorySet.NavigateReference(98664), Teigha.DatabaseServices.OpenMode))
                                ' Attributes are matched by tag: two DeviceSite tags fill the two
                                ' coordinate slots after PublishBuilder and ContextEventArgs, and
                                ' a third tag's text goes to label.
                                If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attribute), DeviceSite.NavigateReference(9485), DirectorySet.NavigateReference(98668) <> 0) = DirectorySet.NavigateReference(98672) Then
                                    coordinates(DirectorySet.NavigateReference(98676)) = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(SelectionEventArgs.NavigateReference(attribute)))
                                ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attribute), DeviceSite.NavigateReference(9488), DirectorySet.NavigateReference(98680) <> 0) = DirectorySet.NavigateReference(98684) Then
                                    coordinates(DirectorySet.NavigateReference(98688)) = ContextEventArgs.NavigateReference(AddinManager.PublishBuilder(SelectionEventArgs.NavigateReference(attribute)))
                                ElseIf EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(attribute), DeviceSite.NavigateReference(13891), DirectorySet.NavigateReference(98692) <> 0) = DirectorySet.NavigateReference(98696) Then
                                    label = SelectionEventArgs.NavigateReference(attribute)
                                End If
                            End While
                        Finally
                            If TypeOf attributeEnumerator Is IDisposable Then
                                CommandQueue.NavigateReference(TryCast(attributeEnumerator, IDisposable))
                            End If
                        End Try
                        ' The comparison runs per block after its attributes are read. The first
                        ' block that passes it copies its coordinates into view and ends the
                        ' search.
                        If (If(Not (PathOptions.NavigateReference(coordinates(DirectorySet.NavigateReference(98700)) - view.pathPosition) <= DirectorySet.zv(98704)), 1, 0) = DirectorySet.NavigateReference(98712)) And
                            (If(Not (PathOptions.NavigateReference(coordinates(DirectorySet.NavigateReference(98716)) - view.uriCache) <= DirectorySet.zv(98720)), 1, 0) = DirectorySet.NavigateReference(98728)) Then
                            view.pathPosition = coordinates(DirectorySet.NavigateReference(98732))
                            view.uriCache = coordinates(DirectorySet.NavigateReference(98736))
                            moved = DirectorySet.NavigateReference(98740) <> 0
                            Exit While
                        End If
                    End If
                End While
            Finally
                idEnumerator.Dispose()
            End Try
            ' The transaction is committed after the search, even when nothing moved, and released
            ' in Finally.
            ResourceEventArgs.NavigateReference(transaction)
        Finally
            If transaction IsNot Nothing Then
                CommandQueue.NavigateReference(transaction)
            End If
        End Try
        Return moved
    End Function

    'Application names of the extended data
    Private Class XDataNames
        ''' <summary>
        ''' Const values are fixed at compile time and copied into the code that uses them.
        ''' </summary>
        Friend Const Kpt As String = "KPT"
        Friend Const Kpoks As String = "KPOKS"
        Friend Const KvoksLinear As String = "KVOKSLinear"
        Friend Const Kvoks As String = "KVOKS"
        Friend Const Kvzu As String = "KVZU"
        Friend Const Kpzu As String = "KPZU"
    End Class

#End Region

End Module
