' Holds two entry points that share ContextDictionary.fe and TemplateScope. ReduceProject passes
' two state checks, then prompts for drawing objects through a type filter and collects their
' ObjectIds. OrderBookmark posts a JSON body over HTTP and decodes the reply twice, with an
' AspectDictionary step in between. It turns the returned coordinate arrays into StubTable point
' lists, orders them against a reference list with the private List(Of StubTable) function, and
' hands a text report to a RegistryType. IconFactory and DirectoryToken are predicate objects
' whose threshold lives in lockInitialized.
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Partial Module ViewQueue
    Friend Sub ReduceProject()

        ' When fe reports False, control goes to AspectProvider with fe.aan and nothing else runs.
        If Not ContextDictionary.fe.ReduceProject Then
            AspectProvider.ReduceProject(ContextDictionary.fe.aan)
            Return
        End If

        ' When TemplateScope reports False, the user gets a message box. A matching answer starts
        ' AspectProvider with a new StreamLayout; any other answer returns.
        If Not TemplateScope.ReduceProject() Then
            Try

                ' The message text joins looked-up fragments with TemplateScope.lockInitialized.
                ' The buttons and icon come from looked-up integers cast to the WinForms enums.
                Dim ResultMessageBox As Integer = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(15238), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14951))), OutlineProvider.ReduceProject(13905), CType(DriveQueue.ReduceProject(109448), MessageBoxButtons), CType(DriveQueue.ReduceProject(109452), MessageBoxIcon))

                If ResultMessageBox = DriveQueue.ReduceProject(109456) Then

                    AspectProvider.ReduceProject(New StreamLayout)

                Else
                    Return
                End If
            Catch ex As Exception
                ' An exception is passed to ConditionService and then PartitionOptions is called,
                ' but execution still falls through to the code below.
                ConditionService.ReduceProject(ex)

                PartitionOptions.ReduceProject()
            End Try
        End If

        Call ContextDictionary.acm()

        ' Выбираем объекты


        Dim At18 As Autodesk.AutoCAD.DatabaseServices.Database
        Dim At19 As Document

        ' TemplateScope is asked again, so the command goes on only if the dialog branch or the
        ' exception path left it reporting True.
        If Not TemplateScope.ReduceProject() Then
            Exit Sub
        End If


        ' rs collects the ObjectIds of everything the user picks below.
        Dim rs As List(Of ObjectId) = FileSite.ReduceProject


        At19 = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject)
        At18 = SelectionEditor.ReduceProject(At19)
        ' The transaction is disposed at End Using, right after the selection loop, so it covers
        ' only the prompting.
        Using Tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(At18))

            ' The filter array is sized from a looked-up count less one. A single TypedValue is
            ' built by reference and stored at a looked-up index.
            Dim anObjectsTypes(DriveQueue.ReduceProject(109460) - 1) As TypedValue
            Dim filterValue As TypedValue
            ReferenceStack.ReduceProject(filterValue, DriveQueue.ReduceProject(109464), OutlineProvider.ReduceProject(174))
            ViewDesigner.ReduceProject(anObjectsTypes, filterValue, DriveQueue.ReduceProject(109468))

            Dim anfilter As SelectionFilter = AssemblyOptions.ReduceProject(anObjectsTypes)

            Dim rpso As PromptSelectionOptions = ServerOptions.ReduceProject()
            ActivityEventArgs.ReduceProject(rpso, OutlineProvider.ReduceProject(29978))

            ' The loop repeats the prompt until the selection status matches the expected value,
            ' or until the user gives an answer that stops the retry.
            Do

                Dim rprst As PromptSelectionResult = PathHelper.ReduceProject(BitmapService.ReduceProject(At19), rpso, anfilter)

                If PcitureAttribute.ReduceProject(rprst) = DriveQueue.ReduceProject(109472) Then

                    Dim set34 As SelectionSet = MemoryStack.ReduceProject(rprst)

                    ' Every selected object's id is appended to rs, in selection order.
                    For Each id3 As SelectedObject In set34
                        Call ToolbarSerializer.ReduceProject(rs, OutlineSite.ReduceProject(id3))
                    Next

                    Exit Do
                Else
                    ' On a failed or cancelled pick, the box asks whether to retry. Any answer
                    ' other than the looked-up one leaves the loop with rs unchanged.
                    Dim re As Integer = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(30065), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(348))), OutlineProvider.ReduceProject(30118), CType(DriveQueue.ReduceProject(109476), MessageBoxButtons), CType(DriveQueue.ReduceProject(109480), MessageBoxIcon))

                    If re <> DriveQueue.ReduceProject(109484) Then Exit Do
                End If
            Loop

        End Using

        ' Проверка количества выбранных объектов

        If StreamAttribute.ReduceProject(rs) < DriveQueue.ReduceProject(109488) Then
            ' The command stops when fewer objects were collected than the looked-up minimum.
            Exit Sub
        End If


        Dim lar As List(Of ObjectId) = ReduceProject(rs)

    End Sub

    ''' <summary>
    ''' Wraps v1 in a new IconFactory and passes its bound predicate to DialogToken together with
    ''' the list. The list is ByRef, so the callee may replace it.
    ''' </summary>
    Private Function ReduceProject(ByRef ar As List(Of AssemblyScope), ByVal v1 As Integer) As Integer
        Dim l As New IconFactory

        l.lockInitialized = v1

        Return DialogToken.ReduceProject(ar, AddressOf l.ReduceProject)
    End Function
    ''' <summary>
    ''' Same pattern as above, using DirectoryToken and AddinType.
    ''' </summary>
    Private Function OrderBookmark(ByRef ar As List(Of AssemblyScope), ByVal v1 As Integer) As Integer
        Dim l As New DirectoryToken

        l.lockInitialized = v1

        Return AddinType.ReduceProject(ar, AddressOf l.ReduceProject)
    End Function

    ''' <summary>
    ''' Builds a new list from ar in two passes whose order depends on v2. Each pass appends the
    ''' elements at the visited indices through DatabaseManager; ar itself is only read.
    ''' </summary>
    Private Function ReduceProject(ByRef ar As List(Of AssemblyScope), ByVal v1 As Integer, ByVal v2 As Boolean) As List(Of AssemblyScope)

        Dim RR As List(Of AssemblyScope) = SelectionDictionary.ReduceProject(), i As Integer

        ' A Boolean compared with 0 takes this branch when v2 is False.
        If v2 = 0 Then

            ' First pass starts at index v1 and runs up to the count less a looked-up offset. The
            ' second pass then runs from a looked-up start up to v1 less an offset.
            For i = v1 To MenuItemResolver.ReduceProject(ar) - DriveQueue.ReduceProject(109492) Step DriveQueue.ReduceProject(109496)
                Call DatabaseManager.ReduceProject(RR, ImageService.ReduceProject(ar, i))
            Next

            For i = DriveQueue.ReduceProject(109500) To v1 - DriveQueue.ReduceProject(109504) Step DriveQueue.ReduceProject(109508)
                Call DatabaseManager.ReduceProject(RR, ImageService.ReduceProject(ar, i))
            Next

        Else

            ' With v2 True, the passes use other looked-up bounds and steps. The first starts at
            ' v1, and the second starts near the end of the list and stops just past v1.
            For i = v1 To DriveQueue.ReduceProject(109516) Step DriveQueue.ReduceProject(109512)
                Call DatabaseManager.ReduceProject(RR, ImageService.ReduceProject(ar, i))
            Next

            For i = MenuItemResolver.ReduceProject(ar) - DriveQueue.ReduceProject(109520) To v1 + DriveQueue.ReduceProject(109524) Step DriveQueue.ReduceProject(109528)
                Call DatabaseManager.ReduceProject(RR, ImageService.ReduceProject(ar, i))
            Next

        End If

        Return RR
    End Function

    ''' <summary>
    ''' For each AssemblyScope, builds a label and passes it with the item to PcitureCollection,
    ''' which returns an ObjectId.
    ''' </summary>
    Private Sub ReduceProject(ByVal ar As List(Of AssemblyScope))

        For Each n In ar

            ' The label starts from the converted aw value followed by a looked-up suffix.
            Dim tx As String = TreeNodeList.ReduceProject(ConfigTable.OrderBookmark(n.aw), OutlineProvider.ReduceProject(1))

            If n.ar IsNot Nothing Then

                ' Each entry of n.ar is converted and joined onto the label with a looked-up
                ' separator. A Nothing ar leaves the label as it is.
                For Each r In n.ar

                    Dim tx2 = XmlFileCollection.ReduceProject(r)

                    tx = NetworkContext.ReduceProject(tx, ConfigTable.OrderBookmark(tx2), OutlineProvider.ReduceProject(5794))
                Next
            End If

            Dim rrr As ObjectId = PcitureCollection.ReduceProject(n, OutlineProvider.ReduceProject(226), DriveQueue.ReduceProject(111948), tx, "", "", "", "", "", "", "", "", "", "", "", "", "")

        Next

    End Sub

    ''' <summary>
    ''' Sends a request, decodes the reply into point lists, sorts them and shows a per-item report.
    ''' </summary>
    Friend Sub OrderBookmark()
        Dim cofig As System.Web.Script.Serialization.JavaScriptSerializer = ControlResolver.ReduceProject()


        PluginCollection.ReduceProject(cofig, DriveQueue.ReduceProject(111952))

        Dim prj As Dictionary(Of String, String)
        prj = StubSite.ReduceProject()

        ' The request dictionary gets two entries whose values pass through StreamEditor before
        ' being serialized into the body.
        MenuItemProvider.ReduceProject(prj, OutlineProvider.ReduceProject(30389), StreamEditor.ReduceProject(OutlineProvider.ReduceProject(30400)))
        MenuItemProvider.ReduceProject(prj, OutlineProvider.ReduceProject(30411), StreamEditor.ReduceProject(OutlineProvider.ReduceProject(30420)))

        Dim poststr As String = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(30431), DockingPane.ReduceProject(cofig, prj))

        ' The request is configured through three helpers before the body is written. The body
        ' stream must be closed, here by the Using block, before the response is requested.
        Dim Request As Net.HttpWebRequest = BuilderOptions.ReduceProject(OutlineProvider.ReduceProject(30442))

        ImageList.ReduceProject(Request, OutlineProvider.ReduceProject(4423))
        ServerType.ReduceProject(EditorToken.ReduceProject(Request), OutlineProvider.ReduceProject(30513), OutlineProvider.ReduceProject(30546))

        BuilderConverter.ReduceProject(Request, OutlineProvider.ReduceProject(4490))

        Using streamwr As System.IO.StreamWriter = ConfigType.ReduceProject(ActivityProvider.ReduceProject(Request))

            NetworkInfo.ReduceProject(streamwr, poststr)

        End Using


        Dim tx As String = ""

        Using response = ConfigSerializer.ReduceProject(Request)

            Using Responsestream = ProcessEditor.ReduceProject(response)

                Using myreader = ActivatorManager.ReduceProject(Responsestream)

                    tx = SelectionLayout.ReduceProject(myreader)

                End Using
            End Using
        End Using

        ' The first decode must yield a dictionary. One entry is read as a string and passed
        ' through AspectDictionary, whose output must itself be JSON for the second decode.
        Dim ds As Dictionary(Of String, Object) = cofig.Deserialize(Of Dictionary(Of String, Object))(tx)

        tx = ResourceOptions.ReduceProject(SymbolDesigner.ReduceProject(ds, OutlineProvider.ReduceProject(30575)))


        Dim q25 As New AspectDictionary(OutlineProvider.ReduceProject(30584), CBool(DriveQueue.ReduceProject(111956)))
        tx = q25.OrderBookmark(tx)


        ds = cofig.Deserialize(Of Dictionary(Of String, Object))(tx)


        ' exc_ar is a list of groups, each group a list of coordinate pairs; ar is one flat list
        ' of pairs.
        Dim exc_ar As ArrayList = SymbolDesigner.ReduceProject(ds, OutlineProvider.ReduceProject(15360))


        Dim ar As ArrayList = SymbolDesigner.ReduceProject(ds, OutlineProvider.ReduceProject(30617))


        Dim autoobjs As List(Of StubTable) = PaneSite.ReduceProject
        Dim objst As New StubTable


        ' The two coordinates of each pair are read at looked-up positions and go to
        ' lockInitialized and windowCollection. All pairs from ar go into one StubTable's list.
        For Each a2 As ArrayList In ar
            Call DatabaseManager.ReduceProject(objst.ReduceProject, New AssemblyScope With {.lockInitialized = BitmapQueue.ReduceProject(XmlFileCollection.ReduceProject(SymbolHelper.ReduceProject(a2, DriveQueue.ReduceProject(111960)))), .windowCollection = BitmapQueue.ReduceProject(XmlFileCollection.ReduceProject(SymbolHelper.ReduceProject(a2, DriveQueue.ReduceProject(111964))))})
        Next

        ' Each group in exc_ar becomes its own StubTable in autoobjs.
        For Each aa As ArrayList In exc_ar
            Dim o As New StubTable

            For Each a2 As ArrayList In aa
                Call DatabaseManager.ReduceProject(o.ReduceProject, New AssemblyScope With {.lockInitialized = BitmapQueue.ReduceProject(XmlFileCollection.ReduceProject(SymbolHelper.ReduceProject(a2, DriveQueue.ReduceProject(111968)))), .windowCollection = BitmapQueue.ReduceProject(XmlFileCollection.ReduceProject(SymbolHelper.ReduceProject(a2, DriveQueue.ReduceProject(111972))))})
            Next
            Call StubToken.ReduceProject(autoobjs, o)
        Next


        ' fe post-processes the candidate list before it is ordered against objst's points.
        autoobjs = ContextDictionary.fe.ReduceProject(autoobjs, DriveQueue.ReduceProject(111976))

        Dim lst As List(Of StubTable) = ReduceProject(autoobjs, objst.ReduceProject)


        tx = ""

        Dim row(DriveQueue.ReduceProject(111980) - 1) As StubTable

        ' The report opens with the item count, followed by TemplateScope.lockInitialized.
        tx = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(30626), PluginSerializer.ReduceProject(AssemblyCollection.ReduceProject(lst))), TemplateScope.lockInitialized))
        Dim n As Integer = DriveQueue.ReduceProject(111984)

        For Each r In lst
            ' row is reused on every pass, with only the element at the looked-up index being
            ' replaced before fe computes dist.
            row(DriveQueue.ReduceProject(111988)) = r
            Dim dist As Double = ContextDictionary.fe.ReduceProject(row)
            ' Each item adds lines with its running number, dist, a value derived from its point
            ' list and its point count. n goes up by a looked-up step per item.
            tx = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(tx, DialogQueue.ReduceProject(TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(30673), PluginSerializer.ReduceProject(n)), OutlineProvider.ReduceProject(30688)), BitmapProvider.ReduceProject(dist)), TemplateScope.lockInitialized)))
            tx = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(tx, DialogQueue.ReduceProject(TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(30721), BitmapProvider.ReduceProject(ClientDesigner.ReduceProject(FormInvoker.abf(r.ReduceProject)))), TemplateScope.lockInitialized)))
            tx = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(tx, DialogQueue.ReduceProject(TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(30792), PluginSerializer.ReduceProject(AssemblyCollection.ReduceProject(r.ReduceProject))), TemplateScope.lockInitialized)))

            n += DriveQueue.ReduceProject(111992)

            tx = ResourceOptions.ReduceProject(DialogQueue.ReduceProject(tx, TemplateScope.lockInitialized))

        Next

        ' The finished text, a looked-up title and the instance are handed to three helpers in
        ' turn.
        Dim inst As New RegistryType

        ControlToken.ReduceProject(inst.UncheckView(), tx)

        PartitionSite.ReduceProject(inst, OutlineProvider.ReduceProject(13905))

        ConnectionStack.ReduceProject(inst)

    End Sub

    ''' <summary>
    ''' For each segment of c, finds the candidates in b1 whose outline the segment hits and moves
    ''' them to the result in order of distance. Whatever is left in b1 is appended at the end.
    ''' </summary>
    Private Function ReduceProject(ByVal b1 As List(Of StubTable), ByVal c As List(Of AssemblyScope)) As List(Of StubTable)
        Dim ReturnLst As List(Of StubTable) = PaneSite.ReduceProject
        Dim iscrs As AssemblyScope
        Dim iscry As AssemblyScope
        Dim ecrs As AssemblyScope
        Dim ecry As AssemblyScope
        Dim tscr As AssemblyScope

        For i = DriveQueue.ReduceProject(111996) To MenuItemResolver.ReduceProject(c) - DriveQueue.ReduceProject(112000) Step DriveQueue.ReduceProject(112096)

            ' The segment runs from element i less a looked-up offset to element i, so the loop
            ' start must keep that index in range.
            iscrs = ImageService.ReduceProject(c, i - DriveQueue.ReduceProject(112004))
            iscry = ImageService.ReduceProject(c, i)

            Dim lst As List(Of StubTable) = PaneSite.ReduceProject

            For e = DriveQueue.ReduceProject(112008) To AssemblyCollection.ReduceProject(b1) - DriveQueue.ReduceProject(112012) Step DriveQueue.ReduceProject(112092)

                Dim cnsr As StubTable = ConfigScope.ReduceProject(b1, e)
                ' xa holds the candidate's points as returned by ProcessAttribute.
                Dim xa As List(Of AssemblyScope) = ProcessAttribute.ReduceProject(cnsr.ReduceProject)


                Dim l1 = ImageService.ReduceProject(xa, DriveQueue.ReduceProject(112016))
                Dim l2 = ImageService.ReduceProject(xa, MenuItemResolver.ReduceProject(xa) - DriveQueue.ReduceProject(112020))
                Dim l3 = l1.lockInitialized
                Dim l4 = l2.lockInitialized
                ' Depending on how the first and last points compare in lockInitialized and
                ' windowCollection, the first point is appended again to close the outline.
                If (l3 = l4) = (DriveQueue.ReduceProject(112024) <> 0) Or (ImageService.ReduceProject(xa, DriveQueue.ReduceProject(112028)).windowCollection = ImageService.ReduceProject(xa, MenuItemResolver.ReduceProject(xa) - DriveQueue.ReduceProject(112032)).windowCollection) = (DriveQueue.ReduceProject(112036) <> 0) Then

                    Call DatabaseManager.ReduceProject(xa, ImageService.ReduceProject(xa, DriveQueue.ReduceProject(112040)))

                End If

                For t = DriveQueue.ReduceProject(112044) To MenuItemResolver.ReduceProject(xa) - DriveQueue.ReduceProject(112048) Step DriveQueue.ReduceProject(112080)

                    ecrs = ImageService.ReduceProject(xa, t - DriveQueue.ReduceProject(112052))
                    ecry = ImageService.ReduceProject(xa, t)

                    ' tscr receives the crossing point when Line.Perspectiveline80 reports one.
                    If Line.Perspectiveline80(iscrs, iscry, ecrs, ecry, tscr) Then

                        ' sch combines the lockInitialized and windowCollection differences
                        ' between the segment start and the crossing point through VectorLoader
                        ' and BuilderContext.
                        Dim sch As Double = BuilderContext.ReduceProject(VectorLoader.ReduceProject(iscrs.lockInitialized - tscr.lockInitialized, DriveQueue.aaa(112056)) + VectorLoader.ReduceProject(iscrs.windowCollection - tscr.windowCollection, DriveQueue.aaa(112064)))

                        ' ce keeps the smallest sch seen, and a looked-up sentinel counts as
                        ' unset. Because ce lives on the StubTable, a value set for one segment is
                        ' still there for later segments.
                        If cnsr.ce = DriveQueue.aaa(112072) Or cnsr.ce > sch Then cnsr.ce = sch

                    End If

                Next

                ' Only candidates whose ce differs from the sentinel join this segment's list.
                If cnsr.ce <> DriveQueue.aaa(112084) Then
                    Call StubToken.ReduceProject(lst, cnsr)
                End If

            Next

            ' OrderBy is stable: ce values 5, 2, 2 come out as 2, 2, 5, with the two 2s keeping
            ' their original order.
            lst = lst.OrderBy(Function(r) r.ce).ToList

            For Each row In lst
                ' Each sorted row goes back to CommandCollection together with b1.
                Call CommandCollection.ReduceProject(b1, row)
            Next
            Call PageInvoker.ReduceProject(ReturnLst, lst)
        Next
        ' The candidates still in b1 are appended after all the segment groups.
        Call PageInvoker.ReduceProject(ReturnLst, b1)


        Return ReturnLst

    End Function

    ''' <summary>
    ''' Predicate holding a threshold in lockInitialized.
    ''' </summary>
    Friend Class IconFactory
        Public lockInitialized As Integer

        ''' <summary>
        ''' Result is one of two looked-up Booleans, chosen by whether DockingPaneLayout accepts
        ''' x.aw against lockInitialized.
        ''' </summary>
        Public Function ReduceProject(ByVal x As AssemblyScope) As Boolean

            If DockingPaneLayout.ReduceProject(x.aw, lockInitialized, DriveQueue.ReduceProject(157900) <> 0) Then
                Return DriveQueue.ReduceProject(157904) <> 0
            End If

            Return DriveQueue.ReduceProject(157908) <> 0

        End Function
    End Class

    ''' <summary>
    ''' Predicate with the same shape as IconFactory but its own looked-up flag and results, used by
    ''' OrderBookmark.
    ''' </summary>
    Friend Class DirectoryToken
        Public lockInitialized As Integer

        Public Function ReduceProject(ByVal x As AssemblyScope) As Boolean

            If DockingPaneLayout.ReduceProject(x.aw, lockInitialized, DriveQueue.ReduceProject(157912) <> 0) Then
                Return DriveQueue.ReduceProject(157916) <> 0
            End If

            Return DriveQueue.ReduceProject(157920) <> 0

        End Function
    End Class
End Module
