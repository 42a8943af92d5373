' Extracts files from zip streams into a folder, and turns the point elements of XML nodes into
' AutoCAD point blocks and outline polylines. DrawParcels is the entry for a node and hands some
' nodes to DrawContours. Both classify the node with GetDocumentKind and GetNodeKind, call
' DrawPoint once per point element, then build a polyline from the contour that DrawPoint filled.
' They then write its record with WriteAttributes and stamp its id into the point blocks with
' LinkBlocks. Point numbers, the object count and the points list pass ByRef through these calls,
' so numbering continues for as long as the caller reuses the same variables. New polyline ids
' collect in the module-level lists ge, gf and gb, and the switch gd turns on extra element-name
' fallbacks.
Option Strict Off
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports System.Xml
Imports System.IO
Imports System.Windows.Forms
Imports Ionic.Zip

Partial Module EditorHelper
#Region "Module Level Variables"
    ''' <summary>
    ''' Module-wide switch that is set outside the code shown here. When it equals the constant each
    ''' test compares it with, GetDocumentKind and GetNodeKind also classify a node by its own name,
    ''' not only by its ancestors. DrawParcels then also tries two more element names for parcels
    ''' and one more for points, and it falls back to the point element itself when no coordinate
    ''' child is found.
    ''' </summary>
    Public gd As Integer
    Private lockInitialized As OpenFileDialog = AssistantLayout.ReduceProject()
    ''' <summary>
    ''' Shared store of outline ids, kept for the life of the module. DrawParcels adds each new
    ''' polyline to one of two lists, looked up by two fixed keys and chosen by kind. DrawContours
    ''' uses the first list for outer outlines and the second for inner ones. ReduceProject(blocks)
    ''' reads the same two keys from the dictionary it is given.
    ''' </summary>
    Private gb As Dictionary(Of String, List(Of ObjectId)) = DirectoryType.ReduceProject()
    ''' <summary>
    ''' Base text for the names of files extracted from zip streams. Each written file is named from
    ''' this text, then the running count, then a fixed suffix text.
    ''' </summary>
    Private gc As String = OutlineProvider.ReduceProject(26774)
    ''' <summary>
    ''' Collects the polyline id of every outline that DrawParcels creates. DrawContours adds to it
    ''' only when the id passes its two ObjectId checks.
    ''' </summary>
    Private ge As List(Of ObjectId) = FileSite.ReduceProject()
    ''' <summary>
    ''' Text tested in the fourth root-name family of GetDocumentKind. Its comparison with the empty
    ''' string decides whether the user is asked with a dialog or whether a preset reply is used.
    ''' </summary>
    Private logSet As String = ""
    ''' <summary>
    ''' Receives a polyline id only when the current kind matches one particular configured entry.
    ''' For that kind the id is also added to ge and gb, so this list holds a subset of theirs.
    ''' </summary>
    Private gf As List(Of ObjectId) = FileSite.ReduceProject()
#End Region

    ''' <summary>
    ''' Groups six fixed short codes as Friend constants, so that code within this module can refer
    ''' to them by field name instead of repeating the text.
    ''' </summary>
    Private Class AddinStream
        Friend Const lockInitialized As String = "KPT"
        Friend Const logSet As String = "KPOKS"
        Friend Const windowCollection As String = "KVOKSLinear"
        Friend Const outputID As String = "KVOKS"
        Friend Const urlInstance As String = "KVZU"
        Friend Const optionsInstance As String = "KPZU"
    End Class

    ''' <summary>
    ''' Works out three ByRef outputs: kind text, an integer mode and a prefix. Explicit kindText
    ''' has first say. When kindText does not settle them, the root element name of doc sets them,
    ''' and then the ancestors and own name of startNode. Any output that no rule touches keeps the
    ''' value the caller passed in. DrawParcels and DrawContours call this with an empty kindText,
    ''' so for them the document and node rules decide.
    ''' </summary>
    Private Sub GetDocumentKind(Optional ByVal doc As XmlDocument = Nothing, Optional ByVal startNode As XmlNode = Nothing, Optional ByVal kindText As String = "", Optional ByRef kind As String = "", Optional ByRef mode As Integer = 0, Optional ByRef prefix As String = "")
        ' When this check fails the sub returns before assigning anything, so the caller's kind,
        ' mode and prefix are left exactly as they were passed.
        If Not DiskCollection.EnableBookmark(TextFileSet.lockInitialized) Then Exit Sub
        Dim rootName As String
        Dim answer As DialogResult
        ' Depending on how kindText compares with the empty string, kind is taken from kindText
        ' and mode and prefix are derived from the text alone. doc and startNode are then ignored,
        ' because this branch always ends with Exit Sub.
        If DeviceLoader.ReduceProject(kindText, "", DriveQueue.ReduceProject(96180) <> 0) <> DriveQueue.ReduceProject(96184) Then
            kind = kindText
            ' Entries of ContextDictionary.fp are tried in this order and the first match sets
            ' both mode and prefix. The third test combines two separate EditorSet tests of
            ' kindText. The Else branch supplies a default pair when no entry matches, so mode and
            ' prefix are always assigned in this branch.
            If DockingPaneLayout.ReduceProject(kindText, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96196)}, Nothing), DriveQueue.ReduceProject(96200) <> 0) Then
                mode = DriveQueue.ReduceProject(96204)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96216)}, Nothing))
            ElseIf DockingPaneLayout.ReduceProject(kindText, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96228)}, Nothing), DriveQueue.ReduceProject(96232) <> 0) Then
                mode = DriveQueue.ReduceProject(96236)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96248)}, Nothing))
            ElseIf ConfigLoader.ReduceProject(MenuLoader.ReduceProject(EditorSet.ReduceProject(kindText, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96260)}, Nothing), DriveQueue.ReduceProject(96264) <> 0), EditorSet.ReduceProject(kindText, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96276)}, Nothing), DriveQueue.ReduceProject(96280) <> 0))) Then
                mode = DriveQueue.ReduceProject(96284)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96296)}, Nothing))
            ElseIf DockingPaneLayout.ReduceProject(kindText, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96308)}, Nothing), DriveQueue.ReduceProject(96312) <> 0) Then
                mode = DriveQueue.ReduceProject(96316)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96328)}, Nothing))
            Else
                mode = DriveQueue.ReduceProject(96332)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96344)}, Nothing))
            End If
            Exit Sub
        End If
        ' With no text-derived kind, the document decides. Mode and prefix get defaults first, so
        ' a root name that is in none of the lists below still leaves them set.
        If doc IsNot Nothing Then
            mode = DriveQueue.ReduceProject(96348)
            prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96360)}, Nothing))
            ' kind is replaced with a configured value only when MethodResolver's test of the
            ' incoming kind holds. Otherwise the caller's kind is kept, and later branches may
            ' still override it.
            If MethodResolver.ReduceProject(kind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96372)}, Nothing), DriveQueue.ReduceProject(96376) <> 0) Then kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96388)}, Nothing))
            ' rootName is derived from doc once and then compared against four families of names.
            ' The families are linked by ElseIf, so at most one family applies even if a name
            ' appeared in two of them.
            rootName = NodeSite.ReduceProject(NetworkScope.ReduceProject(doc))
            ' First family: six alternative root names, some built by DiskCollection.zs and some
            ' read from OutlineProvider. A match sets mode and prefix, and may also change kind.
            If DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96392), DriveQueue.ReduceProject(96396) <> 0), DriveQueue.ReduceProject(96400) <> 0) = DriveQueue.ReduceProject(96404) Or
               DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96408), DriveQueue.ReduceProject(96412) <> 0), DriveQueue.ReduceProject(96416) <> 0) = DriveQueue.ReduceProject(96420) Or
               DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96424), DriveQueue.ReduceProject(96428) <> 0), DriveQueue.ReduceProject(96432) <> 0) = DriveQueue.ReduceProject(96436) Or
               DeviceLoader.ReduceProject(rootName, OutlineProvider.ReduceProject(21583), DriveQueue.ReduceProject(96440) <> 0) = DriveQueue.ReduceProject(96444) Or
               DeviceLoader.ReduceProject(rootName, OutlineProvider.ReduceProject(11637), DriveQueue.ReduceProject(96448) <> 0) = DriveQueue.ReduceProject(96452) Or
               DeviceLoader.ReduceProject(rootName, OutlineProvider.ReduceProject(21592), DriveQueue.ReduceProject(96456) <> 0) = DriveQueue.ReduceProject(96460) Then
                mode = DriveQueue.ReduceProject(96464)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96476)}, Nothing))
                ' Within the first family, kind is overwritten unless the combined test holds.
                ' That test joins the check that the root is one of the first four names of the
                ' family with EditorSet's check of the current kind. So kind survives only when
                ' both parts of the test agree.
                If Not ConfigLoader.ReduceProject(VectorLayout.ReduceProject(
                    DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96480), DriveQueue.ReduceProject(96484) <> 0), DriveQueue.ReduceProject(96488) <> 0) = DriveQueue.ReduceProject(96492) Or
                    DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96496), DriveQueue.ReduceProject(96500) <> 0), DriveQueue.ReduceProject(96504) <> 0) = DriveQueue.ReduceProject(96508) Or
                    DeviceLoader.ReduceProject(rootName, OutlineProvider.ReduceProject(21583), DriveQueue.ReduceProject(96512) <> 0) = DriveQueue.ReduceProject(96516) Or
                    DeviceLoader.ReduceProject(rootName, OutlineProvider.ReduceProject(11637), DriveQueue.ReduceProject(96520) <> 0) = DriveQueue.ReduceProject(96524),
                    EditorSet.ReduceProject(kind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96536)}, Nothing), DriveQueue.ReduceProject(96540) <> 0))) Then
                    kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96552)}, Nothing))
                End If
            ElseIf DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96556), DriveQueue.ReduceProject(96560) <> 0), DriveQueue.ReduceProject(96564) <> 0) = DriveQueue.ReduceProject(96568) Or
                   DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96572), DriveQueue.ReduceProject(96576) <> 0), DriveQueue.ReduceProject(96580) <> 0) = DriveQueue.ReduceProject(96584) Or
                   DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96588), DriveQueue.ReduceProject(96592) <> 0), DriveQueue.ReduceProject(96596) <> 0) = DriveQueue.ReduceProject(96600) Or
                   DeviceLoader.ReduceProject(rootName, OutlineProvider.ReduceProject(21599), DriveQueue.ReduceProject(96604) <> 0) = DriveQueue.ReduceProject(96608) Or
                   DeviceLoader.ReduceProject(rootName, OutlineProvider.ReduceProject(21610), DriveQueue.ReduceProject(96612) <> 0) = DriveQueue.ReduceProject(96616) Or
                   DeviceLoader.ReduceProject(rootName, OutlineProvider.ReduceProject(21621), DriveQueue.ReduceProject(96620) <> 0) = DriveQueue.ReduceProject(96624) Or
                   DeviceLoader.ReduceProject(rootName, OutlineProvider.ReduceProject(21644), DriveQueue.ReduceProject(96628) <> 0) = DriveQueue.ReduceProject(96632) Then
                mode = DriveQueue.ReduceProject(96636)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96648)}, Nothing))
                kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96660)}, Nothing))
            ElseIf DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96664), DriveQueue.ReduceProject(96668) <> 0), DriveQueue.ReduceProject(96672) <> 0) = DriveQueue.ReduceProject(96676) Or
                   DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96680), DriveQueue.ReduceProject(96684) <> 0), DriveQueue.ReduceProject(96688) <> 0) = DriveQueue.ReduceProject(96692) Then
                ' These two lines repeat the branch condition one name at a time, so that each of
                ' the two roots picks its own mode value.
                If DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96696), DriveQueue.ReduceProject(96700) <> 0), DriveQueue.ReduceProject(96704) <> 0) = DriveQueue.ReduceProject(96708) Then mode = DriveQueue.ReduceProject(96712)
                If DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96716), DriveQueue.ReduceProject(96720) <> 0), DriveQueue.ReduceProject(96724) <> 0) = DriveQueue.ReduceProject(96728) Then mode = DriveQueue.ReduceProject(96732)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96744)}, Nothing))
                kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96756)}, Nothing))
            ElseIf DeviceLoader.ReduceProject(rootName, DiskCollection.zs(DriveQueue.ReduceProject(96760), DriveQueue.ReduceProject(96764) <> 0), DriveQueue.ReduceProject(96768) <> 0) = DriveQueue.ReduceProject(96772) Or
                   DeviceLoader.ReduceProject(rootName, OutlineProvider.ReduceProject(21649), DriveQueue.ReduceProject(96776) <> 0) = DriveQueue.ReduceProject(96780) Then
                ' answer starts from a preset, and MethodResolver's test of logSet can replace it.
                ' The dialog below runs only when logSet compares with the empty string as tested,
                ' so an earlier choice stored in logSet can skip the question.
                answer = DriveQueue.ReduceProject(96784)
                If MethodResolver.ReduceProject(logSet, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96796)}, Nothing), DriveQueue.ReduceProject(96800) <> 0) Then answer = DriveQueue.ReduceProject(96804)
                If DeviceLoader.ReduceProject(logSet, "", DriveQueue.ReduceProject(96808) <> 0) = DriveQueue.ReduceProject(96812) Then
                    ' The message text is assembled from four fixed pieces with
                    ' TemplateScope.lockInitialized placed between them. PartitionSettings shows
                    ' it with a fixed caption and two constant options and returns the
                    ' DialogResult that is kept in answer.
                    answer = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(21654), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(21729)), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(21836)), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(21901))), OutlineProvider.ReduceProject(21982), DriveQueue.ReduceProject(96816), DriveQueue.ReduceProject(96820))
                End If
                ' Only the reply that matches this test switches kind, prefix and mode. Any other
                ' reply leaves the defaults set at the start of the document branch.
                If answer = DriveQueue.ReduceProject(96824) Then
                    If MethodResolver.ReduceProject(kind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96836)}, Nothing), DriveQueue.ReduceProject(96840) <> 0) Then kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96852)}, Nothing))
                    prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96864)}, Nothing))
                    mode = DriveQueue.ReduceProject(96868)
                End If
            End If
            ' Without a start node, the result from the document rules is final.
            If startNode Is Nothing Then Exit Sub
        End If
        ' Node-level rules run only for the combination of startNode and doc that these two flag
        ' tests select. Each If below is independent and not chained with ElseIf, so when several
        ' rules match, the values from the last one stand.
        If If(startNode Is Nothing, 1, 0) = DriveQueue.ReduceProject(96872) And If(doc Is Nothing, 1, 0) = DriveQueue.ReduceProject(96876) Then
            ' FindAncestor climbs from startNode with a depth limit, and a hit anywhere within
            ' that range assigns this rule's kind, mode and prefix.
            If FindAncestor(startNode, DiskCollection.zs(DriveQueue.ReduceProject(96880), DriveQueue.ReduceProject(96884) <> 0), DriveQueue.ReduceProject(96888), "") IsNot Nothing Then
                kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96900)}, Nothing))
                mode = DriveQueue.ReduceProject(96904)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96916)}, Nothing))
            End If
            If FindAncestor(startNode, DiskCollection.zs(DriveQueue.ReduceProject(96920), DriveQueue.ReduceProject(96924) <> 0), DriveQueue.ReduceProject(96928), "") IsNot Nothing Then
                kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96940)}, Nothing))
                mode = DriveQueue.ReduceProject(96944)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96956)}, Nothing))
            End If
            If FindAncestor(startNode, DiskCollection.zs(DriveQueue.ReduceProject(96960), DriveQueue.ReduceProject(96964) <> 0), DriveQueue.ReduceProject(96968), "") IsNot Nothing Then
                kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96980)}, Nothing))
                mode = DriveQueue.ReduceProject(96984)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(96996)}, Nothing))
            End If
            ' This rule matches an ancestor by a name from OutlineProvider instead of
            ' DiskCollection.zs. GetNodeKind checks the same name, in the same relative position.
            If FindAncestor(startNode, OutlineProvider.ReduceProject(22041), DriveQueue.ReduceProject(97000), "") IsNot Nothing Then
                mode = DriveQueue.ReduceProject(97004)
                prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(97016)}, Nothing))
                kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(97028)}, Nothing))
            End If
            ' When gd matches, the start node's own name is also compared, after all ancestor
            ' rules. A hit here therefore overrides any ancestor result, and the sub ends at the
            ' Exit Sub below.
            If gd = DriveQueue.ReduceProject(97032) Then
                If DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(startNode), OutlineProvider.ReduceProject(11326), DriveQueue.ReduceProject(97036) <> 0) = DriveQueue.ReduceProject(97040) Then
                    kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(97052)}, Nothing))
                    mode = DriveQueue.ReduceProject(97056)
                    prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(97068)}, Nothing))
                End If
                ' Four alternative own names share one result. Because this If follows the
                ' previous one, it wins when both would apply.
                If DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(startNode), OutlineProvider.ReduceProject(11351), DriveQueue.ReduceProject(97072) <> 0) = DriveQueue.ReduceProject(97076) Or
                   DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(startNode), OutlineProvider.ReduceProject(11398), DriveQueue.ReduceProject(97080) <> 0) = DriveQueue.ReduceProject(97084) Or
                   DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(startNode), OutlineProvider.ReduceProject(11449), DriveQueue.ReduceProject(97088) <> 0) = DriveQueue.ReduceProject(97092) Or
                   DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(startNode), OutlineProvider.ReduceProject(22066), DriveQueue.ReduceProject(97096) <> 0) = DriveQueue.ReduceProject(97100) Then
                    kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(97112)}, Nothing))
                    mode = DriveQueue.ReduceProject(97116)
                    prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(97128)}, Nothing))
                End If
                If DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(startNode), OutlineProvider.ReduceProject(11551), DriveQueue.ReduceProject(97132) <> 0) = DriveQueue.ReduceProject(97136) Then
                    kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(97148)}, Nothing))
                    mode = DriveQueue.ReduceProject(97152)
                    prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(97164)}, Nothing))
                End If
                ' Three further own names set the outputs in the order mode, prefix, kind. As
                ' these are plain assignments, the order makes no difference.
                If DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(startNode), OutlineProvider.ReduceProject(11197), DriveQueue.ReduceProject(97168) <> 0) = DriveQueue.ReduceProject(97172) Or
                   DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(startNode), OutlineProvider.ReduceProject(11222), DriveQueue.ReduceProject(97176) <> 0) = DriveQueue.ReduceProject(97180) Or
                   DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(startNode), OutlineProvider.ReduceProject(11261), DriveQueue.ReduceProject(97184) <> 0) = DriveQueue.ReduceProject(97188) Then
                    mode = DriveQueue.ReduceProject(97192)
                    prefix = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(97204)}, Nothing))
                    kind = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(97216)}, Nothing))
                End If
                Exit Sub
            End If
        ElseIf startNode IsNot Nothing Then
            ' A start node outside the combination tested above adds nothing, and the values from
            ' the document branch stand.
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns an integer category for a node. It first tests five ancestor rules in a fixed order,
    ''' then, under gd, the node's own name, and returns the first match at once. Unlike
    ''' GetDocumentKind, where the last match wins, the earliest rule here has priority. A node
    ''' under two matching ancestors can therefore be given a category that differs from the kind
    ''' GetDocumentKind assigned it. DrawParcels and DrawContours compare the result against each
    ''' checkbox category.
    ''' </summary>
    Private Function GetNodeKind(ByVal node As XmlNode) As Integer
        If node IsNot Nothing Then
            If FindAncestor(node, DiskCollection.zs(DriveQueue.ReduceProject(97220), DriveQueue.ReduceProject(97224) <> 0), DriveQueue.ReduceProject(97228), "") IsNot Nothing Then Return DriveQueue.ReduceProject(97232)
            If FindAncestor(node, DiskCollection.zs(DriveQueue.ReduceProject(97236), DriveQueue.ReduceProject(97240) <> 0), DriveQueue.ReduceProject(97244), "") IsNot Nothing Then Return DriveQueue.ReduceProject(97248)
            If FindAncestor(node, DiskCollection.zs(DriveQueue.ReduceProject(97252), DriveQueue.ReduceProject(97256) <> 0), DriveQueue.ReduceProject(97260), "") IsNot Nothing Then Return DriveQueue.ReduceProject(97264)
            If FindAncestor(node, OutlineProvider.ReduceProject(22041), DriveQueue.ReduceProject(97268), "") IsNot Nothing Then Return DriveQueue.ReduceProject(97272)
            ' This fifth ancestor rule has no counterpart among the node rules of GetDocumentKind,
            ' so such a node can get a category here while its kind stays at the document-level
            ' result.
            If FindAncestor(node, OutlineProvider.ReduceProject(22107), DriveQueue.ReduceProject(97276), "") IsNot Nothing Then Return DriveQueue.ReduceProject(97280)
            ' Own-name tests come only after every ancestor rule has failed, so an ancestor match
            ' always takes priority over the node's own name.
            If gd = DriveQueue.ReduceProject(97284) Then
                If DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(node), OutlineProvider.ReduceProject(11326), DriveQueue.ReduceProject(97288) <> 0) = DriveQueue.ReduceProject(97292) Then Return DriveQueue.ReduceProject(97296)
                If DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(node), OutlineProvider.ReduceProject(11351), DriveQueue.ReduceProject(97300) <> 0) = DriveQueue.ReduceProject(97304) Or
                   DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(node), OutlineProvider.ReduceProject(11398), DriveQueue.ReduceProject(97308) <> 0) = DriveQueue.ReduceProject(97312) Or
                   DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(node), OutlineProvider.ReduceProject(11449), DriveQueue.ReduceProject(97316) <> 0) = DriveQueue.ReduceProject(97320) Then Return DriveQueue.ReduceProject(97324)
                If DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(node), OutlineProvider.ReduceProject(11551), DriveQueue.ReduceProject(97328) <> 0) = DriveQueue.ReduceProject(97332) Then Return DriveQueue.ReduceProject(97336)
                If DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(node), OutlineProvider.ReduceProject(11197), DriveQueue.ReduceProject(97340) <> 0) = DriveQueue.ReduceProject(97344) Or
                   DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(node), OutlineProvider.ReduceProject(11222), DriveQueue.ReduceProject(97348) <> 0) = DriveQueue.ReduceProject(97352) Or
                   DeviceLoader.ReduceProject(StoreLayout.DisposeAspect(node), OutlineProvider.ReduceProject(11261), DriveQueue.ReduceProject(97356) <> 0) = DriveQueue.ReduceProject(97360) Then Return DriveQueue.ReduceProject(97364)
            End If
            ' A node that matches no rule gets a result separate from the one for Nothing below,
            ' so callers can tell an unclassified node from a missing one.
            Return DriveQueue.ReduceProject(97368)
        End If
        Return DriveQueue.ReduceProject(97372)
    End Function

    ''' <summary>
    ''' Walks upward through the nodes returned by TextFileCollection.ReduceProject. It returns the
    ''' first one whose name compares as tested with name. The start node's own name is never
    ''' compared: the first candidate is the node this call returns for it. When attrName is given,
    ''' each node reached is also probed through MemorySet with a path built from a fixed prefix and
    ''' attrName. A hit returns that node even if its name does not match.
    ''' </summary>
    Private Function FindAncestor(ByVal node As XmlNode, ByVal name As String, Optional ByVal maxDepth As Integer = -1, Optional ByVal attrName As String = "") As XmlNode
        Dim found As XmlNode = Nothing
        Dim depth As Integer = DriveQueue.ReduceProject(97376)
        ' depth is compared with maxDepth for equality. The walk therefore ends either at the top
        ' of the tree or when the counter lands exactly on maxDepth, and otherwise runs until the
        ' top.
        Do Until TextFileCollection.ReduceProject(node) Is Nothing Or depth = maxDepth
            If DeviceLoader.ReduceProject(StreamSerializer.ReduceProject(TextFileCollection.ReduceProject(node)), name, DriveQueue.ReduceProject(97380) <> 0) = DriveQueue.ReduceProject(97384) Then
                found = TextFileCollection.ReduceProject(node)
                Exit Do
            End If
            node = TextFileCollection.ReduceProject(node)
            ' The probe runs only when attrName compares with the empty string as tested, so
            ' callers that pass the default skip this second way of matching.
            If DeviceLoader.ReduceProject(attrName, "", DriveQueue.ReduceProject(97388) <> 0) <> DriveQueue.ReduceProject(97392) Then
                If MemorySet.ReduceProject(node, TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(22120), attrName)) IsNot Nothing Then Return node
            End If
            depth += DriveQueue.ReduceProject(97396)
        Loop
        ' found stays Nothing when the walk ends without a match. Callers test the result with
        ' IsNot Nothing, so Nothing means no matching ancestor.
        Return found
    End Function

    ''' <summary>
    ''' Turns text into the bytes of its characters through ada, then gives those bytes, together
    ''' with the object from DirectoryDictionary.ReduceProject, to DialogStream, whose result is
    ''' returned.
    ''' </summary>
    Private Function ConvertText(ByVal text As String) As String
        Dim data() As Byte = ada(text)
        Return DialogStream.ReduceProject(DirectoryDictionary.ReduceProject(), data)
    End Function

    ''' <summary>
    ''' The byte count is the character count times the size measured for Char, and the constant
    ''' offsets on the next lines adjust it. ToolboxLayout then copies the characters of the text as
    ''' one block of raw bytes into the array, filling data.Length bytes.
    ''' </summary>
    Private Function ada(ByVal text As String) As Byte()
        Dim data() As Byte
        Dim lastIndex As Integer = PackageAttribute.ReduceProject(text) * NodeLoader.ReduceProject(PaneTable.ReduceProject(GetType(Char).TypeHandle)) - DriveQueue.ReduceProject(97400)
        data = New Byte(lastIndex + DriveQueue.ReduceProject(97404) - 1) {}
        ToolboxLayout.ReduceProject(TextFileSettings.ReduceProject(text), DriveQueue.ReduceProject(97408), data, DriveQueue.ReduceProject(97412), data.Length)
        Return data
    End Function

    ''' <summary>
    ''' Reads a zip stream entry by entry. Entries whose extension text matches one fixed value are
    ''' written to folder as new files. Entries that match a second value are buffered in memory and
    ''' read as a zip of their own by a recursive call. count is ByRef and goes up once per written
    ''' file, so files from nested archives continue the same numbering and each written file gets a
    ''' distinct number within the run. Entries of any other type are skipped.
    ''' </summary>
    Friend Sub ReduceProject(ByVal stream As System.IO.Stream, ByVal folder As String, ByRef count As Integer)
        ' This call on the incoming stream comes before the zip reader is created. The recursive
        ' call passes a stream that has just been written to, so this step is where that stream is
        ' readied for reading.
        ViewSet.ReduceProject(stream, DriveQueue.ReduceProject(97416))
        Using zip As ZipInputStream = NetworkCollection.ReduceProject(stream)
            ' StubAttribute configures the reader with the value from MenuAttribute before the
            ' first entry is requested, so every entry, including the first, is read with that
            ' setting.
            StubAttribute.ReduceProject(zip, MenuAttribute.ReduceProject())
            Dim entry As ZipEntry = VectorSite.ReduceProject(zip)
            Do While entry IsNot Nothing
                If DeviceLoader.ReduceProject(ProcessProvider.ReduceProject(ActionToken.ReduceProject(PathManager.ReduceProject(entry))), OutlineProvider.ReduceProject(22125), DriveQueue.ReduceProject(97420) <> 0) = DriveQueue.ReduceProject(97424) Then
                    ' The file name joins gc, the current count and the same fixed suffix text
                    ' that the entry's extension was matched against.
                    Using output As System.IO.FileStream = StoreOptions.ReduceProject(QueueFactory.ReduceProject(folder, NetworkContext.ReduceProject(gc, PluginSerializer.ReduceProject(count), OutlineProvider.ReduceProject(22125))))
                        Dim read As Integer = DriveQueue.ReduceProject(97428)
                        ' The buffer size comes from constants. The copy loop ends on the first
                        ' read that returns no more than the tested value, and only the bytes
                        ' actually read are written, so a short last block is not padded.
                        Dim buffer(read + DriveQueue.ReduceProject(97432) - 1) As Byte
                        Do
                            read = MenuItemType.ReduceProject(zip, buffer, DriveQueue.ReduceProject(97436), buffer.Length)
                            If read <= DriveQueue.ReduceProject(97440) Then Exit Do
                            ContextSettings.ReduceProject(output, buffer, DriveQueue.ReduceProject(97444), read)
                        Loop
                        ' The counter goes up only after the file's bytes are copied, and before
                        ' the Using block closes the file.
                        count += DriveQueue.ReduceProject(97448)
                    End Using
                ElseIf DeviceLoader.ReduceProject(ProcessProvider.ReduceProject(ActionToken.ReduceProject(PathManager.ReduceProject(entry))), OutlineProvider.ReduceProject(22134), DriveQueue.ReduceProject(97452) <> 0) = DriveQueue.ReduceProject(97456) Then
                    ' The nested archive is copied into a fresh in-memory stream first, because
                    ' the recursive call needs a stream of its own, separate from the outer
                    ' reader.
                    Using inner As System.IO.Stream = DialogInfo.ReduceProject()
                        Dim read As Integer = DriveQueue.ReduceProject(97460)
                        Dim buffer(read + DriveQueue.ReduceProject(97464) - 1) As Byte
                        Do
                            read = MenuItemType.ReduceProject(zip, buffer, DriveQueue.ReduceProject(97468), buffer.Length)
                            If read <= DriveQueue.ReduceProject(97472) Then Exit Do
                            FunctionToken.ReduceProject(inner, buffer, DriveQueue.ReduceProject(97476), read)
                        Loop
                        ' The recursion shares folder and count, so files from nested archives
                        ' land in the same folder under continued numbers.
                        ReduceProject(inner, folder, count)
                    End Using
                End If
                ' The next entry is requested only after the current one has been fully read or
                ' skipped, so entries are processed strictly in archive order.
                entry = VectorSite.ReduceProject(zip)
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Runs four passes over two block lists taken from blocks under two fixed keys. The first list
    ''' is handled once by index and once by key. The second list is handled twice by key, with keys
    ''' from two different extractors. All key passes use the same field name. The order matters
    ''' because each pass hands its id lists to ImageAttribute in turn.
    ''' </summary>
    Public Sub ReduceProject(ByVal blocks As Dictionary(Of String, List(Of ObjectId)))
        ' The two lists are built by different helpers, ReduceProject and OrderBookmark, so they
        ' are shaped differently even though they come from the same dictionary.
        Dim firstList As List(Of ControlAttribute) = ReduceProject(ToolbarLayout.ReduceProject(blocks, OutlineProvider.ReduceProject(23222)))
        Dim secondList As List(Of ControlAttribute) = OrderBookmark(ToolbarLayout.ReduceProject(blocks, OutlineProvider.ReduceProject(23229)))
        Dim keys As List(Of Object) = ReduceProject(OutlineProvider.ReduceProject(13386), firstList)
        ProcessByIndex(keys, firstList)
        keys = OrderBookmark(OutlineProvider.ReduceProject(13386), firstList)
        ' The Boolean passed to ProcessByKey picks which lookup turns a key into ids. Each of the
        ' three key passes uses its own constant.
        ProcessByKey(keys, firstList, DriveQueue.ReduceProject(99468) <> 0)
        keys = OrderBookmark(OutlineProvider.ReduceProject(13386), secondList)
        ProcessByKey(keys, secondList, DriveQueue.ReduceProject(99472) <> 0)
        keys = UnregisterProject(OutlineProvider.ReduceProject(13386), secondList)
        ProcessByKey(keys, secondList, DriveQueue.ReduceProject(99476) <> 0)
    End Sub

    ''' <summary>
    ''' Splits text at one fixed separator and brings each of the first four parts to a fixed width.
    ''' A longer part is cut with NetworkManager, and a shorter one is padded with ControlOptions
    ''' using a constant character. The parts are then joined again with the same separator. An
    ''' input that splits into a number of parts that is not handled below comes back unchanged.
    ''' </summary>
    Private Function PadNumberParts(ByVal text As String) As String
        Dim parts() As String = ToolbarOptions.ReduceProject(text, TextFileSettings.ReduceProject(OutlineProvider.ReduceProject(8399)), DriveQueue.ReduceProject(100412))
        ' Returns an empty string when the split yields the tested part count, before any part is
        ' indexed.
        If parts.Length = DriveQueue.ReduceProject(100416) Then Return ""
        If PackageAttribute.ReduceProject(parts(DriveQueue.ReduceProject(100420))) > DriveQueue.ReduceProject(100424) Then
            parts(DriveQueue.ReduceProject(100428)) = NetworkManager.ReduceProject(parts(DriveQueue.ReduceProject(100432)), DriveQueue.ReduceProject(100436), DriveQueue.ReduceProject(100440))
        ElseIf PackageAttribute.ReduceProject(parts(DriveQueue.ReduceProject(100444))) < DriveQueue.ReduceProject(100448) Then
            parts(DriveQueue.ReduceProject(100452)) = ControlOptions.ReduceProject(parts(DriveQueue.ReduceProject(100456)), DriveQueue.ReduceProject(100460), ChrW(DriveQueue.ReduceProject(100464)))
        End If
        ' A text that splits into one part is returned as given.
        If parts.Length = 1 Then Return text
        If PackageAttribute.ReduceProject(parts(DriveQueue.ReduceProject(100468))) > DriveQueue.ReduceProject(100472) Then
            parts(DriveQueue.ReduceProject(100476)) = NetworkManager.ReduceProject(parts(DriveQueue.ReduceProject(100480)), DriveQueue.ReduceProject(100484), DriveQueue.ReduceProject(100488))
        ElseIf PackageAttribute.ReduceProject(parts(DriveQueue.ReduceProject(100492))) < DriveQueue.ReduceProject(100496) Then
            parts(DriveQueue.ReduceProject(100500)) = ControlOptions.ReduceProject(parts(DriveQueue.ReduceProject(100504)), DriveQueue.ReduceProject(100508), ChrW(DriveQueue.ReduceProject(100512)))
        End If
        ' The third and fourth parts are adjusted only when the split produced enough parts for
        ' them, so shorter inputs never index past the end of the array.
        If parts.Length > DriveQueue.ReduceProject(100516) Then
            If PackageAttribute.ReduceProject(parts(DriveQueue.ReduceProject(100520))) > DriveQueue.ReduceProject(100524) Then
                parts(DriveQueue.ReduceProject(100528)) = NetworkManager.ReduceProject(parts(DriveQueue.ReduceProject(100532)), DriveQueue.ReduceProject(100536), DriveQueue.ReduceProject(100540))
            ElseIf PackageAttribute.ReduceProject(parts(DriveQueue.ReduceProject(100544))) < DriveQueue.ReduceProject(100548) Then
                parts(DriveQueue.ReduceProject(100552)) = ControlOptions.ReduceProject(parts(DriveQueue.ReduceProject(100556)), DriveQueue.ReduceProject(100560), ChrW(DriveQueue.ReduceProject(100564)))
            End If
        End If
        If parts.Length > DriveQueue.ReduceProject(100568) Then
            If PackageAttribute.ReduceProject(parts(DriveQueue.ReduceProject(100572))) > DriveQueue.ReduceProject(100576) Then
                parts(DriveQueue.ReduceProject(100580)) = NetworkManager.ReduceProject(parts(DriveQueue.ReduceProject(100584)), DriveQueue.ReduceProject(100588), DriveQueue.ReduceProject(100592))
            ElseIf PackageAttribute.ReduceProject(parts(DriveQueue.ReduceProject(100596))) < DriveQueue.ReduceProject(100600) Then
                parts(DriveQueue.ReduceProject(100604)) = ControlOptions.ReduceProject(parts(DriveQueue.ReduceProject(100608)), DriveQueue.ReduceProject(100612), ChrW(DriveQueue.ReduceProject(100616)))
            End If
        End If
        ' A two-part result is joined directly with NetworkContext. Longer results are built in an
        ' array of parts alternating with the separator and joined by ComponentScope.
        If parts.Length = DriveQueue.ReduceProject(100620) Then Return NetworkContext.ReduceProject(parts(DriveQueue.ReduceProject(100624)), OutlineProvider.ReduceProject(8399), parts(DriveQueue.ReduceProject(100628)))
        Dim joined() As String
        If parts.Length = DriveQueue.ReduceProject(100632) Then
            joined = New String(DriveQueue.ReduceProject(100636) - 1) {}
            joined(DriveQueue.ReduceProject(100640)) = parts(DriveQueue.ReduceProject(100644))
            joined(DriveQueue.ReduceProject(100648)) = OutlineProvider.ReduceProject(8399)
            joined(DriveQueue.ReduceProject(100652)) = parts(DriveQueue.ReduceProject(100656))
            joined(DriveQueue.ReduceProject(100660)) = OutlineProvider.ReduceProject(8399)
            joined(DriveQueue.ReduceProject(100664)) = parts(DriveQueue.ReduceProject(100668))
            Return ComponentScope.ReduceProject(joined)
        End If
        If parts.Length = DriveQueue.ReduceProject(100672) Then
            joined = New String(DriveQueue.ReduceProject(100676) - 1) {}
            joined(DriveQueue.ReduceProject(100680)) = parts(DriveQueue.ReduceProject(100684))
            joined(DriveQueue.ReduceProject(100688)) = OutlineProvider.ReduceProject(8399)
            joined(DriveQueue.ReduceProject(100692)) = parts(DriveQueue.ReduceProject(100696))
            joined(DriveQueue.ReduceProject(100700)) = OutlineProvider.ReduceProject(8399)
            joined(DriveQueue.ReduceProject(100704)) = parts(DriveQueue.ReduceProject(100708))
            joined(DriveQueue.ReduceProject(100712)) = OutlineProvider.ReduceProject(8399)
            joined(DriveQueue.ReduceProject(100716)) = parts(DriveQueue.ReduceProject(100720))
            Return ComponentScope.ReduceProject(joined)
        End If
        Return text
    End Function

    ''' <summary>
    ''' For each index in keys, fetches the ids of the matching items and hands a non-empty list to
    ''' ImageAttribute. keys is a List(Of Object) but the loop variable is Integer, so under Option
    ''' Strict Off each key is converted at run time, and a key that cannot be converted throws.
    ''' </summary>
    Private Sub ProcessByIndex(ByVal keys As List(Of Object), ByVal items As List(Of ControlAttribute))
        Dim ids As List(Of ObjectId)
        For Each index As Integer In keys
            ' ContextDictionary.acm runs before the cancel test on every iteration, so a cancel
            ' request made during a long run is noticed before the next item.
            ContextDictionary.acm()
            ' The LineLoader.fz test stops the whole pass, not just the current key. Items already
            ' handed to ImageAttribute stay processed.
            If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(100724) <> 0, DriveQueue.ReduceProject(100728) <> 0) Then Exit Sub
            ids = ReduceProject(OutlineProvider.ReduceProject(13386), items, index)
            If StreamAttribute.ReduceProject(ids) > DriveQueue.ReduceProject(100732) Then
                ImageAttribute.ReduceProject(ids)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Like ProcessByIndex, but driven by text keys. A key is skipped when it holds fewer than the
    ''' threshold count of one fixed character. useFirst chooses between the DisposeAspect lookup
    ''' and the UnregisterProject lookup that turn the key into ids.
    ''' </summary>
    Private Sub ProcessByKey(ByVal keys As List(Of Object), ByVal items As List(Of ControlAttribute), Optional ByVal useFirst As Boolean = False)
        Dim ids As List(Of ObjectId)
        For Each key As String In keys
            ContextDictionary.acm()
            ' ReduceProject(key, ch) returns the character count as text, so NodeDesigner converts
            ' it back to a number before it is compared with the threshold from DriveQueue.aaa.
            If NodeDesigner.ReduceProject(ReduceProject(key, ChrW(DriveQueue.ReduceProject(100736)))) < DriveQueue.aaa(100740) Then
                Continue For
            End If
            ' The cancel test comes after the skip test, so skipped keys never trigger it.
            If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(100748) <> 0, DriveQueue.ReduceProject(100752) <> 0) Then Exit Sub
            If useFirst Then
                ids = DisposeAspect(OutlineProvider.ReduceProject(13386), items, key)
            Else
                ids = UnregisterProject(OutlineProvider.ReduceProject(13386), items, key)
            End If
            If StreamAttribute.ReduceProject(ids) > DriveQueue.ReduceProject(100756) Then
                ImageAttribute.ReduceProject(ids)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the two lookup inputs that RegistryFactory needs and passes them with ids. points is
    ''' the list that PcitureCollection returns for one configured name, and methods is the list
    ''' that XmlFileSet builds from the value ContextDictionary holds under a second configured
    ''' name. The remaining arguments are constants and a further configured value.
    ''' </summary>
    Public Sub adb(ByVal ids As List(Of ObjectId))
        Dim methods As List(Of MethodProvider)
        Dim points As List(Of AssemblyScope)
        Dim layerName As String
        layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(100768)}, Nothing))
        points = SelectionDictionary.ReduceProject()
        points = PcitureCollection.ReduceProject(layerName, DriveQueue.ReduceProject(100772) <> 0)
        layerName = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(100784)}, Nothing))
        methods = XmlFileSet.ReduceProject(ContextDictionary.ReduceProject(layerName))
        RegistryFactory.ReduceProject(ids, DriveQueue.ReduceProject(100788), methods, points, "", DriveQueue.ReduceProject(100792), DriveQueue.ReduceProject(100796), ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(100808)}, Nothing)))
    End Sub

    ''' <summary>
    ''' Draws the point blocks and outlines for one XML node. Nodes matched by the part or contour
    ''' tests go to DrawContours. Otherwise it classifies the node, finds its parcel elements, and
    ''' for each parcel feeds every point element to DrawPoint to place blocks and gather a contour.
    ''' It then builds a polyline from that contour, writes its record, links the blocks to it and
    ''' records its id in the module lists. The ByRef arguments carry counters, bounds and the
    ''' points list across calls.
    ''' </summary>
    Private Sub DrawParcels(ByVal settings As frmMegPlanParameter, ByRef objectCount As Long, ByVal kind As String, ByRef points As List(Of AssemblyScope), ByRef minPoint As Double(), ByRef maxPoint As Double(), ByVal node As XmlNode, ByVal doc As XmlDocument, ByVal height As String, ByVal title As String, ByVal subtitle As String, ByVal number As Integer, ByVal source As String, ByVal address As String, ByVal pointTypes As List(Of MethodProvider), ByVal lineTypes As List(Of MethodProvider), ByVal answer As DialogResult, ByRef pointNumber As Integer, ByRef stepNumber As Integer, ByVal note As String, ByVal comment As String, ByVal scale As Double, ByVal includeInner As Boolean, ByVal includeParts As Boolean, ByVal storeCoordinates As Boolean, ByVal allowNumbering As Boolean, ByVal notes As List(Of String), ByVal tag As String)
        StreamCollection.ReduceProject(Device.ReduceProject())
        ' Nodes matched by any of these six ancestor or own-name tests go to DrawContours with the
        ' same arguments, except scale, storeCoordinates and notes, and nothing else is done here.
        If If(FindAncestor(node, OutlineProvider.ReduceProject(25522), DriveQueue.ReduceProject(100812), "") Is Nothing, 1, 0) = DriveQueue.ReduceProject(100816) Or
           If(FindAncestor(node, OutlineProvider.ReduceProject(25549), DriveQueue.ReduceProject(100820), "") Is Nothing, 1, 0) = DriveQueue.ReduceProject(100824) Or
           If(FindAncestor(node, OutlineProvider.ReduceProject(23049), DriveQueue.ReduceProject(100828), "") Is Nothing, 1, 0) = DriveQueue.ReduceProject(100832) Or
           DeviceLoader.ReduceProject(StreamSerializer.ReduceProject(node), OutlineProvider.ReduceProject(23049), DriveQueue.ReduceProject(100836) <> 0) = DriveQueue.ReduceProject(100840) Or
           DeviceLoader.ReduceProject(StreamSerializer.ReduceProject(node), OutlineProvider.ReduceProject(25549), DriveQueue.ReduceProject(100844) <> 0) = DriveQueue.ReduceProject(100848) Or
           DeviceLoader.ReduceProject(StreamSerializer.ReduceProject(node), OutlineProvider.ReduceProject(25522), DriveQueue.ReduceProject(100852) <> 0) = DriveQueue.ReduceProject(100856) Then
            DrawContours(settings, objectCount, kind, points, minPoint, maxPoint, node, doc, height, title, subtitle, number, source, address, pointTypes, lineTypes, answer, pointNumber, stepNumber, note, comment, includeInner, includeParts, allowNumbering, tag)
            Exit Sub
        End If
        Dim noneSelected As Boolean
        Dim currentKind As String = kind
        Dim startNumber As Integer
        Dim skipDrawing, anyMatch, matchFirst, matchSecond, matchThird, matchFourth As Boolean
        Dim vertexCount As Integer
        Dim typeNumber As Integer
        Dim closed As Boolean
        Dim parcelIndex As Integer
        Dim coordNode As XmlNode
        Dim prefix As String
        Dim parcels As XmlNodeList
        Dim blockIds As List(Of ObjectId)
        Dim hasPoints As Boolean
        Dim minNumber, maxNumber As Integer
        Dim extendedInfo As Boolean
        Dim numberFlag As Integer
        Dim polylineId As ObjectId
        Dim contour As List(Of AssemblyScope)
        Dim pointNodes As XmlNodeList
        Dim firstName As String
        Dim closeContour As Boolean
        ' prefix gets a configured default before classification. With kindText empty,
        ' GetDocumentKind derives kind from doc and node, and it overwrites currentKind,
        ' typeNumber and prefix only through the rules that match.
        prefix = ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(100868)}, Nothing))
        startNumber = DriveQueue.ReduceProject(100872)
        GetDocumentKind(doc, node, "", currentKind, typeNumber, prefix)
        ' Only for one configured kind does numbering start at the type number. For every other
        ' kind startNumber keeps its constant.
        If DockingPaneLayout.ReduceProject(currentKind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(100884)}, Nothing), DriveQueue.ReduceProject(100888) <> 0) Then
            startNumber = typeNumber
        End If
        ImageAttribute.ReduceProject(currentKind)
        DeploymentCollection.ReduceProject(prefix)
        ' Each fallback element name is tried only while the previous query returned the tested
        ' count, so the first name that yields entries wins. The last two names apply only under
        ' gd.
        parcels = DriveTable.ReduceProject(node, DiskCollection.zs(DriveQueue.ReduceProject(100892), DriveQueue.ReduceProject(100896) <> 0))
        If DialogScope.ReduceProject(parcels) = DriveQueue.ReduceProject(100900) Then parcels = DriveTable.ReduceProject(node, OutlineProvider.ReduceProject(25598))
        If DialogScope.ReduceProject(parcels) = DriveQueue.ReduceProject(100904) And gd = DriveQueue.ReduceProject(100908) Then parcels = DriveTable.ReduceProject(node, OutlineProvider.ReduceProject(25667))
        If DialogScope.ReduceProject(parcels) = DriveQueue.ReduceProject(100912) And gd = DriveQueue.ReduceProject(100916) Then parcels = DriveTable.ReduceProject(node, OutlineProvider.ReduceProject(25738))
        ' BuildAddress runs only when address compares with the empty string as tested, so an
        ' address supplied by the caller is kept.
        If DeviceLoader.ReduceProject(address, "", DriveQueue.ReduceProject(100920) <> 0) = DriveQueue.ReduceProject(100924) Then BuildAddress(node, address)
        ' Each flag holds when the node's category from GetNodeKind is the one tied to a checkbox
        ' and that checkbox is in the tested state. GetNodeKind is re-evaluated for every flag.
        matchFirst = GetNodeKind(node) = DriveQueue.ReduceProject(100928) And If(RegistryDictionary.ReduceProject(settings.chkCreateKD), 1, 0) = DriveQueue.ReduceProject(100932)
        matchSecond = GetNodeKind(node) = DriveQueue.ReduceProject(100936) And If(RegistryDictionary.ReduceProject(settings.chkCreateParcel), 1, 0) = DriveQueue.ReduceProject(100940)
        matchThird = GetNodeKind(node) = DriveQueue.ReduceProject(100944) And If(RegistryDictionary.ReduceProject(settings.chkCreateOks), 1, 0) = DriveQueue.ReduceProject(100948)
        matchFourth = GetNodeKind(node) = DriveQueue.ReduceProject(100952) And If(RegistryDictionary.ReduceProject(settings.chkCreateOZ), 1, 0) = DriveQueue.ReduceProject(100956)
        anyMatch = matchFirst Or matchSecond Or matchThird Or matchFourth
        ' noneSelected looks at the four checkboxes together, regardless of the node.
        noneSelected = If(RegistryDictionary.ReduceProject(settings.chkCreateKD) Or RegistryDictionary.ReduceProject(settings.chkCreateParcel) Or RegistryDictionary.ReduceProject(settings.chkCreateOks) Or RegistryDictionary.ReduceProject(settings.chkCreateOZ), 1, 0) = DriveQueue.ReduceProject(100960)
        ' skipDrawing folds noneSelected and anyMatch into the single flag DrawPoint uses to
        ' decide whether to create blocks. When anyMatch and skipDrawing are both set, the node
        ' produces nothing at all.
        skipDrawing = If(noneSelected Or (If(anyMatch, 1, 0) = DriveQueue.ReduceProject(100964)), 1, 0) = DriveQueue.ReduceProject(100968)
        If anyMatch And skipDrawing Then Exit Sub
        parcelIndex = DriveQueue.ReduceProject(100972)
        ' Each parcel gets fresh contour and block lists. parcelIndex counts parcels from the
        ' constant start and goes to WriteAttributes, so outlines from one node can be told apart.
        For Each parcelNode As XmlNode In parcels
            contour = SelectionDictionary.ReduceProject()
            blockIds = FileSite.ReduceProject()
            parcelIndex += DriveQueue.ReduceProject(100976)
            ' Point elements use the same first-name-that-yields-entries fallback as the parcels,
            ' with one extra name under gd.
            pointNodes = DriveTable.ReduceProject(parcelNode, DiskCollection.zs(DriveQueue.ReduceProject(100980), DriveQueue.ReduceProject(100984) <> 0))
            If DialogScope.ReduceProject(pointNodes) = DriveQueue.ReduceProject(100988) Then pointNodes = DriveTable.ReduceProject(parcelNode, OutlineProvider.ReduceProject(25811))
            If DialogScope.ReduceProject(pointNodes) = DriveQueue.ReduceProject(100992) And gd = DriveQueue.ReduceProject(100996) Then pointNodes = DriveTable.ReduceProject(parcelNode, OutlineProvider.ReduceProject(25878))
            ' These per-parcel values are reset before the point loop because DrawPoint updates
            ' them ByRef. Leftovers from the previous parcel would otherwise flow into this
            ' parcel's record.
            hasPoints = DriveQueue.ReduceProject(101000) <> 0
            vertexCount = DriveQueue.ReduceProject(101004)
            closed = DriveQueue.ReduceProject(101008) <> 0
            numberFlag = DriveQueue.ReduceProject(101012)
            firstName = ""
            minNumber = DriveQueue.ReduceProject(101016)
            maxNumber = DriveQueue.ReduceProject(101020)
            For Each pointEntry As XmlNode In pointNodes
                ' A cancel request ends the whole sub. Outlines of earlier parcels stay. Points
                ' already placed for this parcel keep their blocks, but no polyline is built for
                ' it, because that happens only after the loop.
                If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(101024) <> 0, DriveQueue.ReduceProject(101028) <> 0) Then Exit Sub
                ' Three child names are tried in turn for the coordinate element. Under gd the
                ' point element itself is used. Otherwise a point with none of these children
                ' passes Nothing, and DrawPoint then does nothing for it.
                coordNode = MemorySet.ReduceProject(pointEntry, DiskCollection.zs(DriveQueue.ReduceProject(101032), DriveQueue.ReduceProject(101036) <> 0))
                If coordNode Is Nothing Then coordNode = MemorySet.ReduceProject(pointEntry, OutlineProvider.ReduceProject(25937))
                If coordNode Is Nothing Then coordNode = MemorySet.ReduceProject(pointEntry, OutlineProvider.ReduceProject(25994))
                If coordNode Is Nothing Then coordNode = MemorySet.ReduceProject(pointEntry, OutlineProvider.ReduceProject(26057))
                If coordNode Is Nothing And gd = DriveQueue.ReduceProject(101040) Then coordNode = pointEntry
                DrawPoint(skipDrawing, hasPoints, settings, coordNode, answer, pointNumber, stepNumber, points, typeNumber, pointTypes, lineTypes, currentKind, numberFlag, firstName, minNumber, maxNumber, startNumber, blockIds, objectCount, contour, closed, vertexCount, pointNodes, "", "", Nothing, "", storeCoordinates, allowNumbering)
                coordNode = Nothing
                ContextDictionary.acm()
            Next
            If hasPoints Then
                ' Bounds are widened from the contour only when settings.BorderText equals an empty
                ' Rect. This is the same test that turns the area check off in DrawPoint.
                If FileScope.ReduceProject(settings.BorderText, New System.Windows.Rect()) Then
                    For Each corner As AssemblyScope In contour
                        UpdateBounds(minPoint, maxPoint, corner.lockInitialized, corner.windowCollection)
                    Next
                End If
                pointNodes = Nothing
                ' closeContour is forced to a constant when the configured setting passes the
                ' test. Otherwise it follows the closed flag that DrawPoint set while walking the
                ' points.
                closeContour = DriveQueue.ReduceProject(101044) <> 0
                If DockingPaneLayout.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101056)}, Nothing), DriveQueue.ReduceProject(101060) <> 0, DriveQueue.ReduceProject(101064) <> 0) Then
                    closeContour = DriveQueue.ReduceProject(101068) <> 0
                Else
                    closeContour = closed
                End If
                ' A node that matches a checkbox category stops here, after the bounds above were
                ' widened. It still contributes its extent to minPoint and maxPoint but gets no
                ' polyline or record.
                If anyMatch Then Continue For
                ' TemplateScope.OrderBookmark builds the polyline from the contour points, with
                ' the prefix and type number, and returns its id, which every step below uses.
                polylineId = TemplateScope.OrderBookmark(contour, prefix, typeNumber, closeContour)
                If DockingPaneLayout.ReduceProject(currentKind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101080)}, Nothing), DriveQueue.ReduceProject(101084) <> 0) Then ToolbarSerializer.ReduceProject(gf, polylineId)
                ' LinkBlocks writes this polyline's id into an attribute of each point block
                ' gathered for the parcel. It does so only for one configured kind.
                LinkBlocks(blockIds, currentKind, polylineId)
                extendedInfo = DriveQueue.ReduceProject(101088) <> 0
                ' extendedInfo is decided by the root name of the document that owns node. One of
                ' the two names also opens the fourth root-name family in GetDocumentKind.
                If DeviceLoader.ReduceProject(NodeSite.ReduceProject(NetworkScope.ReduceProject(ActivityContext.ReduceProject(node))), OutlineProvider.ReduceProject(26120), DriveQueue.ReduceProject(101092) <> 0) = DriveQueue.ReduceProject(101096) Or
                   DeviceLoader.ReduceProject(NodeSite.ReduceProject(NetworkScope.ReduceProject(ActivityContext.ReduceProject(node))), OutlineProvider.ReduceProject(21649), DriveQueue.ReduceProject(101100) <> 0) = DriveQueue.ReduceProject(101104) Then
                    extendedInfo = DriveQueue.ReduceProject(101108) <> 0
                End If
                ' number and numberFlag are passed as text via FormTable. scale and parcelIndex
                ' are passed only from this path, while DrawContours passes constants in their
                ' place.
                WriteAttributes(polylineId, title, subtitle, source, address, FormTable.ReduceProject(number), height, note, comment, typeNumber, FormTable.ReduceProject(numberFlag), firstName, minNumber, maxNumber, notes, scale, DriveQueue.ReduceProject(101112), extendedInfo, parcelIndex, tag)
                ImageAttribute.ReduceProject(currentKind, Nothing, polylineId)
                ' Every outline from this path goes into ge, and then into one of the two gb lists
                ' depending on kind.
                ToolbarSerializer.ReduceProject(ge, polylineId)
                If DockingPaneLayout.ReduceProject(currentKind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101124)}, Nothing), DriveQueue.ReduceProject(101128) <> 0) Then
                    ToolbarSerializer.ReduceProject(ToolbarLayout.ReduceProject(gb, OutlineProvider.ReduceProject(23222)), polylineId)
                Else
                    ToolbarSerializer.ReduceProject(ToolbarLayout.ReduceProject(gb, OutlineProvider.ReduceProject(23229)), polylineId)
                End If
                ' The per-parcel block and contour lists are handed on last, after every use
                ' above.
                GroupService.ReduceProject(blockIds)
                ClientSite.ReduceProject(contour)
            End If
        Next
        parcels = Nothing
    End Sub

    ''' <summary>
    ''' Draws outer and, optionally, inner contours for a node that DrawParcels handed over. Each
    ''' part of the node, or the node itself when it has none, becomes one contour. A point element
    ''' may carry an inner sub-element, which is drawn in step into a second contour with its own
    ''' blocks, numbers and flags. The outer polyline gets the current kind. The inner one gets
    ''' fixed configured kinds and is built only when its contour has enough points.
    ''' </summary>
    Private Sub DrawContours(ByVal settings As frmMegPlanParameter, ByRef objectCount As Long, ByVal kind As String, ByRef points As List(Of AssemblyScope), ByRef minPoint As Double(), ByRef maxPoint As Double(), ByVal node As XmlNode, ByVal doc As XmlDocument, ByVal height As String, ByVal title As String, ByVal subtitle As String, ByVal number As Integer, ByVal source As String, ByVal address As String, ByVal pointTypes As List(Of MethodProvider), ByVal lineTypes As List(Of MethodProvider), ByVal answer As DialogResult, ByRef pointNumber As Integer, ByRef stepNumber As Integer, ByVal note As String, ByVal comment As String, ByVal includeInner As Boolean, ByVal includeParts As Boolean, ByVal allowNumbering As Boolean, ByVal tag As String)
        StreamCollection.ReduceProject(Device.ReduceProject())
        Dim noneSelected As Boolean
        Dim currentKind As String
        Dim startNumber As Integer
        Dim skipDrawing, anyMatch, matchFirst, matchSecond, matchThird, matchFourth As Boolean
        Dim vertexCount As Long
        Dim typeNumber As Integer
        Dim closed, innerClosed, withInner As Boolean
        Dim coordNode, innerNode As XmlNode
        Dim prefix As String
        Dim contourNodes As List(Of XmlNode) = FunctionAttribute.ReduceProject()
        ' Leaves at once when the node matches the part or contour tests and includeParts is in
        ' the tested state. All four tests share the one includeParts condition.
        If (If(FindAncestor(node, OutlineProvider.ReduceProject(23049), DriveQueue.ReduceProject(101132), "") Is Nothing, 1, 0) = DriveQueue.ReduceProject(101136) Or
            DeviceLoader.ReduceProject(StreamSerializer.ReduceProject(node), OutlineProvider.ReduceProject(23049), DriveQueue.ReduceProject(101140) <> 0) = DriveQueue.ReduceProject(101144) Or
            If(FindAncestor(node, OutlineProvider.ReduceProject(25549), DriveQueue.ReduceProject(101148), "") Is Nothing, 1, 0) = DriveQueue.ReduceProject(101152) Or
            DeviceLoader.ReduceProject(StreamSerializer.ReduceProject(node), OutlineProvider.ReduceProject(25549), DriveQueue.ReduceProject(101156) <> 0) = DriveQueue.ReduceProject(101160)) And If(includeParts, 1, 0) = DriveQueue.ReduceProject(101164) Then
            Exit Sub
        End If
        ' withInner is off by default. The next test turns it on only for nodes under one of two
        ' ancestor names, and only when includeInner permits it.
        withInner = CByte(DriveQueue.ReduceProject(101168)) <> 0
        If (If(FindAncestor(node, OutlineProvider.ReduceProject(26133), DriveQueue.ReduceProject(101172), "") Is Nothing, 1, 0) = DriveQueue.ReduceProject(101176) Or
            If(FindAncestor(node, OutlineProvider.ReduceProject(26156), DriveQueue.ReduceProject(101180), "") Is Nothing, 1, 0) = DriveQueue.ReduceProject(101184)) And If(includeInner, 1, 0) = DriveQueue.ReduceProject(101188) Then
            withInner = CByte(DriveQueue.ReduceProject(101192)) <> 0
        End If
        currentKind = kind
        Dim parts As XmlNodeList
        Dim innerX As Double
        Dim innerXNode As XmlNode
        Dim innerY As Double
        Dim innerYNode As XmlNode
        Dim blockIds, innerBlockIds As List(Of ObjectId)
        Dim hasPoints As Boolean
        Dim minNumber, innerMinNumber, innerMaxNumber, maxNumber As Integer
        Dim extendedInfo As Boolean
        Dim numberFlag, innerNumberFlag As Integer
        Dim polylineId As ObjectId
        Dim contour, innerContour As List(Of AssemblyScope)
        Dim pointNodes As XmlNodeList
        Dim firstName, innerFirstName, pointName As String
        Dim innerPolylineId As ObjectId
        prefix = ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101204)}, Nothing))
        startNumber = DriveQueue.ReduceProject(101208)
        GetDocumentKind(doc, node, "", currentKind, typeNumber, prefix)
        If DockingPaneLayout.ReduceProject(currentKind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101220)}, Nothing), DriveQueue.ReduceProject(101224) <> 0) Then
            startNumber = typeNumber
        End If
        ImageAttribute.ReduceProject(currentKind)
        DeploymentCollection.ReduceProject(prefix)
        matchFirst = GetNodeKind(node) = DriveQueue.ReduceProject(101228) And If(RegistryDictionary.ReduceProject(settings.chkCreateKD), 1, 0) = DriveQueue.ReduceProject(101232)
        matchSecond = GetNodeKind(node) = DriveQueue.ReduceProject(101236) And If(RegistryDictionary.ReduceProject(settings.chkCreateParcel), 1, 0) = DriveQueue.ReduceProject(101240)
        matchThird = GetNodeKind(node) = DriveQueue.ReduceProject(101244) And If(RegistryDictionary.ReduceProject(settings.chkCreateOks), 1, 0) = DriveQueue.ReduceProject(101248)
        matchFourth = GetNodeKind(node) = DriveQueue.ReduceProject(101252) And If(RegistryDictionary.ReduceProject(settings.chkCreateOZ), 1, 0) = DriveQueue.ReduceProject(101256)
        anyMatch = matchFirst Or matchSecond Or matchThird Or matchFourth
        noneSelected = If(RegistryDictionary.ReduceProject(settings.chkCreateKD) Or RegistryDictionary.ReduceProject(settings.chkCreateParcel) Or RegistryDictionary.ReduceProject(settings.chkCreateOks) Or RegistryDictionary.ReduceProject(settings.chkCreateOZ), 1, 0) = DriveQueue.ReduceProject(101260)
        skipDrawing = If(noneSelected Or (If(anyMatch, 1, 0) = DriveQueue.ReduceProject(101264)), 1, 0) = DriveQueue.ReduceProject(101268)
        If anyMatch And skipDrawing Then Exit Sub
        ' When no part elements are found, the node itself goes into contourNodes, so a node
        ' without parts is drawn as one contour.
        parts = DriveTable.ReduceProject(node, DiskCollection.zs(DriveQueue.ReduceProject(101272), DriveQueue.ReduceProject(101276) <> 0))
        If DialogScope.ReduceProject(parts) = DriveQueue.ReduceProject(101280) Then
            parts = DriveTable.ReduceProject(node, OutlineProvider.ReduceProject(25598))
        End If
        If DialogScope.ReduceProject(parts) = DriveQueue.ReduceProject(101284) Then
            DeploymentAttribute.ReduceProject(contourNodes, node)
        Else
            For Each part As XmlNode In parts
                DeploymentAttribute.ReduceProject(contourNodes, part)
            Next
        End If
        For Each contourNode As XmlNode In contourNodes
            contour = SelectionDictionary.ReduceProject()
            innerContour = SelectionDictionary.ReduceProject()
            blockIds = FileSite.ReduceProject()
            innerBlockIds = FileSite.ReduceProject()
            ' Point elements are looked up with three fallback names. The third differs from the
            ' one DrawParcels uses, and gd plays no part here.
            pointNodes = DriveTable.ReduceProject(contourNode, DiskCollection.zs(DriveQueue.ReduceProject(101288), DriveQueue.ReduceProject(101292) <> 0))
            If DialogScope.ReduceProject(pointNodes) = DriveQueue.ReduceProject(101296) Then pointNodes = DriveTable.ReduceProject(contourNode, OutlineProvider.ReduceProject(25811))
            If DialogScope.ReduceProject(pointNodes) = DriveQueue.ReduceProject(101300) Then pointNodes = DriveTable.ReduceProject(contourNode, OutlineProvider.ReduceProject(26171))
            ' All outer and inner per-contour state is reset before the point loop, because
            ' DrawPoint updates these ByRef.
            vertexCount = DriveQueue.ReduceProject(101304)
            closed = DriveQueue.ReduceProject(101308) <> 0
            innerClosed = DriveQueue.ReduceProject(101312) <> 0
            numberFlag = DriveQueue.ReduceProject(101316)
            innerNumberFlag = DriveQueue.ReduceProject(101320)
            firstName = ""
            innerFirstName = ""
            minNumber = DriveQueue.ReduceProject(101324)
            maxNumber = DriveQueue.ReduceProject(101328)
            innerMinNumber = DriveQueue.ReduceProject(101332)
            innerMaxNumber = DriveQueue.ReduceProject(101336)
            hasPoints = DriveQueue.ReduceProject(101340) <> 0
            For Each pointEntry As XmlNode In pointNodes
                If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(101344) <> 0, DriveQueue.ReduceProject(101348) <> 0) Then Exit Sub
                ' BuildAddress is tried per point while address still compares as tested with the
                ' empty string, so once a point fills it the remaining points skip the lookup.
                If DeviceLoader.ReduceProject(address, "", DriveQueue.ReduceProject(101352) <> 0) = DriveQueue.ReduceProject(101356) Then BuildAddress(pointEntry, address)
                coordNode = MemorySet.ReduceProject(pointEntry, DiskCollection.zs(DriveQueue.ReduceProject(101360), DriveQueue.ReduceProject(101364) <> 0))
                If coordNode Is Nothing Then coordNode = MemorySet.ReduceProject(pointEntry, OutlineProvider.ReduceProject(26200))
                ' A point without the inner sub-element is drawn normally. A point with one is
                ' drawn only when its coordinate child exists, and the inner coordinates then go
                ' to DrawPoint as lastX and lastY text. Its returned number text is kept in
                ' pointName.
                innerNode = MemorySet.ReduceProject(pointEntry, OutlineProvider.ReduceProject(26227))
                pointName = ""
                If innerNode Is Nothing Then
                    DrawPoint(skipDrawing, hasPoints, settings, coordNode, answer, pointNumber, stepNumber, points, typeNumber, pointTypes, lineTypes, currentKind, numberFlag, firstName, minNumber, maxNumber, startNumber, blockIds, objectCount, contour, closed, vertexCount, pointNodes, "", "", Nothing, "", DriveQueue.ReduceProject(101368) <> 0, allowNumbering)
                ElseIf coordNode IsNot Nothing Then
                    innerXNode = MemorySet.ReduceProject(innerNode, DiskCollection.zs(DriveQueue.ReduceProject(101372), DriveQueue.ReduceProject(101376) <> 0))
                    If innerXNode IsNot Nothing Then innerX = FormManager.ReduceProject(ContextDictionary.UnregisterProject(MenuLayout.ReduceProject(innerXNode)))
                    innerYNode = MemorySet.ReduceProject(innerNode, DiskCollection.zs(DriveQueue.ReduceProject(101380), DriveQueue.ReduceProject(101384) <> 0))
                    If innerYNode IsNot Nothing Then innerY = FormManager.ReduceProject(ContextDictionary.UnregisterProject(MenuLayout.ReduceProject(innerYNode)))
                    pointName = DrawPoint(skipDrawing, hasPoints, settings, coordNode, answer, pointNumber, stepNumber, points, typeNumber, pointTypes, lineTypes, currentKind, numberFlag, firstName, minNumber, maxNumber, startNumber, blockIds, objectCount, contour, closed, vertexCount, pointNodes, BitmapProvider.ReduceProject(innerX), BitmapProvider.ReduceProject(innerY), Nothing, "", DriveQueue.ReduceProject(101388) <> 0, allowNumbering)
                End If
                ' The inner point reuses the outer point's number through sourceNode and
                ' sourceName, which DrawPoint reads first when choosing a number. It shares
                ' vertexCount, hasPoints and the point counters with the outer call, so both draws
                ' advance the same values.
                If withInner Then
                    DrawPoint(skipDrawing, hasPoints, settings, innerNode, answer, pointNumber, stepNumber, points, DriveQueue.ReduceProject(101392), pointTypes, lineTypes, ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101404)}, Nothing)), innerNumberFlag, innerFirstName, innerMinNumber, innerMaxNumber, startNumber, innerBlockIds, objectCount, innerContour, innerClosed, vertexCount, pointNodes, "", "", coordNode, pointName, DriveQueue.ReduceProject(101408) <> 0, allowNumbering)
                End If
                ContextDictionary.acm()
            Next
            If hasPoints Then
                ' Under the same empty-area rule as in DrawParcels, the bounds also grow by the
                ' inner contour when inner points are drawn.
                If FileScope.ReduceProject(settings.BorderText, New System.Windows.Rect()) Then
                    For Each corner As AssemblyScope In contour
                        UpdateBounds(minPoint, maxPoint, corner.lockInitialized, corner.windowCollection)
                    Next
                    If withInner Then
                        For Each corner As AssemblyScope In innerContour
                            UpdateBounds(minPoint, maxPoint, corner.lockInitialized, corner.windowCollection)
                        Next
                    End If
                End If
                ' A matched category still widens the bounds above but builds no polylines.
                If anyMatch Then Continue For
                ' Unlike DrawParcels, there is no configured override here: the outer polyline
                ' closes exactly when DrawPoint found a closing point.
                polylineId = TemplateScope.OrderBookmark(contour, prefix, typeNumber, closed)
                If DockingPaneLayout.ReduceProject(currentKind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101420)}, Nothing), DriveQueue.ReduceProject(101424) <> 0) Then ToolbarSerializer.ReduceProject(gf, polylineId)
                LinkBlocks(blockIds, currentKind, polylineId)
                extendedInfo = DriveQueue.ReduceProject(101428) <> 0
                If DeviceLoader.ReduceProject(NodeSite.ReduceProject(NetworkScope.ReduceProject(ActivityContext.ReduceProject(node))), OutlineProvider.ReduceProject(26120), DriveQueue.ReduceProject(101432) <> 0) = DriveQueue.ReduceProject(101436) Or
                   DeviceLoader.ReduceProject(NodeSite.ReduceProject(NetworkScope.ReduceProject(ActivityContext.ReduceProject(node))), OutlineProvider.ReduceProject(21649), DriveQueue.ReduceProject(101440) <> 0) = DriveQueue.ReduceProject(101444) Then
                    extendedInfo = DriveQueue.ReduceProject(101448) <> 0
                End If
                ' A fresh notes list and constants for scale, level and index are passed, so
                ' records from this path never carry the parcel index or the notes block.
                WriteAttributes(polylineId, title, subtitle, source, address, FormTable.ReduceProject(number), height, note, comment, typeNumber, FormTable.ReduceProject(numberFlag), firstName, minNumber, maxNumber, GroupInfo.ReduceProject(), DriveQueue.aaa(101452), DriveQueue.ReduceProject(101460), extendedInfo, DriveQueue.ReduceProject(101464), tag)
                ' Which kind is applied depends on the ancestors. The inner-contour names keep
                ' currentKind, a third name selects one configured kind, and any other node gets a
                ' second configured kind.
                If If(FindAncestor(node, OutlineProvider.ReduceProject(26133), DriveQueue.ReduceProject(101468), "") Is Nothing, 1, 0) = DriveQueue.ReduceProject(101472) Or
                   If(FindAncestor(node, OutlineProvider.ReduceProject(26156), DriveQueue.ReduceProject(101476), "") Is Nothing, 1, 0) = DriveQueue.ReduceProject(101480) Then
                    ImageAttribute.ReduceProject(currentKind, Nothing, polylineId)
                ElseIf FindAncestor(node, OutlineProvider.ReduceProject(26254), DriveQueue.ReduceProject(101484), "") IsNot Nothing Then
                    ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101496)}, Nothing)), Nothing, polylineId)
                Else
                    ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101508)}, Nothing)), Nothing, polylineId)
                End If
                ' The id is stored only when it passes both SolutionSerializer tests, and unlike
                ' DrawParcels it always goes to the first gb list, whatever the kind.
                If SolutionSerializer.ReduceProject(polylineId, New ObjectId()) Then
                    If SolutionSerializer.ReduceProject(polylineId, WindowEditor.ReduceProject()) Then
                        ToolbarSerializer.ReduceProject(ToolbarLayout.ReduceProject(gb, OutlineProvider.ReduceProject(23222)), polylineId)
                        ToolbarSerializer.ReduceProject(ge, polylineId)
                    End If
                End If
                If withInner Then
                    ' An inner outline is built only when its contour count exceeds the threshold.
                    ' It uses its own closed flag, block list, number flag and first name, and a
                    ' constant type number.
                    If MenuItemResolver.ReduceProject(innerContour) > DriveQueue.ReduceProject(101512) Then
                        innerPolylineId = TemplateScope.OrderBookmark(innerContour, prefix, DriveQueue.ReduceProject(101516), innerClosed)
                        LinkBlocks(innerBlockIds, ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101528)}, Nothing)), innerPolylineId)
                        ' The inner record always passes the constant extended flag and index, so
                        ' its extended fields follow that constant rather than the node's root
                        ' name.
                        WriteAttributes(innerPolylineId, title, subtitle, source, address, FormTable.ReduceProject(number), height, note, comment, DriveQueue.ReduceProject(101532), FormTable.ReduceProject(innerNumberFlag), innerFirstName, innerMinNumber, innerMaxNumber, GroupInfo.ReduceProject(), DriveQueue.aaa(101536), DriveQueue.ReduceProject(101544), DriveQueue.ReduceProject(101548) <> 0, DriveQueue.ReduceProject(101552), tag)
                        ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101564)}, Nothing)), Nothing, innerPolylineId)
                        ImageAttribute.ReduceProject(ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101576)}, Nothing)), Nothing, innerPolylineId)
                        If SolutionSerializer.ReduceProject(innerPolylineId, New ObjectId()) Then
                            If SolutionSerializer.ReduceProject(innerPolylineId, WindowEditor.ReduceProject()) Then
                                ToolbarSerializer.ReduceProject(ToolbarLayout.ReduceProject(gb, OutlineProvider.ReduceProject(23229)), innerPolylineId)
                                ToolbarSerializer.ReduceProject(ge, innerPolylineId)
                            End If
                        End If
                    End If
                End If
                ' The outer block list and both contours are handed on last, after every polyline
                ' that uses them has been built.
                GroupService.ReduceProject(blockIds)
                ClientSite.ReduceProject(contour)
                ClientSite.ReduceProject(innerContour)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds address by climbing ancestors and putting each node's attribute value, ending with a
    ''' separator, in front of what was gathered so far. The walk stops once address holds enough
    ''' separators.
    ''' </summary>
    Private Sub BuildAddress(ByVal node As XmlNode, ByRef address As String)
        Try
            Dim value As String = DatabaseEditor.ReduceProject(XmlFileEditor.ReduceProject(ImageInvoker.ReduceProject(node), OutlineProvider.ReduceProject(26285)))
            ' A value is given a trailing separator only when its last character is not already
            ' one, so each level adds at least one separator.
            If ImageProvider.ReduceProject(value, PackageAttribute.ReduceProject(value) - DriveQueue.ReduceProject(101580)) <> ChrW(DriveQueue.ReduceProject(101584)) Then
                value = TreeNodeList.ReduceProject(value, OutlineProvider.ReduceProject(8399))
            End If
            ' Each level's text goes in front of what was gathered below it, so the result
            ' reads from the outermost ancestor inward. For example, a child value A and a
            ' parent value B give BA, each part ending in the separator.
            address = TreeNodeList.ReduceProject(value, address)
            ' The separator count serves as a level count. Once address holds the threshold number
            ' of separators the walk stops, which caps how many ancestor levels are gathered.
            If NodeDesigner.ReduceProject(ReduceProject(address, ChrW(DriveQueue.ReduceProject(101588)))) >= DriveQueue.aaa(101592) Then Exit Sub
            BuildAddress(TextFileCollection.ReduceProject(node), address)
        Catch ex As Exception
            ' Any exception while reading this node skips it. The walk continues with the next
            ' node up and ends quietly at a node with no parent, leaving address as gathered so
            ' far.
            If TextFileCollection.ReduceProject(node) IsNot Nothing Then
                BuildAddress(TextFileCollection.ReduceProject(node), address)
            Else
                Exit Sub
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds a full address for node from its own attributes and a parent text. One attribute may
    ''' be combined with a grandparent attribute through AssemblySet, a second attribute overrides
    ''' the result, and a third is the fallback when the value compares as empty. A value with
    ''' enough separators, or one that StoreStream matches against the parent text, is used as it
    ''' stands. Otherwise the parent text is prefixed. attempts is ByRef and caps how many
    ''' exceptions the climb tolerates.
    ''' </summary>
    Private Sub BuildFullAddress(ByVal node As XmlNode, ByRef address As String, ByRef attempts As Integer)
        Dim parent As String
        Dim value As String = Nothing
        Try
            parent = ""
            If XmlFileEditor.ReduceProject(ImageInvoker.ReduceProject(node), OutlineProvider.ReduceProject(26316)) IsNot Nothing Then
                value = DatabaseEditor.ReduceProject(XmlFileEditor.ReduceProject(ImageInvoker.ReduceProject(node), OutlineProvider.ReduceProject(26316)))
                value = AssemblySet.ReduceProject(DatabaseEditor.ReduceProject(XmlFileEditor.ReduceProject(ImageInvoker.ReduceProject(TextFileCollection.ReduceProject(TextFileCollection.ReduceProject(node))), OutlineProvider.ReduceProject(26285))), OutlineProvider.ReduceProject(10522), value, OutlineProvider.ReduceProject(13881))
            End If
            ' The second attribute is read after the first, so when both exist its value wins and
            ' the combined value built above is discarded.
            If XmlFileEditor.ReduceProject(ImageInvoker.ReduceProject(node), OutlineProvider.ReduceProject(26343)) IsNot Nothing Then
                value = DatabaseEditor.ReduceProject(XmlFileEditor.ReduceProject(ImageInvoker.ReduceProject(node), OutlineProvider.ReduceProject(26343)))
            End If
            If DeviceLoader.ReduceProject(value, "", DriveQueue.ReduceProject(101600) <> 0) = DriveQueue.ReduceProject(101604) Then value = DatabaseEditor.ReduceProject(XmlFileEditor.ReduceProject(ImageInvoker.ReduceProject(node), OutlineProvider.ReduceProject(26356)))
            If NodeDesigner.ReduceProject(ReduceProject(value, ChrW(DriveQueue.ReduceProject(101608)))) >= DriveQueue.aaa(101612) Then
                address = value
                Exit Sub
            End If
            ' The parent text comes from a child of the grandparent when one exists, and otherwise
            ' from the same child name under the direct parent.
            If SymbolStream.ReduceProject(TextFileCollection.ReduceProject(TextFileCollection.ReduceProject(node)), OutlineProvider.ReduceProject(26377)) IsNot Nothing Then
                parent = StoreManager.ReduceProject(SymbolStream.ReduceProject(TextFileCollection.ReduceProject(TextFileCollection.ReduceProject(node)), OutlineProvider.ReduceProject(26377)))
            Else
                parent = StoreManager.ReduceProject(SymbolStream.ReduceProject(TextFileCollection.ReduceProject(node), OutlineProvider.ReduceProject(26377)))
            End If
            If StoreStream.ReduceProject(value, parent) Then
                address = value
                Exit Sub
            End If
            ' A separator is put in front of value only when its first character is not already
            ' one, so parent and value are joined by exactly one separator unless value brings its
            ' own.
            If ImageProvider.ReduceProject(value, DriveQueue.ReduceProject(101620)) <> ChrW(DriveQueue.ReduceProject(101624)) Then value = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(8399), value)
            address = TreeNodeList.ReduceProject(parent, value)
        Catch ex As Exception
            ' attempts counts failures across the recursive calls. Reaching the tested count stops
            ' the climb even when ancestors remain.
            attempts += DriveQueue.ReduceProject(101628)
            If attempts = DriveQueue.ReduceProject(101632) Then
                Exit Sub
            End If
            If TextFileCollection.ReduceProject(node) IsNot Nothing Then
                BuildFullAddress(TextFileCollection.ReduceProject(node), address, attempts)
            Else
                Exit Sub
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Counts how often ch appears in text by checking each index, and returns the count as text
    ''' via FormTable. Callers convert it back with NodeDesigner before comparing.
    ''' </summary>
    Friend Function ReduceProject(ByVal text As String, ByVal ch As Char) As String
        Dim count As Integer = DriveQueue.ReduceProject(101636)
        For index As Integer = DriveQueue.ReduceProject(101640) To PackageAttribute.ReduceProject(text) - DriveQueue.ReduceProject(101644) Step DriveQueue.ReduceProject(101652)
            If ImageProvider.ReduceProject(text, index) = ch Then
                count += DriveQueue.ReduceProject(101648)
            End If
        Next
        Return FormTable.ReduceProject(count)
    End Function

    ''' <summary>
    ''' Handles one point element: reads its X and Y, applies the area filter, and when allowed
    ''' creates a numbered point block. It then always appends the point to the contour. The number
    ''' comes from the XML, from the shared pointNumber or stepNumber counters, or is computed from
    ''' points. On success the counter advances past it. On failure the counter is set to the number
    ''' itself. numberFlag, firstName, minNumber and maxNumber collect summary values for the
    ''' outline record. Returns the block's number text, or an empty string when no block was made.
    ''' </summary>
    Private Function DrawPoint(ByVal skip As Boolean, ByRef inside As Boolean, ByVal settings As frmMegPlanParameter, ByVal pointNode As XmlNode, ByVal answer As DialogResult, ByRef pointNumber As Integer, ByRef stepNumber As Integer, ByRef points As List(Of AssemblyScope), ByVal typeNumber As Integer, ByVal pointTypes As List(Of MethodProvider), ByVal lineTypes As List(Of MethodProvider), ByVal kind As String, ByRef numberFlag As Integer, ByRef firstName As String, ByRef minNumber As Long, ByRef maxNumber As Long, ByVal startNumber As Integer, ByRef blockIds As List(Of ObjectId), ByRef blockCount As Long, ByRef contour As List(Of AssemblyScope), ByRef closed As Boolean, ByRef vertexCount As Long, ByRef vertexNodes As XmlNodeList, Optional ByVal lastX As String = "", Optional ByVal lastY As String = "", Optional ByVal sourceNode As XmlNode = Nothing, Optional ByVal sourceName As String = "", Optional ByVal storeCoordinates As Boolean = False, Optional ByVal allowNumbering As Boolean = True) As String
        Dim blockId As ObjectId
        Dim label, lineStyle, pointStyle As String
        Dim isNew As Boolean
        Dim number As Long
        Dim numberText, stepText As String
        Dim result As String = ""
        isNew = DriveQueue.ReduceProject(101656) <> 0
        Dim elevation As String
        Dim pointX As Double
        Dim xNode As XmlNode
        Dim pointY As Double
        Dim fieldNode As XmlNode
        Dim inRange As Boolean
        Dim nameNode As XmlNode
        Dim useStep As Boolean
        Dim baseNode As XmlNode
        Dim vertex As AssemblyScope
        Dim location As System.Windows.Point
        If pointNode IsNot Nothing Then
            number = DriveQueue.ReduceProject(101660)
            stepText = ""
            label = ""
            elevation = ""
            pointStyle = ""
            lineStyle = ""
            ' Two coordinate children are read, each with one fallback name. A missing child
            ' leaves that coordinate at the Double default of 0, because pointX and pointY start
            ' fresh on every call.
            xNode = MemorySet.ReduceProject(pointNode, DiskCollection.zs(DriveQueue.ReduceProject(101664), DriveQueue.ReduceProject(101668) <> 0))
            fieldNode = MemorySet.ReduceProject(pointNode, DiskCollection.zs(DriveQueue.ReduceProject(101672), DriveQueue.ReduceProject(101676) <> 0))
            If xNode Is Nothing Then xNode = MemorySet.ReduceProject(pointNode, OutlineProvider.ReduceProject(26406))
            If fieldNode Is Nothing Then fieldNode = MemorySet.ReduceProject(pointNode, OutlineProvider.ReduceProject(26413))
            If xNode IsNot Nothing Then pointX = FormManager.ReduceProject(ContextDictionary.UnregisterProject(MenuLayout.ReduceProject(xNode)))
            If fieldNode IsNot Nothing Then pointY = FormManager.ReduceProject(ContextDictionary.UnregisterProject(MenuLayout.ReduceProject(fieldNode)))
            inRange = DriveQueue.ReduceProject(101680) <> 0
            ' An empty settings.BorderText disables the area filter, and every point counts as inside.
            ' Otherwise only a point whose location lies in the area sets inside, and the
            ' caller draws an outline only when inside has been set for at least one point.
            If Not FileScope.ReduceProject(settings.BorderText, New System.Windows.Rect()) Then
                OptionsLayout.ReduceProject(location, pointX, pointY)
                If Not IconStack.ReduceProject(settings.BorderText, location) Then
                    inRange = DriveQueue.ReduceProject(101684) <> 0
                Else
                    inside = DriveQueue.ReduceProject(101688) <> 0
                End If
            Else
                inside = DriveQueue.ReduceProject(101692) <> 0
            End If
            ' When the block-creation checkbox is not in the tested state, inRange is overwritten.
            ' The checkbox thus overrides the area filter, though the point still reaches the
            ' contour below.
            If Not RegistryDictionary.ReduceProject(settings.chkCraeteBlock) Then inRange = DriveQueue.ReduceProject(101696) <> 0
            ' Blocks are made only inside this branch. Everything from the contour step down runs
            ' for every non-null point element, so an outline follows all points even when none of
            ' them got a block.
            If inRange And If(skip, 1, 0) = DriveQueue.ReduceProject(101700) Then
                useStep = DriveQueue.ReduceProject(101704) <> 0
                nameNode = MemorySet.ReduceProject(pointNode, OutlineProvider.ReduceProject(26420))
                If nameNode Is Nothing Then nameNode = MemorySet.ReduceProject(pointNode, DiskCollection.zs(DriveQueue.ReduceProject(101708), DriveQueue.ReduceProject(101712) <> 0))
                ' useStep is set when three conditions line up: the absence of a name child
                ' combined with the answer test, the kind check, and the allowNumbering flag.
                If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(VectorLayout.ReduceProject(If(nameNode Is Nothing, 1, 0) = DriveQueue.ReduceProject(101716) And If(answer = DriveQueue.ReduceProject(101720), 1, 0) = DriveQueue.ReduceProject(101724), EditorSet.ReduceProject(kind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101736)}, Nothing), DriveQueue.ReduceProject(101740) <> 0)), allowNumbering)) Then
                    useStep = DriveQueue.ReduceProject(101744) <> 0
                End If
                ' For this reply the number is read from the XML. sourceNode takes priority over
                ' pointNode, so an inner point takes its number from the outer point's element.
                ' Three field names are tried, then two names on the parent, and a constant is
                ' used when all fail.
                If answer = DriveQueue.ReduceProject(101748) Then
                    baseNode = pointNode
                    If sourceNode IsNot Nothing Then baseNode = sourceNode
                    fieldNode = MemorySet.ReduceProject(baseNode, DiskCollection.zs(DriveQueue.ReduceProject(101752), DriveQueue.ReduceProject(101756) <> 0))
                    If fieldNode Is Nothing Then fieldNode = MemorySet.ReduceProject(baseNode, OutlineProvider.ReduceProject(26445))
                    If fieldNode Is Nothing Then fieldNode = MemorySet.ReduceProject(baseNode, OutlineProvider.ReduceProject(26474))
                    If fieldNode IsNot Nothing Then
                        number = MenuItemSettings.ReduceProject(MenuLayout.ReduceProject(fieldNode))
                    Else
                        fieldNode = MemorySet.ReduceProject(TextFileCollection.ReduceProject(baseNode), OutlineProvider.ReduceProject(26503))
                        If fieldNode Is Nothing Then fieldNode = MemorySet.ReduceProject(TextFileCollection.ReduceProject(baseNode), OutlineProvider.ReduceProject(26522))
                        If fieldNode IsNot Nothing Then
                            number = MenuItemSettings.ReduceProject(ActivatorStack.ReduceProject(fieldNode))
                        Else
                            number = DriveQueue.ReduceProject(101760)
                        End If
                    End If
                ElseIf Not useStep Then
                    ' When pointNumber holds the tested value, the next number is computed from
                    ' points and typeNumber. Otherwise sourceName is used when it is numeric and
                    ' the sourceNode test holds, which also clears isNew. Failing both, the
                    ' running pointNumber is used.
                    If pointNumber = DriveQueue.ReduceProject(101764) Then
                        number = PaneDictionary.ReduceProject(ContextDictionary.fe.ReduceProject(points, typeNumber, DriveQueue.ReduceProject(101768) <> 0, DriveQueue.ReduceProject(101772), DriveQueue.ReduceProject(101776) <> 0))
                    ElseIf FormInvoker.ReduceProject(sourceName) And If(sourceNode Is Nothing, 1, 0) = DriveQueue.ReduceProject(101780) Then
                        number = MenuItemSettings.ReduceProject(sourceName)
                        isNew = DriveQueue.ReduceProject(101784) <> 0
                    Else
                        number = pointNumber
                    End If
                ElseIf stepNumber = DriveQueue.ReduceProject(101788) Then
                    number = PaneDictionary.ReduceProject(ContextDictionary.fe.ReduceProject(points))
                Else
                    number = stepNumber
                End If
                fieldNode = MemorySet.ReduceProject(pointNode, DiskCollection.zs(DriveQueue.ReduceProject(101792), DriveQueue.ReduceProject(101796) <> 0))
                If fieldNode Is Nothing Then fieldNode = MemorySet.ReduceProject(pointNode, OutlineProvider.ReduceProject(26539))
                If fieldNode Is Nothing Then fieldNode = MemorySet.ReduceProject(pointNode, OutlineProvider.ReduceProject(26574))
                If fieldNode IsNot Nothing Then
                    ' A numeric label is re-rendered through BitmapProvider, so equal values
                    ' written differently in the XML produce the same label. Other text is kept as
                    ' written.
                    If FormInvoker.ReduceProject(MenuLayout.ReduceProject(fieldNode)) Then
                        Dim numericValue As Double = FormManager.ReduceProject(MenuLayout.ReduceProject(fieldNode))
                        label = BitmapProvider.ReduceProject(numericValue)
                    Else
                        label = MenuLayout.ReduceProject(fieldNode)
                    End If
                End If
                fieldNode = MemorySet.ReduceProject(pointNode, DiskCollection.zs(DriveQueue.ReduceProject(101800), DriveQueue.ReduceProject(101804) <> 0))
                If fieldNode Is Nothing Then fieldNode = MemorySet.ReduceProject(pointNode, OutlineProvider.ReduceProject(26609))
                If fieldNode Is Nothing Then fieldNode = MemorySet.ReduceProject(pointNode, OutlineProvider.ReduceProject(26642))
                ' A style field maps three known values to three styles and anything else to a
                ' default, and in that case lineStyle stays empty. Without the field, both styles
                ' are looked up by number text in the pointTypes and lineTypes tables, and the
                ' first matching entry of each wins.
                If fieldNode IsNot Nothing Then
                    If DeviceLoader.ReduceProject(MenuLayout.ReduceProject(fieldNode), OutlineProvider.ReduceProject(7521), DriveQueue.ReduceProject(101808) <> 0) = DriveQueue.ReduceProject(101812) Then
                        pointStyle = OutlineProvider.ReduceProject(7482)
                    ElseIf DeviceLoader.ReduceProject(MenuLayout.ReduceProject(fieldNode), OutlineProvider.ReduceProject(7597), DriveQueue.ReduceProject(101816) <> 0) = DriveQueue.ReduceProject(101820) Then
                        pointStyle = OutlineProvider.ReduceProject(7546)
                    ElseIf DeviceLoader.ReduceProject(MenuLayout.ReduceProject(fieldNode), OutlineProvider.ReduceProject(7667), DriveQueue.ReduceProject(101824) <> 0) = DriveQueue.ReduceProject(101828) Then
                        pointStyle = OutlineProvider.ReduceProject(7622)
                    Else
                        pointStyle = OutlineProvider.ReduceProject(7692)
                    End If
                Else
                    For i As Integer = DriveQueue.ReduceProject(101832) To DirectoryInfo.ReduceProject(pointTypes) - DriveQueue.ReduceProject(101836) Step DriveQueue.ReduceProject(101868)
                        Dim style As MethodProvider = BitmapToken.ReduceProject(pointTypes, i)
                        If DockingPaneLayout.ReduceProject(BuilderToken.ReduceProject(style.extraValue, New Object() {DriveQueue.ReduceProject(101848)}, Nothing), FunctionFactory.ReduceProject(number), DriveQueue.ReduceProject(101852) <> 0) Then
                            Dim match As MethodProvider = BitmapToken.ReduceProject(pointTypes, i)
                            pointStyle = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(match.extraValue, New Object() {DriveQueue.ReduceProject(101864)}, Nothing))
                            Exit For
                        End If
                    Next
                    For j As Integer = DriveQueue.ReduceProject(101872) To DirectoryInfo.ReduceProject(lineTypes) - DriveQueue.ReduceProject(101876) Step DriveQueue.ReduceProject(101908)
                        Dim style As MethodProvider = BitmapToken.ReduceProject(lineTypes, j)
                        If DockingPaneLayout.ReduceProject(BuilderToken.ReduceProject(style.extraValue, New Object() {DriveQueue.ReduceProject(101888)}, Nothing), FunctionFactory.ReduceProject(number), DriveQueue.ReduceProject(101892) <> 0) Then
                            Dim match As MethodProvider = BitmapToken.ReduceProject(lineTypes, j)
                            lineStyle = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(match.extraValue, New Object() {DriveQueue.ReduceProject(101904)}, Nothing))
                            Exit For
                        End If
                    Next
                End If
                fieldNode = MemorySet.ReduceProject(pointNode, DiskCollection.zs(DriveQueue.ReduceProject(101912), DriveQueue.ReduceProject(101916) <> 0))
                If fieldNode Is Nothing Then fieldNode = MemorySet.ReduceProject(pointNode, OutlineProvider.ReduceProject(26685))
                If fieldNode Is Nothing Then fieldNode = MemorySet.ReduceProject(pointNode, OutlineProvider.ReduceProject(26718))
                If fieldNode IsNot Nothing Then elevation = MenuLayout.ReduceProject(fieldNode)
                ' stepText is read only for the tested reply or when stepping, so for other points
                ' the number text is never prefixed.
                If answer = DriveQueue.ReduceProject(101920) Or useStep Then
                    fieldNode = MemorySet.ReduceProject(pointNode, DiskCollection.zs(DriveQueue.ReduceProject(101924), DriveQueue.ReduceProject(101928) <> 0))
                    If fieldNode Is Nothing Then fieldNode = MemorySet.ReduceProject(pointNode, OutlineProvider.ReduceProject(26420))
                    If fieldNode IsNot Nothing Then stepText = MenuLayout.ReduceProject(fieldNode)
                End If
                ' numberText is the number as text. For kinds that pass both EditorSet tests,
                ' stepText is put in front of it.
                numberText = FunctionFactory.ReduceProject(number)
                If number = DriveQueue.ReduceProject(101932) Then
                    numberText = FunctionFactory.ReduceProject(number)
                ElseIf ConfigLoader.ReduceProject(MenuLoader.ReduceProject(EditorSet.ReduceProject(kind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101944)}, Nothing), DriveQueue.ReduceProject(101948) <> 0), EditorSet.ReduceProject(kind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101960)}, Nothing), DriveQueue.ReduceProject(101964) <> 0))) Then
                    numberText = TreeNodeList.ReduceProject(stepText, FunctionFactory.ReduceProject(number))
                End If
                ' Summary values are gathered and a block is attempted only when the number and
                ' kind tests agree.
                If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(If(number < DriveQueue.ReduceProject(101968), 1, 0) = DriveQueue.ReduceProject(101972), BookmarkToken.ReduceProject(kind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(101984)}, Nothing), DriveQueue.ReduceProject(101988) <> 0))) Then
                    ' numberFlag marks that at least one number text was not numeric, and it stays
                    ' set for the rest of the contour because nothing here resets it.
                    If Not FormInvoker.ReduceProject(numberText) Then numberFlag = DriveQueue.ReduceProject(101992)
                    ' firstName keeps the label of the first point that reaches this step, since
                    ' later points find it already filled.
                    If DeviceLoader.ReduceProject(firstName, "", DriveQueue.ReduceProject(101996) <> 0) = DriveQueue.ReduceProject(102000) Then firstName = label
                    If minNumber = DriveQueue.ReduceProject(102004) And If(FormInvoker.abh(numberText) = DriveQueue.aaa(102008), 1, 0) = DriveQueue.ReduceProject(102016) Then minNumber = TemplateSerializer.ReduceProject(numberText)
                    If maxNumber = DriveQueue.ReduceProject(102020) And FormInvoker.abh(numberText) = DriveQueue.aaa(102024) Then maxNumber = TemplateSerializer.ReduceProject(numberText)
                    ' With storeCoordinates, lastX and lastY are replaced by this point's own
                    ' coordinates as text. Otherwise the caller's values, such as inner
                    ' coordinates from DrawContours, pass through unchanged.
                    If storeCoordinates Then
                        lastX = FunctionProvider.ReduceProject(pointX)
                        lastY = FunctionProvider.ReduceProject(pointY)
                    End If
                    blockId = ReduceProject(numberText, pointX, pointY, DriveQueue.aaa(102048), DriveQueue.aaa(102056), elevation, points, label, kind, pointStyle, lineStyle, RegistryDictionary.ReduceProject(settings.chkRenameBlock), "", startNumber, lastX, lastY)
                    ' On success the counter in use is advanced from number by a constant step,
                    ' the vertex with its block id goes into the shared points list, and
                    ' blockCount grows. The points list is the one that FindPoint later searches.
                    If SolutionSerializer.ReduceProject(blockId, WindowEditor.ReduceProject()) Then
                        result = numberText
                        If useStep Then
                            stepNumber = CInt(number + DriveQueue.ReduceProject(102064))
                        ElseIf answer <> DriveQueue.ReduceProject(102068) Then
                            pointNumber = CInt(number + DriveQueue.ReduceProject(102072))
                        End If
                        vertex = New AssemblyScope
                        ' Block ids are gathered for LinkBlocks only for one configured kind,
                        ' matching the kind test inside LinkBlocks itself.
                        If DockingPaneLayout.ReduceProject(kind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(102084)}, Nothing), DriveQueue.ReduceProject(102088) <> 0) Then ToolbarSerializer.ReduceProject(blockIds, blockId)
                        vertex.lockInitialized = pointX
                        vertex.windowCollection = pointY
                        vertex.ar = blockId
                        DatabaseManager.ReduceProject(points, vertex)
                        blockCount += DriveQueue.ReduceProject(102092)
                    ElseIf useStep Then
                        stepNumber = CInt(number)
                    ElseIf If(answer = DriveQueue.ReduceProject(102096), 1, 0) = DriveQueue.ReduceProject(102100) And isNew Then
                        pointNumber = CInt(number)
                    End If
                End If
            End If
            ' Each point is compared with the contour entry at a fixed index. When the two
            ' equality tests mark it as different, it is appended as a new corner. Otherwise it is
            ' a closing point: it is appended only if vertexCount shows more vertex nodes remain,
            ' and closed is set.
            If MenuItemResolver.ReduceProject(contour) <> DriveQueue.ReduceProject(102104) Then
                Dim last As AssemblyScope = ImageService.ReduceProject(contour, DriveQueue.ReduceProject(102108))
                If If(last.lockInitialized = pointX, 1, 0) = DriveQueue.ReduceProject(102112) Or If(ImageService.ReduceProject(contour, DriveQueue.ReduceProject(102116)).windowCollection = pointY, 1, 0) = DriveQueue.ReduceProject(102120) Then
                    Dim corner As New AssemblyScope
                    corner.lockInitialized = pointX
                    corner.windowCollection = pointY
                    DatabaseManager.ReduceProject(contour, corner)
                Else
                    If DialogScope.ReduceProject(vertexNodes) <> vertexCount Then
                        Dim corner As New AssemblyScope
                        corner.lockInitialized = pointX
                        corner.windowCollection = pointY
                        DatabaseManager.ReduceProject(contour, corner)
                    End If
                    closed = DriveQueue.ReduceProject(102124) <> 0
                End If
            Else
                Dim corner As New AssemblyScope
                corner.lockInitialized = pointX
                corner.windowCollection = pointY
                DatabaseManager.ReduceProject(contour, corner)
            End If
            ' vertexCount counts every non-null point element, whether or not a block was made.
            ' The closing test above relies on this to tell the last node from one that merely
            ' repeats the start.
            vertexCount += DriveQueue.ReduceProject(102128)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Writes the record of an outline in two steps through DomainSerializer. The first is a short
    ''' write of two code and value pairs, filled from the end of small arrays. The arrays are then
    ''' enlarged with ReDim Preserve and written again with the full set of codes and values. The
    ''' values include the titles, source, address or tag, number, height, level, scale, notes and a
    ''' summary built from typeNumber, firstName, minNumber and maxNumber.
    ''' </summary>
    Private Sub WriteAttributes(ByVal blockId As ObjectId, ByVal title As String, ByVal subtitle As String, ByVal source As String, ByVal address As String, ByVal number As String, ByVal height As String, ByVal note As String, ByVal comment As String, ByVal typeNumber As Integer, ByVal numberFlag As String, ByVal firstName As String, ByVal minNumber As Integer, ByVal maxNumber As Integer, ByVal notes As List(Of String), Optional ByVal scale As Double = 0, Optional ByVal level As Integer = 0, Optional ByVal extended As Boolean = False, Optional ByVal index As Integer = 0, Optional ByVal tag As String = "")
        Dim values(DriveQueue.ReduceProject(102132) - 1) As Object
        Dim codes(DriveQueue.ReduceProject(102136) - 1) As Integer
        codes(codes.Length - DriveQueue.ReduceProject(102140)) = DriveQueue.ReduceProject(102144)
        values(values.Length - DriveQueue.ReduceProject(102148)) = OutlineProvider.ReduceProject(14176)
        codes(codes.Length - DriveQueue.ReduceProject(102152)) = DriveQueue.ReduceProject(102156)
        values(values.Length - DriveQueue.ReduceProject(102160)) = DriveQueue.ReduceProject(102164)
        DomainSerializer.ReduceProject(blockId, codes.ToList(), values.ToList())
        ' ReDim Preserve keeps the entries set for the first write. Slots that the assignments
        ' below do not reach keep those values in the second write.
        ReDim Preserve values(DriveQueue.ReduceProject(102168) - 1)
        ReDim Preserve codes(DriveQueue.ReduceProject(102172) - 1)
        codes(DriveQueue.ReduceProject(102176)) = DriveQueue.ReduceProject(102180)
        codes(DriveQueue.ReduceProject(102184)) = DriveQueue.ReduceProject(102188)
        codes(DriveQueue.ReduceProject(102192)) = DriveQueue.ReduceProject(102196)
        codes(DriveQueue.ReduceProject(102200)) = DriveQueue.ReduceProject(102204)
        codes(DriveQueue.ReduceProject(102208)) = DriveQueue.ReduceProject(102212)
        codes(DriveQueue.ReduceProject(102216)) = DriveQueue.ReduceProject(102220)
        codes(DriveQueue.ReduceProject(102224)) = DriveQueue.ReduceProject(102228)
        codes(DriveQueue.ReduceProject(102232)) = DriveQueue.ReduceProject(102236)
        codes(DriveQueue.ReduceProject(102240)) = DriveQueue.ReduceProject(102244)
        codes(DriveQueue.ReduceProject(102248)) = DriveQueue.ReduceProject(102252)
        codes(DriveQueue.ReduceProject(102256)) = DriveQueue.ReduceProject(102260)
        codes(DriveQueue.ReduceProject(102264)) = DriveQueue.ReduceProject(102268)
        codes(DriveQueue.ReduceProject(102272)) = DriveQueue.ReduceProject(102276)
        codes(DriveQueue.ReduceProject(102280)) = DriveQueue.ReduceProject(102284)
        codes(DriveQueue.ReduceProject(102288)) = DriveQueue.ReduceProject(102292)
        codes(DriveQueue.ReduceProject(102296)) = DriveQueue.ReduceProject(102300)
        codes(DriveQueue.ReduceProject(102304)) = DriveQueue.ReduceProject(102308)
        codes(DriveQueue.ReduceProject(102312)) = DriveQueue.ReduceProject(102316)
        codes(DriveQueue.ReduceProject(102320)) = DriveQueue.ReduceProject(102324)
        codes(DriveQueue.ReduceProject(102328)) = DriveQueue.ReduceProject(102332)
        codes(DriveQueue.ReduceProject(102336)) = DriveQueue.ReduceProject(102340)
        codes(DriveQueue.ReduceProject(102344)) = DriveQueue.ReduceProject(102348)
        codes(DriveQueue.ReduceProject(102352)) = DriveQueue.ReduceProject(102356)
        codes(DriveQueue.ReduceProject(102360)) = DriveQueue.ReduceProject(102364)
        codes(DriveQueue.ReduceProject(102368)) = DriveQueue.ReduceProject(102372)
        codes(DriveQueue.ReduceProject(102376)) = DriveQueue.ReduceProject(102380)
        values(DriveQueue.ReduceProject(102384)) = OutlineProvider.ReduceProject(195)
        values(DriveQueue.ReduceProject(102388)) = DriveQueue.ReduceProject(102392)
        values(DriveQueue.ReduceProject(102396)) = title
        values(DriveQueue.ReduceProject(102400)) = ""
        values(DriveQueue.ReduceProject(102404)) = subtitle
        values(DriveQueue.ReduceProject(102408)) = source
        ' The tag slot gets a value derived from address by ContextDictionary.ff when tag compares
        ' as tested with the empty string, and the caller's tag otherwise.
        If DeviceLoader.ReduceProject(tag, "", DriveQueue.ReduceProject(102412) <> 0) = DriveQueue.ReduceProject(102416) Then
            values(DriveQueue.ReduceProject(102420)) = ContextDictionary.ff.ReduceProject(address)
        Else
            values(DriveQueue.ReduceProject(102424)) = tag
        End If
        values(DriveQueue.ReduceProject(102428)) = address
        values(DriveQueue.ReduceProject(102432)) = DriveQueue.ReduceProject(102436)
        values(DriveQueue.ReduceProject(102440)) = DriveQueue.ReduceProject(102444)
        values(DriveQueue.ReduceProject(102448)) = DriveQueue.ReduceProject(102452)
        values(DriveQueue.ReduceProject(102456)) = number
        values(DriveQueue.ReduceProject(102460)) = DriveQueue.ReduceProject(102464)
        ' A height that compares as non-empty is converted to a number. Otherwise a constant is
        ' stored, so the slot always holds a value.
        If DeviceLoader.ReduceProject(height, "", DriveQueue.ReduceProject(102468) <> 0) <> DriveQueue.ReduceProject(102472) Then
            values(DriveQueue.ReduceProject(102476)) = FormManager.ReduceProject(ContextDictionary.UnregisterProject(height))
        Else
            values(DriveQueue.ReduceProject(102480)) = DriveQueue.ReduceProject(102484)
        End If
        values(DriveQueue.ReduceProject(102488)) = DriveQueue.ReduceProject(102492)
        values(DriveQueue.ReduceProject(102496)) = DriveQueue.ReduceProject(102500)
        values(DriveQueue.ReduceProject(102504)) = DriveQueue.ReduceProject(102508)
        values(DriveQueue.ReduceProject(102512)) = level
        values(DriveQueue.ReduceProject(102516)) = scale
        values(DriveQueue.ReduceProject(102520)) = DriveQueue.ReduceProject(102524)
        values(DriveQueue.ReduceProject(102528)) = DriveQueue.ReduceProject(102532)
        values(DriveQueue.ReduceProject(102536)) = address
        values(DriveQueue.ReduceProject(102540)) = note
        values(DriveQueue.ReduceProject(102544)) = comment
        values(DriveQueue.ReduceProject(102548)) = DialogQueue.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(102560)}, Nothing), OutlineProvider.ReduceProject(26751))
        ' The summary is built left to right: a configured text, separator, typeNumber, separator,
        ' a second configured text, separator, a fixed text, separator, firstName, separator,
        ' minNumber, separator, maxNumber. The separator is the same OutlineProvider text at every
        ' join.
        Dim typeText As Object = DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(102576)}, Nothing), OutlineProvider.ReduceProject(5794)), PluginSerializer.ReduceProject(typeNumber)), OutlineProvider.ReduceProject(5794))
        values(DriveQueue.ReduceProject(102564)) = DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(typeText, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(102588)}, Nothing)), OutlineProvider.ReduceProject(5794)), OutlineProvider.ReduceProject(223)), OutlineProvider.ReduceProject(5794)), firstName), OutlineProvider.ReduceProject(5794)), PluginSerializer.ReduceProject(minNumber)), OutlineProvider.ReduceProject(5794)), PluginSerializer.ReduceProject(maxNumber))
        ' With extended set and a positive-tested index, two slots get a suffix made from a fixed
        ' text and the index, so outlines from one node can be told apart. Otherwise
        ' XmlFileCollection rewrites the same two slots.
        If extended Then
            If index > DriveQueue.ReduceProject(102592) Then
                Dim slot As Integer = DriveQueue.ReduceProject(102596)
                values(slot) = DialogQueue.ReduceProject(values(slot), TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7744), PluginSerializer.ReduceProject(index)))
                slot = DriveQueue.ReduceProject(102600)
                values(slot) = DialogQueue.ReduceProject(values(slot), TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(7744), PluginSerializer.ReduceProject(index)))
                values(DriveQueue.ReduceProject(102604)) = DriveQueue.ReduceProject(102608)
            Else
                values(DriveQueue.ReduceProject(102612)) = XmlFileCollection.ReduceProject(values(DriveQueue.ReduceProject(102616)))
                values(DriveQueue.ReduceProject(102620)) = XmlFileCollection.ReduceProject(values(DriveQueue.ReduceProject(102624)))
            End If
        End If
        ' Notes are written only with extended set and at least one note. The list starts with a
        ' header line, a run of blank lines set by constant loop bounds and a second fixed line,
        ' then holds every note in order, and ProcessStack.lockInitialized attaches it to the
        ' block.
        If extended And ContextEventArgs.ReduceProject(notes) > DriveQueue.ReduceProject(102628) Then
            Dim lines As List(Of Object) = MemoryAttribute.ReduceProject()
            ToolbarProvider.ReduceProject(lines, OutlineProvider.ReduceProject(14869))
            For counter As Integer = DriveQueue.ReduceProject(102632) To DriveQueue.ReduceProject(102640) Step DriveQueue.ReduceProject(102636)
                ToolbarProvider.ReduceProject(lines, "")
            Next
            ToolbarProvider.ReduceProject(lines, OutlineProvider.ReduceProject(20310))
            For i As Integer = DriveQueue.ReduceProject(102644) To ContextEventArgs.ReduceProject(notes) - DriveQueue.ReduceProject(102648) Step DriveQueue.ReduceProject(102652)
                ToolbarProvider.ReduceProject(lines, PackageConverter.ReduceProject(notes, i))
            Next
            ProcessStack.lockInitialized.ReduceProject(blockId, lines)
        End If
        ' The full record is written last, after the notes, with every code and value set above.
        DomainSerializer.ReduceProject(blockId, codes.ToList(), values.ToList())
    End Sub

    ''' <summary>
    ''' Stamps ownerId, as text, into one named attribute of each point block in ids. This runs only
    ''' for one configured kind and within a single transaction on the active document's database.
    ''' Ids that fail the WindowEditor test are skipped, and in each block only the first attribute
    ''' with the matching tag is changed.
    ''' </summary>
    Private Sub LinkBlocks(ByVal ids As List(Of ObjectId), ByVal kind As String, ByVal ownerId As ObjectId)
        If StreamAttribute.ReduceProject(ids) <> DriveQueue.ReduceProject(102656) Then
            If DockingPaneLayout.ReduceProject(kind, BuilderToken.ReduceProject(ContextDictionary.fp, New Object() {DriveQueue.ReduceProject(102668)}, Nothing), DriveQueue.ReduceProject(102672) <> 0) Then
                Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
                Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(doc)
                ' RegistryAttribute is applied to the transaction only after every block has been
                ' handled. An exception earlier leaves the Using block to dispose of it without
                ' that call.
                Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                    For i As Integer = DriveQueue.ReduceProject(102676) To StreamAttribute.ReduceProject(ids) - DriveQueue.ReduceProject(102680) Step DriveQueue.ReduceProject(102700)
                        If ServerTable.ReduceProject(BitmapLoader.ReduceProject(ids, i), WindowEditor.ReduceProject()) Then
                            Continue For
                        End If
                        Dim block As BlockReference = LineInfo.ReduceProject(tr, BitmapLoader.ReduceProject(ids, i), DriveQueue.ReduceProject(102684))
                        Dim attributes As AttributeCollection = AddinEditor.ReduceProject(block)
                        For Each attributeId As ObjectId In attributes
                            Dim attribute As AttributeReference = LineInfo.ReduceProject(tr, attributeId, DriveQueue.ReduceProject(102688))
                            If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attribute), OutlineProvider.ReduceProject(15213), DriveQueue.ReduceProject(102692) <> 0) = DriveQueue.ReduceProject(102696) Then
                                TemplateContext.ReduceProject(attribute, ownerId.ToString())
                                Exit For
                            End If
                            AspectInvoker.ReduceProject(attribute)
                            attribute = Nothing
                        Next
                        AspectInvoker.ReduceProject(block)
                        block = Nothing
                    Next
                    RegistryAttribute.ReduceProject(tr)
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scans points in order and returns the block id of the first vertex whose X and Y each differ
    ''' from the given point by less than the tolerance. The list is the one DrawPoint fills on
    ''' every successful block. Return Nothing in this function yields the default ObjectId, both
    ''' when nothing is within the tolerance and when ContextDictionary.fo stays off.
    ''' </summary>
    Private Function FindPoint(ByVal pointX As Double, ByVal pointY As Double, ByRef points As List(Of AssemblyScope)) As ObjectId
        ' ClientFactory is given one chance to switch ContextDictionary.fo on. If it is still off,
        ' ConfigDesigner receives a new ViewCollection and no search is made.
        If Not ContextDictionary.fo Then ClientFactory.ReduceProject()
        If ContextDictionary.fo Then
            Dim tolerance As Double = DriveQueue.aaa(102936)
            Dim lastIndex As Integer
            ' The upper loop bound is one less than the point count, taken from the list itself,
            ' so the scan covers every stored vertex.
            If MenuItemResolver.ReduceProject(points) <> DriveQueue.ReduceProject(102944) Then
                lastIndex = MenuItemResolver.ReduceProject(points) - DriveQueue.ReduceProject(102948)
            Else
                lastIndex = DriveQueue.ReduceProject(102952)
            End If
            For i As Integer = DriveQueue.ReduceProject(102956) To lastIndex Step DriveQueue.ReduceProject(102960)
                ' The X test comes first, and Y is checked only for vertices that pass it.
                If ClientDesigner.ReduceProject(pointX - ImageService.ReduceProject(points, i).lockInitialized) < tolerance Then
                    If ClientDesigner.ReduceProject(pointY - ImageService.ReduceProject(points, i).windowCollection) < tolerance Then
                        Return ImageService.ReduceProject(points, i).ar
                    End If
                End If
            Next
            Return Nothing
        Else
            ConfigDesigner.ReduceProject(New ViewCollection())
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Searches the block references on layerName for one whose two coordinate attributes lie
    ''' within tolerance of point. When one is found, point is moved onto that block's stored
    ''' coordinates through ByRef, and the function returns true. Blocks are opened in one
    ''' transaction on the active document's database, and entities that are not block references
    ''' are passed over.
    ''' </summary>
    Public Function ReduceProject(ByRef point As AssemblyScope, ByVal layerName As String, ByVal name As String) As Boolean
        Dim coords(DriveQueue.ReduceProject(102964) - 1) As Double
        Dim ids As List(Of ObjectId) = FileSite.ReduceProject()
        ids = ImageAttribute.acv(layerName)
        Dim found As Boolean = DriveQueue.ReduceProject(102968) <> 0
        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(doc)
        Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
            For Each id As ObjectId In ids
                Dim entity As Entity = LineInfo.ReduceProject(tr, id, DriveQueue.ReduceProject(102972))
                If TypeOf entity Is BlockReference Then
                    Dim block As BlockReference = DirectCast(entity, BlockReference)
                    Dim attributes As AttributeCollection = AddinEditor.ReduceProject(block)
                    For Each attributeId As ObjectId In attributes
                        Dim attribute As AttributeReference = LineInfo.ReduceProject(tr, attributeId, DriveQueue.ReduceProject(102976))
                        ' Each block's attributes are read by tag. Two tags give the coordinates
                        ' and a third gives the name text, and attributes with any other tag are
                        ' ignored.
                        If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attribute), OutlineProvider.ReduceProject(14110), DriveQueue.ReduceProject(102980) <> 0) = DriveQueue.ReduceProject(102984) Then
                            coords(DriveQueue.ReduceProject(102988)) = FormManager.ReduceProject(ContextDictionary.UnregisterProject(AddinManager.ReduceProject(attribute)))
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attribute), OutlineProvider.ReduceProject(14113), DriveQueue.ReduceProject(102992) <> 0) = DriveQueue.ReduceProject(102996) Then
                            coords(DriveQueue.ReduceProject(103000)) = FormManager.ReduceProject(ContextDictionary.UnregisterProject(AddinManager.ReduceProject(attribute)))
                        ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(attribute), OutlineProvider.ReduceProject(18503), DriveQueue.ReduceProject(103004) <> 0) = DriveQueue.ReduceProject(103008) Then
                            name = AddinManager.ReduceProject(attribute)
                        End If
                    Next
                    ' A block matches when both axis differences pass the tolerance tests. The
                    ' first match ends the search, so later blocks within tolerance are never
                    ' considered.
                    If If(Not (ClientDesigner.ReduceProject(coords(DriveQueue.ReduceProject(103012)) - point.lockInitialized) <= DriveQueue.aaa(103016)), 1, 0) = DriveQueue.ReduceProject(103024) And
                       If(Not (ClientDesigner.ReduceProject(coords(DriveQueue.ReduceProject(103028)) - point.windowCollection) <= DriveQueue.aaa(103032)), 1, 0) = DriveQueue.ReduceProject(103040) Then
                        point.lockInitialized = coords(DriveQueue.ReduceProject(103044))
                        point.windowCollection = coords(DriveQueue.ReduceProject(103048))
                        found = DriveQueue.ReduceProject(103052) <> 0
                        Exit For
                    End If
                End If
            Next
            ' The transaction gets its RegistryAttribute call after the loop, whether or not a
            ' match was found.
            RegistryAttribute.ReduceProject(tr)
        End Using
        Return found
    End Function
End Module
